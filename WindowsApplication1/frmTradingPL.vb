Option Strict On
Option Explicit On
Option Infer Off
Public Class frmTradingPL

    ''' <summary>
    ''' Stays False until editVoucher reports a successful navigation; cmdHide_Click turns it into
    ''' DialogResult OK or Cancel, so the caller sees OK only after at least one voucher edit
    ''' succeeded.
    ''' </summary>
    Private varDialogResult As Boolean
    ''' <summary>
    ''' Has no Handles clause; it is reached through ExitToolStripMenuItem_Click, which the quit
    ''' toolbar button also uses.
    ''' </summary>
    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not varDialogResult Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ElseIf varDialogResult Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        ' From here on any runtime error is ignored, so a failed log write does not stop the hide,
        ' close and dispose steps that follow.
        On Error Resume Next
        Dim writeLog As New LogFile
        writeLog.writetolog("cmdHide_Click()", False, False)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdPreviewInIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each export-style handler exits quietly when reportUrl gives Nothing; otherwise the
        ' URL's AbsolutePath is passed on as the report location.
        If IsNothing(reportUrl(webTradingPL)) Then Exit Sub
        Dim appReports As AppReports
        appReports = New AppReports()
        appReports.displayInIE(reportUrl(webTradingPL).AbsolutePath)
    End Sub

    ''' <summary>
    ''' Despite its name this handles Click, not CheckedChanged, so setting Checked in code does not
    ''' regenerate the report by itself.
    ''' </summary>
    Private Sub chkDetailedTradingPL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDetailedTradingPL.Click
        generateReport()
    End Sub

    Private Sub frmTradingPL_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Transfer_profit_help.htm")
    End Sub

    Private Sub frmTradingPL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When permission is denied the form hides and closes, and Dispose is queued with
        ' BeginInvoke so it runs after this Load handler has returned; Exit Sub skips report
        ' generation.
        If Not AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        updateShortcutStrings(Me)
        loadControlsLanguage(Me)

        generateReport()
        webTradingPL.Focus()
    End Sub

    ''' <summary>
    ''' Reads the dates from frmNewMainMenu's calendars, so that form must hold valid dates. On any
    ''' exception the error is logged with localized texts and the browser keeps its previous
    ''' content, because displayReport is skipped; Finally closes the database whether or not
    ''' generation succeeded.
    ''' </summary>
    Private Sub generateReport()
        Dim appDataHelper As New AppDataHelper
        Try
            appDataHelper.openDatabase("")
            ' The Checked state picks the detailed or condensed layout; the returned title is what
            ' displayReport uses to show the result in webTradingPL.
            Dim strReportTitle As String = appDataHelper.generateTradingPLReport(chkDetailedTradingPL.Checked, frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value)

            Dim appReports As AppReports
            appReports = New AppReports()
            appReports.displayReport(strReportTitle, webTradingPL)

        Catch ex As Exception
            Dim logWriter As New LogFile
            logWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & _
                    ex.Message & vbCrLf & convertToSecondryLanguage("1144"), _
                    "Operation Failed")
        Finally
            appDataHelper.closeDatabase()
        End Try
     
    End Sub

    Private Sub frmTradingPL_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub


    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' A page type containing "Dot Matrix" sends the report file to printOnDotMatrix with a
        ' wait cursor; any other setting uses the browser's own print preview. The analytics
        ' labels tell the two paths apart.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "ProfitLossReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webTradingPL)) Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim appReports As AppReports
            appReports = New AppReports()
            appReports.printOnDotMatrix(reportUrl(webTradingPL).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "ProfitLossReport", "Print")
            webTradingPL.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "ProfitLossReport", "Print")
        webTradingPL.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webTradingPL)) Then Exit Sub
        Dim appReports As AppReports
        appReports = New AppReports()
        ' The PDF file name is the report name currently selected on the main menu plus ".pdf".
        appReports.convertToPDF(reportUrl(webTradingPL).AbsolutePath, frmNewMainMenu.cmbReports.Text + ".pdf")
    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        webTradingPL.ShowSaveAsDialog()
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click

        If IsNothing(reportUrl(webTradingPL)) Then Exit Sub
        Dim appReports As AppReports
        appReports = New AppReports()
        appReports.openInWord(reportUrl(webTradingPL).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webTradingPL)) Then Exit Sub
        Dim appReports As AppReports
        appReports = New AppReports()
        appReports.openInExcel(reportUrl(webTradingPL).AbsolutePath)
    End Sub

    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordToolbarButton.Click
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles htmlToolbarButton.Click
        ' The HTML toolbar button opens the report in Internet Explorer rather than saving it as
        ' HTML.
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub detailedCondensedToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles detailedCondensedToolbarButton.Click
        ' Flip the box first, then call the handler directly, because a programmatic change to
        ' Checked does not raise the Click event that drives regeneration.
        chkDetailedTradingPL.Checked = Not chkDetailedTradingPL.Checked
        chkDetailedTradingPL_CheckedChanged(sender, e)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Transfer_profit_help.htm")

    End Sub

    Private Sub webTradingPL_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webTradingPL.Navigating
        Dim url As String = e.Url.ToString()
        If url.Contains("bk://") Then
            e.Cancel = True
            editVoucher(url)
        End If
    End Sub


    ''' <summary>
    ''' navigateBKURL turns the link into an invoice ID and may set strSQL. If it throws, the error
    ''' is logged and navigateToForms is still called with ID 0 and an empty strSQL.
    ''' </summary>
    Private Sub editVoucher(url As String)


        Dim appDataHelper As New AppDataHelper
        Dim strSQL As String = ""
        Dim intInvoiceID As Integer = 0
        Try
            appDataHelper.openDatabase("")

            intInvoiceID = appDataHelper.navigateBKURL(url, strSQL)
        Catch ex As Exception
            Dim logWriter As New LogFile
            logWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & _
                    ex.Message & vbCrLf & convertToSecondryLanguage("1144"), _
                    "Operation Failed")
        Finally
            appDataHelper.closeDatabase()
        End Try

        ' A True result marks the dialog as changed and rebuilds the report so the edited
        ' voucher's figures appear at once.
        If navigateToForms(intInvoiceID, Me, strSQL) Then
            varDialogResult = True
            generateReport()
        End If

    End Sub

    Private Sub webTradingPL_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webTradingPL.PreviewKeyDown
        ' Handle certain keys that should be considered input keys here.
        If e.KeyCode = Keys.Down OrElse _
            e.KeyCode = Keys.Up OrElse _
            e.KeyCode = Keys.Left OrElse _
            e.KeyCode = Keys.Right Then

            ' Marking arrow keys as input keys lets them reach the browser for scrolling instead
            ' of being used by the form to move focus between controls.
            e.IsInputKey = True
        End If
    End Sub
End Class
