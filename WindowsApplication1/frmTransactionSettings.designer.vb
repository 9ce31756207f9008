Partial Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransactionSettings))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkIncreaseQuantityWhileAddingSameItem = New System.Windows.Forms.CheckBox()
        Me.chkDisplayConfirmationMsgBeforeDeletingItem = New System.Windows.Forms.CheckBox()
        Me.chkDisplayColOfDiscountAmount = New System.Windows.Forms.CheckBox()
        Me.chkDisplayColOfRateInc = New System.Windows.Forms.CheckBox()
        Me.chkPrintInvoiceAfterVoucherEntry = New System.Windows.Forms.CheckBox()
        Me.chkViewInvoiceAfterVoucherEntry = New System.Windows.Forms.CheckBox()
        Me.chkDisplayFilterOptionInDeliveryNote = New System.Windows.Forms.CheckBox()
        Me.chkDisplayNegativeUnitWarning = New System.Windows.Forms.CheckBox()
        Me.chkEnableAutoRoundoff = New System.Windows.Forms.CheckBox()
        Me.chkEnableNepaliDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.calCustomDateForVouchers = New System.Windows.Forms.DateTimePicker()
        Me.optUseCustomDate = New System.Windows.Forms.RadioButton()
        Me.optUseLastVoucherDate = New System.Windows.Forms.RadioButton()
        Me.optUseCurrentDateAsDefaultVoucherDate = New System.Windows.Forms.RadioButton()
        Me.chkDisplayWarningForDuplicateInvoiceNumber = New System.Windows.Forms.CheckBox()
        Me.chkEnablePOS = New System.Windows.Forms.CheckBox()
        Me.lblDefaultAccountForCreatingInvoice = New System.Windows.Forms.Label()
        Me.cmbDefaultAccountForInvoice = New System.Windows.Forms.ComboBox()
        Me.cmbDefaultWarehouseForCreatingInvoice = New System.Windows.Forms.ComboBox()
        Me.lblDefaultWarehouseForCreatingInvoice = New System.Windows.Forms.Label()
        Me.chkFocusOnItems = New System.Windows.Forms.CheckBox()
        Me.chkDisplayPOSCashTender = New System.Windows.Forms.CheckBox()
        Me.chkMfgJournalRatePrefrence = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEnableQuickReceipt = New System.Windows.Forms.CheckBox()
        Me.chkUseBatchASBarcode = New System.Windows.Forms.CheckBox()
        Me.cmbDefaultSalesAccount = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.chkFetchPurchaseRateWhileConvertingPurchaseToSale = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdoUseLastVoucherDetails = New System.Windows.Forms.RadioButton()
        Me.rdoUseAccountDetails = New System.Windows.Forms.RadioButton()
        Me.chkAllowModificationOfRate = New System.Windows.Forms.CheckBox()
        Me.chkDisplayZeroRateZeroQtyWarning = New System.Windows.Forms.CheckBox()
        Me.chkDeleteTransactionPassword = New System.Windows.Forms.CheckBox()
        Me.txtDeleteTransationPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkEnableMultiplePricing = New System.Windows.Forms.CheckBox()
        Me.pnlMultiplePricing = New System.Windows.Forms.Panel()
        Me.chkEnableRateType1 = New System.Windows.Forms.CheckBox()
        Me.chkEnableRateType2 = New System.Windows.Forms.CheckBox()
        Me.txtRateType4 = New System.Windows.Forms.TextBox()
        Me.txtRateType1 = New System.Windows.Forms.TextBox()
        Me.chkEnableRateType4 = New System.Windows.Forms.CheckBox()
        Me.chkEnableRateType3 = New System.Windows.Forms.CheckBox()
        Me.txtRateType2 = New System.Windows.Forms.TextBox()
        Me.txtRateType3 = New System.Windows.Forms.TextBox()
        Me.optPartyWiseItemRateDiscount = New System.Windows.Forms.RadioButton()
        Me.optItemDefaultRateDiscount = New System.Windows.Forms.RadioButton()
        Me.grpWarning = New System.Windows.Forms.GroupBox()
        Me.chkDisplayWarningForSalesPriceLessThanPurchasePrice = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.posSettings = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSalesPerson = New System.Windows.Forms.Label()
        Me.lstSalesPersonNames = New System.Windows.Forms.CheckedListBox()
        Me.lblMfgTemplate = New System.Windows.Forms.Label()
        Me.lstMfgTemplate = New System.Windows.Forms.CheckedListBox()
        Me.tabPageVoucherSeries = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlEnableSingleSeriesInvoice = New System.Windows.Forms.Panel()
        Me.chkEnableSingleSeriesInvoicing = New System.Windows.Forms.CheckBox()
        Me.pnlSingleSeriesHeading = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlSalesSeries = New System.Windows.Forms.Panel()
        Me.btnSaveSales = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblNextSalesSequence = New System.Windows.Forms.Label()
        Me.txtSalesPrefix = New System.Windows.Forms.TextBox()
        Me.txtSalesNumber = New System.Windows.Forms.TextBox()
        Me.pnlPurchaseSeries = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNextPurchaseSequence = New System.Windows.Forms.Label()
        Me.txtPurchasePrefix = New System.Windows.Forms.TextBox()
        Me.txtPurchaseNumber = New System.Windows.Forms.TextBox()
        Me.btnSavePurchase = New System.Windows.Forms.Button()
        Me.pnlSaleReturnSeries = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNextSaleReturnSequence = New System.Windows.Forms.Label()
        Me.txtSaleReturnPrefix = New System.Windows.Forms.TextBox()
        Me.txtSaleReturnNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveSaleReturn = New System.Windows.Forms.Button()
        Me.pnlPurchaseReturnSeries = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblNextPurchaseReturnSequence = New System.Windows.Forms.Label()
        Me.txtPurchaseReturnPrefix = New System.Windows.Forms.TextBox()
        Me.txtPurchaseReturnNumber = New System.Windows.Forms.TextBox()
        Me.btnSavePurchaseReturn = New System.Windows.Forms.Button()
        Me.pnlJournalSeries = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblNextJournalSequence = New System.Windows.Forms.Label()
        Me.txtJournalPrefix = New System.Windows.Forms.TextBox()
        Me.txtJournalNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveJournal = New System.Windows.Forms.Button()
        Me.pnlContraSeries = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNextContraSequence = New System.Windows.Forms.Label()
        Me.txtContraPrefix = New System.Windows.Forms.TextBox()
        Me.txtContraNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveContra = New System.Windows.Forms.Button()
        Me.pnlPaymentSeries = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblNextPaymentSequence = New System.Windows.Forms.Label()
        Me.txtPaymentPrefix = New System.Windows.Forms.TextBox()
        Me.txtPaymentNumber = New System.Windows.Forms.TextBox()
        Me.btnSavePayment = New System.Windows.Forms.Button()
        Me.pnlReceiptSeries = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblNextReceiptSequence = New System.Windows.Forms.Label()
        Me.txtReceiptPrefix = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveReceipt = New System.Windows.Forms.Button()
        Me.pnlManufacturingJournalSeries = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblNextManufacturingJournalSequence = New System.Windows.Forms.Label()
        Me.txtManufacturingJournalPrefix = New System.Windows.Forms.TextBox()
        Me.txtManufacturingJournalNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveManufacturingJournal = New System.Windows.Forms.Button()
        Me.pnlDeliveryChallanSeries = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblNextDeliveryChallanSequence = New System.Windows.Forms.Label()
        Me.txtDeliveryChallanPrefix = New System.Windows.Forms.TextBox()
        Me.btnSaveDeliveryChallan = New System.Windows.Forms.Button()
        Me.txtDeliveryChallanNumber = New System.Windows.Forms.TextBox()
        Me.pnlStockJournalSeries = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblNextStockJournalSequence = New System.Windows.Forms.Label()
        Me.btnSaveStockJournal = New System.Windows.Forms.Button()
        Me.txtStockJournalPrefix = New System.Windows.Forms.TextBox()
        Me.txtStockJournalNumber = New System.Windows.Forms.TextBox()
        Me.pnlStockAdjustmentSeries = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnSaveStockAdjustment = New System.Windows.Forms.Button()
        Me.lblNextStockAdjustmentSequence = New System.Windows.Forms.Label()
        Me.txtStockAdjustmentPrefix = New System.Windows.Forms.TextBox()
        Me.txtStockAdjustmentNumber = New System.Windows.Forms.TextBox()
        Me.pnlEstimateSeries = New System.Windows.Forms.Panel()
        Me.btnSaveEstimate = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblNextEstimateSequence = New System.Windows.Forms.Label()
        Me.txtEstimatePrefix = New System.Windows.Forms.TextBox()
        Me.txtEstimateNumber = New System.Windows.Forms.TextBox()
        Me.pnlPurchaseOrderSeries = New System.Windows.Forms.Panel()
        Me.btnSavePurchaseOrder = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lblNextPurchaseOrderSequence = New System.Windows.Forms.Label()
        Me.txtPurchaseOrderPrefix = New System.Windows.Forms.TextBox()
        Me.txtPurchaseOrderNumber = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlMultiplePricing.SuspendLayout()
        Me.grpWarning.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.posSettings.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.tabPageVoucherSeries.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlEnableSingleSeriesInvoice.SuspendLayout()
        Me.pnlSingleSeriesHeading.SuspendLayout()
        Me.pnlSalesSeries.SuspendLayout()
        Me.pnlPurchaseSeries.SuspendLayout()
        Me.pnlSaleReturnSeries.SuspendLayout()
        Me.pnlPurchaseReturnSeries.SuspendLayout()
        Me.pnlJournalSeries.SuspendLayout()
        Me.pnlContraSeries.SuspendLayout()
        Me.pnlPaymentSeries.SuspendLayout()
        Me.pnlReceiptSeries.SuspendLayout()
        Me.pnlManufacturingJournalSeries.SuspendLayout()
        Me.pnlDeliveryChallanSeries.SuspendLayout()
        Me.pnlStockJournalSeries.SuspendLayout()
        Me.pnlStockAdjustmentSeries.SuspendLayout()
        Me.pnlEstimateSeries.SuspendLayout()
        Me.pnlPurchaseOrderSeries.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSaveCreateVoucher
        '
        resources.ApplyResources(Me.cmdSaveCreateVoucher, "cmdSaveCreateVoucher")
        Me.cmdSaveCreateVoucher.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCreateVoucher.FlatAppearance.BorderSize = 0
        Me.cmdSaveCreateVoucher.Name = "cmdSaveCreateVoucher"
        Me.cmdSaveCreateVoucher.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'SaveToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'chkIncreaseQuantityWhileAddingSameItem
        '
        resources.ApplyResources(Me.chkIncreaseQuantityWhileAddingSameItem, "chkIncreaseQuantityWhileAddingSameItem")
        Me.chkIncreaseQuantityWhileAddingSameItem.Name = "chkIncreaseQuantityWhileAddingSameItem"
        Me.chkIncreaseQuantityWhileAddingSameItem.UseVisualStyleBackColor = True
        '
        'chkDisplayConfirmationMsgBeforeDeletingItem
        '
        resources.ApplyResources(Me.chkDisplayConfirmationMsgBeforeDeletingItem, "chkDisplayConfirmationMsgBeforeDeletingItem")
        Me.chkDisplayConfirmationMsgBeforeDeletingItem.Name = "chkDisplayConfirmationMsgBeforeDeletingItem"
        Me.chkDisplayConfirmationMsgBeforeDeletingItem.UseVisualStyleBackColor = True
        '
        'chkDisplayColOfDiscountAmount
        '
        resources.ApplyResources(Me.chkDisplayColOfDiscountAmount, "chkDisplayColOfDiscountAmount")
        Me.chkDisplayColOfDiscountAmount.Name = "chkDisplayColOfDiscountAmount"
        Me.chkDisplayColOfDiscountAmount.UseVisualStyleBackColor = True
        '
        'chkDisplayColOfRateInc
        '
        resources.ApplyResources(Me.chkDisplayColOfRateInc, "chkDisplayColOfRateInc")
        Me.chkDisplayColOfRateInc.Name = "chkDisplayColOfRateInc"
        Me.chkDisplayColOfRateInc.UseVisualStyleBackColor = True
        '
        'chkPrintInvoiceAfterVoucherEntry
        '
        resources.ApplyResources(Me.chkPrintInvoiceAfterVoucherEntry, "chkPrintInvoiceAfterVoucherEntry")
        Me.chkPrintInvoiceAfterVoucherEntry.Name = "chkPrintInvoiceAfterVoucherEntry"
        Me.chkPrintInvoiceAfterVoucherEntry.UseVisualStyleBackColor = True
        '
        'chkViewInvoiceAfterVoucherEntry
        '
        resources.ApplyResources(Me.chkViewInvoiceAfterVoucherEntry, "chkViewInvoiceAfterVoucherEntry")
        Me.chkViewInvoiceAfterVoucherEntry.Name = "chkViewInvoiceAfterVoucherEntry"
        Me.chkViewInvoiceAfterVoucherEntry.UseVisualStyleBackColor = True
        '
        'chkDisplayFilterOptionInDeliveryNote
        '
        resources.ApplyResources(Me.chkDisplayFilterOptionInDeliveryNote, "chkDisplayFilterOptionInDeliveryNote")
        Me.chkDisplayFilterOptionInDeliveryNote.Name = "chkDisplayFilterOptionInDeliveryNote"
        Me.chkDisplayFilterOptionInDeliveryNote.UseVisualStyleBackColor = True
        '
        'chkDisplayNegativeUnitWarning
        '
        resources.ApplyResources(Me.chkDisplayNegativeUnitWarning, "chkDisplayNegativeUnitWarning")
        Me.chkDisplayNegativeUnitWarning.Name = "chkDisplayNegativeUnitWarning"
        Me.chkDisplayNegativeUnitWarning.UseVisualStyleBackColor = True
        '
        'chkEnableAutoRoundoff
        '
        resources.ApplyResources(Me.chkEnableAutoRoundoff, "chkEnableAutoRoundoff")
        Me.chkEnableAutoRoundoff.Name = "chkEnableAutoRoundoff"
        Me.chkEnableAutoRoundoff.UseVisualStyleBackColor = True
        '
        'chkEnableNepaliDate
        '
        resources.ApplyResources(Me.chkEnableNepaliDate, "chkEnableNepaliDate")
        Me.chkEnableNepaliDate.Name = "chkEnableNepaliDate"
        Me.chkEnableNepaliDate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.calCustomDateForVouchers)
        Me.GroupBox1.Controls.Add(Me.optUseCustomDate)
        Me.GroupBox1.Controls.Add(Me.optUseLastVoucherDate)
        Me.GroupBox1.Controls.Add(Me.optUseCurrentDateAsDefaultVoucherDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'calCustomDateForVouchers
        '
        resources.ApplyResources(Me.calCustomDateForVouchers, "calCustomDateForVouchers")
        Me.calCustomDateForVouchers.Name = "calCustomDateForVouchers"
        '
        'optUseCustomDate
        '
        resources.ApplyResources(Me.optUseCustomDate, "optUseCustomDate")
        Me.optUseCustomDate.Name = "optUseCustomDate"
        Me.optUseCustomDate.TabStop = True
        Me.optUseCustomDate.UseVisualStyleBackColor = True
        '
        'optUseLastVoucherDate
        '
        resources.ApplyResources(Me.optUseLastVoucherDate, "optUseLastVoucherDate")
        Me.optUseLastVoucherDate.Name = "optUseLastVoucherDate"
        Me.optUseLastVoucherDate.TabStop = True
        Me.optUseLastVoucherDate.UseVisualStyleBackColor = True
        '
        'optUseCurrentDateAsDefaultVoucherDate
        '
        resources.ApplyResources(Me.optUseCurrentDateAsDefaultVoucherDate, "optUseCurrentDateAsDefaultVoucherDate")
        Me.optUseCurrentDateAsDefaultVoucherDate.Name = "optUseCurrentDateAsDefaultVoucherDate"
        Me.optUseCurrentDateAsDefaultVoucherDate.TabStop = True
        Me.optUseCurrentDateAsDefaultVoucherDate.UseVisualStyleBackColor = True
        '
        'chkDisplayWarningForDuplicateInvoiceNumber
        '
        resources.ApplyResources(Me.chkDisplayWarningForDuplicateInvoiceNumber, "chkDisplayWarningForDuplicateInvoiceNumber")
        Me.chkDisplayWarningForDuplicateInvoiceNumber.Name = "chkDisplayWarningForDuplicateInvoiceNumber"
        Me.chkDisplayWarningForDuplicateInvoiceNumber.UseVisualStyleBackColor = True
        '
        'chkEnablePOS
        '
        resources.ApplyResources(Me.chkEnablePOS, "chkEnablePOS")
        Me.chkEnablePOS.Name = "chkEnablePOS"
        Me.chkEnablePOS.UseVisualStyleBackColor = True
        '
        'lblDefaultAccountForCreatingInvoice
        '
        resources.ApplyResources(Me.lblDefaultAccountForCreatingInvoice, "lblDefaultAccountForCreatingInvoice")
        Me.lblDefaultAccountForCreatingInvoice.Name = "lblDefaultAccountForCreatingInvoice"
        '
        'cmbDefaultAccountForInvoice
        '
        resources.ApplyResources(Me.cmbDefaultAccountForInvoice, "cmbDefaultAccountForInvoice")
        Me.cmbDefaultAccountForInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultAccountForInvoice.FormattingEnabled = True
        Me.cmbDefaultAccountForInvoice.Name = "cmbDefaultAccountForInvoice"
        '
        'cmbDefaultWarehouseForCreatingInvoice
        '
        resources.ApplyResources(Me.cmbDefaultWarehouseForCreatingInvoice, "cmbDefaultWarehouseForCreatingInvoice")
        Me.cmbDefaultWarehouseForCreatingInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultWarehouseForCreatingInvoice.FormattingEnabled = True
        Me.cmbDefaultWarehouseForCreatingInvoice.Name = "cmbDefaultWarehouseForCreatingInvoice"
        '
        'lblDefaultWarehouseForCreatingInvoice
        '
        resources.ApplyResources(Me.lblDefaultWarehouseForCreatingInvoice, "lblDefaultWarehouseForCreatingInvoice")
        Me.lblDefaultWarehouseForCreatingInvoice.Name = "lblDefaultWarehouseForCreatingInvoice"
        '
        'chkFocusOnItems
        '
        resources.ApplyResources(Me.chkFocusOnItems, "chkFocusOnItems")
        Me.chkFocusOnItems.Name = "chkFocusOnItems"
        Me.chkFocusOnItems.UseVisualStyleBackColor = True
        '
        'chkDisplayPOSCashTender
        '
        resources.ApplyResources(Me.chkDisplayPOSCashTender, "chkDisplayPOSCashTender")
        Me.chkDisplayPOSCashTender.Name = "chkDisplayPOSCashTender"
        Me.chkDisplayPOSCashTender.UseVisualStyleBackColor = True
        '
        'chkMfgJournalRatePrefrence
        '
        resources.ApplyResources(Me.chkMfgJournalRatePrefrence, "chkMfgJournalRatePrefrence")
        Me.chkMfgJournalRatePrefrence.Name = "chkMfgJournalRatePrefrence"
        Me.chkMfgJournalRatePrefrence.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.chkEnableQuickReceipt)
        Me.GroupBox2.Controls.Add(Me.chkUseBatchASBarcode)
        Me.GroupBox2.Controls.Add(Me.cmbDefaultSalesAccount)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.LinkLabel2)
        Me.GroupBox2.Controls.Add(Me.chkPrintInvoiceAfterVoucherEntry)
        Me.GroupBox2.Controls.Add(Me.chkViewInvoiceAfterVoucherEntry)
        Me.GroupBox2.Controls.Add(Me.chkDisplayPOSCashTender)
        Me.GroupBox2.Controls.Add(Me.chkIncreaseQuantityWhileAddingSameItem)
        Me.GroupBox2.Controls.Add(Me.chkFocusOnItems)
        Me.GroupBox2.Controls.Add(Me.chkEnablePOS)
        Me.GroupBox2.Controls.Add(Me.cmbDefaultWarehouseForCreatingInvoice)
        Me.GroupBox2.Controls.Add(Me.cmbDefaultAccountForInvoice)
        Me.GroupBox2.Controls.Add(Me.lblDefaultWarehouseForCreatingInvoice)
        Me.GroupBox2.Controls.Add(Me.lblDefaultAccountForCreatingInvoice)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkEnableQuickReceipt
        '
        resources.ApplyResources(Me.chkEnableQuickReceipt, "chkEnableQuickReceipt")
        Me.chkEnableQuickReceipt.Name = "chkEnableQuickReceipt"
        Me.chkEnableQuickReceipt.UseVisualStyleBackColor = True
        '
        'chkUseBatchASBarcode
        '
        resources.ApplyResources(Me.chkUseBatchASBarcode, "chkUseBatchASBarcode")
        Me.chkUseBatchASBarcode.Name = "chkUseBatchASBarcode"
        Me.chkUseBatchASBarcode.UseVisualStyleBackColor = True
        '
        'cmbDefaultSalesAccount
        '
        resources.ApplyResources(Me.cmbDefaultSalesAccount, "cmbDefaultSalesAccount")
        Me.cmbDefaultSalesAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultSalesAccount.FormattingEnabled = True
        Me.cmbDefaultSalesAccount.Name = "cmbDefaultSalesAccount"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'chkFetchPurchaseRateWhileConvertingPurchaseToSale
        '
        resources.ApplyResources(Me.chkFetchPurchaseRateWhileConvertingPurchaseToSale, "chkFetchPurchaseRateWhileConvertingPurchaseToSale")
        Me.chkFetchPurchaseRateWhileConvertingPurchaseToSale.Name = "chkFetchPurchaseRateWhileConvertingPurchaseToSale"
        Me.chkFetchPurchaseRateWhileConvertingPurchaseToSale.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.rdoUseLastVoucherDetails)
        Me.GroupBox3.Controls.Add(Me.rdoUseAccountDetails)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rdoUseLastVoucherDetails
        '
        resources.ApplyResources(Me.rdoUseLastVoucherDetails, "rdoUseLastVoucherDetails")
        Me.rdoUseLastVoucherDetails.Name = "rdoUseLastVoucherDetails"
        Me.rdoUseLastVoucherDetails.TabStop = True
        Me.rdoUseLastVoucherDetails.UseVisualStyleBackColor = True
        '
        'rdoUseAccountDetails
        '
        resources.ApplyResources(Me.rdoUseAccountDetails, "rdoUseAccountDetails")
        Me.rdoUseAccountDetails.Name = "rdoUseAccountDetails"
        Me.rdoUseAccountDetails.TabStop = True
        Me.rdoUseAccountDetails.UseVisualStyleBackColor = True
        '
        'chkAllowModificationOfRate
        '
        resources.ApplyResources(Me.chkAllowModificationOfRate, "chkAllowModificationOfRate")
        Me.chkAllowModificationOfRate.Name = "chkAllowModificationOfRate"
        Me.chkAllowModificationOfRate.UseVisualStyleBackColor = True
        '
        'chkDisplayZeroRateZeroQtyWarning
        '
        resources.ApplyResources(Me.chkDisplayZeroRateZeroQtyWarning, "chkDisplayZeroRateZeroQtyWarning")
        Me.chkDisplayZeroRateZeroQtyWarning.Name = "chkDisplayZeroRateZeroQtyWarning"
        Me.chkDisplayZeroRateZeroQtyWarning.UseVisualStyleBackColor = True
        '
        'chkDeleteTransactionPassword
        '
        resources.ApplyResources(Me.chkDeleteTransactionPassword, "chkDeleteTransactionPassword")
        Me.chkDeleteTransactionPassword.Name = "chkDeleteTransactionPassword"
        Me.chkDeleteTransactionPassword.UseVisualStyleBackColor = True
        '
        'txtDeleteTransationPassword
        '
        resources.ApplyResources(Me.txtDeleteTransationPassword, "txtDeleteTransationPassword")
        Me.txtDeleteTransationPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeleteTransationPassword.Name = "txtDeleteTransationPassword"
        Me.txtDeleteTransationPassword.UseSystemPasswordChar = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.chkEnableMultiplePricing)
        Me.GroupBox4.Controls.Add(Me.pnlMultiplePricing)
        Me.GroupBox4.Controls.Add(Me.optPartyWiseItemRateDiscount)
        Me.GroupBox4.Controls.Add(Me.chkMfgJournalRatePrefrence)
        Me.GroupBox4.Controls.Add(Me.optItemDefaultRateDiscount)
        Me.GroupBox4.Controls.Add(Me.chkFetchPurchaseRateWhileConvertingPurchaseToSale)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkEnableMultiplePricing
        '
        resources.ApplyResources(Me.chkEnableMultiplePricing, "chkEnableMultiplePricing")
        Me.chkEnableMultiplePricing.Name = "chkEnableMultiplePricing"
        Me.chkEnableMultiplePricing.UseVisualStyleBackColor = True
        '
        'pnlMultiplePricing
        '
        resources.ApplyResources(Me.pnlMultiplePricing, "pnlMultiplePricing")
        Me.pnlMultiplePricing.Controls.Add(Me.chkEnableRateType1)
        Me.pnlMultiplePricing.Controls.Add(Me.chkEnableRateType2)
        Me.pnlMultiplePricing.Controls.Add(Me.txtRateType4)
        Me.pnlMultiplePricing.Controls.Add(Me.txtRateType1)
        Me.pnlMultiplePricing.Controls.Add(Me.chkEnableRateType4)
        Me.pnlMultiplePricing.Controls.Add(Me.chkEnableRateType3)
        Me.pnlMultiplePricing.Controls.Add(Me.txtRateType2)
        Me.pnlMultiplePricing.Controls.Add(Me.txtRateType3)
        Me.pnlMultiplePricing.Name = "pnlMultiplePricing"
        '
        'chkEnableRateType1
        '
        resources.ApplyResources(Me.chkEnableRateType1, "chkEnableRateType1")
        Me.chkEnableRateType1.Name = "chkEnableRateType1"
        Me.chkEnableRateType1.UseVisualStyleBackColor = True
        '
        'chkEnableRateType2
        '
        resources.ApplyResources(Me.chkEnableRateType2, "chkEnableRateType2")
        Me.chkEnableRateType2.Name = "chkEnableRateType2"
        Me.chkEnableRateType2.UseVisualStyleBackColor = True
        '
        'txtRateType4
        '
        resources.ApplyResources(Me.txtRateType4, "txtRateType4")
        Me.txtRateType4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateType4.Name = "txtRateType4"
        '
        'txtRateType1
        '
        resources.ApplyResources(Me.txtRateType1, "txtRateType1")
        Me.txtRateType1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateType1.Name = "txtRateType1"
        '
        'chkEnableRateType4
        '
        resources.ApplyResources(Me.chkEnableRateType4, "chkEnableRateType4")
        Me.chkEnableRateType4.Name = "chkEnableRateType4"
        Me.chkEnableRateType4.UseVisualStyleBackColor = True
        '
        'chkEnableRateType3
        '
        resources.ApplyResources(Me.chkEnableRateType3, "chkEnableRateType3")
        Me.chkEnableRateType3.Name = "chkEnableRateType3"
        Me.chkEnableRateType3.UseVisualStyleBackColor = True
        '
        'txtRateType2
        '
        resources.ApplyResources(Me.txtRateType2, "txtRateType2")
        Me.txtRateType2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateType2.Name = "txtRateType2"
        '
        'txtRateType3
        '
        resources.ApplyResources(Me.txtRateType3, "txtRateType3")
        Me.txtRateType3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateType3.Name = "txtRateType3"
        '
        'optPartyWiseItemRateDiscount
        '
        resources.ApplyResources(Me.optPartyWiseItemRateDiscount, "optPartyWiseItemRateDiscount")
        Me.optPartyWiseItemRateDiscount.Name = "optPartyWiseItemRateDiscount"
        Me.optPartyWiseItemRateDiscount.TabStop = True
        Me.optPartyWiseItemRateDiscount.UseVisualStyleBackColor = True
        '
        'optItemDefaultRateDiscount
        '
        resources.ApplyResources(Me.optItemDefaultRateDiscount, "optItemDefaultRateDiscount")
        Me.optItemDefaultRateDiscount.Name = "optItemDefaultRateDiscount"
        Me.optItemDefaultRateDiscount.TabStop = True
        Me.optItemDefaultRateDiscount.UseVisualStyleBackColor = True
        '
        'grpWarning
        '
        resources.ApplyResources(Me.grpWarning, "grpWarning")
        Me.grpWarning.Controls.Add(Me.txtDeleteTransationPassword)
        Me.grpWarning.Controls.Add(Me.chkDisplayZeroRateZeroQtyWarning)
        Me.grpWarning.Controls.Add(Me.chkDisplayWarningForDuplicateInvoiceNumber)
        Me.grpWarning.Controls.Add(Me.chkDisplayNegativeUnitWarning)
        Me.grpWarning.Controls.Add(Me.chkDisplayWarningForSalesPriceLessThanPurchasePrice)
        Me.grpWarning.Controls.Add(Me.chkDeleteTransactionPassword)
        Me.grpWarning.Controls.Add(Me.chkDisplayConfirmationMsgBeforeDeletingItem)
        Me.grpWarning.Name = "grpWarning"
        Me.grpWarning.TabStop = False
        '
        'chkDisplayWarningForSalesPriceLessThanPurchasePrice
        '
        resources.ApplyResources(Me.chkDisplayWarningForSalesPriceLessThanPurchasePrice, "chkDisplayWarningForSalesPriceLessThanPurchasePrice")
        Me.chkDisplayWarningForSalesPriceLessThanPurchasePrice.Name = "chkDisplayWarningForSalesPriceLessThanPurchasePrice"
        Me.chkDisplayWarningForSalesPriceLessThanPurchasePrice.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.posSettings)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.tabPageVoucherSeries)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'posSettings
        '
        resources.ApplyResources(Me.posSettings, "posSettings")
        Me.posSettings.Controls.Add(Me.GroupBox2)
        Me.posSettings.Name = "posSettings"
        Me.posSettings.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.chkEnableNepaliDate)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.grpWarning)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Controls.Add(Me.chkDisplayColOfRateInc)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkDisplayColOfDiscountAmount)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkDisplayFilterOptionInDeliveryNote)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkEnableAutoRoundoff)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkAllowModificationOfRate)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblSalesPerson)
        Me.FlowLayoutPanel2.Controls.Add(Me.lstSalesPersonNames)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblMfgTemplate)
        Me.FlowLayoutPanel2.Controls.Add(Me.lstMfgTemplate)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'lblSalesPerson
        '
        resources.ApplyResources(Me.lblSalesPerson, "lblSalesPerson")
        Me.lblSalesPerson.Name = "lblSalesPerson"
        '
        'lstSalesPersonNames
        '
        resources.ApplyResources(Me.lstSalesPersonNames, "lstSalesPersonNames")
        Me.lstSalesPersonNames.BackColor = System.Drawing.Color.White
        Me.lstSalesPersonNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSalesPersonNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstSalesPersonNames.FormattingEnabled = True
        Me.lstSalesPersonNames.Name = "lstSalesPersonNames"
        '
        'lblMfgTemplate
        '
        resources.ApplyResources(Me.lblMfgTemplate, "lblMfgTemplate")
        Me.lblMfgTemplate.Name = "lblMfgTemplate"
        '
        'lstMfgTemplate
        '
        resources.ApplyResources(Me.lstMfgTemplate, "lstMfgTemplate")
        Me.lstMfgTemplate.BackColor = System.Drawing.Color.White
        Me.lstMfgTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMfgTemplate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstMfgTemplate.FormattingEnabled = True
        Me.lstMfgTemplate.Name = "lstMfgTemplate"
        '
        'tabPageVoucherSeries
        '
        resources.ApplyResources(Me.tabPageVoucherSeries, "tabPageVoucherSeries")
        Me.tabPageVoucherSeries.Controls.Add(Me.FlowLayoutPanel1)
        Me.tabPageVoucherSeries.Name = "tabPageVoucherSeries"
        Me.tabPageVoucherSeries.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlEnableSingleSeriesInvoice)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlSingleSeriesHeading)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlSalesSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPurchaseSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlSaleReturnSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPurchaseReturnSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlJournalSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlContraSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPaymentSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlReceiptSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlManufacturingJournalSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlDeliveryChallanSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlStockJournalSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlStockAdjustmentSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlEstimateSeries)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPurchaseOrderSeries)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'pnlEnableSingleSeriesInvoice
        '
        resources.ApplyResources(Me.pnlEnableSingleSeriesInvoice, "pnlEnableSingleSeriesInvoice")
        Me.pnlEnableSingleSeriesInvoice.Controls.Add(Me.chkEnableSingleSeriesInvoicing)
        Me.pnlEnableSingleSeriesInvoice.Name = "pnlEnableSingleSeriesInvoice"
        '
        'chkEnableSingleSeriesInvoicing
        '
        resources.ApplyResources(Me.chkEnableSingleSeriesInvoicing, "chkEnableSingleSeriesInvoicing")
        Me.chkEnableSingleSeriesInvoicing.Name = "chkEnableSingleSeriesInvoicing"
        Me.chkEnableSingleSeriesInvoicing.UseVisualStyleBackColor = True
        '
        'pnlSingleSeriesHeading
        '
        resources.ApplyResources(Me.pnlSingleSeriesHeading, "pnlSingleSeriesHeading")
        Me.pnlSingleSeriesHeading.Controls.Add(Me.Label35)
        Me.pnlSingleSeriesHeading.Controls.Add(Me.Label23)
        Me.pnlSingleSeriesHeading.Controls.Add(Me.Label31)
        Me.pnlSingleSeriesHeading.Name = "pnlSingleSeriesHeading"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'pnlSalesSeries
        '
        resources.ApplyResources(Me.pnlSalesSeries, "pnlSalesSeries")
        Me.pnlSalesSeries.Controls.Add(Me.Label10)
        Me.pnlSalesSeries.Controls.Add(Me.lblNextSalesSequence)
        Me.pnlSalesSeries.Controls.Add(Me.btnSaveSales)
        Me.pnlSalesSeries.Controls.Add(Me.txtSalesNumber)
        Me.pnlSalesSeries.Controls.Add(Me.txtSalesPrefix)
        Me.pnlSalesSeries.Name = "pnlSalesSeries"
        '
        'btnSaveSales
        '
        resources.ApplyResources(Me.btnSaveSales, "btnSaveSales")
        Me.btnSaveSales.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveSales.FlatAppearance.BorderSize = 0
        Me.btnSaveSales.Name = "btnSaveSales"
        Me.btnSaveSales.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblNextSalesSequence
        '
        resources.ApplyResources(Me.lblNextSalesSequence, "lblNextSalesSequence")
        Me.lblNextSalesSequence.Name = "lblNextSalesSequence"
        '
        'txtSalesPrefix
        '
        resources.ApplyResources(Me.txtSalesPrefix, "txtSalesPrefix")
        Me.txtSalesPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesPrefix.Name = "txtSalesPrefix"
        '
        'txtSalesNumber
        '
        resources.ApplyResources(Me.txtSalesNumber, "txtSalesNumber")
        Me.txtSalesNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesNumber.Name = "txtSalesNumber"
        '
        'pnlPurchaseSeries
        '
        resources.ApplyResources(Me.pnlPurchaseSeries, "pnlPurchaseSeries")
        Me.pnlPurchaseSeries.Controls.Add(Me.Label4)
        Me.pnlPurchaseSeries.Controls.Add(Me.lblNextPurchaseSequence)
        Me.pnlPurchaseSeries.Controls.Add(Me.txtPurchasePrefix)
        Me.pnlPurchaseSeries.Controls.Add(Me.txtPurchaseNumber)
        Me.pnlPurchaseSeries.Controls.Add(Me.btnSavePurchase)
        Me.pnlPurchaseSeries.Name = "pnlPurchaseSeries"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblNextPurchaseSequence
        '
        resources.ApplyResources(Me.lblNextPurchaseSequence, "lblNextPurchaseSequence")
        Me.lblNextPurchaseSequence.Name = "lblNextPurchaseSequence"
        '
        'txtPurchasePrefix
        '
        resources.ApplyResources(Me.txtPurchasePrefix, "txtPurchasePrefix")
        Me.txtPurchasePrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchasePrefix.Name = "txtPurchasePrefix"
        '
        'txtPurchaseNumber
        '
        resources.ApplyResources(Me.txtPurchaseNumber, "txtPurchaseNumber")
        Me.txtPurchaseNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseNumber.Name = "txtPurchaseNumber"
        '
        'btnSavePurchase
        '
        resources.ApplyResources(Me.btnSavePurchase, "btnSavePurchase")
        Me.btnSavePurchase.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSavePurchase.FlatAppearance.BorderSize = 0
        Me.btnSavePurchase.Name = "btnSavePurchase"
        Me.btnSavePurchase.UseVisualStyleBackColor = False
        '
        'pnlSaleReturnSeries
        '
        resources.ApplyResources(Me.pnlSaleReturnSeries, "pnlSaleReturnSeries")
        Me.pnlSaleReturnSeries.Controls.Add(Me.Label8)
        Me.pnlSaleReturnSeries.Controls.Add(Me.lblNextSaleReturnSequence)
        Me.pnlSaleReturnSeries.Controls.Add(Me.txtSaleReturnPrefix)
        Me.pnlSaleReturnSeries.Controls.Add(Me.txtSaleReturnNumber)
        Me.pnlSaleReturnSeries.Controls.Add(Me.btnSaveSaleReturn)
        Me.pnlSaleReturnSeries.Name = "pnlSaleReturnSeries"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblNextSaleReturnSequence
        '
        resources.ApplyResources(Me.lblNextSaleReturnSequence, "lblNextSaleReturnSequence")
        Me.lblNextSaleReturnSequence.Name = "lblNextSaleReturnSequence"
        '
        'txtSaleReturnPrefix
        '
        resources.ApplyResources(Me.txtSaleReturnPrefix, "txtSaleReturnPrefix")
        Me.txtSaleReturnPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaleReturnPrefix.Name = "txtSaleReturnPrefix"
        '
        'txtSaleReturnNumber
        '
        resources.ApplyResources(Me.txtSaleReturnNumber, "txtSaleReturnNumber")
        Me.txtSaleReturnNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaleReturnNumber.Name = "txtSaleReturnNumber"
        '
        'btnSaveSaleReturn
        '
        resources.ApplyResources(Me.btnSaveSaleReturn, "btnSaveSaleReturn")
        Me.btnSaveSaleReturn.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveSaleReturn.FlatAppearance.BorderSize = 0
        Me.btnSaveSaleReturn.Name = "btnSaveSaleReturn"
        Me.btnSaveSaleReturn.UseVisualStyleBackColor = False
        '
        'pnlPurchaseReturnSeries
        '
        resources.ApplyResources(Me.pnlPurchaseReturnSeries, "pnlPurchaseReturnSeries")
        Me.pnlPurchaseReturnSeries.Controls.Add(Me.Label13)
        Me.pnlPurchaseReturnSeries.Controls.Add(Me.lblNextPurchaseReturnSequence)
        Me.pnlPurchaseReturnSeries.Controls.Add(Me.txtPurchaseReturnPrefix)
        Me.pnlPurchaseReturnSeries.Controls.Add(Me.txtPurchaseReturnNumber)
        Me.pnlPurchaseReturnSeries.Controls.Add(Me.btnSavePurchaseReturn)
        Me.pnlPurchaseReturnSeries.Name = "pnlPurchaseReturnSeries"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lblNextPurchaseReturnSequence
        '
        resources.ApplyResources(Me.lblNextPurchaseReturnSequence, "lblNextPurchaseReturnSequence")
        Me.lblNextPurchaseReturnSequence.Name = "lblNextPurchaseReturnSequence"
        '
        'txtPurchaseReturnPrefix
        '
        resources.ApplyResources(Me.txtPurchaseReturnPrefix, "txtPurchaseReturnPrefix")
        Me.txtPurchaseReturnPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseReturnPrefix.Name = "txtPurchaseReturnPrefix"
        '
        'txtPurchaseReturnNumber
        '
        resources.ApplyResources(Me.txtPurchaseReturnNumber, "txtPurchaseReturnNumber")
        Me.txtPurchaseReturnNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseReturnNumber.Name = "txtPurchaseReturnNumber"
        '
        'btnSavePurchaseReturn
        '
        resources.ApplyResources(Me.btnSavePurchaseReturn, "btnSavePurchaseReturn")
        Me.btnSavePurchaseReturn.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSavePurchaseReturn.FlatAppearance.BorderSize = 0
        Me.btnSavePurchaseReturn.Name = "btnSavePurchaseReturn"
        Me.btnSavePurchaseReturn.UseVisualStyleBackColor = False
        '
        'pnlJournalSeries
        '
        resources.ApplyResources(Me.pnlJournalSeries, "pnlJournalSeries")
        Me.pnlJournalSeries.Controls.Add(Me.Label17)
        Me.pnlJournalSeries.Controls.Add(Me.lblNextJournalSequence)
        Me.pnlJournalSeries.Controls.Add(Me.txtJournalPrefix)
        Me.pnlJournalSeries.Controls.Add(Me.txtJournalNumber)
        Me.pnlJournalSeries.Controls.Add(Me.btnSaveJournal)
        Me.pnlJournalSeries.Name = "pnlJournalSeries"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblNextJournalSequence
        '
        resources.ApplyResources(Me.lblNextJournalSequence, "lblNextJournalSequence")
        Me.lblNextJournalSequence.Name = "lblNextJournalSequence"
        '
        'txtJournalPrefix
        '
        resources.ApplyResources(Me.txtJournalPrefix, "txtJournalPrefix")
        Me.txtJournalPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJournalPrefix.Name = "txtJournalPrefix"
        '
        'txtJournalNumber
        '
        resources.ApplyResources(Me.txtJournalNumber, "txtJournalNumber")
        Me.txtJournalNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJournalNumber.Name = "txtJournalNumber"
        '
        'btnSaveJournal
        '
        resources.ApplyResources(Me.btnSaveJournal, "btnSaveJournal")
        Me.btnSaveJournal.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveJournal.FlatAppearance.BorderSize = 0
        Me.btnSaveJournal.Name = "btnSaveJournal"
        Me.btnSaveJournal.UseVisualStyleBackColor = False
        '
        'pnlContraSeries
        '
        resources.ApplyResources(Me.pnlContraSeries, "pnlContraSeries")
        Me.pnlContraSeries.Controls.Add(Me.Label6)
        Me.pnlContraSeries.Controls.Add(Me.lblNextContraSequence)
        Me.pnlContraSeries.Controls.Add(Me.txtContraPrefix)
        Me.pnlContraSeries.Controls.Add(Me.txtContraNumber)
        Me.pnlContraSeries.Controls.Add(Me.btnSaveContra)
        Me.pnlContraSeries.Name = "pnlContraSeries"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblNextContraSequence
        '
        resources.ApplyResources(Me.lblNextContraSequence, "lblNextContraSequence")
        Me.lblNextContraSequence.Name = "lblNextContraSequence"
        '
        'txtContraPrefix
        '
        resources.ApplyResources(Me.txtContraPrefix, "txtContraPrefix")
        Me.txtContraPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContraPrefix.Name = "txtContraPrefix"
        '
        'txtContraNumber
        '
        resources.ApplyResources(Me.txtContraNumber, "txtContraNumber")
        Me.txtContraNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContraNumber.Name = "txtContraNumber"
        '
        'btnSaveContra
        '
        resources.ApplyResources(Me.btnSaveContra, "btnSaveContra")
        Me.btnSaveContra.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveContra.FlatAppearance.BorderSize = 0
        Me.btnSaveContra.Name = "btnSaveContra"
        Me.btnSaveContra.UseVisualStyleBackColor = False
        '
        'pnlPaymentSeries
        '
        resources.ApplyResources(Me.pnlPaymentSeries, "pnlPaymentSeries")
        Me.pnlPaymentSeries.Controls.Add(Me.Label21)
        Me.pnlPaymentSeries.Controls.Add(Me.lblNextPaymentSequence)
        Me.pnlPaymentSeries.Controls.Add(Me.txtPaymentPrefix)
        Me.pnlPaymentSeries.Controls.Add(Me.txtPaymentNumber)
        Me.pnlPaymentSeries.Controls.Add(Me.btnSavePayment)
        Me.pnlPaymentSeries.Name = "pnlPaymentSeries"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'lblNextPaymentSequence
        '
        resources.ApplyResources(Me.lblNextPaymentSequence, "lblNextPaymentSequence")
        Me.lblNextPaymentSequence.Name = "lblNextPaymentSequence"
        '
        'txtPaymentPrefix
        '
        resources.ApplyResources(Me.txtPaymentPrefix, "txtPaymentPrefix")
        Me.txtPaymentPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentPrefix.Name = "txtPaymentPrefix"
        '
        'txtPaymentNumber
        '
        resources.ApplyResources(Me.txtPaymentNumber, "txtPaymentNumber")
        Me.txtPaymentNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentNumber.Name = "txtPaymentNumber"
        '
        'btnSavePayment
        '
        resources.ApplyResources(Me.btnSavePayment, "btnSavePayment")
        Me.btnSavePayment.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSavePayment.FlatAppearance.BorderSize = 0
        Me.btnSavePayment.Name = "btnSavePayment"
        Me.btnSavePayment.UseVisualStyleBackColor = False
        '
        'pnlReceiptSeries
        '
        resources.ApplyResources(Me.pnlReceiptSeries, "pnlReceiptSeries")
        Me.pnlReceiptSeries.Controls.Add(Me.Label25)
        Me.pnlReceiptSeries.Controls.Add(Me.lblNextReceiptSequence)
        Me.pnlReceiptSeries.Controls.Add(Me.txtReceiptPrefix)
        Me.pnlReceiptSeries.Controls.Add(Me.txtReceiptNumber)
        Me.pnlReceiptSeries.Controls.Add(Me.btnSaveReceipt)
        Me.pnlReceiptSeries.Name = "pnlReceiptSeries"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'lblNextReceiptSequence
        '
        resources.ApplyResources(Me.lblNextReceiptSequence, "lblNextReceiptSequence")
        Me.lblNextReceiptSequence.Name = "lblNextReceiptSequence"
        '
        'txtReceiptPrefix
        '
        resources.ApplyResources(Me.txtReceiptPrefix, "txtReceiptPrefix")
        Me.txtReceiptPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptPrefix.Name = "txtReceiptPrefix"
        '
        'txtReceiptNumber
        '
        resources.ApplyResources(Me.txtReceiptNumber, "txtReceiptNumber")
        Me.txtReceiptNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        '
        'btnSaveReceipt
        '
        resources.ApplyResources(Me.btnSaveReceipt, "btnSaveReceipt")
        Me.btnSaveReceipt.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveReceipt.FlatAppearance.BorderSize = 0
        Me.btnSaveReceipt.Name = "btnSaveReceipt"
        Me.btnSaveReceipt.UseVisualStyleBackColor = False
        '
        'pnlManufacturingJournalSeries
        '
        resources.ApplyResources(Me.pnlManufacturingJournalSeries, "pnlManufacturingJournalSeries")
        Me.pnlManufacturingJournalSeries.Controls.Add(Me.Label29)
        Me.pnlManufacturingJournalSeries.Controls.Add(Me.lblNextManufacturingJournalSequence)
        Me.pnlManufacturingJournalSeries.Controls.Add(Me.txtManufacturingJournalPrefix)
        Me.pnlManufacturingJournalSeries.Controls.Add(Me.txtManufacturingJournalNumber)
        Me.pnlManufacturingJournalSeries.Controls.Add(Me.btnSaveManufacturingJournal)
        Me.pnlManufacturingJournalSeries.Name = "pnlManufacturingJournalSeries"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'lblNextManufacturingJournalSequence
        '
        resources.ApplyResources(Me.lblNextManufacturingJournalSequence, "lblNextManufacturingJournalSequence")
        Me.lblNextManufacturingJournalSequence.Name = "lblNextManufacturingJournalSequence"
        '
        'txtManufacturingJournalPrefix
        '
        resources.ApplyResources(Me.txtManufacturingJournalPrefix, "txtManufacturingJournalPrefix")
        Me.txtManufacturingJournalPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufacturingJournalPrefix.Name = "txtManufacturingJournalPrefix"
        '
        'txtManufacturingJournalNumber
        '
        resources.ApplyResources(Me.txtManufacturingJournalNumber, "txtManufacturingJournalNumber")
        Me.txtManufacturingJournalNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufacturingJournalNumber.Name = "txtManufacturingJournalNumber"
        '
        'btnSaveManufacturingJournal
        '
        resources.ApplyResources(Me.btnSaveManufacturingJournal, "btnSaveManufacturingJournal")
        Me.btnSaveManufacturingJournal.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveManufacturingJournal.FlatAppearance.BorderSize = 0
        Me.btnSaveManufacturingJournal.Name = "btnSaveManufacturingJournal"
        Me.btnSaveManufacturingJournal.UseVisualStyleBackColor = False
        '
        'pnlDeliveryChallanSeries
        '
        resources.ApplyResources(Me.pnlDeliveryChallanSeries, "pnlDeliveryChallanSeries")
        Me.pnlDeliveryChallanSeries.Controls.Add(Me.Label33)
        Me.pnlDeliveryChallanSeries.Controls.Add(Me.lblNextDeliveryChallanSequence)
        Me.pnlDeliveryChallanSeries.Controls.Add(Me.txtDeliveryChallanPrefix)
        Me.pnlDeliveryChallanSeries.Controls.Add(Me.btnSaveDeliveryChallan)
        Me.pnlDeliveryChallanSeries.Controls.Add(Me.txtDeliveryChallanNumber)
        Me.pnlDeliveryChallanSeries.Name = "pnlDeliveryChallanSeries"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'lblNextDeliveryChallanSequence
        '
        resources.ApplyResources(Me.lblNextDeliveryChallanSequence, "lblNextDeliveryChallanSequence")
        Me.lblNextDeliveryChallanSequence.Name = "lblNextDeliveryChallanSequence"
        '
        'txtDeliveryChallanPrefix
        '
        resources.ApplyResources(Me.txtDeliveryChallanPrefix, "txtDeliveryChallanPrefix")
        Me.txtDeliveryChallanPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryChallanPrefix.Name = "txtDeliveryChallanPrefix"
        '
        'btnSaveDeliveryChallan
        '
        resources.ApplyResources(Me.btnSaveDeliveryChallan, "btnSaveDeliveryChallan")
        Me.btnSaveDeliveryChallan.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveDeliveryChallan.FlatAppearance.BorderSize = 0
        Me.btnSaveDeliveryChallan.Name = "btnSaveDeliveryChallan"
        Me.btnSaveDeliveryChallan.UseVisualStyleBackColor = False
        '
        'txtDeliveryChallanNumber
        '
        resources.ApplyResources(Me.txtDeliveryChallanNumber, "txtDeliveryChallanNumber")
        Me.txtDeliveryChallanNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryChallanNumber.Name = "txtDeliveryChallanNumber"
        '
        'pnlStockJournalSeries
        '
        resources.ApplyResources(Me.pnlStockJournalSeries, "pnlStockJournalSeries")
        Me.pnlStockJournalSeries.Controls.Add(Me.Label37)
        Me.pnlStockJournalSeries.Controls.Add(Me.lblNextStockJournalSequence)
        Me.pnlStockJournalSeries.Controls.Add(Me.btnSaveStockJournal)
        Me.pnlStockJournalSeries.Controls.Add(Me.txtStockJournalPrefix)
        Me.pnlStockJournalSeries.Controls.Add(Me.txtStockJournalNumber)
        Me.pnlStockJournalSeries.Name = "pnlStockJournalSeries"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'lblNextStockJournalSequence
        '
        resources.ApplyResources(Me.lblNextStockJournalSequence, "lblNextStockJournalSequence")
        Me.lblNextStockJournalSequence.Name = "lblNextStockJournalSequence"
        '
        'btnSaveStockJournal
        '
        resources.ApplyResources(Me.btnSaveStockJournal, "btnSaveStockJournal")
        Me.btnSaveStockJournal.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveStockJournal.FlatAppearance.BorderSize = 0
        Me.btnSaveStockJournal.Name = "btnSaveStockJournal"
        Me.btnSaveStockJournal.UseVisualStyleBackColor = False
        '
        'txtStockJournalPrefix
        '
        resources.ApplyResources(Me.txtStockJournalPrefix, "txtStockJournalPrefix")
        Me.txtStockJournalPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStockJournalPrefix.Name = "txtStockJournalPrefix"
        '
        'txtStockJournalNumber
        '
        resources.ApplyResources(Me.txtStockJournalNumber, "txtStockJournalNumber")
        Me.txtStockJournalNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStockJournalNumber.Name = "txtStockJournalNumber"
        '
        'pnlStockAdjustmentSeries
        '
        resources.ApplyResources(Me.pnlStockAdjustmentSeries, "pnlStockAdjustmentSeries")
        Me.pnlStockAdjustmentSeries.Controls.Add(Me.Label41)
        Me.pnlStockAdjustmentSeries.Controls.Add(Me.btnSaveStockAdjustment)
        Me.pnlStockAdjustmentSeries.Controls.Add(Me.lblNextStockAdjustmentSequence)
        Me.pnlStockAdjustmentSeries.Controls.Add(Me.txtStockAdjustmentPrefix)
        Me.pnlStockAdjustmentSeries.Controls.Add(Me.txtStockAdjustmentNumber)
        Me.pnlStockAdjustmentSeries.Name = "pnlStockAdjustmentSeries"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'btnSaveStockAdjustment
        '
        resources.ApplyResources(Me.btnSaveStockAdjustment, "btnSaveStockAdjustment")
        Me.btnSaveStockAdjustment.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveStockAdjustment.FlatAppearance.BorderSize = 0
        Me.btnSaveStockAdjustment.Name = "btnSaveStockAdjustment"
        Me.btnSaveStockAdjustment.UseVisualStyleBackColor = False
        '
        'lblNextStockAdjustmentSequence
        '
        resources.ApplyResources(Me.lblNextStockAdjustmentSequence, "lblNextStockAdjustmentSequence")
        Me.lblNextStockAdjustmentSequence.Name = "lblNextStockAdjustmentSequence"
        '
        'txtStockAdjustmentPrefix
        '
        resources.ApplyResources(Me.txtStockAdjustmentPrefix, "txtStockAdjustmentPrefix")
        Me.txtStockAdjustmentPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStockAdjustmentPrefix.Name = "txtStockAdjustmentPrefix"
        '
        'txtStockAdjustmentNumber
        '
        resources.ApplyResources(Me.txtStockAdjustmentNumber, "txtStockAdjustmentNumber")
        Me.txtStockAdjustmentNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStockAdjustmentNumber.Name = "txtStockAdjustmentNumber"
        '
        'pnlEstimateSeries
        '
        resources.ApplyResources(Me.pnlEstimateSeries, "pnlEstimateSeries")
        Me.pnlEstimateSeries.Controls.Add(Me.btnSaveEstimate)
        Me.pnlEstimateSeries.Controls.Add(Me.Label45)
        Me.pnlEstimateSeries.Controls.Add(Me.lblNextEstimateSequence)
        Me.pnlEstimateSeries.Controls.Add(Me.txtEstimatePrefix)
        Me.pnlEstimateSeries.Controls.Add(Me.txtEstimateNumber)
        Me.pnlEstimateSeries.Name = "pnlEstimateSeries"
        '
        'btnSaveEstimate
        '
        resources.ApplyResources(Me.btnSaveEstimate, "btnSaveEstimate")
        Me.btnSaveEstimate.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSaveEstimate.FlatAppearance.BorderSize = 0
        Me.btnSaveEstimate.Name = "btnSaveEstimate"
        Me.btnSaveEstimate.UseVisualStyleBackColor = False
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'lblNextEstimateSequence
        '
        resources.ApplyResources(Me.lblNextEstimateSequence, "lblNextEstimateSequence")
        Me.lblNextEstimateSequence.Name = "lblNextEstimateSequence"
        '
        'txtEstimatePrefix
        '
        resources.ApplyResources(Me.txtEstimatePrefix, "txtEstimatePrefix")
        Me.txtEstimatePrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimatePrefix.Name = "txtEstimatePrefix"
        '
        'txtEstimateNumber
        '
        resources.ApplyResources(Me.txtEstimateNumber, "txtEstimateNumber")
        Me.txtEstimateNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimateNumber.Name = "txtEstimateNumber"
        '
        'pnlPurchaseOrderSeries
        '
        resources.ApplyResources(Me.pnlPurchaseOrderSeries, "pnlPurchaseOrderSeries")
        Me.pnlPurchaseOrderSeries.Controls.Add(Me.btnSavePurchaseOrder)
        Me.pnlPurchaseOrderSeries.Controls.Add(Me.Label49)
        Me.pnlPurchaseOrderSeries.Controls.Add(Me.lblNextPurchaseOrderSequence)
        Me.pnlPurchaseOrderSeries.Controls.Add(Me.txtPurchaseOrderPrefix)
        Me.pnlPurchaseOrderSeries.Controls.Add(Me.txtPurchaseOrderNumber)
        Me.pnlPurchaseOrderSeries.Name = "pnlPurchaseOrderSeries"
        '
        'btnSavePurchaseOrder
        '
        resources.ApplyResources(Me.btnSavePurchaseOrder, "btnSavePurchaseOrder")
        Me.btnSavePurchaseOrder.BackColor = System.Drawing.Color.OliveDrab
        Me.btnSavePurchaseOrder.FlatAppearance.BorderSize = 0
        Me.btnSavePurchaseOrder.Name = "btnSavePurchaseOrder"
        Me.btnSavePurchaseOrder.UseVisualStyleBackColor = False
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'lblNextPurchaseOrderSequence
        '
        resources.ApplyResources(Me.lblNextPurchaseOrderSequence, "lblNextPurchaseOrderSequence")
        Me.lblNextPurchaseOrderSequence.Name = "lblNextPurchaseOrderSequence"
        '
        'txtPurchaseOrderPrefix
        '
        resources.ApplyResources(Me.txtPurchaseOrderPrefix, "txtPurchaseOrderPrefix")
        Me.txtPurchaseOrderPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseOrderPrefix.Name = "txtPurchaseOrderPrefix"
        '
        'txtPurchaseOrderNumber
        '
        resources.ApplyResources(Me.txtPurchaseOrderNumber, "txtPurchaseOrderNumber")
        Me.txtPurchaseOrderNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseOrderNumber.Name = "txtPurchaseOrderNumber"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'frmTransactionSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmTransactionSettings"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlMultiplePricing.ResumeLayout(False)
        Me.pnlMultiplePricing.PerformLayout()
        Me.grpWarning.ResumeLayout(False)
        Me.grpWarning.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.posSettings.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.tabPageVoucherSeries.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlEnableSingleSeriesInvoice.ResumeLayout(False)
        Me.pnlSingleSeriesHeading.ResumeLayout(False)
        Me.pnlSalesSeries.ResumeLayout(False)
        Me.pnlSalesSeries.PerformLayout()
        Me.pnlPurchaseSeries.ResumeLayout(False)
        Me.pnlPurchaseSeries.PerformLayout()
        Me.pnlSaleReturnSeries.ResumeLayout(False)
        Me.pnlSaleReturnSeries.PerformLayout()
        Me.pnlPurchaseReturnSeries.ResumeLayout(False)
        Me.pnlPurchaseReturnSeries.PerformLayout()
        Me.pnlJournalSeries.ResumeLayout(False)
        Me.pnlJournalSeries.PerformLayout()
        Me.pnlContraSeries.ResumeLayout(False)
        Me.pnlContraSeries.PerformLayout()
        Me.pnlPaymentSeries.ResumeLayout(False)
        Me.pnlPaymentSeries.PerformLayout()
        Me.pnlReceiptSeries.ResumeLayout(False)
        Me.pnlReceiptSeries.PerformLayout()
        Me.pnlManufacturingJournalSeries.ResumeLayout(False)
        Me.pnlManufacturingJournalSeries.PerformLayout()
        Me.pnlDeliveryChallanSeries.ResumeLayout(False)
        Me.pnlDeliveryChallanSeries.PerformLayout()
        Me.pnlStockJournalSeries.ResumeLayout(False)
        Me.pnlStockJournalSeries.PerformLayout()
        Me.pnlStockAdjustmentSeries.ResumeLayout(False)
        Me.pnlStockAdjustmentSeries.PerformLayout()
        Me.pnlEstimateSeries.ResumeLayout(False)
        Me.pnlEstimateSeries.PerformLayout()
        Me.pnlPurchaseOrderSeries.ResumeLayout(False)
        Me.pnlPurchaseOrderSeries.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
