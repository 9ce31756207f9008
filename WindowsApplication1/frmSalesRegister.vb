Imports System.Data.SQLite

''' <summary>
''' The sales register (isSaleRegister) or the purchase register: every invoice of the period with
''' its party and amount, and the total.
''' </summary>
Public Class frmSalesRegister
    ''' <summary>
    ''' Set by the main menu before every ShowDialog: True for sales, False for purchases.
    ''' </summary>
    Public isSaleRegister As Boolean = True

    ''' <summary>
    ''' The report is built only when openReportForm, given the two date pickers, returns True;
    ''' otherwise the form shows no register.
    ''' </summary>
    Private Sub frmSalesRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If openReportForm(Me, calToDate, calFromDate) Then
            ' The title is the text of whichever main-menu item matches the register, and
            ' generateReport uses it as the page heading.
            Me.Text = IIf(isSaleRegister, frmNewMainMenu.SalesRegisterToolStripMenuItem.Text, frmNewMainMenu.PurchaseRegisterToolStripMenuItem.Text)
            generateReport()
        End If
    End Sub

    Private Sub frmSalesRegister_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmSalesRegister_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so its fields and controls are not kept once it closes.
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        ' The register is rebuilt with whatever period the date pickers now hold.
        generateReport()
    End Sub

    ''' <summary>
    ''' The party is the debit side of a sale and the credit side of a purchase; delivery challans
    ''' (sales of invoice type 2) are not invoices.
    ''' </summary>
    Private Sub generateReport()
        Dim html As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The invoice_type filter applies only to Sales rows, and a NULL invoice_type counts
            ' as 0, so such vouchers stay in. Rows come in date order, and vouchers on the same
            ' day follow v_id order.
            Dim cmd As New SQLiteCommand("SELECT v_id, date, vch_no, " & If(isSaleRegister, "debit", "credit") & ", amount FROM vouchers WHERE v_type=@v_type AND NOT (v_type='Sales' AND IFNULL(invoice_type,0) = 2) AND date BETWEEN @from AND @to ORDER BY date, v_id;")
            cmd.Parameters.AddWithValue("@v_type", If(isSaleRegister, _v_type_sales, _v_type_purchase))
            ' Both dates are converted to the SQLite date format used in the vouchers table, and
            ' BETWEEN keeps vouchers dated on either end of the period.
            cmd.Parameters.AddWithValue("@from", db.convertDateFromDisplayToSqliteFormat(calFromDate.Value))
            cmd.Parameters.AddWithValue("@to", db.convertDateFromDisplayToSqliteFormat(calToDate.Value))
            Dim reader As SQLiteDataReader = Nothing
            Dim rows As String = ""
            Dim total As Decimal = 0
            ' If the select fails, no voucher rows are added, but the total row below is still
            ' written with 0.
            If db.selectFromDatabase("", reader, cmd) Then
                While reader.Read()
                    ' The total sums the amount column of every listed voucher, so vouchers of
                    ' 1200 and 800 give a total row of 2000.
                    total += CDec(reader(4))
                    ' The stored date is turned back into a display date and formatted with the
                    ' main menu's date format. The voucher number becomes a link that carries its
                    ' v_id.
                    rows &= reportHtmlRow(db.convertDateFromSqliteToDisplayFormat(reader(1).ToString).ToString(frmNewMainMenu.cmbDateFormat.Text),
                                          reportLink("v_id", reader(0).ToString, reader(2).ToString), reader(3).ToString, CDec(reader(4)))
                End While
            End If
            rows &= reportHtmlRow(_total, "", "", total)
            html = reportHtmlPage(Me.Text, reportPeriod(calFromDate.Value, calToDate.Value), {_date, _v_no, _particulars, "#" & _amount}, rows)
        Catch ex As Exception
            Dim oLogFile As New LogFile
            ' A failure is logged with messages 1143 and 1144. The page below is still shown,
            ' using whatever html had been built.
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed whether or not the query succeeded.
            db.closeDatabase()
        End Try

        Dim rep As New AppReports
        ' The page is displayed in webSalesRegister even after a failure.
        rep.displayReport(html, webSalesRegister)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Toolbar buttons are handled by the shared report action routine, which is given this
        ' form, its browser and the button's name.
        reportToolbarAction(Me, webSalesRegister, e.ClickedItem.Name)
    End Sub

    Private Sub webSalesRegister_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webSalesRegister.Navigating
        ' Clicks on report links are handled by openReportLink. When it returns True, the register
        ' is rebuilt from the database.
        If openReportLink(Me, e) Then
            generateReport()
        End If
    End Sub

End Class
