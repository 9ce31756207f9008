Imports System.Data.SQLite

''' <summary>
''' Every inventory item's stock and its value at average cost: the opening stock at the start of
''' the period (reportTypeOpeningOrClosing 0) or the closing stock at its end (1).
''' </summary>
Public Class frmInventorySummary
    ''' <summary>
    ''' Set by navigateToForms from the Opening or Closing link of a report.
    ''' </summary>
    Public reportTypeOpeningOrClosing As Integer = 1

    Private Sub frmInventorySummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Unlike the interest report, this one is built as soon as the form opens.
        If openReportForm(Me, calToDate, calFromDate) Then
            generateReport()
        End If
    End Sub

    Private Sub frmInventorySummary_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmInventorySummary_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdDisplay_Click(sender As Object, e As EventArgs) Handles cmdDisplay.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' The opening stock is what was in stock before the first day of the period.
    ''' </summary>
    Private Sub generateReport()
        Dim isOpening As Boolean = (reportTypeOpeningOrClosing = 0)
        ' Opening stock is taken at the period's start date and closing stock at its end date.
        Dim asOnDate As Date = IIf(isOpening, calFromDate.Value, calToDate.Value)
        Dim html As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim asOn As String = db.convertDateFromDisplayToSqliteFormat(asOnDate)
            Dim items As New DataTable
            Dim reader As SQLiteDataReader = Nothing
            ' If the query fails, the item list stays empty and only the total row is shown.
            If db.selectFromDatabase("SELECT item, IFNULL(units_name,'') FROM item_measure ORDER BY item;", reader, Nothing) Then
                items.Load(reader)
            End If

            Dim rows As String = ""
            Dim total As Decimal = 0
            For Each item As DataRow In items.Rows
                ' Quantity and value are both asked per item at the same date. isOpening tells
                ' each helper which side of that date to count.
                Dim units As Decimal = db.getItemUnitsLeft(item(0).ToString, asOn, isOpening)
                Dim value As Decimal = db.getItemInvValue(item(0).ToString, asOn, isOpening)
                ' Only values are totalled, because quantities in different units cannot be added.
                total += value
                rows &= reportHtmlRow(reportLink("item", item(0).ToString), units, item(1).ToString, value)
            Next
            ' Blank quantity and unit cells keep the total under the amount column.
            rows &= reportHtmlRow(_total, "", "", total)
            html = reportHtmlPage(Me.Text & " (" & IIf(isOpening, "Opening", "Closing") & ")", _as_on & " " & asOnDate.ToString(frmNewMainMenu.cmbDateFormat.Text), {_particulars, "#Quantity", "Units", "#" & _amount}, rows)
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        Dim rep As New AppReports
        ' The report is shown even after an error, with html still empty.
        rep.displayReport(html, webInventorySummary)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webInventorySummary, e.ClickedItem.Name)
    End Sub

    Private Sub webInventorySummary_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webInventorySummary.Navigating
        If openReportLink(Me, e) Then
            ' A handled link rebuilds the report with the current dates and type.
            generateReport()
        End If
    End Sub

End Class
