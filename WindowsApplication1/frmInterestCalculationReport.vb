''' <summary>
''' Interest on the unpaid sales bills of the period at the yearly rate entered, for the days each
''' bill is overdue at the end of the period: per party, or bill by bill when
''' interstTypeTransactionWise is set.
''' </summary>
Public Class frmInterestCalculationReport
    ''' <summary>
    ''' Set by the main menu before every ShowDialog.
    ''' </summary>
    Public interstTypeTransactionWise As Boolean = False

    Private Sub frmInterestCalculationReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The report is not built on load. It waits for Display, and the title only picks the
        ' per-party or transaction-wise menu text.
        If openReportForm(Me, calToDate, calFromDate) Then
            Me.Text = IIf(interstTypeTransactionWise, frmNewMainMenu.InterestCalculationTransactionWiseReportToolStripMenuItem.Text, frmNewMainMenu.InterestCalculationReportToolStripMenuItem.Text)
        End If
    End Sub

    Private Sub frmInterestCalculationReport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmInterestCalculationReport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' Interest = outstanding x rate x overdue days / 36500; for example 10,000 overdue 73 days at
    ''' 18% gives 360.
    ''' </summary>
    Private Sub generateReport()
        Dim rate As Decimal = 0
        ' Text that does not parse leaves the rate at 0, so every interest figure becomes 0.
        Decimal.TryParse(txtInterestRate.Text, rate)
        Dim asOn As Date = calToDate.Value.Date
        Dim html As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim rows As String = ""
            ' Parties are keyed by name and sorted by it, so the per-party rows come out in name
            ' order.
            Dim parties As New SortedDictionary(Of String, Decimal())
            Dim totalOutstanding As Decimal = 0
            Dim totalInterest As Decimal = 0
            For Each bill As DataRow In outstandingBills(db, True, calFromDate.Value, asOn).Rows
                Dim outstanding As Decimal = bill("outstanding")
                ' Bills not yet due at the end of the period count as 0 days rather than negative.
                ' For example, a bill due 5 days after asOn earns no interest.
                Dim days As Integer = Math.Max(0, (asOn - CDate(bill("due_date"))).Days)
                Dim interest As Decimal = Math.Round(outstanding * rate * days / 36500D, 2)
                If interstTypeTransactionWise Then
                    rows &= reportHtmlRow(CDate(bill("date")).ToString(frmNewMainMenu.cmbDateFormat.Text), reportLink("v_id", bill("v_id"), bill("vch_no")), bill("party"),
                                          CDate(bill("due_date")).ToString(frmNewMainMenu.cmbDateFormat.Text), days.ToString, outstanding, interest)
                Else
                    If Not parties.ContainsKey(bill("party")) Then
                        ' The two slots are 0 for the outstanding sum and 1 for the interest sum
                        ' of that party.
                        parties(bill("party")) = New Decimal(1) {}
                    End If
                    parties(bill("party"))(0) += outstanding
                    parties(bill("party"))(1) += interest
                End If
                ' The grand totals are kept in both modes and become the final row.
                totalOutstanding += outstanding
                totalInterest += interest
            Next

            If interstTypeTransactionWise Then
                ' The blank cells keep the total row aligned under the seven transaction-wise
                ' headings.
                rows &= reportHtmlRow(_total, "", "", "", "", totalOutstanding, totalInterest)
                html = reportHtmlPage(Me.Text & " (" & rate & "%)", reportPeriod(calFromDate.Value, asOn), {_date, _v_no, _name, "Due Date", "Days", "#" & _amount, "#Interest"}, rows)
            Else
                For Each party As KeyValuePair(Of String, Decimal()) In parties
                    rows &= reportHtmlRow(reportLink("ledger", party.Key), party.Value(0), party.Value(1))
                Next
                rows &= reportHtmlRow(_total, totalOutstanding, totalInterest)
                html = reportHtmlPage(Me.Text & " (" & rate & "%)", reportPeriod(calFromDate.Value, asOn), {_name, "#" & _amount, "#Interest"}, rows)
            End If
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed even when the query or a row fails.
            db.closeDatabase()
        End Try

        Dim rep As New AppReports
        ' This runs after the Try, so a failure shows whatever html held by then, which is the
        ' empty initial value.
        rep.displayReport(html, webInterestCalculationReport)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webInterestCalculationReport, e.ClickedItem.Name)
    End Sub

    Private Sub webInterestCalculationReport_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webInterestCalculationReport.Navigating
        If openReportLink(Me, e) Then
            ' When a link in the report was handled, the report is rebuilt with the current
            ' inputs.
            generateReport()
        End If
    End Sub

End Class
