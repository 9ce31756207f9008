Partial Class frmPurchaseSaleOrder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPurchaseSaleOrder))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.panelTax = New System.Windows.Forms.Panel()
        Me.cmdCalculateTax = New System.Windows.Forms.Button()
        Me.txtAmountAfterTax = New System.Windows.Forms.TextBox()
        Me.lblAmountAfterTax = New System.Windows.Forms.Label()
        Me.txtTaxAmount = New System.Windows.Forms.TextBox()
        Me.lblTaxAmount = New System.Windows.Forms.Label()
        Me.cmbSelectTaxAccount = New System.Windows.Forms.ComboBox()
        Me.lblSelectTaxAccount = New System.Windows.Forms.Label()
        Me.lblTotalAmount = New System.Windows.Forms.Label()
        Me.lblSelectInventoryItem = New System.Windows.Forms.Label()
        Me.panelInventory = New System.Windows.Forms.Panel()
        Me.lblItemHistory = New System.Windows.Forms.LinkLabel()
        Me.cmdViewPhotoOfItem = New System.Windows.Forms.LinkLabel()
        Me.lblUnitsLeft = New System.Windows.Forms.Label()
        Me.cmbInventoryItem1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmbServices1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.calVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblVoucherDate = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.chkTax = New System.Windows.Forms.CheckBox()
        Me.lblByDebit = New System.Windows.Forms.Label()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panelByDebit = New System.Windows.Forms.Panel()
        Me.cmbSearchByDebit1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.lblDebitBalance = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTaxAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolbarNewCustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolbarNewSupplier = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblVoucherNo = New System.Windows.Forms.Label()
        Me.txtVoucherNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdSaveAndView = New System.Windows.Forms.Button()
        Me.panelItemMode = New System.Windows.Forms.GroupBox()
        Me.optSeparateDiscount = New System.Windows.Forms.RadioButton()
        Me.optCommonDiscount = New System.Windows.Forms.RadioButton()
        Me.txtRoundOffAmt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panelDiscount = New System.Windows.Forms.Panel()
        Me.cmdCalculateDiscountPercentage = New System.Windows.Forms.Button()
        Me.txtDiscountPercentage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDiscountAmount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
        Me.grpRefrenceDocs = New System.Windows.Forms.GroupBox()
        Me.cmdViewItemImage = New System.Windows.Forms.Button()
        Me.cmdDeleteItemImage = New System.Windows.Forms.Button()
        Me.cmdBrowseItemImage = New System.Windows.Forms.Button()
        Me.txtReferenceDoc = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.panelTax.SuspendLayout()
        Me.panelInventory.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelByDebit.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.panelItemMode.SuspendLayout()
        Me.panelDiscount.SuspendLayout()
        Me.grpRefrenceDocs.SuspendLayout()
        Me.SuspendLayout()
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
        'panelTax
        '
        resources.ApplyResources(Me.panelTax, "panelTax")
        Me.panelTax.BackColor = System.Drawing.Color.White
        Me.panelTax.Controls.Add(Me.cmdCalculateTax)
        Me.panelTax.Controls.Add(Me.txtAmountAfterTax)
        Me.panelTax.Controls.Add(Me.lblAmountAfterTax)
        Me.panelTax.Controls.Add(Me.txtTaxAmount)
        Me.panelTax.Controls.Add(Me.lblTaxAmount)
        Me.panelTax.Controls.Add(Me.cmbSelectTaxAccount)
        Me.panelTax.Controls.Add(Me.lblSelectTaxAccount)
        Me.ErrorProvider1.SetError(Me.panelTax, resources.GetString("panelTax.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelTax, CType(resources.GetObject("panelTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelTax, CType(resources.GetObject("panelTax.IconPadding"), Integer))
        Me.panelTax.Name = "panelTax"
        Me.ToolTip1.SetToolTip(Me.panelTax, resources.GetString("panelTax.ToolTip"))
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
        Me.lblTaxAmount.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblTaxAmount, CType(resources.GetObject("lblTaxAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblTaxAmount, CType(resources.GetObject("lblTaxAmount.IconPadding"), Integer))
        Me.lblTaxAmount.Name = "lblTaxAmount"
        Me.ToolTip1.SetToolTip(Me.lblTaxAmount, resources.GetString("lblTaxAmount.ToolTip"))
        '
        'cmbSelectTaxAccount
        '
        resources.ApplyResources(Me.cmbSelectTaxAccount, "cmbSelectTaxAccount")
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
        Me.lblSelectTaxAccount.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblSelectTaxAccount, CType(resources.GetObject("lblSelectTaxAccount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSelectTaxAccount, CType(resources.GetObject("lblSelectTaxAccount.IconPadding"), Integer))
        Me.lblSelectTaxAccount.Name = "lblSelectTaxAccount"
        Me.ToolTip1.SetToolTip(Me.lblSelectTaxAccount, resources.GetString("lblSelectTaxAccount.ToolTip"))
        '
        'lblTotalAmount
        '
        resources.ApplyResources(Me.lblTotalAmount, "lblTotalAmount")
        Me.ErrorProvider1.SetError(Me.lblTotalAmount, resources.GetString("lblTotalAmount.Error"))
        Me.lblTotalAmount.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblTotalAmount, CType(resources.GetObject("lblTotalAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblTotalAmount, CType(resources.GetObject("lblTotalAmount.IconPadding"), Integer))
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.ToolTip1.SetToolTip(Me.lblTotalAmount, resources.GetString("lblTotalAmount.ToolTip"))
        '
        'lblSelectInventoryItem
        '
        resources.ApplyResources(Me.lblSelectInventoryItem, "lblSelectInventoryItem")
        Me.ErrorProvider1.SetError(Me.lblSelectInventoryItem, resources.GetString("lblSelectInventoryItem.Error"))
        Me.lblSelectInventoryItem.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblSelectInventoryItem, CType(resources.GetObject("lblSelectInventoryItem.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblSelectInventoryItem, CType(resources.GetObject("lblSelectInventoryItem.IconPadding"), Integer))
        Me.lblSelectInventoryItem.Name = "lblSelectInventoryItem"
        Me.ToolTip1.SetToolTip(Me.lblSelectInventoryItem, resources.GetString("lblSelectInventoryItem.ToolTip"))
        '
        'panelInventory
        '
        resources.ApplyResources(Me.panelInventory, "panelInventory")
        Me.panelInventory.BackColor = System.Drawing.Color.White
        Me.panelInventory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelInventory.Controls.Add(Me.lblItemHistory)
        Me.panelInventory.Controls.Add(Me.cmdViewPhotoOfItem)
        Me.panelInventory.Controls.Add(Me.lblUnitsLeft)
        Me.panelInventory.Controls.Add(Me.cmbInventoryItem1)
        Me.panelInventory.Controls.Add(Me.Label10)
        Me.panelInventory.Controls.Add(Me.Label1)
        Me.panelInventory.Controls.Add(Me.DataGridView1)
        Me.panelInventory.Controls.Add(Me.lblSelectInventoryItem)
        Me.panelInventory.Controls.Add(Me.cmbServices1)
        Me.panelInventory.Controls.Add(Me.Label11)
        Me.ErrorProvider1.SetError(Me.panelInventory, resources.GetString("panelInventory.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelInventory, CType(resources.GetObject("panelInventory.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelInventory, CType(resources.GetObject("panelInventory.IconPadding"), Integer))
        Me.panelInventory.Name = "panelInventory"
        Me.ToolTip1.SetToolTip(Me.panelInventory, resources.GetString("panelInventory.ToolTip"))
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
        'lblUnitsLeft
        '
        resources.ApplyResources(Me.lblUnitsLeft, "lblUnitsLeft")
        Me.ErrorProvider1.SetError(Me.lblUnitsLeft, resources.GetString("lblUnitsLeft.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblUnitsLeft, CType(resources.GetObject("lblUnitsLeft.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblUnitsLeft, CType(resources.GetObject("lblUnitsLeft.IconPadding"), Integer))
        Me.lblUnitsLeft.Name = "lblUnitsLeft"
        Me.ToolTip1.SetToolTip(Me.lblUnitsLeft, resources.GetString("lblUnitsLeft.ToolTip"))
        '
        'cmbInventoryItem1
        '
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider1.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.ErrorProvider1.SetError(Me.DataGridView1, resources.GetString("DataGridView1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.DataGridView1, CType(resources.GetObject("DataGridView1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.DataGridView1, CType(resources.GetObject("DataGridView1.IconPadding"), Integer))
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.ToolTip1.SetToolTip(Me.DataGridView1, resources.GetString("DataGridView1.ToolTip"))
        '
        'cmbServices1
        '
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
        Me.cmdSaveCreateVoucher.BackColor = System.Drawing.Color.OliveDrab
        Me.ErrorProvider1.SetError(Me.cmdSaveCreateVoucher, resources.GetString("cmdSaveCreateVoucher.Error"))
        Me.cmdSaveCreateVoucher.FlatAppearance.BorderSize = 0
        Me.ErrorProvider1.SetIconAlignment(Me.cmdSaveCreateVoucher, CType(resources.GetObject("cmdSaveCreateVoucher.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.cmdSaveCreateVoucher, CType(resources.GetObject("cmdSaveCreateVoucher.IconPadding"), Integer))
        Me.cmdSaveCreateVoucher.Name = "cmdSaveCreateVoucher"
        Me.ToolTip1.SetToolTip(Me.cmdSaveCreateVoucher, resources.GetString("cmdSaveCreateVoucher.ToolTip"))
        Me.cmdSaveCreateVoucher.UseVisualStyleBackColor = False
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
        'lblNarration
        '
        resources.ApplyResources(Me.lblNarration, "lblNarration")
        Me.ErrorProvider1.SetError(Me.lblNarration, resources.GetString("lblNarration.Error"))
        Me.lblNarration.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblNarration, CType(resources.GetObject("lblNarration.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblNarration, CType(resources.GetObject("lblNarration.IconPadding"), Integer))
        Me.lblNarration.Name = "lblNarration"
        Me.ToolTip1.SetToolTip(Me.lblNarration, resources.GetString("lblNarration.ToolTip"))
        '
        'calVoucherDate
        '
        resources.ApplyResources(Me.calVoucherDate, "calVoucherDate")
        Me.ErrorProvider1.SetError(Me.calVoucherDate, resources.GetString("calVoucherDate.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.calVoucherDate, CType(resources.GetObject("calVoucherDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.calVoucherDate, CType(resources.GetObject("calVoucherDate.IconPadding"), Integer))
        Me.calVoucherDate.Name = "calVoucherDate"
        Me.ToolTip1.SetToolTip(Me.calVoucherDate, resources.GetString("calVoucherDate.ToolTip"))
        '
        'lblVoucherDate
        '
        resources.ApplyResources(Me.lblVoucherDate, "lblVoucherDate")
        Me.ErrorProvider1.SetError(Me.lblVoucherDate, resources.GetString("lblVoucherDate.Error"))
        Me.lblVoucherDate.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblVoucherDate, CType(resources.GetObject("lblVoucherDate.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblVoucherDate, CType(resources.GetObject("lblVoucherDate.IconPadding"), Integer))
        Me.lblVoucherDate.Name = "lblVoucherDate"
        Me.ToolTip1.SetToolTip(Me.lblVoucherDate, resources.GetString("lblVoucherDate.ToolTip"))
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
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.ErrorProvider1.SetError(Me.lblAmount, resources.GetString("lblAmount.Error"))
        Me.lblAmount.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblAmount, CType(resources.GetObject("lblAmount.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblAmount, CType(resources.GetObject("lblAmount.IconPadding"), Integer))
        Me.lblAmount.Name = "lblAmount"
        Me.ToolTip1.SetToolTip(Me.lblAmount, resources.GetString("lblAmount.ToolTip"))
        '
        'chkTax
        '
        resources.ApplyResources(Me.chkTax, "chkTax")
        Me.ErrorProvider1.SetError(Me.chkTax, resources.GetString("chkTax.Error"))
        Me.chkTax.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.chkTax, CType(resources.GetObject("chkTax.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.chkTax, CType(resources.GetObject("chkTax.IconPadding"), Integer))
        Me.chkTax.Name = "chkTax"
        Me.ToolTip1.SetToolTip(Me.chkTax, resources.GetString("chkTax.ToolTip"))
        Me.chkTax.UseVisualStyleBackColor = True
        '
        'lblByDebit
        '
        resources.ApplyResources(Me.lblByDebit, "lblByDebit")
        Me.ErrorProvider1.SetError(Me.lblByDebit, resources.GetString("lblByDebit.Error"))
        Me.lblByDebit.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblByDebit, CType(resources.GetObject("lblByDebit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblByDebit, CType(resources.GetObject("lblByDebit.IconPadding"), Integer))
        Me.lblByDebit.Name = "lblByDebit"
        Me.ToolTip1.SetToolTip(Me.lblByDebit, resources.GetString("lblByDebit.ToolTip"))
        '
        'txtTC
        '
        resources.ApplyResources(Me.txtTC, "txtTC")
        Me.txtTC.BackColor = System.Drawing.Color.White
        Me.txtTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtTC, resources.GetString("txtTC.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtTC, CType(resources.GetObject("txtTC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtTC, CType(resources.GetObject("txtTC.IconPadding"), Integer))
        Me.txtTC.Name = "txtTC"
        Me.ToolTip1.SetToolTip(Me.txtTC, resources.GetString("txtTC.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.ErrorProvider1.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'panelByDebit
        '
        resources.ApplyResources(Me.panelByDebit, "panelByDebit")
        Me.panelByDebit.Controls.Add(Me.cmbSearchByDebit1)
        Me.panelByDebit.Controls.Add(Me.lblDebitBalance)
        Me.panelByDebit.Controls.Add(Me.lblByDebit)
        Me.ErrorProvider1.SetError(Me.panelByDebit, resources.GetString("panelByDebit.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.panelByDebit, CType(resources.GetObject("panelByDebit.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.panelByDebit, CType(resources.GetObject("panelByDebit.IconPadding"), Integer))
        Me.panelByDebit.Name = "panelByDebit"
        Me.ToolTip1.SetToolTip(Me.panelByDebit, resources.GetString("panelByDebit.ToolTip"))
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
        'lblDebitBalance
        '
        resources.ApplyResources(Me.lblDebitBalance, "lblDebitBalance")
        Me.ErrorProvider1.SetError(Me.lblDebitBalance, resources.GetString("lblDebitBalance.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblDebitBalance, CType(resources.GetObject("lblDebitBalance.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblDebitBalance, CType(resources.GetObject("lblDebitBalance.IconPadding"), Integer))
        Me.lblDebitBalance.Name = "lblDebitBalance"
        Me.ToolTip1.SetToolTip(Me.lblDebitBalance, resources.GetString("lblDebitBalance.ToolTip"))
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.ErrorProvider1.SetError(Me.MenuStrip1, resources.GetString("MenuStrip1.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.MenuStrip1, CType(resources.GetObject("MenuStrip1.IconPadding"), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CreateToolStripMenuItem, Me.ProcessToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripMenuItem3})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, resources.GetString("MenuStrip1.ToolTip"))
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem, Me.SaveAndViewToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'SaveToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'SaveAndViewToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveAndViewToolStripMenuItem, "SaveAndViewToolStripMenuItem")
        Me.SaveAndViewToolStripMenuItem.Name = "SaveAndViewToolStripMenuItem"
        '
        'CreateToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateToolStripMenuItem, "CreateToolStripMenuItem")
        Me.CreateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateAccountToolStripMenuItem, Me.NewCustomerToolStripMenuItem, Me.NewSupplierToolStripMenuItem, Me.CreateInventoryItemToolStripMenuItem, Me.NewTaxAccountToolStripMenuItem, Me.NewServiceToolStripMenuItem})
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        '
        'CreateAccountToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateAccountToolStripMenuItem, "CreateAccountToolStripMenuItem")
        Me.CreateAccountToolStripMenuItem.Name = "CreateAccountToolStripMenuItem"
        '
        'NewCustomerToolStripMenuItem
        '
        resources.ApplyResources(Me.NewCustomerToolStripMenuItem, "NewCustomerToolStripMenuItem")
        Me.NewCustomerToolStripMenuItem.Name = "NewCustomerToolStripMenuItem"
        '
        'NewSupplierToolStripMenuItem
        '
        resources.ApplyResources(Me.NewSupplierToolStripMenuItem, "NewSupplierToolStripMenuItem")
        Me.NewSupplierToolStripMenuItem.Name = "NewSupplierToolStripMenuItem"
        '
        'CreateInventoryItemToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateInventoryItemToolStripMenuItem, "CreateInventoryItemToolStripMenuItem")
        Me.CreateInventoryItemToolStripMenuItem.Name = "CreateInventoryItemToolStripMenuItem"
        '
        'NewTaxAccountToolStripMenuItem
        '
        resources.ApplyResources(Me.NewTaxAccountToolStripMenuItem, "NewTaxAccountToolStripMenuItem")
        Me.NewTaxAccountToolStripMenuItem.Name = "NewTaxAccountToolStripMenuItem"
        '
        'NewServiceToolStripMenuItem
        '
        resources.ApplyResources(Me.NewServiceToolStripMenuItem, "NewServiceToolStripMenuItem")
        Me.NewServiceToolStripMenuItem.Name = "NewServiceToolStripMenuItem"
        '
        'ProcessToolStripMenuItem
        '
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddInventoryItemToolStripMenuItem, Me.AddServiceToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        '
        'AddInventoryItemToolStripMenuItem
        '
        resources.ApplyResources(Me.AddInventoryItemToolStripMenuItem, "AddInventoryItemToolStripMenuItem")
        Me.AddInventoryItemToolStripMenuItem.Name = "AddInventoryItemToolStripMenuItem"
        '
        'AddServiceToolStripMenuItem
        '
        resources.ApplyResources(Me.AddServiceToolStripMenuItem, "AddServiceToolStripMenuItem")
        Me.AddServiceToolStripMenuItem.Name = "AddServiceToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ErrorProvider1.SetError(Me.ToolStrip2, resources.GetString("ToolStrip2.Error"))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ErrorProvider1.SetIconAlignment(Me.ToolStrip2, CType(resources.GetObject("ToolStrip2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.ToolStrip2, CType(resources.GetObject("ToolStrip2.IconPadding"), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator4, Me.toolbarNewCustomer, Me.ToolStripSeparator2, Me.toolbarNewSupplier, Me.ToolStripSeparator1, Me.ToolStripButton6, Me.ToolStripSeparator5, Me.ToolStripButton7, Me.ToolStripSeparator6, Me.ToolStripButton8})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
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
        'toolbarNewCustomer
        '
        resources.ApplyResources(Me.toolbarNewCustomer, "toolbarNewCustomer")
        Me.toolbarNewCustomer.Name = "toolbarNewCustomer"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'toolbarNewSupplier
        '
        resources.ApplyResources(Me.toolbarNewSupplier, "toolbarNewSupplier")
        Me.toolbarNewSupplier.Name = "toolbarNewSupplier"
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
        'lblVoucherNo
        '
        resources.ApplyResources(Me.lblVoucherNo, "lblVoucherNo")
        Me.ErrorProvider1.SetError(Me.lblVoucherNo, resources.GetString("lblVoucherNo.Error"))
        Me.lblVoucherNo.ForeColor = System.Drawing.Color.Black
        Me.ErrorProvider1.SetIconAlignment(Me.lblVoucherNo, CType(resources.GetObject("lblVoucherNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblVoucherNo, CType(resources.GetObject("lblVoucherNo.IconPadding"), Integer))
        Me.lblVoucherNo.Name = "lblVoucherNo"
        Me.ToolTip1.SetToolTip(Me.lblVoucherNo, resources.GetString("lblVoucherNo.ToolTip"))
        '
        'txtVoucherNo
        '
        resources.ApplyResources(Me.txtVoucherNo, "txtVoucherNo")
        Me.txtVoucherNo.BackColor = System.Drawing.Color.White
        Me.txtVoucherNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtVoucherNo, resources.GetString("txtVoucherNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtVoucherNo, CType(resources.GetObject("txtVoucherNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtVoucherNo, CType(resources.GetObject("txtVoucherNo.IconPadding"), Integer))
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.ToolTip1.SetToolTip(Me.txtVoucherNo, resources.GetString("txtVoucherNo.ToolTip"))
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
        'txtRoundOffAmt
        '
        resources.ApplyResources(Me.txtRoundOffAmt, "txtRoundOffAmt")
        Me.txtRoundOffAmt.BackColor = System.Drawing.Color.White
        Me.txtRoundOffAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider1.SetError(Me.txtRoundOffAmt, resources.GetString("txtRoundOffAmt.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.txtRoundOffAmt, CType(resources.GetObject("txtRoundOffAmt.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtRoundOffAmt, CType(resources.GetObject("txtRoundOffAmt.IconPadding"), Integer))
        Me.txtRoundOffAmt.Name = "txtRoundOffAmt"
        Me.ToolTip1.SetToolTip(Me.txtRoundOffAmt, resources.GetString("txtRoundOffAmt.ToolTip"))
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
        'panelDiscount
        '
        resources.ApplyResources(Me.panelDiscount, "panelDiscount")
        Me.panelDiscount.BackColor = System.Drawing.Color.White
        Me.panelDiscount.Controls.Add(Me.cmdCalculateDiscountPercentage)
        Me.panelDiscount.Controls.Add(Me.txtDiscountPercentage)
        Me.panelDiscount.Controls.Add(Me.Label12)
        Me.panelDiscount.Controls.Add(Me.txtDiscountAmount)
        Me.panelDiscount.Controls.Add(Me.Label5)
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.ErrorProvider1.SetError(Me.Label5, resources.GetString("Label5.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.Label5, CType(resources.GetObject("Label5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label5, CType(resources.GetObject("Label5.IconPadding"), Integer))
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "document"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'frmPurchaseSaleOrder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.panelDiscount)
        Me.Controls.Add(Me.chkDiscount)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.panelItemMode)
        Me.Controls.Add(Me.cmdSaveAndView)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVoucherNo)
        Me.Controls.Add(Me.lblVoucherNo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.panelInventory)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.panelTax)
        Me.Controls.Add(Me.lblTotalAmount)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.calVoucherDate)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.chkTax)
        Me.Controls.Add(Me.panelByDebit)
        Me.Controls.Add(Me.txtRoundOffAmt)
        Me.Controls.Add(Me.txtTotalAmount)
        Me.Controls.Add(Me.txtTC)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.grpRefrenceDocs)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPurchaseSaleOrder"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.panelTax.ResumeLayout(False)
        Me.panelTax.PerformLayout()
        Me.panelInventory.ResumeLayout(False)
        Me.panelInventory.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelByDebit.ResumeLayout(False)
        Me.panelByDebit.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelItemMode.ResumeLayout(False)
        Me.panelDiscount.ResumeLayout(False)
        Me.panelDiscount.PerformLayout()
        Me.grpRefrenceDocs.ResumeLayout(False)
        Me.grpRefrenceDocs.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
