Imports System.Data.SQLite

''' <summary>
''' An account's ledger for a period: the opening balance, every leg of its vouchers with the
''' running balance, and the closing balance; the account's ledger can be mailed to it.
''' </summary>
Public Class frmLedgerReport
    ''' <summary>
    ''' Set through fillEmailDetailsInInvoiceForm with the account's address, which also shows
    ''' cmdSendEmail.
    ''' </summary>
    Public _emailid As String = ""

    Private Sub frmLedgerReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When openReportForm returns False the load stops here, so the account list is never read
        ' and the account box stays empty.
        If openReportForm(Me, calToDate, calFromDate) = False Then
            Return
        End If

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            For Each accName As String In db.getAccountList()
                ' The account list is read only up to its first empty name, and any names after it
                ' are not added to the box.
                If accName = "" Then Exit For
                cmbAccountName.Items.Add(accName)
            Next
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed even when reading the account list throws.
            db.closeDatabase()
        End Try
    End Sub

    Private Sub frmLedgerReport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmLedgerReport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' Balances are shown debit-positive. The opening balance includes the account's own opening
    ''' balance when the setting asks for it; a profit and loss account opens with the vouchers of
    ''' the financial year before the period.
    ''' </summary>
    Private Sub generateReport()
        ' With no account chosen nothing runs, so the browser keeps the previous report and the
        ' e-mail details stay as they were.
        If cmbAccountName.Text = "" Then
            Return
        End If

        Dim accName As String = cmbAccountName.Text
        Dim html As String = ""
        Dim balance As Decimal = 0
        Dim emailId As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim fromDate As String = db.convertDateFromDisplayToSqliteFormat(calFromDate.Value)
            Dim toDate As String = db.convertDateFromDisplayToSqliteFormat(calToDate.Value)

            Dim accType As String = "d"
            Dim cmd As New SQLiteCommand("SELECT IFNULL(type,'d'), IFNULL(email_id,'') FROM account_detail WHERE aname=@aname;")
            cmd.Parameters.AddWithValue("@aname", accName)
            Dim reader As SQLiteDataReader = Nothing
            ' Only the first matching row is read. When the account has no row, the type stays "d"
            ' and the e-mail address stays empty.
            If db.selectFromDatabase("", reader, cmd) AndAlso reader.Read() Then
                accType = reader(0).ToString
                emailId = reader(1).ToString
            End If

            ' The first branch takes the balance at fromDate, passing True and the main menu's
            ' opening-balance setting. The second sums from getFinYr up to the day before
            ' fromDate, so the period's first day is not counted both in the opening balance and
            ' in the rows below.
            If db.includeOpeningBalanceOfExpenseAccounts(accName, "") Then
                balance = db.getOpeningOrClosingBalanceGivenDate(accName, fromDate, "", True, frmNewMainMenu.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Checked)
            Else
                balance = db.getOpeningOrClosingBalanceGivenDate(accName, db.getFinYr(), db.substractADay(fromDate), False, False)
            End If
            ' The balance is made debit-positive by account type, so the loop below can add debit
            ' legs and subtract credit legs whatever kind of account this is.
            balance = debitPositive(balance, accType)
            Dim rows As String = reportHtmlRow(calFromDate.Value.ToString(frmNewMainMenu.cmbDateFormat.Text), "", convertToSecondryLanguage("opening_balance"), "", "", "", drCrText(balance))

            ' The LEFT JOIN keeps legs that have no voucher header, and those show an empty number
            ' and type. Ordering by date and then v_id fixes the order in which the running
            ' balance accumulates.
            cmd = New SQLiteCommand("SELECT va.v_id, va.date, va.debit, va.credit, va.amount, IFNULL(v.vch_no,''), IFNULL(v.v_type,'') FROM vouchers_all va LEFT JOIN vouchers v ON v.v_id = va.v_id " &
                                    "WHERE (va.debit=@aname OR va.credit=@aname) AND va.date BETWEEN @from AND @to ORDER BY va.date, va.v_id;")
            cmd.Parameters.AddWithValue("@aname", accName)
            cmd.Parameters.AddWithValue("@from", fromDate)
            cmd.Parameters.AddWithValue("@to", toDate)
            If db.selectFromDatabase("", reader, cmd) Then
                While reader.Read()
                    Dim amount As Decimal = CDec(reader("amount"))
                    ' A leg counts as a debit when its debit side names this account. Opening
                    ' 1,000, then a debit of 200, gives 1,200, and a following credit of 500 gives
                    ' 700.
                    Dim isDebit As Boolean = (reader("debit").ToString = accName)
                    balance += IIf(isDebit, amount, -amount)
                    ' The particulars column shows the other side of the leg. The voucher number
                    ' is a link carrying v_id, which webLedgerReport_Navigating acts on.
                    rows &= reportHtmlRow(db.convertDateFromSqliteToDisplayFormat(reader("date").ToString).ToString(frmNewMainMenu.cmbDateFormat.Text),
                                          reader(6).ToString, IIf(isDebit, reader("credit"), reader("debit")), reportLink("v_id", reader("v_id").ToString, reader(5).ToString),
                                          IIf(isDebit, amount, ""), IIf(isDebit, "", amount), drCrText(balance))
                End While
            End If
            ' When the period has no legs, the closing row repeats the opening balance.
            rows &= reportHtmlRow(calToDate.Value.ToString(frmNewMainMenu.cmbDateFormat.Text), "", convertToSecondryLanguage("closing_balance"), "", "", "", drCrText(balance))

            html = reportHtmlPage(accName, reportPeriod(calFromDate.Value, calToDate.Value),
                                  {_date, _v_type, _particulars, _v_no, "#" & _debit, "#" & _credit, "#" & _running_balance}, rows)
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        ' Display and the e-mail details run after the Try. After an exception the browser gets an
        ' empty html string, and the e-mail details get the balance reached before the failure.
        Dim rep As New AppReports
        rep.displayReport(html, webLedgerReport)
        ' The account's address and its closing balance are passed on here, and this call also
        ' sets _emailid for cmdSendEmail.
        fillEmailDetailsInInvoiceForm("", balance, calToDate.Value, emailId, "", Me.Name)
    End Sub

    ''' <summary>
    ''' The account's ledger for the main menu's period as a PDF in Documents\BookKeeperApp, the list of
    ''' transactions that the reminder e-mail attaches; returns its path.
    ''' </summary>
    Public Function ledgerPdf(accName As String) As String
        ' The steps must run in this order: the account name first, then openReportForm to set the
        ' period, then the report, so that the PDF is made from the page just generated.
        cmbAccountName.Text = accName
        openReportForm(Me, calToDate, calFromDate)
        generateReport()
        Dim pdfName As String = Me.Text & " - " & accName & ".pdf"
        Dim rep As New AppReports
        ' The PDF is made from the page the browser has loaded. The returned path joins
        ' myDocumentBKPath with the same file name given to the conversion.
        rep.convertToPDF(reportUrl(webLedgerReport).AbsolutePath, pdfName)
        Return IO.Path.Combine(myDocumentBKPath, pdfName)
    End Function

    Private Sub cmdSendEmail_Click(sender As Object, e As EventArgs) Handles cmdSendEmail.Click
        Me.Cursor = Cursors.WaitCursor
        ' The subject is built the same way as ledgerPdf's file name, and the wait cursor is shown
        ' only while the mail is being sent.
        emailReport(Me, webLedgerReport, _emailid, Me.Text & " - " & cmbAccountName.Text, My.Settings.Email_LedgerTemplate)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webLedgerReport, e.ClickedItem.Name)
    End Sub

    ''' <summary>
    ''' A voucher opened from its link may change, so the ledger is computed again afterwards.
    ''' </summary>
    Private Sub webLedgerReport_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webLedgerReport.Navigating
        ' The ledger is rebuilt only when openReportLink returns True.
        If openReportLink(Me, e) Then
            generateReport()
        End If
    End Sub

End Class
