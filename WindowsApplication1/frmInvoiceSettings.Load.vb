' Fills the invoice settings form when it first loads and keeps its layout adjusted on resize. The
' load handler reads most values from My.MySettings.Default into controls, then reads the single
' settings row from the SQLite database for headings, footers and labels, copying each database
' value into a matching old* field. Flags read from the database (GST India and warehouse
' preference) then decide which GST, batch-expiry and QR-code controls are shown or enabled. Event
' wiring for the invoice-size combo and the language pass come last, after every control already
' holds its loaded value.
Partial Public Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Private Sub frmInvoiceSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbGstOfflineToolVersion.Items.Clear()

        ' The Hashtable starts empty; enumeration order follows hashing, not the order of the Add
        ' calls, so the combo's item order is not guaranteed to be 3.1.4, 3.1.3, 3.1.2.
        Dim list As Hashtable = New Hashtable(New Dictionary(Of String, String))
        list.Add("3.1.4", "3.1.4")
        list.Add("3.1.3", "3.1.3")
        list.Add("3.1.2 or Older", "3.1.2")

        ' Binding a Hashtable yields DictionaryEntry items, so "Key" is the shown text and "Value"
        ' the stored value, e.g. the user sees "3.1.2 or Older" while SelectedValue is "3.1.2".
        cmbGstOfflineToolVersion.DataSource = New BindingSource(list, Nothing)
        cmbGstOfflineToolVersion.DisplayMember = "Key"
        cmbGstOfflineToolVersion.ValueMember = "Value"

        'template formats 
        cmbInvoiceSize.Text = My.MySettings.Default.InvoicePageType
        cmbTemplateFormat.Text = My.MySettings.Default.TemplateFormat
        chkDisplayCompanyLogo.Checked = My.MySettings.Default.CompanyLogo
        chkDisplayCompanySignature.Checked = My.MySettings.Default.CompanySignature
        txtGeneratedBy.Text = My.MySettings.Default.GeneratedBy
        chkDisplaySecondaryAddress.Checked = My.MySettings.Default.SecondaryAddressInInvoice
        chkEnableInvoiceType.Checked = My.MySettings.Default.EnableInvoiceTypes
        cmbCompanyLogoSize.Text = My.MySettings.Default.CompanyLogoSize
        ' The saved integer is used directly as an index, so it must lie within the combo's item
        ' range or the ComboBox throws ArgumentOutOfRangeException.
        cmbNumberingSystem.SelectedIndex = My.MySettings.Default.NumberingSystem
        chkDisplayAmountInWords.Checked = My.MySettings.Default.AmountInWords
        chkDisplayTaxAmountInWords.Checked = My.MySettings.Default.Footer_TaxAmountInWords
        cmbInvoiceFontSize.Text = My.MySettings.Default.InvoiceFontSize
        cmbInvoiceFontStyle.Text = My.MySettings.Default.InvoiceFontStyle
        cmbNumberOfItemsPerPage.Text = My.MySettings.Default.NoOfItemsPerPage
        cmbRowSpacing.Text = My.MySettings.Default.RowSpacing
        chkDisplayCompanyHeader.Checked = My.MySettings.Default.Header_DisplayCompanyHeader

        'footer settings
        txtSubtotal.Text = My.MySettings.Default.Footer_Subtotal
        txtTotal.Text = My.MySettings.Default.Footer_Total
        txtNarrationWhileConvertingEstimateToInvoice.Text = My.MySettings.Default.Footer_NarrationWhileConvertingEstimateToInvoice
        txtNarrationWhileConvertingPOToPurchase.Text = My.MySettings.Default.Footer_NarrationWhileConvertingPOToPurchase
        txtRemarks.Text = My.MySettings.Default.Footer_Remarks
        chkDisplayAuthSignInNextLine.Checked = My.MySettings.Default.Footer_DisplayAuthSignInNextLine
        txtDeliveryChallanFooter.Text = My.MySettings.Default.Footer_DeliveryChallanFooter

        chkDisplayDispatchDetails.Checked = My.MySettings.Default.DispatchDetailsInSalesInvoice
        txtDispatchDocumentNo.Text = My.MySettings.Default.Misc_DispatchDocumentNo
        txtDispatchThrough.Text = My.MySettings.Default.Misc_DispatchThrough
        txtDispatchDestination.Text = My.MySettings.Default.Misc_DispatchDestination
        chkDisplayDueDate.Checked = My.MySettings.Default.DisplayDueDateInInvoice
        chkDisplayItemDescription.Checked = My.MySettings.Default.DisplayItemDescriptionInInvoice
        chkDisplayItemName.Checked = My.MySettings.Default.DisplayItemNameInInvoice
        chkDisplayNarration.Checked = My.MySettings.Default.NarrationInSalesInvoice
        chkDisplayNetAmount.Checked = My.MySettings.Default.DisplayNetAmountInInvoice
        chkDisplayOutstandingAmount.Checked = My.MySettings.Default.DisplayOutstandingBalanceInInvoice
        chkDisplayPaidStamp.Checked = My.MySettings.Default.DisplayPaidStampInInvoice
        chkDisplayReceiptPaymentDetails.Checked = My.MySettings.Default.ReceiptPaymentInvoiceSettings
        chkDisplayLast3ReceiptPaymentDetails.Checked = My.MySettings.Default.DisplayLast3ReceiptPaymentInInvoice
        chkDisplayInvoiceNoInReceiptPaymentSRPR.Checked = My.MySettings.Default.InvoiceNumberInReceipt
        chkDisplayAccountNameWihtoutSubgroup.Checked = My.MySettings.Default.DisplayAccountNameWihtoutSubgroup
        chkDisplayBatchExpiryAsDescription.Checked = My.MySettings.Default.showBatchExpiryAsDescription

        ' This must come after the DataSource, DisplayMember and ValueMember assignments above,
        ' since SelectedValue is matched against the bound Value members such as "3.1.3".
        cmbGstOfflineToolVersion.SelectedValue = My.MySettings.Default.Misc_GstOfflineToolVersion


        'Item Table Settings
        txtSrNo.Text = My.MySettings.Default.ItemTable_SrNo
        txtDescription.Text = My.MySettings.Default.ItemTable_Description
        ' NumericUpDown.Value throws ArgumentOutOfRangeException when the saved width is outside
        ' the control's Minimum and Maximum; the same holds for the three discount column sizes
        ' below.
        nudDescColSize.Value = My.MySettings.Default.ItemTable_DescriptionWidth
        txtSKU.Text = My.MySettings.Default.ItemTable_SKU
        txtBarcodeLable.Text = My.MySettings.Default.ItemTable_BarcodeLabel
        txtQuantity.Text = My.MySettings.Default.ItemTable_QTY
        txtUnits.Text = My.MySettings.Default.ItemTable_Units
        txtRate.Text = My.MySettings.Default.ItemTable_Rate
        txtAmount.Text = My.MySettings.Default.ItemTable_Amount
        txtDiscountPercentage.Text = My.MySettings.Default.ItemTable_DiscountPercentage
        txtTaxableValue.Text = My.MySettings.Default.ItemTable_TaxableValue
        txtTax.Text = My.MySettings.Default.ItemTable_Tax
        txtTaxRate.Text = My.MySettings.Default.ItemTable_TaxRate
        txtTaxAmount.Text = My.MySettings.Default.ItemTable_TaxAmount
        chkSKU.Checked = My.MySettings.Default.ItemTable_DisplaySKU
        chkQuantity.Checked = My.MySettings.Default.ItemTable_DisplayQty
        chkRate.Checked = My.MySettings.Default.ItemTable_DisplayRate
        chkTaxableValue.Checked = My.MySettings.Default.ItemTable_DisplayTaxableValue
        chkDisplaySeparateCGSTSGSTIGSTColumns.Checked = My.MySettings.Default.ItemTable_DisplaySeparateCGSTSGSTIGSTColumns
        chkDisplayDiscountPercent.Checked = My.MySettings.Default.ItemTable_DisplayDiscount
        chkDiscountValueInDiscountColumn.Checked = My.MySettings.Default.DisplayDiscountValueInDiscountColumn
        chkRateIncTax.Checked = My.MySettings.Default.ItemTable_DisplayRateIncTax
        txtRateIncTax.Text = My.MySettings.Default.ItemTable_RateIncTax
        txtMRP.Text = My.MySettings.Default.ItemTable_MRP
        chkMRP.Checked = My.MySettings.Default.ItemTable_DisplayMRP
        chkDisplayHSNSummary.Checked = My.MySettings.Default.ItemTable_DisplayHSNSummary
        chkDisplayTaxSummary.Checked = My.MySettings.Default.ItemTable_DisplayTaxSummary
        chkDisplayTax.Checked = My.MySettings.Default.ItemTable_DisplayTax
        txtSGSTTaxAccountLabel.Text = My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
        chkDisplayWarehouse.Checked = My.MySettings.Default.DisplayWarehouseDetailsInInvoice
        txtWarehouseLabel.Text = My.MySettings.Default.ItemTable_Warehouse
        chkIncludeServiceUnitsInTotalQuantity.Checked = My.MySettings.Default.ItemTable_IncludeServiceUnitsInTotalQuantity
        chkDisplayItemImage.Checked = My.MySettings.Default.ItemTable_DisplayItemImage
        chkDisplayRatePer.Checked = My.MySettings.Default.ItemTable_DisplayRatePer
        chkDisplayFreeItems.Checked = My.MySettings.Default.ItemTable_DisplayFreeItemsSeparately
        txtFreeItems.Text = My.MySettings.Default.ItemTable_FreeItems
        chkEnableMultipleDiscount.Checked = My.MySettings.Default.ItemTable_enableMultiDiscount
        chkDisplayMultipleDiscountInSingleColumn.Checked = My.MySettings.Default.ItemTable_displayMultipleDiscountInSingleColumn
        txtDiscount1.Text = My.MySettings.Default.ItemTable_discount1
        txtDiscount2.Text = My.MySettings.Default.ItemTable_discount2
        txtDiscount3.Text = My.MySettings.Default.ItemTable_discount3
        nudDis1ColSize.Value = My.MySettings.Default.ItemTable_discount1ColumnSize
        nudDis2ColSize.Value = My.MySettings.Default.ItemTable_discount2ColumnSize
        nudDis3ColSize.Value = My.MySettings.Default.ItemTable_discount3ColumnSize

        'templateSettings
        txtCSSHeader.Text = My.MySettings.Default.TemplateSettings_CSSHeader
        txtCSSItemTable.Text = My.MySettings.Default.TemplateSettings_CSSItemTable
        ' The preview label carries both saved colours, and each dialog is seeded from it so a
        ' colour picker opens on the colour currently in use rather than its own default.
        lblColorPreview.BackColor = My.MySettings.Default.TemplateSettings_BGColor
        bgColorDialog.Color = lblColorPreview.BackColor
        lblColorPreview.ForeColor = My.MySettings.Default.TemplateSettings_FGColor
        foreColorDialog.Color = lblColorPreview.ForeColor

        'Header Settings
        txtPurchaserOrderNo.Text = My.MySettings.Default.Header_PurchaseOrderNo
        txtSupplierInvoiceNo.Text = My.MySettings.Default.Header_SupplierInvoiceNo
        txtSalesPersonLabel.Text = My.MySettings.Default.Header_SalesPerson
        chkDisplaySalesPerson.Checked = My.MySettings.Default.EnableSalespersonInInvoice
        txtBillTo.Text = My.MySettings.Default.Header_BillTo
        txtInvoiceNo.Text = My.MySettings.Default.Header_InvoiceNo
        txtDated.Text = My.MySettings.Default.Header_Date
        txtDueDate.Text = My.MySettings.Default.Header_DueDate
        chkTimeStamp.Checked = My.MySettings.Default.DisplayTimeStamp
        txtTimeStamp.Text = My.MySettings.Default.Header_TimeStamp
        txtDCHeading.Text = My.MySettings.Default.Header_delivery_challan

        ' Everything below reads the one settings row; the Finally block closes the database
        ' whether or not any read throws.
        Dim db As New AppDataHelper()
        Try
            db.openDatabase("")

            ' populate labels
            isGstIndiaComapny = db.isGSTIndiaOn()

            Dim reader As SQLite.SQLiteDataReader = Nothing
            ' Only the first row is read. If the query does not succeed, reader stays Nothing, so
            ' the first column read throws and control goes straight to the Catch, leaving every
            ' later field, including the warehouse flag, unset.
            If db.selectFromDatabase("SELECT * FROM settings;", reader, Nothing) Then reader.Read()

            txtInvoiceFooter.Text = reader.Item("inv_footer").ToString
            ' Each old* field records the text exactly as loaded from the database, so the loaded
            ' value stays available alongside whatever the user types into the box.
            oldInvoiceFooter = txtInvoiceFooter.Text

            txtSalesInvoiceHeading.Text = reader.Item("inv_heading").ToString
            oldInvoiceHeading = txtSalesInvoiceHeading.Text

            txtTaxInvoiceHeading.Text = reader.Item("ref_label").ToString
            oldTaxInvoiceHeading = txtTaxInvoiceHeading.Text

            txtSalesOrderHeading.Text = reader.Item("est_heading").ToString
            oldSalesOrderHeading = txtSalesOrderHeading.Text

            txtTaxNoLabel.Text = reader.Item("tax_label").ToString
            oldTaxNo1Label = txtTaxNoLabel.Text

            txtTaxNo2Label.Text = reader.Item("tax2_label").ToString
            oldTaxNo2Label = txtTaxNo2Label.Text

            txtSecondaryAddressLabel.Text = reader.Item("addr2_label").ToString
            oldSecondaryAddressLabel = txtSecondaryAddressLabel.Text

            txtCreditNoteHeading.Text = reader.Item("cr_note_heading").ToString
            oldCreditNoteHeading = txtCreditNoteHeading.Text

            txtDebitNoteHeading.Text = reader.Item("dr_note_heading").ToString
            oldDebitNoteHeading = txtDebitNoteHeading.Text

            txtAuthorizedSignatory.Text = reader.Item("auth_sign").ToString
            oldAuthorizedSignatory = txtAuthorizedSignatory.Text

            txtDeliveryNoteHeading.Text = reader.Item("delivery_heading").ToString
            oldDeliveryNoteHeading = txtDeliveryNoteHeading.Text

            ' Line feeds are first widened to CR LF and then every CR LF becomes an HTML break,
            ' e.g. a stored "Thanks" LF "Visit again" shows as "Thanks<BR>Visit again".
            txtEstimateFooter.Text = reader.Item("est_footer").ToString.Replace(vbLf, vbCrLf).Replace(vbCrLf, "<BR>")
            oldEstimateFooter = txtEstimateFooter.Text

            ' Same line-break to <BR> conversion as the estimate footer, so the purchase order
            ' footer is edited with the same break markers.
            txtPurchaseOrderFooter.Text = reader.Item("po_footer").ToString.Replace(vbLf, vbCrLf).Replace(vbCrLf, "<BR>")
            oldPOFooter = txtPurchaseOrderFooter.Text

            txtSecondaryUnit.Text = reader.Item("secondary_unit").ToString
            oldSecondaryUnit = txtSecondaryUnit.Text

            txtPurchaseFooter.Text = reader.Item("purchase_footer").ToString
            oldPurchaseFooter = txtPurchaseFooter.Text

            txtPurchaseHeading.Text = reader.Item("purchase_heading").ToString
            oldPurchaseHeading = txtPurchaseHeading.Text

            txtTaxNo3Label.Text = reader.Item("tax3_label").ToString
            oldTaxNo3Label = txtTaxNo3Label.Text

            ' The delivery note footer gets the same conversion; the purchase and invoice footers
            ' above are loaded as-is.
            txtDeliveryNoteFooter.Text = reader.Item("delivery_footer").ToString.Replace(vbLf, vbCrLf).Replace(vbCrLf, "<BR>")
            oldDeliveryNoteFooter = txtDeliveryNoteFooter.Text


            ' Both GST-specific controls are hidden for companies where GST India is off, and
            ' shown otherwise.
            chkDisplaySeparateCGSTSGSTIGSTColumns.Visible = isGstIndiaComapny
            pnlGstOfflineTool.Visible = isGstIndiaComapny


            ' The comparison is exact and case-sensitive: only "yes" turns the warehouse flag on,
            ' so "Yes" or an empty value leaves it False.
            If reader.Item("warehouse_pref").ToString = "yes" Then
                isWarehouseOn = True
            Else
                isWarehouseOn = False
            End If
        Catch ex As Exception
            Dim logFile As New LogFile
            ' The failure is logged with translated message parts around the exception text; the
            ' handler does not rethrow, so the form still opens with whatever was filled before
            ' the error.
            logFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        ' Batch expiry starts hidden, unchecked and disabled, and is only re-enabled and set from
        ' settings when warehouses are off, so the two features are never active together.
        batchExpiryVisible(False)
        chkBatchExpiryFeature.Checked = False
        chkBatchExpiryFeature.Enabled = False
        If (isWarehouseOn = False) Then
            chkBatchExpiryFeature.Enabled = True
            chkBatchExpiryFeature.Checked = My.MySettings.Default.ItemTable_EnableBatchExpiry
            ' The option to show batch/expiry in the item description is only offered when batch
            ' expiry itself can be turned on.
            chkDisplayBatchExpiryAsDescription.Visible = True
        Else
            chkDisplayBatchExpiryAsDescription.Visible = False
        End If
        ' The info label appears exactly when the batch-expiry checkbox is locked, i.e. when
        ' warehouse preference is on.
        lblInfo.Visible = Not chkBatchExpiryFeature.Enabled

        ' All four insert flags start False on every load.
        insertHeader = False
        insertItemTable = False
        insertFooter = False
        insertMisc = False
        ' The caption is built from the current text of the batch and brand boxes as {0} and {1},
        ' so it reflects those boxes at load time rather than later edits.
        chkDisplayBatchExpiryAsDescription.Text = String.Format(GlobalDefines.convertToSecondryLanguage("display_{0}_{1}_column_in_item_description"), txtBatch.Text, txtBrand.Text)

        ' The handler is called directly with no sender or event data so whatever state it derives
        ' from the checkbox is applied once for the value just loaded, since setting Checked
        ' earlier may have run before dependent controls were filled.
        chkDisplayMultipleDiscountInSingleColumn_CheckedChanged(Nothing, Nothing)

        If GlobalDefines.is_VAT_GCC_Company Then
            chkDisplayeInvoicingQRCode.Visible = True
            ' The country is upper-cased before comparing, so "Saudi Arabia" in any casing forces
            ' the QR code on and locks the checkbox.
            If My.MySettings.Default.Country.ToUpper = "SAUDI ARABIA" Then
                chkDisplayeInvoicingQRCode.Checked = True
                chkDisplayeInvoicingQRCode.Enabled = False
            Else
                ' Other GCC VAT companies get an editable checkbox seeded from the global QR-code
                ' flag.
                chkDisplayeInvoicingQRCode.Checked = GlobalDefines.display_GCC_eInvoice_QRcode
            End If
        Else
            ' Non-GCC companies never see the option, and it is cleared so no hidden True value
            ' remains.
            chkDisplayeInvoicingQRCode.Checked = False
            chkDisplayeInvoicingQRCode.Visible = False
        End If

        ' The handler is attached only after cmbInvoiceSize.Text has been set from settings, so
        ' loading the saved size does not raise it.
        AddHandler cmbInvoiceSize.SelectedIndexChanged, AddressOf cmbInvoiceSize_SelectedIndexChanged

        ' Runs last, after all values and visibility have been set on the form's controls.
        GlobalDefines.loadControlsLanguage(Me)
    End Sub
    Private Sub frmInvoiceSettings_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Called on every resize of the form, including any resize raised while it is first shown.
        GlobalDefines.adjustForm(Me, False, True)
    End Sub

End Class
