Imports System.Data.SQLite

''' <summary>
''' Every account's debit or credit balance as on the date chosen, with the totals of both
''' sides. Profit and loss accounts count the vouchers of the financial year; the others their
''' whole history, with their opening balance when the setting asks for it.
''' </summary>
Public Class frmTrialBalance

    Private Sub frmTrialBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The report is built on load only when openReportForm returns True.
        If openReportForm(Me, calToDate) Then
            generateReport()
        End If
    End Sub

    Private Sub frmTrialBalance_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmTrialBalance_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' If anything fails, the exception is logged and html stays empty, yet displayReport is still
    ''' called with that empty page. The database is closed in Finally either way.
    ''' </summary>
    Private Sub generateReport()
        Dim html As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim toDate As String = db.convertDateFromDisplayToSqliteFormat(calToDate.Value)
            Dim accounts As New DataTable
            Dim reader As SQLiteDataReader = Nothing
            ' A null a_type becomes '' and a null type becomes 'd'. Rows come sorted by a_type,
            ' then name. If the select fails, the table stays empty and only a zero total row is
            ' shown.
            If db.selectFromDatabase("SELECT aname, IFNULL(a_type,''), IFNULL(type,'d') FROM account_detail ORDER BY a_type, aname;", reader, Nothing) Then
                accounts.Load(reader)
            End If

            Dim rows As String = ""
            Dim totalDebit As Decimal = 0
            Dim totalCredit As Decimal = 0
            For Each account As DataRow In accounts.Rows
                Dim accName As String = account(0).ToString
                Dim balance As Decimal
                ' When this returns True, the balance covers the account's whole history up to
                ' toDate, with the opening balance only if the menu option is checked. Otherwise
                ' it counts only the current financial year and leaves the opening balance out.
                If db.includeOpeningBalanceOfExpenseAccounts(accName, account(1).ToString) Then
                    balance = db.getOpeningOrClosingBalanceGivenDate(accName, "", toDate, False, frmNewMainMenu.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Checked)
                Else
                    balance = db.getOpeningOrClosingBalanceGivenDate(accName, db.getFinYr(), toDate, False, False)
                End If
                ' After debitPositive the sign gives the side: a positive balance is a debit and a
                ' negative one a credit, using the account's type column.
                balance = debitPositive(balance, account(2).ToString)
                If balance = 0 AndAlso Not frmNewMainMenu.DisplayZeroBalanceAccountsToolStripMenuItem.Checked Then
                    Continue For
                End If
                ' For a balance of -250, totalCredit grows by 250 and the credit cell shows 250. A
                ' zero balance that is shown adds nothing and leaves both cells empty.
                If balance > 0 Then
                    totalDebit += balance
                Else
                    totalCredit -= balance
                End If
                ' The name is a "ledger" link; clicking it raises webTrialBalance.Navigating.
                rows &= reportHtmlRow(reportLink("ledger", accName), account(1).ToString,
                                      IIf(balance > 0, balance, ""), IIf(balance < 0, -balance, ""))
            Next
            rows &= reportHtmlRow(_total, "", totalDebit, totalCredit)
            ' The date line uses the format selected in the main menu's date format box.
            html = reportHtmlPage(Me.Text, _as_on & " " & calToDate.Value.ToString(frmNewMainMenu.cmbDateFormat.Text), {_particulars, _ac, "#" & _debit, "#" & _credit}, rows)
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        Dim rep As New AppReports
        rep.displayReport(html, webTrialBalance)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webTrialBalance, e.ClickedItem.Name)
    End Sub

    Private Sub webTrialBalance_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webTrialBalance.Navigating
        ' The report is rebuilt only when openReportLink returns True.
        If openReportLink(Me, e) Then
            generateReport()
        End If
    End Sub

End Class
