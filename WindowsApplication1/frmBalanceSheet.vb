Public Class frmBalanceSheet
    ''' <summary>
    ''' Has no Handles clause and is reached only through ExitToolStripMenuItem_Click. Any exception
    ''' from logging or teardown is swallowed.
    ''' </summary>
    Private Sub cmdHide_Click(sender As Object, e As EventArgs)
        Try
            Dim oLogFile As LogFile = New LogFile()
            oLogFile.writetoLog("cmdHide_Click()", False, False)

            Me.Hide()
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdPreviewInIE_Click(sender As Object, e As EventArgs)
        ' When reportUrl yields Nothing, there is no page to open yet.
        If (IsNothing(reportUrl(webBalanceSheet))) Then
            Return
        End If

        Dim oReports As AppReports = New AppReports()
        oReports.displayInIE(reportUrl(webBalanceSheet).AbsolutePath)
    End Sub


    Private Sub chkDetailedBalanceSheet_CheckedChanged(sender As Object, e As EventArgs) Handles chkDetailedBalanceSheet.Click
        generateReport()
    End Sub

    Private Sub frmBalanceSheet_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195813")
    End Sub

    Private Sub frmBalanceSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the permission check fails, the form is torn down before any report is built.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke so it runs after this Load handler returns,
            ' rather than while the form is still raising Load.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If

        ' Control captions and shortcut text are set before the report is generated.
        loadControlsLanguage(Me)
        updateShortcutStrings(Me)

        generateReport()
        webBalanceSheet.Focus()
    End Sub

    Private Sub generateReport()
        ' Declared outside the Try so that the Finally block can close the database even when
        ' openDatabase or report generation throws.
        Dim appData As AppDataHelper = New AppDataHelper()

        Try
            appData.openDatabase("")

            ' The report type comes from the checkbox and the date range from the main menu form's
            ' calendars, so the report follows whatever those controls show at the moment of the
            ' call.
            Dim reportStr As String = appData.generateBalanceSheetReport(chkDetailedBalanceSheet.Checked, frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value)

            Dim oRPT As AppReports = New AppReports()
            oRPT.displayReport(reportStr, webBalanceSheet)
        Catch ex As Exception
            Dim oLogFile As LogFile = New LogFile()
            ' On failure the browser keeps whatever it showed before, and the error is only
            ' written to the log with localized text.
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appData.closeDatabase()
        End Try
    End Sub

    Private Sub frmBalanceSheet_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' A page type containing "Dot Matrix" prints from the rendered file's path through
        ' AppReports. Any other page type uses the browser's own print preview.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "BalanceSheetReport", "DotMatrixPrint")

            If (IsNothing(reportUrl(webBalanceSheet))) Then
                Return
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim oReports As AppReports = New AppReports()
            oReports.printOnDotMatrix(reportUrl(webBalanceSheet).AbsolutePath, True)

            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "BalanceSheetReport", "Print")

            webBalanceSheet.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If (IsNothing(reportUrl(webBalanceSheet))) Then
            Return
        End If

        Dim oReports As AppReports = New AppReports()
        ' The PDF name is the main menu's selected report text plus ".pdf", so "Balance Sheet"
        ' gives "Balance Sheet.pdf".
        oReports.convertToPDF(reportUrl(webBalanceSheet).AbsolutePath, frmNewMainMenu.cmbReports.Text & ".pdf")
    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(sender As Object, e As EventArgs)
        webBalanceSheet.ShowSaveAsDialog()
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If (IsNothing(reportUrl(webBalanceSheet))) Then
            Return
        End If

        Dim oReports As AppReports = New AppReports()
        oReports.openInWord(reportUrl(webBalanceSheet).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If (IsNothing(reportUrl(webBalanceSheet))) Then
            Return
        End If

        Dim oReports As AppReports = New AppReports()
        oReports.openInExcel(reportUrl(webBalanceSheet).AbsolutePath)
    End Sub

    Private Sub detailedCondensedToolbarButton_Click(sender As Object, e As EventArgs) Handles detailedCondensedToolbarButton.Click
        ' Setting Checked in code does not raise the Click event that the handler listens on, so
        ' the handler is called directly to rebuild the report in the toggled mode.
        chkDetailedBalanceSheet.Checked = Not chkDetailedBalanceSheet.Checked
        chkDetailedBalanceSheet_CheckedChanged(sender, e)
    End Sub

    Private Sub quitToolbarButton_Click(sender As Object, e As EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(sender As Object, e As EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(sender As Object, e As EventArgs) Handles wordToolbarButton.Click
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(sender As Object, e As EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(sender As Object, e As EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(sender As Object, e As EventArgs) Handles htmlToolbarButton.Click
        ' The HTML button opens the report in the external browser rather than the Save As dialog.
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub webBalanceSheet_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webBalanceSheet.Navigating
        Dim url As String = e.Url.ToString
        ' The match is anywhere in the URL, not only at its start. Cancelling keeps the browser
        ' from trying to load the custom scheme.
        If url.Contains("bk://") = True Then
            e.Cancel = True
            editVoucher(url)
        End If
    End Sub

    Private Sub editVoucher(ByVal url As String)
        Dim appData As AppDataHelper = New AppDataHelper()
        ' Stays 0 when navigateBKURL throws, and that value is still passed to navigateToForms
        ' below.
        Dim result As Integer = 0
        Try
            appData.openDatabase("")

            Dim description As String = ""
            result = appData.navigateBKURL(url, description)

        Catch ex As Exception
            Dim oLogFile As LogFile = New LogFile()
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed before any follow-up form opens, and generateReport opens its
            ' own connection.
            appData.closeDatabase()
        End Try

        ' The report is rebuilt only when navigateToForms returns True.
        If (navigateToForms(result, Me, "") = True) Then
            generateReport()
        End If
    End Sub

    Private Sub webBalanceSheet_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles webBalanceSheet.PreviewKeyDown
        ' Marking arrow keys as input keys lets the browser receive them, for example to scroll
        ' the report, instead of the form using them to move focus.
        If (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) OrElse (e.KeyCode = Keys.Left) OrElse (e.KeyCode = Keys.Right) Then
            e.IsInputKey = True
        End If
    End Sub

End Class
