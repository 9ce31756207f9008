Partial Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateCompany))
        Me.cmdSaveCreateCompany = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IsOldAdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.enableVatGCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTaxRegn1 = New System.Windows.Forms.Label()
        Me.txtRegnNumber = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.imgCompanyLogo = New System.Windows.Forms.PictureBox()
        Me.imgCompanySignature = New System.Windows.Forms.PictureBox()
        Me.lblTaxRegInfo = New System.Windows.Forms.Label()
        Me.lblTaxRegn2 = New System.Windows.Forms.Label()
        Me.txtRegnNumber2 = New System.Windows.Forms.TextBox()
        Me.chkManufacturing = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkThisIsMyAdminDevice = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtOldPassword = New System.Windows.Forms.TextBox()
        Me.txtRepeatPassword = New System.Windows.Forms.TextBox()
        Me.lblOldPassword = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.chkEnableCompanyPassword = New System.Windows.Forms.CheckBox()
        Me.lblMaintain = New System.Windows.Forms.Label()
        Me.cmbMaintains = New System.Windows.Forms.ComboBox()
        Me.txtRegnNumber3 = New System.Windows.Forms.TextBox()
        Me.lblTaxRegn3 = New System.Windows.Forms.Label()
        Me.chkWarehousing = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCurrencySymbol = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkEnableGSTIndia = New System.Windows.Forms.CheckBox()
        Me.chkEnableVATGCC = New System.Windows.Forms.CheckBox()
        Me.cmdDeleteLogo = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseLogo = New System.Windows.Forms.PictureBox()
        Me.cmdDeleteSignature = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseSignature = New System.Windows.Forms.PictureBox()
        Me.txtNepaliStartDate = New System.Windows.Forms.TextBox()
        Me.chkEnableEInvoice = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTaxRateForComposition = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEnableCompositionScheme = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdInfo = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblValidateGST = New System.Windows.Forms.LinkLabel()
        Me.chkEnableAuditTrail = New System.Windows.Forms.CheckBox()
        Me.chkCreateCompanyOnWeb = New System.Windows.Forms.CheckBox()
        Me.pnlSubscriptionEmail = New System.Windows.Forms.Panel()
        Me.txtSubscriptionEmailId = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdBkWebInfo = New System.Windows.Forms.PictureBox()
        Me.pnlFinancialYear = New System.Windows.Forms.Panel()
        Me.pnlMaintains = New System.Windows.Forms.Panel()
        Me.pnlTaxRegnNo1 = New System.Windows.Forms.Panel()
        Me.pbValidGSTIN = New System.Windows.Forms.PictureBox()
        Me.pnlTaxRegnNo2 = New System.Windows.Forms.Panel()
        Me.pnlTaxRegnNo3 = New System.Windows.Forms.Panel()
        Me.pnlCurrencySymbol = New System.Windows.Forms.Panel()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pbNext1 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlCompanyName = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.pnlCountryList = New System.Windows.Forms.Panel()
        Me.cmbCountryList = New System.Windows.Forms.ComboBox()
        Me.lblCountryList = New System.Windows.Forms.Label()
        Me.pnlBusinessType = New System.Windows.Forms.Panel()
        Me.cmbBussinessType = New System.Windows.Forms.ComboBox()
        Me.lblBusinessType = New System.Windows.Forms.Label()
        Me.pnlPhoneNumber = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.pnlCompanyEmail = New System.Windows.Forms.Panel()
        Me.pbInvalidCompanyEmailId = New System.Windows.Forms.PictureBox()
        Me.pbValidCompanyEmailId = New System.Windows.Forms.PictureBox()
        Me.lblValidateEmailID = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmailId = New System.Windows.Forms.TextBox()
        Me.pnlAddress1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.pnlAddress2 = New System.Windows.Forms.Panel()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlCity = New System.Windows.Forms.Panel()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.pnlState = New System.Windows.Forms.Panel()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.pnlPincode = New System.Windows.Forms.Panel()
        Me.txtPincode = New System.Windows.Forms.TextBox()
        Me.lblPincode = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pbNext2 = New System.Windows.Forms.PictureBox()
        Me.pbPrevious2 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlEnableGSTIndia = New System.Windows.Forms.Panel()
        Me.pnlGstEInvoice = New System.Windows.Forms.Panel()
        Me.pnlComposition = New System.Windows.Forms.Panel()
        Me.pnlCompositionTaxRate = New System.Windows.Forms.Panel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pbNext3 = New System.Windows.Forms.PictureBox()
        Me.pbPrevious3 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlEnableAuditTrail = New System.Windows.Forms.Panel()
        Me.pnlEnableManufacturing = New System.Windows.Forms.Panel()
        Me.pnlEnableWarehousing = New System.Windows.Forms.Panel()
        Me.pnlCreateCompanyOnBKWeb = New System.Windows.Forms.Panel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.pbNext4 = New System.Windows.Forms.PictureBox()
        Me.pbPrevious4 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlUserName = New System.Windows.Forms.Panel()
        Me.pnlNewPassword = New System.Windows.Forms.Panel()
        Me.pnlRepeatPassword = New System.Windows.Forms.Panel()
        Me.pnlOldPassword = New System.Windows.Forms.Panel()
        Me.pnlIsAdminDevice = New System.Windows.Forms.Panel()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pbPrevious5 = New System.Windows.Forms.PictureBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.compInfoThread = New System.ComponentModel.BackgroundWorker()
        Me.ToolTipBkWebInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.imgCompanyLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCompanySignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDeleteLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBrowseLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDeleteSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBrowseSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSubscriptionEmail.SuspendLayout()
        CType(Me.cmdBkWebInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFinancialYear.SuspendLayout()
        Me.pnlMaintains.SuspendLayout()
        Me.pnlTaxRegnNo1.SuspendLayout()
        CType(Me.pbValidGSTIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTaxRegnNo2.SuspendLayout()
        Me.pnlTaxRegnNo3.SuspendLayout()
        Me.pnlCurrencySymbol.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbNext1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlCompanyName.SuspendLayout()
        Me.pnlCountryList.SuspendLayout()
        Me.pnlBusinessType.SuspendLayout()
        Me.pnlPhoneNumber.SuspendLayout()
        Me.pnlCompanyEmail.SuspendLayout()
        CType(Me.pbInvalidCompanyEmailId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbValidCompanyEmailId, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddress1.SuspendLayout()
        Me.pnlAddress2.SuspendLayout()
        Me.pnlCity.SuspendLayout()
        Me.pnlState.SuspendLayout()
        Me.pnlPincode.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.pbNext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPrevious2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnlEnableGSTIndia.SuspendLayout()
        Me.pnlGstEInvoice.SuspendLayout()
        Me.pnlComposition.SuspendLayout()
        Me.pnlCompositionTaxRate.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.pbNext3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPrevious3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.pnlEnableAuditTrail.SuspendLayout()
        Me.pnlEnableManufacturing.SuspendLayout()
        Me.pnlEnableWarehousing.SuspendLayout()
        Me.pnlCreateCompanyOnBKWeb.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.pbNext4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPrevious4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlUserName.SuspendLayout()
        Me.pnlNewPassword.SuspendLayout()
        Me.pnlRepeatPassword.SuspendLayout()
        Me.pnlOldPassword.SuspendLayout()
        Me.pnlIsAdminDevice.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPrevious5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSaveCreateCompany
        '
        resources.ApplyResources(Me.cmdSaveCreateCompany, "cmdSaveCreateCompany")
        Me.cmdSaveCreateCompany.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCreateCompany.FlatAppearance.BorderSize = 0
        Me.cmdSaveCreateCompany.Name = "cmdSaveCreateCompany"
        Me.cmdSaveCreateCompany.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuitToolStripMenuItem, Me.SaveToolStripMenuItem, Me.IsOldAdminToolStripMenuItem, Me.enableVatGCC})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        resources.ApplyResources(Me.QuitToolStripMenuItem, "QuitToolStripMenuItem")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'IsOldAdminToolStripMenuItem
        '
        Me.IsOldAdminToolStripMenuItem.Name = "IsOldAdminToolStripMenuItem"
        resources.ApplyResources(Me.IsOldAdminToolStripMenuItem, "IsOldAdminToolStripMenuItem")
        '
        'enableVatGCC
        '
        Me.enableVatGCC.Name = "enableVatGCC"
        resources.ApplyResources(Me.enableVatGCC, "enableVatGCC")
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblTaxRegn1
        '
        resources.ApplyResources(Me.lblTaxRegn1, "lblTaxRegn1")
        Me.lblTaxRegn1.Name = "lblTaxRegn1"
        '
        'txtRegnNumber
        '
        Me.txtRegnNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtRegnNumber, "txtRegnNumber")
        Me.txtRegnNumber.Name = "txtRegnNumber"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'imgCompanyLogo
        '
        Me.imgCompanyLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.imgCompanyLogo, "imgCompanyLogo")
        Me.imgCompanyLogo.Name = "imgCompanyLogo"
        Me.imgCompanyLogo.TabStop = False
        '
        'imgCompanySignature
        '
        Me.imgCompanySignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.imgCompanySignature, "imgCompanySignature")
        Me.imgCompanySignature.Name = "imgCompanySignature"
        Me.imgCompanySignature.TabStop = False
        '
        'lblTaxRegInfo
        '
        resources.ApplyResources(Me.lblTaxRegInfo, "lblTaxRegInfo")
        Me.lblTaxRegInfo.Name = "lblTaxRegInfo"
        '
        'lblTaxRegn2
        '
        resources.ApplyResources(Me.lblTaxRegn2, "lblTaxRegn2")
        Me.lblTaxRegn2.Name = "lblTaxRegn2"
        '
        'txtRegnNumber2
        '
        Me.txtRegnNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtRegnNumber2, "txtRegnNumber2")
        Me.txtRegnNumber2.Name = "txtRegnNumber2"
        '
        'chkManufacturing
        '
        resources.ApplyResources(Me.chkManufacturing, "chkManufacturing")
        Me.chkManufacturing.Name = "chkManufacturing"
        Me.chkManufacturing.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Name = "Label9"
        '
        'chkThisIsMyAdminDevice
        '
        resources.ApplyResources(Me.chkThisIsMyAdminDevice, "chkThisIsMyAdminDevice")
        Me.chkThisIsMyAdminDevice.Name = "chkThisIsMyAdminDevice"
        Me.chkThisIsMyAdminDevice.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Name = "Label15"
        '
        'txtOldPassword
        '
        Me.txtOldPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtOldPassword, "txtOldPassword")
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.UseSystemPasswordChar = True
        '
        'txtRepeatPassword
        '
        Me.txtRepeatPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtRepeatPassword, "txtRepeatPassword")
        Me.txtRepeatPassword.Name = "txtRepeatPassword"
        Me.txtRepeatPassword.UseSystemPasswordChar = True
        '
        'lblOldPassword
        '
        resources.ApplyResources(Me.lblOldPassword, "lblOldPassword")
        Me.lblOldPassword.Name = "lblOldPassword"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNewPassword, "txtNewPassword")
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.UseSystemPasswordChar = True
        '
        'lblNewPassword
        '
        resources.ApplyResources(Me.lblNewPassword, "lblNewPassword")
        Me.lblNewPassword.Name = "lblNewPassword"
        '
        'chkEnableCompanyPassword
        '
        resources.ApplyResources(Me.chkEnableCompanyPassword, "chkEnableCompanyPassword")
        Me.chkEnableCompanyPassword.Name = "chkEnableCompanyPassword"
        Me.chkEnableCompanyPassword.UseVisualStyleBackColor = True
        '
        'lblMaintain
        '
        resources.ApplyResources(Me.lblMaintain, "lblMaintain")
        Me.lblMaintain.Name = "lblMaintain"
        '
        'cmbMaintains
        '
        resources.ApplyResources(Me.cmbMaintains, "cmbMaintains")
        Me.cmbMaintains.FormattingEnabled = True
        Me.cmbMaintains.Items.AddRange(New Object() {resources.GetString("cmbMaintains.Items"), resources.GetString("cmbMaintains.Items1")})
        Me.cmbMaintains.Name = "cmbMaintains"
        '
        'txtRegnNumber3
        '
        Me.txtRegnNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtRegnNumber3, "txtRegnNumber3")
        Me.txtRegnNumber3.Name = "txtRegnNumber3"
        '
        'lblTaxRegn3
        '
        resources.ApplyResources(Me.lblTaxRegn3, "lblTaxRegn3")
        Me.lblTaxRegn3.Name = "lblTaxRegn3"
        '
        'chkWarehousing
        '
        resources.ApplyResources(Me.chkWarehousing, "chkWarehousing")
        Me.chkWarehousing.Name = "chkWarehousing"
        Me.chkWarehousing.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtCurrencySymbol
        '
        Me.txtCurrencySymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCurrencySymbol, "txtCurrencySymbol")
        Me.txtCurrencySymbol.Name = "txtCurrencySymbol"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'chkEnableGSTIndia
        '
        resources.ApplyResources(Me.chkEnableGSTIndia, "chkEnableGSTIndia")
        Me.chkEnableGSTIndia.Name = "chkEnableGSTIndia"
        Me.chkEnableGSTIndia.UseVisualStyleBackColor = True
        '
        'chkEnableVATGCC
        '
        resources.ApplyResources(Me.chkEnableVATGCC, "chkEnableVATGCC")
        Me.chkEnableVATGCC.Name = "chkEnableVATGCC"
        Me.chkEnableVATGCC.UseVisualStyleBackColor = True
        '
        'cmdDeleteLogo
        '
        resources.ApplyResources(Me.cmdDeleteLogo, "cmdDeleteLogo")
        Me.cmdDeleteLogo.Name = "cmdDeleteLogo"
        Me.cmdDeleteLogo.TabStop = False
        '
        'cmdBrowseLogo
        '
        resources.ApplyResources(Me.cmdBrowseLogo, "cmdBrowseLogo")
        Me.cmdBrowseLogo.Name = "cmdBrowseLogo"
        Me.cmdBrowseLogo.TabStop = False
        '
        'cmdDeleteSignature
        '
        resources.ApplyResources(Me.cmdDeleteSignature, "cmdDeleteSignature")
        Me.cmdDeleteSignature.Name = "cmdDeleteSignature"
        Me.cmdDeleteSignature.TabStop = False
        '
        'cmdBrowseSignature
        '
        resources.ApplyResources(Me.cmdBrowseSignature, "cmdBrowseSignature")
        Me.cmdBrowseSignature.Name = "cmdBrowseSignature"
        Me.cmdBrowseSignature.TabStop = False
        '
        'txtNepaliStartDate
        '
        Me.txtNepaliStartDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliStartDate, "txtNepaliStartDate")
        Me.txtNepaliStartDate.Name = "txtNepaliStartDate"
        '
        'chkEnableEInvoice
        '
        resources.ApplyResources(Me.chkEnableEInvoice, "chkEnableEInvoice")
        Me.chkEnableEInvoice.Name = "chkEnableEInvoice"
        Me.chkEnableEInvoice.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtTaxRateForComposition
        '
        Me.txtTaxRateForComposition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTaxRateForComposition, "txtTaxRateForComposition")
        Me.txtTaxRateForComposition.Name = "txtTaxRateForComposition"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chkEnableCompositionScheme
        '
        resources.ApplyResources(Me.chkEnableCompositionScheme, "chkEnableCompositionScheme")
        Me.chkEnableCompositionScheme.Name = "chkEnableCompositionScheme"
        Me.chkEnableCompositionScheme.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Name = "Label17"
        '
        'cmdInfo
        '
        resources.ApplyResources(Me.cmdInfo, "cmdInfo")
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'lblValidateGST
        '
        resources.ApplyResources(Me.lblValidateGST, "lblValidateGST")
        Me.lblValidateGST.Name = "lblValidateGST"
        Me.lblValidateGST.TabStop = True
        '
        'chkEnableAuditTrail
        '
        resources.ApplyResources(Me.chkEnableAuditTrail, "chkEnableAuditTrail")
        Me.chkEnableAuditTrail.Name = "chkEnableAuditTrail"
        Me.chkEnableAuditTrail.UseVisualStyleBackColor = True
        '
        'chkCreateCompanyOnWeb
        '
        resources.ApplyResources(Me.chkCreateCompanyOnWeb, "chkCreateCompanyOnWeb")
        Me.chkCreateCompanyOnWeb.Name = "chkCreateCompanyOnWeb"
        Me.chkCreateCompanyOnWeb.UseVisualStyleBackColor = True
        '
        'pnlSubscriptionEmail
        '
        Me.pnlSubscriptionEmail.Controls.Add(Me.txtSubscriptionEmailId)
        Me.pnlSubscriptionEmail.Controls.Add(Me.Label14)
        Me.pnlSubscriptionEmail.Controls.Add(Me.Label10)
        Me.pnlSubscriptionEmail.Controls.Add(Me.cmdBkWebInfo)
        resources.ApplyResources(Me.pnlSubscriptionEmail, "pnlSubscriptionEmail")
        Me.pnlSubscriptionEmail.Name = "pnlSubscriptionEmail"
        '
        'txtSubscriptionEmailId
        '
        Me.txtSubscriptionEmailId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSubscriptionEmailId, "txtSubscriptionEmailId")
        Me.txtSubscriptionEmailId.Name = "txtSubscriptionEmailId"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'cmdBkWebInfo
        '
        resources.ApplyResources(Me.cmdBkWebInfo, "cmdBkWebInfo")
        Me.cmdBkWebInfo.Name = "cmdBkWebInfo"
        Me.cmdBkWebInfo.TabStop = False
        '
        'pnlFinancialYear
        '
        Me.pnlFinancialYear.Controls.Add(Me.txtNepaliStartDate)
        Me.pnlFinancialYear.Controls.Add(Me.Label2)
        Me.pnlFinancialYear.Controls.Add(Me.DateTimePicker1)
        resources.ApplyResources(Me.pnlFinancialYear, "pnlFinancialYear")
        Me.pnlFinancialYear.Name = "pnlFinancialYear"
        '
        'pnlMaintains
        '
        Me.pnlMaintains.Controls.Add(Me.lblMaintain)
        Me.pnlMaintains.Controls.Add(Me.cmbMaintains)
        Me.pnlMaintains.Controls.Add(Me.cmdInfo)
        resources.ApplyResources(Me.pnlMaintains, "pnlMaintains")
        Me.pnlMaintains.Name = "pnlMaintains"
        '
        'pnlTaxRegnNo1
        '
        Me.pnlTaxRegnNo1.Controls.Add(Me.pbValidGSTIN)
        Me.pnlTaxRegnNo1.Controls.Add(Me.txtRegnNumber)
        Me.pnlTaxRegnNo1.Controls.Add(Me.lblTaxRegn1)
        Me.pnlTaxRegnNo1.Controls.Add(Me.lblValidateGST)
        resources.ApplyResources(Me.pnlTaxRegnNo1, "pnlTaxRegnNo1")
        Me.pnlTaxRegnNo1.Name = "pnlTaxRegnNo1"
        '
        'pbValidGSTIN
        '
        resources.ApplyResources(Me.pbValidGSTIN, "pbValidGSTIN")
        Me.pbValidGSTIN.Name = "pbValidGSTIN"
        Me.pbValidGSTIN.TabStop = False
        '
        'pnlTaxRegnNo2
        '
        Me.pnlTaxRegnNo2.Controls.Add(Me.txtRegnNumber2)
        Me.pnlTaxRegnNo2.Controls.Add(Me.lblTaxRegn2)
        resources.ApplyResources(Me.pnlTaxRegnNo2, "pnlTaxRegnNo2")
        Me.pnlTaxRegnNo2.Name = "pnlTaxRegnNo2"
        '
        'pnlTaxRegnNo3
        '
        Me.pnlTaxRegnNo3.Controls.Add(Me.lblTaxRegn3)
        Me.pnlTaxRegnNo3.Controls.Add(Me.txtRegnNumber3)
        Me.pnlTaxRegnNo3.Controls.Add(Me.lblTaxRegInfo)
        resources.ApplyResources(Me.pnlTaxRegnNo3, "pnlTaxRegnNo3")
        Me.pnlTaxRegnNo3.Name = "pnlTaxRegnNo3"
        '
        'pnlCurrencySymbol
        '
        Me.pnlCurrencySymbol.Controls.Add(Me.Label19)
        Me.pnlCurrencySymbol.Controls.Add(Me.Label18)
        Me.pnlCurrencySymbol.Controls.Add(Me.txtCurrencySymbol)
        resources.ApplyResources(Me.pnlCurrencySymbol, "pnlCurrencySymbol")
        Me.pnlCurrencySymbol.Name = "pnlCurrencySymbol"
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.TabPage1)
        Me.tabControl1.Controls.Add(Me.TabPage2)
        Me.tabControl1.Controls.Add(Me.TabPage3)
        Me.tabControl1.Controls.Add(Me.TabPage4)
        Me.tabControl1.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.pbNext1)
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'pbNext1
        '
        resources.ApplyResources(Me.pbNext1, "pbNext1")
        Me.pbNext1.Name = "pbNext1"
        Me.pbNext1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlCompanyName)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlCountryList)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlMaintains)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlBusinessType)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPhoneNumber)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlCompanyEmail)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlAddress1)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlAddress2)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlCity)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlState)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlPincode)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'pnlCompanyName
        '
        Me.pnlCompanyName.Controls.Add(Me.Label1)
        Me.pnlCompanyName.Controls.Add(Me.txtCompanyName)
        resources.ApplyResources(Me.pnlCompanyName, "pnlCompanyName")
        Me.pnlCompanyName.Name = "pnlCompanyName"
        Me.pnlCompanyName.TabStop = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCompanyName, "txtCompanyName")
        Me.txtCompanyName.Name = "txtCompanyName"
        '
        'pnlCountryList
        '
        Me.pnlCountryList.Controls.Add(Me.cmbCountryList)
        Me.pnlCountryList.Controls.Add(Me.lblCountryList)
        resources.ApplyResources(Me.pnlCountryList, "pnlCountryList")
        Me.pnlCountryList.Name = "pnlCountryList"
        '
        'cmbCountryList
        '
        Me.cmbCountryList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountryList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbCountryList, "cmbCountryList")
        Me.cmbCountryList.FormattingEnabled = True
        Me.cmbCountryList.Name = "cmbCountryList"
        '
        'lblCountryList
        '
        resources.ApplyResources(Me.lblCountryList, "lblCountryList")
        Me.lblCountryList.Name = "lblCountryList"
        '
        'pnlBusinessType
        '
        Me.pnlBusinessType.Controls.Add(Me.cmbBussinessType)
        Me.pnlBusinessType.Controls.Add(Me.lblBusinessType)
        resources.ApplyResources(Me.pnlBusinessType, "pnlBusinessType")
        Me.pnlBusinessType.Name = "pnlBusinessType"
        '
        'cmbBussinessType
        '
        resources.ApplyResources(Me.cmbBussinessType, "cmbBussinessType")
        Me.cmbBussinessType.FormattingEnabled = True
        Me.cmbBussinessType.Items.AddRange(New Object() {resources.GetString("cmbBussinessType.Items"), resources.GetString("cmbBussinessType.Items1"), resources.GetString("cmbBussinessType.Items2"), resources.GetString("cmbBussinessType.Items3"), resources.GetString("cmbBussinessType.Items4"), resources.GetString("cmbBussinessType.Items5"), resources.GetString("cmbBussinessType.Items6"), resources.GetString("cmbBussinessType.Items7"), resources.GetString("cmbBussinessType.Items8"), resources.GetString("cmbBussinessType.Items9"), resources.GetString("cmbBussinessType.Items10"), resources.GetString("cmbBussinessType.Items11"), resources.GetString("cmbBussinessType.Items12"), resources.GetString("cmbBussinessType.Items13"), resources.GetString("cmbBussinessType.Items14"), resources.GetString("cmbBussinessType.Items15")})
        Me.cmbBussinessType.Name = "cmbBussinessType"
        '
        'lblBusinessType
        '
        resources.ApplyResources(Me.lblBusinessType, "lblBusinessType")
        Me.lblBusinessType.Name = "lblBusinessType"
        '
        'pnlPhoneNumber
        '
        Me.pnlPhoneNumber.Controls.Add(Me.Label4)
        Me.pnlPhoneNumber.Controls.Add(Me.txtPhoneNumber)
        resources.ApplyResources(Me.pnlPhoneNumber, "pnlPhoneNumber")
        Me.pnlPhoneNumber.Name = "pnlPhoneNumber"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPhoneNumber, "txtPhoneNumber")
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        '
        'pnlCompanyEmail
        '
        Me.pnlCompanyEmail.Controls.Add(Me.pbInvalidCompanyEmailId)
        Me.pnlCompanyEmail.Controls.Add(Me.pbValidCompanyEmailId)
        Me.pnlCompanyEmail.Controls.Add(Me.lblValidateEmailID)
        Me.pnlCompanyEmail.Controls.Add(Me.Label5)
        Me.pnlCompanyEmail.Controls.Add(Me.txtEmailId)
        resources.ApplyResources(Me.pnlCompanyEmail, "pnlCompanyEmail")
        Me.pnlCompanyEmail.Name = "pnlCompanyEmail"
        '
        'pbInvalidCompanyEmailId
        '
        resources.ApplyResources(Me.pbInvalidCompanyEmailId, "pbInvalidCompanyEmailId")
        Me.pbInvalidCompanyEmailId.Name = "pbInvalidCompanyEmailId"
        Me.pbInvalidCompanyEmailId.TabStop = False
        '
        'pbValidCompanyEmailId
        '
        resources.ApplyResources(Me.pbValidCompanyEmailId, "pbValidCompanyEmailId")
        Me.pbValidCompanyEmailId.Name = "pbValidCompanyEmailId"
        Me.pbValidCompanyEmailId.TabStop = False
        '
        'lblValidateEmailID
        '
        resources.ApplyResources(Me.lblValidateEmailID, "lblValidateEmailID")
        Me.lblValidateEmailID.Name = "lblValidateEmailID"
        Me.lblValidateEmailID.TabStop = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtEmailId
        '
        Me.txtEmailId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmailId, "txtEmailId")
        Me.txtEmailId.Name = "txtEmailId"
        '
        'pnlAddress1
        '
        Me.pnlAddress1.Controls.Add(Me.Label3)
        Me.pnlAddress1.Controls.Add(Me.txtAddress1)
        resources.ApplyResources(Me.pnlAddress1, "pnlAddress1")
        Me.pnlAddress1.Name = "pnlAddress1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAddress1, "txtAddress1")
        Me.txtAddress1.Name = "txtAddress1"
        '
        'pnlAddress2
        '
        Me.pnlAddress2.Controls.Add(Me.txtAddress2)
        Me.pnlAddress2.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.pnlAddress2, "pnlAddress2")
        Me.pnlAddress2.Name = "pnlAddress2"
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAddress2, "txtAddress2")
        Me.txtAddress2.Name = "txtAddress2"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'pnlCity
        '
        Me.pnlCity.Controls.Add(Me.lblCity)
        Me.pnlCity.Controls.Add(Me.txtCity)
        resources.ApplyResources(Me.pnlCity, "pnlCity")
        Me.pnlCity.Name = "pnlCity"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.Name = "txtCity"
        '
        'pnlState
        '
        Me.pnlState.Controls.Add(Me.txtState)
        Me.pnlState.Controls.Add(Me.lblState)
        resources.ApplyResources(Me.pnlState, "pnlState")
        Me.pnlState.Name = "pnlState"
        '
        'txtState
        '
        Me.txtState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.Name = "txtState"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.Name = "lblState"
        '
        'pnlPincode
        '
        Me.pnlPincode.Controls.Add(Me.txtPincode)
        Me.pnlPincode.Controls.Add(Me.lblPincode)
        resources.ApplyResources(Me.pnlPincode, "pnlPincode")
        Me.pnlPincode.Name = "pnlPincode"
        '
        'txtPincode
        '
        Me.txtPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPincode, "txtPincode")
        Me.txtPincode.Name = "txtPincode"
        '
        'lblPincode
        '
        resources.ApplyResources(Me.lblPincode, "lblPincode")
        Me.lblPincode.Name = "lblPincode"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.pbNext2)
        Me.TabPage2.Controls.Add(Me.pbPrevious2)
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanel2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'pbNext2
        '
        resources.ApplyResources(Me.pbNext2, "pbNext2")
        Me.pbNext2.Name = "pbNext2"
        Me.pbNext2.TabStop = False
        '
        'pbPrevious2
        '
        resources.ApplyResources(Me.pbPrevious2, "pbPrevious2")
        Me.pbPrevious2.Name = "pbPrevious2"
        Me.pbPrevious2.TabStop = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlFinancialYear)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlEnableGSTIndia)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlTaxRegnNo1)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlTaxRegnNo2)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlTaxRegnNo3)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlCurrencySymbol)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlGstEInvoice)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlComposition)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlCompositionTaxRate)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'pnlEnableGSTIndia
        '
        Me.pnlEnableGSTIndia.Controls.Add(Me.chkEnableGSTIndia)
        resources.ApplyResources(Me.pnlEnableGSTIndia, "pnlEnableGSTIndia")
        Me.pnlEnableGSTIndia.Name = "pnlEnableGSTIndia"
        '
        'pnlGstEInvoice
        '
        Me.pnlGstEInvoice.Controls.Add(Me.chkEnableEInvoice)
        resources.ApplyResources(Me.pnlGstEInvoice, "pnlGstEInvoice")
        Me.pnlGstEInvoice.Name = "pnlGstEInvoice"
        '
        'pnlComposition
        '
        Me.pnlComposition.Controls.Add(Me.chkEnableCompositionScheme)
        resources.ApplyResources(Me.pnlComposition, "pnlComposition")
        Me.pnlComposition.Name = "pnlComposition"
        '
        'pnlCompositionTaxRate
        '
        Me.pnlCompositionTaxRate.Controls.Add(Me.Label11)
        Me.pnlCompositionTaxRate.Controls.Add(Me.Label6)
        Me.pnlCompositionTaxRate.Controls.Add(Me.txtTaxRateForComposition)
        resources.ApplyResources(Me.pnlCompositionTaxRate, "pnlCompositionTaxRate")
        Me.pnlCompositionTaxRate.Name = "pnlCompositionTaxRate"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.pbNext3)
        Me.TabPage3.Controls.Add(Me.pbPrevious3)
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanel3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'pbNext3
        '
        resources.ApplyResources(Me.pbNext3, "pbNext3")
        Me.pbNext3.Name = "pbNext3"
        Me.pbNext3.TabStop = False
        '
        'pbPrevious3
        '
        resources.ApplyResources(Me.pbPrevious3, "pbPrevious3")
        Me.pbPrevious3.Name = "pbPrevious3"
        Me.pbPrevious3.TabStop = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlEnableAuditTrail)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlEnableManufacturing)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlEnableWarehousing)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlCreateCompanyOnBKWeb)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlSubscriptionEmail)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'pnlEnableAuditTrail
        '
        Me.pnlEnableAuditTrail.Controls.Add(Me.chkEnableAuditTrail)
        resources.ApplyResources(Me.pnlEnableAuditTrail, "pnlEnableAuditTrail")
        Me.pnlEnableAuditTrail.Name = "pnlEnableAuditTrail"
        '
        'pnlEnableManufacturing
        '
        Me.pnlEnableManufacturing.Controls.Add(Me.chkManufacturing)
        resources.ApplyResources(Me.pnlEnableManufacturing, "pnlEnableManufacturing")
        Me.pnlEnableManufacturing.Name = "pnlEnableManufacturing"
        '
        'pnlEnableWarehousing
        '
        Me.pnlEnableWarehousing.Controls.Add(Me.chkWarehousing)
        resources.ApplyResources(Me.pnlEnableWarehousing, "pnlEnableWarehousing")
        Me.pnlEnableWarehousing.Name = "pnlEnableWarehousing"
        '
        'pnlCreateCompanyOnBKWeb
        '
        Me.pnlCreateCompanyOnBKWeb.Controls.Add(Me.chkCreateCompanyOnWeb)
        resources.ApplyResources(Me.pnlCreateCompanyOnBKWeb, "pnlCreateCompanyOnBKWeb")
        Me.pnlCreateCompanyOnBKWeb.Name = "pnlCreateCompanyOnBKWeb"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.pbNext4)
        Me.TabPage4.Controls.Add(Me.pbPrevious4)
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanel4)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'pbNext4
        '
        resources.ApplyResources(Me.pbNext4, "pbNext4")
        Me.pbNext4.Name = "pbNext4"
        Me.pbNext4.TabStop = False
        '
        'pbPrevious4
        '
        resources.ApplyResources(Me.pbPrevious4, "pbPrevious4")
        Me.pbPrevious4.Name = "pbPrevious4"
        Me.pbPrevious4.TabStop = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlUserName)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlNewPassword)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlRepeatPassword)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlOldPassword)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlIsAdminDevice)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.chkEnableCompanyPassword)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'pnlUserName
        '
        Me.pnlUserName.Controls.Add(Me.TextBox1)
        Me.pnlUserName.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.pnlUserName, "pnlUserName")
        Me.pnlUserName.Name = "pnlUserName"
        '
        'pnlNewPassword
        '
        Me.pnlNewPassword.Controls.Add(Me.txtNewPassword)
        Me.pnlNewPassword.Controls.Add(Me.lblNewPassword)
        resources.ApplyResources(Me.pnlNewPassword, "pnlNewPassword")
        Me.pnlNewPassword.Name = "pnlNewPassword"
        '
        'pnlRepeatPassword
        '
        Me.pnlRepeatPassword.Controls.Add(Me.Label13)
        Me.pnlRepeatPassword.Controls.Add(Me.Label15)
        Me.pnlRepeatPassword.Controls.Add(Me.txtRepeatPassword)
        resources.ApplyResources(Me.pnlRepeatPassword, "pnlRepeatPassword")
        Me.pnlRepeatPassword.Name = "pnlRepeatPassword"
        '
        'pnlOldPassword
        '
        Me.pnlOldPassword.Controls.Add(Me.txtOldPassword)
        Me.pnlOldPassword.Controls.Add(Me.lblOldPassword)
        resources.ApplyResources(Me.pnlOldPassword, "pnlOldPassword")
        Me.pnlOldPassword.Name = "pnlOldPassword"
        '
        'pnlIsAdminDevice
        '
        Me.pnlIsAdminDevice.Controls.Add(Me.chkThisIsMyAdminDevice)
        resources.ApplyResources(Me.pnlIsAdminDevice, "pnlIsAdminDevice")
        Me.pnlIsAdminDevice.Name = "pnlIsAdminDevice"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Controls.Add(Me.Panel2)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.PictureBox3)
        Me.TabPage5.Controls.Add(Me.pbPrevious5)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.imgCompanyLogo)
        Me.Panel2.Controls.Add(Me.cmdBrowseLogo)
        Me.Panel2.Controls.Add(Me.cmdDeleteLogo)
        Me.Panel2.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.imgCompanySignature)
        Me.Panel1.Controls.Add(Me.cmdBrowseSignature)
        Me.Panel1.Controls.Add(Me.cmdDeleteSignature)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'pbPrevious5
        '
        resources.ApplyResources(Me.pbPrevious5, "pbPrevious5")
        Me.pbPrevious5.Name = "pbPrevious5"
        Me.pbPrevious5.TabStop = False
        '
        'lblProgress
        '
        resources.ApplyResources(Me.lblProgress, "lblProgress")
        Me.lblProgress.Name = "lblProgress"
        '
        'compInfoThread
        '
        Me.compInfoThread.WorkerSupportsCancellation = True
        '
        'ToolTipBkWebInfo
        '
        Me.ToolTipBkWebInfo.AutomaticDelay = 300
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'frmCreateCompany
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkEnableVATGCC)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdSaveCreateCompany)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCreateCompany"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.imgCompanyLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCompanySignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDeleteLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBrowseLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDeleteSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBrowseSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSubscriptionEmail.ResumeLayout(False)
        Me.pnlSubscriptionEmail.PerformLayout()
        CType(Me.cmdBkWebInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFinancialYear.ResumeLayout(False)
        Me.pnlFinancialYear.PerformLayout()
        Me.pnlMaintains.ResumeLayout(False)
        Me.pnlTaxRegnNo1.ResumeLayout(False)
        Me.pnlTaxRegnNo1.PerformLayout()
        CType(Me.pbValidGSTIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTaxRegnNo2.ResumeLayout(False)
        Me.pnlTaxRegnNo2.PerformLayout()
        Me.pnlTaxRegnNo3.ResumeLayout(False)
        Me.pnlTaxRegnNo3.PerformLayout()
        Me.pnlCurrencySymbol.ResumeLayout(False)
        Me.pnlCurrencySymbol.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbNext1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlCompanyName.ResumeLayout(False)
        Me.pnlCompanyName.PerformLayout()
        Me.pnlCountryList.ResumeLayout(False)
        Me.pnlBusinessType.ResumeLayout(False)
        Me.pnlPhoneNumber.ResumeLayout(False)
        Me.pnlPhoneNumber.PerformLayout()
        Me.pnlCompanyEmail.ResumeLayout(False)
        Me.pnlCompanyEmail.PerformLayout()
        CType(Me.pbInvalidCompanyEmailId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbValidCompanyEmailId, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddress1.ResumeLayout(False)
        Me.pnlAddress1.PerformLayout()
        Me.pnlAddress2.ResumeLayout(False)
        Me.pnlAddress2.PerformLayout()
        Me.pnlCity.ResumeLayout(False)
        Me.pnlCity.PerformLayout()
        Me.pnlState.ResumeLayout(False)
        Me.pnlState.PerformLayout()
        Me.pnlPincode.ResumeLayout(False)
        Me.pnlPincode.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.pbNext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPrevious2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.pnlEnableGSTIndia.ResumeLayout(False)
        Me.pnlGstEInvoice.ResumeLayout(False)
        Me.pnlComposition.ResumeLayout(False)
        Me.pnlCompositionTaxRate.ResumeLayout(False)
        Me.pnlCompositionTaxRate.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.pbNext3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPrevious3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.pnlEnableAuditTrail.ResumeLayout(False)
        Me.pnlEnableManufacturing.ResumeLayout(False)
        Me.pnlEnableWarehousing.ResumeLayout(False)
        Me.pnlCreateCompanyOnBKWeb.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.pbNext4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPrevious4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlUserName.ResumeLayout(False)
        Me.pnlUserName.PerformLayout()
        Me.pnlNewPassword.ResumeLayout(False)
        Me.pnlNewPassword.PerformLayout()
        Me.pnlRepeatPassword.ResumeLayout(False)
        Me.pnlRepeatPassword.PerformLayout()
        Me.pnlOldPassword.ResumeLayout(False)
        Me.pnlOldPassword.PerformLayout()
        Me.pnlIsAdminDevice.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPrevious5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
