Partial Class frmCreateEmployee
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateEmployee))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dgEmployee = New System.Windows.Forms.DataGridView()
        Me.dgSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.empId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDepartment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.designation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgGender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgCountry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPincode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgCAdd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgCAdd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgCAdd3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgEMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDOJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgFatherName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgAadhaar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgMaritalStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBankName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgAccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgIfscCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBranch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPAdd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPAdd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPAdd3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgMotherName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgSpouceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtNepaliDOJ = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtEmpImagePath = New System.Windows.Forms.TextBox()
        Me.cmdDeleteImage = New System.Windows.Forms.PictureBox()
        Me.cmdBrowseImage = New System.Windows.Forms.PictureBox()
        Me.imgEmployeeImage = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.calDOJ = New System.Windows.Forms.DateTimePicker()
        Me.txtAadhaar = New System.Windows.Forms.TextBox()
        Me.txtEmpCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDepartment = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlExpDateFormat = New System.Windows.Forms.Panel()
        Me.rdoOther = New System.Windows.Forms.RadioButton()
        Me.rdoMale = New System.Windows.Forms.RadioButton()
        Me.rdoFemale = New System.Windows.Forms.RadioButton()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.cmbDesignation = New System.Windows.Forms.ComboBox()
        Me.lblPan = New System.Windows.Forms.Label()
        Me.lblAadhaar = New System.Windows.Forms.Label()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.txtEmpName = New System.Windows.Forms.TextBox()
        Me.lblYearlySalary = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblMonthlySalary = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtNepaliDOB = New System.Windows.Forms.TextBox()
        Me.txtPAdd3 = New System.Windows.Forms.TextBox()
        Me.txtPAdd2 = New System.Windows.Forms.TextBox()
        Me.txtPAdd1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSpouceName = New System.Windows.Forms.TextBox()
        Me.txtEmailId = New System.Windows.Forms.TextBox()
        Me.lblSpouceName = New System.Windows.Forms.Label()
        Me.txtMotherName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.calDOB = New System.Windows.Forms.DateTimePicker()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdoSingle = New System.Windows.Forms.RadioButton()
        Me.rdoMarried = New System.Windows.Forms.RadioButton()
        Me.txtPincode = New System.Windows.Forms.TextBox()
        Me.lblPincode = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbStateName = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtCAdd3 = New System.Windows.Forms.TextBox()
        Me.txtCAdd2 = New System.Windows.Forms.TextBox()
        Me.txtCAdd1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSameAddress = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmdAddHead = New System.Windows.Forms.Button()
        Me.dgSalary = New System.Windows.Forms.DataGridView()
        Me.salaryHead = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.headPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.headAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtNetHeadAmt = New System.Windows.Forms.TextBox()
        Me.txtBasicSalary = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPercentage = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoFixed = New System.Windows.Forms.RadioButton()
        Me.rdoVariable = New System.Windows.Forms.RadioButton()
        Me.lblPercentage = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbSalaryHead = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.txtIfscCode = New System.Windows.Forms.TextBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbBankName = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.salaryContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.employeeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.empToolStripMenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.empToolStripMenuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditAdvanceSalaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditSalaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewAllSalaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.cmdDeleteImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBrowseImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEmployeeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExpDateFormat.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.salaryContextMenu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.employeeContextMenu.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblYearlySalary)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMonthlySalary)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdSave)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox5)
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.txtSearch)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.dgEmployee)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtSearch
        '
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Name = "txtSearch"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'dgEmployee
        '
        Me.dgEmployee.AllowUserToAddRows = False
        Me.dgEmployee.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgEmployee.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgEmployee, "dgEmployee")
        Me.dgEmployee.BackgroundColor = System.Drawing.Color.White
        Me.dgEmployee.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEmployee.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgSelect, Me.empId, Me.empCode, Me.empName, Me.dgDepartment, Me.designation, Me.dgGender, Me.dgCountry, Me.dgState, Me.dgPincode, Me.dgCAdd1, Me.dgCAdd2, Me.dgCAdd3, Me.dgPhone, Me.dgEMail, Me.dgDOB, Me.dgDOJ, Me.dgFatherName, Me.dgAadhaar, Me.dgPAN, Me.dgMaritalStatus, Me.dgBankName, Me.dgAccountNo, Me.dgIfscCode, Me.dgBranch, Me.dgPAdd1, Me.dgPAdd2, Me.dgPAdd3, Me.dgMotherName, Me.dgSpouceName})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEmployee.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgEmployee.MultiSelect = False
        Me.dgEmployee.Name = "dgEmployee"
        Me.dgEmployee.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.dgEmployee.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgEmployee.RowTemplate.Height = 26
        Me.dgEmployee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEmployee.StandardTab = True
        '
        'dgSelect
        '
        resources.ApplyResources(Me.dgSelect, "dgSelect")
        Me.dgSelect.Name = "dgSelect"
        '
        'empId
        '
        resources.ApplyResources(Me.empId, "empId")
        Me.empId.Name = "empId"
        Me.empId.ReadOnly = True
        '
        'empCode
        '
        Me.empCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.empCode, "empCode")
        Me.empCode.Name = "empCode"
        Me.empCode.ReadOnly = True
        '
        'empName
        '
        Me.empName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.empName.FillWeight = 120.0!
        resources.ApplyResources(Me.empName, "empName")
        Me.empName.Name = "empName"
        Me.empName.ReadOnly = True
        '
        'dgDepartment
        '
        resources.ApplyResources(Me.dgDepartment, "dgDepartment")
        Me.dgDepartment.Name = "dgDepartment"
        '
        'designation
        '
        Me.designation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.designation.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.designation, "designation")
        Me.designation.Name = "designation"
        Me.designation.ReadOnly = True
        '
        'dgGender
        '
        resources.ApplyResources(Me.dgGender, "dgGender")
        Me.dgGender.Name = "dgGender"
        '
        'dgCountry
        '
        resources.ApplyResources(Me.dgCountry, "dgCountry")
        Me.dgCountry.Name = "dgCountry"
        '
        'dgState
        '
        resources.ApplyResources(Me.dgState, "dgState")
        Me.dgState.Name = "dgState"
        '
        'dgPincode
        '
        resources.ApplyResources(Me.dgPincode, "dgPincode")
        Me.dgPincode.Name = "dgPincode"
        '
        'dgCAdd1
        '
        resources.ApplyResources(Me.dgCAdd1, "dgCAdd1")
        Me.dgCAdd1.Name = "dgCAdd1"
        '
        'dgCAdd2
        '
        resources.ApplyResources(Me.dgCAdd2, "dgCAdd2")
        Me.dgCAdd2.Name = "dgCAdd2"
        '
        'dgCAdd3
        '
        resources.ApplyResources(Me.dgCAdd3, "dgCAdd3")
        Me.dgCAdd3.Name = "dgCAdd3"
        '
        'dgPhone
        '
        resources.ApplyResources(Me.dgPhone, "dgPhone")
        Me.dgPhone.Name = "dgPhone"
        '
        'dgEMail
        '
        resources.ApplyResources(Me.dgEMail, "dgEMail")
        Me.dgEMail.Name = "dgEMail"
        '
        'dgDOB
        '
        resources.ApplyResources(Me.dgDOB, "dgDOB")
        Me.dgDOB.Name = "dgDOB"
        '
        'dgDOJ
        '
        resources.ApplyResources(Me.dgDOJ, "dgDOJ")
        Me.dgDOJ.Name = "dgDOJ"
        '
        'dgFatherName
        '
        resources.ApplyResources(Me.dgFatherName, "dgFatherName")
        Me.dgFatherName.Name = "dgFatherName"
        '
        'dgAadhaar
        '
        resources.ApplyResources(Me.dgAadhaar, "dgAadhaar")
        Me.dgAadhaar.Name = "dgAadhaar"
        '
        'dgPAN
        '
        resources.ApplyResources(Me.dgPAN, "dgPAN")
        Me.dgPAN.Name = "dgPAN"
        '
        'dgMaritalStatus
        '
        resources.ApplyResources(Me.dgMaritalStatus, "dgMaritalStatus")
        Me.dgMaritalStatus.Name = "dgMaritalStatus"
        '
        'dgBankName
        '
        resources.ApplyResources(Me.dgBankName, "dgBankName")
        Me.dgBankName.Name = "dgBankName"
        '
        'dgAccountNo
        '
        resources.ApplyResources(Me.dgAccountNo, "dgAccountNo")
        Me.dgAccountNo.Name = "dgAccountNo"
        '
        'dgIfscCode
        '
        resources.ApplyResources(Me.dgIfscCode, "dgIfscCode")
        Me.dgIfscCode.Name = "dgIfscCode"
        '
        'dgBranch
        '
        resources.ApplyResources(Me.dgBranch, "dgBranch")
        Me.dgBranch.Name = "dgBranch"
        '
        'dgPAdd1
        '
        resources.ApplyResources(Me.dgPAdd1, "dgPAdd1")
        Me.dgPAdd1.Name = "dgPAdd1"
        '
        'dgPAdd2
        '
        resources.ApplyResources(Me.dgPAdd2, "dgPAdd2")
        Me.dgPAdd2.Name = "dgPAdd2"
        '
        'dgPAdd3
        '
        resources.ApplyResources(Me.dgPAdd3, "dgPAdd3")
        Me.dgPAdd3.Name = "dgPAdd3"
        '
        'dgMotherName
        '
        resources.ApplyResources(Me.dgMotherName, "dgMotherName")
        Me.dgMotherName.Name = "dgMotherName"
        '
        'dgSpouceName
        '
        resources.ApplyResources(Me.dgSpouceName, "dgSpouceName")
        Me.dgSpouceName.Name = "dgSpouceName"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtNepaliDOJ)
        Me.GroupBox7.Controls.Add(Me.GroupBox6)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.calDOJ)
        Me.GroupBox7.Controls.Add(Me.txtAadhaar)
        Me.GroupBox7.Controls.Add(Me.txtEmpCode)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.cmbDepartment)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.pnlExpDateFormat)
        Me.GroupBox7.Controls.Add(Me.txtPAN)
        Me.GroupBox7.Controls.Add(Me.cmbDesignation)
        Me.GroupBox7.Controls.Add(Me.lblPan)
        Me.GroupBox7.Controls.Add(Me.lblAadhaar)
        Me.GroupBox7.Controls.Add(Me.lblAccountName)
        Me.GroupBox7.Controls.Add(Me.txtEmpName)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'txtNepaliDOJ
        '
        Me.txtNepaliDOJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliDOJ, "txtNepaliDOJ")
        Me.txtNepaliDOJ.Name = "txtNepaliDOJ"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtEmpImagePath)
        Me.GroupBox6.Controls.Add(Me.cmdDeleteImage)
        Me.GroupBox6.Controls.Add(Me.cmdBrowseImage)
        Me.GroupBox6.Controls.Add(Me.imgEmployeeImage)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtEmpImagePath
        '
        resources.ApplyResources(Me.txtEmpImagePath, "txtEmpImagePath")
        Me.txtEmpImagePath.Name = "txtEmpImagePath"
        Me.txtEmpImagePath.ReadOnly = True
        Me.txtEmpImagePath.TabStop = False
        '
        'cmdDeleteImage
        '
        resources.ApplyResources(Me.cmdDeleteImage, "cmdDeleteImage")
        Me.cmdDeleteImage.Name = "cmdDeleteImage"
        Me.cmdDeleteImage.TabStop = False
        '
        'cmdBrowseImage
        '
        resources.ApplyResources(Me.cmdBrowseImage, "cmdBrowseImage")
        Me.cmdBrowseImage.Name = "cmdBrowseImage"
        Me.cmdBrowseImage.TabStop = False
        '
        'imgEmployeeImage
        '
        Me.imgEmployeeImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.imgEmployeeImage, "imgEmployeeImage")
        Me.imgEmployeeImage.Name = "imgEmployeeImage"
        Me.imgEmployeeImage.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'calDOJ
        '
        Me.calDOJ.CalendarMonthBackground = System.Drawing.Color.White
        Me.calDOJ.CalendarTitleBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.calDOJ, "calDOJ")
        Me.calDOJ.Name = "calDOJ"
        '
        'txtAadhaar
        '
        Me.txtAadhaar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadhaar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtAadhaar, "txtAadhaar")
        Me.txtAadhaar.Name = "txtAadhaar"
        '
        'txtEmpCode
        '
        Me.txtEmpCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmpCode, "txtEmpCode")
        Me.txtEmpCode.Name = "txtEmpCode"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbDepartment
        '
        Me.cmbDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbDepartment, "cmbDepartment")
        Me.cmbDepartment.FormattingEnabled = True
        Me.cmbDepartment.Name = "cmbDepartment"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlExpDateFormat
        '
        Me.pnlExpDateFormat.Controls.Add(Me.rdoOther)
        Me.pnlExpDateFormat.Controls.Add(Me.rdoMale)
        Me.pnlExpDateFormat.Controls.Add(Me.rdoFemale)
        resources.ApplyResources(Me.pnlExpDateFormat, "pnlExpDateFormat")
        Me.pnlExpDateFormat.Name = "pnlExpDateFormat"
        '
        'rdoOther
        '
        resources.ApplyResources(Me.rdoOther, "rdoOther")
        Me.rdoOther.Name = "rdoOther"
        Me.rdoOther.UseVisualStyleBackColor = True
        '
        'rdoMale
        '
        Me.rdoMale.Checked = True
        resources.ApplyResources(Me.rdoMale, "rdoMale")
        Me.rdoMale.Name = "rdoMale"
        Me.rdoMale.TabStop = True
        Me.rdoMale.UseVisualStyleBackColor = True
        '
        'rdoFemale
        '
        resources.ApplyResources(Me.rdoFemale, "rdoFemale")
        Me.rdoFemale.Name = "rdoFemale"
        Me.rdoFemale.UseVisualStyleBackColor = True
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtPAN, "txtPAN")
        Me.txtPAN.Name = "txtPAN"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDesignation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbDesignation, "cmbDesignation")
        Me.cmbDesignation.FormattingEnabled = True
        Me.cmbDesignation.Name = "cmbDesignation"
        '
        'lblPan
        '
        resources.ApplyResources(Me.lblPan, "lblPan")
        Me.lblPan.Name = "lblPan"
        '
        'lblAadhaar
        '
        resources.ApplyResources(Me.lblAadhaar, "lblAadhaar")
        Me.lblAadhaar.Name = "lblAadhaar"
        '
        'lblAccountName
        '
        resources.ApplyResources(Me.lblAccountName, "lblAccountName")
        Me.lblAccountName.Name = "lblAccountName"
        '
        'txtEmpName
        '
        Me.txtEmpName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmpName, "txtEmpName")
        Me.txtEmpName.Name = "txtEmpName"
        '
        'lblYearlySalary
        '
        resources.ApplyResources(Me.lblYearlySalary, "lblYearlySalary")
        Me.lblYearlySalary.ForeColor = System.Drawing.Color.Green
        Me.lblYearlySalary.Name = "lblYearlySalary"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'lblMonthlySalary
        '
        resources.ApplyResources(Me.lblMonthlySalary, "lblMonthlySalary")
        Me.lblMonthlySalary.ForeColor = System.Drawing.Color.Green
        Me.lblMonthlySalary.Name = "lblMonthlySalary"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtNepaliDOB)
        Me.GroupBox2.Controls.Add(Me.txtPAdd3)
        Me.GroupBox2.Controls.Add(Me.txtPAdd2)
        Me.GroupBox2.Controls.Add(Me.txtPAdd1)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtSpouceName)
        Me.GroupBox2.Controls.Add(Me.txtEmailId)
        Me.GroupBox2.Controls.Add(Me.lblSpouceName)
        Me.GroupBox2.Controls.Add(Me.txtMotherName)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.calDOB)
        Me.GroupBox2.Controls.Add(Me.txtPhoneNumber)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.txtPincode)
        Me.GroupBox2.Controls.Add(Me.lblPincode)
        Me.GroupBox2.Controls.Add(Me.cmbCountry)
        Me.GroupBox2.Controls.Add(Me.txtFatherName)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.cmbStateName)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lblState)
        Me.GroupBox2.Controls.Add(Me.txtCAdd3)
        Me.GroupBox2.Controls.Add(Me.txtCAdd2)
        Me.GroupBox2.Controls.Add(Me.txtCAdd1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.chkSameAddress)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtNepaliDOB
        '
        Me.txtNepaliDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliDOB, "txtNepaliDOB")
        Me.txtNepaliDOB.Name = "txtNepaliDOB"
        '
        'txtPAdd3
        '
        Me.txtPAdd3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPAdd3, "txtPAdd3")
        Me.txtPAdd3.Name = "txtPAdd3"
        '
        'txtPAdd2
        '
        Me.txtPAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPAdd2, "txtPAdd2")
        Me.txtPAdd2.Name = "txtPAdd2"
        '
        'txtPAdd1
        '
        Me.txtPAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPAdd1, "txtPAdd1")
        Me.txtPAdd1.Name = "txtPAdd1"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'txtSpouceName
        '
        Me.txtSpouceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSpouceName, "txtSpouceName")
        Me.txtSpouceName.Name = "txtSpouceName"
        '
        'txtEmailId
        '
        Me.txtEmailId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmailId, "txtEmailId")
        Me.txtEmailId.Name = "txtEmailId"
        '
        'lblSpouceName
        '
        resources.ApplyResources(Me.lblSpouceName, "lblSpouceName")
        Me.lblSpouceName.Name = "lblSpouceName"
        '
        'txtMotherName
        '
        Me.txtMotherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMotherName, "txtMotherName")
        Me.txtMotherName.Name = "txtMotherName"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'calDOB
        '
        Me.calDOB.CalendarMonthBackground = System.Drawing.Color.White
        Me.calDOB.CalendarTitleBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.calDOB, "calDOB")
        Me.calDOB.Name = "calDOB"
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPhoneNumber, "txtPhoneNumber")
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdoSingle)
        Me.Panel2.Controls.Add(Me.rdoMarried)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'rdoSingle
        '
        Me.rdoSingle.Checked = True
        resources.ApplyResources(Me.rdoSingle, "rdoSingle")
        Me.rdoSingle.Name = "rdoSingle"
        Me.rdoSingle.TabStop = True
        Me.rdoSingle.UseVisualStyleBackColor = True
        '
        'rdoMarried
        '
        resources.ApplyResources(Me.rdoMarried, "rdoMarried")
        Me.rdoMarried.Name = "rdoMarried"
        Me.rdoMarried.UseVisualStyleBackColor = True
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
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbCountry, "cmbCountry")
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Name = "cmbCountry"
        '
        'txtFatherName
        '
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtFatherName, "txtFatherName")
        Me.txtFatherName.Name = "txtFatherName"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cmbStateName
        '
        Me.cmbStateName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbStateName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbStateName, "cmbStateName")
        Me.cmbStateName.FormattingEnabled = True
        Me.cmbStateName.Items.AddRange(New Object() {resources.GetString("cmbStateName.Items"), resources.GetString("cmbStateName.Items1"), resources.GetString("cmbStateName.Items2"), resources.GetString("cmbStateName.Items3"), resources.GetString("cmbStateName.Items4"), resources.GetString("cmbStateName.Items5"), resources.GetString("cmbStateName.Items6"), resources.GetString("cmbStateName.Items7"), resources.GetString("cmbStateName.Items8"), resources.GetString("cmbStateName.Items9"), resources.GetString("cmbStateName.Items10"), resources.GetString("cmbStateName.Items11"), resources.GetString("cmbStateName.Items12"), resources.GetString("cmbStateName.Items13"), resources.GetString("cmbStateName.Items14"), resources.GetString("cmbStateName.Items15"), resources.GetString("cmbStateName.Items16"), resources.GetString("cmbStateName.Items17"), resources.GetString("cmbStateName.Items18"), resources.GetString("cmbStateName.Items19"), resources.GetString("cmbStateName.Items20"), resources.GetString("cmbStateName.Items21"), resources.GetString("cmbStateName.Items22"), resources.GetString("cmbStateName.Items23"), resources.GetString("cmbStateName.Items24"), resources.GetString("cmbStateName.Items25"), resources.GetString("cmbStateName.Items26"), resources.GetString("cmbStateName.Items27"), resources.GetString("cmbStateName.Items28"), resources.GetString("cmbStateName.Items29"), resources.GetString("cmbStateName.Items30"), resources.GetString("cmbStateName.Items31"), resources.GetString("cmbStateName.Items32"), resources.GetString("cmbStateName.Items33"), resources.GetString("cmbStateName.Items34"), resources.GetString("cmbStateName.Items35")})
        Me.cmbStateName.Name = "cmbStateName"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.Name = "lblState"
        '
        'txtCAdd3
        '
        Me.txtCAdd3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCAdd3, "txtCAdd3")
        Me.txtCAdd3.Name = "txtCAdd3"
        '
        'txtCAdd2
        '
        Me.txtCAdd2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCAdd2, "txtCAdd2")
        Me.txtCAdd2.Name = "txtCAdd2"
        '
        'txtCAdd1
        '
        Me.txtCAdd1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCAdd1, "txtCAdd1")
        Me.txtCAdd1.Name = "txtCAdd1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkSameAddress
        '
        resources.ApplyResources(Me.chkSameAddress, "chkSameAddress")
        Me.chkSameAddress.Name = "chkSameAddress"
        Me.chkSameAddress.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cmdAddHead)
        Me.GroupBox1.Controls.Add(Me.dgSalary)
        Me.GroupBox1.Controls.Add(Me.txtNetHeadAmt)
        Me.GroupBox1.Controls.Add(Me.txtBasicSalary)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPercentage)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lblPercentage)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbSalaryHead)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'cmdAddHead
        '
        Me.cmdAddHead.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.cmdAddHead, "cmdAddHead")
        Me.cmdAddHead.FlatAppearance.BorderSize = 0
        Me.cmdAddHead.Name = "cmdAddHead"
        Me.cmdAddHead.UseVisualStyleBackColor = True
        '
        'dgSalary
        '
        Me.dgSalary.AllowUserToAddRows = False
        Me.dgSalary.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.dgSalary.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgSalary, "dgSalary")
        Me.dgSalary.BackgroundColor = System.Drawing.Color.White
        Me.dgSalary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSalary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.salaryHead, Me.headPercent, Me.headAmt})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSalary.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgSalary.Name = "dgSalary"
        Me.dgSalary.RowHeadersVisible = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.dgSalary.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgSalary.RowTemplate.Height = 26
        Me.dgSalary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSalary.StandardTab = True
        '
        'salaryHead
        '
        resources.ApplyResources(Me.salaryHead, "salaryHead")
        Me.salaryHead.Name = "salaryHead"
        '
        'headPercent
        '
        resources.ApplyResources(Me.headPercent, "headPercent")
        Me.headPercent.Name = "headPercent"
        '
        'headAmt
        '
        resources.ApplyResources(Me.headAmt, "headAmt")
        Me.headAmt.Name = "headAmt"
        '
        'txtNetHeadAmt
        '
        Me.txtNetHeadAmt.BackColor = System.Drawing.Color.White
        Me.txtNetHeadAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNetHeadAmt, "txtNetHeadAmt")
        Me.txtNetHeadAmt.Name = "txtNetHeadAmt"
        Me.txtNetHeadAmt.ReadOnly = True
        '
        'txtBasicSalary
        '
        Me.txtBasicSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBasicSalary, "txtBasicSalary")
        Me.txtBasicSalary.Name = "txtBasicSalary"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtPercentage
        '
        Me.txtPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPercentage, "txtPercentage")
        Me.txtPercentage.Name = "txtPercentage"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoFixed)
        Me.Panel1.Controls.Add(Me.rdoVariable)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'rdoFixed
        '
        resources.ApplyResources(Me.rdoFixed, "rdoFixed")
        Me.rdoFixed.Name = "rdoFixed"
        Me.rdoFixed.UseVisualStyleBackColor = True
        '
        'rdoVariable
        '
        Me.rdoVariable.Checked = True
        resources.ApplyResources(Me.rdoVariable, "rdoVariable")
        Me.rdoVariable.Name = "rdoVariable"
        Me.rdoVariable.TabStop = True
        Me.rdoVariable.UseVisualStyleBackColor = True
        '
        'lblPercentage
        '
        resources.ApplyResources(Me.lblPercentage, "lblPercentage")
        Me.lblPercentage.Name = "lblPercentage"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'cmbSalaryHead
        '
        Me.cmbSalaryHead.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSalaryHead.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbSalaryHead, "cmbSalaryHead")
        Me.cmbSalaryHead.FormattingEnabled = True
        Me.cmbSalaryHead.Name = "cmbSalaryHead"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtBranch)
        Me.GroupBox5.Controls.Add(Me.txtIfscCode)
        Me.GroupBox5.Controls.Add(Me.txtAccountNumber)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.cmbBankName)
        Me.GroupBox5.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtBranch
        '
        Me.txtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBranch, "txtBranch")
        Me.txtBranch.Name = "txtBranch"
        '
        'txtIfscCode
        '
        Me.txtIfscCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIfscCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtIfscCode, "txtIfscCode")
        Me.txtIfscCode.Name = "txtIfscCode"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtAccountNumber, "txtAccountNumber")
        Me.txtAccountNumber.Name = "txtAccountNumber"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cmbBankName
        '
        Me.cmbBankName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbBankName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbBankName, "cmbBankName")
        Me.cmbBankName.FormattingEnabled = True
        Me.cmbBankName.Name = "cmbBankName"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'salaryContextMenu
        '
        Me.salaryContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.salaryContextMenu.Name = "salaryContextMenu"
        resources.ApplyResources(Me.salaryContextMenu, "salaryContextMenu")
        '
        'EditToolStripMenuItem
        '
        resources.ApplyResources(Me.EditToolStripMenuItem, "EditToolStripMenuItem")
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        '
        'DeleteToolStripMenuItem
        '
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem, Me.NewToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        '
        'employeeContextMenu
        '
        Me.employeeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.empToolStripMenuEdit, Me.empToolStripMenuDelete, Me.CreditAdvanceSalaryToolStripMenuItem, Me.CreditSalaryToolStripMenuItem, Me.ToolStripMenuItem1, Me.ViewAllSalaryToolStripMenuItem})
        Me.employeeContextMenu.Name = "employeeContextMenu"
        resources.ApplyResources(Me.employeeContextMenu, "employeeContextMenu")
        '
        'empToolStripMenuEdit
        '
        resources.ApplyResources(Me.empToolStripMenuEdit, "empToolStripMenuEdit")
        Me.empToolStripMenuEdit.Name = "empToolStripMenuEdit"
        '
        'empToolStripMenuDelete
        '
        resources.ApplyResources(Me.empToolStripMenuDelete, "empToolStripMenuDelete")
        Me.empToolStripMenuDelete.Name = "empToolStripMenuDelete"
        '
        'CreditAdvanceSalaryToolStripMenuItem
        '
        Me.CreditAdvanceSalaryToolStripMenuItem.Name = "CreditAdvanceSalaryToolStripMenuItem"
        resources.ApplyResources(Me.CreditAdvanceSalaryToolStripMenuItem, "CreditAdvanceSalaryToolStripMenuItem")
        '
        'CreditSalaryToolStripMenuItem
        '
        resources.ApplyResources(Me.CreditSalaryToolStripMenuItem, "CreditSalaryToolStripMenuItem")
        Me.CreditSalaryToolStripMenuItem.Name = "CreditSalaryToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ViewAllSalaryToolStripMenuItem
        '
        Me.ViewAllSalaryToolStripMenuItem.Name = "ViewAllSalaryToolStripMenuItem"
        resources.ApplyResources(Me.ViewAllSalaryToolStripMenuItem, "ViewAllSalaryToolStripMenuItem")
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator5})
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "image"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 120.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.FillWeight = 50.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn5.FillWeight = 120.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.FillWeight = 50.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn32, "DataGridViewTextBoxColumn32")
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'percentage
        '
        Me.percentage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.percentage, "percentage")
        Me.percentage.Name = "percentage"
        Me.percentage.ReadOnly = True
        '
        'amt
        '
        Me.amt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amt.DefaultCellStyle = DataGridViewCellStyle11
        Me.amt.FillWeight = 50.0!
        resources.ApplyResources(Me.amt, "amt")
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        '
        'frmCreateEmployee
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmCreateEmployee"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.cmdDeleteImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBrowseImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEmployeeImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExpDateFormat.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgSalary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.salaryContextMenu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.employeeContextMenu.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
