Partial Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoiceSettings))
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblPreviewText = New System.Windows.Forms.Label()
        Me.panelColorTheme = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblColorPreview = New System.Windows.Forms.Label()
        Me.cmdFGColor = New System.Windows.Forms.Label()
        Me.cmdBGColor = New System.Windows.Forms.Label()
        Me.optColor8 = New System.Windows.Forms.RadioButton()
        Me.optColor7 = New System.Windows.Forms.RadioButton()
        Me.optColor6 = New System.Windows.Forms.RadioButton()
        Me.optColor5 = New System.Windows.Forms.RadioButton()
        Me.optColor4 = New System.Windows.Forms.RadioButton()
        Me.optColor3 = New System.Windows.Forms.RadioButton()
        Me.optColor2 = New System.Windows.Forms.RadioButton()
        Me.optColor1 = New System.Windows.Forms.RadioButton()
        Me.cmbRowSpacing = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbNumberOfItemsPerPage = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbInvoiceFontStyle = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbInvoiceFontSize = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbInvoiceSize = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox0 = New System.Windows.Forms.PictureBox()
        Me.cmbTemplateFormat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDCHeading = New System.Windows.Forms.TextBox()
        Me.lbldelivery_challan_heading = New System.Windows.Forms.Label()
        Me.txtTimeStamp = New System.Windows.Forms.TextBox()
        Me.txtDueDate = New System.Windows.Forms.TextBox()
        Me.chkDisplayCompanyHeader = New System.Windows.Forms.CheckBox()
        Me.txtDated = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtTaxNo3Label = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSalesPersonLabel = New System.Windows.Forms.TextBox()
        Me.txtBillTo = New System.Windows.Forms.TextBox()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.txtSupplierInvoiceNo = New System.Windows.Forms.TextBox()
        Me.txtTaxNo2Label = New System.Windows.Forms.TextBox()
        Me.txtPurchaserOrderNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTaxNoLabel = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbCompanyLogoSize = New System.Windows.Forms.ComboBox()
        Me.lblCompanyLogoSize = New System.Windows.Forms.Label()
        Me.txtSecondaryAddressLabel = New System.Windows.Forms.TextBox()
        Me.chkDisplaySecondaryAddress = New System.Windows.Forms.CheckBox()
        Me.txtSalesOrderHeading = New System.Windows.Forms.TextBox()
        Me.txtCreditNoteHeading = New System.Windows.Forms.TextBox()
        Me.txtDebitNoteHeading = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPurchaseHeading = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDeliveryNoteHeading = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTaxInvoiceHeading = New System.Windows.Forms.TextBox()
        Me.txtSalesInvoiceHeading = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEnableInvoiceType = New System.Windows.Forms.CheckBox()
        Me.chkDisplayCompanyLogo = New System.Windows.Forms.CheckBox()
        Me.chkTimeStamp = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkDisplaySalesPerson = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTaxInvoiceHeading = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkDisplayTaxSummary = New System.Windows.Forms.CheckBox()
        Me.chkEnableMultipleDiscount = New System.Windows.Forms.CheckBox()
        Me.chkDisplayFreeItems = New System.Windows.Forms.CheckBox()
        Me.txtFreeItems = New System.Windows.Forms.TextBox()
        Me.chkDisplayRatePer = New System.Windows.Forms.CheckBox()
        Me.chkDisplayItemImage = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudDescColSize = New System.Windows.Forms.NumericUpDown()
        Me.chkBatchExpiryFeature = New System.Windows.Forms.CheckBox()
        Me.panelBatchExpiry = New System.Windows.Forms.Panel()
        Me.chkDisplayCountInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayHeightInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayWeightInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayExpDateInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayMfgDateInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayBrandInInvoice = New System.Windows.Forms.CheckBox()
        Me.chkDisplayBatchInInvoice = New System.Windows.Forms.CheckBox()
        Me.lblBatchFilter = New System.Windows.Forms.Label()
        Me.cmbBatchFilter = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.chkCount = New System.Windows.Forms.CheckBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.chkHeight = New System.Windows.Forms.CheckBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.chkWeight = New System.Windows.Forms.CheckBox()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.txtExpDate = New System.Windows.Forms.TextBox()
        Me.txtMfgDate = New System.Windows.Forms.TextBox()
        Me.pnlMfgDateFormat = New System.Windows.Forms.Panel()
        Me.rdoMfg_MM_yyyy = New System.Windows.Forms.RadioButton()
        Me.rdoMfg_MM_dd_yyyy = New System.Windows.Forms.RadioButton()
        Me.rdoMfg_dd_MM_yyyy = New System.Windows.Forms.RadioButton()
        Me.pnlExpDateFormat = New System.Windows.Forms.Panel()
        Me.rdoExp_MM_dd_yyyy = New System.Windows.Forms.RadioButton()
        Me.rdoExp_MM_yyyy = New System.Windows.Forms.RadioButton()
        Me.rdoExp_dd_MM_yyyy = New System.Windows.Forms.RadioButton()
        Me.chkMfgDate = New System.Windows.Forms.CheckBox()
        Me.chkExpDate = New System.Windows.Forms.CheckBox()
        Me.txtBrand = New System.Windows.Forms.TextBox()
        Me.chkBrand = New System.Windows.Forms.CheckBox()
        Me.txtBatch = New System.Windows.Forms.TextBox()
        Me.lblBatch = New System.Windows.Forms.Label()
        Me.lblWeightExample = New System.Windows.Forms.Label()
        Me.lblCountExample = New System.Windows.Forms.Label()
        Me.lblHeightExample = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.chkIncludeServiceUnitsInTotalQuantity = New System.Windows.Forms.CheckBox()
        Me.chkDisplayWarehouse = New System.Windows.Forms.CheckBox()
        Me.txtWarehouseLabel = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkDisplayTax = New System.Windows.Forms.CheckBox()
        Me.chkDisplayHSNSummary = New System.Windows.Forms.CheckBox()
        Me.chkMRP = New System.Windows.Forms.CheckBox()
        Me.chkRateIncTax = New System.Windows.Forms.CheckBox()
        Me.chkDiscountValueInDiscountColumn = New System.Windows.Forms.CheckBox()
        Me.chkDisplayDiscountPercent = New System.Windows.Forms.CheckBox()
        Me.chkDisplaySeparateCGSTSGSTIGSTColumns = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkTaxableValue = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkRate = New System.Windows.Forms.CheckBox()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.chkQuantity = New System.Windows.Forms.CheckBox()
        Me.chkSKU = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtBarcodeLable = New System.Windows.Forms.TextBox()
        Me.txtSGSTTaxAccountLabel = New System.Windows.Forms.TextBox()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.txtRateIncTax = New System.Windows.Forms.TextBox()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.txtTaxRate = New System.Windows.Forms.TextBox()
        Me.txtTaxableValue = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.TextBox()
        Me.txtDiscountPercentage = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtUnits = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.txtSKU = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtSrNo = New System.Windows.Forms.TextBox()
        Me.pnlMultiDiscount = New System.Windows.Forms.Panel()
        Me.nudDis1ColSize = New System.Windows.Forms.NumericUpDown()
        Me.nudDis2ColSize = New System.Windows.Forms.NumericUpDown()
        Me.lblMultiDiscount1 = New System.Windows.Forms.Label()
        Me.txtDiscount1 = New System.Windows.Forms.TextBox()
        Me.nudDis3ColSize = New System.Windows.Forms.NumericUpDown()
        Me.txtDiscount2 = New System.Windows.Forms.TextBox()
        Me.lblMultiDiscount2 = New System.Windows.Forms.Label()
        Me.lblMultiDiscount3 = New System.Windows.Forms.Label()
        Me.txtDiscount3 = New System.Windows.Forms.TextBox()
        Me.chkDisplayMultipleDiscountInSingleColumn = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDisplayTaxAmountInWords = New System.Windows.Forms.CheckBox()
        Me.chkDisplayAmountInWords = New System.Windows.Forms.CheckBox()
        Me.chkDisplayCompanySignature = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtDeliveryChallanFooter = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtNarrationWhileConvertingPOToPurchase = New System.Windows.Forms.TextBox()
        Me.txtNarrationWhileConvertingEstimateToInvoice = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtSubtotal = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtDeliveryNoteFooter = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSecondaryUnit = New System.Windows.Forms.TextBox()
        Me.lblCurrencySubunit = New System.Windows.Forms.Label()
        Me.cmbNumberingSystem = New System.Windows.Forms.ComboBox()
        Me.lblNumberingSystem = New System.Windows.Forms.Label()
        Me.txtPurchaseFooter = New System.Windows.Forms.TextBox()
        Me.txtEstimateFooter = New System.Windows.Forms.TextBox()
        Me.txtPurchaseOrderFooter = New System.Windows.Forms.TextBox()
        Me.txtInvoiceFooter = New System.Windows.Forms.TextBox()
        Me.txtGeneratedBy = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAuthorizedSignatory = New System.Windows.Forms.TextBox()
        Me.chkDisplayAuthSignInNextLine = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkDisplayDispatchDetails = New System.Windows.Forms.CheckBox()
        Me.panelDispatchDetails = New System.Windows.Forms.Panel()
        Me.txtDispatchDocumentNo = New System.Windows.Forms.TextBox()
        Me.txtDispatchDestination = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtDispatchThrough = New System.Windows.Forms.TextBox()
        Me.pnlGstOfflineTool = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmbGstOfflineToolVersion = New System.Windows.Forms.ComboBox()
        Me.chkDisplayDueDate = New System.Windows.Forms.CheckBox()
        Me.chkDisplayItemDescription = New System.Windows.Forms.CheckBox()
        Me.chkDisplayItemName = New System.Windows.Forms.CheckBox()
        Me.chkDisplayNarration = New System.Windows.Forms.CheckBox()
        Me.chkDisplayNetAmount = New System.Windows.Forms.CheckBox()
        Me.chkDisplayOutstandingAmount = New System.Windows.Forms.CheckBox()
        Me.chkDisplayPaidStamp = New System.Windows.Forms.CheckBox()
        Me.chkDisplayReceiptPaymentDetails = New System.Windows.Forms.CheckBox()
        Me.chkDisplayLast3ReceiptPaymentDetails = New System.Windows.Forms.CheckBox()
        Me.chkDisplayInvoiceNoInReceiptPaymentSRPR = New System.Windows.Forms.CheckBox()
        Me.chkDisplayAccountNameWihtoutSubgroup = New System.Windows.Forms.CheckBox()
        Me.chkDisplayBatchExpiryAsDescription = New System.Windows.Forms.CheckBox()
        Me.chkDisplayeInvoicingQRCode = New System.Windows.Forms.CheckBox()
        Me.Nerds = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtCSSItemTable = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtCSSHeader = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.bgColorDialog = New System.Windows.Forms.ColorDialog()
        Me.foreColorDialog = New System.Windows.Forms.ColorDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.panelColorTheme.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudDescColSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBatchExpiry.SuspendLayout()
        Me.pnlMfgDateFormat.SuspendLayout()
        Me.pnlExpDateFormat.SuspendLayout()
        Me.pnlMultiDiscount.SuspendLayout()
        CType(Me.nudDis1ColSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDis2ColSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDis3ColSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.panelDispatchDetails.SuspendLayout()
        Me.pnlGstOfflineTool.SuspendLayout()
        Me.Nerds.SuspendLayout()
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
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.Nerds)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.lblPreviewText)
        Me.TabPage1.Controls.Add(Me.panelColorTheme)
        Me.TabPage1.Controls.Add(Me.cmbRowSpacing)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.cmbNumberOfItemsPerPage)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.cmbInvoiceFontStyle)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.cmbInvoiceFontSize)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.cmbInvoiceSize)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox0)
        Me.TabPage1.Controls.Add(Me.cmbTemplateFormat)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.PictureBox6)
        Me.TabPage1.Controls.Add(Me.PictureBox5)
        Me.TabPage1.Controls.Add(Me.PictureBox7)
        Me.TabPage1.Controls.Add(Me.PictureBox8)
        Me.TabPage1.Controls.Add(Me.PictureBox9)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblPreviewText
        '
        resources.ApplyResources(Me.lblPreviewText, "lblPreviewText")
        Me.lblPreviewText.Name = "lblPreviewText"
        '
        'panelColorTheme
        '
        resources.ApplyResources(Me.panelColorTheme, "panelColorTheme")
        Me.panelColorTheme.Controls.Add(Me.Label54)
        Me.panelColorTheme.Controls.Add(Me.Label53)
        Me.panelColorTheme.Controls.Add(Me.lblColorPreview)
        Me.panelColorTheme.Controls.Add(Me.cmdFGColor)
        Me.panelColorTheme.Controls.Add(Me.cmdBGColor)
        Me.panelColorTheme.Controls.Add(Me.optColor8)
        Me.panelColorTheme.Controls.Add(Me.optColor7)
        Me.panelColorTheme.Controls.Add(Me.optColor6)
        Me.panelColorTheme.Controls.Add(Me.optColor5)
        Me.panelColorTheme.Controls.Add(Me.optColor4)
        Me.panelColorTheme.Controls.Add(Me.optColor3)
        Me.panelColorTheme.Controls.Add(Me.optColor2)
        Me.panelColorTheme.Controls.Add(Me.optColor1)
        Me.panelColorTheme.Name = "panelColorTheme"
        Me.panelColorTheme.TabStop = False
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'lblColorPreview
        '
        resources.ApplyResources(Me.lblColorPreview, "lblColorPreview")
        Me.lblColorPreview.BackColor = System.Drawing.Color.Silver
        Me.lblColorPreview.Name = "lblColorPreview"
        '
        'cmdFGColor
        '
        resources.ApplyResources(Me.cmdFGColor, "cmdFGColor")
        Me.cmdFGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmdFGColor.Name = "cmdFGColor"
        '
        'cmdBGColor
        '
        resources.ApplyResources(Me.cmdBGColor, "cmdBGColor")
        Me.cmdBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmdBGColor.Name = "cmdBGColor"
        '
        'optColor8
        '
        resources.ApplyResources(Me.optColor8, "optColor8")
        Me.optColor8.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optColor8.ForeColor = System.Drawing.Color.Black
        Me.optColor8.Name = "optColor8"
        Me.optColor8.TabStop = True
        Me.optColor8.UseVisualStyleBackColor = False
        '
        'optColor7
        '
        resources.ApplyResources(Me.optColor7, "optColor7")
        Me.optColor7.BackColor = System.Drawing.Color.DarkGreen
        Me.optColor7.ForeColor = System.Drawing.Color.Black
        Me.optColor7.Name = "optColor7"
        Me.optColor7.TabStop = True
        Me.optColor7.UseVisualStyleBackColor = False
        '
        'optColor6
        '
        resources.ApplyResources(Me.optColor6, "optColor6")
        Me.optColor6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optColor6.ForeColor = System.Drawing.Color.Black
        Me.optColor6.Name = "optColor6"
        Me.optColor6.TabStop = True
        Me.optColor6.UseVisualStyleBackColor = False
        '
        'optColor5
        '
        resources.ApplyResources(Me.optColor5, "optColor5")
        Me.optColor5.BackColor = System.Drawing.Color.Beige
        Me.optColor5.ForeColor = System.Drawing.Color.Black
        Me.optColor5.Name = "optColor5"
        Me.optColor5.TabStop = True
        Me.optColor5.UseVisualStyleBackColor = False
        '
        'optColor4
        '
        resources.ApplyResources(Me.optColor4, "optColor4")
        Me.optColor4.BackColor = System.Drawing.Color.SteelBlue
        Me.optColor4.ForeColor = System.Drawing.Color.Black
        Me.optColor4.Name = "optColor4"
        Me.optColor4.TabStop = True
        Me.optColor4.UseVisualStyleBackColor = False
        '
        'optColor3
        '
        resources.ApplyResources(Me.optColor3, "optColor3")
        Me.optColor3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.optColor3.ForeColor = System.Drawing.Color.Black
        Me.optColor3.Name = "optColor3"
        Me.optColor3.TabStop = True
        Me.optColor3.UseVisualStyleBackColor = False
        '
        'optColor2
        '
        resources.ApplyResources(Me.optColor2, "optColor2")
        Me.optColor2.BackColor = System.Drawing.Color.Gray
        Me.optColor2.ForeColor = System.Drawing.Color.Black
        Me.optColor2.Name = "optColor2"
        Me.optColor2.TabStop = True
        Me.optColor2.UseVisualStyleBackColor = False
        '
        'optColor1
        '
        resources.ApplyResources(Me.optColor1, "optColor1")
        Me.optColor1.BackColor = System.Drawing.Color.Gainsboro
        Me.optColor1.ForeColor = System.Drawing.Color.Black
        Me.optColor1.Name = "optColor1"
        Me.optColor1.TabStop = True
        Me.optColor1.UseVisualStyleBackColor = False
        '
        'cmbRowSpacing
        '
        resources.ApplyResources(Me.cmbRowSpacing, "cmbRowSpacing")
        Me.cmbRowSpacing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRowSpacing.FormattingEnabled = True
        Me.cmbRowSpacing.Items.AddRange(New Object() {resources.GetString("cmbRowSpacing.Items"), resources.GetString("cmbRowSpacing.Items1"), resources.GetString("cmbRowSpacing.Items2")})
        Me.cmbRowSpacing.Name = "cmbRowSpacing"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'cmbNumberOfItemsPerPage
        '
        resources.ApplyResources(Me.cmbNumberOfItemsPerPage, "cmbNumberOfItemsPerPage")
        Me.cmbNumberOfItemsPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumberOfItemsPerPage.FormattingEnabled = True
        Me.cmbNumberOfItemsPerPage.Items.AddRange(New Object() {resources.GetString("cmbNumberOfItemsPerPage.Items"), resources.GetString("cmbNumberOfItemsPerPage.Items1"), resources.GetString("cmbNumberOfItemsPerPage.Items2"), resources.GetString("cmbNumberOfItemsPerPage.Items3"), resources.GetString("cmbNumberOfItemsPerPage.Items4"), resources.GetString("cmbNumberOfItemsPerPage.Items5"), resources.GetString("cmbNumberOfItemsPerPage.Items6"), resources.GetString("cmbNumberOfItemsPerPage.Items7"), resources.GetString("cmbNumberOfItemsPerPage.Items8"), resources.GetString("cmbNumberOfItemsPerPage.Items9"), resources.GetString("cmbNumberOfItemsPerPage.Items10"), resources.GetString("cmbNumberOfItemsPerPage.Items11"), resources.GetString("cmbNumberOfItemsPerPage.Items12"), resources.GetString("cmbNumberOfItemsPerPage.Items13"), resources.GetString("cmbNumberOfItemsPerPage.Items14"), resources.GetString("cmbNumberOfItemsPerPage.Items15"), resources.GetString("cmbNumberOfItemsPerPage.Items16"), resources.GetString("cmbNumberOfItemsPerPage.Items17"), resources.GetString("cmbNumberOfItemsPerPage.Items18"), resources.GetString("cmbNumberOfItemsPerPage.Items19"), resources.GetString("cmbNumberOfItemsPerPage.Items20"), resources.GetString("cmbNumberOfItemsPerPage.Items21"), resources.GetString("cmbNumberOfItemsPerPage.Items22"), resources.GetString("cmbNumberOfItemsPerPage.Items23"), resources.GetString("cmbNumberOfItemsPerPage.Items24"), resources.GetString("cmbNumberOfItemsPerPage.Items25"), resources.GetString("cmbNumberOfItemsPerPage.Items26"), resources.GetString("cmbNumberOfItemsPerPage.Items27"), resources.GetString("cmbNumberOfItemsPerPage.Items28"), resources.GetString("cmbNumberOfItemsPerPage.Items29")})
        Me.cmbNumberOfItemsPerPage.Name = "cmbNumberOfItemsPerPage"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cmbInvoiceFontStyle
        '
        resources.ApplyResources(Me.cmbInvoiceFontStyle, "cmbInvoiceFontStyle")
        Me.cmbInvoiceFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceFontStyle.FormattingEnabled = True
        Me.cmbInvoiceFontStyle.Items.AddRange(New Object() {resources.GetString("cmbInvoiceFontStyle.Items"), resources.GetString("cmbInvoiceFontStyle.Items1"), resources.GetString("cmbInvoiceFontStyle.Items2"), resources.GetString("cmbInvoiceFontStyle.Items3"), resources.GetString("cmbInvoiceFontStyle.Items4"), resources.GetString("cmbInvoiceFontStyle.Items5"), resources.GetString("cmbInvoiceFontStyle.Items6"), resources.GetString("cmbInvoiceFontStyle.Items7"), resources.GetString("cmbInvoiceFontStyle.Items8"), resources.GetString("cmbInvoiceFontStyle.Items9"), resources.GetString("cmbInvoiceFontStyle.Items10")})
        Me.cmbInvoiceFontStyle.Name = "cmbInvoiceFontStyle"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cmbInvoiceFontSize
        '
        resources.ApplyResources(Me.cmbInvoiceFontSize, "cmbInvoiceFontSize")
        Me.cmbInvoiceFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceFontSize.FormattingEnabled = True
        Me.cmbInvoiceFontSize.Items.AddRange(New Object() {resources.GetString("cmbInvoiceFontSize.Items"), resources.GetString("cmbInvoiceFontSize.Items1"), resources.GetString("cmbInvoiceFontSize.Items2"), resources.GetString("cmbInvoiceFontSize.Items3"), resources.GetString("cmbInvoiceFontSize.Items4"), resources.GetString("cmbInvoiceFontSize.Items5"), resources.GetString("cmbInvoiceFontSize.Items6")})
        Me.cmbInvoiceFontSize.Name = "cmbInvoiceFontSize"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cmbInvoiceSize
        '
        resources.ApplyResources(Me.cmbInvoiceSize, "cmbInvoiceSize")
        Me.cmbInvoiceSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInvoiceSize.FormattingEnabled = True
        Me.cmbInvoiceSize.Items.AddRange(New Object() {resources.GetString("cmbInvoiceSize.Items"), resources.GetString("cmbInvoiceSize.Items1"), resources.GetString("cmbInvoiceSize.Items2"), resources.GetString("cmbInvoiceSize.Items3")})
        Me.cmbInvoiceSize.Name = "cmbInvoiceSize"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox0
        '
        resources.ApplyResources(Me.PictureBox0, "PictureBox0")
        Me.PictureBox0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.TabStop = False
        '
        'cmbTemplateFormat
        '
        resources.ApplyResources(Me.cmbTemplateFormat, "cmbTemplateFormat")
        Me.cmbTemplateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplateFormat.FormattingEnabled = True
        Me.cmbTemplateFormat.Items.AddRange(New Object() {resources.GetString("cmbTemplateFormat.Items"), resources.GetString("cmbTemplateFormat.Items1"), resources.GetString("cmbTemplateFormat.Items2"), resources.GetString("cmbTemplateFormat.Items3"), resources.GetString("cmbTemplateFormat.Items4"), resources.GetString("cmbTemplateFormat.Items5"), resources.GetString("cmbTemplateFormat.Items6"), resources.GetString("cmbTemplateFormat.Items7"), resources.GetString("cmbTemplateFormat.Items8"), resources.GetString("cmbTemplateFormat.Items9")})
        Me.cmbTemplateFormat.Name = "cmbTemplateFormat"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PictureBox6
        '
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'PictureBox7
        '
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.txtDCHeading)
        Me.GroupBox1.Controls.Add(Me.lbldelivery_challan_heading)
        Me.GroupBox1.Controls.Add(Me.txtTimeStamp)
        Me.GroupBox1.Controls.Add(Me.txtDueDate)
        Me.GroupBox1.Controls.Add(Me.chkDisplayCompanyHeader)
        Me.GroupBox1.Controls.Add(Me.txtDated)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.txtTaxNo3Label)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtSalesPersonLabel)
        Me.GroupBox1.Controls.Add(Me.txtBillTo)
        Me.GroupBox1.Controls.Add(Me.txtInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.txtSupplierInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.txtTaxNo2Label)
        Me.GroupBox1.Controls.Add(Me.txtPurchaserOrderNo)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtTaxNoLabel)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cmbCompanyLogoSize)
        Me.GroupBox1.Controls.Add(Me.lblCompanyLogoSize)
        Me.GroupBox1.Controls.Add(Me.txtSecondaryAddressLabel)
        Me.GroupBox1.Controls.Add(Me.chkDisplaySecondaryAddress)
        Me.GroupBox1.Controls.Add(Me.txtSalesOrderHeading)
        Me.GroupBox1.Controls.Add(Me.txtCreditNoteHeading)
        Me.GroupBox1.Controls.Add(Me.txtDebitNoteHeading)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtPurchaseHeading)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtDeliveryNoteHeading)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTaxInvoiceHeading)
        Me.GroupBox1.Controls.Add(Me.txtSalesInvoiceHeading)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkEnableInvoiceType)
        Me.GroupBox1.Controls.Add(Me.chkDisplayCompanyLogo)
        Me.GroupBox1.Controls.Add(Me.chkTimeStamp)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.chkDisplaySalesPerson)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblTaxInvoiceHeading)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtDCHeading
        '
        resources.ApplyResources(Me.txtDCHeading, "txtDCHeading")
        Me.txtDCHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDCHeading.Name = "txtDCHeading"
        '
        'lbldelivery_challan_heading
        '
        resources.ApplyResources(Me.lbldelivery_challan_heading, "lbldelivery_challan_heading")
        Me.lbldelivery_challan_heading.Name = "lbldelivery_challan_heading"
        '
        'txtTimeStamp
        '
        resources.ApplyResources(Me.txtTimeStamp, "txtTimeStamp")
        Me.txtTimeStamp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeStamp.Name = "txtTimeStamp"
        '
        'txtDueDate
        '
        resources.ApplyResources(Me.txtDueDate, "txtDueDate")
        Me.txtDueDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDueDate.Name = "txtDueDate"
        '
        'chkDisplayCompanyHeader
        '
        resources.ApplyResources(Me.chkDisplayCompanyHeader, "chkDisplayCompanyHeader")
        Me.chkDisplayCompanyHeader.Name = "chkDisplayCompanyHeader"
        Me.chkDisplayCompanyHeader.UseVisualStyleBackColor = True
        '
        'txtDated
        '
        resources.ApplyResources(Me.txtDated, "txtDated")
        Me.txtDated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDated.Name = "txtDated"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtTaxNo3Label
        '
        resources.ApplyResources(Me.txtTaxNo3Label, "txtTaxNo3Label")
        Me.txtTaxNo3Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxNo3Label.Name = "txtTaxNo3Label"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'txtSalesPersonLabel
        '
        resources.ApplyResources(Me.txtSalesPersonLabel, "txtSalesPersonLabel")
        Me.txtSalesPersonLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesPersonLabel.Name = "txtSalesPersonLabel"
        '
        'txtBillTo
        '
        resources.ApplyResources(Me.txtBillTo, "txtBillTo")
        Me.txtBillTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillTo.Name = "txtBillTo"
        '
        'txtInvoiceNo
        '
        resources.ApplyResources(Me.txtInvoiceNo, "txtInvoiceNo")
        Me.txtInvoiceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        '
        'txtSupplierInvoiceNo
        '
        resources.ApplyResources(Me.txtSupplierInvoiceNo, "txtSupplierInvoiceNo")
        Me.txtSupplierInvoiceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSupplierInvoiceNo.Name = "txtSupplierInvoiceNo"
        '
        'txtTaxNo2Label
        '
        resources.ApplyResources(Me.txtTaxNo2Label, "txtTaxNo2Label")
        Me.txtTaxNo2Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxNo2Label.Name = "txtTaxNo2Label"
        '
        'txtPurchaserOrderNo
        '
        resources.ApplyResources(Me.txtPurchaserOrderNo, "txtPurchaserOrderNo")
        Me.txtPurchaserOrderNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaserOrderNo.Name = "txtPurchaserOrderNo"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'txtTaxNoLabel
        '
        resources.ApplyResources(Me.txtTaxNoLabel, "txtTaxNoLabel")
        Me.txtTaxNoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxNoLabel.Name = "txtTaxNoLabel"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'cmbCompanyLogoSize
        '
        resources.ApplyResources(Me.cmbCompanyLogoSize, "cmbCompanyLogoSize")
        Me.cmbCompanyLogoSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompanyLogoSize.FormattingEnabled = True
        Me.cmbCompanyLogoSize.Items.AddRange(New Object() {resources.GetString("cmbCompanyLogoSize.Items"), resources.GetString("cmbCompanyLogoSize.Items1"), resources.GetString("cmbCompanyLogoSize.Items2")})
        Me.cmbCompanyLogoSize.Name = "cmbCompanyLogoSize"
        '
        'lblCompanyLogoSize
        '
        resources.ApplyResources(Me.lblCompanyLogoSize, "lblCompanyLogoSize")
        Me.lblCompanyLogoSize.Name = "lblCompanyLogoSize"
        '
        'txtSecondaryAddressLabel
        '
        resources.ApplyResources(Me.txtSecondaryAddressLabel, "txtSecondaryAddressLabel")
        Me.txtSecondaryAddressLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSecondaryAddressLabel.Name = "txtSecondaryAddressLabel"
        '
        'chkDisplaySecondaryAddress
        '
        resources.ApplyResources(Me.chkDisplaySecondaryAddress, "chkDisplaySecondaryAddress")
        Me.chkDisplaySecondaryAddress.Name = "chkDisplaySecondaryAddress"
        Me.chkDisplaySecondaryAddress.UseVisualStyleBackColor = True
        '
        'txtSalesOrderHeading
        '
        resources.ApplyResources(Me.txtSalesOrderHeading, "txtSalesOrderHeading")
        Me.txtSalesOrderHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesOrderHeading.Name = "txtSalesOrderHeading"
        '
        'txtCreditNoteHeading
        '
        resources.ApplyResources(Me.txtCreditNoteHeading, "txtCreditNoteHeading")
        Me.txtCreditNoteHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCreditNoteHeading.Name = "txtCreditNoteHeading"
        '
        'txtDebitNoteHeading
        '
        resources.ApplyResources(Me.txtDebitNoteHeading, "txtDebitNoteHeading")
        Me.txtDebitNoteHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDebitNoteHeading.Name = "txtDebitNoteHeading"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtPurchaseHeading
        '
        resources.ApplyResources(Me.txtPurchaseHeading, "txtPurchaseHeading")
        Me.txtPurchaseHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseHeading.Name = "txtPurchaseHeading"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtDeliveryNoteHeading
        '
        resources.ApplyResources(Me.txtDeliveryNoteHeading, "txtDeliveryNoteHeading")
        Me.txtDeliveryNoteHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryNoteHeading.Name = "txtDeliveryNoteHeading"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtTaxInvoiceHeading
        '
        resources.ApplyResources(Me.txtTaxInvoiceHeading, "txtTaxInvoiceHeading")
        Me.txtTaxInvoiceHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxInvoiceHeading.Name = "txtTaxInvoiceHeading"
        '
        'txtSalesInvoiceHeading
        '
        resources.ApplyResources(Me.txtSalesInvoiceHeading, "txtSalesInvoiceHeading")
        Me.txtSalesInvoiceHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesInvoiceHeading.Name = "txtSalesInvoiceHeading"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chkEnableInvoiceType
        '
        resources.ApplyResources(Me.chkEnableInvoiceType, "chkEnableInvoiceType")
        Me.chkEnableInvoiceType.Name = "chkEnableInvoiceType"
        Me.chkEnableInvoiceType.UseVisualStyleBackColor = True
        '
        'chkDisplayCompanyLogo
        '
        resources.ApplyResources(Me.chkDisplayCompanyLogo, "chkDisplayCompanyLogo")
        Me.chkDisplayCompanyLogo.Name = "chkDisplayCompanyLogo"
        Me.chkDisplayCompanyLogo.UseVisualStyleBackColor = True
        '
        'chkTimeStamp
        '
        resources.ApplyResources(Me.chkTimeStamp, "chkTimeStamp")
        Me.chkTimeStamp.Name = "chkTimeStamp"
        Me.chkTimeStamp.UseVisualStyleBackColor = True
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'chkDisplaySalesPerson
        '
        resources.ApplyResources(Me.chkDisplaySalesPerson, "chkDisplaySalesPerson")
        Me.chkDisplaySalesPerson.Name = "chkDisplaySalesPerson"
        Me.chkDisplaySalesPerson.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblTaxInvoiceHeading
        '
        resources.ApplyResources(Me.lblTaxInvoiceHeading, "lblTaxInvoiceHeading")
        Me.lblTaxInvoiceHeading.Name = "lblTaxInvoiceHeading"
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.chkDisplayTaxSummary)
        Me.TabPage4.Controls.Add(Me.chkEnableMultipleDiscount)
        Me.TabPage4.Controls.Add(Me.chkDisplayFreeItems)
        Me.TabPage4.Controls.Add(Me.txtFreeItems)
        Me.TabPage4.Controls.Add(Me.chkDisplayRatePer)
        Me.TabPage4.Controls.Add(Me.chkDisplayItemImage)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.nudDescColSize)
        Me.TabPage4.Controls.Add(Me.chkBatchExpiryFeature)
        Me.TabPage4.Controls.Add(Me.panelBatchExpiry)
        Me.TabPage4.Controls.Add(Me.chkIncludeServiceUnitsInTotalQuantity)
        Me.TabPage4.Controls.Add(Me.chkDisplayWarehouse)
        Me.TabPage4.Controls.Add(Me.txtWarehouseLabel)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.chkDisplayTax)
        Me.TabPage4.Controls.Add(Me.chkDisplayHSNSummary)
        Me.TabPage4.Controls.Add(Me.chkMRP)
        Me.TabPage4.Controls.Add(Me.chkRateIncTax)
        Me.TabPage4.Controls.Add(Me.chkDiscountValueInDiscountColumn)
        Me.TabPage4.Controls.Add(Me.chkDisplayDiscountPercent)
        Me.TabPage4.Controls.Add(Me.chkDisplaySeparateCGSTSGSTIGSTColumns)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.chkTaxableValue)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.chkRate)
        Me.TabPage4.Controls.Add(Me.lblUnits)
        Me.TabPage4.Controls.Add(Me.chkQuantity)
        Me.TabPage4.Controls.Add(Me.chkSKU)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.lblInfo)
        Me.TabPage4.Controls.Add(Me.txtBarcodeLable)
        Me.TabPage4.Controls.Add(Me.txtSGSTTaxAccountLabel)
        Me.TabPage4.Controls.Add(Me.txtMRP)
        Me.TabPage4.Controls.Add(Me.txtRateIncTax)
        Me.TabPage4.Controls.Add(Me.txtTaxAmount)
        Me.TabPage4.Controls.Add(Me.txtTaxRate)
        Me.TabPage4.Controls.Add(Me.txtTaxableValue)
        Me.TabPage4.Controls.Add(Me.txtTax)
        Me.TabPage4.Controls.Add(Me.txtDiscountPercentage)
        Me.TabPage4.Controls.Add(Me.txtAmount)
        Me.TabPage4.Controls.Add(Me.txtRate)
        Me.TabPage4.Controls.Add(Me.txtUnits)
        Me.TabPage4.Controls.Add(Me.txtQuantity)
        Me.TabPage4.Controls.Add(Me.txtSKU)
        Me.TabPage4.Controls.Add(Me.txtDescription)
        Me.TabPage4.Controls.Add(Me.txtSrNo)
        Me.TabPage4.Controls.Add(Me.pnlMultiDiscount)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkDisplayTaxSummary
        '
        resources.ApplyResources(Me.chkDisplayTaxSummary, "chkDisplayTaxSummary")
        Me.chkDisplayTaxSummary.Name = "chkDisplayTaxSummary"
        Me.chkDisplayTaxSummary.UseVisualStyleBackColor = True
        '
        'chkEnableMultipleDiscount
        '
        resources.ApplyResources(Me.chkEnableMultipleDiscount, "chkEnableMultipleDiscount")
        Me.chkEnableMultipleDiscount.Name = "chkEnableMultipleDiscount"
        Me.chkEnableMultipleDiscount.UseVisualStyleBackColor = True
        '
        'chkDisplayFreeItems
        '
        resources.ApplyResources(Me.chkDisplayFreeItems, "chkDisplayFreeItems")
        Me.chkDisplayFreeItems.Name = "chkDisplayFreeItems"
        Me.chkDisplayFreeItems.UseVisualStyleBackColor = True
        '
        'txtFreeItems
        '
        resources.ApplyResources(Me.txtFreeItems, "txtFreeItems")
        Me.txtFreeItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFreeItems.Name = "txtFreeItems"
        '
        'chkDisplayRatePer
        '
        resources.ApplyResources(Me.chkDisplayRatePer, "chkDisplayRatePer")
        Me.chkDisplayRatePer.Name = "chkDisplayRatePer"
        Me.chkDisplayRatePer.UseVisualStyleBackColor = True
        '
        'chkDisplayItemImage
        '
        resources.ApplyResources(Me.chkDisplayItemImage, "chkDisplayItemImage")
        Me.chkDisplayItemImage.Name = "chkDisplayItemImage"
        Me.chkDisplayItemImage.UseVisualStyleBackColor = True
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'nudDescColSize
        '
        resources.ApplyResources(Me.nudDescColSize, "nudDescColSize")
        Me.nudDescColSize.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudDescColSize.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDescColSize.Name = "nudDescColSize"
        Me.nudDescColSize.TabStop = False
        Me.nudDescColSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkBatchExpiryFeature
        '
        resources.ApplyResources(Me.chkBatchExpiryFeature, "chkBatchExpiryFeature")
        Me.chkBatchExpiryFeature.Name = "chkBatchExpiryFeature"
        Me.chkBatchExpiryFeature.UseVisualStyleBackColor = True
        '
        'panelBatchExpiry
        '
        resources.ApplyResources(Me.panelBatchExpiry, "panelBatchExpiry")
        Me.panelBatchExpiry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayCountInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayHeightInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayWeightInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayExpDateInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayMfgDateInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayBrandInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.chkDisplayBatchInInvoice)
        Me.panelBatchExpiry.Controls.Add(Me.lblBatchFilter)
        Me.panelBatchExpiry.Controls.Add(Me.cmbBatchFilter)
        Me.panelBatchExpiry.Controls.Add(Me.LinkLabel2)
        Me.panelBatchExpiry.Controls.Add(Me.chkCount)
        Me.panelBatchExpiry.Controls.Add(Me.txtCount)
        Me.panelBatchExpiry.Controls.Add(Me.chkHeight)
        Me.panelBatchExpiry.Controls.Add(Me.txtHeight)
        Me.panelBatchExpiry.Controls.Add(Me.chkWeight)
        Me.panelBatchExpiry.Controls.Add(Me.txtWeight)
        Me.panelBatchExpiry.Controls.Add(Me.txtExpDate)
        Me.panelBatchExpiry.Controls.Add(Me.txtMfgDate)
        Me.panelBatchExpiry.Controls.Add(Me.pnlMfgDateFormat)
        Me.panelBatchExpiry.Controls.Add(Me.pnlExpDateFormat)
        Me.panelBatchExpiry.Controls.Add(Me.chkMfgDate)
        Me.panelBatchExpiry.Controls.Add(Me.chkExpDate)
        Me.panelBatchExpiry.Controls.Add(Me.txtBrand)
        Me.panelBatchExpiry.Controls.Add(Me.chkBrand)
        Me.panelBatchExpiry.Controls.Add(Me.txtBatch)
        Me.panelBatchExpiry.Controls.Add(Me.lblBatch)
        Me.panelBatchExpiry.Controls.Add(Me.lblWeightExample)
        Me.panelBatchExpiry.Controls.Add(Me.lblCountExample)
        Me.panelBatchExpiry.Controls.Add(Me.lblHeightExample)
        Me.panelBatchExpiry.Controls.Add(Me.Label57)
        Me.panelBatchExpiry.Name = "panelBatchExpiry"
        '
        'chkDisplayCountInInvoice
        '
        resources.ApplyResources(Me.chkDisplayCountInInvoice, "chkDisplayCountInInvoice")
        Me.chkDisplayCountInInvoice.Checked = True
        Me.chkDisplayCountInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayCountInInvoice.Name = "chkDisplayCountInInvoice"
        Me.chkDisplayCountInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayHeightInInvoice
        '
        resources.ApplyResources(Me.chkDisplayHeightInInvoice, "chkDisplayHeightInInvoice")
        Me.chkDisplayHeightInInvoice.Checked = True
        Me.chkDisplayHeightInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayHeightInInvoice.Name = "chkDisplayHeightInInvoice"
        Me.chkDisplayHeightInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayWeightInInvoice
        '
        resources.ApplyResources(Me.chkDisplayWeightInInvoice, "chkDisplayWeightInInvoice")
        Me.chkDisplayWeightInInvoice.Checked = True
        Me.chkDisplayWeightInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayWeightInInvoice.Name = "chkDisplayWeightInInvoice"
        Me.chkDisplayWeightInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayExpDateInInvoice
        '
        resources.ApplyResources(Me.chkDisplayExpDateInInvoice, "chkDisplayExpDateInInvoice")
        Me.chkDisplayExpDateInInvoice.Checked = True
        Me.chkDisplayExpDateInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayExpDateInInvoice.Name = "chkDisplayExpDateInInvoice"
        Me.chkDisplayExpDateInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayMfgDateInInvoice
        '
        resources.ApplyResources(Me.chkDisplayMfgDateInInvoice, "chkDisplayMfgDateInInvoice")
        Me.chkDisplayMfgDateInInvoice.Checked = True
        Me.chkDisplayMfgDateInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayMfgDateInInvoice.Name = "chkDisplayMfgDateInInvoice"
        Me.chkDisplayMfgDateInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayBrandInInvoice
        '
        resources.ApplyResources(Me.chkDisplayBrandInInvoice, "chkDisplayBrandInInvoice")
        Me.chkDisplayBrandInInvoice.Checked = True
        Me.chkDisplayBrandInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayBrandInInvoice.Name = "chkDisplayBrandInInvoice"
        Me.chkDisplayBrandInInvoice.UseVisualStyleBackColor = True
        '
        'chkDisplayBatchInInvoice
        '
        resources.ApplyResources(Me.chkDisplayBatchInInvoice, "chkDisplayBatchInInvoice")
        Me.chkDisplayBatchInInvoice.Checked = True
        Me.chkDisplayBatchInInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayBatchInInvoice.Name = "chkDisplayBatchInInvoice"
        Me.chkDisplayBatchInInvoice.UseVisualStyleBackColor = True
        '
        'lblBatchFilter
        '
        resources.ApplyResources(Me.lblBatchFilter, "lblBatchFilter")
        Me.lblBatchFilter.Name = "lblBatchFilter"
        '
        'cmbBatchFilter
        '
        resources.ApplyResources(Me.cmbBatchFilter, "cmbBatchFilter")
        Me.cmbBatchFilter.FormattingEnabled = True
        Me.cmbBatchFilter.Name = "cmbBatchFilter"
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'chkCount
        '
        resources.ApplyResources(Me.chkCount, "chkCount")
        Me.chkCount.Name = "chkCount"
        Me.chkCount.UseVisualStyleBackColor = True
        '
        'txtCount
        '
        resources.ApplyResources(Me.txtCount, "txtCount")
        Me.txtCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCount.Name = "txtCount"
        '
        'chkHeight
        '
        resources.ApplyResources(Me.chkHeight, "chkHeight")
        Me.chkHeight.Name = "chkHeight"
        Me.chkHeight.UseVisualStyleBackColor = True
        '
        'txtHeight
        '
        resources.ApplyResources(Me.txtHeight, "txtHeight")
        Me.txtHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeight.Name = "txtHeight"
        '
        'chkWeight
        '
        resources.ApplyResources(Me.chkWeight, "chkWeight")
        Me.chkWeight.Name = "chkWeight"
        Me.chkWeight.UseVisualStyleBackColor = True
        '
        'txtWeight
        '
        resources.ApplyResources(Me.txtWeight, "txtWeight")
        Me.txtWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeight.Name = "txtWeight"
        '
        'txtExpDate
        '
        resources.ApplyResources(Me.txtExpDate, "txtExpDate")
        Me.txtExpDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpDate.Name = "txtExpDate"
        '
        'txtMfgDate
        '
        resources.ApplyResources(Me.txtMfgDate, "txtMfgDate")
        Me.txtMfgDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfgDate.Name = "txtMfgDate"
        '
        'pnlMfgDateFormat
        '
        resources.ApplyResources(Me.pnlMfgDateFormat, "pnlMfgDateFormat")
        Me.pnlMfgDateFormat.Controls.Add(Me.rdoMfg_MM_yyyy)
        Me.pnlMfgDateFormat.Controls.Add(Me.rdoMfg_MM_dd_yyyy)
        Me.pnlMfgDateFormat.Controls.Add(Me.rdoMfg_dd_MM_yyyy)
        Me.pnlMfgDateFormat.Name = "pnlMfgDateFormat"
        '
        'rdoMfg_MM_yyyy
        '
        resources.ApplyResources(Me.rdoMfg_MM_yyyy, "rdoMfg_MM_yyyy")
        Me.rdoMfg_MM_yyyy.Checked = True
        Me.rdoMfg_MM_yyyy.Name = "rdoMfg_MM_yyyy"
        Me.rdoMfg_MM_yyyy.TabStop = True
        Me.rdoMfg_MM_yyyy.UseVisualStyleBackColor = True
        '
        'rdoMfg_MM_dd_yyyy
        '
        resources.ApplyResources(Me.rdoMfg_MM_dd_yyyy, "rdoMfg_MM_dd_yyyy")
        Me.rdoMfg_MM_dd_yyyy.Name = "rdoMfg_MM_dd_yyyy"
        Me.rdoMfg_MM_dd_yyyy.UseVisualStyleBackColor = True
        '
        'rdoMfg_dd_MM_yyyy
        '
        resources.ApplyResources(Me.rdoMfg_dd_MM_yyyy, "rdoMfg_dd_MM_yyyy")
        Me.rdoMfg_dd_MM_yyyy.Name = "rdoMfg_dd_MM_yyyy"
        Me.rdoMfg_dd_MM_yyyy.UseVisualStyleBackColor = True
        '
        'pnlExpDateFormat
        '
        resources.ApplyResources(Me.pnlExpDateFormat, "pnlExpDateFormat")
        Me.pnlExpDateFormat.Controls.Add(Me.rdoExp_MM_dd_yyyy)
        Me.pnlExpDateFormat.Controls.Add(Me.rdoExp_MM_yyyy)
        Me.pnlExpDateFormat.Controls.Add(Me.rdoExp_dd_MM_yyyy)
        Me.pnlExpDateFormat.Name = "pnlExpDateFormat"
        '
        'rdoExp_MM_dd_yyyy
        '
        resources.ApplyResources(Me.rdoExp_MM_dd_yyyy, "rdoExp_MM_dd_yyyy")
        Me.rdoExp_MM_dd_yyyy.Name = "rdoExp_MM_dd_yyyy"
        Me.rdoExp_MM_dd_yyyy.UseVisualStyleBackColor = True
        '
        'rdoExp_MM_yyyy
        '
        resources.ApplyResources(Me.rdoExp_MM_yyyy, "rdoExp_MM_yyyy")
        Me.rdoExp_MM_yyyy.Checked = True
        Me.rdoExp_MM_yyyy.Name = "rdoExp_MM_yyyy"
        Me.rdoExp_MM_yyyy.TabStop = True
        Me.rdoExp_MM_yyyy.UseVisualStyleBackColor = True
        '
        'rdoExp_dd_MM_yyyy
        '
        resources.ApplyResources(Me.rdoExp_dd_MM_yyyy, "rdoExp_dd_MM_yyyy")
        Me.rdoExp_dd_MM_yyyy.Name = "rdoExp_dd_MM_yyyy"
        Me.rdoExp_dd_MM_yyyy.UseVisualStyleBackColor = True
        '
        'chkMfgDate
        '
        resources.ApplyResources(Me.chkMfgDate, "chkMfgDate")
        Me.chkMfgDate.Name = "chkMfgDate"
        Me.chkMfgDate.UseVisualStyleBackColor = True
        '
        'chkExpDate
        '
        resources.ApplyResources(Me.chkExpDate, "chkExpDate")
        Me.chkExpDate.Name = "chkExpDate"
        Me.chkExpDate.UseVisualStyleBackColor = True
        '
        'txtBrand
        '
        resources.ApplyResources(Me.txtBrand, "txtBrand")
        Me.txtBrand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBrand.Name = "txtBrand"
        '
        'chkBrand
        '
        resources.ApplyResources(Me.chkBrand, "chkBrand")
        Me.chkBrand.Name = "chkBrand"
        Me.chkBrand.UseVisualStyleBackColor = True
        '
        'txtBatch
        '
        resources.ApplyResources(Me.txtBatch, "txtBatch")
        Me.txtBatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBatch.Name = "txtBatch"
        '
        'lblBatch
        '
        resources.ApplyResources(Me.lblBatch, "lblBatch")
        Me.lblBatch.Name = "lblBatch"
        '
        'lblWeightExample
        '
        resources.ApplyResources(Me.lblWeightExample, "lblWeightExample")
        Me.lblWeightExample.ForeColor = System.Drawing.Color.Black
        Me.lblWeightExample.Name = "lblWeightExample"
        '
        'lblCountExample
        '
        resources.ApplyResources(Me.lblCountExample, "lblCountExample")
        Me.lblCountExample.ForeColor = System.Drawing.Color.Black
        Me.lblCountExample.Name = "lblCountExample"
        '
        'lblHeightExample
        '
        resources.ApplyResources(Me.lblHeightExample, "lblHeightExample")
        Me.lblHeightExample.ForeColor = System.Drawing.Color.Black
        Me.lblHeightExample.Name = "lblHeightExample"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'chkIncludeServiceUnitsInTotalQuantity
        '
        resources.ApplyResources(Me.chkIncludeServiceUnitsInTotalQuantity, "chkIncludeServiceUnitsInTotalQuantity")
        Me.chkIncludeServiceUnitsInTotalQuantity.Name = "chkIncludeServiceUnitsInTotalQuantity"
        Me.chkIncludeServiceUnitsInTotalQuantity.UseVisualStyleBackColor = True
        '
        'chkDisplayWarehouse
        '
        resources.ApplyResources(Me.chkDisplayWarehouse, "chkDisplayWarehouse")
        Me.chkDisplayWarehouse.Name = "chkDisplayWarehouse"
        Me.chkDisplayWarehouse.UseVisualStyleBackColor = True
        '
        'txtWarehouseLabel
        '
        resources.ApplyResources(Me.txtWarehouseLabel, "txtWarehouseLabel")
        Me.txtWarehouseLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWarehouseLabel.Name = "txtWarehouseLabel"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'chkDisplayTax
        '
        resources.ApplyResources(Me.chkDisplayTax, "chkDisplayTax")
        Me.chkDisplayTax.Name = "chkDisplayTax"
        Me.chkDisplayTax.UseVisualStyleBackColor = True
        '
        'chkDisplayHSNSummary
        '
        resources.ApplyResources(Me.chkDisplayHSNSummary, "chkDisplayHSNSummary")
        Me.chkDisplayHSNSummary.Name = "chkDisplayHSNSummary"
        Me.chkDisplayHSNSummary.UseVisualStyleBackColor = True
        '
        'chkMRP
        '
        resources.ApplyResources(Me.chkMRP, "chkMRP")
        Me.chkMRP.Name = "chkMRP"
        Me.chkMRP.UseVisualStyleBackColor = True
        '
        'chkRateIncTax
        '
        resources.ApplyResources(Me.chkRateIncTax, "chkRateIncTax")
        Me.chkRateIncTax.Name = "chkRateIncTax"
        Me.chkRateIncTax.UseVisualStyleBackColor = True
        '
        'chkDiscountValueInDiscountColumn
        '
        resources.ApplyResources(Me.chkDiscountValueInDiscountColumn, "chkDiscountValueInDiscountColumn")
        Me.chkDiscountValueInDiscountColumn.Name = "chkDiscountValueInDiscountColumn"
        Me.chkDiscountValueInDiscountColumn.UseVisualStyleBackColor = True
        '
        'chkDisplayDiscountPercent
        '
        resources.ApplyResources(Me.chkDisplayDiscountPercent, "chkDisplayDiscountPercent")
        Me.chkDisplayDiscountPercent.Name = "chkDisplayDiscountPercent"
        Me.chkDisplayDiscountPercent.UseVisualStyleBackColor = True
        '
        'chkDisplaySeparateCGSTSGSTIGSTColumns
        '
        resources.ApplyResources(Me.chkDisplaySeparateCGSTSGSTIGSTColumns, "chkDisplaySeparateCGSTSGSTIGSTColumns")
        Me.chkDisplaySeparateCGSTSGSTIGSTColumns.Name = "chkDisplaySeparateCGSTSGSTIGSTColumns"
        Me.chkDisplaySeparateCGSTSGSTIGSTColumns.UseVisualStyleBackColor = True
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'chkTaxableValue
        '
        resources.ApplyResources(Me.chkTaxableValue, "chkTaxableValue")
        Me.chkTaxableValue.Name = "chkTaxableValue"
        Me.chkTaxableValue.UseVisualStyleBackColor = True
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'chkRate
        '
        resources.ApplyResources(Me.chkRate, "chkRate")
        Me.chkRate.Name = "chkRate"
        Me.chkRate.UseVisualStyleBackColor = True
        '
        'lblUnits
        '
        resources.ApplyResources(Me.lblUnits, "lblUnits")
        Me.lblUnits.Name = "lblUnits"
        '
        'chkQuantity
        '
        resources.ApplyResources(Me.chkQuantity, "chkQuantity")
        Me.chkQuantity.Name = "chkQuantity"
        Me.chkQuantity.UseVisualStyleBackColor = True
        '
        'chkSKU
        '
        resources.ApplyResources(Me.chkSKU, "chkSKU")
        Me.chkSKU.Name = "chkSKU"
        Me.chkSKU.UseVisualStyleBackColor = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'lblInfo
        '
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Name = "lblInfo"
        '
        'txtBarcodeLable
        '
        resources.ApplyResources(Me.txtBarcodeLable, "txtBarcodeLable")
        Me.txtBarcodeLable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcodeLable.Name = "txtBarcodeLable"
        '
        'txtSGSTTaxAccountLabel
        '
        resources.ApplyResources(Me.txtSGSTTaxAccountLabel, "txtSGSTTaxAccountLabel")
        Me.txtSGSTTaxAccountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSGSTTaxAccountLabel.Name = "txtSGSTTaxAccountLabel"
        '
        'txtMRP
        '
        resources.ApplyResources(Me.txtMRP, "txtMRP")
        Me.txtMRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMRP.Name = "txtMRP"
        '
        'txtRateIncTax
        '
        resources.ApplyResources(Me.txtRateIncTax, "txtRateIncTax")
        Me.txtRateIncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateIncTax.Name = "txtRateIncTax"
        '
        'txtTaxAmount
        '
        resources.ApplyResources(Me.txtTaxAmount, "txtTaxAmount")
        Me.txtTaxAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAmount.Name = "txtTaxAmount"
        '
        'txtTaxRate
        '
        resources.ApplyResources(Me.txtTaxRate, "txtTaxRate")
        Me.txtTaxRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxRate.Name = "txtTaxRate"
        '
        'txtTaxableValue
        '
        resources.ApplyResources(Me.txtTaxableValue, "txtTaxableValue")
        Me.txtTaxableValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxableValue.Name = "txtTaxableValue"
        '
        'txtTax
        '
        resources.ApplyResources(Me.txtTax, "txtTax")
        Me.txtTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTax.Name = "txtTax"
        '
        'txtDiscountPercentage
        '
        resources.ApplyResources(Me.txtDiscountPercentage, "txtDiscountPercentage")
        Me.txtDiscountPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscountPercentage.Name = "txtDiscountPercentage"
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount.Name = "txtAmount"
        '
        'txtRate
        '
        resources.ApplyResources(Me.txtRate, "txtRate")
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate.Name = "txtRate"
        '
        'txtUnits
        '
        resources.ApplyResources(Me.txtUnits, "txtUnits")
        Me.txtUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnits.Name = "txtUnits"
        '
        'txtQuantity
        '
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuantity.Name = "txtQuantity"
        '
        'txtSKU
        '
        resources.ApplyResources(Me.txtSKU, "txtSKU")
        Me.txtSKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSKU.Name = "txtSKU"
        '
        'txtDescription
        '
        resources.ApplyResources(Me.txtDescription, "txtDescription")
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Name = "txtDescription"
        '
        'txtSrNo
        '
        resources.ApplyResources(Me.txtSrNo, "txtSrNo")
        Me.txtSrNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSrNo.Name = "txtSrNo"
        '
        'pnlMultiDiscount
        '
        resources.ApplyResources(Me.pnlMultiDiscount, "pnlMultiDiscount")
        Me.pnlMultiDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMultiDiscount.Controls.Add(Me.nudDis1ColSize)
        Me.pnlMultiDiscount.Controls.Add(Me.nudDis2ColSize)
        Me.pnlMultiDiscount.Controls.Add(Me.lblMultiDiscount1)
        Me.pnlMultiDiscount.Controls.Add(Me.txtDiscount1)
        Me.pnlMultiDiscount.Controls.Add(Me.nudDis3ColSize)
        Me.pnlMultiDiscount.Controls.Add(Me.txtDiscount2)
        Me.pnlMultiDiscount.Controls.Add(Me.lblMultiDiscount2)
        Me.pnlMultiDiscount.Controls.Add(Me.lblMultiDiscount3)
        Me.pnlMultiDiscount.Controls.Add(Me.txtDiscount3)
        Me.pnlMultiDiscount.Controls.Add(Me.chkDisplayMultipleDiscountInSingleColumn)
        Me.pnlMultiDiscount.Name = "pnlMultiDiscount"
        '
        'nudDis1ColSize
        '
        resources.ApplyResources(Me.nudDis1ColSize, "nudDis1ColSize")
        Me.nudDis1ColSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudDis1ColSize.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudDis1ColSize.Name = "nudDis1ColSize"
        Me.nudDis1ColSize.TabStop = False
        Me.nudDis1ColSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'nudDis2ColSize
        '
        resources.ApplyResources(Me.nudDis2ColSize, "nudDis2ColSize")
        Me.nudDis2ColSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudDis2ColSize.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudDis2ColSize.Name = "nudDis2ColSize"
        Me.nudDis2ColSize.TabStop = False
        Me.nudDis2ColSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'lblMultiDiscount1
        '
        resources.ApplyResources(Me.lblMultiDiscount1, "lblMultiDiscount1")
        Me.lblMultiDiscount1.Name = "lblMultiDiscount1"
        '
        'txtDiscount1
        '
        resources.ApplyResources(Me.txtDiscount1, "txtDiscount1")
        Me.txtDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscount1.Name = "txtDiscount1"
        '
        'nudDis3ColSize
        '
        resources.ApplyResources(Me.nudDis3ColSize, "nudDis3ColSize")
        Me.nudDis3ColSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudDis3ColSize.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudDis3ColSize.Name = "nudDis3ColSize"
        Me.nudDis3ColSize.TabStop = False
        Me.nudDis3ColSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'txtDiscount2
        '
        resources.ApplyResources(Me.txtDiscount2, "txtDiscount2")
        Me.txtDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscount2.Name = "txtDiscount2"
        '
        'lblMultiDiscount2
        '
        resources.ApplyResources(Me.lblMultiDiscount2, "lblMultiDiscount2")
        Me.lblMultiDiscount2.Name = "lblMultiDiscount2"
        '
        'lblMultiDiscount3
        '
        resources.ApplyResources(Me.lblMultiDiscount3, "lblMultiDiscount3")
        Me.lblMultiDiscount3.Name = "lblMultiDiscount3"
        '
        'txtDiscount3
        '
        resources.ApplyResources(Me.txtDiscount3, "txtDiscount3")
        Me.txtDiscount3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscount3.Name = "txtDiscount3"
        '
        'chkDisplayMultipleDiscountInSingleColumn
        '
        resources.ApplyResources(Me.chkDisplayMultipleDiscountInSingleColumn, "chkDisplayMultipleDiscountInSingleColumn")
        Me.chkDisplayMultipleDiscountInSingleColumn.Name = "chkDisplayMultipleDiscountInSingleColumn"
        Me.chkDisplayMultipleDiscountInSingleColumn.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkDisplayTaxAmountInWords)
        Me.GroupBox2.Controls.Add(Me.chkDisplayAmountInWords)
        Me.GroupBox2.Controls.Add(Me.chkDisplayCompanySignature)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.txtDeliveryChallanFooter)
        Me.GroupBox2.Controls.Add(Me.txtRemarks)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txtSubtotal)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.txtDeliveryNoteFooter)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.txtSecondaryUnit)
        Me.GroupBox2.Controls.Add(Me.lblCurrencySubunit)
        Me.GroupBox2.Controls.Add(Me.cmbNumberingSystem)
        Me.GroupBox2.Controls.Add(Me.lblNumberingSystem)
        Me.GroupBox2.Controls.Add(Me.txtPurchaseFooter)
        Me.GroupBox2.Controls.Add(Me.txtEstimateFooter)
        Me.GroupBox2.Controls.Add(Me.txtPurchaseOrderFooter)
        Me.GroupBox2.Controls.Add(Me.txtInvoiceFooter)
        Me.GroupBox2.Controls.Add(Me.txtGeneratedBy)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtAuthorizedSignatory)
        Me.GroupBox2.Controls.Add(Me.chkDisplayAuthSignInNextLine)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkDisplayTaxAmountInWords
        '
        resources.ApplyResources(Me.chkDisplayTaxAmountInWords, "chkDisplayTaxAmountInWords")
        Me.chkDisplayTaxAmountInWords.Name = "chkDisplayTaxAmountInWords"
        Me.chkDisplayTaxAmountInWords.UseVisualStyleBackColor = True
        '
        'chkDisplayAmountInWords
        '
        resources.ApplyResources(Me.chkDisplayAmountInWords, "chkDisplayAmountInWords")
        Me.chkDisplayAmountInWords.Name = "chkDisplayAmountInWords"
        Me.chkDisplayAmountInWords.UseVisualStyleBackColor = True
        '
        'chkDisplayCompanySignature
        '
        resources.ApplyResources(Me.chkDisplayCompanySignature, "chkDisplayCompanySignature")
        Me.chkDisplayCompanySignature.Name = "chkDisplayCompanySignature"
        Me.chkDisplayCompanySignature.UseVisualStyleBackColor = True
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'txtDeliveryChallanFooter
        '
        resources.ApplyResources(Me.txtDeliveryChallanFooter, "txtDeliveryChallanFooter")
        Me.txtDeliveryChallanFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryChallanFooter.Name = "txtDeliveryChallanFooter"
        '
        'txtRemarks
        '
        resources.ApplyResources(Me.txtRemarks, "txtRemarks")
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Name = "txtRemarks"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.txtNarrationWhileConvertingPOToPurchase)
        Me.GroupBox3.Controls.Add(Me.txtNarrationWhileConvertingEstimateToInvoice)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtNarrationWhileConvertingPOToPurchase
        '
        resources.ApplyResources(Me.txtNarrationWhileConvertingPOToPurchase, "txtNarrationWhileConvertingPOToPurchase")
        Me.txtNarrationWhileConvertingPOToPurchase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarrationWhileConvertingPOToPurchase.Name = "txtNarrationWhileConvertingPOToPurchase"
        '
        'txtNarrationWhileConvertingEstimateToInvoice
        '
        resources.ApplyResources(Me.txtNarrationWhileConvertingEstimateToInvoice, "txtNarrationWhileConvertingEstimateToInvoice")
        Me.txtNarrationWhileConvertingEstimateToInvoice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarrationWhileConvertingEstimateToInvoice.Name = "txtNarrationWhileConvertingEstimateToInvoice"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'txtTotal
        '
        resources.ApplyResources(Me.txtTotal, "txtTotal")
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Name = "txtTotal"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'txtSubtotal
        '
        resources.ApplyResources(Me.txtSubtotal, "txtSubtotal")
        Me.txtSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubtotal.Name = "txtSubtotal"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'txtDeliveryNoteFooter
        '
        resources.ApplyResources(Me.txtDeliveryNoteFooter, "txtDeliveryNoteFooter")
        Me.txtDeliveryNoteFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeliveryNoteFooter.Name = "txtDeliveryNoteFooter"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtSecondaryUnit
        '
        resources.ApplyResources(Me.txtSecondaryUnit, "txtSecondaryUnit")
        Me.txtSecondaryUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSecondaryUnit.Name = "txtSecondaryUnit"
        '
        'lblCurrencySubunit
        '
        resources.ApplyResources(Me.lblCurrencySubunit, "lblCurrencySubunit")
        Me.lblCurrencySubunit.Name = "lblCurrencySubunit"
        '
        'cmbNumberingSystem
        '
        resources.ApplyResources(Me.cmbNumberingSystem, "cmbNumberingSystem")
        Me.cmbNumberingSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumberingSystem.FormattingEnabled = True
        Me.cmbNumberingSystem.Items.AddRange(New Object() {resources.GetString("cmbNumberingSystem.Items"), resources.GetString("cmbNumberingSystem.Items1")})
        Me.cmbNumberingSystem.Name = "cmbNumberingSystem"
        '
        'lblNumberingSystem
        '
        resources.ApplyResources(Me.lblNumberingSystem, "lblNumberingSystem")
        Me.lblNumberingSystem.Name = "lblNumberingSystem"
        '
        'txtPurchaseFooter
        '
        resources.ApplyResources(Me.txtPurchaseFooter, "txtPurchaseFooter")
        Me.txtPurchaseFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseFooter.Name = "txtPurchaseFooter"
        '
        'txtEstimateFooter
        '
        resources.ApplyResources(Me.txtEstimateFooter, "txtEstimateFooter")
        Me.txtEstimateFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimateFooter.Name = "txtEstimateFooter"
        '
        'txtPurchaseOrderFooter
        '
        resources.ApplyResources(Me.txtPurchaseOrderFooter, "txtPurchaseOrderFooter")
        Me.txtPurchaseOrderFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchaseOrderFooter.Name = "txtPurchaseOrderFooter"
        '
        'txtInvoiceFooter
        '
        resources.ApplyResources(Me.txtInvoiceFooter, "txtInvoiceFooter")
        Me.txtInvoiceFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceFooter.Name = "txtInvoiceFooter"
        '
        'txtGeneratedBy
        '
        resources.ApplyResources(Me.txtGeneratedBy, "txtGeneratedBy")
        Me.txtGeneratedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGeneratedBy.Name = "txtGeneratedBy"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtAuthorizedSignatory
        '
        resources.ApplyResources(Me.txtAuthorizedSignatory, "txtAuthorizedSignatory")
        Me.txtAuthorizedSignatory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAuthorizedSignatory.Name = "txtAuthorizedSignatory"
        '
        'chkDisplayAuthSignInNextLine
        '
        resources.ApplyResources(Me.chkDisplayAuthSignInNextLine, "chkDisplayAuthSignInNextLine")
        Me.chkDisplayAuthSignInNextLine.Name = "chkDisplayAuthSignInNextLine"
        Me.chkDisplayAuthSignInNextLine.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayDispatchDetails)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelDispatchDetails)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlGstOfflineTool)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayDueDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayItemDescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayItemName)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayNarration)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayNetAmount)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayOutstandingAmount)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayPaidStamp)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayReceiptPaymentDetails)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayLast3ReceiptPaymentDetails)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayInvoiceNoInReceiptPaymentSRPR)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayAccountNameWihtoutSubgroup)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayBatchExpiryAsDescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkDisplayeInvoicingQRCode)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'chkDisplayDispatchDetails
        '
        resources.ApplyResources(Me.chkDisplayDispatchDetails, "chkDisplayDispatchDetails")
        Me.chkDisplayDispatchDetails.Name = "chkDisplayDispatchDetails"
        Me.chkDisplayDispatchDetails.UseVisualStyleBackColor = True
        '
        'panelDispatchDetails
        '
        resources.ApplyResources(Me.panelDispatchDetails, "panelDispatchDetails")
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchDocumentNo)
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchDestination)
        Me.panelDispatchDetails.Controls.Add(Me.Label32)
        Me.panelDispatchDetails.Controls.Add(Me.Label33)
        Me.panelDispatchDetails.Controls.Add(Me.Label31)
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchThrough)
        Me.panelDispatchDetails.Name = "panelDispatchDetails"
        '
        'txtDispatchDocumentNo
        '
        resources.ApplyResources(Me.txtDispatchDocumentNo, "txtDispatchDocumentNo")
        Me.txtDispatchDocumentNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDispatchDocumentNo.Name = "txtDispatchDocumentNo"
        '
        'txtDispatchDestination
        '
        resources.ApplyResources(Me.txtDispatchDestination, "txtDispatchDestination")
        Me.txtDispatchDestination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDispatchDestination.Name = "txtDispatchDestination"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'txtDispatchThrough
        '
        resources.ApplyResources(Me.txtDispatchThrough, "txtDispatchThrough")
        Me.txtDispatchThrough.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDispatchThrough.Name = "txtDispatchThrough"
        '
        'pnlGstOfflineTool
        '
        resources.ApplyResources(Me.pnlGstOfflineTool, "pnlGstOfflineTool")
        Me.pnlGstOfflineTool.Controls.Add(Me.Label58)
        Me.pnlGstOfflineTool.Controls.Add(Me.cmbGstOfflineToolVersion)
        Me.pnlGstOfflineTool.Name = "pnlGstOfflineTool"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'cmbGstOfflineToolVersion
        '
        resources.ApplyResources(Me.cmbGstOfflineToolVersion, "cmbGstOfflineToolVersion")
        Me.cmbGstOfflineToolVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGstOfflineToolVersion.FormattingEnabled = True
        Me.cmbGstOfflineToolVersion.Name = "cmbGstOfflineToolVersion"
        '
        'chkDisplayDueDate
        '
        resources.ApplyResources(Me.chkDisplayDueDate, "chkDisplayDueDate")
        Me.chkDisplayDueDate.Name = "chkDisplayDueDate"
        Me.chkDisplayDueDate.UseVisualStyleBackColor = True
        '
        'chkDisplayItemDescription
        '
        resources.ApplyResources(Me.chkDisplayItemDescription, "chkDisplayItemDescription")
        Me.chkDisplayItemDescription.Name = "chkDisplayItemDescription"
        Me.chkDisplayItemDescription.UseVisualStyleBackColor = True
        '
        'chkDisplayItemName
        '
        resources.ApplyResources(Me.chkDisplayItemName, "chkDisplayItemName")
        Me.chkDisplayItemName.Name = "chkDisplayItemName"
        Me.chkDisplayItemName.UseVisualStyleBackColor = True
        '
        'chkDisplayNarration
        '
        resources.ApplyResources(Me.chkDisplayNarration, "chkDisplayNarration")
        Me.chkDisplayNarration.Name = "chkDisplayNarration"
        Me.chkDisplayNarration.UseVisualStyleBackColor = True
        '
        'chkDisplayNetAmount
        '
        resources.ApplyResources(Me.chkDisplayNetAmount, "chkDisplayNetAmount")
        Me.chkDisplayNetAmount.Name = "chkDisplayNetAmount"
        Me.chkDisplayNetAmount.UseVisualStyleBackColor = True
        '
        'chkDisplayOutstandingAmount
        '
        resources.ApplyResources(Me.chkDisplayOutstandingAmount, "chkDisplayOutstandingAmount")
        Me.chkDisplayOutstandingAmount.Name = "chkDisplayOutstandingAmount"
        Me.chkDisplayOutstandingAmount.UseVisualStyleBackColor = True
        '
        'chkDisplayPaidStamp
        '
        resources.ApplyResources(Me.chkDisplayPaidStamp, "chkDisplayPaidStamp")
        Me.chkDisplayPaidStamp.Name = "chkDisplayPaidStamp"
        Me.chkDisplayPaidStamp.UseVisualStyleBackColor = True
        '
        'chkDisplayReceiptPaymentDetails
        '
        resources.ApplyResources(Me.chkDisplayReceiptPaymentDetails, "chkDisplayReceiptPaymentDetails")
        Me.chkDisplayReceiptPaymentDetails.Name = "chkDisplayReceiptPaymentDetails"
        Me.chkDisplayReceiptPaymentDetails.UseVisualStyleBackColor = True
        '
        'chkDisplayLast3ReceiptPaymentDetails
        '
        resources.ApplyResources(Me.chkDisplayLast3ReceiptPaymentDetails, "chkDisplayLast3ReceiptPaymentDetails")
        Me.chkDisplayLast3ReceiptPaymentDetails.Name = "chkDisplayLast3ReceiptPaymentDetails"
        Me.chkDisplayLast3ReceiptPaymentDetails.UseVisualStyleBackColor = True
        '
        'chkDisplayInvoiceNoInReceiptPaymentSRPR
        '
        resources.ApplyResources(Me.chkDisplayInvoiceNoInReceiptPaymentSRPR, "chkDisplayInvoiceNoInReceiptPaymentSRPR")
        Me.chkDisplayInvoiceNoInReceiptPaymentSRPR.Name = "chkDisplayInvoiceNoInReceiptPaymentSRPR"
        Me.chkDisplayInvoiceNoInReceiptPaymentSRPR.UseVisualStyleBackColor = True
        '
        'chkDisplayAccountNameWihtoutSubgroup
        '
        resources.ApplyResources(Me.chkDisplayAccountNameWihtoutSubgroup, "chkDisplayAccountNameWihtoutSubgroup")
        Me.chkDisplayAccountNameWihtoutSubgroup.Name = "chkDisplayAccountNameWihtoutSubgroup"
        Me.chkDisplayAccountNameWihtoutSubgroup.UseVisualStyleBackColor = True
        '
        'chkDisplayBatchExpiryAsDescription
        '
        resources.ApplyResources(Me.chkDisplayBatchExpiryAsDescription, "chkDisplayBatchExpiryAsDescription")
        Me.chkDisplayBatchExpiryAsDescription.Name = "chkDisplayBatchExpiryAsDescription"
        Me.chkDisplayBatchExpiryAsDescription.UseVisualStyleBackColor = True
        '
        'chkDisplayeInvoicingQRCode
        '
        resources.ApplyResources(Me.chkDisplayeInvoicingQRCode, "chkDisplayeInvoicingQRCode")
        Me.chkDisplayeInvoicingQRCode.Name = "chkDisplayeInvoicingQRCode"
        Me.chkDisplayeInvoicingQRCode.UseVisualStyleBackColor = True
        '
        'Nerds
        '
        resources.ApplyResources(Me.Nerds, "Nerds")
        Me.Nerds.Controls.Add(Me.Label50)
        Me.Nerds.Controls.Add(Me.txtCSSItemTable)
        Me.Nerds.Controls.Add(Me.Label48)
        Me.Nerds.Controls.Add(Me.txtCSSHeader)
        Me.Nerds.Controls.Add(Me.Label49)
        Me.Nerds.Name = "Nerds"
        Me.Nerds.UseVisualStyleBackColor = True
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'txtCSSItemTable
        '
        resources.ApplyResources(Me.txtCSSItemTable, "txtCSSItemTable")
        Me.txtCSSItemTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCSSItemTable.Name = "txtCSSItemTable"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'txtCSSHeader
        '
        resources.ApplyResources(Me.txtCSSHeader, "txtCSSHeader")
        Me.txtCSSHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCSSHeader.Name = "txtCSSHeader"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'frmInvoiceSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmInvoiceSettings"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.panelColorTheme.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudDescColSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBatchExpiry.ResumeLayout(False)
        Me.panelBatchExpiry.PerformLayout()
        Me.pnlMfgDateFormat.ResumeLayout(False)
        Me.pnlMfgDateFormat.PerformLayout()
        Me.pnlExpDateFormat.ResumeLayout(False)
        Me.pnlExpDateFormat.PerformLayout()
        Me.pnlMultiDiscount.ResumeLayout(False)
        Me.pnlMultiDiscount.PerformLayout()
        CType(Me.nudDis1ColSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDis2ColSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDis3ColSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.panelDispatchDetails.ResumeLayout(False)
        Me.panelDispatchDetails.PerformLayout()
        Me.pnlGstOfflineTool.ResumeLayout(False)
        Me.Nerds.ResumeLayout(False)
        Me.Nerds.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
