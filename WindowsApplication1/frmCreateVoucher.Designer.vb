Partial Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateVoucher))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.lblVoucherType = New System.Windows.Forms.Label()
        Me.lblByDebit = New System.Windows.Forms.Label()
        Me.lblToCredit = New System.Windows.Forms.Label()
        Me.chkTax = New System.Windows.Forms.CheckBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblVoucherDate = New System.Windows.Forms.Label()
        Me.calVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.cmbVoucherType = New System.Windows.Forms.ComboBox()
        Me.lblSelectInventoryItem = New System.Windows.Forms.Label()
        Me.lblDebit = New System.Windows.Forms.Label()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.panelInventory = New System.Windows.Forms.Panel()
        Me.panelService = New System.Windows.Forms.Panel()
        Me.cmdAddInventoryService = New System.Windows.Forms.Button()
        Me.cmbServices1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmbInventoryItem1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.lblItemHistory = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblWarehouseWiseQty = New System.Windows.Forms.LinkLabel()
        Me.lblUnitsLeft = New System.Windows.Forms.Label()
        Me.cmdViewPhotoOfItem = New System.Windows.Forms.LinkLabel()
        Me.cmdAddInventoryItem = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.panelTax = New System.Windows.Forms.Panel()
        Me.optExTax = New System.Windows.Forms.RadioButton()
        Me.cmdCalculateTax = New System.Windows.Forms.Button()
        Me.optIncTax = New System.Windows.Forms.RadioButton()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.lblTaxAmount = New System.Windows.Forms.Label()
        Me.cmbSelectTaxAccount = New System.Windows.Forms.ComboBox()
        Me.lblSelectTaxAccount = New System.Windows.Forms.Label()
        Me.txtAmountAfterTax = New System.Windows.Forms.TextBox()
        Me.lblAmountAfterTax = New System.Windows.Forms.Label()
        Me.panelDiscount = New System.Windows.Forms.Panel()
        Me.cmdCalculateDiscountPercentage = New System.Windows.Forms.Button()
        Me.txtDiscountPercentage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDiscountAccount = New System.Windows.Forms.Label()
        Me.cmbDiscountAccounts = New System.Windows.Forms.ComboBox()
        Me.txtDiscountAmount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAmountAfterDiscount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
        Me.panelOtherCharges = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtOtherCharges = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdOtherCharges = New System.Windows.Forms.Button()
        Me.chkOtherCharge = New System.Windows.Forms.CheckBox()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.lblTotalAmount = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grpRefrenceDocs = New System.Windows.Forms.GroupBox()
        Me.cmdViewItemImage = New System.Windows.Forms.Button()
        Me.cmdDeleteItemImage = New System.Windows.Forms.Button()
        Me.cmdBrowseItemImage = New System.Windows.Forms.Button()
        Me.txtReferenceDoc = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveVoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndReceiptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeVoucherDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeDebitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeCreditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveDiscountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveTaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveOtherChargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRemoveNarrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeItemModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTaxAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblItemModeChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.calVoucherDueDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.lblInvoiceNumber = New System.Windows.Forms.Label()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.panelDispatchDetails = New System.Windows.Forms.Panel()
        Me.txtDispatchDestination = New System.Windows.Forms.TextBox()
        Me.txtDispatchThrough = New System.Windows.Forms.TextBox()
        Me.txtDispatchDocumentNo = New System.Windows.Forms.TextBox()
        Me.lblDispatchDestination = New System.Windows.Forms.Label()
        Me.lblDispatchThrough = New System.Windows.Forms.Label()
        Me.lblDispatchDocumentNo = New System.Windows.Forms.Label()
        Me.chkDispatchDetails = New System.Windows.Forms.CheckBox()
        Me.lblDebitBalance = New System.Windows.Forms.Label()
        Me.lblCreditBalance = New System.Windows.Forms.Label()
        Me.panelItemMode = New System.Windows.Forms.GroupBox()
        Me.optSeparateDiscount = New System.Windows.Forms.RadioButton()
        Me.optCommonDiscount = New System.Windows.Forms.RadioButton()
        Me.cmdSaveAndReceipt = New System.Windows.Forms.Button()
        Me.chkReceiptOrPayment = New System.Windows.Forms.Button()
        Me.lblSelectedVouchers = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblItemModeChange1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSearch = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdSaveAndView = New System.Windows.Forms.Button()
        Me.panelRefNo = New System.Windows.Forms.Panel()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.lblRefNo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbInvoiceType = New System.Windows.Forms.ComboBox()
        Me.lblInvoiceType = New System.Windows.Forms.Label()
        Me.panelInvoiceType = New System.Windows.Forms.Panel()
        Me.panelGSTTaxLocalInterstate = New System.Windows.Forms.Panel()
        Me.cmbNatureOfTransaction = New System.Windows.Forms.ComboBox()
        Me.optGSTTaxTypeInterstate = New System.Windows.Forms.RadioButton()
        Me.optGSTTaxTypeLocal = New System.Windows.Forms.RadioButton()
        Me.panelSalesperson = New System.Windows.Forms.Panel()
        Me.cmbSalesperson = New System.Windows.Forms.ComboBox()
        Me.lblSalesman = New System.Windows.Forms.Label()
        Me.txtNepaliDate = New System.Windows.Forms.TextBox()
        Me.txtNepaliDueDate = New System.Windows.Forms.TextBox()
        Me.panelTotalQuantity = New System.Windows.Forms.Panel()
        Me.txtTotalQuantity = New System.Windows.Forms.TextBox()
        Me.chkTDS = New System.Windows.Forms.CheckBox()
        Me.panelTDS = New System.Windows.Forms.Panel()
        Me.txtTDSPercentage = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCalculateTDSPercentage = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbTDSAccounts = New System.Windows.Forms.ComboBox()
        Me.txtTDSAmount = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.panelPlaceOfSupply = New System.Windows.Forms.Panel()
        Me.cmbPlaceOfSupply = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panelEcomGSTIN = New System.Windows.Forms.Panel()
        Me.cmbEComGSTIN = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.infoPanel = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.infoItemRemarks = New System.Windows.Forms.Label()
        Me.infoPurPrice = New System.Windows.Forms.Label()
        Me.infoSalePrice = New System.Windows.Forms.Label()
        Me.infoItemDesc = New System.Windows.Forms.Label()
        Me.imgItemImage = New System.Windows.Forms.PictureBox()
        Me.infoAvailableQty = New System.Windows.Forms.Label()
        Me.infoItemName = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbSearchToCredit1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbSearchByDebit1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.lblRoundOff = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelInventory.SuspendLayout()
        Me.panelService.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTax.SuspendLayout()
        Me.panelDiscount.SuspendLayout()
        Me.panelOtherCharges.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRefrenceDocs.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.panelDispatchDetails.SuspendLayout()
        Me.panelItemMode.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelRefNo.SuspendLayout()
        Me.panelInvoiceType.SuspendLayout()
        Me.panelGSTTaxLocalInterstate.SuspendLayout()
        Me.panelSalesperson.SuspendLayout()
        Me.panelTotalQuantity.SuspendLayout()
        Me.panelTDS.SuspendLayout()
        Me.panelPlaceOfSupply.SuspendLayout()
        Me.panelEcomGSTIN.SuspendLayout()
        Me.infoPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ErrorProvider1.SetError(Me.cmdCancel, resources.GetString("cmdCancel.Error"))
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdCancel, CType(resources.GetObject("cmdCancel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdCancel, CType(resources.GetObject("cmdCancel.IconPadding"), Integer))
        Me.cmdCancel.Name = "cmdCancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, resources.GetString("cmdCancel.ToolTip"))
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveCreateVoucher
        '
        resources.ApplyResources(Me.cmdSaveCreateVoucher, "cmdSaveCreateVoucher")
        Me.cmdSaveCreateVoucher.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ErrorProvider1.SetError(Me.cmdSaveCreateVoucher, resources.GetString("cmdSaveCreateVoucher.Error"))
        Me.cmdSaveCreateVoucher.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdSaveCreateVoucher, CType(resources.GetObject("cmdSaveCreateVoucher.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdSaveCreateVoucher, CType(resources.GetObject("cmdSaveCreateVoucher.IconPadding"), Integer))
        Me.cmdSaveCreateVoucher.Name = "cmdSaveCreateVoucher"
        Me.ToolTip1.SetToolTip(Me.cmdSaveCreateVoucher, resources.GetString("cmdSaveCreateVoucher.ToolTip"))
        Me.cmdSaveCreateVoucher.UseVisualStyleBackColor = True
        '
        'lblVoucherType
        '
        resources.ApplyResources(Me.lblVoucherType, "lblVoucherType")
        Me.ErrorProvider1.SetError(Me.lblVoucherType, resources.GetString("lblVoucherType.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblVoucherType, CType(resources.GetObject("lblVoucherType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblVoucherType, CType(resources.GetObject("lblVoucherType.IconPadding"), Integer))
        Me.lblVoucherType.Name = "lblVoucherType"
        Me.ToolTip1.SetToolTip(Me.lblVoucherType, resources.GetString("lblVoucherType.ToolTip"))
        '
        'lblByDebit
        '
        resources.ApplyResources(Me.lblByDebit, "lblByDebit")
        Me.ErrorProvider1.SetError(Me.lblByDebit, resources.GetString("lblByDebit.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblByDebit, CType(resources.GetObject("lblByDebit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblByDebit, CType(resources.GetObject("lblByDebit.IconPadding"), Integer))
        Me.lblByDebit.Name = "lblByDebit"
        Me.ToolTip1.SetToolTip(Me.lblByDebit, resources.GetString("lblByDebit.ToolTip"))
        '
        'lblToCredit
        '
        resources.ApplyResources(Me.lblToCredit, "lblToCredit")
        Me.ErrorProvider1.SetError(Me.lblToCredit, resources.GetString("lblToCredit.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblToCredit, CType(resources.GetObject("lblToCredit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblToCredit, CType(resources.GetObject("lblToCredit.IconPadding"), Integer))
        Me.lblToCredit.Name = "lblToCredit"
        Me.ToolTip1.SetToolTip(Me.lblToCredit, resources.GetString("lblToCredit.ToolTip"))
        '
        'chkTax
        '
        resources.ApplyResources(Me.chkTax, "chkTax")
        Me.ErrorProvider1.SetError(Me.chkTax, resources.GetString("chkTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.chkTax, CType(resources.GetObject("chkTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkTax, CType(resources.GetObject("chkTax.IconPadding"), Integer))
        Me.chkTax.Name = "chkTax"
        Me.ToolTip1.SetToolTip(Me.chkTax, resources.GetString("chkTax.ToolTip"))
        Me.chkTax.UseVisualStyleBackColor = True
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.ErrorProvider1.SetError(Me.lblAmount, resources.GetString("lblAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblAmount, CType(resources.GetObject("lblAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblAmount, CType(resources.GetObject("lblAmount.IconPadding"), Integer))
        Me.lblAmount.Name = "lblAmount"
        Me.ToolTip1.SetToolTip(Me.lblAmount, resources.GetString("lblAmount.ToolTip"))
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.BackColor = System.Drawing.Color.White
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtAmount, resources.GetString("txtAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtAmount, CType(resources.GetObject("txtAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtAmount, CType(resources.GetObject("txtAmount.IconPadding"), Integer))
        Me.txtAmount.Name = "txtAmount"
        Me.ToolTip1.SetToolTip(Me.txtAmount, resources.GetString("txtAmount.ToolTip"))
        '
        'lblVoucherDate
        '
        resources.ApplyResources(Me.lblVoucherDate, "lblVoucherDate")
        Me.ErrorProvider1.SetError(Me.lblVoucherDate, resources.GetString("lblVoucherDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblVoucherDate, CType(resources.GetObject("lblVoucherDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblVoucherDate, CType(resources.GetObject("lblVoucherDate.IconPadding"), Integer))
        Me.lblVoucherDate.Name = "lblVoucherDate"
        Me.ToolTip1.SetToolTip(Me.lblVoucherDate, resources.GetString("lblVoucherDate.ToolTip"))
        '
        'calVoucherDate
        '
        resources.ApplyResources(Me.calVoucherDate, "calVoucherDate")
        Me.calVoucherDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.calVoucherDate.CalendarTitleBackColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetError(Me.calVoucherDate, resources.GetString("calVoucherDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.calVoucherDate, CType(resources.GetObject("calVoucherDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.calVoucherDate, CType(resources.GetObject("calVoucherDate.IconPadding"), Integer))
        Me.calVoucherDate.Name = "calVoucherDate"
        Me.ToolTip1.SetToolTip(Me.calVoucherDate, resources.GetString("calVoucherDate.ToolTip"))
        '
        'lblNarration
        '
        resources.ApplyResources(Me.lblNarration, "lblNarration")
        Me.ErrorProvider1.SetError(Me.lblNarration, resources.GetString("lblNarration.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblNarration, CType(resources.GetObject("lblNarration.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblNarration, CType(resources.GetObject("lblNarration.IconPadding"), Integer))
        Me.lblNarration.Name = "lblNarration"
        Me.ToolTip1.SetToolTip(Me.lblNarration, resources.GetString("lblNarration.ToolTip"))
        '
        'txtNarration
        '
        resources.ApplyResources(Me.txtNarration, "txtNarration")
        Me.txtNarration.BackColor = System.Drawing.Color.White
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtNarration, resources.GetString("txtNarration.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtNarration, CType(resources.GetObject("txtNarration.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtNarration, CType(resources.GetObject("txtNarration.IconPadding"), Integer))
        Me.txtNarration.Name = "txtNarration"
        Me.ToolTip1.SetToolTip(Me.txtNarration, resources.GetString("txtNarration.ToolTip"))
        '
        'cmbVoucherType
        '
        resources.ApplyResources(Me.cmbVoucherType, "cmbVoucherType")
        Me.cmbVoucherType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbVoucherType, resources.GetString("cmbVoucherType.Error"))
        Me.cmbVoucherType.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbVoucherType, CType(resources.GetObject("cmbVoucherType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbVoucherType, CType(resources.GetObject("cmbVoucherType.IconPadding"), Integer))
        Me.cmbVoucherType.Name = "cmbVoucherType"
        Me.ToolTip1.SetToolTip(Me.cmbVoucherType, resources.GetString("cmbVoucherType.ToolTip"))
        '
        'lblSelectInventoryItem
        '
        resources.ApplyResources(Me.lblSelectInventoryItem, "lblSelectInventoryItem")
        Me.ErrorProvider1.SetError(Me.lblSelectInventoryItem, resources.GetString("lblSelectInventoryItem.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblSelectInventoryItem, CType(resources.GetObject("lblSelectInventoryItem.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSelectInventoryItem, CType(resources.GetObject("lblSelectInventoryItem.IconPadding"), Integer))
        Me.lblSelectInventoryItem.Name = "lblSelectInventoryItem"
        Me.ToolTip1.SetToolTip(Me.lblSelectInventoryItem, resources.GetString("lblSelectInventoryItem.ToolTip"))
        '
        'lblDebit
        '
        resources.ApplyResources(Me.lblDebit, "lblDebit")
        Me.ErrorProvider1.SetError(Me.lblDebit, resources.GetString("lblDebit.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDebit, CType(resources.GetObject("lblDebit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDebit, CType(resources.GetObject("lblDebit.IconPadding"), Integer))
        Me.lblDebit.Name = "lblDebit"
        Me.ToolTip1.SetToolTip(Me.lblDebit, resources.GetString("lblDebit.ToolTip"))
        '
        'lblCredit
        '
        resources.ApplyResources(Me.lblCredit, "lblCredit")
        Me.ErrorProvider1.SetError(Me.lblCredit, resources.GetString("lblCredit.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblCredit, CType(resources.GetObject("lblCredit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblCredit, CType(resources.GetObject("lblCredit.IconPadding"), Integer))
        Me.lblCredit.Name = "lblCredit"
        Me.ToolTip1.SetToolTip(Me.lblCredit, resources.GetString("lblCredit.ToolTip"))
        '
        'panelInventory
        '
        resources.ApplyResources(Me.panelInventory, "panelInventory")
        Me.panelInventory.BackColor = System.Drawing.Color.White
        Me.panelInventory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelInventory.Controls.Add(Me.panelService)
        Me.panelInventory.Controls.Add(Me.DataGridView1)
        Me.panelInventory.Controls.Add(Me.cmbInventoryItem1)
        Me.panelInventory.Controls.Add(Me.lblItemHistory)
        Me.panelInventory.Controls.Add(Me.Label10)
        Me.panelInventory.Controls.Add(Me.lblWarehouseWiseQty)
        Me.panelInventory.Controls.Add(Me.lblUnitsLeft)
        Me.panelInventory.Controls.Add(Me.cmdViewPhotoOfItem)
        Me.panelInventory.Controls.Add(Me.cmdAddInventoryItem)
        Me.panelInventory.Controls.Add(Me.lblSelectInventoryItem)
        Me.panelInventory.Controls.Add(Me.Label11)
        Me.ErrorProvider1.SetError(Me.panelInventory, resources.GetString("panelInventory.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelInventory, CType(resources.GetObject("panelInventory.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelInventory, CType(resources.GetObject("panelInventory.IconPadding"), Integer))
        Me.panelInventory.Name = "panelInventory"
        Me.ToolTip1.SetToolTip(Me.panelInventory, resources.GetString("panelInventory.ToolTip"))
        '
        'panelService
        '
        resources.ApplyResources(Me.panelService, "panelService")
        Me.panelService.Controls.Add(Me.cmdAddInventoryService)
        Me.panelService.Controls.Add(Me.cmbServices1)
        Me.panelService.Controls.Add(Me.Label5)
        Me.ErrorProvider1.SetError(Me.panelService, resources.GetString("panelService.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelService, CType(resources.GetObject("panelService.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelService, CType(resources.GetObject("panelService.IconPadding"), Integer))
        Me.panelService.Name = "panelService"
        Me.ToolTip1.SetToolTip(Me.panelService, resources.GetString("panelService.ToolTip"))
        '
        'cmdAddInventoryService
        '
        resources.ApplyResources(Me.cmdAddInventoryService, "cmdAddInventoryService")
        Me.cmdAddInventoryService.BackColor = System.Drawing.Color.Aquamarine
        Me.ErrorProvider1.SetError(Me.cmdAddInventoryService, resources.GetString("cmdAddInventoryService.Error"))
        Me.cmdAddInventoryService.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdAddInventoryService, CType(resources.GetObject("cmdAddInventoryService.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdAddInventoryService, CType(resources.GetObject("cmdAddInventoryService.IconPadding"), Integer))
        Me.cmdAddInventoryService.Name = "cmdAddInventoryService"
        Me.ToolTip1.SetToolTip(Me.cmdAddInventoryService, resources.GetString("cmdAddInventoryService.ToolTip"))
        Me.cmdAddInventoryService.UseVisualStyleBackColor = False
        '
        'cmbServices1
        '
        Me.cmbServices1.AcceptsTab = True
        resources.ApplyResources(Me.cmbServices1, "cmbServices1")
        Me.cmbServices1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.None
        Me.cmbServices1.AutoCompleteList = CType(resources.GetObject("cmbServices1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbServices1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.cmbServices1, resources.GetString("cmbServices1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbServices1, CType(resources.GetObject("cmbServices1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbServices1, CType(resources.GetObject("cmbServices1.IconPadding"), Integer))
        Me.cmbServices1.Name = "cmbServices1"
        Me.cmbServices1.OnEnterSelect = False
        Me.cmbServices1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbServices1.SelectTextAfterItemSelect = True
        Me.cmbServices1.ShowAutoCompleteOnFocus = False
        Me.ToolTip1.SetToolTip(Me.cmbServices1, resources.GetString("cmbServices1.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.ErrorProvider1.SetError(Me.Label5, resources.GetString("Label5.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label5, CType(resources.GetObject("Label5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label5, CType(resources.GetObject("Label5.IconPadding"), Integer))
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.ErrorProvider1.SetError(Me.DataGridView1, resources.GetString("DataGridView1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.DataGridView1, CType(resources.GetObject("DataGridView1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.DataGridView1, CType(resources.GetObject("DataGridView1.IconPadding"), Integer))
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.ToolTip1.SetToolTip(Me.DataGridView1, resources.GetString("DataGridView1.ToolTip"))
        '
        'cmbInventoryItem1
        '
        Me.cmbInventoryItem1.AcceptsTab = True
        resources.ApplyResources(Me.cmbInventoryItem1, "cmbInventoryItem1")
        Me.cmbInventoryItem1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbInventoryItem1.AutoCompleteList = CType(resources.GetObject("cmbInventoryItem1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbInventoryItem1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.cmbInventoryItem1, resources.GetString("cmbInventoryItem1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbInventoryItem1, CType(resources.GetObject("cmbInventoryItem1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbInventoryItem1, CType(resources.GetObject("cmbInventoryItem1.IconPadding"), Integer))
        Me.cmbInventoryItem1.Name = "cmbInventoryItem1"
        Me.cmbInventoryItem1.OnEnterSelect = False
        Me.cmbInventoryItem1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbInventoryItem1.SelectTextAfterItemSelect = True
        Me.cmbInventoryItem1.ShowAutoCompleteOnFocus = False
        Me.ToolTip1.SetToolTip(Me.cmbInventoryItem1, resources.GetString("cmbInventoryItem1.ToolTip"))
        '
        'lblItemHistory
        '
        resources.ApplyResources(Me.lblItemHistory, "lblItemHistory")
        Me.ErrorProvider1.SetError(Me.lblItemHistory, resources.GetString("lblItemHistory.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblItemHistory, CType(resources.GetObject("lblItemHistory.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblItemHistory, CType(resources.GetObject("lblItemHistory.IconPadding"), Integer))
        Me.lblItemHistory.Name = "lblItemHistory"
        Me.lblItemHistory.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lblItemHistory, resources.GetString("lblItemHistory.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.ErrorProvider1.SetError(Me.Label10, resources.GetString("Label10.Error"))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.ErrorProvider1.SetIconAlignment(Me.Label10, CType(resources.GetObject("Label10.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label10, CType(resources.GetObject("Label10.IconPadding"), Integer))
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'lblWarehouseWiseQty
        '
        resources.ApplyResources(Me.lblWarehouseWiseQty, "lblWarehouseWiseQty")
        Me.ErrorProvider1.SetError(Me.lblWarehouseWiseQty, resources.GetString("lblWarehouseWiseQty.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblWarehouseWiseQty, CType(resources.GetObject("lblWarehouseWiseQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblWarehouseWiseQty, CType(resources.GetObject("lblWarehouseWiseQty.IconPadding"), Integer))
        Me.lblWarehouseWiseQty.Name = "lblWarehouseWiseQty"
        Me.lblWarehouseWiseQty.TabStop = True
        Me.ToolTip1.SetToolTip(Me.lblWarehouseWiseQty, resources.GetString("lblWarehouseWiseQty.ToolTip"))
        '
        'lblUnitsLeft
        '
        resources.ApplyResources(Me.lblUnitsLeft, "lblUnitsLeft")
        Me.lblUnitsLeft.BackColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetError(Me.lblUnitsLeft, resources.GetString("lblUnitsLeft.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblUnitsLeft, CType(resources.GetObject("lblUnitsLeft.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblUnitsLeft, CType(resources.GetObject("lblUnitsLeft.IconPadding"), Integer))
        Me.lblUnitsLeft.Name = "lblUnitsLeft"
        Me.ToolTip1.SetToolTip(Me.lblUnitsLeft, resources.GetString("lblUnitsLeft.ToolTip"))
        '
        'cmdViewPhotoOfItem
        '
        resources.ApplyResources(Me.cmdViewPhotoOfItem, "cmdViewPhotoOfItem")
        Me.ErrorProvider1.SetError(Me.cmdViewPhotoOfItem, resources.GetString("cmdViewPhotoOfItem.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmdViewPhotoOfItem, CType(resources.GetObject("cmdViewPhotoOfItem.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdViewPhotoOfItem, CType(resources.GetObject("cmdViewPhotoOfItem.IconPadding"), Integer))
        Me.cmdViewPhotoOfItem.Name = "cmdViewPhotoOfItem"
        Me.cmdViewPhotoOfItem.TabStop = True
        Me.ToolTip1.SetToolTip(Me.cmdViewPhotoOfItem, resources.GetString("cmdViewPhotoOfItem.ToolTip"))
        '
        'cmdAddInventoryItem
        '
        resources.ApplyResources(Me.cmdAddInventoryItem, "cmdAddInventoryItem")
        Me.cmdAddInventoryItem.BackColor = System.Drawing.Color.Aquamarine
        Me.ErrorProvider1.SetError(Me.cmdAddInventoryItem, resources.GetString("cmdAddInventoryItem.Error"))
        Me.cmdAddInventoryItem.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdAddInventoryItem, CType(resources.GetObject("cmdAddInventoryItem.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdAddInventoryItem, CType(resources.GetObject("cmdAddInventoryItem.IconPadding"), Integer))
        Me.cmdAddInventoryItem.Name = "cmdAddInventoryItem"
        Me.ToolTip1.SetToolTip(Me.cmdAddInventoryItem, resources.GetString("cmdAddInventoryItem.ToolTip"))
        Me.cmdAddInventoryItem.UseVisualStyleBackColor = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.ErrorProvider1.SetError(Me.Label11, resources.GetString("Label11.Error"))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.ErrorProvider1.SetIconAlignment(Me.Label11, CType(resources.GetObject("Label11.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label11, CType(resources.GetObject("Label11.IconPadding"), Integer))
        Me.Label11.Name = "Label11"
        Me.ToolTip1.SetToolTip(Me.Label11, resources.GetString("Label11.ToolTip"))
        '
        'panelTax
        '
        resources.ApplyResources(Me.panelTax, "panelTax")
        Me.panelTax.BackColor = System.Drawing.Color.White
        Me.panelTax.Controls.Add(Me.optExTax)
        Me.panelTax.Controls.Add(Me.cmdCalculateTax)
        Me.panelTax.Controls.Add(Me.optIncTax)
        Me.panelTax.Controls.Add(Me.txtTaxAmount)
        Me.panelTax.Controls.Add(Me.lblTaxAmount)
        Me.panelTax.Controls.Add(Me.cmbSelectTaxAccount)
        Me.panelTax.Controls.Add(Me.lblSelectTaxAccount)
        Me.panelTax.Controls.Add(Me.txtAmountAfterTax)
        Me.panelTax.Controls.Add(Me.lblAmountAfterTax)
        Me.ErrorProvider1.SetError(Me.panelTax, resources.GetString("panelTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelTax, CType(resources.GetObject("panelTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelTax, CType(resources.GetObject("panelTax.IconPadding"), Integer))
        Me.panelTax.Name = "panelTax"
        Me.ToolTip1.SetToolTip(Me.panelTax, resources.GetString("panelTax.ToolTip"))
        '
        'optExTax
        '
        resources.ApplyResources(Me.optExTax, "optExTax")
        Me.optExTax.Checked = True
        Me.ErrorProvider1.SetError(Me.optExTax, resources.GetString("optExTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optExTax, CType(resources.GetObject("optExTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optExTax, CType(resources.GetObject("optExTax.IconPadding"), Integer))
        Me.optExTax.Name = "optExTax"
        Me.optExTax.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optExTax, resources.GetString("optExTax.ToolTip"))
        Me.optExTax.UseVisualStyleBackColor = True
        '
        'cmdCalculateTax
        '
        resources.ApplyResources(Me.cmdCalculateTax, "cmdCalculateTax")
        Me.cmdCalculateTax.BackColor = System.Drawing.Color.Khaki
        Me.ErrorProvider1.SetError(Me.cmdCalculateTax, resources.GetString("cmdCalculateTax.Error"))
        Me.cmdCalculateTax.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdCalculateTax, CType(resources.GetObject("cmdCalculateTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdCalculateTax, CType(resources.GetObject("cmdCalculateTax.IconPadding"), Integer))
        Me.cmdCalculateTax.Name = "cmdCalculateTax"
        Me.ToolTip1.SetToolTip(Me.cmdCalculateTax, resources.GetString("cmdCalculateTax.ToolTip"))
        Me.cmdCalculateTax.UseVisualStyleBackColor = False
        '
        'optIncTax
        '
        resources.ApplyResources(Me.optIncTax, "optIncTax")
        Me.ErrorProvider1.SetError(Me.optIncTax, resources.GetString("optIncTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optIncTax, CType(resources.GetObject("optIncTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optIncTax, CType(resources.GetObject("optIncTax.IconPadding"), Integer))
        Me.optIncTax.Name = "optIncTax"
        Me.ToolTip1.SetToolTip(Me.optIncTax, resources.GetString("optIncTax.ToolTip"))
        Me.optIncTax.UseVisualStyleBackColor = True
        '
        'txtTaxAmount
        '
        resources.ApplyResources(Me.txtTaxAmount, "txtTaxAmount")
        Me.txtTaxAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTaxAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTaxAmount, resources.GetString("txtTaxAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTaxAmount, CType(resources.GetObject("txtTaxAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTaxAmount, CType(resources.GetObject("txtTaxAmount.IconPadding"), Integer))
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.ReadOnly = True
        Me.txtTaxAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtTaxAmount, resources.GetString("txtTaxAmount.ToolTip"))
        '
        'lblTaxAmount
        '
        resources.ApplyResources(Me.lblTaxAmount, "lblTaxAmount")
        Me.ErrorProvider1.SetError(Me.lblTaxAmount, resources.GetString("lblTaxAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblTaxAmount, CType(resources.GetObject("lblTaxAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblTaxAmount, CType(resources.GetObject("lblTaxAmount.IconPadding"), Integer))
        Me.lblTaxAmount.Name = "lblTaxAmount"
        Me.ToolTip1.SetToolTip(Me.lblTaxAmount, resources.GetString("lblTaxAmount.ToolTip"))
        '
        'cmbSelectTaxAccount
        '
        resources.ApplyResources(Me.cmbSelectTaxAccount, "cmbSelectTaxAccount")
        Me.cmbSelectTaxAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSelectTaxAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSelectTaxAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbSelectTaxAccount, resources.GetString("cmbSelectTaxAccount.Error"))
        Me.cmbSelectTaxAccount.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbSelectTaxAccount, CType(resources.GetObject("cmbSelectTaxAccount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbSelectTaxAccount, CType(resources.GetObject("cmbSelectTaxAccount.IconPadding"), Integer))
        Me.cmbSelectTaxAccount.Name = "cmbSelectTaxAccount"
        Me.ToolTip1.SetToolTip(Me.cmbSelectTaxAccount, resources.GetString("cmbSelectTaxAccount.ToolTip"))
        '
        'lblSelectTaxAccount
        '
        resources.ApplyResources(Me.lblSelectTaxAccount, "lblSelectTaxAccount")
        Me.ErrorProvider1.SetError(Me.lblSelectTaxAccount, resources.GetString("lblSelectTaxAccount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblSelectTaxAccount, CType(resources.GetObject("lblSelectTaxAccount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSelectTaxAccount, CType(resources.GetObject("lblSelectTaxAccount.IconPadding"), Integer))
        Me.lblSelectTaxAccount.Name = "lblSelectTaxAccount"
        Me.ToolTip1.SetToolTip(Me.lblSelectTaxAccount, resources.GetString("lblSelectTaxAccount.ToolTip"))
        '
        'txtAmountAfterTax
        '
        resources.ApplyResources(Me.txtAmountAfterTax, "txtAmountAfterTax")
        Me.txtAmountAfterTax.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ErrorProvider1.SetError(Me.txtAmountAfterTax, resources.GetString("txtAmountAfterTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtAmountAfterTax, CType(resources.GetObject("txtAmountAfterTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtAmountAfterTax, CType(resources.GetObject("txtAmountAfterTax.IconPadding"), Integer))
        Me.txtAmountAfterTax.Name = "txtAmountAfterTax"
        Me.txtAmountAfterTax.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtAmountAfterTax, resources.GetString("txtAmountAfterTax.ToolTip"))
        '
        'lblAmountAfterTax
        '
        resources.ApplyResources(Me.lblAmountAfterTax, "lblAmountAfterTax")
        Me.ErrorProvider1.SetError(Me.lblAmountAfterTax, resources.GetString("lblAmountAfterTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblAmountAfterTax, CType(resources.GetObject("lblAmountAfterTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblAmountAfterTax, CType(resources.GetObject("lblAmountAfterTax.IconPadding"), Integer))
        Me.lblAmountAfterTax.Name = "lblAmountAfterTax"
        Me.ToolTip1.SetToolTip(Me.lblAmountAfterTax, resources.GetString("lblAmountAfterTax.ToolTip"))
        '
        'panelDiscount
        '
        resources.ApplyResources(Me.panelDiscount, "panelDiscount")
        Me.panelDiscount.BackColor = System.Drawing.Color.White
        Me.panelDiscount.Controls.Add(Me.cmdCalculateDiscountPercentage)
        Me.panelDiscount.Controls.Add(Me.txtDiscountPercentage)
        Me.panelDiscount.Controls.Add(Me.Label12)
        Me.panelDiscount.Controls.Add(Me.lblDiscountAccount)
        Me.panelDiscount.Controls.Add(Me.cmbDiscountAccounts)
        Me.panelDiscount.Controls.Add(Me.txtDiscountAmount)
        Me.panelDiscount.Controls.Add(Me.Label4)
        Me.panelDiscount.Controls.Add(Me.txtAmountAfterDiscount)
        Me.panelDiscount.Controls.Add(Me.Label3)
        Me.ErrorProvider1.SetError(Me.panelDiscount, resources.GetString("panelDiscount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelDiscount, CType(resources.GetObject("panelDiscount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelDiscount, CType(resources.GetObject("panelDiscount.IconPadding"), Integer))
        Me.panelDiscount.Name = "panelDiscount"
        Me.ToolTip1.SetToolTip(Me.panelDiscount, resources.GetString("panelDiscount.ToolTip"))
        '
        'cmdCalculateDiscountPercentage
        '
        resources.ApplyResources(Me.cmdCalculateDiscountPercentage, "cmdCalculateDiscountPercentage")
        Me.cmdCalculateDiscountPercentage.BackColor = System.Drawing.Color.Khaki
        Me.ErrorProvider1.SetError(Me.cmdCalculateDiscountPercentage, resources.GetString("cmdCalculateDiscountPercentage.Error"))
        Me.cmdCalculateDiscountPercentage.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdCalculateDiscountPercentage, CType(resources.GetObject("cmdCalculateDiscountPercentage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdCalculateDiscountPercentage, CType(resources.GetObject("cmdCalculateDiscountPercentage.IconPadding"), Integer))
        Me.cmdCalculateDiscountPercentage.Name = "cmdCalculateDiscountPercentage"
        Me.cmdCalculateDiscountPercentage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdCalculateDiscountPercentage, resources.GetString("cmdCalculateDiscountPercentage.ToolTip"))
        Me.cmdCalculateDiscountPercentage.UseVisualStyleBackColor = False
        '
        'txtDiscountPercentage
        '
        resources.ApplyResources(Me.txtDiscountPercentage, "txtDiscountPercentage")
        Me.txtDiscountPercentage.BackColor = System.Drawing.Color.White
        Me.txtDiscountPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtDiscountPercentage, resources.GetString("txtDiscountPercentage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtDiscountPercentage, CType(resources.GetObject("txtDiscountPercentage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtDiscountPercentage, CType(resources.GetObject("txtDiscountPercentage.IconPadding"), Integer))
        Me.txtDiscountPercentage.Name = "txtDiscountPercentage"
        Me.ToolTip1.SetToolTip(Me.txtDiscountPercentage, resources.GetString("txtDiscountPercentage.ToolTip"))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.ErrorProvider1.SetError(Me.Label12, resources.GetString("Label12.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label12, CType(resources.GetObject("Label12.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label12, CType(resources.GetObject("Label12.IconPadding"), Integer))
        Me.Label12.Name = "Label12"
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'lblDiscountAccount
        '
        resources.ApplyResources(Me.lblDiscountAccount, "lblDiscountAccount")
        Me.ErrorProvider1.SetError(Me.lblDiscountAccount, resources.GetString("lblDiscountAccount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDiscountAccount, CType(resources.GetObject("lblDiscountAccount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDiscountAccount, CType(resources.GetObject("lblDiscountAccount.IconPadding"), Integer))
        Me.lblDiscountAccount.Name = "lblDiscountAccount"
        Me.ToolTip1.SetToolTip(Me.lblDiscountAccount, resources.GetString("lblDiscountAccount.ToolTip"))
        '
        'cmbDiscountAccounts
        '
        resources.ApplyResources(Me.cmbDiscountAccounts, "cmbDiscountAccounts")
        Me.cmbDiscountAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDiscountAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDiscountAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbDiscountAccounts, resources.GetString("cmbDiscountAccounts.Error"))
        Me.cmbDiscountAccounts.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbDiscountAccounts, CType(resources.GetObject("cmbDiscountAccounts.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbDiscountAccounts, CType(resources.GetObject("cmbDiscountAccounts.IconPadding"), Integer))
        Me.cmbDiscountAccounts.Name = "cmbDiscountAccounts"
        Me.ToolTip1.SetToolTip(Me.cmbDiscountAccounts, resources.GetString("cmbDiscountAccounts.ToolTip"))
        '
        'txtDiscountAmount
        '
        resources.ApplyResources(Me.txtDiscountAmount, "txtDiscountAmount")
        Me.txtDiscountAmount.BackColor = System.Drawing.Color.White
        Me.txtDiscountAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtDiscountAmount, resources.GetString("txtDiscountAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtDiscountAmount, CType(resources.GetObject("txtDiscountAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtDiscountAmount, CType(resources.GetObject("txtDiscountAmount.IconPadding"), Integer))
        Me.txtDiscountAmount.Name = "txtDiscountAmount"
        Me.ToolTip1.SetToolTip(Me.txtDiscountAmount, resources.GetString("txtDiscountAmount.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.ErrorProvider1.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'txtAmountAfterDiscount
        '
        resources.ApplyResources(Me.txtAmountAfterDiscount, "txtAmountAfterDiscount")
        Me.txtAmountAfterDiscount.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ErrorProvider1.SetError(Me.txtAmountAfterDiscount, resources.GetString("txtAmountAfterDiscount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtAmountAfterDiscount, CType(resources.GetObject("txtAmountAfterDiscount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtAmountAfterDiscount, CType(resources.GetObject("txtAmountAfterDiscount.IconPadding"), Integer))
        Me.txtAmountAfterDiscount.Name = "txtAmountAfterDiscount"
        Me.txtAmountAfterDiscount.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtAmountAfterDiscount, resources.GetString("txtAmountAfterDiscount.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.ErrorProvider1.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'chkDiscount
        '
        resources.ApplyResources(Me.chkDiscount, "chkDiscount")
        Me.ErrorProvider1.SetError(Me.chkDiscount, resources.GetString("chkDiscount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.chkDiscount, CType(resources.GetObject("chkDiscount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkDiscount, CType(resources.GetObject("chkDiscount.IconPadding"), Integer))
        Me.chkDiscount.Name = "chkDiscount"
        Me.ToolTip1.SetToolTip(Me.chkDiscount, resources.GetString("chkDiscount.ToolTip"))
        Me.chkDiscount.UseVisualStyleBackColor = True
        '
        'panelOtherCharges
        '
        resources.ApplyResources(Me.panelOtherCharges, "panelOtherCharges")
        Me.panelOtherCharges.BackColor = System.Drawing.Color.White
        Me.panelOtherCharges.Controls.Add(Me.Button1)
        Me.panelOtherCharges.Controls.Add(Me.txtOtherCharges)
        Me.panelOtherCharges.Controls.Add(Me.Label6)
        Me.panelOtherCharges.Controls.Add(Me.cmdOtherCharges)
        Me.ErrorProvider1.SetError(Me.panelOtherCharges, resources.GetString("panelOtherCharges.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelOtherCharges, CType(resources.GetObject("panelOtherCharges.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelOtherCharges, CType(resources.GetObject("panelOtherCharges.IconPadding"), Integer))
        Me.panelOtherCharges.Name = "panelOtherCharges"
        Me.ToolTip1.SetToolTip(Me.panelOtherCharges, resources.GetString("panelOtherCharges.ToolTip"))
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.Khaki
        Me.ErrorProvider1.SetError(Me.Button1, resources.GetString("Button1.Error"))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.Button1, CType(resources.GetObject("Button1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Button1, CType(resources.GetObject("Button1.IconPadding"), Integer))
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtOtherCharges
        '
        resources.ApplyResources(Me.txtOtherCharges, "txtOtherCharges")
        Me.txtOtherCharges.BackColor = System.Drawing.Color.White
        Me.txtOtherCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtOtherCharges, resources.GetString("txtOtherCharges.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtOtherCharges, CType(resources.GetObject("txtOtherCharges.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtOtherCharges, CType(resources.GetObject("txtOtherCharges.IconPadding"), Integer))
        Me.txtOtherCharges.Name = "txtOtherCharges"
        Me.txtOtherCharges.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtOtherCharges, resources.GetString("txtOtherCharges.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.ErrorProvider1.SetError(Me.Label6, resources.GetString("Label6.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label6, CType(resources.GetObject("Label6.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label6, CType(resources.GetObject("Label6.IconPadding"), Integer))
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'cmdOtherCharges
        '
        resources.ApplyResources(Me.cmdOtherCharges, "cmdOtherCharges")
        Me.ErrorProvider1.SetError(Me.cmdOtherCharges, resources.GetString("cmdOtherCharges.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmdOtherCharges, CType(resources.GetObject("cmdOtherCharges.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdOtherCharges, CType(resources.GetObject("cmdOtherCharges.IconPadding"), Integer))
        Me.cmdOtherCharges.Name = "cmdOtherCharges"
        Me.ToolTip1.SetToolTip(Me.cmdOtherCharges, resources.GetString("cmdOtherCharges.ToolTip"))
        Me.cmdOtherCharges.UseVisualStyleBackColor = True
        '
        'chkOtherCharge
        '
        resources.ApplyResources(Me.chkOtherCharge, "chkOtherCharge")
        Me.ErrorProvider1.SetError(Me.chkOtherCharge, resources.GetString("chkOtherCharge.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.chkOtherCharge, CType(resources.GetObject("chkOtherCharge.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkOtherCharge, CType(resources.GetObject("chkOtherCharge.IconPadding"), Integer))
        Me.chkOtherCharge.Name = "chkOtherCharge"
        Me.ToolTip1.SetToolTip(Me.chkOtherCharge, resources.GetString("chkOtherCharge.ToolTip"))
        Me.chkOtherCharge.UseVisualStyleBackColor = True
        '
        'txtTotalAmount
        '
        resources.ApplyResources(Me.txtTotalAmount, "txtTotalAmount")
        Me.txtTotalAmount.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtTotalAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTotalAmount, resources.GetString("txtTotalAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTotalAmount, CType(resources.GetObject("txtTotalAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTotalAmount, CType(resources.GetObject("txtTotalAmount.IconPadding"), Integer))
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtTotalAmount, resources.GetString("txtTotalAmount.ToolTip"))
        '
        'lblTotalAmount
        '
        resources.ApplyResources(Me.lblTotalAmount, "lblTotalAmount")
        Me.ErrorProvider1.SetError(Me.lblTotalAmount, resources.GetString("lblTotalAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblTotalAmount, CType(resources.GetObject("lblTotalAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblTotalAmount, CType(resources.GetObject("lblTotalAmount.IconPadding"), Integer))
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.ToolTip1.SetToolTip(Me.lblTotalAmount, resources.GetString("lblTotalAmount.ToolTip"))
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'grpRefrenceDocs
        '
        resources.ApplyResources(Me.grpRefrenceDocs, "grpRefrenceDocs")
        Me.grpRefrenceDocs.Controls.Add(Me.cmdViewItemImage)
        Me.grpRefrenceDocs.Controls.Add(Me.cmdDeleteItemImage)
        Me.grpRefrenceDocs.Controls.Add(Me.cmdBrowseItemImage)
        Me.grpRefrenceDocs.Controls.Add(Me.txtReferenceDoc)
        Me.ErrorProvider1.SetError(Me.grpRefrenceDocs, resources.GetString("grpRefrenceDocs.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.grpRefrenceDocs, CType(resources.GetObject("grpRefrenceDocs.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.grpRefrenceDocs, CType(resources.GetObject("grpRefrenceDocs.IconPadding"), Integer))
        Me.grpRefrenceDocs.Name = "grpRefrenceDocs"
        Me.grpRefrenceDocs.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpRefrenceDocs, resources.GetString("grpRefrenceDocs.ToolTip"))
        '
        'cmdViewItemImage
        '
        resources.ApplyResources(Me.cmdViewItemImage, "cmdViewItemImage")
        Me.ErrorProvider1.SetError(Me.cmdViewItemImage, resources.GetString("cmdViewItemImage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmdViewItemImage, CType(resources.GetObject("cmdViewItemImage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdViewItemImage, CType(resources.GetObject("cmdViewItemImage.IconPadding"), Integer))
        Me.cmdViewItemImage.Name = "cmdViewItemImage"
        Me.ToolTip1.SetToolTip(Me.cmdViewItemImage, resources.GetString("cmdViewItemImage.ToolTip"))
        Me.cmdViewItemImage.UseVisualStyleBackColor = True
        '
        'cmdDeleteItemImage
        '
        resources.ApplyResources(Me.cmdDeleteItemImage, "cmdDeleteItemImage")
        Me.ErrorProvider1.SetError(Me.cmdDeleteItemImage, resources.GetString("cmdDeleteItemImage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmdDeleteItemImage, CType(resources.GetObject("cmdDeleteItemImage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdDeleteItemImage, CType(resources.GetObject("cmdDeleteItemImage.IconPadding"), Integer))
        Me.cmdDeleteItemImage.Name = "cmdDeleteItemImage"
        Me.ToolTip1.SetToolTip(Me.cmdDeleteItemImage, resources.GetString("cmdDeleteItemImage.ToolTip"))
        Me.cmdDeleteItemImage.UseVisualStyleBackColor = True
        '
        'cmdBrowseItemImage
        '
        resources.ApplyResources(Me.cmdBrowseItemImage, "cmdBrowseItemImage")
        Me.ErrorProvider1.SetError(Me.cmdBrowseItemImage, resources.GetString("cmdBrowseItemImage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmdBrowseItemImage, CType(resources.GetObject("cmdBrowseItemImage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdBrowseItemImage, CType(resources.GetObject("cmdBrowseItemImage.IconPadding"), Integer))
        Me.cmdBrowseItemImage.Name = "cmdBrowseItemImage"
        Me.ToolTip1.SetToolTip(Me.cmdBrowseItemImage, resources.GetString("cmdBrowseItemImage.ToolTip"))
        Me.cmdBrowseItemImage.UseVisualStyleBackColor = True
        '
        'txtReferenceDoc
        '
        resources.ApplyResources(Me.txtReferenceDoc, "txtReferenceDoc")
        Me.txtReferenceDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtReferenceDoc, resources.GetString("txtReferenceDoc.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtReferenceDoc, CType(resources.GetObject("txtReferenceDoc.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtReferenceDoc, CType(resources.GetObject("txtReferenceDoc.IconPadding"), Integer))
        Me.txtReferenceDoc.Name = "txtReferenceDoc"
        Me.txtReferenceDoc.ReadOnly = True
        Me.txtReferenceDoc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtReferenceDoc, resources.GetString("txtReferenceDoc.ToolTip"))
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.ErrorProvider1.SetError(Me.MenuStrip1, resources.GetString("MenuStrip1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconPadding"), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem, Me.CreateToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripMenuItem2, Me.lblItemModeChange})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, resources.GetString("MenuStrip1.ToolTip"))
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveVoucherToolStripMenuItem, Me.SaveAndReceiptToolStripMenuItem, Me.SaveAndViewToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'SaveVoucherToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveVoucherToolStripMenuItem, "SaveVoucherToolStripMenuItem")
        Me.SaveVoucherToolStripMenuItem.Name = "SaveVoucherToolStripMenuItem"
        '
        'SaveAndReceiptToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveAndReceiptToolStripMenuItem, "SaveAndReceiptToolStripMenuItem")
        Me.SaveAndReceiptToolStripMenuItem.Name = "SaveAndReceiptToolStripMenuItem"
        '
        'SaveAndViewToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveAndViewToolStripMenuItem, "SaveAndViewToolStripMenuItem")
        Me.SaveAndViewToolStripMenuItem.Name = "SaveAndViewToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ProcessToolStripMenuItem
        '
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeVoucherDateToolStripMenuItem, Me.ChangeDebitToolStripMenuItem, Me.ChangeCreditToolStripMenuItem, Me.ToolStripMenuItem1, Me.AddItemToolStripMenuItem, Me.AddRemoveDiscountToolStripMenuItem, Me.AddRemoveTaxToolStripMenuItem, Me.AddRemoveOtherChargeToolStripMenuItem, Me.AddRemoveNarrationToolStripMenuItem, Me.ToolStripMenuItem3, Me.AddInventoryItemToolStripMenuItem, Me.ToolStripMenuItem4, Me.SelectInventoryItemToolStripMenuItem, Me.SelectServiceToolStripMenuItem, Me.ChangeItemModeToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        '
        'ChangeVoucherDateToolStripMenuItem
        '
        resources.ApplyResources(Me.ChangeVoucherDateToolStripMenuItem, "ChangeVoucherDateToolStripMenuItem")
        Me.ChangeVoucherDateToolStripMenuItem.Name = "ChangeVoucherDateToolStripMenuItem"
        '
        'ChangeDebitToolStripMenuItem
        '
        resources.ApplyResources(Me.ChangeDebitToolStripMenuItem, "ChangeDebitToolStripMenuItem")
        Me.ChangeDebitToolStripMenuItem.Name = "ChangeDebitToolStripMenuItem"
        '
        'ChangeCreditToolStripMenuItem
        '
        resources.ApplyResources(Me.ChangeCreditToolStripMenuItem, "ChangeCreditToolStripMenuItem")
        Me.ChangeCreditToolStripMenuItem.Name = "ChangeCreditToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'AddItemToolStripMenuItem
        '
        resources.ApplyResources(Me.AddItemToolStripMenuItem, "AddItemToolStripMenuItem")
        Me.AddItemToolStripMenuItem.Name = "AddItemToolStripMenuItem"
        '
        'AddRemoveDiscountToolStripMenuItem
        '
        resources.ApplyResources(Me.AddRemoveDiscountToolStripMenuItem, "AddRemoveDiscountToolStripMenuItem")
        Me.AddRemoveDiscountToolStripMenuItem.Name = "AddRemoveDiscountToolStripMenuItem"
        '
        'AddRemoveTaxToolStripMenuItem
        '
        resources.ApplyResources(Me.AddRemoveTaxToolStripMenuItem, "AddRemoveTaxToolStripMenuItem")
        Me.AddRemoveTaxToolStripMenuItem.Name = "AddRemoveTaxToolStripMenuItem"
        '
        'AddRemoveOtherChargeToolStripMenuItem
        '
        resources.ApplyResources(Me.AddRemoveOtherChargeToolStripMenuItem, "AddRemoveOtherChargeToolStripMenuItem")
        Me.AddRemoveOtherChargeToolStripMenuItem.Name = "AddRemoveOtherChargeToolStripMenuItem"
        '
        'AddRemoveNarrationToolStripMenuItem
        '
        resources.ApplyResources(Me.AddRemoveNarrationToolStripMenuItem, "AddRemoveNarrationToolStripMenuItem")
        Me.AddRemoveNarrationToolStripMenuItem.Name = "AddRemoveNarrationToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'AddInventoryItemToolStripMenuItem
        '
        resources.ApplyResources(Me.AddInventoryItemToolStripMenuItem, "AddInventoryItemToolStripMenuItem")
        Me.AddInventoryItemToolStripMenuItem.Name = "AddInventoryItemToolStripMenuItem"
        '
        'ToolStripMenuItem4
        '
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'SelectInventoryItemToolStripMenuItem
        '
        resources.ApplyResources(Me.SelectInventoryItemToolStripMenuItem, "SelectInventoryItemToolStripMenuItem")
        Me.SelectInventoryItemToolStripMenuItem.Name = "SelectInventoryItemToolStripMenuItem"
        '
        'SelectServiceToolStripMenuItem
        '
        resources.ApplyResources(Me.SelectServiceToolStripMenuItem, "SelectServiceToolStripMenuItem")
        Me.SelectServiceToolStripMenuItem.Name = "SelectServiceToolStripMenuItem"
        '
        'ChangeItemModeToolStripMenuItem
        '
        resources.ApplyResources(Me.ChangeItemModeToolStripMenuItem, "ChangeItemModeToolStripMenuItem")
        Me.ChangeItemModeToolStripMenuItem.Name = "ChangeItemModeToolStripMenuItem"
        '
        'CreateToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateToolStripMenuItem, "CreateToolStripMenuItem")
        Me.CreateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateAccountToolStripMenuItem, Me.CreateInventoryItemToolStripMenuItem, Me.CreateServiceToolStripMenuItem, Me.CreateTaxAccountToolStripMenuItem, Me.CreateCustomerToolStripMenuItem, Me.CreateSupplierToolStripMenuItem})
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        '
        'CreateAccountToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateAccountToolStripMenuItem, "CreateAccountToolStripMenuItem")
        Me.CreateAccountToolStripMenuItem.Name = "CreateAccountToolStripMenuItem"
        '
        'CreateInventoryItemToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateInventoryItemToolStripMenuItem, "CreateInventoryItemToolStripMenuItem")
        Me.CreateInventoryItemToolStripMenuItem.Name = "CreateInventoryItemToolStripMenuItem"
        '
        'CreateServiceToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateServiceToolStripMenuItem, "CreateServiceToolStripMenuItem")
        Me.CreateServiceToolStripMenuItem.Name = "CreateServiceToolStripMenuItem"
        '
        'CreateTaxAccountToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateTaxAccountToolStripMenuItem, "CreateTaxAccountToolStripMenuItem")
        Me.CreateTaxAccountToolStripMenuItem.Name = "CreateTaxAccountToolStripMenuItem"
        '
        'CreateCustomerToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateCustomerToolStripMenuItem, "CreateCustomerToolStripMenuItem")
        Me.CreateCustomerToolStripMenuItem.Name = "CreateCustomerToolStripMenuItem"
        '
        'CreateSupplierToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateSupplierToolStripMenuItem, "CreateSupplierToolStripMenuItem")
        Me.CreateSupplierToolStripMenuItem.Name = "CreateSupplierToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'ToolStripMenuItem2
        '
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'lblItemModeChange
        '
        resources.ApplyResources(Me.lblItemModeChange, "lblItemModeChange")
        Me.lblItemModeChange.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblItemModeChange.Name = "lblItemModeChange"
        '
        'calVoucherDueDate
        '
        resources.ApplyResources(Me.calVoucherDueDate, "calVoucherDueDate")
        Me.ErrorProvider1.SetError(Me.calVoucherDueDate, resources.GetString("calVoucherDueDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.calVoucherDueDate, CType(resources.GetObject("calVoucherDueDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.calVoucherDueDate, CType(resources.GetObject("calVoucherDueDate.IconPadding"), Integer))
        Me.calVoucherDueDate.Name = "calVoucherDueDate"
        Me.ToolTip1.SetToolTip(Me.calVoucherDueDate, resources.GetString("calVoucherDueDate.ToolTip"))
        '
        'lblDueDate
        '
        resources.ApplyResources(Me.lblDueDate, "lblDueDate")
        Me.ErrorProvider1.SetError(Me.lblDueDate, resources.GetString("lblDueDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDueDate, CType(resources.GetObject("lblDueDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDueDate, CType(resources.GetObject("lblDueDate.IconPadding"), Integer))
        Me.lblDueDate.Name = "lblDueDate"
        Me.ToolTip1.SetToolTip(Me.lblDueDate, resources.GetString("lblDueDate.ToolTip"))
        '
        'lblInvoiceNumber
        '
        resources.ApplyResources(Me.lblInvoiceNumber, "lblInvoiceNumber")
        Me.ErrorProvider1.SetError(Me.lblInvoiceNumber, resources.GetString("lblInvoiceNumber.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblInvoiceNumber, CType(resources.GetObject("lblInvoiceNumber.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblInvoiceNumber, CType(resources.GetObject("lblInvoiceNumber.IconPadding"), Integer))
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.ToolTip1.SetToolTip(Me.lblInvoiceNumber, resources.GetString("lblInvoiceNumber.ToolTip"))
        '
        'txtInvoiceNo
        '
        resources.ApplyResources(Me.txtInvoiceNo, "txtInvoiceNo")
        Me.txtInvoiceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtInvoiceNo, resources.GetString("txtInvoiceNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtInvoiceNo, CType(resources.GetObject("txtInvoiceNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtInvoiceNo, CType(resources.GetObject("txtInvoiceNo.IconPadding"), Integer))
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.ToolTip1.SetToolTip(Me.txtInvoiceNo, resources.GetString("txtInvoiceNo.ToolTip"))
        '
        'panelDispatchDetails
        '
        resources.ApplyResources(Me.panelDispatchDetails, "panelDispatchDetails")
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchDestination)
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchThrough)
        Me.panelDispatchDetails.Controls.Add(Me.txtDispatchDocumentNo)
        Me.panelDispatchDetails.Controls.Add(Me.lblDispatchDestination)
        Me.panelDispatchDetails.Controls.Add(Me.lblDispatchThrough)
        Me.panelDispatchDetails.Controls.Add(Me.lblDispatchDocumentNo)
        Me.ErrorProvider1.SetError(Me.panelDispatchDetails, resources.GetString("panelDispatchDetails.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelDispatchDetails, CType(resources.GetObject("panelDispatchDetails.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelDispatchDetails, CType(resources.GetObject("panelDispatchDetails.IconPadding"), Integer))
        Me.panelDispatchDetails.Name = "panelDispatchDetails"
        Me.ToolTip1.SetToolTip(Me.panelDispatchDetails, resources.GetString("panelDispatchDetails.ToolTip"))
        '
        'txtDispatchDestination
        '
        resources.ApplyResources(Me.txtDispatchDestination, "txtDispatchDestination")
        Me.txtDispatchDestination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtDispatchDestination, resources.GetString("txtDispatchDestination.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtDispatchDestination, CType(resources.GetObject("txtDispatchDestination.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtDispatchDestination, CType(resources.GetObject("txtDispatchDestination.IconPadding"), Integer))
        Me.txtDispatchDestination.Name = "txtDispatchDestination"
        Me.ToolTip1.SetToolTip(Me.txtDispatchDestination, resources.GetString("txtDispatchDestination.ToolTip"))
        '
        'txtDispatchThrough
        '
        resources.ApplyResources(Me.txtDispatchThrough, "txtDispatchThrough")
        Me.txtDispatchThrough.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtDispatchThrough, resources.GetString("txtDispatchThrough.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtDispatchThrough, CType(resources.GetObject("txtDispatchThrough.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtDispatchThrough, CType(resources.GetObject("txtDispatchThrough.IconPadding"), Integer))
        Me.txtDispatchThrough.Name = "txtDispatchThrough"
        Me.ToolTip1.SetToolTip(Me.txtDispatchThrough, resources.GetString("txtDispatchThrough.ToolTip"))
        '
        'txtDispatchDocumentNo
        '
        resources.ApplyResources(Me.txtDispatchDocumentNo, "txtDispatchDocumentNo")
        Me.txtDispatchDocumentNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtDispatchDocumentNo, resources.GetString("txtDispatchDocumentNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtDispatchDocumentNo, CType(resources.GetObject("txtDispatchDocumentNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtDispatchDocumentNo, CType(resources.GetObject("txtDispatchDocumentNo.IconPadding"), Integer))
        Me.txtDispatchDocumentNo.Name = "txtDispatchDocumentNo"
        Me.ToolTip1.SetToolTip(Me.txtDispatchDocumentNo, resources.GetString("txtDispatchDocumentNo.ToolTip"))
        '
        'lblDispatchDestination
        '
        resources.ApplyResources(Me.lblDispatchDestination, "lblDispatchDestination")
        Me.ErrorProvider1.SetError(Me.lblDispatchDestination, resources.GetString("lblDispatchDestination.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDispatchDestination, CType(resources.GetObject("lblDispatchDestination.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDispatchDestination, CType(resources.GetObject("lblDispatchDestination.IconPadding"), Integer))
        Me.lblDispatchDestination.Name = "lblDispatchDestination"
        Me.ToolTip1.SetToolTip(Me.lblDispatchDestination, resources.GetString("lblDispatchDestination.ToolTip"))
        '
        'lblDispatchThrough
        '
        resources.ApplyResources(Me.lblDispatchThrough, "lblDispatchThrough")
        Me.ErrorProvider1.SetError(Me.lblDispatchThrough, resources.GetString("lblDispatchThrough.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDispatchThrough, CType(resources.GetObject("lblDispatchThrough.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDispatchThrough, CType(resources.GetObject("lblDispatchThrough.IconPadding"), Integer))
        Me.lblDispatchThrough.Name = "lblDispatchThrough"
        Me.ToolTip1.SetToolTip(Me.lblDispatchThrough, resources.GetString("lblDispatchThrough.ToolTip"))
        '
        'lblDispatchDocumentNo
        '
        resources.ApplyResources(Me.lblDispatchDocumentNo, "lblDispatchDocumentNo")
        Me.ErrorProvider1.SetError(Me.lblDispatchDocumentNo, resources.GetString("lblDispatchDocumentNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDispatchDocumentNo, CType(resources.GetObject("lblDispatchDocumentNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDispatchDocumentNo, CType(resources.GetObject("lblDispatchDocumentNo.IconPadding"), Integer))
        Me.lblDispatchDocumentNo.Name = "lblDispatchDocumentNo"
        Me.ToolTip1.SetToolTip(Me.lblDispatchDocumentNo, resources.GetString("lblDispatchDocumentNo.ToolTip"))
        '
        'chkDispatchDetails
        '
        resources.ApplyResources(Me.chkDispatchDetails, "chkDispatchDetails")
        Me.ErrorProvider1.SetError(Me.chkDispatchDetails, resources.GetString("chkDispatchDetails.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.chkDispatchDetails, CType(resources.GetObject("chkDispatchDetails.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkDispatchDetails, CType(resources.GetObject("chkDispatchDetails.IconPadding"), Integer))
        Me.chkDispatchDetails.Name = "chkDispatchDetails"
        Me.ToolTip1.SetToolTip(Me.chkDispatchDetails, resources.GetString("chkDispatchDetails.ToolTip"))
        Me.chkDispatchDetails.UseVisualStyleBackColor = True
        '
        'lblDebitBalance
        '
        resources.ApplyResources(Me.lblDebitBalance, "lblDebitBalance")
        Me.ErrorProvider1.SetError(Me.lblDebitBalance, resources.GetString("lblDebitBalance.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDebitBalance, CType(resources.GetObject("lblDebitBalance.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDebitBalance, CType(resources.GetObject("lblDebitBalance.IconPadding"), Integer))
        Me.lblDebitBalance.Name = "lblDebitBalance"
        Me.ToolTip1.SetToolTip(Me.lblDebitBalance, resources.GetString("lblDebitBalance.ToolTip"))
        '
        'lblCreditBalance
        '
        resources.ApplyResources(Me.lblCreditBalance, "lblCreditBalance")
        Me.ErrorProvider1.SetError(Me.lblCreditBalance, resources.GetString("lblCreditBalance.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblCreditBalance, CType(resources.GetObject("lblCreditBalance.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblCreditBalance, CType(resources.GetObject("lblCreditBalance.IconPadding"), Integer))
        Me.lblCreditBalance.Name = "lblCreditBalance"
        Me.ToolTip1.SetToolTip(Me.lblCreditBalance, resources.GetString("lblCreditBalance.ToolTip"))
        '
        'panelItemMode
        '
        resources.ApplyResources(Me.panelItemMode, "panelItemMode")
        Me.panelItemMode.Controls.Add(Me.optSeparateDiscount)
        Me.panelItemMode.Controls.Add(Me.optCommonDiscount)
        Me.ErrorProvider1.SetError(Me.panelItemMode, resources.GetString("panelItemMode.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelItemMode, CType(resources.GetObject("panelItemMode.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelItemMode, CType(resources.GetObject("panelItemMode.IconPadding"), Integer))
        Me.panelItemMode.Name = "panelItemMode"
        Me.panelItemMode.TabStop = False
        Me.ToolTip1.SetToolTip(Me.panelItemMode, resources.GetString("panelItemMode.ToolTip"))
        '
        'optSeparateDiscount
        '
        resources.ApplyResources(Me.optSeparateDiscount, "optSeparateDiscount")
        Me.ErrorProvider1.SetError(Me.optSeparateDiscount, resources.GetString("optSeparateDiscount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optSeparateDiscount, CType(resources.GetObject("optSeparateDiscount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optSeparateDiscount, CType(resources.GetObject("optSeparateDiscount.IconPadding"), Integer))
        Me.optSeparateDiscount.Name = "optSeparateDiscount"
        Me.ToolTip1.SetToolTip(Me.optSeparateDiscount, resources.GetString("optSeparateDiscount.ToolTip"))
        Me.optSeparateDiscount.UseVisualStyleBackColor = True
        '
        'optCommonDiscount
        '
        resources.ApplyResources(Me.optCommonDiscount, "optCommonDiscount")
        Me.optCommonDiscount.Checked = True
        Me.ErrorProvider1.SetError(Me.optCommonDiscount, resources.GetString("optCommonDiscount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optCommonDiscount, CType(resources.GetObject("optCommonDiscount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optCommonDiscount, CType(resources.GetObject("optCommonDiscount.IconPadding"), Integer))
        Me.optCommonDiscount.Name = "optCommonDiscount"
        Me.optCommonDiscount.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optCommonDiscount, resources.GetString("optCommonDiscount.ToolTip"))
        Me.optCommonDiscount.UseVisualStyleBackColor = True
        '
        'cmdSaveAndReceipt
        '
        resources.ApplyResources(Me.cmdSaveAndReceipt, "cmdSaveAndReceipt")
        Me.cmdSaveAndReceipt.BackColor = System.Drawing.Color.OliveDrab
        Me.ErrorProvider1.SetError(Me.cmdSaveAndReceipt, resources.GetString("cmdSaveAndReceipt.Error"))
        Me.cmdSaveAndReceipt.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdSaveAndReceipt, CType(resources.GetObject("cmdSaveAndReceipt.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdSaveAndReceipt, CType(resources.GetObject("cmdSaveAndReceipt.IconPadding"), Integer))
        Me.cmdSaveAndReceipt.Name = "cmdSaveAndReceipt"
        Me.ToolTip1.SetToolTip(Me.cmdSaveAndReceipt, resources.GetString("cmdSaveAndReceipt.ToolTip"))
        Me.cmdSaveAndReceipt.UseVisualStyleBackColor = False
        '
        'chkReceiptOrPayment
        '
        resources.ApplyResources(Me.chkReceiptOrPayment, "chkReceiptOrPayment")
        Me.chkReceiptOrPayment.BackColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetError(Me.chkReceiptOrPayment, resources.GetString("chkReceiptOrPayment.Error"))
        Me.chkReceiptOrPayment.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.chkReceiptOrPayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetIconAlignment(Me.chkReceiptOrPayment, CType(resources.GetObject("chkReceiptOrPayment.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkReceiptOrPayment, CType(resources.GetObject("chkReceiptOrPayment.IconPadding"), Integer))
        Me.chkReceiptOrPayment.Name = "chkReceiptOrPayment"
        Me.ToolTip1.SetToolTip(Me.chkReceiptOrPayment, resources.GetString("chkReceiptOrPayment.ToolTip"))
        Me.chkReceiptOrPayment.UseVisualStyleBackColor = False
        '
        'lblSelectedVouchers
        '
        resources.ApplyResources(Me.lblSelectedVouchers, "lblSelectedVouchers")
        Me.lblSelectedVouchers.BackColor = System.Drawing.Color.White
        Me.ErrorProvider1.SetError(Me.lblSelectedVouchers, resources.GetString("lblSelectedVouchers.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblSelectedVouchers, CType(resources.GetObject("lblSelectedVouchers.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSelectedVouchers, CType(resources.GetObject("lblSelectedVouchers.IconPadding"), Integer))
        Me.lblSelectedVouchers.Name = "lblSelectedVouchers"
        Me.ToolTip1.SetToolTip(Me.lblSelectedVouchers, resources.GetString("lblSelectedVouchers.ToolTip"))
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ErrorProvider1.SetError(Me.ToolStrip2, resources.GetString("ToolStrip2.Error"))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ErrorProvider1.SetIconAlignment(Me.ToolStrip2, CType(resources.GetObject("ToolStrip2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.ToolStrip2, CType(resources.GetObject("ToolStrip2.IconPadding"), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblItemModeChange1, Me.ToolStripButton5, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton6, Me.ToolStripSeparator5, Me.ToolStripButton7, Me.ToolStripSeparator6, Me.ToolStripButton8, Me.ToolStripSeparator3, Me.ToolStripButtonSearch})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
        '
        'lblItemModeChange1
        '
        resources.ApplyResources(Me.lblItemModeChange1, "lblItemModeChange1")
        Me.lblItemModeChange1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblItemModeChange1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblItemModeChange1.Name = "lblItemModeChange1"
        '
        'ToolStripButton5
        '
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton2
        '
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton6
        '
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripSeparator5
        '
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton7
        '
        resources.ApplyResources(Me.ToolStripButton7, "ToolStripButton7")
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'ToolStripSeparator6
        '
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton8
        '
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButtonSearch
        '
        resources.ApplyResources(Me.ToolStripButtonSearch, "ToolStripButtonSearch")
        Me.ToolStripButtonSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonSearch.Name = "ToolStripButtonSearch"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.ErrorProvider1.SetError(Me.Label9, resources.GetString("Label9.Error"))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.ErrorProvider1.SetIconAlignment(Me.Label9, CType(resources.GetObject("Label9.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label9, CType(resources.GetObject("Label9.IconPadding"), Integer))
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'cmdSaveAndView
        '
        resources.ApplyResources(Me.cmdSaveAndView, "cmdSaveAndView")
        Me.cmdSaveAndView.BackColor = System.Drawing.Color.OliveDrab
        Me.ErrorProvider1.SetError(Me.cmdSaveAndView, resources.GetString("cmdSaveAndView.Error"))
        Me.cmdSaveAndView.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdSaveAndView, CType(resources.GetObject("cmdSaveAndView.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdSaveAndView, CType(resources.GetObject("cmdSaveAndView.IconPadding"), Integer))
        Me.cmdSaveAndView.Name = "cmdSaveAndView"
        Me.ToolTip1.SetToolTip(Me.cmdSaveAndView, resources.GetString("cmdSaveAndView.ToolTip"))
        Me.cmdSaveAndView.UseVisualStyleBackColor = False
        '
        'panelRefNo
        '
        resources.ApplyResources(Me.panelRefNo, "panelRefNo")
        Me.panelRefNo.Controls.Add(Me.txtRefNo)
        Me.panelRefNo.Controls.Add(Me.lblRefNo)
        Me.ErrorProvider1.SetError(Me.panelRefNo, resources.GetString("panelRefNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelRefNo, CType(resources.GetObject("panelRefNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelRefNo, CType(resources.GetObject("panelRefNo.IconPadding"), Integer))
        Me.panelRefNo.Name = "panelRefNo"
        Me.ToolTip1.SetToolTip(Me.panelRefNo, resources.GetString("panelRefNo.ToolTip"))
        '
        'txtRefNo
        '
        resources.ApplyResources(Me.txtRefNo, "txtRefNo")
        Me.txtRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtRefNo, resources.GetString("txtRefNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtRefNo, CType(resources.GetObject("txtRefNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtRefNo, CType(resources.GetObject("txtRefNo.IconPadding"), Integer))
        Me.txtRefNo.Name = "txtRefNo"
        Me.ToolTip1.SetToolTip(Me.txtRefNo, resources.GetString("txtRefNo.ToolTip"))
        '
        'lblRefNo
        '
        resources.ApplyResources(Me.lblRefNo, "lblRefNo")
        Me.ErrorProvider1.SetError(Me.lblRefNo, resources.GetString("lblRefNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblRefNo, CType(resources.GetObject("lblRefNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblRefNo, CType(resources.GetObject("lblRefNo.IconPadding"), Integer))
        Me.lblRefNo.Name = "lblRefNo"
        Me.ToolTip1.SetToolTip(Me.lblRefNo, resources.GetString("lblRefNo.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.ErrorProvider1.SetError(Me.Label7, resources.GetString("Label7.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label7, CType(resources.GetObject("Label7.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label7, CType(resources.GetObject("Label7.IconPadding"), Integer))
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'cmbInvoiceType
        '
        resources.ApplyResources(Me.cmbInvoiceType, "cmbInvoiceType")
        Me.cmbInvoiceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbInvoiceType, resources.GetString("cmbInvoiceType.Error"))
        Me.cmbInvoiceType.FormattingEnabled = True
        Me.cmbInvoiceType.Items.AddRange(New Object() {resources.GetString("cmbInvoiceType.Items"), resources.GetString("cmbInvoiceType.Items1"), resources.GetString("cmbInvoiceType.Items2")})
        Me.ErrorProvider1.SetIconAlignment(Me.cmbInvoiceType, CType(resources.GetObject("cmbInvoiceType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbInvoiceType, CType(resources.GetObject("cmbInvoiceType.IconPadding"), Integer))
        Me.cmbInvoiceType.Name = "cmbInvoiceType"
        Me.ToolTip1.SetToolTip(Me.cmbInvoiceType, resources.GetString("cmbInvoiceType.ToolTip"))
        '
        'lblInvoiceType
        '
        resources.ApplyResources(Me.lblInvoiceType, "lblInvoiceType")
        Me.ErrorProvider1.SetError(Me.lblInvoiceType, resources.GetString("lblInvoiceType.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblInvoiceType, CType(resources.GetObject("lblInvoiceType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblInvoiceType, CType(resources.GetObject("lblInvoiceType.IconPadding"), Integer))
        Me.lblInvoiceType.Name = "lblInvoiceType"
        Me.ToolTip1.SetToolTip(Me.lblInvoiceType, resources.GetString("lblInvoiceType.ToolTip"))
        '
        'panelInvoiceType
        '
        resources.ApplyResources(Me.panelInvoiceType, "panelInvoiceType")
        Me.panelInvoiceType.Controls.Add(Me.cmbInvoiceType)
        Me.panelInvoiceType.Controls.Add(Me.lblInvoiceType)
        Me.ErrorProvider1.SetError(Me.panelInvoiceType, resources.GetString("panelInvoiceType.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelInvoiceType, CType(resources.GetObject("panelInvoiceType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelInvoiceType, CType(resources.GetObject("panelInvoiceType.IconPadding"), Integer))
        Me.panelInvoiceType.Name = "panelInvoiceType"
        Me.ToolTip1.SetToolTip(Me.panelInvoiceType, resources.GetString("panelInvoiceType.ToolTip"))
        '
        'panelGSTTaxLocalInterstate
        '
        resources.ApplyResources(Me.panelGSTTaxLocalInterstate, "panelGSTTaxLocalInterstate")
        Me.panelGSTTaxLocalInterstate.Controls.Add(Me.cmbNatureOfTransaction)
        Me.panelGSTTaxLocalInterstate.Controls.Add(Me.optGSTTaxTypeInterstate)
        Me.panelGSTTaxLocalInterstate.Controls.Add(Me.optGSTTaxTypeLocal)
        Me.ErrorProvider1.SetError(Me.panelGSTTaxLocalInterstate, resources.GetString("panelGSTTaxLocalInterstate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelGSTTaxLocalInterstate, CType(resources.GetObject("panelGSTTaxLocalInterstate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelGSTTaxLocalInterstate, CType(resources.GetObject("panelGSTTaxLocalInterstate.IconPadding"), Integer))
        Me.panelGSTTaxLocalInterstate.Name = "panelGSTTaxLocalInterstate"
        Me.ToolTip1.SetToolTip(Me.panelGSTTaxLocalInterstate, resources.GetString("panelGSTTaxLocalInterstate.ToolTip"))
        '
        'cmbNatureOfTransaction
        '
        resources.ApplyResources(Me.cmbNatureOfTransaction, "cmbNatureOfTransaction")
        Me.cmbNatureOfTransaction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbNatureOfTransaction, resources.GetString("cmbNatureOfTransaction.Error"))
        Me.cmbNatureOfTransaction.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbNatureOfTransaction, CType(resources.GetObject("cmbNatureOfTransaction.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbNatureOfTransaction, CType(resources.GetObject("cmbNatureOfTransaction.IconPadding"), Integer))
        Me.cmbNatureOfTransaction.Name = "cmbNatureOfTransaction"
        Me.ToolTip1.SetToolTip(Me.cmbNatureOfTransaction, resources.GetString("cmbNatureOfTransaction.ToolTip"))
        '
        'optGSTTaxTypeInterstate
        '
        resources.ApplyResources(Me.optGSTTaxTypeInterstate, "optGSTTaxTypeInterstate")
        Me.ErrorProvider1.SetError(Me.optGSTTaxTypeInterstate, resources.GetString("optGSTTaxTypeInterstate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optGSTTaxTypeInterstate, CType(resources.GetObject("optGSTTaxTypeInterstate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optGSTTaxTypeInterstate, CType(resources.GetObject("optGSTTaxTypeInterstate.IconPadding"), Integer))
        Me.optGSTTaxTypeInterstate.Name = "optGSTTaxTypeInterstate"
        Me.ToolTip1.SetToolTip(Me.optGSTTaxTypeInterstate, resources.GetString("optGSTTaxTypeInterstate.ToolTip"))
        Me.optGSTTaxTypeInterstate.UseVisualStyleBackColor = True
        '
        'optGSTTaxTypeLocal
        '
        resources.ApplyResources(Me.optGSTTaxTypeLocal, "optGSTTaxTypeLocal")
        Me.optGSTTaxTypeLocal.Checked = True
        Me.ErrorProvider1.SetError(Me.optGSTTaxTypeLocal, resources.GetString("optGSTTaxTypeLocal.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.optGSTTaxTypeLocal, CType(resources.GetObject("optGSTTaxTypeLocal.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.optGSTTaxTypeLocal, CType(resources.GetObject("optGSTTaxTypeLocal.IconPadding"), Integer))
        Me.optGSTTaxTypeLocal.Name = "optGSTTaxTypeLocal"
        Me.optGSTTaxTypeLocal.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optGSTTaxTypeLocal, resources.GetString("optGSTTaxTypeLocal.ToolTip"))
        Me.optGSTTaxTypeLocal.UseVisualStyleBackColor = True
        '
        'panelSalesperson
        '
        resources.ApplyResources(Me.panelSalesperson, "panelSalesperson")
        Me.panelSalesperson.Controls.Add(Me.cmbSalesperson)
        Me.panelSalesperson.Controls.Add(Me.lblSalesman)
        Me.ErrorProvider1.SetError(Me.panelSalesperson, resources.GetString("panelSalesperson.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelSalesperson, CType(resources.GetObject("panelSalesperson.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelSalesperson, CType(resources.GetObject("panelSalesperson.IconPadding"), Integer))
        Me.panelSalesperson.Name = "panelSalesperson"
        Me.ToolTip1.SetToolTip(Me.panelSalesperson, resources.GetString("panelSalesperson.ToolTip"))
        '
        'cmbSalesperson
        '
        resources.ApplyResources(Me.cmbSalesperson, "cmbSalesperson")
        Me.cmbSalesperson.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSalesperson.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ErrorProvider1.SetError(Me.cmbSalesperson, resources.GetString("cmbSalesperson.Error"))
        Me.cmbSalesperson.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbSalesperson, CType(resources.GetObject("cmbSalesperson.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbSalesperson, CType(resources.GetObject("cmbSalesperson.IconPadding"), Integer))
        Me.cmbSalesperson.Name = "cmbSalesperson"
        Me.ToolTip1.SetToolTip(Me.cmbSalesperson, resources.GetString("cmbSalesperson.ToolTip"))
        '
        'lblSalesman
        '
        resources.ApplyResources(Me.lblSalesman, "lblSalesman")
        Me.ErrorProvider1.SetError(Me.lblSalesman, resources.GetString("lblSalesman.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblSalesman, CType(resources.GetObject("lblSalesman.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSalesman, CType(resources.GetObject("lblSalesman.IconPadding"), Integer))
        Me.lblSalesman.Name = "lblSalesman"
        Me.ToolTip1.SetToolTip(Me.lblSalesman, resources.GetString("lblSalesman.ToolTip"))
        '
        'txtNepaliDate
        '
        resources.ApplyResources(Me.txtNepaliDate, "txtNepaliDate")
        Me.txtNepaliDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtNepaliDate, resources.GetString("txtNepaliDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtNepaliDate, CType(resources.GetObject("txtNepaliDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtNepaliDate, CType(resources.GetObject("txtNepaliDate.IconPadding"), Integer))
        Me.txtNepaliDate.Name = "txtNepaliDate"
        Me.ToolTip1.SetToolTip(Me.txtNepaliDate, resources.GetString("txtNepaliDate.ToolTip"))
        '
        'txtNepaliDueDate
        '
        resources.ApplyResources(Me.txtNepaliDueDate, "txtNepaliDueDate")
        Me.txtNepaliDueDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtNepaliDueDate, resources.GetString("txtNepaliDueDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtNepaliDueDate, CType(resources.GetObject("txtNepaliDueDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtNepaliDueDate, CType(resources.GetObject("txtNepaliDueDate.IconPadding"), Integer))
        Me.txtNepaliDueDate.Name = "txtNepaliDueDate"
        Me.ToolTip1.SetToolTip(Me.txtNepaliDueDate, resources.GetString("txtNepaliDueDate.ToolTip"))
        '
        'panelTotalQuantity
        '
        resources.ApplyResources(Me.panelTotalQuantity, "panelTotalQuantity")
        Me.panelTotalQuantity.Controls.Add(Me.txtTotalQuantity)
        Me.ErrorProvider1.SetError(Me.panelTotalQuantity, resources.GetString("panelTotalQuantity.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelTotalQuantity, CType(resources.GetObject("panelTotalQuantity.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelTotalQuantity, CType(resources.GetObject("panelTotalQuantity.IconPadding"), Integer))
        Me.panelTotalQuantity.Name = "panelTotalQuantity"
        Me.ToolTip1.SetToolTip(Me.panelTotalQuantity, resources.GetString("panelTotalQuantity.ToolTip"))
        '
        'txtTotalQuantity
        '
        resources.ApplyResources(Me.txtTotalQuantity, "txtTotalQuantity")
        Me.txtTotalQuantity.BackColor = System.Drawing.Color.White
        Me.txtTotalQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTotalQuantity, resources.GetString("txtTotalQuantity.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTotalQuantity, CType(resources.GetObject("txtTotalQuantity.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTotalQuantity, CType(resources.GetObject("txtTotalQuantity.IconPadding"), Integer))
        Me.txtTotalQuantity.Name = "txtTotalQuantity"
        Me.txtTotalQuantity.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtTotalQuantity, resources.GetString("txtTotalQuantity.ToolTip"))
        '
        'chkTDS
        '
        resources.ApplyResources(Me.chkTDS, "chkTDS")
        Me.ErrorProvider1.SetError(Me.chkTDS, resources.GetString("chkTDS.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.chkTDS, CType(resources.GetObject("chkTDS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkTDS, CType(resources.GetObject("chkTDS.IconPadding"), Integer))
        Me.chkTDS.Name = "chkTDS"
        Me.ToolTip1.SetToolTip(Me.chkTDS, resources.GetString("chkTDS.ToolTip"))
        Me.chkTDS.UseVisualStyleBackColor = True
        '
        'panelTDS
        '
        resources.ApplyResources(Me.panelTDS, "panelTDS")
        Me.panelTDS.BackColor = System.Drawing.Color.White
        Me.panelTDS.Controls.Add(Me.txtTDSPercentage)
        Me.panelTDS.Controls.Add(Me.Label1)
        Me.panelTDS.Controls.Add(Me.cmdCalculateTDSPercentage)
        Me.panelTDS.Controls.Add(Me.Label8)
        Me.panelTDS.Controls.Add(Me.cmbTDSAccounts)
        Me.panelTDS.Controls.Add(Me.txtTDSAmount)
        Me.panelTDS.Controls.Add(Me.Label14)
        Me.panelTDS.Controls.Add(Me.TextBox2)
        Me.panelTDS.Controls.Add(Me.Label13)
        Me.ErrorProvider1.SetError(Me.panelTDS, resources.GetString("panelTDS.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelTDS, CType(resources.GetObject("panelTDS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelTDS, CType(resources.GetObject("panelTDS.IconPadding"), Integer))
        Me.panelTDS.Name = "panelTDS"
        Me.ToolTip1.SetToolTip(Me.panelTDS, resources.GetString("panelTDS.ToolTip"))
        '
        'txtTDSPercentage
        '
        resources.ApplyResources(Me.txtTDSPercentage, "txtTDSPercentage")
        Me.txtTDSPercentage.BackColor = System.Drawing.Color.White
        Me.txtTDSPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTDSPercentage, resources.GetString("txtTDSPercentage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTDSPercentage, CType(resources.GetObject("txtTDSPercentage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTDSPercentage, CType(resources.GetObject("txtTDSPercentage.IconPadding"), Integer))
        Me.txtTDSPercentage.Name = "txtTDSPercentage"
        Me.ToolTip1.SetToolTip(Me.txtTDSPercentage, resources.GetString("txtTDSPercentage.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider1.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'cmdCalculateTDSPercentage
        '
        resources.ApplyResources(Me.cmdCalculateTDSPercentage, "cmdCalculateTDSPercentage")
        Me.cmdCalculateTDSPercentage.BackColor = System.Drawing.Color.Khaki
        Me.ErrorProvider1.SetError(Me.cmdCalculateTDSPercentage, resources.GetString("cmdCalculateTDSPercentage.Error"))
        Me.cmdCalculateTDSPercentage.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdCalculateTDSPercentage, CType(resources.GetObject("cmdCalculateTDSPercentage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdCalculateTDSPercentage, CType(resources.GetObject("cmdCalculateTDSPercentage.IconPadding"), Integer))
        Me.cmdCalculateTDSPercentage.Name = "cmdCalculateTDSPercentage"
        Me.cmdCalculateTDSPercentage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdCalculateTDSPercentage, resources.GetString("cmdCalculateTDSPercentage.ToolTip"))
        Me.cmdCalculateTDSPercentage.UseVisualStyleBackColor = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.ErrorProvider1.SetError(Me.Label8, resources.GetString("Label8.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label8, CType(resources.GetObject("Label8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label8, CType(resources.GetObject("Label8.IconPadding"), Integer))
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'cmbTDSAccounts
        '
        resources.ApplyResources(Me.cmbTDSAccounts, "cmbTDSAccounts")
        Me.cmbTDSAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbTDSAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTDSAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider1.SetError(Me.cmbTDSAccounts, resources.GetString("cmbTDSAccounts.Error"))
        Me.cmbTDSAccounts.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbTDSAccounts, CType(resources.GetObject("cmbTDSAccounts.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbTDSAccounts, CType(resources.GetObject("cmbTDSAccounts.IconPadding"), Integer))
        Me.cmbTDSAccounts.Name = "cmbTDSAccounts"
        Me.ToolTip1.SetToolTip(Me.cmbTDSAccounts, resources.GetString("cmbTDSAccounts.ToolTip"))
        '
        'txtTDSAmount
        '
        resources.ApplyResources(Me.txtTDSAmount, "txtTDSAmount")
        Me.txtTDSAmount.BackColor = System.Drawing.Color.White
        Me.txtTDSAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTDSAmount, resources.GetString("txtTDSAmount.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTDSAmount, CType(resources.GetObject("txtTDSAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTDSAmount, CType(resources.GetObject("txtTDSAmount.IconPadding"), Integer))
        Me.txtTDSAmount.Name = "txtTDSAmount"
        Me.ToolTip1.SetToolTip(Me.txtTDSAmount, resources.GetString("txtTDSAmount.ToolTip"))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.ErrorProvider1.SetError(Me.Label14, resources.GetString("Label14.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label14, CType(resources.GetObject("Label14.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label14, CType(resources.GetObject("Label14.IconPadding"), Integer))
        Me.Label14.Name = "Label14"
        Me.ToolTip1.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ErrorProvider1.SetError(Me.TextBox2, resources.GetString("TextBox2.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.TextBox2, CType(resources.GetObject("TextBox2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.TextBox2, CType(resources.GetObject("TextBox2.IconPadding"), Integer))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TextBox2, resources.GetString("TextBox2.ToolTip"))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.ErrorProvider1.SetError(Me.Label13, resources.GetString("Label13.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label13, CType(resources.GetObject("Label13.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label13, CType(resources.GetObject("Label13.IconPadding"), Integer))
        Me.Label13.Name = "Label13"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'panelPlaceOfSupply
        '
        resources.ApplyResources(Me.panelPlaceOfSupply, "panelPlaceOfSupply")
        Me.panelPlaceOfSupply.Controls.Add(Me.cmbPlaceOfSupply)
        Me.panelPlaceOfSupply.Controls.Add(Me.Label2)
        Me.ErrorProvider1.SetError(Me.panelPlaceOfSupply, resources.GetString("panelPlaceOfSupply.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelPlaceOfSupply, CType(resources.GetObject("panelPlaceOfSupply.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelPlaceOfSupply, CType(resources.GetObject("panelPlaceOfSupply.IconPadding"), Integer))
        Me.panelPlaceOfSupply.Name = "panelPlaceOfSupply"
        Me.ToolTip1.SetToolTip(Me.panelPlaceOfSupply, resources.GetString("panelPlaceOfSupply.ToolTip"))
        '
        'cmbPlaceOfSupply
        '
        resources.ApplyResources(Me.cmbPlaceOfSupply, "cmbPlaceOfSupply")
        Me.cmbPlaceOfSupply.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPlaceOfSupply.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ErrorProvider1.SetError(Me.cmbPlaceOfSupply, resources.GetString("cmbPlaceOfSupply.Error"))
        Me.cmbPlaceOfSupply.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbPlaceOfSupply, CType(resources.GetObject("cmbPlaceOfSupply.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbPlaceOfSupply, CType(resources.GetObject("cmbPlaceOfSupply.IconPadding"), Integer))
        Me.cmbPlaceOfSupply.Items.AddRange(New Object() {resources.GetString("cmbPlaceOfSupply.Items"), resources.GetString("cmbPlaceOfSupply.Items1"), resources.GetString("cmbPlaceOfSupply.Items2"), resources.GetString("cmbPlaceOfSupply.Items3"), resources.GetString("cmbPlaceOfSupply.Items4"), resources.GetString("cmbPlaceOfSupply.Items5"), resources.GetString("cmbPlaceOfSupply.Items6"), resources.GetString("cmbPlaceOfSupply.Items7"), resources.GetString("cmbPlaceOfSupply.Items8"), resources.GetString("cmbPlaceOfSupply.Items9"), resources.GetString("cmbPlaceOfSupply.Items10"), resources.GetString("cmbPlaceOfSupply.Items11"), resources.GetString("cmbPlaceOfSupply.Items12"), resources.GetString("cmbPlaceOfSupply.Items13"), resources.GetString("cmbPlaceOfSupply.Items14"), resources.GetString("cmbPlaceOfSupply.Items15"), resources.GetString("cmbPlaceOfSupply.Items16"), resources.GetString("cmbPlaceOfSupply.Items17"), resources.GetString("cmbPlaceOfSupply.Items18"), resources.GetString("cmbPlaceOfSupply.Items19"), resources.GetString("cmbPlaceOfSupply.Items20"), resources.GetString("cmbPlaceOfSupply.Items21"), resources.GetString("cmbPlaceOfSupply.Items22"), resources.GetString("cmbPlaceOfSupply.Items23"), resources.GetString("cmbPlaceOfSupply.Items24"), resources.GetString("cmbPlaceOfSupply.Items25"), resources.GetString("cmbPlaceOfSupply.Items26"), resources.GetString("cmbPlaceOfSupply.Items27"), resources.GetString("cmbPlaceOfSupply.Items28"), resources.GetString("cmbPlaceOfSupply.Items29"), resources.GetString("cmbPlaceOfSupply.Items30"), resources.GetString("cmbPlaceOfSupply.Items31"), resources.GetString("cmbPlaceOfSupply.Items32"), resources.GetString("cmbPlaceOfSupply.Items33"), resources.GetString("cmbPlaceOfSupply.Items34"), resources.GetString("cmbPlaceOfSupply.Items35"), resources.GetString("cmbPlaceOfSupply.Items36"), resources.GetString("cmbPlaceOfSupply.Items37")})
        Me.cmbPlaceOfSupply.Name = "cmbPlaceOfSupply"
        Me.ToolTip1.SetToolTip(Me.cmbPlaceOfSupply, resources.GetString("cmbPlaceOfSupply.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.ErrorProvider1.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'panelEcomGSTIN
        '
        resources.ApplyResources(Me.panelEcomGSTIN, "panelEcomGSTIN")
        Me.panelEcomGSTIN.Controls.Add(Me.cmbEComGSTIN)
        Me.panelEcomGSTIN.Controls.Add(Me.Label15)
        Me.ErrorProvider1.SetError(Me.panelEcomGSTIN, resources.GetString("panelEcomGSTIN.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelEcomGSTIN, CType(resources.GetObject("panelEcomGSTIN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelEcomGSTIN, CType(resources.GetObject("panelEcomGSTIN.IconPadding"), Integer))
        Me.panelEcomGSTIN.Name = "panelEcomGSTIN"
        Me.ToolTip1.SetToolTip(Me.panelEcomGSTIN, resources.GetString("panelEcomGSTIN.ToolTip"))
        '
        'cmbEComGSTIN
        '
        resources.ApplyResources(Me.cmbEComGSTIN, "cmbEComGSTIN")
        Me.cmbEComGSTIN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbEComGSTIN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ErrorProvider1.SetError(Me.cmbEComGSTIN, resources.GetString("cmbEComGSTIN.Error"))
        Me.cmbEComGSTIN.FormattingEnabled = True
        Me.ErrorProvider1.SetIconAlignment(Me.cmbEComGSTIN, CType(resources.GetObject("cmbEComGSTIN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbEComGSTIN, CType(resources.GetObject("cmbEComGSTIN.IconPadding"), Integer))
        Me.cmbEComGSTIN.Items.AddRange(New Object() {resources.GetString("cmbEComGSTIN.Items"), resources.GetString("cmbEComGSTIN.Items1"), resources.GetString("cmbEComGSTIN.Items2"), resources.GetString("cmbEComGSTIN.Items3"), resources.GetString("cmbEComGSTIN.Items4"), resources.GetString("cmbEComGSTIN.Items5"), resources.GetString("cmbEComGSTIN.Items6"), resources.GetString("cmbEComGSTIN.Items7"), resources.GetString("cmbEComGSTIN.Items8"), resources.GetString("cmbEComGSTIN.Items9"), resources.GetString("cmbEComGSTIN.Items10"), resources.GetString("cmbEComGSTIN.Items11"), resources.GetString("cmbEComGSTIN.Items12"), resources.GetString("cmbEComGSTIN.Items13"), resources.GetString("cmbEComGSTIN.Items14"), resources.GetString("cmbEComGSTIN.Items15"), resources.GetString("cmbEComGSTIN.Items16"), resources.GetString("cmbEComGSTIN.Items17"), resources.GetString("cmbEComGSTIN.Items18"), resources.GetString("cmbEComGSTIN.Items19"), resources.GetString("cmbEComGSTIN.Items20"), resources.GetString("cmbEComGSTIN.Items21"), resources.GetString("cmbEComGSTIN.Items22"), resources.GetString("cmbEComGSTIN.Items23"), resources.GetString("cmbEComGSTIN.Items24"), resources.GetString("cmbEComGSTIN.Items25"), resources.GetString("cmbEComGSTIN.Items26"), resources.GetString("cmbEComGSTIN.Items27"), resources.GetString("cmbEComGSTIN.Items28"), resources.GetString("cmbEComGSTIN.Items29"), resources.GetString("cmbEComGSTIN.Items30"), resources.GetString("cmbEComGSTIN.Items31"), resources.GetString("cmbEComGSTIN.Items32"), resources.GetString("cmbEComGSTIN.Items33"), resources.GetString("cmbEComGSTIN.Items34"), resources.GetString("cmbEComGSTIN.Items35"), resources.GetString("cmbEComGSTIN.Items36")})
        Me.cmbEComGSTIN.Name = "cmbEComGSTIN"
        Me.ToolTip1.SetToolTip(Me.cmbEComGSTIN, resources.GetString("cmbEComGSTIN.ToolTip"))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.ErrorProvider1.SetError(Me.Label15, resources.GetString("Label15.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label15, CType(resources.GetObject("Label15.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label15, CType(resources.GetObject("Label15.IconPadding"), Integer))
        Me.Label15.Name = "Label15"
        Me.ToolTip1.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'infoPanel
        '
        resources.ApplyResources(Me.infoPanel, "infoPanel")
        Me.infoPanel.BackColor = System.Drawing.SystemColors.Info
        Me.infoPanel.Controls.Add(Me.GroupBox2)
        Me.ErrorProvider1.SetError(Me.infoPanel, resources.GetString("infoPanel.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoPanel, CType(resources.GetObject("infoPanel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoPanel, CType(resources.GetObject("infoPanel.IconPadding"), Integer))
        Me.infoPanel.Name = "infoPanel"
        Me.ToolTip1.SetToolTip(Me.infoPanel, resources.GetString("infoPanel.ToolTip"))
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Info
        Me.GroupBox2.Controls.Add(Me.infoItemRemarks)
        Me.GroupBox2.Controls.Add(Me.infoPurPrice)
        Me.GroupBox2.Controls.Add(Me.infoSalePrice)
        Me.GroupBox2.Controls.Add(Me.infoItemDesc)
        Me.GroupBox2.Controls.Add(Me.imgItemImage)
        Me.GroupBox2.Controls.Add(Me.infoAvailableQty)
        Me.GroupBox2.Controls.Add(Me.infoItemName)
        Me.ErrorProvider1.SetError(Me.GroupBox2, resources.GetString("GroupBox2.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.GroupBox2, CType(resources.GetObject("GroupBox2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GroupBox2, CType(resources.GetObject("GroupBox2.IconPadding"), Integer))
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'infoItemRemarks
        '
        resources.ApplyResources(Me.infoItemRemarks, "infoItemRemarks")
        Me.infoItemRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoItemRemarks, resources.GetString("infoItemRemarks.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoItemRemarks, CType(resources.GetObject("infoItemRemarks.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoItemRemarks, CType(resources.GetObject("infoItemRemarks.IconPadding"), Integer))
        Me.infoItemRemarks.Name = "infoItemRemarks"
        Me.ToolTip1.SetToolTip(Me.infoItemRemarks, resources.GetString("infoItemRemarks.ToolTip"))
        '
        'infoPurPrice
        '
        resources.ApplyResources(Me.infoPurPrice, "infoPurPrice")
        Me.infoPurPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoPurPrice, resources.GetString("infoPurPrice.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoPurPrice, CType(resources.GetObject("infoPurPrice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoPurPrice, CType(resources.GetObject("infoPurPrice.IconPadding"), Integer))
        Me.infoPurPrice.Name = "infoPurPrice"
        Me.ToolTip1.SetToolTip(Me.infoPurPrice, resources.GetString("infoPurPrice.ToolTip"))
        '
        'infoSalePrice
        '
        resources.ApplyResources(Me.infoSalePrice, "infoSalePrice")
        Me.infoSalePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoSalePrice, resources.GetString("infoSalePrice.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoSalePrice, CType(resources.GetObject("infoSalePrice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoSalePrice, CType(resources.GetObject("infoSalePrice.IconPadding"), Integer))
        Me.infoSalePrice.Name = "infoSalePrice"
        Me.ToolTip1.SetToolTip(Me.infoSalePrice, resources.GetString("infoSalePrice.ToolTip"))
        '
        'infoItemDesc
        '
        resources.ApplyResources(Me.infoItemDesc, "infoItemDesc")
        Me.infoItemDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoItemDesc, resources.GetString("infoItemDesc.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoItemDesc, CType(resources.GetObject("infoItemDesc.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoItemDesc, CType(resources.GetObject("infoItemDesc.IconPadding"), Integer))
        Me.infoItemDesc.Name = "infoItemDesc"
        Me.ToolTip1.SetToolTip(Me.infoItemDesc, resources.GetString("infoItemDesc.ToolTip"))
        '
        'imgItemImage
        '
        resources.ApplyResources(Me.imgItemImage, "imgItemImage")
        Me.imgItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.imgItemImage, resources.GetString("imgItemImage.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.imgItemImage, CType(resources.GetObject("imgItemImage.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.imgItemImage, CType(resources.GetObject("imgItemImage.IconPadding"), Integer))
        Me.imgItemImage.Name = "imgItemImage"
        Me.imgItemImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgItemImage, resources.GetString("imgItemImage.ToolTip"))
        '
        'infoAvailableQty
        '
        resources.ApplyResources(Me.infoAvailableQty, "infoAvailableQty")
        Me.infoAvailableQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoAvailableQty, resources.GetString("infoAvailableQty.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoAvailableQty, CType(resources.GetObject("infoAvailableQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoAvailableQty, CType(resources.GetObject("infoAvailableQty.IconPadding"), Integer))
        Me.infoAvailableQty.Name = "infoAvailableQty"
        Me.ToolTip1.SetToolTip(Me.infoAvailableQty, resources.GetString("infoAvailableQty.ToolTip"))
        '
        'infoItemName
        '
        resources.ApplyResources(Me.infoItemName, "infoItemName")
        Me.infoItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.infoItemName, resources.GetString("infoItemName.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.infoItemName, CType(resources.GetObject("infoItemName.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.infoItemName, CType(resources.GetObject("infoItemName.IconPadding"), Integer))
        Me.infoItemName.Name = "infoItemName"
        Me.ToolTip1.SetToolTip(Me.infoItemName, resources.GetString("infoItemName.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.txtNepaliDueDate)
        Me.Panel1.Controls.Add(Me.lblDueDate)
        Me.Panel1.Controls.Add(Me.calVoucherDueDate)
        Me.ErrorProvider1.SetError(Me.Panel1, resources.GetString("Panel1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Panel1, CType(resources.GetObject("Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel1, CType(resources.GetObject("Panel1.IconPadding"), Integer))
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.lblToCredit)
        Me.Panel2.Controls.Add(Me.cmbSearchToCredit1)
        Me.ErrorProvider1.SetError(Me.Panel2, resources.GetString("Panel2.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Panel2, CType(resources.GetObject("Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel2, CType(resources.GetObject("Panel2.IconPadding"), Integer))
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'cmbSearchToCredit1
        '
        resources.ApplyResources(Me.cmbSearchToCredit1, "cmbSearchToCredit1")
        Me.cmbSearchToCredit1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbSearchToCredit1.AutoCompleteList = CType(resources.GetObject("cmbSearchToCredit1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbSearchToCredit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.cmbSearchToCredit1, resources.GetString("cmbSearchToCredit1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbSearchToCredit1, CType(resources.GetObject("cmbSearchToCredit1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbSearchToCredit1, CType(resources.GetObject("cmbSearchToCredit1.IconPadding"), Integer))
        Me.cmbSearchToCredit1.Name = "cmbSearchToCredit1"
        Me.cmbSearchToCredit1.OnEnterSelect = False
        Me.cmbSearchToCredit1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbSearchToCredit1.SelectTextAfterItemSelect = True
        Me.cmbSearchToCredit1.ShowAutoCompleteOnFocus = False
        Me.ToolTip1.SetToolTip(Me.cmbSearchToCredit1, resources.GetString("cmbSearchToCredit1.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.lblByDebit)
        Me.Panel3.Controls.Add(Me.cmbSearchByDebit1)
        Me.ErrorProvider1.SetError(Me.Panel3, resources.GetString("Panel3.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Panel3, CType(resources.GetObject("Panel3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel3, CType(resources.GetObject("Panel3.IconPadding"), Integer))
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'cmbSearchByDebit1
        '
        resources.ApplyResources(Me.cmbSearchByDebit1, "cmbSearchByDebit1")
        Me.cmbSearchByDebit1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbSearchByDebit1.AutoCompleteList = CType(resources.GetObject("cmbSearchByDebit1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbSearchByDebit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.cmbSearchByDebit1, resources.GetString("cmbSearchByDebit1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbSearchByDebit1, CType(resources.GetObject("cmbSearchByDebit1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmbSearchByDebit1, CType(resources.GetObject("cmbSearchByDebit1.IconPadding"), Integer))
        Me.cmbSearchByDebit1.Name = "cmbSearchByDebit1"
        Me.cmbSearchByDebit1.OnEnterSelect = False
        Me.cmbSearchByDebit1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbSearchByDebit1.SelectTextAfterItemSelect = True
        Me.cmbSearchByDebit1.ShowAutoCompleteOnFocus = False
        Me.ToolTip1.SetToolTip(Me.cmbSearchByDebit1, resources.GetString("cmbSearchByDebit1.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.txtNepaliDate)
        Me.Panel4.Controls.Add(Me.lblVoucherDate)
        Me.Panel4.Controls.Add(Me.calVoucherDate)
        Me.ErrorProvider1.SetError(Me.Panel4, resources.GetString("Panel4.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Panel4, CType(resources.GetObject("Panel4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel4, CType(resources.GetObject("Panel4.IconPadding"), Integer))
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.txtInvoiceNo)
        Me.Panel5.Controls.Add(Me.lblInvoiceNumber)
        Me.ErrorProvider1.SetError(Me.Panel5, resources.GetString("Panel5.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Panel5, CType(resources.GetObject("Panel5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel5, CType(resources.GetObject("Panel5.IconPadding"), Integer))
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'txtRoundOff
        '
        resources.ApplyResources(Me.txtRoundOff, "txtRoundOff")
        Me.ErrorProvider1.SetError(Me.txtRoundOff, resources.GetString("txtRoundOff.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtRoundOff, CType(resources.GetObject("txtRoundOff.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtRoundOff, CType(resources.GetObject("txtRoundOff.IconPadding"), Integer))
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtRoundOff, resources.GetString("txtRoundOff.ToolTip"))
        '
        'lblRoundOff
        '
        resources.ApplyResources(Me.lblRoundOff, "lblRoundOff")
        Me.ErrorProvider1.SetError(Me.lblRoundOff, resources.GetString("lblRoundOff.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblRoundOff, CType(resources.GetObject("lblRoundOff.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblRoundOff, CType(resources.GetObject("lblRoundOff.IconPadding"), Integer))
        Me.lblRoundOff.Name = "lblRoundOff"
        Me.ToolTip1.SetToolTip(Me.lblRoundOff, resources.GetString("lblRoundOff.ToolTip"))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "document"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'frmCreateVoucher
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ControlBox = False
        Me.Controls.Add(Me.infoPanel)
        Me.Controls.Add(Me.lblRoundOff)
        Me.Controls.Add(Me.txtRoundOff)
        Me.Controls.Add(Me.panelInventory)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblTotalAmount)
        Me.Controls.Add(Me.txtTotalAmount)
        Me.Controls.Add(Me.chkDispatchDetails)
        Me.Controls.Add(Me.chkTDS)
        Me.Controls.Add(Me.chkOtherCharge)
        Me.Controls.Add(Me.panelDispatchDetails)
        Me.Controls.Add(Me.chkDiscount)
        Me.Controls.Add(Me.chkTax)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelEcomGSTIN)
        Me.Controls.Add(Me.panelPlaceOfSupply)
        Me.Controls.Add(Me.panelTDS)
        Me.Controls.Add(Me.panelTotalQuantity)
        Me.Controls.Add(Me.panelSalesperson)
        Me.Controls.Add(Me.panelRefNo)
        Me.Controls.Add(Me.cmbVoucherType)
        Me.Controls.Add(Me.lblVoucherType)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.lblSelectedVouchers)
        Me.Controls.Add(Me.chkReceiptOrPayment)
        Me.Controls.Add(Me.lblCreditBalance)
        Me.Controls.Add(Me.panelOtherCharges)
        Me.Controls.Add(Me.panelDiscount)
        Me.Controls.Add(Me.panelTax)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.lblDebit)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.panelItemMode)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.cmdSaveAndReceipt)
        Me.Controls.Add(Me.cmdSaveAndView)
        Me.Controls.Add(Me.panelInvoiceType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.grpRefrenceDocs)
        Me.Controls.Add(Me.panelGSTTaxLocalInterstate)
        Me.Controls.Add(Me.lblDebitBalance)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCreateVoucher"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.panelInventory.ResumeLayout(False)
        Me.panelInventory.PerformLayout()
        Me.panelService.ResumeLayout(False)
        Me.panelService.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTax.ResumeLayout(False)
        Me.panelTax.PerformLayout()
        Me.panelDiscount.ResumeLayout(False)
        Me.panelDiscount.PerformLayout()
        Me.panelOtherCharges.ResumeLayout(False)
        Me.panelOtherCharges.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRefrenceDocs.ResumeLayout(False)
        Me.grpRefrenceDocs.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panelDispatchDetails.ResumeLayout(False)
        Me.panelDispatchDetails.PerformLayout()
        Me.panelItemMode.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelRefNo.ResumeLayout(False)
        Me.panelRefNo.PerformLayout()
        Me.panelInvoiceType.ResumeLayout(False)
        Me.panelGSTTaxLocalInterstate.ResumeLayout(False)
        Me.panelSalesperson.ResumeLayout(False)
        Me.panelTotalQuantity.ResumeLayout(False)
        Me.panelTotalQuantity.PerformLayout()
        Me.panelTDS.ResumeLayout(False)
        Me.panelTDS.PerformLayout()
        Me.panelPlaceOfSupply.ResumeLayout(False)
        Me.panelEcomGSTIN.ResumeLayout(False)
        Me.infoPanel.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
