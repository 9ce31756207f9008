Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMainMenu))
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SecondaryUnitToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtSecondaryUnit})
        Me.SecondaryUnitToolStripMenuItem.Name = "SecondaryUnitToolStripMenuItem"
        resources.ApplyResources(Me.SecondaryUnitToolStripMenuItem, "SecondaryUnitToolStripMenuItem")
        '
        'txtSecondaryUnit
        '
        Me.txtSecondaryUnit.Name = "txtSecondaryUnit"
        resources.ApplyResources(Me.txtSecondaryUnit, "txtSecondaryUnit")
        '
        'MiscellaneousToolStripMenuItem2
        '
        Me.MiscellaneousToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DispatchDetailsInInvoiceToolStripMenuItem, Me.DisplayDueDateInInvoiceToolStripMenuItem, Me.DisplayItemDescriptionInInvoiceToolStripMenuItem, Me.DisplayItemNameInInvoiceToolStripMenuItem, Me.NarrationInSalesInvoiceToolStripMenuItem, Me.DisplayNetAmountInInvoiceToolStripMenuItem, Me.DisplayOutstandingAmountInInvoiceToolStripMenuItem, Me.DisplayPaidStampInInvoiceToolStripMenuItem, Me.ReceiptPaymentDetailsToolStripMenuItem, Me.DisplayLast3ReceiptPaymentToolStripMenuItem, Me.DisplayWarehouseDetailsInInvoiceToolStripMenuItem})
        Me.MiscellaneousToolStripMenuItem2.Name = "MiscellaneousToolStripMenuItem2"
        resources.ApplyResources(Me.MiscellaneousToolStripMenuItem2, "MiscellaneousToolStripMenuItem2")
        '
        'DispatchDetailsInInvoiceToolStripMenuItem
        '
        Me.DispatchDetailsInInvoiceToolStripMenuItem.Name = "DispatchDetailsInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DispatchDetailsInInvoiceToolStripMenuItem, "DispatchDetailsInInvoiceToolStripMenuItem")
        '
        'DisplayDueDateInInvoiceToolStripMenuItem
        '
        Me.DisplayDueDateInInvoiceToolStripMenuItem.Name = "DisplayDueDateInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayDueDateInInvoiceToolStripMenuItem, "DisplayDueDateInInvoiceToolStripMenuItem")
        '
        'DisplayItemDescriptionInInvoiceToolStripMenuItem
        '
        Me.DisplayItemDescriptionInInvoiceToolStripMenuItem.Name = "DisplayItemDescriptionInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayItemDescriptionInInvoiceToolStripMenuItem, "DisplayItemDescriptionInInvoiceToolStripMenuItem")
        '
        'DisplayItemNameInInvoiceToolStripMenuItem
        '
        Me.DisplayItemNameInInvoiceToolStripMenuItem.Name = "DisplayItemNameInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayItemNameInInvoiceToolStripMenuItem, "DisplayItemNameInInvoiceToolStripMenuItem")
        '
        'NarrationInSalesInvoiceToolStripMenuItem
        '
        Me.NarrationInSalesInvoiceToolStripMenuItem.AutoToolTip = True
        Me.NarrationInSalesInvoiceToolStripMenuItem.Checked = True
        Me.NarrationInSalesInvoiceToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NarrationInSalesInvoiceToolStripMenuItem.Name = "NarrationInSalesInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.NarrationInSalesInvoiceToolStripMenuItem, "NarrationInSalesInvoiceToolStripMenuItem")
        '
        'DisplayNetAmountInInvoiceToolStripMenuItem
        '
        Me.DisplayNetAmountInInvoiceToolStripMenuItem.Name = "DisplayNetAmountInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayNetAmountInInvoiceToolStripMenuItem, "DisplayNetAmountInInvoiceToolStripMenuItem")
        '
        'DisplayOutstandingAmountInInvoiceToolStripMenuItem
        '
        Me.DisplayOutstandingAmountInInvoiceToolStripMenuItem.Name = "DisplayOutstandingAmountInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayOutstandingAmountInInvoiceToolStripMenuItem, "DisplayOutstandingAmountInInvoiceToolStripMenuItem")
        '
        'DisplayPaidStampInInvoiceToolStripMenuItem
        '
        Me.DisplayPaidStampInInvoiceToolStripMenuItem.Name = "DisplayPaidStampInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayPaidStampInInvoiceToolStripMenuItem, "DisplayPaidStampInInvoiceToolStripMenuItem")
        '
        'ReceiptPaymentDetailsToolStripMenuItem
        '
        Me.ReceiptPaymentDetailsToolStripMenuItem.Name = "ReceiptPaymentDetailsToolStripMenuItem"
        resources.ApplyResources(Me.ReceiptPaymentDetailsToolStripMenuItem, "ReceiptPaymentDetailsToolStripMenuItem")
        '
        'DisplayLast3ReceiptPaymentToolStripMenuItem
        '
        Me.DisplayLast3ReceiptPaymentToolStripMenuItem.Name = "DisplayLast3ReceiptPaymentToolStripMenuItem"
        resources.ApplyResources(Me.DisplayLast3ReceiptPaymentToolStripMenuItem, "DisplayLast3ReceiptPaymentToolStripMenuItem")
        '
        'DisplayWarehouseDetailsInInvoiceToolStripMenuItem
        '
        Me.DisplayWarehouseDetailsInInvoiceToolStripMenuItem.Name = "DisplayWarehouseDetailsInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.DisplayWarehouseDetailsInInvoiceToolStripMenuItem, "DisplayWarehouseDetailsInInvoiceToolStripMenuItem")
        '
        'InvoiceTemplateToolStripMenuItem
        '
        Me.InvoiceTemplateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvoiceTemplateToolStripMenuItem1, Me.InvoiceSizeToolStripMenuItem, Me.CompanyLogoSizeToolStripMenuItem, Me.RowSpacingToolStripMenuItem, Me.FontSizeToolStripMenuItem, Me.FontStyleToolStripMenuItem, Me.NumberOfItemsPerPageToolStripMenuItem1})
        resources.ApplyResources(Me.InvoiceTemplateToolStripMenuItem, "InvoiceTemplateToolStripMenuItem")
        Me.InvoiceTemplateToolStripMenuItem.Name = "InvoiceTemplateToolStripMenuItem"
        '
        'InvoiceTemplateToolStripMenuItem1
        '
        Me.InvoiceTemplateToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbTemplate})
        Me.InvoiceTemplateToolStripMenuItem1.Name = "InvoiceTemplateToolStripMenuItem1"
        resources.ApplyResources(Me.InvoiceTemplateToolStripMenuItem1, "InvoiceTemplateToolStripMenuItem1")
        '
        'cmbTemplate
        '
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.Items.AddRange(New Object() {resources.GetString("cmbTemplate.Items"), resources.GetString("cmbTemplate.Items1"), resources.GetString("cmbTemplate.Items2"), resources.GetString("cmbTemplate.Items3"), resources.GetString("cmbTemplate.Items4"), resources.GetString("cmbTemplate.Items5"), resources.GetString("cmbTemplate.Items6"), resources.GetString("cmbTemplate.Items7"), resources.GetString("cmbTemplate.Items8"), resources.GetString("cmbTemplate.Items9")})
        Me.cmbTemplate.Name = "cmbTemplate"
        resources.ApplyResources(Me.cmbTemplate, "cmbTemplate")
        '
        'InvoiceSizeToolStripMenuItem
        '
        Me.InvoiceSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbInvoiceSize})
        Me.InvoiceSizeToolStripMenuItem.Name = "InvoiceSizeToolStripMenuItem"
        resources.ApplyResources(Me.InvoiceSizeToolStripMenuItem, "InvoiceSizeToolStripMenuItem")
        '
        'cmbInvoiceSize
        '
        Me.cmbInvoiceSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceSize.Items.AddRange(New Object() {resources.GetString("cmbInvoiceSize.Items"), resources.GetString("cmbInvoiceSize.Items1"), resources.GetString("cmbInvoiceSize.Items2")})
        Me.cmbInvoiceSize.Name = "cmbInvoiceSize"
        resources.ApplyResources(Me.cmbInvoiceSize, "cmbInvoiceSize")
        '
        'CompanyLogoSizeToolStripMenuItem
        '
        Me.CompanyLogoSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbCompanyLogoSize})
        Me.CompanyLogoSizeToolStripMenuItem.Name = "CompanyLogoSizeToolStripMenuItem"
        resources.ApplyResources(Me.CompanyLogoSizeToolStripMenuItem, "CompanyLogoSizeToolStripMenuItem")
        '
        'cmbCompanyLogoSize
        '
        Me.cmbCompanyLogoSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompanyLogoSize.Items.AddRange(New Object() {resources.GetString("cmbCompanyLogoSize.Items"), resources.GetString("cmbCompanyLogoSize.Items1"), resources.GetString("cmbCompanyLogoSize.Items2")})
        Me.cmbCompanyLogoSize.Name = "cmbCompanyLogoSize"
        resources.ApplyResources(Me.cmbCompanyLogoSize, "cmbCompanyLogoSize")
        '
        'RowSpacingToolStripMenuItem
        '
        Me.RowSpacingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbRowSpacing})
        Me.RowSpacingToolStripMenuItem.Name = "RowSpacingToolStripMenuItem"
        resources.ApplyResources(Me.RowSpacingToolStripMenuItem, "RowSpacingToolStripMenuItem")
        '
        'cmbRowSpacing
        '
        Me.cmbRowSpacing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRowSpacing.Items.AddRange(New Object() {resources.GetString("cmbRowSpacing.Items"), resources.GetString("cmbRowSpacing.Items1"), resources.GetString("cmbRowSpacing.Items2")})
        Me.cmbRowSpacing.Name = "cmbRowSpacing"
        resources.ApplyResources(Me.cmbRowSpacing, "cmbRowSpacing")
        '
        'FontSizeToolStripMenuItem
        '
        Me.FontSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbInvoiceFontSize})
        Me.FontSizeToolStripMenuItem.Name = "FontSizeToolStripMenuItem"
        resources.ApplyResources(Me.FontSizeToolStripMenuItem, "FontSizeToolStripMenuItem")
        '
        'cmbInvoiceFontSize
        '
        Me.cmbInvoiceFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceFontSize.Items.AddRange(New Object() {resources.GetString("cmbInvoiceFontSize.Items"), resources.GetString("cmbInvoiceFontSize.Items1"), resources.GetString("cmbInvoiceFontSize.Items2"), resources.GetString("cmbInvoiceFontSize.Items3"), resources.GetString("cmbInvoiceFontSize.Items4"), resources.GetString("cmbInvoiceFontSize.Items5"), resources.GetString("cmbInvoiceFontSize.Items6")})
        Me.cmbInvoiceFontSize.Name = "cmbInvoiceFontSize"
        resources.ApplyResources(Me.cmbInvoiceFontSize, "cmbInvoiceFontSize")
        '
        'FontStyleToolStripMenuItem
        '
        Me.FontStyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbInvoiceFontStyle})
        Me.FontStyleToolStripMenuItem.Name = "FontStyleToolStripMenuItem"
        resources.ApplyResources(Me.FontStyleToolStripMenuItem, "FontStyleToolStripMenuItem")
        '
        'cmbInvoiceFontStyle
        '
        Me.cmbInvoiceFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceFontStyle.Items.AddRange(New Object() {resources.GetString("cmbInvoiceFontStyle.Items"), resources.GetString("cmbInvoiceFontStyle.Items1"), resources.GetString("cmbInvoiceFontStyle.Items2"), resources.GetString("cmbInvoiceFontStyle.Items3"), resources.GetString("cmbInvoiceFontStyle.Items4"), resources.GetString("cmbInvoiceFontStyle.Items5"), resources.GetString("cmbInvoiceFontStyle.Items6"), resources.GetString("cmbInvoiceFontStyle.Items7"), resources.GetString("cmbInvoiceFontStyle.Items8"), resources.GetString("cmbInvoiceFontStyle.Items9"), resources.GetString("cmbInvoiceFontStyle.Items10")})
        Me.cmbInvoiceFontStyle.Name = "cmbInvoiceFontStyle"
        resources.ApplyResources(Me.cmbInvoiceFontStyle, "cmbInvoiceFontStyle")
        '
        'NumberOfItemsPerPageToolStripMenuItem1
        '
        Me.NumberOfItemsPerPageToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbNoOfItemsPerPage})
        Me.NumberOfItemsPerPageToolStripMenuItem1.Name = "NumberOfItemsPerPageToolStripMenuItem1"
        resources.ApplyResources(Me.NumberOfItemsPerPageToolStripMenuItem1, "NumberOfItemsPerPageToolStripMenuItem1")
        '
        'cmbNoOfItemsPerPage
        '
        Me.cmbNoOfItemsPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoOfItemsPerPage.Items.AddRange(New Object() {resources.GetString("cmbNoOfItemsPerPage.Items"), resources.GetString("cmbNoOfItemsPerPage.Items1"), resources.GetString("cmbNoOfItemsPerPage.Items2"), resources.GetString("cmbNoOfItemsPerPage.Items3"), resources.GetString("cmbNoOfItemsPerPage.Items4"), resources.GetString("cmbNoOfItemsPerPage.Items5"), resources.GetString("cmbNoOfItemsPerPage.Items6"), resources.GetString("cmbNoOfItemsPerPage.Items7"), resources.GetString("cmbNoOfItemsPerPage.Items8"), resources.GetString("cmbNoOfItemsPerPage.Items9"), resources.GetString("cmbNoOfItemsPerPage.Items10"), resources.GetString("cmbNoOfItemsPerPage.Items11"), resources.GetString("cmbNoOfItemsPerPage.Items12"), resources.GetString("cmbNoOfItemsPerPage.Items13"), resources.GetString("cmbNoOfItemsPerPage.Items14"), resources.GetString("cmbNoOfItemsPerPage.Items15"), resources.GetString("cmbNoOfItemsPerPage.Items16"), resources.GetString("cmbNoOfItemsPerPage.Items17"), resources.GetString("cmbNoOfItemsPerPage.Items18"), resources.GetString("cmbNoOfItemsPerPage.Items19"), resources.GetString("cmbNoOfItemsPerPage.Items20"), resources.GetString("cmbNoOfItemsPerPage.Items21"), resources.GetString("cmbNoOfItemsPerPage.Items22"), resources.GetString("cmbNoOfItemsPerPage.Items23"), resources.GetString("cmbNoOfItemsPerPage.Items24"), resources.GetString("cmbNoOfItemsPerPage.Items25"), resources.GetString("cmbNoOfItemsPerPage.Items26"), resources.GetString("cmbNoOfItemsPerPage.Items27"), resources.GetString("cmbNoOfItemsPerPage.Items28"), resources.GetString("cmbNoOfItemsPerPage.Items29")})
        Me.cmbNoOfItemsPerPage.Name = "cmbNoOfItemsPerPage"
        resources.ApplyResources(Me.cmbNoOfItemsPerPage, "cmbNoOfItemsPerPage")
        '
        'DeliveryNoteFooterToolStripMenuItem
        '
        Me.DeliveryNoteFooterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDeliveryNoteFooter})
        Me.DeliveryNoteFooterToolStripMenuItem.Name = "DeliveryNoteFooterToolStripMenuItem"
        resources.ApplyResources(Me.DeliveryNoteFooterToolStripMenuItem, "DeliveryNoteFooterToolStripMenuItem")
        '
        'txtDeliveryNoteFooter
        '
        Me.txtDeliveryNoteFooter.Name = "txtDeliveryNoteFooter"
        resources.ApplyResources(Me.txtDeliveryNoteFooter, "txtDeliveryNoteFooter")
        '
        'EstimatePurchaseOrderSettingsToolStripMenuItem
        '
        Me.EstimatePurchaseOrderSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesOrderHeadingToolStripMenuItem, Me.EstimateFooterToolStripMenuItem, Me.PurchaseOrderFooterToolStripMenuItem})
        resources.ApplyResources(Me.EstimatePurchaseOrderSettingsToolStripMenuItem, "EstimatePurchaseOrderSettingsToolStripMenuItem")
        Me.EstimatePurchaseOrderSettingsToolStripMenuItem.Name = "EstimatePurchaseOrderSettingsToolStripMenuItem"
        '
        'SalesOrderHeadingToolStripMenuItem
        '
        Me.SalesOrderHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtSalesOrderHeading})
        Me.SalesOrderHeadingToolStripMenuItem.Name = "SalesOrderHeadingToolStripMenuItem"
        resources.ApplyResources(Me.SalesOrderHeadingToolStripMenuItem, "SalesOrderHeadingToolStripMenuItem")
        '
        'txtSalesOrderHeading
        '
        Me.txtSalesOrderHeading.Name = "txtSalesOrderHeading"
        resources.ApplyResources(Me.txtSalesOrderHeading, "txtSalesOrderHeading")
        '
        'EstimateFooterToolStripMenuItem
        '
        Me.EstimateFooterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtEstimateFooter})
        Me.EstimateFooterToolStripMenuItem.Name = "EstimateFooterToolStripMenuItem"
        resources.ApplyResources(Me.EstimateFooterToolStripMenuItem, "EstimateFooterToolStripMenuItem")
        '
        'txtEstimateFooter
        '
        Me.txtEstimateFooter.Name = "txtEstimateFooter"
        resources.ApplyResources(Me.txtEstimateFooter, "txtEstimateFooter")
        '
        'PurchaseOrderFooterToolStripMenuItem
        '
        Me.PurchaseOrderFooterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPurchaseOrderFooter})
        Me.PurchaseOrderFooterToolStripMenuItem.Name = "PurchaseOrderFooterToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseOrderFooterToolStripMenuItem, "PurchaseOrderFooterToolStripMenuItem")
        '
        'txtPurchaseOrderFooter
        '
        Me.txtPurchaseOrderFooter.Name = "txtPurchaseOrderFooter"
        resources.ApplyResources(Me.txtPurchaseOrderFooter, "txtPurchaseOrderFooter")
        '
        'MiscToolStripMenuItem
        '
        Me.MiscToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreditNoteHeadingToolStripMenuItem, Me.DebitNoteHeadingToolStripMenuItem, Me.TaxNoLabelToolStripMenuItem, Me.TaxNo2LabelToolStripMenuItem, Me.TaxNo3LabelToolStripMenuItem, Me.InvoiceNoInReceiptToolStripMenuItem})
        resources.ApplyResources(Me.MiscToolStripMenuItem, "MiscToolStripMenuItem")
        Me.MiscToolStripMenuItem.Name = "MiscToolStripMenuItem"
        '
        'CreditNoteHeadingToolStripMenuItem
        '
        Me.CreditNoteHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtCreditNoteHeading})
        Me.CreditNoteHeadingToolStripMenuItem.Name = "CreditNoteHeadingToolStripMenuItem"
        resources.ApplyResources(Me.CreditNoteHeadingToolStripMenuItem, "CreditNoteHeadingToolStripMenuItem")
        '
        'txtCreditNoteHeading
        '
        Me.txtCreditNoteHeading.Name = "txtCreditNoteHeading"
        resources.ApplyResources(Me.txtCreditNoteHeading, "txtCreditNoteHeading")
        '
        'DebitNoteHeadingToolStripMenuItem
        '
        Me.DebitNoteHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDebitNoteHeading})
        Me.DebitNoteHeadingToolStripMenuItem.Name = "DebitNoteHeadingToolStripMenuItem"
        resources.ApplyResources(Me.DebitNoteHeadingToolStripMenuItem, "DebitNoteHeadingToolStripMenuItem")
        '
        'txtDebitNoteHeading
        '
        Me.txtDebitNoteHeading.Name = "txtDebitNoteHeading"
        resources.ApplyResources(Me.txtDebitNoteHeading, "txtDebitNoteHeading")
        '
        'TaxNoLabelToolStripMenuItem
        '
        Me.TaxNoLabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtTaxNoLabel})
        Me.TaxNoLabelToolStripMenuItem.Name = "TaxNoLabelToolStripMenuItem"
        resources.ApplyResources(Me.TaxNoLabelToolStripMenuItem, "TaxNoLabelToolStripMenuItem")
        '
        'txtTaxNoLabel
        '
        Me.txtTaxNoLabel.Name = "txtTaxNoLabel"
        resources.ApplyResources(Me.txtTaxNoLabel, "txtTaxNoLabel")
        '
        'TaxNo2LabelToolStripMenuItem
        '
        Me.TaxNo2LabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtTaxNo2Label})
        Me.TaxNo2LabelToolStripMenuItem.Name = "TaxNo2LabelToolStripMenuItem"
        resources.ApplyResources(Me.TaxNo2LabelToolStripMenuItem, "TaxNo2LabelToolStripMenuItem")
        '
        'txtTaxNo2Label
        '
        Me.txtTaxNo2Label.Name = "txtTaxNo2Label"
        resources.ApplyResources(Me.txtTaxNo2Label, "txtTaxNo2Label")
        '
        'TaxNo3LabelToolStripMenuItem
        '
        Me.TaxNo3LabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtTaxNo3Label})
        Me.TaxNo3LabelToolStripMenuItem.Name = "TaxNo3LabelToolStripMenuItem"
        resources.ApplyResources(Me.TaxNo3LabelToolStripMenuItem, "TaxNo3LabelToolStripMenuItem")
        '
        'txtTaxNo3Label
        '
        Me.txtTaxNo3Label.Name = "txtTaxNo3Label"
        resources.ApplyResources(Me.txtTaxNo3Label, "txtTaxNo3Label")
        '
        'InvoiceNoInReceiptToolStripMenuItem
        '
        Me.InvoiceNoInReceiptToolStripMenuItem.Checked = True
        Me.InvoiceNoInReceiptToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InvoiceNoInReceiptToolStripMenuItem.Name = "InvoiceNoInReceiptToolStripMenuItem"
        resources.ApplyResources(Me.InvoiceNoInReceiptToolStripMenuItem, "InvoiceNoInReceiptToolStripMenuItem")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BankReconcilationToolStripMenuItem, Me.PayrollToolStripMenuItem, Me.OnlineInvoicePaymentStatusToolStripMenuItem, Me.ToolStripMenuItem6, Me.ImportInventoryFromExcelToolStripMenuItem, Me.ImportCustomerSupplierFromExcelToolStripMenuItem, Me.ImportTransactionsFromExcelToolStripMenuItem, Me.ToolStripMenuItem29, Me.ImportMastersFromBusyToolStripMenuItem, Me.SyncWithTallyToolStripMenuItem, Me.SyncWithTallyExportToolStripMenuItem, Me.ToolStripSeparator23, Me.ChequePrintingToolStripMenuItem, Me.ChequeManagerToolStripMenuItem, Me.ToolStripMenuItem19, Me.ItemBarcodePrintingBetaToolStripMenuItem, Me.EnvelopePrintingToolStripMenuItem, Me.CustomLabelPrintingToolStripMenuItem})
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        '
        'BankReconcilationToolStripMenuItem
        '
        resources.ApplyResources(Me.BankReconcilationToolStripMenuItem, "BankReconcilationToolStripMenuItem")
        Me.BankReconcilationToolStripMenuItem.Name = "BankReconcilationToolStripMenuItem"
        '
        'PayrollToolStripMenuItem
        '
        resources.ApplyResources(Me.PayrollToolStripMenuItem, "PayrollToolStripMenuItem")
        Me.PayrollToolStripMenuItem.Name = "PayrollToolStripMenuItem"
        '
        'OnlineInvoicePaymentStatusToolStripMenuItem
        '
        resources.ApplyResources(Me.OnlineInvoicePaymentStatusToolStripMenuItem, "OnlineInvoicePaymentStatusToolStripMenuItem")
        Me.OnlineInvoicePaymentStatusToolStripMenuItem.Name = "OnlineInvoicePaymentStatusToolStripMenuItem"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ImportInventoryFromExcelToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportInventoryFromExcelToolStripMenuItem, "ImportInventoryFromExcelToolStripMenuItem")
        Me.ImportInventoryFromExcelToolStripMenuItem.Name = "ImportInventoryFromExcelToolStripMenuItem"
        '
        'ImportCustomerSupplierFromExcelToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportCustomerSupplierFromExcelToolStripMenuItem, "ImportCustomerSupplierFromExcelToolStripMenuItem")
        Me.ImportCustomerSupplierFromExcelToolStripMenuItem.Name = "ImportCustomerSupplierFromExcelToolStripMenuItem"
        '
        'ImportTransactionsFromExcelToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportTransactionsFromExcelToolStripMenuItem, "ImportTransactionsFromExcelToolStripMenuItem")
        Me.ImportTransactionsFromExcelToolStripMenuItem.Name = "ImportTransactionsFromExcelToolStripMenuItem"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        resources.ApplyResources(Me.ToolStripMenuItem29, "ToolStripMenuItem29")
        '
        'ImportMastersFromBusyToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportMastersFromBusyToolStripMenuItem, "ImportMastersFromBusyToolStripMenuItem")
        Me.ImportMastersFromBusyToolStripMenuItem.Name = "ImportMastersFromBusyToolStripMenuItem"
        '
        'SyncWithTallyToolStripMenuItem
        '
        resources.ApplyResources(Me.SyncWithTallyToolStripMenuItem, "SyncWithTallyToolStripMenuItem")
        Me.SyncWithTallyToolStripMenuItem.Name = "SyncWithTallyToolStripMenuItem"
        '
        'SyncWithTallyExportToolStripMenuItem
        '
        resources.ApplyResources(Me.SyncWithTallyExportToolStripMenuItem, "SyncWithTallyExportToolStripMenuItem")
        Me.SyncWithTallyExportToolStripMenuItem.Name = "SyncWithTallyExportToolStripMenuItem"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        resources.ApplyResources(Me.ToolStripSeparator23, "ToolStripSeparator23")
        '
        'ChequePrintingToolStripMenuItem
        '
        resources.ApplyResources(Me.ChequePrintingToolStripMenuItem, "ChequePrintingToolStripMenuItem")
        Me.ChequePrintingToolStripMenuItem.Name = "ChequePrintingToolStripMenuItem"
        '
        'ChequeManagerToolStripMenuItem
        '
        resources.ApplyResources(Me.ChequeManagerToolStripMenuItem, "ChequeManagerToolStripMenuItem")
        Me.ChequeManagerToolStripMenuItem.Name = "ChequeManagerToolStripMenuItem"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        '
        'ItemBarcodePrintingBetaToolStripMenuItem
        '
        resources.ApplyResources(Me.ItemBarcodePrintingBetaToolStripMenuItem, "ItemBarcodePrintingBetaToolStripMenuItem")
        Me.ItemBarcodePrintingBetaToolStripMenuItem.Name = "ItemBarcodePrintingBetaToolStripMenuItem"
        '
        'EnvelopePrintingToolStripMenuItem
        '
        resources.ApplyResources(Me.EnvelopePrintingToolStripMenuItem, "EnvelopePrintingToolStripMenuItem")
        Me.EnvelopePrintingToolStripMenuItem.Name = "EnvelopePrintingToolStripMenuItem"
        '
        'CustomLabelPrintingToolStripMenuItem
        '
        Me.CustomLabelPrintingToolStripMenuItem.Name = "CustomLabelPrintingToolStripMenuItem"
        resources.ApplyResources(Me.CustomLabelPrintingToolStripMenuItem, "CustomLabelPrintingToolStripMenuItem")
        '
        'CalcToolStripMenuItem
        '
        Me.CalcToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CalcToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.CalcToolStripMenuItem, "CalcToolStripMenuItem")
        Me.CalcToolStripMenuItem.Name = "CalcToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'AddonsToolStripMenuItem
        '
        resources.ApplyResources(Me.AddonsToolStripMenuItem, "AddonsToolStripMenuItem")
        Me.AddonsToolStripMenuItem.Name = "AddonsToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutBookKeeperToolStripMenuItem, Me.ToolStripMenuItem17, Me.BookKeeperBetaSoftwareProgramToolStripMenuItem, Me.ToolStripMenuItem2, Me.FAQToolStripMenuItem, Me.VideoTutorialsToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripMenuItem15, Me.QuickMenuToolStripMenuItem1, Me.ContactUsToolStripMenuItem, Me.ToolStripMenuItemPartnerDetails, Me.RemoteAssistantToolStripMenuItem, Me.ToolStripMenuItem25, Me.BuySubscriptionToolStripMenuItem})
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'AboutBookKeeperToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutBookKeeperToolStripMenuItem, "AboutBookKeeperToolStripMenuItem")
        Me.AboutBookKeeperToolStripMenuItem.Name = "AboutBookKeeperToolStripMenuItem"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        '
        'BookKeeperBetaSoftwareProgramToolStripMenuItem
        '
        resources.ApplyResources(Me.BookKeeperBetaSoftwareProgramToolStripMenuItem, "BookKeeperBetaSoftwareProgramToolStripMenuItem")
        Me.BookKeeperBetaSoftwareProgramToolStripMenuItem.Name = "BookKeeperBetaSoftwareProgramToolStripMenuItem"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'FAQToolStripMenuItem
        '
        resources.ApplyResources(Me.FAQToolStripMenuItem, "FAQToolStripMenuItem")
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        '
        'VideoTutorialsToolStripMenuItem
        '
        resources.ApplyResources(Me.VideoTutorialsToolStripMenuItem, "VideoTutorialsToolStripMenuItem")
        Me.VideoTutorialsToolStripMenuItem.Name = "VideoTutorialsToolStripMenuItem"
        '
        'ToolStripMenuItem5
        '
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        '
        'QuickMenuToolStripMenuItem1
        '
        Me.QuickMenuToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewsToolStripMenuItem, Me.RecordExpenseQuickMenu, Me.RecordIncomeQuickMenu, Me.ContraToolStripMenuItem, Me.PaymentToolStripMenuItem, Me.ReceiptToolStripMenuItem1, Me.JournalToolStripMenuItem, Me.RecordsGoodsInvoiceToolStripMenuItemQuickMenu, Me.DeliveryChallanQuickMenu, Me.RecordsGoodsPurchasedQuickMenu, Me.PurchaseOrderToolStripMenuItem, Me.SalesOrderToolStripMenuItem, Me.ManufacturingJournalToolStripMenuItem, Me.SalesReturnToolStripMenuItem, Me.PurchaseReturnToolStripMenuItem, Me.ToolStripMenuItem12, Me.ViewAllTransactionsQuickMenu, Me.ViewInventoryItemsToolStripMenuItem, Me.ViewAllAccountsToolStripMenuItem, Me.ToolStripMenuItem13, Me.ManageCategorySubcategoryToolStripMenuItem, Me.ImportRefreshToolStripMenuItem, Me.PeriodToolStripMenuItem, Me.ItemStockLevelEnquiryToolStripMenuItem})
        Me.QuickMenuToolStripMenuItem1.Name = "QuickMenuToolStripMenuItem1"
        resources.ApplyResources(Me.QuickMenuToolStripMenuItem1, "QuickMenuToolStripMenuItem1")
        '
        'ViewsToolStripMenuItem
        '
        Me.ViewsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewSalesToolStripMenuItem, Me.ViewPurchaseToolStripMenuItem, Me.ViewContraToolStripMenuItem, Me.ViewJournalToolStripMenuItem, Me.ViewReceiptToolStripMenuItem, Me.ViewExpenseToolStripMenuItem, Me.ViewIncomeToolStripMenuItem, Me.ViewPurchaseOrderToolStripMenuItem, Me.ViewEstimateToolStripMenuItem, Me.ViewManufacturingJournalToolStripMenuItem, Me.ViewSalesReturnToolStripMenuItem, Me.ViewPurchaseReturnToolStripMenuItem})
        Me.ViewsToolStripMenuItem.Name = "ViewsToolStripMenuItem"
        resources.ApplyResources(Me.ViewsToolStripMenuItem, "ViewsToolStripMenuItem")
        '
        'ViewSalesToolStripMenuItem
        '
        Me.ViewSalesToolStripMenuItem.Name = "ViewSalesToolStripMenuItem"
        resources.ApplyResources(Me.ViewSalesToolStripMenuItem, "ViewSalesToolStripMenuItem")
        '
        'ViewPurchaseToolStripMenuItem
        '
        Me.ViewPurchaseToolStripMenuItem.Name = "ViewPurchaseToolStripMenuItem"
        resources.ApplyResources(Me.ViewPurchaseToolStripMenuItem, "ViewPurchaseToolStripMenuItem")
        '
        'ViewContraToolStripMenuItem
        '
        Me.ViewContraToolStripMenuItem.Name = "ViewContraToolStripMenuItem"
        resources.ApplyResources(Me.ViewContraToolStripMenuItem, "ViewContraToolStripMenuItem")
        '
        'ViewJournalToolStripMenuItem
        '
        Me.ViewJournalToolStripMenuItem.Name = "ViewJournalToolStripMenuItem"
        resources.ApplyResources(Me.ViewJournalToolStripMenuItem, "ViewJournalToolStripMenuItem")
        '
        'ViewReceiptToolStripMenuItem
        '
        Me.ViewReceiptToolStripMenuItem.Name = "ViewReceiptToolStripMenuItem"
        resources.ApplyResources(Me.ViewReceiptToolStripMenuItem, "ViewReceiptToolStripMenuItem")
        '
        'ViewExpenseToolStripMenuItem
        '
        Me.ViewExpenseToolStripMenuItem.Name = "ViewExpenseToolStripMenuItem"
        resources.ApplyResources(Me.ViewExpenseToolStripMenuItem, "ViewExpenseToolStripMenuItem")
        '
        'ViewIncomeToolStripMenuItem
        '
        Me.ViewIncomeToolStripMenuItem.Name = "ViewIncomeToolStripMenuItem"
        resources.ApplyResources(Me.ViewIncomeToolStripMenuItem, "ViewIncomeToolStripMenuItem")
        '
        'ViewPurchaseOrderToolStripMenuItem
        '
        Me.ViewPurchaseOrderToolStripMenuItem.Name = "ViewPurchaseOrderToolStripMenuItem"
        resources.ApplyResources(Me.ViewPurchaseOrderToolStripMenuItem, "ViewPurchaseOrderToolStripMenuItem")
        '
        'ViewEstimateToolStripMenuItem
        '
        Me.ViewEstimateToolStripMenuItem.Name = "ViewEstimateToolStripMenuItem"
        resources.ApplyResources(Me.ViewEstimateToolStripMenuItem, "ViewEstimateToolStripMenuItem")
        '
        'ViewManufacturingJournalToolStripMenuItem
        '
        Me.ViewManufacturingJournalToolStripMenuItem.Name = "ViewManufacturingJournalToolStripMenuItem"
        resources.ApplyResources(Me.ViewManufacturingJournalToolStripMenuItem, "ViewManufacturingJournalToolStripMenuItem")
        '
        'ViewSalesReturnToolStripMenuItem
        '
        Me.ViewSalesReturnToolStripMenuItem.Name = "ViewSalesReturnToolStripMenuItem"
        resources.ApplyResources(Me.ViewSalesReturnToolStripMenuItem, "ViewSalesReturnToolStripMenuItem")
        '
        'ViewPurchaseReturnToolStripMenuItem
        '
        Me.ViewPurchaseReturnToolStripMenuItem.Name = "ViewPurchaseReturnToolStripMenuItem"
        resources.ApplyResources(Me.ViewPurchaseReturnToolStripMenuItem, "ViewPurchaseReturnToolStripMenuItem")
        '
        'RecordExpenseQuickMenu
        '
        Me.RecordExpenseQuickMenu.Name = "RecordExpenseQuickMenu"
        resources.ApplyResources(Me.RecordExpenseQuickMenu, "RecordExpenseQuickMenu")
        '
        'RecordIncomeQuickMenu
        '
        Me.RecordIncomeQuickMenu.Name = "RecordIncomeQuickMenu"
        resources.ApplyResources(Me.RecordIncomeQuickMenu, "RecordIncomeQuickMenu")
        '
        'ContraToolStripMenuItem
        '
        Me.ContraToolStripMenuItem.Name = "ContraToolStripMenuItem"
        resources.ApplyResources(Me.ContraToolStripMenuItem, "ContraToolStripMenuItem")
        '
        'PaymentToolStripMenuItem
        '
        Me.PaymentToolStripMenuItem.Name = "PaymentToolStripMenuItem"
        resources.ApplyResources(Me.PaymentToolStripMenuItem, "PaymentToolStripMenuItem")
        '
        'ReceiptToolStripMenuItem1
        '
        Me.ReceiptToolStripMenuItem1.Name = "ReceiptToolStripMenuItem1"
        resources.ApplyResources(Me.ReceiptToolStripMenuItem1, "ReceiptToolStripMenuItem1")
        '
        'JournalToolStripMenuItem
        '
        Me.JournalToolStripMenuItem.Name = "JournalToolStripMenuItem"
        resources.ApplyResources(Me.JournalToolStripMenuItem, "JournalToolStripMenuItem")
        '
        'RecordsGoodsInvoiceToolStripMenuItemQuickMenu
        '
        Me.RecordsGoodsInvoiceToolStripMenuItemQuickMenu.Name = "RecordsGoodsInvoiceToolStripMenuItemQuickMenu"
        resources.ApplyResources(Me.RecordsGoodsInvoiceToolStripMenuItemQuickMenu, "RecordsGoodsInvoiceToolStripMenuItemQuickMenu")
        '
        'DeliveryChallanQuickMenu
        '
        Me.DeliveryChallanQuickMenu.Name = "DeliveryChallanQuickMenu"
        resources.ApplyResources(Me.DeliveryChallanQuickMenu, "DeliveryChallanQuickMenu")
        '
        'RecordsGoodsPurchasedQuickMenu
        '
        Me.RecordsGoodsPurchasedQuickMenu.Name = "RecordsGoodsPurchasedQuickMenu"
        resources.ApplyResources(Me.RecordsGoodsPurchasedQuickMenu, "RecordsGoodsPurchasedQuickMenu")
        '
        'PurchaseOrderToolStripMenuItem
        '
        Me.PurchaseOrderToolStripMenuItem.Name = "PurchaseOrderToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseOrderToolStripMenuItem, "PurchaseOrderToolStripMenuItem")
        '
        'SalesOrderToolStripMenuItem
        '
        Me.SalesOrderToolStripMenuItem.Name = "SalesOrderToolStripMenuItem"
        resources.ApplyResources(Me.SalesOrderToolStripMenuItem, "SalesOrderToolStripMenuItem")
        '
        'ManufacturingJournalToolStripMenuItem
        '
        Me.ManufacturingJournalToolStripMenuItem.Name = "ManufacturingJournalToolStripMenuItem"
        resources.ApplyResources(Me.ManufacturingJournalToolStripMenuItem, "ManufacturingJournalToolStripMenuItem")
        '
        'SalesReturnToolStripMenuItem
        '
        Me.SalesReturnToolStripMenuItem.Name = "SalesReturnToolStripMenuItem"
        resources.ApplyResources(Me.SalesReturnToolStripMenuItem, "SalesReturnToolStripMenuItem")
        '
        'PurchaseReturnToolStripMenuItem
        '
        Me.PurchaseReturnToolStripMenuItem.Name = "PurchaseReturnToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseReturnToolStripMenuItem, "PurchaseReturnToolStripMenuItem")
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        '
        'ViewAllTransactionsQuickMenu
        '
        Me.ViewAllTransactionsQuickMenu.Name = "ViewAllTransactionsQuickMenu"
        resources.ApplyResources(Me.ViewAllTransactionsQuickMenu, "ViewAllTransactionsQuickMenu")
        '
        'ViewInventoryItemsToolStripMenuItem
        '
        Me.ViewInventoryItemsToolStripMenuItem.Name = "ViewInventoryItemsToolStripMenuItem"
        resources.ApplyResources(Me.ViewInventoryItemsToolStripMenuItem, "ViewInventoryItemsToolStripMenuItem")
        '
        'ViewAllAccountsToolStripMenuItem
        '
        Me.ViewAllAccountsToolStripMenuItem.Name = "ViewAllAccountsToolStripMenuItem"
        resources.ApplyResources(Me.ViewAllAccountsToolStripMenuItem, "ViewAllAccountsToolStripMenuItem")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        '
        'ManageCategorySubcategoryToolStripMenuItem
        '
        Me.ManageCategorySubcategoryToolStripMenuItem.Name = "ManageCategorySubcategoryToolStripMenuItem"
        resources.ApplyResources(Me.ManageCategorySubcategoryToolStripMenuItem, "ManageCategorySubcategoryToolStripMenuItem")
        '
        'ImportRefreshToolStripMenuItem
        '
        Me.ImportRefreshToolStripMenuItem.Name = "ImportRefreshToolStripMenuItem"
        resources.ApplyResources(Me.ImportRefreshToolStripMenuItem, "ImportRefreshToolStripMenuItem")
        '
        'PeriodToolStripMenuItem
        '
        Me.PeriodToolStripMenuItem.Name = "PeriodToolStripMenuItem"
        resources.ApplyResources(Me.PeriodToolStripMenuItem, "PeriodToolStripMenuItem")
        '
        'ItemStockLevelEnquiryToolStripMenuItem
        '
        Me.ItemStockLevelEnquiryToolStripMenuItem.Name = "ItemStockLevelEnquiryToolStripMenuItem"
        resources.ApplyResources(Me.ItemStockLevelEnquiryToolStripMenuItem, "ItemStockLevelEnquiryToolStripMenuItem")
        '
        'ContactUsToolStripMenuItem
        '
        Me.ContactUsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HttpsbookkeeperappnetToolStripMenuItem, Me.contactusphone, Me.ToolStripMenuItem24, Me.SupportbookkeeperappnetToolStripMenuItem})
        resources.ApplyResources(Me.ContactUsToolStripMenuItem, "ContactUsToolStripMenuItem")
        Me.ContactUsToolStripMenuItem.Name = "ContactUsToolStripMenuItem"
        '
        'HttpsbookkeeperappnetToolStripMenuItem
        '
        Me.HttpsbookkeeperappnetToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.HttpsbookkeeperappnetToolStripMenuItem, "HttpsbookkeeperappnetToolStripMenuItem")
        Me.HttpsbookkeeperappnetToolStripMenuItem.Name = "HttpsbookkeeperappnetToolStripMenuItem"
        '
        'contactusphone
        '
        Me.contactusphone.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.contactusphone, "contactusphone")
        Me.contactusphone.Name = "contactusphone"
        '
        'ToolStripMenuItem24
        '
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        '
        'SupportbookkeeperappnetToolStripMenuItem
        '
        Me.SupportbookkeeperappnetToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.SupportbookkeeperappnetToolStripMenuItem, "SupportbookkeeperappnetToolStripMenuItem")
        Me.SupportbookkeeperappnetToolStripMenuItem.Name = "SupportbookkeeperappnetToolStripMenuItem"
        '
        'ToolStripMenuItemPartnerDetails
        '
        Me.ToolStripMenuItemPartnerDetails.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemPartnerCompanyName, Me.ToolStripMenuItemPartnerName, Me.ToolStripMenuItemPartnerContactNumber, Me.ToolStripMenuItemPartnerWhatsAppNumber, Me.ToolStripMenuItemPartnerEmailId})
        resources.ApplyResources(Me.ToolStripMenuItemPartnerDetails, "ToolStripMenuItemPartnerDetails")
        Me.ToolStripMenuItemPartnerDetails.Name = "ToolStripMenuItemPartnerDetails"
        '
        'ToolStripMenuItemPartnerCompanyName
        '
        Me.ToolStripMenuItemPartnerCompanyName.Name = "ToolStripMenuItemPartnerCompanyName"
        resources.ApplyResources(Me.ToolStripMenuItemPartnerCompanyName, "ToolStripMenuItemPartnerCompanyName")
        '
        'ToolStripMenuItemPartnerName
        '
        Me.ToolStripMenuItemPartnerName.Name = "ToolStripMenuItemPartnerName"
        resources.ApplyResources(Me.ToolStripMenuItemPartnerName, "ToolStripMenuItemPartnerName")
        '
        'ToolStripMenuItemPartnerContactNumber
        '
        Me.ToolStripMenuItemPartnerContactNumber.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripMenuItemPartnerContactNumber, "ToolStripMenuItemPartnerContactNumber")
        Me.ToolStripMenuItemPartnerContactNumber.Name = "ToolStripMenuItemPartnerContactNumber"
        '
        'ToolStripMenuItemPartnerWhatsAppNumber
        '
        resources.ApplyResources(Me.ToolStripMenuItemPartnerWhatsAppNumber, "ToolStripMenuItemPartnerWhatsAppNumber")
        Me.ToolStripMenuItemPartnerWhatsAppNumber.Name = "ToolStripMenuItemPartnerWhatsAppNumber"
        '
        'ToolStripMenuItemPartnerEmailId
        '
        Me.ToolStripMenuItemPartnerEmailId.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripMenuItemPartnerEmailId, "ToolStripMenuItemPartnerEmailId")
        Me.ToolStripMenuItemPartnerEmailId.Name = "ToolStripMenuItemPartnerEmailId"
        '
        'RemoteAssistantToolStripMenuItem
        '
        resources.ApplyResources(Me.RemoteAssistantToolStripMenuItem, "RemoteAssistantToolStripMenuItem")
        Me.RemoteAssistantToolStripMenuItem.Name = "RemoteAssistantToolStripMenuItem"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
        '
        'BuySubscriptionToolStripMenuItem
        '
        resources.ApplyResources(Me.BuySubscriptionToolStripMenuItem, "BuySubscriptionToolStripMenuItem")
        Me.BuySubscriptionToolStripMenuItem.Name = "BuySubscriptionToolStripMenuItem"
        '
        'SdfToolStripMenuItem
        '
        Me.SdfToolStripMenuItem.Name = "SdfToolStripMenuItem"
        resources.ApplyResources(Me.SdfToolStripMenuItem, "SdfToolStripMenuItem")
        '
        'dgUnitOfMeasure
        '
        Me.dgUnitOfMeasure.AllowUserToAddRows = False
        Me.dgUnitOfMeasure.AllowUserToDeleteRows = False
        DataGridViewCellStyle70.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle70.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.Color.Black
        Me.dgUnitOfMeasure.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle70
        resources.ApplyResources(Me.dgUnitOfMeasure, "dgUnitOfMeasure")
        Me.dgUnitOfMeasure.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgUnitOfMeasure.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgUnitOfMeasure.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgUnitOfMeasure.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgUnitOfMeasure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUnitOfMeasure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.symbol})
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle71.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle71.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle71.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUnitOfMeasure.DefaultCellStyle = DataGridViewCellStyle71
        Me.dgUnitOfMeasure.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgUnitOfMeasure.MultiSelect = False
        Me.dgUnitOfMeasure.Name = "dgUnitOfMeasure"
        Me.dgUnitOfMeasure.ReadOnly = True
        Me.dgUnitOfMeasure.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgUnitOfMeasure.RowHeadersVisible = False
        DataGridViewCellStyle72.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle72.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle72.ForeColor = System.Drawing.Color.Black
        Me.dgUnitOfMeasure.RowsDefaultCellStyle = DataGridViewCellStyle72
        Me.dgUnitOfMeasure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'symbol
        '
        Me.symbol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.symbol, "symbol")
        Me.symbol.Name = "symbol"
        Me.symbol.ReadOnly = True
        '
        'panelUnitOfMeasure
        '
        Me.panelUnitOfMeasure.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelUnitOfMeasure.Controls.Add(Me.ToolStrip3)
        Me.panelUnitOfMeasure.Controls.Add(Me.Label3)
        Me.panelUnitOfMeasure.Controls.Add(Me.lblSearchUnitOfMeasure)
        Me.panelUnitOfMeasure.Controls.Add(Me.txtSearchUnitOfMeasure)
        Me.panelUnitOfMeasure.Controls.Add(Me.cmdRefreshUnitOfMeasure)
        Me.panelUnitOfMeasure.Controls.Add(Me.lblUnitOfMeasureHeading)
        Me.panelUnitOfMeasure.Controls.Add(Me.dgUnitOfMeasure)
        resources.ApplyResources(Me.panelUnitOfMeasure, "panelUnitOfMeasure")
        Me.panelUnitOfMeasure.Name = "panelUnitOfMeasure"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripButton2, Me.ToolStripSeparator7})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ToolStripButton2
        '
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Name = "Label3"
        '
        'lblSearchUnitOfMeasure
        '
        resources.ApplyResources(Me.lblSearchUnitOfMeasure, "lblSearchUnitOfMeasure")
        Me.lblSearchUnitOfMeasure.ForeColor = System.Drawing.Color.Black
        Me.lblSearchUnitOfMeasure.Name = "lblSearchUnitOfMeasure"
        '
        'txtSearchUnitOfMeasure
        '
        Me.txtSearchUnitOfMeasure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchUnitOfMeasure, "txtSearchUnitOfMeasure")
        Me.txtSearchUnitOfMeasure.Name = "txtSearchUnitOfMeasure"
        '
        'cmdRefreshUnitOfMeasure
        '
        resources.ApplyResources(Me.cmdRefreshUnitOfMeasure, "cmdRefreshUnitOfMeasure")
        Me.cmdRefreshUnitOfMeasure.Name = "cmdRefreshUnitOfMeasure"
        Me.cmdRefreshUnitOfMeasure.TabStop = False
        '
        'lblUnitOfMeasureHeading
        '
        resources.ApplyResources(Me.lblUnitOfMeasureHeading, "lblUnitOfMeasureHeading")
        Me.lblUnitOfMeasureHeading.ForeColor = System.Drawing.Color.Black
        Me.lblUnitOfMeasureHeading.Name = "lblUnitOfMeasureHeading"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "company.db_BookKeeper_Backup"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "company.db_BookKeeper_Backup"
        '
        'dgInventoryItems
        '
        Me.dgInventoryItems.AllowUserToAddRows = False
        Me.dgInventoryItems.AllowUserToDeleteRows = False
        DataGridViewCellStyle73.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle73.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle73.ForeColor = System.Drawing.Color.Black
        Me.dgInventoryItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle73
        resources.ApplyResources(Me.dgInventoryItems, "dgInventoryItems")
        Me.dgInventoryItems.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgInventoryItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgInventoryItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgInventoryItems.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInventoryItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgInventoryItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.units_left, Me.ItemDesc, Me.active_inactive, Me.sku, Me.barcode})
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle74.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle74.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle74.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle74.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle74.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInventoryItems.DefaultCellStyle = DataGridViewCellStyle74
        Me.dgInventoryItems.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgInventoryItems.MultiSelect = False
        Me.dgInventoryItems.Name = "dgInventoryItems"
        Me.dgInventoryItems.ReadOnly = True
        Me.dgInventoryItems.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInventoryItems.RowHeadersVisible = False
        DataGridViewCellStyle75.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle75.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle75.ForeColor = System.Drawing.Color.Black
        Me.dgInventoryItems.RowsDefaultCellStyle = DataGridViewCellStyle75
        Me.dgInventoryItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'units_left
        '
        Me.units_left.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.units_left.DefaultCellStyle = DataGridViewCellStyle76
        Me.units_left.FillWeight = 50.0!
        resources.ApplyResources(Me.units_left, "units_left")
        Me.units_left.Name = "units_left"
        Me.units_left.ReadOnly = True
        '
        'ItemDesc
        '
        Me.ItemDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ItemDesc, "ItemDesc")
        Me.ItemDesc.Name = "ItemDesc"
        Me.ItemDesc.ReadOnly = True
        '
        'active_inactive
        '
        Me.active_inactive.FillWeight = 55.0!
        resources.ApplyResources(Me.active_inactive, "active_inactive")
        Me.active_inactive.Name = "active_inactive"
        Me.active_inactive.ReadOnly = True
        Me.active_inactive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'sku
        '
        resources.ApplyResources(Me.sku, "sku")
        Me.sku.Name = "sku"
        Me.sku.ReadOnly = True
        '
        'barcode
        '
        resources.ApplyResources(Me.barcode, "barcode")
        Me.barcode.Name = "barcode"
        Me.barcode.ReadOnly = True
        '
        'panelInventoryItems
        '
        Me.panelInventoryItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelInventoryItems.Controls.Add(Me.Label6)
        Me.panelInventoryItems.Controls.Add(Me.ToolStrip2)
        Me.panelInventoryItems.Controls.Add(Me.lblSearchInventoryItem)
        Me.panelInventoryItems.Controls.Add(Me.txtSearchInventoryItem)
        Me.panelInventoryItems.Controls.Add(Me.lblInventoryItems)
        Me.panelInventoryItems.Controls.Add(Me.dgInventoryItems)
        resources.ApplyResources(Me.panelInventoryItems, "panelInventoryItems")
        Me.panelInventoryItems.Name = "panelInventoryItems"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Name = "Label6"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.cmbShowActiveInactiveItems, Me.cmdRefreshInventoryItems})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButton3
        '
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'cmbShowActiveInactiveItems
        '
        Me.cmbShowActiveInactiveItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowActiveInactiveItems.Items.AddRange(New Object() {resources.GetString("cmbShowActiveInactiveItems.Items"), resources.GetString("cmbShowActiveInactiveItems.Items1"), resources.GetString("cmbShowActiveInactiveItems.Items2")})
        Me.cmbShowActiveInactiveItems.Name = "cmbShowActiveInactiveItems"
        resources.ApplyResources(Me.cmbShowActiveInactiveItems, "cmbShowActiveInactiveItems")
        '
        'cmdRefreshInventoryItems
        '
        resources.ApplyResources(Me.cmdRefreshInventoryItems, "cmdRefreshInventoryItems")
        Me.cmdRefreshInventoryItems.Name = "cmdRefreshInventoryItems"
        '
        'lblSearchInventoryItem
        '
        resources.ApplyResources(Me.lblSearchInventoryItem, "lblSearchInventoryItem")
        Me.lblSearchInventoryItem.ForeColor = System.Drawing.Color.Black
        Me.lblSearchInventoryItem.Name = "lblSearchInventoryItem"
        '
        'txtSearchInventoryItem
        '
        Me.txtSearchInventoryItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchInventoryItem, "txtSearchInventoryItem")
        Me.txtSearchInventoryItem.Name = "txtSearchInventoryItem"
        '
        'lblInventoryItems
        '
        resources.ApplyResources(Me.lblInventoryItems, "lblInventoryItems")
        Me.lblInventoryItems.ForeColor = System.Drawing.Color.Black
        Me.lblInventoryItems.Name = "lblInventoryItems"
        '
        'panelReports
        '
        Me.panelReports.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelReports.Controls.Add(Me.FlowLayoutPanel1)
        Me.panelReports.Controls.Add(Me.cmbReports)
        Me.panelReports.Controls.Add(Me.Label15)
        Me.panelReports.Controls.Add(Me.Label5)
        Me.panelReports.Controls.Add(Me.ToolStrip5)
        Me.panelReports.Controls.Add(Me.cmdDisplayReport)
        Me.panelReports.Controls.Add(Me.lblReport)
        resources.ApplyResources(Me.panelReports, "panelReports")
        Me.panelReports.Name = "panelReports"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.panelGSTRReports)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelGroup1)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelGroup2)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelGroup3)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'panelGSTRReports
        '
        Me.panelGSTRReports.Controls.Add(Me.cmdGSTReportsGSTR9)
        Me.panelGSTRReports.Controls.Add(Me.cmdJSONGSTR1)
        Me.panelGSTRReports.Controls.Add(Me.cmdEReturnGSTR1)
        Me.panelGSTRReports.Controls.Add(Me.cmdJSONGSTR3B)
        Me.panelGSTRReports.Controls.Add(Me.cmdGSTReportsGSTR4)
        Me.panelGSTRReports.Controls.Add(Me.cmdEReturnGSTR2)
        Me.panelGSTRReports.Controls.Add(Me.LinkLabel3)
        Me.panelGSTRReports.Controls.Add(Me.cmdGSTReportsGSTR3B)
        Me.panelGSTRReports.Controls.Add(Me.cmdGSTReportsGSTR2)
        Me.panelGSTRReports.Controls.Add(Me.cmdGSTReportsGSTR1)
        resources.ApplyResources(Me.panelGSTRReports, "panelGSTRReports")
        Me.panelGSTRReports.Name = "panelGSTRReports"
        Me.panelGSTRReports.TabStop = False
        '
        'cmdGSTReportsGSTR9
        '
        resources.ApplyResources(Me.cmdGSTReportsGSTR9, "cmdGSTReportsGSTR9")
        Me.cmdGSTReportsGSTR9.ForeColor = System.Drawing.Color.Black
        Me.cmdGSTReportsGSTR9.Name = "cmdGSTReportsGSTR9"
        Me.cmdGSTReportsGSTR9.UseVisualStyleBackColor = True
        '
        'cmdJSONGSTR1
        '
        resources.ApplyResources(Me.cmdJSONGSTR1, "cmdJSONGSTR1")
        Me.cmdJSONGSTR1.ForeColor = System.Drawing.Color.Black
        Me.cmdJSONGSTR1.Name = "cmdJSONGSTR1"
        Me.cmdJSONGSTR1.UseVisualStyleBackColor = True
        '
        'cmdEReturnGSTR1
        '
        resources.ApplyResources(Me.cmdEReturnGSTR1, "cmdEReturnGSTR1")
        Me.cmdEReturnGSTR1.ForeColor = System.Drawing.Color.Black
        Me.cmdEReturnGSTR1.Name = "cmdEReturnGSTR1"
        Me.cmdEReturnGSTR1.UseVisualStyleBackColor = True
        '
        'cmdJSONGSTR3B
        '
        resources.ApplyResources(Me.cmdJSONGSTR3B, "cmdJSONGSTR3B")
        Me.cmdJSONGSTR3B.ForeColor = System.Drawing.Color.Black
        Me.cmdJSONGSTR3B.Name = "cmdJSONGSTR3B"
        Me.cmdJSONGSTR3B.UseVisualStyleBackColor = True
        '
        'cmdGSTReportsGSTR4
        '
        resources.ApplyResources(Me.cmdGSTReportsGSTR4, "cmdGSTReportsGSTR4")
        Me.cmdGSTReportsGSTR4.ForeColor = System.Drawing.Color.Black
        Me.cmdGSTReportsGSTR4.Name = "cmdGSTReportsGSTR4"
        Me.cmdGSTReportsGSTR4.UseVisualStyleBackColor = True
        '
        'cmdEReturnGSTR2
        '
        resources.ApplyResources(Me.cmdEReturnGSTR2, "cmdEReturnGSTR2")
        Me.cmdEReturnGSTR2.ForeColor = System.Drawing.Color.Black
        Me.cmdEReturnGSTR2.Name = "cmdEReturnGSTR2"
        Me.cmdEReturnGSTR2.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        resources.ApplyResources(Me.LinkLabel3, "LinkLabel3")
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabStop = True
        '
        'cmdGSTReportsGSTR3B
        '
        resources.ApplyResources(Me.cmdGSTReportsGSTR3B, "cmdGSTReportsGSTR3B")
        Me.cmdGSTReportsGSTR3B.ForeColor = System.Drawing.Color.Black
        Me.cmdGSTReportsGSTR3B.Name = "cmdGSTReportsGSTR3B"
        Me.cmdGSTReportsGSTR3B.UseVisualStyleBackColor = True
        '
        'cmdGSTReportsGSTR2
        '
        resources.ApplyResources(Me.cmdGSTReportsGSTR2, "cmdGSTReportsGSTR2")
        Me.cmdGSTReportsGSTR2.ForeColor = System.Drawing.Color.Black
        Me.cmdGSTReportsGSTR2.Name = "cmdGSTReportsGSTR2"
        Me.cmdGSTReportsGSTR2.UseVisualStyleBackColor = True
        '
        'cmdGSTReportsGSTR1
        '
        resources.ApplyResources(Me.cmdGSTReportsGSTR1, "cmdGSTReportsGSTR1")
        Me.cmdGSTReportsGSTR1.ForeColor = System.Drawing.Color.Black
        Me.cmdGSTReportsGSTR1.Name = "cmdGSTReportsGSTR1"
        Me.cmdGSTReportsGSTR1.UseVisualStyleBackColor = True
        '
        'panelGroup1
        '
        Me.panelGroup1.Controls.Add(Me.cmdReportsAgedReceivable)
        Me.panelGroup1.Controls.Add(Me.cmdReportsAgedPayable)
        Me.panelGroup1.Controls.Add(Me.cmdReportsCustomerSupplierList)
        Me.panelGroup1.Controls.Add(Me.cmdReportsOutstandingReceivable)
        Me.panelGroup1.Controls.Add(Me.cmdReportsOutstandingPayable)
        Me.panelGroup1.Controls.Add(Me.cmdReportsLedger)
        resources.ApplyResources(Me.panelGroup1, "panelGroup1")
        Me.panelGroup1.Name = "panelGroup1"
        Me.panelGroup1.TabStop = False
        '
        'cmdReportsAgedReceivable
        '
        resources.ApplyResources(Me.cmdReportsAgedReceivable, "cmdReportsAgedReceivable")
        Me.cmdReportsAgedReceivable.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsAgedReceivable.Name = "cmdReportsAgedReceivable"
        Me.cmdReportsAgedReceivable.UseVisualStyleBackColor = True
        '
        'cmdReportsAgedPayable
        '
        resources.ApplyResources(Me.cmdReportsAgedPayable, "cmdReportsAgedPayable")
        Me.cmdReportsAgedPayable.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsAgedPayable.Name = "cmdReportsAgedPayable"
        Me.cmdReportsAgedPayable.UseVisualStyleBackColor = True
        '
        'cmdReportsCustomerSupplierList
        '
        resources.ApplyResources(Me.cmdReportsCustomerSupplierList, "cmdReportsCustomerSupplierList")
        Me.cmdReportsCustomerSupplierList.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsCustomerSupplierList.Name = "cmdReportsCustomerSupplierList"
        Me.cmdReportsCustomerSupplierList.UseVisualStyleBackColor = True
        '
        'cmdReportsOutstandingReceivable
        '
        resources.ApplyResources(Me.cmdReportsOutstandingReceivable, "cmdReportsOutstandingReceivable")
        Me.cmdReportsOutstandingReceivable.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsOutstandingReceivable.Name = "cmdReportsOutstandingReceivable"
        Me.cmdReportsOutstandingReceivable.UseVisualStyleBackColor = True
        '
        'cmdReportsOutstandingPayable
        '
        resources.ApplyResources(Me.cmdReportsOutstandingPayable, "cmdReportsOutstandingPayable")
        Me.cmdReportsOutstandingPayable.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsOutstandingPayable.Name = "cmdReportsOutstandingPayable"
        Me.cmdReportsOutstandingPayable.UseVisualStyleBackColor = True
        '
        'cmdReportsLedger
        '
        resources.ApplyResources(Me.cmdReportsLedger, "cmdReportsLedger")
        Me.cmdReportsLedger.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsLedger.Name = "cmdReportsLedger"
        Me.cmdReportsLedger.UseVisualStyleBackColor = True
        '
        'panelGroup2
        '
        Me.panelGroup2.Controls.Add(Me.cmdReportsInvSummary)
        Me.panelGroup2.Controls.Add(Me.cmdReportsServiceDetails)
        Me.panelGroup2.Controls.Add(Me.cmdReportsInvItemDetails)
        resources.ApplyResources(Me.panelGroup2, "panelGroup2")
        Me.panelGroup2.Name = "panelGroup2"
        Me.panelGroup2.TabStop = False
        '
        'cmdReportsInvSummary
        '
        resources.ApplyResources(Me.cmdReportsInvSummary, "cmdReportsInvSummary")
        Me.cmdReportsInvSummary.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsInvSummary.Name = "cmdReportsInvSummary"
        Me.cmdReportsInvSummary.UseVisualStyleBackColor = True
        '
        'cmdReportsServiceDetails
        '
        resources.ApplyResources(Me.cmdReportsServiceDetails, "cmdReportsServiceDetails")
        Me.cmdReportsServiceDetails.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsServiceDetails.Name = "cmdReportsServiceDetails"
        Me.cmdReportsServiceDetails.UseVisualStyleBackColor = True
        '
        'cmdReportsInvItemDetails
        '
        resources.ApplyResources(Me.cmdReportsInvItemDetails, "cmdReportsInvItemDetails")
        Me.cmdReportsInvItemDetails.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsInvItemDetails.Name = "cmdReportsInvItemDetails"
        Me.cmdReportsInvItemDetails.UseVisualStyleBackColor = True
        '
        'panelGroup3
        '
        Me.panelGroup3.Controls.Add(Me.cmdReportsCashFlow)
        Me.panelGroup3.Controls.Add(Me.cmdReportsTopSupplier)
        Me.panelGroup3.Controls.Add(Me.cmdReportsBestCustomer)
        Me.panelGroup3.Controls.Add(Me.cmdReportsSalesRegister)
        Me.panelGroup3.Controls.Add(Me.cmdReportsPurchaseRegister)
        Me.panelGroup3.Controls.Add(Me.cmdReportsPostDatedVouchers)
        Me.panelGroup3.Controls.Add(Me.cmdReportsMonthlyBreakdown)
        Me.panelGroup3.Controls.Add(Me.cmdReportsDayBook)
        resources.ApplyResources(Me.panelGroup3, "panelGroup3")
        Me.panelGroup3.Name = "panelGroup3"
        Me.panelGroup3.TabStop = False
        '
        'cmdReportsCashFlow
        '
        resources.ApplyResources(Me.cmdReportsCashFlow, "cmdReportsCashFlow")
        Me.cmdReportsCashFlow.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
