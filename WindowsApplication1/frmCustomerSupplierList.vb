Public Class frmCustomerSupplierList

    ''' <summary>
    ''' Reached through ExitToolStripMenuItem_Click and the quit toolbar button. On Error Resume
    ''' Next lets the hide, close and dispose steps still run if logging or an earlier step throws.
    ''' </summary>
    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim log As New LogFile
        log.writetolog("cmdHide_Click()")
        log.writetolog("me.hide()")
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns silently while the browser has no report URL, for example before Display has been
    ''' pressed. Only the AbsolutePath of that URL is passed to displayInIE.
    ''' </summary>
    Private Sub cmdPreviewInIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(reportUrl(webCustomerSupplierList)) = True Then
            Exit Sub
        End If
        Dim appReports As New AppReports
        appReports.displayInIE(reportUrl(webCustomerSupplierList).AbsolutePath)
    End Sub

    ''' <summary>
    ''' Copied from the main menu's Nepali date item at load. When it is True, each end-date change
    ''' also rewrites txtNepaliDate.
    ''' </summary>
    Dim displayNepaliDate As Boolean
    ''' <summary>
    ''' Handles cmdDisplay despite its name, and produces the report that every print and export
    ''' action below works from.
    ''' </summary>
    Private Sub cmdInventorySummaryDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click

        Dim log As New LogFile
        ' In group-wise mode the combo text must exactly match a loaded group. Typed or empty text
        ' sends focus back to the combo, and no report is generated.
        If optGroupwiseList.Checked = True Then
            If cmbGroupwiseList.Items.Contains(cmbGroupwiseList.Text) = False Then
                cmbGroupwiseList.Focus()
                Exit Sub
            End If
        End If

        If Me.optMultiColumn.Checked = True Then
            bDisplayAddressInMultiColumn = True
        Else
            bDisplayAddressInMultiColumn = False
        End If
        ' Stays empty unless group-wise mode is on, so the other list types send an empty group
        ' name.
        Dim strCustomerSupplierGroup As String = ""
        If optGroupwiseList.Checked = True Then
            strCustomerSupplierGroup = cmbGroupwiseList.Text
        End If
        Dim dbHelper As New AppDataHelper
        Try
            ' The Finally block closes the database even when generation or display throws. Errors
            ' are logged with the messages looked up by keys "1143" and "1144" around the
            ' exception text.
            dbHelper.openDatabase("")
            ' The argument order must match generateCustomerSupplierList. optCustomer.Checked is
            ' False for both the supplier and the group-wise list, so optGroupwiseList.Checked
            ' tells those two apart.
            Dim result As String = dbHelper.generateCustomerSupplierList(calEndDate.Value, optCustomer.Checked, chkEmail.Checked, chkPhno.Checked, chkAddress.Checked, chkOutstandingBal.Checked, chkZeroBalanceAcc.Checked, chkBuyerDetails.Checked, chkTaxRegn1.Checked, chkTaxRegn2.Checked, chkTaxRegn3.Checked, chkMonthlySalePurchase.Checked, chkCreditPeriod.Checked, chkRemarks.Checked, chkShowDisplayName.Checked, chkInActiveCustomersSupplier.Checked, bDisplayAddressInMultiColumn, optGroupwiseList.Checked, strCustomerSupplierGroup)
            Dim reports As New AppReports
            reports.displayReport(result, Me.webCustomerSupplierList)
        Catch ex As Exception
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        ' Runs even after a logged failure, so focus always ends on the report browser.
        webCustomerSupplierList.Focus()
    End Sub

    ''' <summary>
    ''' Does nothing unless displayNepaliDate is set. Load calls it directly with Nothing arguments,
    ''' because no ValueChanged event fires for the initial date and txtNepaliDate would otherwise
    ''' start empty.
    ''' </summary>
    Private Sub calInventorySummaryEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calEndDate.ValueChanged
        If displayNepaliDate = True Then
            Dim converter As New AppNepaliDateConvertor
            txtNepaliDate.Text = converter.ToBS(calEndDate.Value)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the bookkeeping help file at the topic anchor for this report.
    ''' </summary>
    Private Sub frmCustomerSupplierList_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195813")
    End Sub
    ''' <summary>
    ''' Mirrors optMultiColumn at the moment Display is pressed, not the visibility of the address
    ''' panel.
    ''' </summary>
    Dim bDisplayAddressInMultiColumn As Boolean
    ''' <summary>
    ''' If the permission check fails, the form hides and closes, and Dispose is queued through
    ''' BeginInvoke so the form is not disposed inside its own Load handler. Exit Sub then skips all
    ''' setup.
    ''' </summary>
    Private Sub frmCustomerSupplierList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        loadControlsLanguage(Me)
        updateShortcutStrings(Me)
        ' With Nepali dates, the picker uses the main menu's date format and shrinks to 110 to
        ' share its row with txtNepaliDate. Otherwise the text box is hidden and the picker takes
        ' the full 226 width.
        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked
        If displayNepaliDate = True Then
            txtNepaliDate.Visible = True
            calEndDate.Format = DateTimePickerFormat.Custom
            calEndDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calEndDate.Width = 110
        Else
            txtNepaliDate.Visible = False
            calEndDate.Width = 226
        End If
        calInventorySummaryEndDate_ValueChanged(Nothing, Nothing)
        ' The three tax registration captions follow the labels the user set on the main menu.
        Me.chkTaxRegn1.Text = frmNewMainMenu.txtTaxNoLabel.Text
        Me.chkTaxRegn2.Text = frmNewMainMenu.txtTaxNo2Label.Text
        Me.chkTaxRegn3.Text = frmNewMainMenu.txtTaxNo3Label.Text
        ' The address column choice stays hidden until chkAddress is ticked.
        pnlAddressColumn.Visible = False
        ' When this changes the state, it raises optCustomer_CheckedChanged, which sets the
        ' buyer-details visibility and the customer captions.
        Me.optCustomer.Checked = True
        ' When accounts are shown without subgroups, the group-wise option and its combo are
        ' hidden, so only the customer or supplier list can be chosen.
        If My.Settings.DisplayAccountNameWihtoutSubgroup = True Then
            Me.optGroupwiseList.Visible = False
            Me.cmbGroupwiseList.Visible = False
        Else
            Me.optGroupwiseList.Visible = True
            Me.cmbGroupwiseList.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Every resize relayouts the controls through adjustForm.
    ''' </summary>
    Private Sub frmInventorySummary_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Page types containing "Dot Matrix" print the report file through printOnDotMatrix under a
    ''' wait cursor. Every other page type uses the browser's own print preview. Analytics is sent
    ''' before the report check, so it is recorded even when no report exists yet.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        If My.Settings.InvoicePageType.Contains("Dot Matrix") = True Then
            sendAnalytics("Reports", "CustomerSupplierListReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webCustomerSupplierList)) = True Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim appReports As New AppReports
            appReports.printOnDotMatrix(reportUrl(webCustomerSupplierList).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "CustomerSupplierListReport", "Print")
            webCustomerSupplierList.ShowPrintPreviewDialog()
        End If

    End Sub

    ''' <summary>
    ''' Prints straight from the browser's print dialog, with no dot-matrix branch.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "CustomerSupplierListReport", "Print")
        webCustomerSupplierList.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The PDF file name comes from the main menu's cmbReports text plus ".pdf".
    ''' </summary>
    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webCustomerSupplierList)) = True Then
            Exit Sub
        End If

        Dim appReports As New AppReports
        appReports.convertToPDF(reportUrl(webCustomerSupplierList).AbsolutePath, frmNewMainMenu.cmbReports.Text + ".pdf")
    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        webCustomerSupplierList.ShowSaveAsDialog()
    End Sub

    ''' <summary>
    ''' The Change menu item only moves focus to the end date, so the user can choose a date and
    ''' display again.
    ''' </summary>
    Private Sub ChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeToolStripMenuItem.Click
        calEndDate.Focus()
    End Sub


    ''' <summary>
    ''' Uses the same empty-report guard as the other exports.
    ''' </summary>
    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webCustomerSupplierList)) = True Then
            Exit Sub
        End If

        Dim appReports As New AppReports
        appReports.openInWord(reportUrl(webCustomerSupplierList).AbsolutePath)
    End Sub

    ''' <summary>
    ''' Same guard and file path as the Word export, sent to openInExcel instead.
    ''' </summary>
    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webCustomerSupplierList)) = True Then
            Exit Sub
        End If

        Dim appReports As New AppReports
        appReports.openInExcel(reportUrl(webCustomerSupplierList).AbsolutePath)
    End Sub

    ''' <summary>
    ''' Each option and combo focus handler passes its control to the shared focus helpers used
    ''' across the application's forms.
    ''' </summary>
    Private Sub optCustomer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCustomer.GotFocus
        optGotFocus(optCustomer, True)
    End Sub

    Private Sub optCustomer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCustomer.LostFocus
        optLostFocus(optCustomer, True)
    End Sub
    Private Sub optSupplierList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSupplierList.GotFocus
        optGotFocus(optSupplierList, True)
    End Sub

    Private Sub optSupplierList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSupplierList.LostFocus
        optLostFocus(optSupplierList, True)
    End Sub

    Private Sub optGroupwiseList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGroupwiseList.GotFocus
        optGotFocus(optGroupwiseList, True)
    End Sub

    Private Sub optGroupwiseList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGroupwiseList.LostFocus
        optLostFocus(optGroupwiseList, True)
    End Sub

    Private Sub cmbGroupwiseList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroupwiseList.GotFocus
        controlGotFocus(cmbGroupwiseList)
    End Sub

    Private Sub cmbGroupwiseList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroupwiseList.LostFocus
        controlLostFocus(cmbGroupwiseList)
    End Sub

    ''' <summary>
    ''' One handler serves both column options by passing sender, which is whichever option received
    ''' focus.
    ''' </summary>
    Private Sub optSingleColumn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSingleColumn.GotFocus, optMultiColumn.GotFocus
        optGotFocus(sender, True)
    End Sub

    Private Sub optSingleColumn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSingleColumn.LostFocus, optMultiColumn.LostFocus
        optLostFocus(sender, True)
    End Sub

    ''' <summary>
    ''' Each toolbar button reuses the matching menu handler, so the behaviour lives in one place.
    ''' The html button opens the browser preview rather than saving HTML.
    ''' </summary>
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
    ''' Buyer details only apply to customers. The box is unticked when it is hidden, so a hidden
    ''' option is never sent to the report. The monthly caption is set as literal English, while the
    ''' inactive caption goes through convertToSecondryLanguage.
    ''' </summary>
    Private Sub optCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCustomer.CheckedChanged
        chkBuyerDetails.Visible = optCustomer.Checked
        If optCustomer.Checked = False Then
            chkBuyerDetails.Checked = False
            chkMonthlySalePurchase.Text = "Display Monthly Purchase"
            chkInActiveCustomersSupplier.Text = convertToSecondryLanguage("display_inactive_suppliers")
        Else
            chkMonthlySalePurchase.Text = "Display Monthly Sale"
            chkInActiveCustomersSupplier.Text = convertToSecondryLanguage("display_inactive_customers")
        End If
    End Sub

    ''' <summary>
    ''' The cast to CheckBox holds because every control listed in Handles is a checkbox.
    ''' </summary>
    Private Sub chk_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInActiveCustomersSupplier.GotFocus, chkTaxRegn1.GotFocus, chkTaxRegn2.GotFocus, chkTaxRegn3.GotFocus, chkAddress.GotFocus, chkBuyerDetails.GotFocus, chkZeroBalanceAcc.GotFocus, chkOutstandingBal.GotFocus, chkPhno.GotFocus, chkEmail.GotFocus, chkMonthlySalePurchase.GotFocus, chkRemarks.GotFocus, chkCreditPeriod.GotFocus, chkShowDisplayName.GotFocus
        chkGotFocus(CType(sender, CheckBox), True)
    End Sub

    Private Sub chk_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInActiveCustomersSupplier.LostFocus, chkTaxRegn1.LostFocus, chkTaxRegn2.LostFocus, chkTaxRegn3.LostFocus, chkAddress.LostFocus, chkBuyerDetails.LostFocus, chkZeroBalanceAcc.LostFocus, chkOutstandingBal.LostFocus, chkPhno.LostFocus, chkEmail.LostFocus, chkMonthlySalePurchase.LostFocus, chkRemarks.LostFocus, chkCreditPeriod.LostFocus, chkShowDisplayName.LostFocus
        chkLostFocus(CType(sender, CheckBox), True)
    End Sub
    ''' <summary>
    ''' Shift+Enter returns to the date picker. Enter writes the ToAD result into calEndDate before
    ''' isInvalidDate is checked, so the picker takes whatever ToAD returns even for bad text. That
    ''' change raises ValueChanged, which rewrites txtNepaliDate from the picker. A valid date moves
    ''' focus to whichever list-type option is checked.
    ''' </summary>
    Private Sub txtNepaliDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            calEndDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim isInvalidDate As Boolean = False
            Dim tmp As New AppNepaliDateConvertor
            Me.calEndDate.Value = tmp.ToAD(Me.txtNepaliDate.Text, isInvalidDate)
            If isInvalidDate = True Then
                Me.txtNepaliDate.Focus()
            Else
                If optSupplierList.Checked = True Then
                    optSupplierList.Focus()
                ElseIf optGroupwiseList.Checked = True Then
                    optGroupwiseList.Focus()
                Else
                    optCustomer.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtNepaliDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliDate.GotFocus
        txtGotFocus(Me.txtNepaliDate)
    End Sub

    Private Sub txtNepaliDate_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNepaliDate.LostFocus
        txtLostFocus(Me.txtNepaliDate)
    End Sub


    ''' <summary>
    ''' Arrow keys are marked as input keys, so they scroll the report inside the browser instead of
    ''' moving focus to other controls.
    ''' </summary>
    Private Sub webCustomerSupplierList_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webCustomerSupplierList.PreviewKeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
            Exit Sub
        End If
    End Sub

    Private Sub webCustomerSupplierList_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webCustomerSupplierList.Navigating
        Dim strURL As String = e.Url.ToString
        If strURL.Contains("bk://") = True Then
            e.Cancel = True
            editVoucher(strURL)
        End If
    End Sub

    ''' <summary>
    ''' navigateBKURL turns the link into a return code, and the database is closed before
    ''' navigateToForms acts on that code. If the lookup throws, returnCode stays 0 and is still
    ''' passed to navigateToForms.
    ''' </summary>
    Private Sub editVoucher(ByVal url As String)
        Dim dbHelper As New AppDataHelper
        Dim returnCode As Integer = 0
        Try
            dbHelper.openDatabase("")
            Dim voucherNumber As String = ""
            returnCode = dbHelper.navigateBKURL(url, voucherNumber)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        If navigateToForms(returnCode, Me, "") = True Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter moves forward in tab order and Shift+Enter moves back, taking only tab stops,
    ''' searching nested controls and wrapping at the ends. txtNepaliDate is left out because its
    ''' own handler converts the date first.
    ''' </summary>
    Private Sub control_keyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calEndDate.KeyDown, optSupplierList.KeyDown, optCustomer.KeyDown, chkOutstandingBal.KeyDown, chkAddress.KeyDown, chkPhno.KeyDown, chkEmail.KeyDown, chkZeroBalanceAcc.KeyDown, chkBuyerDetails.KeyDown, chkTaxRegn1.KeyDown, chkTaxRegn2.KeyDown, chkTaxRegn3.KeyDown, chkMonthlySalePurchase.KeyDown, chkRemarks.KeyDown, chkCreditPeriod.KeyDown, chkShowDisplayName.KeyDown, chkInActiveCustomersSupplier.KeyDown, optMultiColumn.KeyDown, optSingleColumn.KeyDown, cmbGroupwiseList.KeyDown, optGroupwiseList.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Each tick shows the column panel and resets it to single column. Unticking only hides the
    ''' panel, and optMultiColumn keeps whatever state it had.
    ''' </summary>
    Private Sub chkAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddress.CheckedChanged
        If Me.chkAddress.Checked = True Then
            pnlAddressColumn.Visible = True
            optSingleColumn.Checked = True
        Else
            pnlAddressColumn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears both the items and the text, so choosing the option again rereads the
    ''' groups from the database, and an old name cannot pass the Display check.
    ''' </summary>
    Private Sub optGroupwiseList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGroupwiseList.CheckedChanged
        If optGroupwiseList.Checked = True Then
            ' Groups are read from the database only when the list is empty, so they load once per
            ' check of this option. Names that are blank are skipped, and any load error is
            ' logged, which leaves the combo empty or partial.
            If cmbGroupwiseList.Items.Count = 0 Then
                Dim dbHelper As New AppDataHelper
                Try
                    dbHelper.openDatabase("")
                    ' getCustomerSuplierGroups fills this reader through its argument, and the
                    ' loop reads group_name from each row.
                    Dim dataReader As SQLite.SQLiteDataReader = Nothing
                    dbHelper.getCustomerSuplierGroups(dataReader)
                    While dataReader.Read
                        If dataReader.Item("group_name") <> "" Then
                            cmbGroupwiseList.Items.Add(dataReader.Item("group_name"))
                        End If
                    End While

                Catch ex As Exception
                    Dim log As New LogFile
                    log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    dbHelper.closeDatabase()
                End Try

            End If
        Else
            cmbGroupwiseList.Items.Clear()
            cmbGroupwiseList.Text = ""
        End If
    End Sub
End Class
