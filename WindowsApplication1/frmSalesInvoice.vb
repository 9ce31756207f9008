''' <summary>
''' Shows the invoice, note, receipt or order page its caller renders into webSalesInvoice, prints
''' it, and mails it to the party when fillEmailDetailsInInvoiceForm has shown cmdSendEmail.
''' </summary>
Public Class frmSalesInvoice
    ''' <summary>
    ''' Set by the caller for one ShowDialog: the page is printed as soon as it has loaded.
    ''' </summary>
    Public printDirectly As Boolean = False
    Public vch_no As String = ""
    Public amt As Decimal = 0
    Public _date As Date
    Public _emailid As String = ""
    Public _v_type As String = ""

    Private Sub frmSalesInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If

        loadControlsLanguage(Me)
        webSalesInvoice.Focus()
    End Sub

    Private Sub frmSalesInvoice_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' The e-mail button is shown again only by the next fillEmailDetailsInInvoiceForm, so a
    ''' purchase viewed later does not offer it.
    ''' </summary>
    Private Sub frmSalesInvoice_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        cmdSendEmail.Visible = False
    End Sub

    Private Sub webSalesInvoice_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles webSalesInvoice.DocumentCompleted
        If printDirectly Then
            If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
                Dim rep As New AppReports
                rep.printOnDotMatrix(webSalesInvoice.Url.AbsolutePath, False)
            Else
                webSalesInvoice.Print()
            End If
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webSalesInvoice, e.ClickedItem.Name)
    End Sub

    Private Sub cmdSendEmail_Click(sender As Object, e As EventArgs) Handles cmdSendEmail.Click
        Dim body As String = My.Settings.Email_InvoiceTemplate
        Select Case _v_type
            Case "Sales Return"
                body = My.Settings.Email_CreditNoteTemplate
            Case "Purchases Return"
                body = My.Settings.Email_DebitNoteTemplate
            Case "Receipt"
                body = My.Settings.Email_ReceiptTemplate
        End Select

        Me.Cursor = Cursors.WaitCursor
        emailReport(Me, webSalesInvoice, _emailid, Me.Text & " " & vch_no & " (" & _date.ToString(frmNewMainMenu.cmbDateFormat.Text) & ", " & Format(amt, decimalFormat) & ")", body)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub webSalesInvoice_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles webSalesInvoice.PreviewKeyDown
        If (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) OrElse (e.KeyCode = Keys.Left) OrElse (e.KeyCode = Keys.Right) Then
            e.IsInputKey = True
        End If
    End Sub

End Class
