''' <summary>
''' A cash-tender dialog: the caller sets invoiceAmount, and optionally paid_amount, before showing
''' it, and Load formats both into text boxes. Each edit to the cash tendered box recomputes the
''' change as tendered minus invoice. Save parses both boxes back into the public fields and returns
''' OK, while Exit returns Cancel without touching them.
''' </summary>
Public Class frmPOSCashTender

    Private _invoiceAmount As Decimal
    Public return_amount As Decimal = 0
    Public paid_amount As Decimal = 0

    Public Property invoiceAmount() As Decimal
        Get
            Return _invoiceAmount
        End Get
        Set(ByVal value As Decimal)
            _invoiceAmount = value
        End Set
    End Property

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveService.Click, SaveToolStripMenuItem.Click
        ' If the text does not parse, TryParse sets paid_amount to 0.
        Decimal.TryParse(txtCashTendered.Text, paid_amount)
        ' This reads the displayed change, so it carries the format's rounding and may be
        ' negative.
        Decimal.TryParse(txtChange.Text, return_amount)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub frmCashPOSPayment_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        loadControlsLanguage(Me)
        txtInvoiceAmount.Text = Format(_invoiceAmount, decimalFormat)
        ' Setting this text raises TextChanged, which fills in the change box.
        txtCashTendered.Text = Format(paid_amount, decimalFormat)
    End Sub
    Private Sub frmCashPOSPayment_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub txtCashTendered_GotFocus(sender As Object, e As EventArgs) Handles txtCashTendered.GotFocus
        txtGotFocus(txtCashTendered)

    End Sub

    Private Sub txtCashTendered_LostFocus(sender As Object, e As EventArgs) Handles txtCashTendered.LostFocus
        txtLostFocus(txtCashTendered)

    End Sub

    Private Sub txtCashTendered_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashTendered.TextChanged
        Dim tendered As Decimal  'NOT SUPPOSED TO STORE IN DB
        tendered = 0
        Decimal.TryParse(txtCashTendered.Text, tendered)

        ' For example, an invoice of 45.50 with 50 tendered shows 4.50, 40 tendered shows -5.50,
        ' and unparseable text counts as 0, giving -45.50.
        txtChange.Text = Format(Decimal.Subtract(tendered, _invoiceAmount), decimalFormat)
    End Sub

    Private Sub txtCashTendered_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCashTendered.KeyDown
        ' Move focus if the carriage return (Enter key) is pressed.   
        If e.Modifiers = System.Windows.Forms.Keys.Shift AndAlso _
           e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Shift+Enter moves focus backward, and plain Enter moves it forward.
            Me.SelectNextControl(DirectCast(sender, System.Windows.Forms.Control), _
                                 False, True, True, True)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Return Then
            Me.SelectNextControl(DirectCast(sender, System.Windows.Forms.Control), _
                                 True, True, True, True)

        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, cmdExit.Click

        ' On Cancel, paid_amount and return_amount keep whatever values they held before.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()

    End Sub
End Class
