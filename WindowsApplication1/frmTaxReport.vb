''' <summary>
''' Shows either a tax computation report or an audit trail report in the embedded browser
''' `webTaxReport`. The mode depends on `isAuditReport`, which is read when the form loads. Load
''' checks permissions, sets up the controls for the chosen mode and then calls
''' `cmdFetchDetails_Click`, which builds a report file through `AppDataHelper` and shows it through
''' `AppReports`. The export, open-in and dot-matrix print handlers work from the URL currently
''' loaded in `webTaxReport` and return early when `reportUrl` gives Nothing. Toolbar buttons and
''' menu items only forward to these handlers, and each database use opens its own `AppDataHelper`
''' and closes it in Finally.
''' </summary>
Public Class frmTaxReport
    ''' <summary>
    ''' Passed with message id "1379" to `getErrorCode` to build the ERRCODE text shown when no tax
    ''' account is checked.
    ''' </summary>
    Public Const TaxReport_FormCode As Integer = 1057
    ''' <summary>
    ''' Must be set before the form loads; True selects the audit mode (voucher type, date range and
    ''' voucher number filters), False the tax mode (account checklist), and both Load and
    ''' `cmdFetchDetails_Click` branch on it.
    ''' </summary>
    Public isAuditReport As Boolean

    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With Resume Next, Hide, Close and Dispose are each attempted even if one before it
        ' raises an error.
        On Error Resume Next
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdPreviewInIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A Nothing URL means no report page is loaded, so there is no file path to hand to
        ' `AppReports`.
        If IsNothing(reportUrl(webTaxReport)) Then
            Return
        End If

        Dim reportObj As New AppReports
        reportObj.displayInIE(reportUrl(webTaxReport).AbsolutePath)

    End Sub
    Private Sub frmTaxReport_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195813")

    End Sub

    ''' <summary>
    ''' Fills the checklist with every account in the "Duties &amp; Taxes" group, each checked, so
    ''' the automatic fetch at load covers all tax accounts; errors are logged and the database is
    ''' closed in Finally either way.
    ''' </summary>
    Private Sub loadAccounts()

        lstTaxAccountNames.Items.Clear()

        Dim dbo As New AppDataHelper
        Dim objRdr As System.Data.SQLite.SQLiteDataReader = Nothing
        Dim aId As Integer

        Try

            dbo.openDatabase("")
            dbo.getAccountListGivenGroupName("Duties & Taxes", objRdr)

            While (objRdr.Read())

                ' `Items.Add` returns the new item's index, which is used straight away to check
                ' that item.
                aId = lstTaxAccountNames.Items.Add(objRdr.Item("aname"))
                lstTaxAccountNames.SetItemChecked(aId, True)

            End While

        Catch ex As Exception
            Dim logObj As New LogFile
            logObj.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine _
                                          + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbo.closeDatabase()
        End Try

    End Sub

    Private Sub frmTaxReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a failed permission check the form hides and closes, and Dispose is queued through
        ' `BeginInvoke` so it runs after this Load handler has returned, not while the form is
        ' still inside its own Load event.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If

        ' Audit mode hides the account list, defaults to the first voucher type and today's date,
        ' and limits both date pickers to the range set below.
        If isAuditReport = True Then
            Me.Text = "Audit Trail Report"
            lblAccountName.Visible = False
            lstTaxAccountNames.Visible = False
            cmbVoucherType.SelectedIndex = 0
            calStartVoucherDate.Value = Now().Date
            calEndVoucherDate.Value = Now().Date

            Dim dbo As New AppDataHelper
            Try
                dbo.openDatabase("")

                ' The maximum is today at midnight, so future dates can't be picked; the minimum
                ' is the `getFinYr` date converted from the SQLite format to the display format.
                calStartVoucherDate.MaxDate = New Date(Year(Now), Month(Now), Now.Day)
                calStartVoucherDate.MinDate = dbo.convertDateFromSqliteToDisplayFormat(dbo.getFinYr())

                calEndVoucherDate.MaxDate = New Date(Year(Now), Month(Now), Now.Day)
                calEndVoucherDate.MinDate = dbo.convertDateFromSqliteToDisplayFormat(dbo.getFinYr())

            Catch ex As Exception
                Dim logObj As New LogFile
                logObj.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine _
                                              + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")

            Finally
                dbo.closeDatabase()
            End Try

        Else
            ' Tax mode hides the audit filters; its date range comes from the main menu instead
            ' (see `cmdFetchDetails_Click`).
            Label1.Visible = False
            Label2.Visible = False
            lblUsername.Visible = False
            cmbVoucherType.Visible = False
            calStartVoucherDate.Visible = False
            calEndVoucherDate.Visible = False
            loadAccounts()
        End If

        ' Shortcut strings and language are applied before the fetch, and the fetch runs with the
        ' defaults set above: today's date range in audit mode, all tax accounts checked in tax
        ' mode.
        updateShortcutStrings(Me)
        loadControlsLanguage(Me)
        cmdFetchDetails_Click(sender, e)

    End Sub

    Private Sub frmTaxReport_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        adjustForm(Me, False, True)

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click

        ' For a dot-matrix page type the report file path goes to `printOnDotMatrix` under a wait
        ' cursor; any other page type uses the browser control's own print preview, which doesn't
        ' need `reportUrl`.
        If My.MySettings.Default.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "TaxComputationReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webTaxReport)) Then
                Return
            End If
            Cursor = Cursors.WaitCursor
            Dim reportObj As New AppReports
            reportObj.printOnDotMatrix(reportUrl(webTaxReport).AbsolutePath, True)
            Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "TaxComputationReport", "Print")
            webTaxReport.ShowPrintPreviewDialog()
        End If


    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "TaxComputationReport", "Print")
        webTaxReport.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click

        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        cmdHide_Click(sender, e)
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click

        If IsNothing(reportUrl(webTaxReport)) Then
            Return
        End If

        Dim reportObj As New AppReports
        ' The PDF file name is the text of the main menu's report combo with ".pdf" appended.
        reportObj.convertToPDF(reportUrl(webTaxReport).AbsolutePath, frmNewMainMenu.cmbReports.Text + ".pdf")

    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        webTaxReport.ShowSaveAsDialog()
    End Sub


    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click

        If IsNothing(reportUrl(webTaxReport)) Then
            Return
        End If

        Dim reportObj As New AppReports
        reportObj.openInWord(reportUrl(webTaxReport).AbsolutePath)

    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click

        If IsNothing(reportUrl(webTaxReport)) Then
            Return
        End If

        Dim reportObj As New AppReports
        reportObj.openInExcel(reportUrl(webTaxReport).AbsolutePath)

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
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The checklist has its own yellow focus highlight, while the combo and text box use the
    ''' shared `controlGotFocus`/`controlLostFocus` helpers.
    ''' </summary>
    Private Sub lstTaxAccountNames_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTaxAccountNames.GotFocus
        lstTaxAccountNames.BackColor = Color.Yellow
        lstTaxAccountNames.ForeColor = Color.Black
    End Sub

    Private Sub combox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVoucherType.GotFocus, txtVCHNo.GotFocus
        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Enter in the list, voucher type combo or voucher number box only moves focus to the Fetch
    ''' button; the user still presses it to regenerate the report.
    ''' </summary>
    Private Sub lstTaxAccountNames_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstTaxAccountNames.KeyDown, cmbVoucherType.KeyDown, txtVCHNo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            cmdFetchDetails.Focus()
        End If
    End Sub

    Private Sub lstTaxAccountNames_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTaxAccountNames.LostFocus
        ' Restores the list's unfocused colours: RGB 48, 89, 153 background with white text.
        lstTaxAccountNames.BackColor = Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        lstTaxAccountNames.ForeColor = Color.White
    End Sub

    Private Sub combobox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVoucherType.LostFocus, txtVCHNo.LostFocus
        controlLostFocus(sender)
    End Sub

    Private Sub SelectAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAccountsToolStripMenuItem.Click
        lstTaxAccountNames.Focus()
    End Sub

    ''' <summary>
    ''' Regenerates the report for the current mode and loads it into `webTaxReport`; both branches
    ''' log failures instead of raising them and close the database in Finally.
    ''' </summary>
    Private Sub cmdFetchDetails_Click(sender As Object, e As EventArgs) Handles cmdFetchDetails.Click

        If isAuditReport = True Then

            Dim dbo As New AppDataHelper
            Try
                dbo.openDatabase("")

                ' `generateAuditReport` takes the picker dates, the voucher type text and the
                ' trimmed voucher number, and returns the path of the generated report file, which
                ' `displayReport` loads into the browser.
                Dim repPath As String = dbo.generateAuditReport(calStartVoucherDate.Value, calEndVoucherDate.Value, cmbVoucherType.Text, Trim(txtVCHNo.Text))

                Dim reportObj As New AppReports
                reportObj.displayReport(repPath, webTaxReport)

            Catch ex As Exception
                Dim logObj As New LogFile
                logObj.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine _
                                              + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")

            Finally
                dbo.closeDatabase()
            End Try

        Else
            ' The checked account names are copied as strings; with none checked the user is
            ' warned and sent back to the list, and the database is never opened.
            Dim selectedItems As New ArrayList
            For Each selectedItem In lstTaxAccountNames.CheckedItems
                selectedItems.Add(selectedItem.ToString())
            Next

            If selectedItems.Count = 0 Then
                MsgBox(convertToSecondryLanguage("1379") _
                       + vbNewLine.ToString() + vbNewLine.ToString() + _
                       "ERRCODE: " + getErrorCode("1379", TaxReport_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)

                lstTaxAccountNames.Focus()
                Return
            End If

            Dim dbo As New AppDataHelper
            Try
                dbo.openDatabase("")

                ' The period comes from the main menu's from/to calendars, not from this form's
                ' date pickers, which are hidden in tax mode.
                Dim repPath As String = dbo.generateTaxComputationReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, selectedItems)

                Dim reportObj As New AppReports
                reportObj.displayReport(repPath, webTaxReport)

            Catch ex As Exception
                Dim logObj As New LogFile
                logObj.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine _
                                              + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")

            Finally
                dbo.closeDatabase()
            End Try
        End If


        ' Focus moves to the report after every fetch, including a failed one, so the arrow-key
        ' handling below applies straight away.
        webTaxReport.Focus()
    End Sub

    Private Sub lstTaxAccountNames_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTaxAccountNames.SelectedIndexChanged

    End Sub

    Private Sub webTaxReport_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles webTaxReport.PreviewKeyDown
        ' Marking the arrow keys as input keys keeps them inside the browser control for
        ' scrolling, instead of letting the form use them to move focus; other keys are left
        ' unchanged.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        Else
            Return
        End If
    End Sub
End Class
