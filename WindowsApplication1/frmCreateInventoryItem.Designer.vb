Partial Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateInventoryItem))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveCreateInventoryItem = New System.Windows.Forms.Button()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.lblUnitsOfMeasure = New System.Windows.Forms.Label()
        Me.lblBeginningInventoryAsOn = New System.Windows.Forms.Label()
        Me.calBeginningInventoryAsOn = New System.Windows.Forms.DateTimePicker()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblCostUnit = New System.Windows.Forms.Label()
        Me.txtCostUnit = New System.Windows.Forms.TextBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorySubcategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewUnitOfMeasureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbItemCategory = New System.Windows.Forms.ComboBox()
        Me.cmbItemSubCategory = New System.Windows.Forms.ComboBox()
        Me.txtItemImagePath = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtItemDescription = New System.Windows.Forms.TextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblItemDesc = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtItemCode = New System.Windows.Forms.TextBox()
        Me.lblitemSKU = New System.Windows.Forms.Label()
        Me.txtItemBarCode = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.imgItemImage = New System.Windows.Forms.PictureBox()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.cmdBrowseImage = New System.Windows.Forms.PictureBox()
        Me.cmdDeleteImage = New System.Windows.Forms.PictureBox()
        Me.txtDefaultPurchasePrice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDefaultSalePrice = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.pnlMultipleRates = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.lblMRP = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbDefaultTaxAccount = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtAdditionalCess = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtDefaultPurchasePriceIncTax = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtDefaultSalePriceIncTax = New System.Windows.Forms.TextBox()
        Me.pnlRate1 = New System.Windows.Forms.Panel()
        Me.txtRate1IncTax = New System.Windows.Forms.TextBox()
        Me.txtRate1 = New System.Windows.Forms.TextBox()
        Me.lblRate1 = New System.Windows.Forms.Label()
        Me.pnlRate2 = New System.Windows.Forms.Panel()
        Me.txtRate2IncTax = New System.Windows.Forms.TextBox()
        Me.lblRate2 = New System.Windows.Forms.Label()
        Me.txtRate2 = New System.Windows.Forms.TextBox()
        Me.pnlRate3 = New System.Windows.Forms.Panel()
        Me.txtRate3IncTax = New System.Windows.Forms.TextBox()
        Me.lblRate3 = New System.Windows.Forms.Label()
        Me.txtRate3 = New System.Windows.Forms.TextBox()
        Me.pnlRate4 = New System.Windows.Forms.Panel()
        Me.txtRate4IncTax = New System.Windows.Forms.TextBox()
        Me.lblRate4 = New System.Windows.Forms.Label()
        Me.txtRate4 = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtDefaultDiscount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmdSearchHSN = New System.Windows.Forms.PictureBox()
        Me.cmdWarehouseQty = New System.Windows.Forms.PictureBox()
        Me.cmdInfoUOM = New System.Windows.Forms.PictureBox()
        Me.cmdInfoItemDesc = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbUOM = New System.Windows.Forms.ComboBox()
        Me.txtReOrderLevel = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdInfoMinOrderQty = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBrowseImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDeleteImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMultipleRates.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlRate1.SuspendLayout()
        Me.pnlRate2.SuspendLayout()
        Me.pnlRate3.SuspendLayout()
        Me.pnlRate4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.cmdSearchHSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdWarehouseQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInfoUOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInfoItemDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInfoMinOrderQty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdCancel, resources.GetString("cmdCancel.ToolTip"))
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveCreateInventoryItem
        '
        resources.ApplyResources(Me.cmdSaveCreateInventoryItem, "cmdSaveCreateInventoryItem")
        Me.cmdSaveCreateInventoryItem.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCreateInventoryItem.FlatAppearance.BorderSize = 0
        Me.cmdSaveCreateInventoryItem.Name = "cmdSaveCreateInventoryItem"
        Me.ToolTip1.SetToolTip(Me.cmdSaveCreateInventoryItem, resources.GetString("cmdSaveCreateInventoryItem.ToolTip"))
        Me.cmdSaveCreateInventoryItem.UseVisualStyleBackColor = False
        '
        'lblItemName
        '
        resources.ApplyResources(Me.lblItemName, "lblItemName")
        Me.lblItemName.Name = "lblItemName"
        Me.ToolTip1.SetToolTip(Me.lblItemName, resources.GetString("lblItemName.ToolTip"))
        '
        'txtItemName
        '
        resources.ApplyResources(Me.txtItemName, "txtItemName")
        Me.txtItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemName.Name = "txtItemName"
        Me.ToolTip1.SetToolTip(Me.txtItemName, resources.GetString("txtItemName.ToolTip"))
        '
        'lblUnitsOfMeasure
        '
        resources.ApplyResources(Me.lblUnitsOfMeasure, "lblUnitsOfMeasure")
        Me.lblUnitsOfMeasure.Name = "lblUnitsOfMeasure"
        Me.ToolTip1.SetToolTip(Me.lblUnitsOfMeasure, resources.GetString("lblUnitsOfMeasure.ToolTip"))
        '
        'lblBeginningInventoryAsOn
        '
        resources.ApplyResources(Me.lblBeginningInventoryAsOn, "lblBeginningInventoryAsOn")
        Me.lblBeginningInventoryAsOn.Name = "lblBeginningInventoryAsOn"
        Me.ToolTip1.SetToolTip(Me.lblBeginningInventoryAsOn, resources.GetString("lblBeginningInventoryAsOn.ToolTip"))
        '
        'calBeginningInventoryAsOn
        '
        resources.ApplyResources(Me.calBeginningInventoryAsOn, "calBeginningInventoryAsOn")
        Me.calBeginningInventoryAsOn.Name = "calBeginningInventoryAsOn"
        Me.ToolTip1.SetToolTip(Me.calBeginningInventoryAsOn, resources.GetString("calBeginningInventoryAsOn.ToolTip"))
        '
        'lblQuantity
        '
        resources.ApplyResources(Me.lblQuantity, "lblQuantity")
        Me.lblQuantity.Name = "lblQuantity"
        Me.ToolTip1.SetToolTip(Me.lblQuantity, resources.GetString("lblQuantity.ToolTip"))
        '
        'txtQuantity
        '
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuantity.Name = "txtQuantity"
        Me.ToolTip1.SetToolTip(Me.txtQuantity, resources.GetString("txtQuantity.ToolTip"))
        '
        'lblCostUnit
        '
        resources.ApplyResources(Me.lblCostUnit, "lblCostUnit")
        Me.lblCostUnit.Name = "lblCostUnit"
        Me.ToolTip1.SetToolTip(Me.lblCostUnit, resources.GetString("lblCostUnit.ToolTip"))
        '
        'txtCostUnit
        '
        resources.ApplyResources(Me.txtCostUnit, "txtCostUnit")
        Me.txtCostUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostUnit.Name = "txtCostUnit"
        Me.ToolTip1.SetToolTip(Me.txtCostUnit, resources.GetString("txtCostUnit.ToolTip"))
        '
        'lblValue
        '
        resources.ApplyResources(Me.lblValue, "lblValue")
        Me.lblValue.Name = "lblValue"
        Me.ToolTip1.SetToolTip(Me.lblValue, resources.GetString("lblValue.ToolTip"))
        '
        'txtValue
        '
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.Name = "txtValue"
        Me.txtValue.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtValue, resources.GetString("txtValue.ToolTip"))
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CreateToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, resources.GetString("MenuStrip1.ToolTip"))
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
        'CreateToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateToolStripMenuItem, "CreateToolStripMenuItem")
        Me.CreateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategorySubcategoryToolStripMenuItem, Me.NewUnitOfMeasureToolStripMenuItem})
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        '
        'CategorySubcategoryToolStripMenuItem
        '
        resources.ApplyResources(Me.CategorySubcategoryToolStripMenuItem, "CategorySubcategoryToolStripMenuItem")
        Me.CategorySubcategoryToolStripMenuItem.Name = "CategorySubcategoryToolStripMenuItem"
        '
        'NewUnitOfMeasureToolStripMenuItem
        '
        resources.ApplyResources(Me.NewUnitOfMeasureToolStripMenuItem, "NewUnitOfMeasureToolStripMenuItem")
        Me.NewUnitOfMeasureToolStripMenuItem.Name = "NewUnitOfMeasureToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'cmbItemCategory
        '
        resources.ApplyResources(Me.cmbItemCategory, "cmbItemCategory")
        Me.cmbItemCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemCategory.FormattingEnabled = True
        Me.cmbItemCategory.Name = "cmbItemCategory"
        Me.ToolTip1.SetToolTip(Me.cmbItemCategory, resources.GetString("cmbItemCategory.ToolTip"))
        '
        'cmbItemSubCategory
        '
        resources.ApplyResources(Me.cmbItemSubCategory, "cmbItemSubCategory")
        Me.cmbItemSubCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemSubCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemSubCategory.FormattingEnabled = True
        Me.cmbItemSubCategory.Name = "cmbItemSubCategory"
        Me.ToolTip1.SetToolTip(Me.cmbItemSubCategory, resources.GetString("cmbItemSubCategory.ToolTip"))
        '
        'txtItemImagePath
        '
        resources.ApplyResources(Me.txtItemImagePath, "txtItemImagePath")
        Me.txtItemImagePath.Name = "txtItemImagePath"
        Me.txtItemImagePath.ReadOnly = True
        Me.txtItemImagePath.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtItemImagePath, resources.GetString("txtItemImagePath.ToolTip"))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "image"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'txtItemDescription
        '
        resources.ApplyResources(Me.txtItemDescription, "txtItemDescription")
        Me.txtItemDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.ToolTip1.SetToolTip(Me.txtItemDescription, resources.GetString("txtItemDescription.ToolTip"))
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton2
        '
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'lblItemDesc
        '
        resources.ApplyResources(Me.lblItemDesc, "lblItemDesc")
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.ToolTip1.SetToolTip(Me.lblItemDesc, resources.GetString("lblItemDesc.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'txtItemCode
        '
        resources.ApplyResources(Me.txtItemCode, "txtItemCode")
        Me.txtItemCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemCode.Name = "txtItemCode"
        Me.ToolTip1.SetToolTip(Me.txtItemCode, resources.GetString("txtItemCode.ToolTip"))
        '
        'lblitemSKU
        '
        resources.ApplyResources(Me.lblitemSKU, "lblitemSKU")
        Me.lblitemSKU.Name = "lblitemSKU"
        Me.ToolTip1.SetToolTip(Me.lblitemSKU, resources.GetString("lblitemSKU.ToolTip"))
        '
        'txtItemBarCode
        '
        resources.ApplyResources(Me.txtItemBarCode, "txtItemBarCode")
        Me.txtItemBarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemBarCode.Name = "txtItemBarCode"
        Me.ToolTip1.SetToolTip(Me.txtItemBarCode, resources.GetString("txtItemBarCode.ToolTip"))
        '
        'lblBarcode
        '
        resources.ApplyResources(Me.lblBarcode, "lblBarcode")
        Me.lblBarcode.Name = "lblBarcode"
        Me.ToolTip1.SetToolTip(Me.lblBarcode, resources.GetString("lblBarcode.ToolTip"))
        '
        'imgItemImage
        '
        resources.ApplyResources(Me.imgItemImage, "imgItemImage")
        Me.imgItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgItemImage.Name = "imgItemImage"
        Me.imgItemImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgItemImage, resources.GetString("imgItemImage.ToolTip"))
        '
        'lblImage
        '
        resources.ApplyResources(Me.lblImage, "lblImage")
        Me.lblImage.Name = "lblImage"
        Me.ToolTip1.SetToolTip(Me.lblImage, resources.GetString("lblImage.ToolTip"))
        '
        'cmdBrowseImage
        '
        resources.ApplyResources(Me.cmdBrowseImage, "cmdBrowseImage")
        Me.cmdBrowseImage.Name = "cmdBrowseImage"
        Me.cmdBrowseImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdBrowseImage, resources.GetString("cmdBrowseImage.ToolTip"))
        '
        'cmdDeleteImage
        '
        resources.ApplyResources(Me.cmdDeleteImage, "cmdDeleteImage")
        Me.cmdDeleteImage.Name = "cmdDeleteImage"
        Me.cmdDeleteImage.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdDeleteImage, resources.GetString("cmdDeleteImage.ToolTip"))
        '
        'txtDefaultPurchasePrice
        '
        resources.ApplyResources(Me.txtDefaultPurchasePrice, "txtDefaultPurchasePrice")
        Me.txtDefaultPurchasePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultPurchasePrice.Name = "txtDefaultPurchasePrice"
        Me.ToolTip1.SetToolTip(Me.txtDefaultPurchasePrice, resources.GetString("txtDefaultPurchasePrice.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'txtDefaultSalePrice
        '
        resources.ApplyResources(Me.txtDefaultSalePrice, "txtDefaultSalePrice")
        Me.txtDefaultSalePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultSalePrice.Name = "txtDefaultSalePrice"
        Me.ToolTip1.SetToolTip(Me.txtDefaultSalePrice, resources.GetString("txtDefaultSalePrice.ToolTip"))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'txtRemarks
        '
        resources.ApplyResources(Me.txtRemarks, "txtRemarks")
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Name = "txtRemarks"
        Me.ToolTip1.SetToolTip(Me.txtRemarks, resources.GetString("txtRemarks.ToolTip"))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'lblRemarks
        '
        resources.ApplyResources(Me.lblRemarks, "lblRemarks")
        Me.lblRemarks.Name = "lblRemarks"
        Me.ToolTip1.SetToolTip(Me.lblRemarks, resources.GetString("lblRemarks.ToolTip"))
        '
        'pnlMultipleRates
        '
        resources.ApplyResources(Me.pnlMultipleRates, "pnlMultipleRates")
        Me.pnlMultipleRates.Controls.Add(Me.Panel8)
        Me.pnlMultipleRates.Controls.Add(Me.Panel1)
        Me.pnlMultipleRates.Controls.Add(Me.Panel2)
        Me.pnlMultipleRates.Controls.Add(Me.Panel3)
        Me.pnlMultipleRates.Controls.Add(Me.Panel4)
        Me.pnlMultipleRates.Controls.Add(Me.Panel5)
        Me.pnlMultipleRates.Controls.Add(Me.Panel6)
        Me.pnlMultipleRates.Controls.Add(Me.pnlRate1)
        Me.pnlMultipleRates.Controls.Add(Me.pnlRate2)
        Me.pnlMultipleRates.Controls.Add(Me.pnlRate3)
        Me.pnlMultipleRates.Controls.Add(Me.pnlRate4)
        Me.pnlMultipleRates.Controls.Add(Me.Panel7)
        Me.pnlMultipleRates.Name = "pnlMultipleRates"
        Me.ToolTip1.SetToolTip(Me.pnlMultipleRates, resources.GetString("pnlMultipleRates.ToolTip"))
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Controls.Add(Me.txtMRP)
        Me.Panel8.Controls.Add(Me.lblMRP)
        Me.Panel8.Name = "Panel8"
        Me.ToolTip1.SetToolTip(Me.Panel8, resources.GetString("Panel8.ToolTip"))
        '
        'txtMRP
        '
        resources.ApplyResources(Me.txtMRP, "txtMRP")
        Me.txtMRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMRP.Name = "txtMRP"
        Me.ToolTip1.SetToolTip(Me.txtMRP, resources.GetString("txtMRP.ToolTip"))
        '
        'lblMRP
        '
        resources.ApplyResources(Me.lblMRP, "lblMRP")
        Me.lblMRP.Name = "lblMRP"
        Me.ToolTip1.SetToolTip(Me.lblMRP, resources.GetString("lblMRP.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.cmbDefaultTaxAccount)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'cmbDefaultTaxAccount
        '
        resources.ApplyResources(Me.cmbDefaultTaxAccount, "cmbDefaultTaxAccount")
        Me.cmbDefaultTaxAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDefaultTaxAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDefaultTaxAccount.FormattingEnabled = True
        Me.cmbDefaultTaxAccount.Name = "cmbDefaultTaxAccount"
        Me.ToolTip1.SetToolTip(Me.cmbDefaultTaxAccount, resources.GetString("cmbDefaultTaxAccount.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.txtAdditionalCess)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'txtAdditionalCess
        '
        resources.ApplyResources(Me.txtAdditionalCess, "txtAdditionalCess")
        Me.txtAdditionalCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdditionalCess.Name = "txtAdditionalCess"
        Me.ToolTip1.SetToolTip(Me.txtAdditionalCess, resources.GetString("txtAdditionalCess.ToolTip"))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.ToolTip1.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.ToolTip1.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        Me.ToolTip1.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.txtDefaultPurchasePriceIncTax)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.txtDefaultPurchasePrice)
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'txtDefaultPurchasePriceIncTax
        '
        resources.ApplyResources(Me.txtDefaultPurchasePriceIncTax, "txtDefaultPurchasePriceIncTax")
        Me.txtDefaultPurchasePriceIncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultPurchasePriceIncTax.Name = "txtDefaultPurchasePriceIncTax"
        Me.ToolTip1.SetToolTip(Me.txtDefaultPurchasePriceIncTax, resources.GetString("txtDefaultPurchasePriceIncTax.ToolTip"))
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Controls.Add(Me.txtDefaultSalePriceIncTax)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.txtDefaultSalePrice)
        Me.Panel6.Name = "Panel6"
        Me.ToolTip1.SetToolTip(Me.Panel6, resources.GetString("Panel6.ToolTip"))
        '
        'txtDefaultSalePriceIncTax
        '
        resources.ApplyResources(Me.txtDefaultSalePriceIncTax, "txtDefaultSalePriceIncTax")
        Me.txtDefaultSalePriceIncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultSalePriceIncTax.Name = "txtDefaultSalePriceIncTax"
        Me.ToolTip1.SetToolTip(Me.txtDefaultSalePriceIncTax, resources.GetString("txtDefaultSalePriceIncTax.ToolTip"))
        '
        'pnlRate1
        '
        resources.ApplyResources(Me.pnlRate1, "pnlRate1")
        Me.pnlRate1.Controls.Add(Me.txtRate1IncTax)
        Me.pnlRate1.Controls.Add(Me.txtRate1)
        Me.pnlRate1.Controls.Add(Me.lblRate1)
        Me.pnlRate1.Name = "pnlRate1"
        Me.ToolTip1.SetToolTip(Me.pnlRate1, resources.GetString("pnlRate1.ToolTip"))
        '
        'txtRate1IncTax
        '
        resources.ApplyResources(Me.txtRate1IncTax, "txtRate1IncTax")
        Me.txtRate1IncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate1IncTax.Name = "txtRate1IncTax"
        Me.ToolTip1.SetToolTip(Me.txtRate1IncTax, resources.GetString("txtRate1IncTax.ToolTip"))
        '
        'txtRate1
        '
        resources.ApplyResources(Me.txtRate1, "txtRate1")
        Me.txtRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate1.Name = "txtRate1"
        Me.ToolTip1.SetToolTip(Me.txtRate1, resources.GetString("txtRate1.ToolTip"))
        '
        'lblRate1
        '
        resources.ApplyResources(Me.lblRate1, "lblRate1")
        Me.lblRate1.Name = "lblRate1"
        Me.ToolTip1.SetToolTip(Me.lblRate1, resources.GetString("lblRate1.ToolTip"))
        '
        'pnlRate2
        '
        resources.ApplyResources(Me.pnlRate2, "pnlRate2")
        Me.pnlRate2.Controls.Add(Me.txtRate2IncTax)
        Me.pnlRate2.Controls.Add(Me.lblRate2)
        Me.pnlRate2.Controls.Add(Me.txtRate2)
        Me.pnlRate2.Name = "pnlRate2"
        Me.ToolTip1.SetToolTip(Me.pnlRate2, resources.GetString("pnlRate2.ToolTip"))
        '
        'txtRate2IncTax
        '
        resources.ApplyResources(Me.txtRate2IncTax, "txtRate2IncTax")
        Me.txtRate2IncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate2IncTax.Name = "txtRate2IncTax"
        Me.ToolTip1.SetToolTip(Me.txtRate2IncTax, resources.GetString("txtRate2IncTax.ToolTip"))
        '
        'lblRate2
        '
        resources.ApplyResources(Me.lblRate2, "lblRate2")
        Me.lblRate2.Name = "lblRate2"
        Me.ToolTip1.SetToolTip(Me.lblRate2, resources.GetString("lblRate2.ToolTip"))
        '
        'txtRate2
        '
        resources.ApplyResources(Me.txtRate2, "txtRate2")
        Me.txtRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate2.Name = "txtRate2"
        Me.ToolTip1.SetToolTip(Me.txtRate2, resources.GetString("txtRate2.ToolTip"))
        '
        'pnlRate3
        '
        resources.ApplyResources(Me.pnlRate3, "pnlRate3")
        Me.pnlRate3.Controls.Add(Me.txtRate3IncTax)
        Me.pnlRate3.Controls.Add(Me.lblRate3)
        Me.pnlRate3.Controls.Add(Me.txtRate3)
        Me.pnlRate3.Name = "pnlRate3"
        Me.ToolTip1.SetToolTip(Me.pnlRate3, resources.GetString("pnlRate3.ToolTip"))
        '
        'txtRate3IncTax
        '
        resources.ApplyResources(Me.txtRate3IncTax, "txtRate3IncTax")
        Me.txtRate3IncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate3IncTax.Name = "txtRate3IncTax"
        Me.ToolTip1.SetToolTip(Me.txtRate3IncTax, resources.GetString("txtRate3IncTax.ToolTip"))
        '
        'lblRate3
        '
        resources.ApplyResources(Me.lblRate3, "lblRate3")
        Me.lblRate3.Name = "lblRate3"
        Me.ToolTip1.SetToolTip(Me.lblRate3, resources.GetString("lblRate3.ToolTip"))
        '
        'txtRate3
        '
        resources.ApplyResources(Me.txtRate3, "txtRate3")
        Me.txtRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate3.Name = "txtRate3"
        Me.ToolTip1.SetToolTip(Me.txtRate3, resources.GetString("txtRate3.ToolTip"))
        '
        'pnlRate4
        '
        resources.ApplyResources(Me.pnlRate4, "pnlRate4")
        Me.pnlRate4.Controls.Add(Me.txtRate4IncTax)
        Me.pnlRate4.Controls.Add(Me.lblRate4)
        Me.pnlRate4.Controls.Add(Me.txtRate4)
        Me.pnlRate4.Name = "pnlRate4"
        Me.ToolTip1.SetToolTip(Me.pnlRate4, resources.GetString("pnlRate4.ToolTip"))
        '
        'txtRate4IncTax
        '
        resources.ApplyResources(Me.txtRate4IncTax, "txtRate4IncTax")
        Me.txtRate4IncTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate4IncTax.Name = "txtRate4IncTax"
        Me.ToolTip1.SetToolTip(Me.txtRate4IncTax, resources.GetString("txtRate4IncTax.ToolTip"))
        '
        'lblRate4
        '
        resources.ApplyResources(Me.lblRate4, "lblRate4")
        Me.lblRate4.Name = "lblRate4"
        Me.ToolTip1.SetToolTip(Me.lblRate4, resources.GetString("lblRate4.ToolTip"))
        '
        'txtRate4
        '
        resources.ApplyResources(Me.txtRate4, "txtRate4")
        Me.txtRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate4.Name = "txtRate4"
        Me.ToolTip1.SetToolTip(Me.txtRate4, resources.GetString("txtRate4.ToolTip"))
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Controls.Add(Me.txtDefaultDiscount)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Name = "Panel7"
        Me.ToolTip1.SetToolTip(Me.Panel7, resources.GetString("Panel7.ToolTip"))
        '
        'txtDefaultDiscount
        '
        resources.ApplyResources(Me.txtDefaultDiscount, "txtDefaultDiscount")
        Me.txtDefaultDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultDiscount.Name = "txtDefaultDiscount"
        Me.ToolTip1.SetToolTip(Me.txtDefaultDiscount, resources.GetString("txtDefaultDiscount.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, resources.GetString("LinkLabel1.ToolTip"))
        '
        'cmdSearchHSN
        '
        resources.ApplyResources(Me.cmdSearchHSN, "cmdSearchHSN")
        Me.cmdSearchHSN.Name = "cmdSearchHSN"
        Me.cmdSearchHSN.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdSearchHSN, resources.GetString("cmdSearchHSN.ToolTip"))
        '
        'cmdWarehouseQty
        '
        resources.ApplyResources(Me.cmdWarehouseQty, "cmdWarehouseQty")
        Me.cmdWarehouseQty.Name = "cmdWarehouseQty"
        Me.cmdWarehouseQty.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdWarehouseQty, resources.GetString("cmdWarehouseQty.ToolTip"))
        '
        'cmdInfoUOM
        '
        resources.ApplyResources(Me.cmdInfoUOM, "cmdInfoUOM")
        Me.cmdInfoUOM.Name = "cmdInfoUOM"
        Me.cmdInfoUOM.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdInfoUOM, resources.GetString("cmdInfoUOM.ToolTip"))
        '
        'cmdInfoItemDesc
        '
        resources.ApplyResources(Me.cmdInfoItemDesc, "cmdInfoItemDesc")
        Me.cmdInfoItemDesc.Name = "cmdInfoItemDesc"
        Me.cmdInfoItemDesc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdInfoItemDesc, resources.GetString("cmdInfoItemDesc.ToolTip"))
        '
        'cmbUOM
        '
        resources.ApplyResources(Me.cmbUOM, "cmbUOM")
        Me.cmbUOM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbUOM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUOM.FormattingEnabled = True
        Me.cmbUOM.Name = "cmbUOM"
        Me.ToolTip1.SetToolTip(Me.cmbUOM, resources.GetString("cmbUOM.ToolTip"))
        '
        'txtReOrderLevel
        '
        resources.ApplyResources(Me.txtReOrderLevel, "txtReOrderLevel")
        Me.txtReOrderLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReOrderLevel.Name = "txtReOrderLevel"
        Me.ToolTip1.SetToolTip(Me.txtReOrderLevel, resources.GetString("txtReOrderLevel.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'cmdInfoMinOrderQty
        '
        resources.ApplyResources(Me.cmdInfoMinOrderQty, "cmdInfoMinOrderQty")
        Me.cmdInfoMinOrderQty.Name = "cmdInfoMinOrderQty"
        Me.cmdInfoMinOrderQty.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdInfoMinOrderQty, resources.GetString("cmdInfoMinOrderQty.ToolTip"))
        '
        'frmCreateInventoryItem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdInfoMinOrderQty)
        Me.Controls.Add(Me.pnlMultipleRates)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtReOrderLevel)
        Me.Controls.Add(Me.cmbUOM)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdDeleteImage)
        Me.Controls.Add(Me.lblBeginningInventoryAsOn)
        Me.Controls.Add(Me.cmdBrowseImage)
        Me.Controls.Add(Me.calBeginningInventoryAsOn)
        Me.Controls.Add(Me.imgItemImage)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.txtItemImagePath)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.txtCostUnit)
        Me.Controls.Add(Me.lblImage)
        Me.Controls.Add(Me.lblCostUnit)
        Me.Controls.Add(Me.txtItemDescription)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.txtItemBarCode)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.lblitemSKU)
        Me.Controls.Add(Me.lblItemDesc)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.cmbItemSubCategory)
        Me.Controls.Add(Me.cmbItemCategory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblUnitsOfMeasure)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveCreateInventoryItem)
        Me.Controls.Add(Me.cmdInfoItemDesc)
        Me.Controls.Add(Me.cmdInfoUOM)
        Me.Controls.Add(Me.cmdWarehouseQty)
        Me.Controls.Add(Me.cmdSearchHSN)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCreateInventoryItem"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBrowseImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDeleteImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMultipleRates.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlRate1.ResumeLayout(False)
        Me.pnlRate1.PerformLayout()
        Me.pnlRate2.ResumeLayout(False)
        Me.pnlRate2.PerformLayout()
        Me.pnlRate3.ResumeLayout(False)
        Me.pnlRate3.PerformLayout()
        Me.pnlRate4.ResumeLayout(False)
        Me.pnlRate4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.cmdSearchHSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdWarehouseQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInfoUOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInfoItemDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInfoMinOrderQty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
