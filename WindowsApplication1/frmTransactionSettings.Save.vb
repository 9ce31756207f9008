Partial Public Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates, then persists every option on the form to My.Settings and pushes the settings
    ''' table to the server. The form closes only when that server update succeeds.
    ''' My.Settings.Save() runs first, so a failed server update still leaves the local settings
    ''' written, and the form stays open. Enable_SingleSeries_For_Invoicing is written in two cases:
    ''' when isBKWebModeEnabled is true, or for a VAT GCC company in Saudi Arabia (forced True).
    ''' Otherwise the checkbox value is kept only if currentValueForSingleSeriesHashMap is
    ''' non-empty, which happens after loadSingleSeriesValuesFromServer has filled it.
    ''' </summary>
    Private Sub cmdSaveCreateVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click
        ' The password is required only while the delete-password option is ticked. Trim applies
        ' only to this blank check, so a value of spaces alone is rejected. The untrimmed text is
        ' what gets encrypted further down.
        If chkDeleteTransactionPassword.Checked AndAlso txtDeleteTransationPassword.Text.Trim = "" Then
            ' Returns before any setting is touched, so a rejected save leaves My.Settings exactly
            ' as it was.
            MsgBox(convertToSecondryLanguage("1385") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1385", TransactionSettings_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtDeleteTransationPassword.Focus()
            Exit Sub
        End If

        'save settings
        My.Settings.DisplayColumnOfRateInclusiveOfTax = chkDisplayColOfRateInc.Checked
        ' Each checkbox maps one-to-one onto a Boolean setting; nothing here depends on the order
        ' of these assignments.
        My.Settings.DisplayColumnOfDiscountAmount = chkDisplayColOfDiscountAmount.Checked
        My.Settings.DisplayWarningWhileDeletingItemInInvoice = chkDisplayConfirmationMsgBeforeDeletingItem.Checked
        My.Settings.DisplayFilterOptionsInDeliveryNote = chkDisplayFilterOptionInDeliveryNote.Checked
        My.Settings.DisplayNegativeInventoryWarning = chkDisplayNegativeUnitWarning.Checked
        My.Settings.EnableAutoRoundoff = chkEnableAutoRoundoff.Checked
        My.Settings.DisplayNepaliDate = chkEnableNepaliDate.Checked
        ' The setting name ends in ToolStripMenuItem, but its value comes from the form checkbox,
        ' not from a menu item.
        My.Settings.IncreaseQuantityWhileAddingSameItemToolStripMenuItem = chkIncreaseQuantityWhileAddingSameItem.Checked
        My.Settings.PrintInvoiceAfterVoucherEntry = chkPrintInvoiceAfterVoucherEntry.Checked
        My.Settings.ViewInvoiceAfterVoucherEntryToolStripMenuItem = chkViewInvoiceAfterVoucherEntry.Checked

        ' From here on the settings carry the TransactionSettings_ prefix. The spelling of each
        ' name must match the settings designer exactly, or the build fails.
        My.Settings.TransactionSettings_DisplayWarningForDuplicateRefNo = chkDisplayWarningForDuplicateInvoiceNumber.Checked
        My.Settings.TransactionSettings_EnablePOS = chkEnablePOS.Checked
        ' The combo's Text is stored, not a selected item or key. Whatever the user typed is saved
        ' as-is, including text that matches no list entry.
        My.Settings.TransactionSettings_DefaultAccountForCreatingInvoice = cmbDefaultAccountForInvoice.Text
        My.Settings.TransactionSettings_DefaultWarehouseForCreatingInvoice = cmbDefaultWarehouseForCreatingInvoice.Text
        My.Settings.TransactionSettings_StartWithFocusOnItems = chkFocusOnItems.Checked
        My.Settings.TransactionSettings_DisplayPOSCashTender = chkDisplayPOSCashTender.Checked
        ' Only the party-wise option is stored. optItemDefaultRateDiscount being chosen is
        ' represented by this flag being False.
        My.Settings.TransactionSettings_EnablePartyWiseItemRate = optPartyWiseItemRateDiscount.Checked
        My.Settings.TransactionSetting_MfgJurnalRatePreference = chkMfgJournalRatePrefrence.Checked
        My.Settings.Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale = chkFetchPurchaseRateWhileConvertingPurchaseToSale.Checked

        ' Three-way date choice. In the first branch only the current-date flag is written;
        ' TransactionSettings_UseCustomDate and the stored custom date keep whatever values they
        ' already held.
        If optUseCurrentDateAsDefaultVoucherDate.Checked = True Then
            My.Settings.UseCurrentDateAsDefaultTransactionDate = True
        ElseIf optUseCustomDate.Checked Then
            ' The custom date is copied from the calendar only in this branch, so switching away
            ' from the custom option later does not clear the saved date.
            My.Settings.TransactionSettings_UseCustomDate = True
            My.Settings.TransactionSettings_CustomDate = calCustomDateForVouchers.Value
            My.Settings.UseCurrentDateAsDefaultTransactionDate = False
        Else
            ' Any other date option turns both flags off; the previously stored custom date value
            ' is left in place.
            My.Settings.UseCurrentDateAsDefaultTransactionDate = False
            My.Settings.TransactionSettings_UseCustomDate = False
        End If

        ' rdoUseAccountDetails decides the flag. Any other selection, including
        ' rdoUseLastVoucherDetails, stores False.
        If rdoUseAccountDetails.Checked Then
            My.Settings.UseAccountMasterDetails = True
        Else
            My.Settings.UseAccountMasterDetails = False
        End If

        ' The setting name mentions sub-total, but its value comes from
        ' chkAllowModificationOfRate.
        My.Settings.TransactionSettings_AllowAdminToModifySubTotal = chkAllowModificationOfRate.Checked
        My.Settings.TransactionSettings_DisplayZeroRateZeroQtyWarning = chkDisplayZeroRateZeroQtyWarning.Checked
        My.Settings.TransactionSettings_DisplayLowSalePriceWarning = chkDisplayWarningForSalesPriceLessThanPurchasePrice.Checked
        My.Settings.TransactionSettings_DefaultSalesAccount = cmbDefaultSalesAccount.Text

        ' The password is stored encrypted with Simple3Des under the settings-file key, or as an
        ' empty string when the option is off. IIf evaluates both arguments, so EncryptData runs
        ' on every save even when the checkbox is cleared; only its result is discarded.
        My.Settings.TransactionSettings_PasswordForDeletingTransaction = IIf(chkDeleteTransactionPassword.Checked, New Simple3Des(SIMPLE_3DES_PASSWORD_FOR_SETTINGS_FILE).EncryptData(txtDeleteTransationPassword.Text), "")
        ' The flag and the encrypted password are written together, so an empty stored password
        ' goes with a False flag whenever this handler saved it.
        My.Settings.TrasactionSettings_UsePasswordForDeleting = chkDeleteTransactionPassword.Checked

        ' This is saved regardless of whether chkUseBatchASBarcode is visible on the form.
        My.Settings.UseBatchColumnAsBarcode = chkUseBatchASBarcode.Checked

        'multiple pricing settings
        My.Settings.TransactionSettings_enableMultiRate = chkEnableMultiplePricing.Checked
        ' Each of the four rate types keeps its own enable flag and label. They are saved even
        ' when chkEnableMultiplePricing is off, so the user's last labels survive turning the
        ' feature off and on again.
        My.Settings.TransactionSettings_enableRateType1 = chkEnableRateType1.Checked
        My.Settings.TransactionSettings_lableRateType1 = txtRateType1.Text
        My.Settings.TransactionSettings_enableRateType2 = chkEnableRateType2.Checked
        My.Settings.TransactionSettings_lableRateType2 = txtRateType2.Text
        My.Settings.TransactionSettings_enableRateType3 = chkEnableRateType3.Checked
        My.Settings.TransactionSettings_lableRateType3 = txtRateType3.Text
        My.Settings.TransactionSettings_enableRateType4 = chkEnableRateType4.Checked
        My.Settings.TransactionSettings_lableRateType4 = txtRateType4.Text

        'enable quick receipt
        My.Settings.TransactionSettings_enableQuickReceipt = chkEnableQuickReceipt.Checked

        'single series invoicing
        If isBKWebModeEnabled OrElse (is_VAT_GCC_Company AndAlso My.Settings.Country.ToUpper = "SAUDI ARABIA") Then
            'single series is not controlled by the setting and will always be active when
            'bookkeeper web is enabled or when the country is saudi arabia
            My.Settings.Enable_SingleSeries_For_Invoicing = True
        Else
            'save the value to mysetting
            If IsNothing(currentValueForSingleSeriesHashMap) OrElse (currentValueForSingleSeriesHashMap.Count = 0) Then

            Else
                'save the single series for invoicing
                My.Settings.Enable_SingleSeries_For_Invoicing = chkEnableSingleSeriesInvoicing.Checked
            End If
        End If


        ' The manufacturing exclusion list is rewritten only when manufacturing is enabled and its
        ' list is on screen. Otherwise the stored value from an earlier save is left untouched.
        If isManufacturingEnabled AndAlso lstMfgTemplate.Visible Then
            ' Get All unchecked menuitem in lstMfgTemplate and save it to My.Setting
            Dim arrMnuItemNotChecked As New ArrayList

            ' Walks every item and keeps the unchecked ones, because the setting stores what to
            ' exclude rather than what to include. Example: items A, B and C with only B unchecked
            ' produce the JSON array ["B"].
            For i As Integer = 0 To lstMfgTemplate.Items.Count - 1
                ' CheckedItems.Contains compares item objects. Two items with equal text but
                ' different objects are therefore judged separately, while the saved JSON holds
                ' only their ToString text.
                If Not lstMfgTemplate.CheckedItems.Contains(lstMfgTemplate.Items(i)) Then
                    arrMnuItemNotChecked.Add(lstMfgTemplate.Items(i).ToString)
                End If
            Next
            ' An empty exclusion list is stored as an empty string instead of "[]". Code reading
            ' this setting has to treat "" as "nothing excluded".
            If arrMnuItemNotChecked.Count > 0 Then
                ' Indented formatting only adds whitespace and line breaks to the stored JSON; the
                ' array content is the same.
                My.Settings.TransactionSettings_ManufacturingTemplateNotToInclude = Newtonsoft.Json.JsonConvert.SerializeObject(arrMnuItemNotChecked, Newtonsoft.Json.Formatting.Indented)
            Else
                ' All templates checked means none excluded, stored as "".
                My.Settings.TransactionSettings_ManufacturingTemplateNotToInclude = ""
            End If
        End If

        'save the salesperson which will not be displayed
        If lstSalesPersonNames.Visible Then
            ' Get All unchecked items in lstSalesPersonNames and save it to My.Setting
            Dim arrSalesPersons As New ArrayList

            ' Same unchecked-means-hidden scheme as the manufacturing templates. Only list
            ' visibility gates it, with no feature flag.
            For i As Integer = 0 To lstSalesPersonNames.Items.Count - 1
                If Not lstSalesPersonNames.CheckedItems.Contains(lstSalesPersonNames.Items(i)) Then
                    arrSalesPersons.Add(lstSalesPersonNames.Items(i).ToString)
                End If
            Next
            ' Example: with three salespersons and one unchecked, the setting holds a one-element
            ' JSON string array. With all checked it holds "".
            If arrSalesPersons.Count > 0 Then
                ' Stored as item ToString text, so renaming a salesperson elsewhere stops the old
                ' name from matching.
                My.Settings.TransactionSettings_SalespersonNotToDisplay = Newtonsoft.Json.JsonConvert.SerializeObject(arrSalesPersons, Newtonsoft.Json.Formatting.Indented)
            Else
                ' An empty string, rather than an empty JSON array, marks that every salesperson
                ' is displayed.
                My.Settings.TransactionSettings_SalespersonNotToDisplay = ""
            End If
        End If


        '****_____update to online server_____****
        My.Settings.Save()
        ' The initial True is always overwritten: the Try either assigns the helper's result or
        ' the Catch sets False.
        Dim isSaved As Boolean = True
        Dim objAppDataHelper As New AppDataHelper
        Try
            ' The database is opened with an empty argument; the Finally below closes it on both
            ' the success and the exception path.
            objAppDataHelper.openDatabase("")
            ' Me.Name identifies this form to the helper. The Boolean flags are passed
            ' positionally, so their order must match updateSettings2Table's parameter list.
            isSaved = objAppDataHelper.updateSettings2Table(False, Me.Name, True, True, True, True, True, False)
        Catch ex As Exception
            ' A failure here is logged but not shown in a message box by this handler. The user
            ' only sees the form staying open.
            isSaved = False
            Dim objLogFile As New LogFile
            ' The log text is built from two translated message ids wrapped around the exception
            ' message.
            Call objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' closeDatabase runs even when openDatabase itself threw, so it must tolerate a helper
            ' that never opened.
            Call objAppDataHelper.closeDatabase()
        End Try

        ' Only a successful server update sets DialogResult OK. A caller that checks DialogResult
        ' sees Cancel or None whenever the server step failed, even though the local settings were
        ' saved.
        If isSaved Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            'DIALOG CAN CLOSE AFTER IT HAS VISIBLE=FALSE
            Me.Hide()
            ' Dispose is called right after Close, so the caller cannot read this form's controls
            ' after a successful save.
            Me.Close() : Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Routes GotFocus from the listed checkboxes, text boxes, option buttons and list boxes to the
    ''' shared controlGotFocus helper. The date and account-detail radio buttons are left out
    ''' because opt_GotFocus handles them.
    ''' </summary>
    Private Sub chk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles chkDisplayConfirmationMsgBeforeDeletingItem.GotFocus, _
                  chkDisplayFilterOptionInDeliveryNote.GotFocus, _
                  chkIncreaseQuantityWhileAddingSameItem.GotFocus, _
                  chkDisplayColOfRateInc.GotFocus, _
                  chkDisplayColOfDiscountAmount.GotFocus, _
                  chkDisplayNegativeUnitWarning.GotFocus, _
                  chkEnableAutoRoundoff.GotFocus, _
                  chkEnableNepaliDate.GotFocus, _
                  chkPrintInvoiceAfterVoucherEntry.GotFocus, _
                  chkViewInvoiceAfterVoucherEntry.GotFocus, _
                  chkDisplayWarningForDuplicateInvoiceNumber.GotFocus, _
                  chkEnablePOS.GotFocus, _
                  chkFocusOnItems.GotFocus, _
                  chkDisplayPOSCashTender.GotFocus, _
                  chkMfgJournalRatePrefrence.GotFocus, _
                  chkFetchPurchaseRateWhileConvertingPurchaseToSale.GotFocus, _
                  chkAllowModificationOfRate.GotFocus, _
                  chkUseBatchASBarcode.GotFocus, _
                  chkDisplayZeroRateZeroQtyWarning.GotFocus, _
                  chkDeleteTransactionPassword.GotFocus, txtDeleteTransationPassword.GotFocus, _
                  optItemDefaultRateDiscount.GotFocus, optPartyWiseItemRateDiscount.GotFocus, _
                  txtRateType1.GotFocus, txtRateType2.GotFocus, txtRateType3.GotFocus, _
                  chkEnableMultiplePricing.GotFocus, _
                  chkEnableRateType1.GotFocus, chkEnableRateType2.GotFocus, chkEnableRateType3.GotFocus, _
                  chkEnableRateType4.GotFocus, txtRateType4.GotFocus, _
                  chkEnableQuickReceipt.GotFocus, _
                  chkDisplayWarningForSalesPriceLessThanPurchasePrice.GotFocus, _
                  chkEnableSingleSeriesInvoicing.GotFocus, _
                  txtSalesNumber.GotFocus, txtSalesPrefix.GotFocus, txtPurchasePrefix.GotFocus, _
                  txtPurchaseNumber.GotFocus, txtPurchaseReturnPrefix.GotFocus, txtPurchaseReturnNumber.GotFocus, _
                  txtSaleReturnPrefix.GotFocus, txtSaleReturnNumber.GotFocus, _
                  txtJournalPrefix.GotFocus, txtJournalNumber.GotFocus, txtContraPrefix.GotFocus, txtContraNumber.GotFocus, _
                  txtPaymentPrefix.GotFocus, txtPaymentNumber.GotFocus, txtReceiptPrefix.GotFocus, txtReceiptNumber.GotFocus, _
                  txtManufacturingJournalPrefix.GotFocus, txtManufacturingJournalNumber.GotFocus, _
                  txtDeliveryChallanPrefix.GotFocus, txtDeliveryChallanNumber.GotFocus, _
                  txtStockJournalPrefix.GotFocus, txtStockJournalNumber.GotFocus, txtStockAdjustmentPrefix.GotFocus, txtStockAdjustmentNumber.GotFocus, _
                  txtEstimatePrefix.GotFocus, txtEstimateNumber.GotFocus, _
                  txtPurchaseOrderPrefix.GotFocus, txtPurchaseOrderNumber.GotFocus, _
                  lstSalesPersonNames.GotFocus, lstMfgTemplate.GotFocus
        ' Passes the control itself; any highlighting is up to controlGotFocus. A control missing
        ' from the Handles list simply gets no focus treatment.
        Call controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Mirror of chk_GotFocus for losing focus. It should list the same controls so every highlight
    ''' applied on entry is undone on exit.
    ''' </summary>
    Private Sub chk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkDisplayConfirmationMsgBeforeDeletingItem.LostFocus, _
                chkDisplayColOfRateInc.LostFocus, _
                chkDisplayColOfDiscountAmount.LostFocus, _
                chkDisplayFilterOptionInDeliveryNote.LostFocus, _
                chkEnableAutoRoundoff.LostFocus, _
                chkEnableNepaliDate.LostFocus, _
                chkIncreaseQuantityWhileAddingSameItem.LostFocus, _
                chkPrintInvoiceAfterVoucherEntry.LostFocus, _
                 chkViewInvoiceAfterVoucherEntry.LostFocus, _
                chkDisplayNegativeUnitWarning.LostFocus, _
                chkDisplayWarningForDuplicateInvoiceNumber.LostFocus, _
                chkEnablePOS.LostFocus, _
                chkFocusOnItems.LostFocus, _
                chkDisplayPOSCashTender.LostFocus, _
                chkMfgJournalRatePrefrence.LostFocus, _
                chkFetchPurchaseRateWhileConvertingPurchaseToSale.LostFocus, _
                chkAllowModificationOfRate.LostFocus, _
                chkUseBatchASBarcode.LostFocus, _
                chkDisplayZeroRateZeroQtyWarning.LostFocus, _
                chkDeleteTransactionPassword.LostFocus, _
                txtDeleteTransationPassword.LostFocus, _
                 optPartyWiseItemRateDiscount.LostFocus, optItemDefaultRateDiscount.LostFocus, _
                 txtRateType1.LostFocus, txtRateType2.LostFocus, txtRateType3.LostFocus, _
                chkEnableMultiplePricing.LostFocus, _
                chkEnableRateType1.LostFocus, chkEnableRateType2.LostFocus, chkEnableRateType3.LostFocus, _
                chkEnableRateType4.LostFocus, txtRateType4.LostFocus, _
                chkEnableQuickReceipt.LostFocus, _
                chkDisplayWarningForSalesPriceLessThanPurchasePrice.LostFocus, _
                  chkEnableSingleSeriesInvoicing.LostFocus, _
                  txtSalesNumber.LostFocus, txtSalesPrefix.LostFocus, txtPurchasePrefix.LostFocus, _
                  txtPurchaseNumber.LostFocus, txtPurchaseReturnPrefix.LostFocus, txtPurchaseReturnNumber.LostFocus, _
                  txtSaleReturnPrefix.LostFocus, txtSaleReturnNumber.LostFocus, _
                  txtJournalPrefix.LostFocus, txtJournalNumber.LostFocus, txtContraPrefix.LostFocus, txtContraNumber.LostFocus, _
                  txtPaymentPrefix.LostFocus, txtPaymentNumber.LostFocus, txtReceiptPrefix.LostFocus, txtReceiptNumber.LostFocus, _
                  txtManufacturingJournalPrefix.LostFocus, txtManufacturingJournalNumber.LostFocus, _
                  txtDeliveryChallanPrefix.LostFocus, txtDeliveryChallanNumber.LostFocus, _
                  txtStockJournalPrefix.LostFocus, txtStockJournalNumber.LostFocus, txtStockAdjustmentPrefix.LostFocus, txtStockAdjustmentNumber.LostFocus, _
                txtEstimatePrefix.LostFocus, txtEstimateNumber.LostFocus, _
                txtPurchaseOrderPrefix.LostFocus, txtPurchaseOrderNumber.LostFocus, _
                lstSalesPersonNames.LostFocus, lstMfgTemplate.LostFocus
        ' Paired with controlGotFocus above; the two helpers are expected to reverse each other.
        Call controlLostFocus(sender)
    End Sub

    ''' <summary>
    ''' Gives the listed controls Enter and Shift+Enter navigation in place of Tab and Shift+Tab.
    ''' chkUseBatchASBarcode and chkViewInvoiceAfterVoucherEntry are left out on purpose; their own
    ''' handlers below decide where Enter goes.
    ''' </summary>
    Private Sub chk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles chkDisplayConfirmationMsgBeforeDeletingItem.KeyDown, _
                chkDisplayColOfRateInc.KeyDown, _
                chkDisplayColOfDiscountAmount.KeyDown, _
                chkDisplayFilterOptionInDeliveryNote.KeyDown, _
                chkEnableAutoRoundoff.KeyDown, _
                chkIncreaseQuantityWhileAddingSameItem.KeyDown, _
                chkPrintInvoiceAfterVoucherEntry.KeyDown, _
                 chkEnableNepaliDate.KeyDown, _
                chkDisplayNegativeUnitWarning.KeyDown, _
                optUseCurrentDateAsDefaultVoucherDate.KeyDown, optUseCustomDate.KeyDown, calCustomDateForVouchers.KeyDown, optUseLastVoucherDate.KeyDown, _
                chkDisplayWarningForDuplicateInvoiceNumber.KeyDown, _
                chkEnablePOS.KeyDown, _
                cmbDefaultAccountForInvoice.KeyDown, _
                cmbDefaultWarehouseForCreatingInvoice.KeyDown, _
                chkFocusOnItems.KeyDown, _
                chkDisplayPOSCashTender.KeyDown, _
                chkMfgJournalRatePrefrence.KeyDown, _
                chkFetchPurchaseRateWhileConvertingPurchaseToSale.KeyDown, _
                rdoUseLastVoucherDetails.KeyDown, rdoUseAccountDetails.KeyDown, _
                chkAllowModificationOfRate.KeyDown, _
                cmbDefaultSalesAccount.KeyDown, _
                chkDisplayZeroRateZeroQtyWarning.KeyDown, _
                chkDeleteTransactionPassword.KeyDown, txtDeleteTransationPassword.KeyDown, _
                optPartyWiseItemRateDiscount.KeyDown, optItemDefaultRateDiscount.KeyDown, _
                 txtRateType1.KeyDown, txtRateType2.KeyDown, txtRateType3.KeyDown, _
                chkEnableMultiplePricing.KeyDown, _
                chkEnableRateType1.KeyDown, chkEnableRateType2.KeyDown, chkEnableRateType3.KeyDown, _
                chkEnableRateType4.KeyDown, txtRateType4.KeyDown, _
                chkEnableQuickReceipt.KeyDown, _
                chkDisplayWarningForSalesPriceLessThanPurchasePrice.KeyDown, _
                  chkEnableSingleSeriesInvoicing.KeyDown, _
                  txtSalesNumber.KeyDown, txtSalesPrefix.KeyDown, txtPurchasePrefix.KeyDown, txtPurchaseNumber.KeyDown, _
                  txtSaleReturnPrefix.KeyDown, txtSaleReturnNumber.KeyDown, txtPurchaseReturnNumber.KeyDown, txtPurchaseReturnPrefix.KeyDown, _
                  txtJournalPrefix.KeyDown, txtJournalNumber.KeyDown, txtContraPrefix.KeyDown, txtContraNumber.KeyDown, _
                  txtPaymentPrefix.KeyDown, txtPaymentNumber.KeyDown, txtReceiptPrefix.KeyDown, txtReceiptNumber.KeyDown, _
                  txtManufacturingJournalPrefix.KeyDown, txtManufacturingJournalNumber.KeyDown, _
                  txtDeliveryChallanPrefix.KeyDown, txtDeliveryChallanNumber.KeyDown, _
                  txtStockJournalPrefix.KeyDown, txtStockJournalNumber.KeyDown, txtStockAdjustmentPrefix.KeyDown, txtStockAdjustmentNumber.KeyDown, _
                  txtEstimatePrefix.KeyDown, txtEstimateNumber.KeyDown, _
                   txtPurchaseOrderPrefix.KeyDown, txtPurchaseOrderNumber.KeyDown, _
                   lstSalesPersonNames.KeyDown, lstMfgTemplate.KeyDown
        ' Modifiers must equal Shift exactly. Ctrl+Shift+Enter therefore fails this test, falls to
        ' the ElseIf, and moves forward.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            ' Arguments are forward=False, tabStopOnly, nested, wrap. Shift+Enter on the first tab
            ' stop wraps to the last one.
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Forward move in tab order with wraparound. Plain Enter on the last tab stop goes
            ' back to the first.
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The date and account-detail radio buttons use a separate helper with an extra False argument
    ''' instead of controlGotFocus.
    ''' </summary>
    Private Sub opt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles optUseCurrentDateAsDefaultVoucherDate.GotFocus, _
                            optUseCustomDate.GotFocus, _
                            optUseLastVoucherDate.GotFocus, _
                            rdoUseLastVoucherDetails.GotFocus, _
                            rdoUseAccountDetails.GotFocus
        ' The False flag is passed to optGotFocus unchanged; its effect lives in that helper.
        Call optGotFocus(sender, False)
    End Sub
    ''' <summary>
    ''' Counterpart of opt_GotFocus over the same five radio buttons.
    ''' </summary>
    Private Sub opt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles optUseCurrentDateAsDefaultVoucherDate.LostFocus, _
                            optUseCustomDate.LostFocus, _
                            optUseLastVoucherDate.LostFocus, _
                            rdoUseLastVoucherDetails.LostFocus, _
                            rdoUseAccountDetails.LostFocus
        Call optLostFocus(sender, False)
    End Sub

    ''' <summary>
    ''' Turning POS on ticks four related options as a convenience. Turning it off leaves them as
    ''' they are, so the user has to clear them one by one.
    ''' </summary>
    Private Sub chkEnablePOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablePOS.CheckedChanged
        ' Setting Checked in code fires those checkboxes' own CheckedChanged handlers, if they
        ' have any, exactly as a user click would.
        If chkEnablePOS.Checked Then
            chkIncreaseQuantityWhileAddingSameItem.Checked = True
            chkPrintInvoiceAfterVoucherEntry.Checked = True
            chkFocusOnItems.Checked = True
            chkDisplayPOSCashTender.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Opens a fixed help web page through AppReports.displayInIE; the address is hard-coded here.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'show user manual
        Dim objAppReports As New AppReports
        Call objAppReports.displayInIE("https://www.youtube.com/watch?v=tpVqugcuGTI")
    End Sub

    ''' <summary>
    ''' Same as LinkLabel2 but opens a different fixed help page.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'show user manual
        Dim objAppReports As New AppReports
        Call objAppReports.displayInIE("https://www.youtube.com/watch?v=obSTyJTLwk0")
    End Sub

    ''' <summary>
    ''' The password box is usable only while the option is ticked. Text typed earlier stays in the
    ''' box when it is disabled, but the save handler stores an empty password in that case.
    ''' </summary>
    Private Sub chkDeleteTransactionPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeleteTransactionPassword.CheckedChanged
        txtDeleteTransationPassword.Enabled = chkDeleteTransactionPassword.Checked
    End Sub

    ''' <summary>
    ''' The batch-as-barcode checkbox is the last option in the Enter chain, so Enter jumps straight
    ''' to the save button instead of the next tab stop.
    ''' </summary>
    Private Sub chkUseBatchASBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles chkUseBatchASBarcode.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSaveCreateVoucher.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter goes on to chkUseBatchASBarcode only when that option is visible. When it is hidden,
    ''' Enter skips to the save button so focus never lands on a hidden control.
    ''' </summary>
    Private Sub chkViewInvoiceAfterVoucherEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles chkViewInvoiceAfterVoucherEntry.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            If chkUseBatchASBarcode.Visible Then
                chkUseBatchASBarcode.Focus()
            Else
                cmdSaveCreateVoucher.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the multiple-pricing panel. Each label box is enabled to match its own
    ''' rate-type checkbox, so a label becomes editable only when both the master and its own
    ''' checkbox are ticked.
    ''' </summary>
    Private Sub chkEnableMultiplePricing_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableMultiplePricing.CheckedChanged
        ' The explicit enable/disable block and the four handler calls below set the same Enabled
        ' values. Removing one of them leaves the result unchanged.
        If chkEnableMultiplePricing.Checked Then
            pnlMultiplePricing.Visible = True
            If chkEnableRateType1.Checked Then
                txtRateType1.Enabled = True
            Else
                txtRateType1.Enabled = False
            End If
            If chkEnableRateType2.Checked Then
                txtRateType2.Enabled = True
            Else
                txtRateType2.Enabled = False
            End If
            If chkEnableRateType3.Checked Then
                txtRateType3.Enabled = True
            Else
                txtRateType3.Enabled = False
            End If
            If chkEnableRateType4.Checked Then
                txtRateType4.Enabled = True
            Else
                txtRateType4.Enabled = False
            End If
            ' Calls the shared handler directly with each checkbox as sender; it reads only the
            ' sender, so passing Nothing for e is fine.
            Call chkEnableRateType_CheckedChanged(chkEnableRateType1, Nothing)
            Call chkEnableRateType_CheckedChanged(chkEnableRateType2, Nothing)
            Call chkEnableRateType_CheckedChanged(chkEnableRateType3, Nothing)
            Call chkEnableRateType_CheckedChanged(chkEnableRateType4, Nothing)
        Else
            ' Hiding the panel does not change the Enabled state or the text of the rate-type
            ' controls inside it.
            pnlMultiplePricing.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four rate-type checkboxes. It finds the sender by comparing control
    ''' Name and enables the matching label box.
    ''' </summary>
    Private Sub chkEnableRateType_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableRateType1.CheckedChanged, chkEnableRateType2.CheckedChanged, chkEnableRateType3.CheckedChanged, chkEnableRateType4.CheckedChanged
        ' CType throws InvalidCastException if a non-CheckBox sender is ever passed in, for
        ' example from a new direct call.
        Dim objChk As CheckBox = CType(sender, CheckBox)
        ' Matching by Name rather than by reference means the four checkboxes must keep distinct
        ' Name values.
        Select Case objChk.Name
            Case chkEnableRateType1.Name
                txtRateType1.Enabled = objChk.Checked
            Case chkEnableRateType2.Name
                txtRateType2.Enabled = objChk.Checked
            Case chkEnableRateType3.Name
                txtRateType3.Enabled = objChk.Checked
            Case chkEnableRateType4.Name
                txtRateType4.Enabled = objChk.Checked
        End Select
    End Sub

    ''' <summary>
    ''' Controls which series panels show. In isBKWebModeEnabled mode every series panel is shown
    ''' regardless of the checkbox. Otherwise everything is hidden first, and then only the heading
    ''' and the sales series return when the box is ticked.
    ''' </summary>
    Private Sub chkEnableSingleSeriesInvoicing_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableSingleSeriesInvoicing.CheckedChanged
        'display the other controls of single series invoicing
        If isBKWebModeEnabled Then
            'in bkweb single series invoicing is not optional
            Call displayAllVoucherSeries(True)
        Else
            ' Hiding all panels first ensures that unchecking leaves nothing from an earlier full
            ' display visible.
            Call displayAllVoucherSeries(False)
            ' Only the sales series can be edited outside isBKWebModeEnabled mode; the other
            ' voucher types stay hidden.
            pnlSingleSeriesHeading.Visible = chkEnableSingleSeriesInvoicing.Checked
            pnlSalesSeries.Visible = chkEnableSingleSeriesInvoicing.Checked
        End If
    End Sub

    ''' <summary>
    ''' Fetches the series values from the server each time the voucher-series tab is selected, so
    ''' every visit rebuilds currentValueForSingleSeriesHashMap from scratch.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The tab is recognised by comparing Name strings, so renaming tabPageVoucherSeries in the
        ' designer keeps this working.
        If TabControl1.SelectedTab.Name.ToString = tabPageVoucherSeries.Name Then
            'currently loading series values as custom series are not saved in mysettings
            Try
                ' The wait cursor covers the blocking server call; Finally restores the default
                ' cursor even when the load throws.
                Me.Cursor = Cursors.WaitCursor
                'show the last voucher number for each vouchers
                Call loadSingleSeriesValuesFromServer()
            Catch ex As Exception
                Dim objLogFile As New LogFile
                Call objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills a prefix/number pair from the highest serial voucher number in the local database for
    ''' the given voucher type. The helper's result string is "prefix;number" on success. Exceptions
    ''' are swallowed, leaving both boxes unchanged, and the database is always closed.
    ''' </summary>
    Private Sub loadDefaultVoucherSeries(ByVal vTypeToGet As String, ByRef txtPrefix As TextBox, ByRef txtNumber As TextBox)
        Dim objAppDataHelper As New AppDataHelper
        Try
            Call objAppDataHelper.openDatabase("")
            ' Seeded with "true" so the string has no semicolon. If the helper leaves it as is,
            ' the INV/0 default below is applied.
            Dim resultSet As String = "true" '"if any error occured while getting data it returns false so as to return false is used"
            ' resultSet is expected to be filled by this call; the 0 argument is passed through
            ' unchanged.
            Call objAppDataHelper.getMaxSerialVchNoGivenVchType(vTypeToGet, 0, resultSet)
            ' A semicolon marks a real result. Example: "SAL;57" gives prefix "SAL" and number
            ' "57".
            If resultSet.Contains(";") Then
                ' Split on ";" keeps only the first two parts. A result with a single semicolon
                ' and nothing after it yields an empty number string.
                Dim arrResult() As String = resultSet.Split(";")
                txtPrefix.Text = arrResult(0)
                txtNumber.Text = arrResult(1)

            Else
                'return the default prefix of INV WITH NUMBER 0
                txtPrefix.Text = "INV"
                ' Number "0" means the next voucher shown is number 1 once getNextVoucherNumber
                ' runs.
                txtNumber.Text = "0"
            End If

        Catch ex As Exception
        Finally
            ' Runs on both paths, so the database is never left open after a lookup.
            Call objAppDataHelper.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Asks the server for the voucher series list. The prefix and last number for each known
    ''' voucher type go into the matching text boxes, and the same pair is recorded in
    ''' currentValueForSingleSeriesHashMap keyed by the type name. A false return leaves both the
    ''' boxes and the map as they were.
    ''' </summary>
    Private Sub loadSingleSeriesValuesFromServer()
        Dim objConnServerAPIs As New AppAPIs.ConnectServerAPIs
        Dim seriesListReply As New Newtonsoft.Json.Linq.JObject
        ' The Boolean return gates everything. seriesListReply is read only when the call reports
        ' success.
        If objConnServerAPIs.getBKWebVoucherSeriesList(seriesListReply) Then
            'load the result to Array
            Dim jsonArray As New Newtonsoft.Json.Linq.JArray
            ' The "data" property is turned back into text and re-parsed. It has to be a JSON
            ' array of objects, or the assignment or the For Each cast fails.
            jsonArray = Newtonsoft.Json.JsonConvert.DeserializeObject(seriesListReply.Item("data").ToString)
            ' A new map is built on every load, so repeated tab visits do not hit duplicate keys
            ' from earlier loads. The Hashtable starts empty because it copies the empty
            ' Dictionary it is given.
            currentValueForSingleSeriesHashMap = New Hashtable(New Dictionary(Of String, structVoucherSeries))
            ' Every array element must be a JSON object; each one sets one voucher type.
            For Each objToken As Newtonsoft.Json.Linq.JObject In jsonArray
                'read every property and assign to respective object
                Select Case objToken.Item("v_type").ToString
                    Case "Sales"
                        txtSalesPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtSalesNumber.Text = objToken.Item("invoiceSrNo").ToString
                        ' The map entry and the text boxes take the same invoiceSr and invoiceSrNo
                        ' strings, so the map keeps the server values as loaded even after the
                        ' user edits the boxes.
                        currentValueForSingleSeriesHashMap.Add("Sales", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Purchase"
                        txtPurchasePrefix.Text = objToken.Item("invoiceSr").ToString
                        txtPurchaseNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Purchase", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Sales Return"
                        txtSaleReturnPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtSaleReturnNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Sales Return", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Purchases Return"
                        txtPurchaseReturnPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtPurchaseReturnNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Purchases Return", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Journal"
                        txtJournalPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtJournalNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Journal", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Contra"
                        txtContraPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtContraNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Contra", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Payment"
                        txtPaymentPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtPaymentNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Payment", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Receipt"
                        txtReceiptPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtReceiptNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Receipt", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Manufacturing"
                        txtManufacturingJournalPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtManufacturingJournalNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Manufacturing", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Stock Journal"
                        txtStockJournalPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtStockJournalNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Stock Journal", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Stock Adjustment"
                        txtStockAdjustmentPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtStockAdjustmentNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Stock Adjustment", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Estimate"
                        txtEstimatePrefix.Text = objToken.Item("invoiceSr").ToString
                        txtEstimateNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Estimate", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "PO"
                        txtPurchaseOrderPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtPurchaseOrderNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("PO", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                    Case "Delivery Challan"
                        txtDeliveryChallanPrefix.Text = objToken.Item("invoiceSr").ToString
                        txtDeliveryChallanNumber.Text = objToken.Item("invoiceSrNo").ToString
                        currentValueForSingleSeriesHashMap.Add("Delivery Challan", New structVoucherSeries(objToken.Item("invoiceSr").ToString, objToken.Item("invoiceSrNo").ToString))

                End Select

            Next

        End If
    End Sub

    ''' <summary>
    ''' Forces each series number box to hold a whole number when focus leaves it. Text that cannot
    ''' be parsed becomes "0".
    ''' </summary>
    Private Sub setNumaricValue(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles txtEstimateNumber.Leave, txtContraNumber.Leave, txtDeliveryChallanNumber.Leave, txtJournalNumber.Leave, _
                txtManufacturingJournalNumber.Leave, txtPaymentNumber.Leave, txtPurchaseNumber.Leave, txtPurchaseOrderNumber.Leave, txtPurchaseReturnNumber.Leave, _
                txtReceiptNumber.Leave, txtSaleReturnNumber.Leave, txtSalesNumber.Leave, txtStockAdjustmentNumber.Leave, txtStockJournalNumber.Leave

        ' Starts at 0; TryParse also writes 0 back when parsing fails, so "abc" ends up as "0".
        Dim value As Integer = 0
        ' Parsing as Decimal into an Integer variable relies on VB narrowing the result on
        ' copy-back. "42" stays 42, and a fractional entry is rounded to a whole number.
        Decimal.TryParse(CType(sender, TextBox).Text, value)
        ' The Integer is turned back into text, so leading zeros are lost: "007" becomes "7".
        CType(sender, TextBox).Text = value
    End Sub

    ''' <summary>
    ''' Sets the same visibility on all fourteen voucher-series panels. The single-series checkbox
    ''' handler then shows the individual panels again where needed.
    ''' </summary>
    Private Sub displayAllVoucherSeries(ByVal displayAll As Boolean)
        pnlSalesSeries.Visible = displayAll
        pnlPurchaseSeries.Visible = displayAll
        pnlSaleReturnSeries.Visible = displayAll
        pnlPurchaseReturnSeries.Visible = displayAll
        pnlJournalSeries.Visible = displayAll
        pnlContraSeries.Visible = displayAll
        pnlPaymentSeries.Visible = displayAll
        pnlReceiptSeries.Visible = displayAll
        pnlManufacturingJournalSeries.Visible = displayAll
        pnlStockJournalSeries.Visible = displayAll
        pnlStockAdjustmentSeries.Visible = displayAll
        pnlEstimateSeries.Visible = displayAll
        pnlPurchaseOrderSeries.Visible = displayAll
        pnlDeliveryChallanSeries.Visible = displayAll
    End Sub

    ''' <summary>
    ''' Shows a preview of the next voucher number as prefix plus number plus one. Example: prefix
    ''' "INV" and number "41" give "INV42". A non-numeric number counts as 0, giving "INV1".
    ''' </summary>
    Private Sub getNextVoucherNumber(ByRef txtPrefix As TextBox, ByRef txtNumber As TextBox, ByRef lblNextSequence As Label)
        'on the change of value i need to update the label with value;
        Dim tmpValue As Integer = 0
        ' Integer.TryParse rejects decimals and values beyond Integer range, and either case
        ' yields 0. Unlike the Leave handler, nothing is written back to the box here.
        Integer.TryParse(txtNumber.Text, tmpValue)
        ' The prefix is joined with no separator and no zero padding, so "INV" with "009" gives
        ' "INV10".
        lblNextSequence.Text = txtPrefix.Text & (tmpValue + 1).ToString
        ' The label is made visible on the first text change and stays visible afterwards.
        lblNextSequence.Visible = True
    End Sub

    ''' <summary>
    ''' Refreshes the sales preview on every keystroke in either the prefix or the number box.
    ''' Loading values from the server fires it too.
    ''' </summary>
    Private Sub salesVoucherSeries_TextChanged(sender As Object, e As EventArgs) _
                        Handles txtSalesPrefix.TextChanged, txtSalesNumber.TextChanged
        ' Only the sales series has a next-number preview wired up in this handler.
        Call getNextVoucherNumber(txtSalesPrefix, txtSalesNumber, lblNextSalesSequence)
    End Sub
End Class
