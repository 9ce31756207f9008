''' <summary>
''' The four outstanding reports of the main menu: aged receivable and aged payable (each party's
''' unpaid sales or purchase bills by age at the end of the period: up to 30, 31-60, 61-90 and over
''' 90 days) and bills receivable and payable (each unpaid bill with its due date and days overdue).
''' </summary>
Public Class frmAgesPayableReceivable

    ''' <summary>
    ''' When openReportForm returns False, the load stops here, so the report list stays empty and
    ''' no report is built.
    ''' </summary>
    Private Sub frmAgesPayableReceivable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If openReportForm(Me, calToDate, calFromDate) = False Then
            Return
        End If
        ' The order of these four entries is what generateReport relies on: index 0 is aged
        ' receivable, 1 aged payable, 2 bills receivable and 3 bills payable.
        cmbReportType.Items.AddRange({frmNewMainMenu.AgedReceivableToolStripMenuItem.Text, frmNewMainMenu.AgedPayableToolStripMenuItem.Text,
                                      frmNewMainMenu.BillsReceivableToolStripMenuItem.Text, frmNewMainMenu.BillsPayableToolStripMenuItem.Text})
        ' The report chosen in the main menu's report list opens first.
        cmbReportType.SelectedIndex = Math.Max(0, cmbReportType.Items.IndexOf(frmNewMainMenu.cmbReports.Text))
        generateReport()
    End Sub

    Private Sub frmAgesPayableReceivable_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmAgesPayableReceivable_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' Even report types are receivable, odd ones payable; the first two are aged per party.
    ''' </summary>
    Private Sub generateReport()
        ' Example: bills payable (index 3) gives receivable False and aged False, while aged
        ' receivable (index 0) gives True for both.
        Dim receivable As Boolean = (cmbReportType.SelectedIndex Mod 2 = 0)
        Dim aged As Boolean = (cmbReportType.SelectedIndex < 2)
        ' Ages and days overdue are counted to the date part of the end date, so the time of day
        ' does not shift them by one.
        Dim asOn As Date = calToDate.Value.Date
        Dim html As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim rows As String = ""
            ' Parties come out in sorted name order. Each party's array has five slots: the four
            ' age buckets, then the party's total in slot 4.
            Dim parties As New SortedDictionary(Of String, Decimal())
            Dim total(4) As Decimal
            For Each bill As DataRow In outstandingBills(db, receivable, calFromDate.Value, asOn).Rows
                Dim outstanding As Decimal = bill("outstanding")
                Dim party As String = bill("party")
                If aged Then
                    Dim days As Integer = (asOn - CDate(bill("date"))).Days
                    If Not parties.ContainsKey(party) Then
                        parties(party) = New Decimal(4) {}
                    End If
                    ' Example: a bill dated 45 days before the end date goes to bucket 1 (31-60).
                    ' Day 30 stays in bucket 0, day 91 goes to bucket 3, and a bill dated after
                    ' the end date has negative days and lands in bucket 0.
                    Dim bucket As Integer = IIf(days <= 30, 0, IIf(days <= 60, 1, IIf(days <= 90, 2, 3)))
                    parties(party)(bucket) += outstanding
                    parties(party)(4) += outstanding
                    total(bucket) += outstanding
                Else
                    ' A bill not yet due shows 0 days, because negative values are raised to 0.
                    rows &= reportHtmlRow(CDate(bill("date")).ToString(frmNewMainMenu.cmbDateFormat.Text), reportLink("v_id", bill("v_id"), bill("vch_no")), party,
                                          CDate(bill("due_date")).ToString(frmNewMainMenu.cmbDateFormat.Text), Math.Max(0, (asOn - CDate(bill("due_date"))).Days).ToString, outstanding)
                End If
                ' Slot 4 is the grand total for both kinds of report; slots 0 to 3 are filled only
                ' for the aged ones.
                total(4) += outstanding
            Next

            If aged Then
                For Each party As KeyValuePair(Of String, Decimal()) In parties
                    rows &= reportHtmlRow(reportLink("ledger", party.Key), party.Value(0), party.Value(1), party.Value(2), party.Value(3), party.Value(4))
                Next
                ' The total row is added after all party rows, so it is always the last row.
                rows &= reportHtmlRow(_total, total(0), total(1), total(2), total(3), total(4))
                html = reportHtmlPage(cmbReportType.Text, _as_on & " " & asOn.ToString(frmNewMainMenu.cmbDateFormat.Text), {_name, "#0-30", "#31-60", "#61-90", "#> 90", "#" & _total}, rows)
            Else
                rows &= reportHtmlRow(_total, "", "", "", "", total(4))
                html = reportHtmlPage(cmbReportType.Text, reportPeriod(calFromDate.Value, asOn), {_date, _v_no, _name, "Due Date", "Days", "#" & _amount}, rows)
            End If
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed in Finally, so it is also closed when building the report
            ' fails.
            db.closeDatabase()
        End Try

        Dim rep As New AppReports
        rep.displayReport(html, webAgesPayableReceivable)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webAgesPayableReceivable, e.ClickedItem.Name)
    End Sub

    Private Sub webAgesPayableReceivable_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webAgesPayableReceivable.Navigating
        ' The report is rebuilt only when openReportLink returns True for the clicked link.
        If openReportLink(Me, e) Then
            generateReport()
        End If
    End Sub

End Class
