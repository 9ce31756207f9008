Imports System.Data.SQLite

Partial Public Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The My.Settings entry behind each field the form shows (the same pairs the Load reads).
    ''' </summary>
    Private Function invoiceSettingControls() As Dictionary(Of String, Control)
        ' Built anew on every call, so each save reads the controls as they are at that moment.
        ' Each key must be the exact name of a My.Settings property, because the save loop uses it
        ' both to assign the value and to look up the property's declared type. A new field
        ' therefore needs one entry here under the right name.
        Return New Dictionary(Of String, Control) From {
            {"InvoicePageType", cmbInvoiceSize}, {"TemplateFormat", cmbTemplateFormat}, {"CompanyLogo", chkDisplayCompanyLogo},
            {"CompanySignature", chkDisplayCompanySignature}, {"GeneratedBy", txtGeneratedBy},
            {"SecondaryAddressInInvoice", chkDisplaySecondaryAddress}, {"EnableInvoiceTypes", chkEnableInvoiceType},
            {"CompanyLogoSize", cmbCompanyLogoSize}, {"AmountInWords", chkDisplayAmountInWords},
            {"Footer_TaxAmountInWords", chkDisplayTaxAmountInWords}, {"InvoiceFontSize", cmbInvoiceFontSize},
            {"InvoiceFontStyle", cmbInvoiceFontStyle}, {"NoOfItemsPerPage", cmbNumberOfItemsPerPage}, {"RowSpacing", cmbRowSpacing},
            {"Header_DisplayCompanyHeader", chkDisplayCompanyHeader}, {"Footer_Subtotal", txtSubtotal}, {"Footer_Total", txtTotal},
            {"Footer_NarrationWhileConvertingEstimateToInvoice", txtNarrationWhileConvertingEstimateToInvoice},
            {"Footer_NarrationWhileConvertingPOToPurchase", txtNarrationWhileConvertingPOToPurchase}, {"Footer_Remarks", txtRemarks},
            {"Footer_DisplayAuthSignInNextLine", chkDisplayAuthSignInNextLine}, {"Footer_DeliveryChallanFooter", txtDeliveryChallanFooter},
            {"DispatchDetailsInSalesInvoice", chkDisplayDispatchDetails}, {"Misc_DispatchDocumentNo", txtDispatchDocumentNo},
            {"Misc_DispatchThrough", txtDispatchThrough}, {"Misc_DispatchDestination", txtDispatchDestination},
            {"DisplayDueDateInInvoice", chkDisplayDueDate}, {"DisplayItemDescriptionInInvoice", chkDisplayItemDescription},
            {"DisplayItemNameInInvoice", chkDisplayItemName}, {"NarrationInSalesInvoice", chkDisplayNarration},
            {"DisplayNetAmountInInvoice", chkDisplayNetAmount}, {"DisplayOutstandingBalanceInInvoice", chkDisplayOutstandingAmount},
            {"DisplayPaidStampInInvoice", chkDisplayPaidStamp}, {"ReceiptPaymentInvoiceSettings", chkDisplayReceiptPaymentDetails},
            {"DisplayLast3ReceiptPaymentInInvoice", chkDisplayLast3ReceiptPaymentDetails},
            {"InvoiceNumberInReceipt", chkDisplayInvoiceNoInReceiptPaymentSRPR},
            {"DisplayAccountNameWihtoutSubgroup", chkDisplayAccountNameWihtoutSubgroup},
            {"showBatchExpiryAsDescription", chkDisplayBatchExpiryAsDescription}, {"ItemTable_SrNo", txtSrNo},
            {"ItemTable_Description", txtDescription}, {"ItemTable_DescriptionWidth", nudDescColSize}, {"ItemTable_SKU", txtSKU},
            {"ItemTable_BarcodeLabel", txtBarcodeLable}, {"ItemTable_QTY", txtQuantity}, {"ItemTable_Units", txtUnits}, {"ItemTable_Rate", txtRate},
            {"ItemTable_Amount", txtAmount}, {"ItemTable_DiscountPercentage", txtDiscountPercentage}, {"ItemTable_TaxableValue", txtTaxableValue},
            {"ItemTable_Tax", txtTax}, {"ItemTable_TaxRate", txtTaxRate}, {"ItemTable_TaxAmount", txtTaxAmount}, {"ItemTable_DisplaySKU", chkSKU},
            {"ItemTable_DisplayQty", chkQuantity}, {"ItemTable_DisplayRate", chkRate}, {"ItemTable_DisplayTaxableValue", chkTaxableValue},
            {"ItemTable_DisplaySeparateCGSTSGSTIGSTColumns", chkDisplaySeparateCGSTSGSTIGSTColumns},
            {"ItemTable_DisplayDiscount", chkDisplayDiscountPercent}, {"DisplayDiscountValueInDiscountColumn", chkDiscountValueInDiscountColumn},
            {"ItemTable_DisplayRateIncTax", chkRateIncTax}, {"ItemTable_RateIncTax", txtRateIncTax}, {"ItemTable_MRP", txtMRP},
            {"ItemTable_DisplayMRP", chkMRP}, {"ItemTable_DisplayHSNSummary", chkDisplayHSNSummary},
            {"ItemTable_DisplayTaxSummary", chkDisplayTaxSummary}, {"ItemTable_DisplayTax", chkDisplayTax},
            {"ItemTable_SGSTTaxAccountLabel", txtSGSTTaxAccountLabel}, {"DisplayWarehouseDetailsInInvoice", chkDisplayWarehouse},
            {"ItemTable_Warehouse", txtWarehouseLabel}, {"ItemTable_IncludeServiceUnitsInTotalQuantity", chkIncludeServiceUnitsInTotalQuantity},
            {"ItemTable_DisplayItemImage", chkDisplayItemImage}, {"ItemTable_DisplayRatePer", chkDisplayRatePer},
            {"ItemTable_DisplayFreeItemsSeparately", chkDisplayFreeItems}, {"ItemTable_FreeItems", txtFreeItems},
            {"ItemTable_enableMultiDiscount", chkEnableMultipleDiscount},
            {"ItemTable_displayMultipleDiscountInSingleColumn", chkDisplayMultipleDiscountInSingleColumn}, {"ItemTable_discount1", txtDiscount1},
            {"ItemTable_discount2", txtDiscount2}, {"ItemTable_discount3", txtDiscount3}, {"ItemTable_discount1ColumnSize", nudDis1ColSize},
            {"ItemTable_discount2ColumnSize", nudDis2ColSize}, {"ItemTable_discount3ColumnSize", nudDis3ColSize},
            {"TemplateSettings_CSSHeader", txtCSSHeader}, {"TemplateSettings_CSSItemTable", txtCSSItemTable},
            {"Header_PurchaseOrderNo", txtPurchaserOrderNo}, {"Header_SupplierInvoiceNo", txtSupplierInvoiceNo},
            {"Header_SalesPerson", txtSalesPersonLabel}, {"EnableSalespersonInInvoice", chkDisplaySalesPerson}, {"Header_BillTo", txtBillTo},
            {"Header_InvoiceNo", txtInvoiceNo}, {"Header_Date", txtDated}, {"Header_DueDate", txtDueDate}, {"DisplayTimeStamp", chkTimeStamp},
            {"Header_TimeStamp", txtTimeStamp}, {"Header_delivery_challan", txtDCHeading}, {"ItemTable_EnableBatchExpiry", chkBatchExpiryFeature}}
    End Function

    ''' <summary>
    ''' The settings table column behind each heading, footer and label field, in the order of the
    ''' old* copies the Load keeps.
    ''' </summary>
    Private Function companySettingControls() As Dictionary(Of String, TextBox)
        ' Rebuilt on every call, like the map above. The keys are written straight into the UPDATE
        ' statement as column names and parameter names, so each must be a real column of the
        ' settings table. There are 18 entries, matching the 18 old* values the save compares
        ' against.
        Return New Dictionary(Of String, TextBox) From {
            {"inv_footer", txtInvoiceFooter}, {"inv_heading", txtSalesInvoiceHeading}, {"ref_label", txtTaxInvoiceHeading}, {"est_heading", txtSalesOrderHeading},
            {"tax_label", txtTaxNoLabel}, {"tax2_label", txtTaxNo2Label}, {"tax3_label", txtTaxNo3Label}, {"addr2_label", txtSecondaryAddressLabel},
            {"cr_note_heading", txtCreditNoteHeading}, {"dr_note_heading", txtDebitNoteHeading}, {"auth_sign", txtAuthorizedSignatory},
            {"delivery_heading", txtDeliveryNoteHeading}, {"est_footer", txtEstimateFooter}, {"po_footer", txtPurchaseOrderFooter},
            {"secondary_unit", txtSecondaryUnit}, {"purchase_footer", txtPurchaseFooter}, {"purchase_heading", txtPurchaseHeading},
            {"delivery_footer", txtDeliveryNoteFooter}}
    End Function

    ''' <summary>
    ''' Saves the fields into My.Settings and, when a heading, footer or label changed, into the
    ''' company's settings table; the main window then shows the saved values.
    ''' </summary>
    Private Sub cmdSaveCreateVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click
        ' Every mapped setting is assigned in memory first. Nothing is persisted until
        ' My.Settings.Save runs after the special cases below.
        For Each kv In invoiceSettingControls()
            ' The value is read according to the control's kind. A CheckBox gives a Boolean
            ' (Checked), a NumericUpDown gives a Decimal (Value), and any other control gives its
            ' Text as a String.
            Dim value As Object = If(TypeOf kv.Value Is CheckBox, CType(kv.Value, CheckBox).Checked, If(TypeOf kv.Value Is NumericUpDown, CType(kv.Value, NumericUpDown).Value, kv.Value.Text))
            ' Convert.ChangeType turns the read value into the setting's declared type. For
            ' example, a NumericUpDown value of 40D becomes 40 for an Integer setting, and combo
            ' text "12" becomes 12. Empty or non-numeric text bound for a numeric setting raises a
            ' FormatException out of this handler before My.Settings.Save runs.
            My.Settings(kv.Key) = Convert.ChangeType(value, My.Settings.Properties(kv.Key).PropertyType)
        Next
        ' The position in the list is stored, not the text, so the saved number's meaning depends
        ' on the order of the combo's items. With nothing selected the position is -1.
        My.Settings.NumberingSystem = cmbNumberingSystem.SelectedIndex
        ' With no selected value the previously saved version is left unchanged.
        If cmbGstOfflineToolVersion.SelectedValue IsNot Nothing Then My.Settings.Misc_GstOfflineToolVersion = cmbGstOfflineToolVersion.SelectedValue.ToString
        ' lblColorPreview holds the colours picked through cmdColor_Click. Its current colours are
        ' what get saved, even if neither dialog was opened.
        My.Settings.TemplateSettings_BGColor = lblColorPreview.BackColor
        My.Settings.TemplateSettings_FGColor = lblColorPreview.ForeColor
        ' Assigned only while the box is enabled.
        If chkBatchExpiryFeature.Enabled Then My.Settings.ItemTable_EnableBatchExpiry = chkBatchExpiryFeature.Checked
        ' While the QR option is hidden, neither the runtime flag nor the stored setting is
        ' touched, so both keep their earlier values.
        If chkDisplayeInvoicingQRCode.Visible Then
            ' The global flag is set alongside the setting, so code reading GlobalDefines sees the
            ' choice without reloading settings.
            GlobalDefines.display_GCC_eInvoice_QRcode = chkDisplayeInvoicingQRCode.Checked
            My.Settings.display_GCC_eInvoice_QRcode = chkDisplayeInvoicingQRCode.Checked
        End If
        ' Persists everything assigned above in one call. It runs before the database step, so a
        ' failure there does not undo these settings.
        My.Settings.Save()

        ' Compared position by position with the texts of companySettingControls. This array must
        ' list the old values in the same order as that dictionary's entries: inv_footer first,
        ' delivery_footer last.
        Dim oldValues As String() = {oldInvoiceFooter, oldInvoiceHeading, oldTaxInvoiceHeading, oldSalesOrderHeading, oldTaxNo1Label, oldTaxNo2Label, oldTaxNo3Label, oldSecondaryAddressLabel,
            oldCreditNoteHeading, oldDebitNoteHeading, oldAuthorizedSignatory, oldDeliveryNoteHeading, oldEstimateFooter, oldPOFooter, oldSecondaryUnit, oldPurchaseFooter, oldPurchaseHeading, oldDeliveryNoteFooter}
        ' The comparison is exact and case-sensitive, so an added space counts as a change. A
        ' single differing field writes all 18 columns. When nothing differs, the database is not
        ' opened at all. An old value of Nothing never equals a box's text, not even an empty one.
        If Not companySettingControls().Values.Select(Function(t) t.Text).SequenceEqual(oldValues) Then
            Dim db As New AppDataHelper
            ' Opening happens inside the Try, so a failure to open is logged the same way as a
            ' failed update, and the Finally still runs.
            Try
                db.openDatabase("")
                ' The command is built without text or connection; it is handed to the helper
                ' complete.
                Dim cmd As New SQLiteCommand
                For Each kv In companySettingControls()
                    ' Each parameter is named "@" plus its column key, so it lines up with the
                    ' placeholders built on the next step. The box text is passed as a value,
                    ' never spliced into the SQL.
                    cmd.Parameters.AddWithValue("@" & kv.Key, kv.Value.Text)
                Next
                ' Yields "UPDATE settings SET inv_footer=@inv_footer,inv_heading=@inv_heading,…;"
                ' with one pair per key. Having no WHERE clause, it sets these columns on every
                ' row of the settings table.
                cmd.CommandText = "UPDATE settings SET " & String.Join(",", companySettingControls().Keys.Select(Function(k) k & "=@" & k)) & ";"
                db.nativeInsertUpdateDelete("", False, cmd)
            Catch ex As Exception
                ' The exception is logged and not rethrown. The main window still reloads and the
                ' form still closes with OK, even when the table was not updated.
                Dim logFile As New LogFile
                ' The messages come from convertToSecondryLanguage codes "1143" and "1144", with
                ' the exception text placed between them.
                logFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ' Runs whether opening, updating or neither failed, so closeDatabase is called on
                ' every path through the Try.
                db.closeDatabase()
            End Try
        End If
        ' Called only after both the settings file and the table have been written, so the main
        ' window picks up the new values.
        frmNewMainMenu.loadMySettings(True, False)
        ' Tells the code that opened this form that the settings were saved. It is set even after
        ' a logged database failure.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The batch and expiry fields are shown only while that feature is on.
    ''' </summary>
    Private Sub batchExpiryVisible(isVisible As Boolean)
        ' The array fixes which controls belong to the feature. A new batch or expiry field must
        ' be added here, or it stays visible while the feature is off.
        For Each c As Control In New Control() {pnlMfgDateFormat, pnlExpDateFormat, txtMfgDate, chkMfgDate, txtExpDate, chkExpDate, txtBrand, chkBrand, txtBatch, lblBatch, chkCount, txtCount, chkHeight, txtHeight, chkWeight, txtWeight,
                lblWeightExample, lblCountExample, lblHeightExample, lblBatchFilter, cmbBatchFilter, chkDisplayBatchInInvoice, chkDisplayBrandInInvoice, chkDisplayMfgDateInInvoice, chkDisplayExpDateInInvoice,
                chkDisplayWeightInInvoice, chkDisplayHeightInInvoice, chkDisplayCountInInvoice}
            ' Only visibility changes here. Enabled states stay under optionBox_CheckedChanged, so
            ' a field can be visible yet disabled.
            c.Visible = isVisible
        Next
    End Sub

    ''' <summary>
    ''' Fires on every change to Checked, including one made from code, so the batch fields follow
    ''' the box however it is set.
    ''' </summary>
    Private Sub chkBatchExpiryFeature_CheckedChanged(sender As Object, e As EventArgs) Handles chkBatchExpiryFeature.CheckedChanged
        batchExpiryVisible(chkBatchExpiryFeature.Checked)
    End Sub

    ''' <summary>
    ''' Each option box enables the field it governs.
    ''' </summary>
    Private Sub optionBox_CheckedChanged(sender As Object, e As EventArgs) Handles chkBrand.CheckedChanged, chkCount.CheckedChanged, chkDisplayAmountInWords.CheckedChanged, chkDisplayCompanyLogo.CheckedChanged,
            chkDisplayDispatchDetails.CheckedChanged, chkDisplayFreeItems.CheckedChanged, chkDisplaySecondaryAddress.CheckedChanged, chkDisplayTax.CheckedChanged, chkEnableInvoiceType.CheckedChanged,
            chkEnableMultipleDiscount.CheckedChanged, chkExpDate.CheckedChanged, chkHeight.CheckedChanged, chkMRP.CheckedChanged, chkMfgDate.CheckedChanged, chkRateIncTax.CheckedChanged, chkWeight.CheckedChanged
        ' Keys are the check boxes themselves, matched by reference against sender. Each of the 16
        ' boxes in the Handles clause has exactly one entry. A box added to Handles without an
        ' entry here makes the lookup below throw KeyNotFoundException.
        Dim governed As New Dictionary(Of Object, Control) From {
            {chkBrand, txtBrand}, {chkCount, txtCount}, {chkDisplayAmountInWords, cmbNumberingSystem}, {chkDisplayCompanyLogo, cmbCompanyLogoSize}, {chkDisplayDispatchDetails, panelDispatchDetails},
            {chkDisplayFreeItems, txtFreeItems}, {chkDisplaySecondaryAddress, txtSecondaryAddressLabel}, {chkDisplayTax, txtSGSTTaxAccountLabel}, {chkEnableInvoiceType, txtTaxInvoiceHeading},
            {chkEnableMultipleDiscount, pnlMultiDiscount}, {chkExpDate, pnlExpDateFormat}, {chkHeight, txtHeight}, {chkMRP, txtMRP}, {chkMfgDate, pnlMfgDateFormat}, {chkRateIncTax, txtRateIncTax}, {chkWeight, txtWeight}}
        ' For example, unchecking chkMRP disables txtMRP. A disabled field is still saved by the
        ' save loop when it is in invoiceSettingControls, so its text is kept, not cleared.
        governed(sender).Enabled = CType(sender, CheckBox).Checked
    End Sub

    ''' <summary>
    ''' With all discounts in one column, the second and third discounts get no column width of
    ''' their own.
    ''' </summary>
    Private Sub chkDisplayMultipleDiscountInSingleColumn_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplayMultipleDiscountInSingleColumn.CheckedChanged
        ' nudDis1ColSize is never touched, so the first discount keeps a width setting, which the
        ' single column uses.
        nudDis2ColSize.Enabled = Not chkDisplayMultipleDiscountInSingleColumn.Checked
        ' Copies the result just computed, so the second and third widths are always enabled or
        ' disabled together.
        nudDis3ColSize.Enabled = nudDis2ColSize.Enabled
    End Sub

    ''' <summary>
    ''' The preview line shows the chosen page size and template in the chosen font.
    ''' </summary>
    Private Sub cmbInvoiceSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInvoiceFontSize.SelectedIndexChanged, cmbInvoiceFontStyle.SelectedIndexChanged, cmbTemplateFormat.SelectedIndexChanged
        ' Starts at 0 so that a failed parse leaves a value the size test below treats as "keep
        ' the current size".
        Dim size As Single = 0
        ' The result is ignored; an empty or non-numeric entry simply leaves size at 0.
        Single.TryParse(cmbInvoiceFontSize.Text, size)
        ' Each part falls back on its own. For example, size "10" with an empty style gives the
        ' label's current family at 10 points, and style "Arial" with an empty size keeps the
        ' current size in Arial.
        lblPreviewText.Font = New Font(If(cmbInvoiceFontStyle.Text = "", lblPreviewText.Font.FontFamily.Name, cmbInvoiceFontStyle.Text), If(size > 0, size, lblPreviewText.Font.Size))
        ' Reads cmbInvoiceSize's text whenever one of the three handled combos changes, giving
        ' text such as "A4 - Classic".
        lblPreviewText.Text = cmbInvoiceSize.Text & " - " & cmbTemplateFormat.Text
    End Sub

    Private Sub cmbNumberingSystem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNumberingSystem.SelectedIndexChanged
        ' The caption is the label's text, a space, then the chosen system. If the label reads "X"
        ' and the combo shows "Y", the box reads "X Y".
        chkDisplayAmountInWords.Text = lblNumberingSystem.Text & " " & cmbNumberingSystem.Text
    End Sub

    ''' <summary>
    ''' One handler serves both buttons; comparing sender with each button decides which dialog
    ''' opens.
    ''' </summary>
    Private Sub cmdColor_Click(sender As Object, e As EventArgs) Handles cmdBGColor.Click, cmdFGColor.Click
        ' Cancelling the dialog leaves the preview colour unchanged, so the save keeps the earlier
        ' colour.
        If sender Is cmdBGColor AndAlso bgColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then lblColorPreview.BackColor = bgColorDialog.Color
        If sender Is cmdFGColor AndAlso foreColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then lblColorPreview.ForeColor = foreColorDialog.Color
    End Sub

    ''' <summary>
    ''' Handling Click as well as SelectedIndexChanged means clicking the tab that is already shown
    ''' also moves focus to its first control.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged, TabControl1.Click
        ' Passes the tab page now shown, so focus lands on that page's own first control.
        GetFocusOnFirstControl(TabControl1.SelectedTab)
    End Sub

    Private Sub LinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked
        ' Both links open the same help file; which link was clicked is not used.
        Help.ShowHelp(Me, "BookKeeperHelp.chm")
    End Sub

    ''' <summary>
    ''' The Handles clause fixes which fields call controlGotFocus. This set differs from the
    ''' KeyDown set: the font-size, font-style and template combos and the two CSS boxes are here
    ''' but not there. The logo-size, offline-tool-version and numbering-system combos are there but
    ''' not here.
    ''' </summary>
    Private Sub field_GotFocus(sender As Object, e As EventArgs) Handles chkBatchExpiryFeature.GotFocus, chkBrand.GotFocus, chkCount.GotFocus, chkDiscountValueInDiscountColumn.GotFocus,
            chkDisplayAmountInWords.GotFocus, chkDisplayAuthSignInNextLine.GotFocus, chkDisplayBatchExpiryAsDescription.GotFocus,
            chkDisplayBatchInInvoice.GotFocus, chkDisplayBrandInInvoice.GotFocus, chkDisplayCompanyHeader.GotFocus,
            chkDisplayCompanyLogo.GotFocus, chkDisplayCompanySignature.GotFocus, chkDisplayCountInInvoice.GotFocus,
            chkDisplayDispatchDetails.GotFocus, chkDisplayDueDate.GotFocus, chkDisplayExpDateInInvoice.GotFocus,
            chkDisplayFreeItems.GotFocus, chkDisplayHSNSummary.GotFocus, chkDisplayHeightInInvoice.GotFocus,
            chkDisplayInvoiceNoInReceiptPaymentSRPR.GotFocus, chkDisplayItemDescription.GotFocus, chkDisplayItemImage.GotFocus,
            chkDisplayItemName.GotFocus, chkDisplayLast3ReceiptPaymentDetails.GotFocus, chkDisplayMfgDateInInvoice.GotFocus,
            chkDisplayMultipleDiscountInSingleColumn.GotFocus, chkDisplayNarration.GotFocus, chkDisplayNetAmount.GotFocus,
            chkDisplayOutstandingAmount.GotFocus, chkDisplayPaidStamp.GotFocus, chkDisplayRatePer.GotFocus,
            chkDisplayReceiptPaymentDetails.GotFocus, chkDisplaySalesPerson.GotFocus, chkDisplaySecondaryAddress.GotFocus,
            chkDisplayTax.GotFocus, chkDisplayTaxAmountInWords.GotFocus, chkDisplayTaxSummary.GotFocus, chkDisplayWarehouse.GotFocus,
            chkDisplayWeightInInvoice.GotFocus, chkDisplayeInvoicingQRCode.GotFocus, chkEnableInvoiceType.GotFocus,
            chkEnableMultipleDiscount.GotFocus, chkExpDate.GotFocus, chkHeight.GotFocus, chkIncludeServiceUnitsInTotalQuantity.GotFocus,
            chkMRP.GotFocus, chkMfgDate.GotFocus, chkRateIncTax.GotFocus, chkTimeStamp.GotFocus, chkWeight.GotFocus, cmbBatchFilter.GotFocus,
            cmbInvoiceFontSize.GotFocus, cmbInvoiceFontStyle.GotFocus, cmbTemplateFormat.GotFocus, nudDescColSize.GotFocus,
            nudDis1ColSize.GotFocus, nudDis2ColSize.GotFocus, nudDis3ColSize.GotFocus, rdoExp_MM_yyyy.GotFocus, rdoExp_dd_MM_yyyy.GotFocus,
            rdoMfg_MM_yyyy.GotFocus, rdoMfg_dd_MM_yyyy.GotFocus, txtAuthorizedSignatory.GotFocus, txtBarcodeLable.GotFocus,
            txtBatch.GotFocus, txtBillTo.GotFocus, txtBrand.GotFocus, txtCSSHeader.GotFocus, txtCSSItemTable.GotFocus, txtCount.GotFocus,
            txtCreditNoteHeading.GotFocus, txtDCHeading.GotFocus, txtDated.GotFocus, txtDebitNoteHeading.GotFocus,
            txtDeliveryChallanFooter.GotFocus, txtDeliveryNoteFooter.GotFocus, txtDeliveryNoteHeading.GotFocus, txtDiscount1.GotFocus,
            txtDiscount2.GotFocus, txtDiscount3.GotFocus, txtDueDate.GotFocus, txtEstimateFooter.GotFocus, txtExpDate.GotFocus,
            txtFreeItems.GotFocus, txtGeneratedBy.GotFocus, txtHeight.GotFocus, txtInvoiceFooter.GotFocus, txtInvoiceNo.GotFocus,
            txtMRP.GotFocus, txtMfgDate.GotFocus, txtNarrationWhileConvertingEstimateToInvoice.GotFocus,
            txtNarrationWhileConvertingPOToPurchase.GotFocus, txtPurchaseFooter.GotFocus, txtPurchaseHeading.GotFocus,
            txtPurchaseOrderFooter.GotFocus, txtRateIncTax.GotFocus, txtRemarks.GotFocus, txtSGSTTaxAccountLabel.GotFocus,
            txtSalesInvoiceHeading.GotFocus, txtSalesOrderHeading.GotFocus, txtSalesPersonLabel.GotFocus, txtSecondaryAddressLabel.GotFocus,
            txtSecondaryUnit.GotFocus, txtSubtotal.GotFocus, txtTaxInvoiceHeading.GotFocus, txtTaxNo2Label.GotFocus, txtTaxNo3Label.GotFocus,
            txtTaxNoLabel.GotFocus, txtTimeStamp.GotFocus, txtTotal.GotFocus, txtWarehouseLabel.GotFocus, txtWeight.GotFocus
        ' The focused control is passed as the sender object, with no cast.
        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Lists the same controls as field_GotFocus, so every control that triggers controlGotFocus
    ''' also triggers controlLostFocus when it loses focus.
    ''' </summary>
    Private Sub field_LostFocus(sender As Object, e As EventArgs) Handles chkBatchExpiryFeature.LostFocus, chkBrand.LostFocus, chkCount.LostFocus, chkDiscountValueInDiscountColumn.LostFocus,
            chkDisplayAmountInWords.LostFocus, chkDisplayAuthSignInNextLine.LostFocus, chkDisplayBatchExpiryAsDescription.LostFocus,
            chkDisplayBatchInInvoice.LostFocus, chkDisplayBrandInInvoice.LostFocus, chkDisplayCompanyHeader.LostFocus,
            chkDisplayCompanyLogo.LostFocus, chkDisplayCompanySignature.LostFocus, chkDisplayCountInInvoice.LostFocus,
            chkDisplayDispatchDetails.LostFocus, chkDisplayDueDate.LostFocus, chkDisplayExpDateInInvoice.LostFocus,
            chkDisplayFreeItems.LostFocus, chkDisplayHSNSummary.LostFocus, chkDisplayHeightInInvoice.LostFocus,
            chkDisplayInvoiceNoInReceiptPaymentSRPR.LostFocus, chkDisplayItemDescription.LostFocus, chkDisplayItemImage.LostFocus,
            chkDisplayItemName.LostFocus, chkDisplayLast3ReceiptPaymentDetails.LostFocus, chkDisplayMfgDateInInvoice.LostFocus,
            chkDisplayMultipleDiscountInSingleColumn.LostFocus, chkDisplayNarration.LostFocus, chkDisplayNetAmount.LostFocus,
            chkDisplayOutstandingAmount.LostFocus, chkDisplayPaidStamp.LostFocus, chkDisplayRatePer.LostFocus,
            chkDisplayReceiptPaymentDetails.LostFocus, chkDisplaySalesPerson.LostFocus, chkDisplaySecondaryAddress.LostFocus,
            chkDisplayTax.LostFocus, chkDisplayTaxAmountInWords.LostFocus, chkDisplayTaxSummary.LostFocus, chkDisplayWarehouse.LostFocus,
            chkDisplayWeightInInvoice.LostFocus, chkDisplayeInvoicingQRCode.LostFocus, chkEnableInvoiceType.LostFocus,
            chkEnableMultipleDiscount.LostFocus, chkExpDate.LostFocus, chkHeight.LostFocus, chkIncludeServiceUnitsInTotalQuantity.LostFocus,
            chkMRP.LostFocus, chkMfgDate.LostFocus, chkRateIncTax.LostFocus, chkTimeStamp.LostFocus, chkWeight.LostFocus,
            cmbBatchFilter.LostFocus, cmbInvoiceFontSize.LostFocus, cmbInvoiceFontStyle.LostFocus, cmbTemplateFormat.LostFocus,
            nudDescColSize.LostFocus, nudDis1ColSize.LostFocus, nudDis2ColSize.LostFocus, nudDis3ColSize.LostFocus, rdoExp_MM_yyyy.LostFocus,
            rdoExp_dd_MM_yyyy.LostFocus, rdoMfg_MM_yyyy.LostFocus, rdoMfg_dd_MM_yyyy.LostFocus, txtAuthorizedSignatory.LostFocus,
            txtBarcodeLable.LostFocus, txtBatch.LostFocus, txtBillTo.LostFocus, txtBrand.LostFocus, txtCSSHeader.LostFocus,
            txtCSSItemTable.LostFocus, txtCount.LostFocus, txtCreditNoteHeading.LostFocus, txtDCHeading.LostFocus, txtDated.LostFocus,
            txtDebitNoteHeading.LostFocus, txtDeliveryChallanFooter.LostFocus, txtDeliveryNoteFooter.LostFocus,
            txtDeliveryNoteHeading.LostFocus, txtDiscount1.LostFocus, txtDiscount2.LostFocus, txtDiscount3.LostFocus, txtDueDate.LostFocus,
            txtEstimateFooter.LostFocus, txtExpDate.LostFocus, txtFreeItems.LostFocus, txtGeneratedBy.LostFocus, txtHeight.LostFocus,
            txtInvoiceFooter.LostFocus, txtInvoiceNo.LostFocus, txtMRP.LostFocus, txtMfgDate.LostFocus,
            txtNarrationWhileConvertingEstimateToInvoice.LostFocus, txtNarrationWhileConvertingPOToPurchase.LostFocus,
            txtPurchaseFooter.LostFocus, txtPurchaseHeading.LostFocus, txtPurchaseOrderFooter.LostFocus, txtRateIncTax.LostFocus,
            txtRemarks.LostFocus, txtSGSTTaxAccountLabel.LostFocus, txtSalesInvoiceHeading.LostFocus, txtSalesOrderHeading.LostFocus,
            txtSalesPersonLabel.LostFocus, txtSecondaryAddressLabel.LostFocus, txtSecondaryUnit.LostFocus, txtSubtotal.LostFocus,
            txtTaxInvoiceHeading.LostFocus, txtTaxNo2Label.LostFocus, txtTaxNo3Label.LostFocus, txtTaxNoLabel.LostFocus,
            txtTimeStamp.LostFocus, txtTotal.LostFocus, txtWarehouseLabel.LostFocus, txtWeight.LostFocus
        ' The control losing focus is passed as the sender object, just as on focus gain.
        controlLostFocus(sender)
    End Sub

    ''' <summary>
    ''' Enter moves to the next field, Shift+Enter to the previous one; a multi-line box keeps a
    ''' plain Enter for a new line.
    ''' </summary>
    Private Sub field_KeyDown(sender As Object, e As KeyEventArgs) Handles chkBatchExpiryFeature.KeyDown, chkBrand.KeyDown, chkCount.KeyDown, chkDiscountValueInDiscountColumn.KeyDown, chkDisplayAmountInWords.KeyDown,
            chkDisplayAuthSignInNextLine.KeyDown, chkDisplayBatchExpiryAsDescription.KeyDown, chkDisplayBatchInInvoice.KeyDown,
            chkDisplayBrandInInvoice.KeyDown, chkDisplayCompanyHeader.KeyDown, chkDisplayCompanyLogo.KeyDown,
            chkDisplayCompanySignature.KeyDown, chkDisplayCountInInvoice.KeyDown, chkDisplayDispatchDetails.KeyDown,
            chkDisplayDueDate.KeyDown, chkDisplayExpDateInInvoice.KeyDown, chkDisplayFreeItems.KeyDown, chkDisplayHSNSummary.KeyDown,
            chkDisplayHeightInInvoice.KeyDown, chkDisplayInvoiceNoInReceiptPaymentSRPR.KeyDown, chkDisplayItemDescription.KeyDown,
            chkDisplayItemImage.KeyDown, chkDisplayItemName.KeyDown, chkDisplayLast3ReceiptPaymentDetails.KeyDown,
            chkDisplayMfgDateInInvoice.KeyDown, chkDisplayMultipleDiscountInSingleColumn.KeyDown, chkDisplayNarration.KeyDown,
            chkDisplayNetAmount.KeyDown, chkDisplayOutstandingAmount.KeyDown, chkDisplayPaidStamp.KeyDown, chkDisplayRatePer.KeyDown,
            chkDisplayReceiptPaymentDetails.KeyDown, chkDisplaySalesPerson.KeyDown, chkDisplaySecondaryAddress.KeyDown,
            chkDisplayTax.KeyDown, chkDisplayTaxAmountInWords.KeyDown, chkDisplayTaxSummary.KeyDown, chkDisplayWarehouse.KeyDown,
            chkDisplayWeightInInvoice.KeyDown, chkDisplayeInvoicingQRCode.KeyDown, chkEnableInvoiceType.KeyDown,
            chkEnableMultipleDiscount.KeyDown, chkExpDate.KeyDown, chkHeight.KeyDown, chkIncludeServiceUnitsInTotalQuantity.KeyDown,
            chkMRP.KeyDown, chkMfgDate.KeyDown, chkRateIncTax.KeyDown, chkTimeStamp.KeyDown, chkWeight.KeyDown, cmbBatchFilter.KeyDown,
            cmbCompanyLogoSize.KeyDown, cmbGstOfflineToolVersion.KeyDown, cmbNumberingSystem.KeyDown, nudDescColSize.KeyDown,
            nudDis1ColSize.KeyDown, nudDis2ColSize.KeyDown, nudDis3ColSize.KeyDown, rdoExp_MM_yyyy.KeyDown, rdoExp_dd_MM_yyyy.KeyDown,
            rdoMfg_MM_yyyy.KeyDown, rdoMfg_dd_MM_yyyy.KeyDown, txtAuthorizedSignatory.KeyDown, txtBarcodeLable.KeyDown, txtBatch.KeyDown,
            txtBillTo.KeyDown, txtBrand.KeyDown, txtCount.KeyDown, txtCreditNoteHeading.KeyDown, txtDCHeading.KeyDown, txtDated.KeyDown,
            txtDebitNoteHeading.KeyDown, txtDeliveryChallanFooter.KeyDown, txtDeliveryNoteFooter.KeyDown, txtDeliveryNoteHeading.KeyDown,
            txtDiscount1.KeyDown, txtDiscount2.KeyDown, txtDiscount3.KeyDown, txtDueDate.KeyDown, txtEstimateFooter.KeyDown,
            txtExpDate.KeyDown, txtFreeItems.KeyDown, txtGeneratedBy.KeyDown, txtHeight.KeyDown, txtInvoiceFooter.KeyDown,
            txtInvoiceNo.KeyDown, txtMRP.KeyDown, txtMfgDate.KeyDown, txtNarrationWhileConvertingEstimateToInvoice.KeyDown,
            txtNarrationWhileConvertingPOToPurchase.KeyDown, txtPurchaseFooter.KeyDown, txtPurchaseHeading.KeyDown,
            txtPurchaseOrderFooter.KeyDown, txtRateIncTax.KeyDown, txtRemarks.KeyDown, txtSGSTTaxAccountLabel.KeyDown,
            txtSalesInvoiceHeading.KeyDown, txtSalesOrderHeading.KeyDown, txtSalesPersonLabel.KeyDown, txtSecondaryAddressLabel.KeyDown,
            txtSecondaryUnit.KeyDown, txtSubtotal.KeyDown, txtTaxInvoiceHeading.KeyDown, txtTaxNo2Label.KeyDown, txtTaxNo3Label.KeyDown,
            txtTaxNoLabel.KeyDown, txtTimeStamp.KeyDown, txtTotal.KeyDown, txtWarehouseLabel.KeyDown, txtWeight.KeyDown
        ' AndAlso binds tighter than OrElse. The handler returns for any key but Enter, and for a
        ' plain Enter in a multi-line TextBox, which keeps its new line. Shift+Enter or Ctrl+Enter
        ' in such a box still moves focus.
        If e.KeyCode <> Keys.Enter OrElse TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Multiline AndAlso e.Modifiers = Keys.None Then Exit Sub
        ' Forward unless the modifiers are exactly Shift. Shift+Enter goes back, while Ctrl+Enter
        ' and Ctrl+Shift+Enter go forward. Only tab stops are visited, controls inside containers
        ' count, and moving past the last control wraps to the first.
        SelectNextControl(CType(sender, Control), e.Modifiers <> Keys.Shift, True, True, True)
        ' Keeps the Enter from also reaching the control, so a multi-line box gets no new line on
        ' Shift+Enter.
        e.SuppressKeyPress = True
    End Sub

End Class
