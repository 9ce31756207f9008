<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuyerDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuyerDetails))
        Me.lblBuyerDetailsHeading = New System.Windows.Forms.Label()
        Me.lblBuyerNameLabel = New System.Windows.Forms.Label()
        Me.lblBuyerPhnoLabel = New System.Windows.Forms.Label()
        Me.lblBuyerAddressLabel = New System.Windows.Forms.Label()
        Me.txtBuyerPhno = New System.Windows.Forms.TextBox()
        Me.txtBuyerAddress = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContinueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStateLabel1 = New System.Windows.Forms.Label()
        Me.lblStateCode1 = New System.Windows.Forms.Label()
        Me.lblStateNote = New System.Windows.Forms.Label()
        Me.txtBuyerTaxRegnNo = New System.Windows.Forms.TextBox()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlBuyerList = New System.Windows.Forms.Panel()
        Me.cmbBuyerList = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlPhno = New System.Windows.Forms.Panel()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txtBuyerName = New System.Windows.Forms.TextBox()
        Me.pnlCountry = New System.Windows.Forms.Panel()
        Me.cmbCountryList = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlGstin = New System.Windows.Forms.Panel()
        Me.pbInvalid = New System.Windows.Forms.PictureBox()
        Me.pbCorrect = New System.Windows.Forms.PictureBox()
        Me.lblValidateGST = New System.Windows.Forms.LinkLabel()
        Me.pnlCustomerType = New System.Windows.Forms.Panel()
        Me.cmbCustType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlAddress = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlShippingList = New System.Windows.Forms.Panel()
        Me.cmbShippingList = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlShippingPhno = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShippingPhno = New System.Windows.Forms.TextBox()
        Me.pnlShippingName = New System.Windows.Forms.Panel()
        Me.txtShippingName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlShippingCountry = New System.Windows.Forms.Panel()
        Me.cmbShippingCountryList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlShippingAddress = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtShippingAddress = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkSameDetails = New System.Windows.Forms.CheckBox()
        Me.chkCreateOnlinePaymentLink = New System.Windows.Forms.CheckBox()
        Me.btnAcceptOnlinePayment = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlBuyerList.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.pnlPhno.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.pnlCountry.SuspendLayout()
        Me.pnlGstin.SuspendLayout()
        CType(Me.pbInvalid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCorrect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCustomerType.SuspendLayout()
        Me.pnlAddress.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnlShippingList.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.pnlShippingPhno.SuspendLayout()
        Me.pnlShippingName.SuspendLayout()
        Me.pnlShippingCountry.SuspendLayout()
        Me.pnlShippingAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblBuyerDetailsHeading
        '
        resources.ApplyResources(Me.lblBuyerDetailsHeading, "lblBuyerDetailsHeading")
        Me.lblBuyerDetailsHeading.Name = "lblBuyerDetailsHeading"
        '
        'lblBuyerNameLabel
        '
        resources.ApplyResources(Me.lblBuyerNameLabel, "lblBuyerNameLabel")
        Me.lblBuyerNameLabel.Name = "lblBuyerNameLabel"
        '
        'lblBuyerPhnoLabel
        '
        resources.ApplyResources(Me.lblBuyerPhnoLabel, "lblBuyerPhnoLabel")
        Me.lblBuyerPhnoLabel.Name = "lblBuyerPhnoLabel"
        '
        'lblBuyerAddressLabel
        '
        resources.ApplyResources(Me.lblBuyerAddressLabel, "lblBuyerAddressLabel")
        Me.lblBuyerAddressLabel.Name = "lblBuyerAddressLabel"
        '
        'txtBuyerPhno
        '
        Me.txtBuyerPhno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBuyerPhno, "txtBuyerPhno")
        Me.txtBuyerPhno.Name = "txtBuyerPhno"
        '
        'txtBuyerAddress
        '
        Me.txtBuyerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBuyerAddress, "txtBuyerAddress")
        Me.txtBuyerAddress.Name = "txtBuyerAddress"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        resources.ApplyResources(Me.cmdContinue, "cmdContinue")
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdContinue.FlatAppearance.BorderSize = 0
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.ContinueToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ContinueToolStripMenuItem
        '
        Me.ContinueToolStripMenuItem.Name = "ContinueToolStripMenuItem"
        resources.ApplyResources(Me.ContinueToolStripMenuItem, "ContinueToolStripMenuItem")
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Name = "Label9"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblStateLabel1
        '
        resources.ApplyResources(Me.lblStateLabel1, "lblStateLabel1")
        Me.lblStateLabel1.Name = "lblStateLabel1"
        '
        'lblStateCode1
        '
        resources.ApplyResources(Me.lblStateCode1, "lblStateCode1")
        Me.lblStateCode1.Name = "lblStateCode1"
        '
        'lblStateNote
        '
        resources.ApplyResources(Me.lblStateNote, "lblStateNote")
        Me.lblStateNote.Name = "lblStateNote"
        '
        'txtBuyerTaxRegnNo
        '
        Me.txtBuyerTaxRegnNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBuyerTaxRegnNo, "txtBuyerTaxRegnNo")
        Me.txtBuyerTaxRegnNo.Name = "txtBuyerTaxRegnNo"
        '
        'lblTax
        '
        resources.ApplyResources(Me.lblTax, "lblTax")
        Me.lblTax.Name = "lblTax"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlBuyerList)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlAddress)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'pnlBuyerList
        '
        Me.pnlBuyerList.Controls.Add(Me.cmbBuyerList)
        Me.pnlBuyerList.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.pnlBuyerList, "pnlBuyerList")
        Me.pnlBuyerList.Name = "pnlBuyerList"
        '
        'cmbBuyerList
        '
        Me.cmbBuyerList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbBuyerList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbBuyerList.DropDownWidth = 400
        Me.cmbBuyerList.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBuyerList, "cmbBuyerList")
        Me.cmbBuyerList.Name = "cmbBuyerList"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlPhno)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlName)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlCountry)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlGstin)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlCustomerType)
        resources.ApplyResources(Me.FlowLayoutPanel3, "FlowLayoutPanel3")
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        '
        'pnlPhno
        '
        Me.pnlPhno.Controls.Add(Me.lblBuyerPhnoLabel)
        Me.pnlPhno.Controls.Add(Me.txtBuyerPhno)
        resources.ApplyResources(Me.pnlPhno, "pnlPhno")
        Me.pnlPhno.Name = "pnlPhno"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtBuyerName)
        Me.pnlName.Controls.Add(Me.lblBuyerNameLabel)
        resources.ApplyResources(Me.pnlName, "pnlName")
        Me.pnlName.Name = "pnlName"
        '
        'txtBuyerName
        '
        Me.txtBuyerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBuyerName, "txtBuyerName")
        Me.txtBuyerName.Name = "txtBuyerName"
        '
        'pnlCountry
        '
        Me.pnlCountry.Controls.Add(Me.cmbCountryList)
        Me.pnlCountry.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.pnlCountry, "pnlCountry")
        Me.pnlCountry.Name = "pnlCountry"
        '
        'cmbCountryList
        '
        Me.cmbCountryList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCountryList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountryList.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCountryList, "cmbCountryList")
        Me.cmbCountryList.Name = "cmbCountryList"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'pnlGstin
        '
        Me.pnlGstin.Controls.Add(Me.pbInvalid)
        Me.pnlGstin.Controls.Add(Me.pbCorrect)
        Me.pnlGstin.Controls.Add(Me.lblValidateGST)
        Me.pnlGstin.Controls.Add(Me.txtBuyerTaxRegnNo)
        Me.pnlGstin.Controls.Add(Me.lblTax)
        resources.ApplyResources(Me.pnlGstin, "pnlGstin")
        Me.pnlGstin.Name = "pnlGstin"
        '
        'pbInvalid
        '
        resources.ApplyResources(Me.pbInvalid, "pbInvalid")
        Me.pbInvalid.Name = "pbInvalid"
        Me.pbInvalid.TabStop = False
        '
        'pbCorrect
        '
        resources.ApplyResources(Me.pbCorrect, "pbCorrect")
        Me.pbCorrect.Name = "pbCorrect"
        Me.pbCorrect.TabStop = False
        '
        'lblValidateGST
        '
        resources.ApplyResources(Me.lblValidateGST, "lblValidateGST")
        Me.lblValidateGST.Name = "lblValidateGST"
        Me.lblValidateGST.TabStop = True
        '
        'pnlCustomerType
        '
        Me.pnlCustomerType.Controls.Add(Me.cmbCustType)
        Me.pnlCustomerType.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.pnlCustomerType, "pnlCustomerType")
        Me.pnlCustomerType.Name = "pnlCustomerType"
        '
        'cmbCustType
        '
        resources.ApplyResources(Me.cmbCustType, "cmbCustType")
        Me.cmbCustType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCustType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCustType.FormattingEnabled = True
        Me.cmbCustType.Name = "cmbCustType"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'pnlAddress
        '
        Me.pnlAddress.Controls.Add(Me.lblBuyerAddressLabel)
        Me.pnlAddress.Controls.Add(Me.lblStateLabel1)
        Me.pnlAddress.Controls.Add(Me.txtBuyerAddress)
        Me.pnlAddress.Controls.Add(Me.lblStateCode1)
        Me.pnlAddress.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlAddress, "pnlAddress")
        Me.pnlAddress.Name = "pnlAddress"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlShippingList)
        Me.FlowLayoutPanel2.Controls.Add(Me.FlowLayoutPanel4)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlShippingAddress)
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'pnlShippingList
        '
        Me.pnlShippingList.Controls.Add(Me.cmbShippingList)
        Me.pnlShippingList.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.pnlShippingList, "pnlShippingList")
        Me.pnlShippingList.Name = "pnlShippingList"
        '
        'cmbShippingList
        '
        Me.cmbShippingList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbShippingList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbShippingList.FormattingEnabled = True
        resources.ApplyResources(Me.cmbShippingList, "cmbShippingList")
        Me.cmbShippingList.Name = "cmbShippingList"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlShippingPhno)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlShippingName)
        Me.FlowLayoutPanel4.Controls.Add(Me.pnlShippingCountry)
        resources.ApplyResources(Me.FlowLayoutPanel4, "FlowLayoutPanel4")
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'pnlShippingPhno
        '
        Me.pnlShippingPhno.Controls.Add(Me.Label3)
        Me.pnlShippingPhno.Controls.Add(Me.txtShippingPhno)
        resources.ApplyResources(Me.pnlShippingPhno, "pnlShippingPhno")
        Me.pnlShippingPhno.Name = "pnlShippingPhno"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtShippingPhno
        '
        Me.txtShippingPhno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtShippingPhno, "txtShippingPhno")
        Me.txtShippingPhno.Name = "txtShippingPhno"
        '
        'pnlShippingName
        '
        Me.pnlShippingName.Controls.Add(Me.txtShippingName)
        Me.pnlShippingName.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.pnlShippingName, "pnlShippingName")
        Me.pnlShippingName.Name = "pnlShippingName"
        '
        'txtShippingName
        '
        Me.txtShippingName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtShippingName, "txtShippingName")
        Me.txtShippingName.Name = "txtShippingName"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlShippingCountry
        '
        Me.pnlShippingCountry.Controls.Add(Me.cmbShippingCountryList)
        Me.pnlShippingCountry.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.pnlShippingCountry, "pnlShippingCountry")
        Me.pnlShippingCountry.Name = "pnlShippingCountry"
        '
        'cmbShippingCountryList
        '
        Me.cmbShippingCountryList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbShippingCountryList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbShippingCountryList.FormattingEnabled = True
        resources.ApplyResources(Me.cmbShippingCountryList, "cmbShippingCountryList")
        Me.cmbShippingCountryList.Name = "cmbShippingCountryList"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'pnlShippingAddress
        '
        Me.pnlShippingAddress.Controls.Add(Me.Label10)
        Me.pnlShippingAddress.Controls.Add(Me.Label7)
        Me.pnlShippingAddress.Controls.Add(Me.txtShippingAddress)
        resources.ApplyResources(Me.pnlShippingAddress, "pnlShippingAddress")
        Me.pnlShippingAddress.Name = "pnlShippingAddress"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtShippingAddress
        '
        Me.txtShippingAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtShippingAddress, "txtShippingAddress")
        Me.txtShippingAddress.Name = "txtShippingAddress"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chkSameDetails
        '
        Me.chkSameDetails.Checked = True
        Me.chkSameDetails.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSameDetails, "chkSameDetails")
        Me.chkSameDetails.Name = "chkSameDetails"
        Me.chkSameDetails.UseVisualStyleBackColor = True
        '
        'chkCreateOnlinePaymentLink
        '
        Me.chkCreateOnlinePaymentLink.Checked = True
        Me.chkCreateOnlinePaymentLink.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCreateOnlinePaymentLink, "chkCreateOnlinePaymentLink")
        Me.chkCreateOnlinePaymentLink.Name = "chkCreateOnlinePaymentLink"
        Me.chkCreateOnlinePaymentLink.UseVisualStyleBackColor = True
        '
        'btnAcceptOnlinePayment
        '
        resources.ApplyResources(Me.btnAcceptOnlinePayment, "btnAcceptOnlinePayment")
        Me.btnAcceptOnlinePayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAcceptOnlinePayment.FlatAppearance.BorderSize = 0
        Me.btnAcceptOnlinePayment.ForeColor = System.Drawing.Color.White
        Me.btnAcceptOnlinePayment.Name = "btnAcceptOnlinePayment"
        Me.btnAcceptOnlinePayment.UseVisualStyleBackColor = False
        '
        'frmBuyerDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAcceptOnlinePayment)
        Me.Controls.Add(Me.chkCreateOnlinePaymentLink)
        Me.Controls.Add(Me.chkSameDetails)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.lblStateNote)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblBuyerDetailsHeading)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmBuyerDetails"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnlBuyerList.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.pnlPhno.ResumeLayout(False)
        Me.pnlPhno.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlCountry.ResumeLayout(False)
        Me.pnlGstin.ResumeLayout(False)
        Me.pnlGstin.PerformLayout()
        CType(Me.pbInvalid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCorrect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCustomerType.ResumeLayout(False)
        Me.pnlAddress.ResumeLayout(False)
        Me.pnlAddress.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.pnlShippingList.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.pnlShippingPhno.ResumeLayout(False)
        Me.pnlShippingPhno.PerformLayout()
        Me.pnlShippingName.ResumeLayout(False)
        Me.pnlShippingName.PerformLayout()
        Me.pnlShippingCountry.ResumeLayout(False)
        Me.pnlShippingAddress.ResumeLayout(False)
        Me.pnlShippingAddress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBuyerDetailsHeading As System.Windows.Forms.Label
    Friend WithEvents lblBuyerNameLabel As System.Windows.Forms.Label
    Friend WithEvents lblBuyerPhnoLabel As System.Windows.Forms.Label
    Friend WithEvents lblBuyerAddressLabel As System.Windows.Forms.Label
    Friend WithEvents txtBuyerPhno As System.Windows.Forms.TextBox
    Friend WithEvents txtBuyerAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStateLabel1 As System.Windows.Forms.Label
    Friend WithEvents lblStateCode1 As System.Windows.Forms.Label
    Friend WithEvents lblStateNote As System.Windows.Forms.Label
    Friend WithEvents txtBuyerTaxRegnNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlPhno As System.Windows.Forms.Panel
    Friend WithEvents pnlCountry As System.Windows.Forms.Panel
    Friend WithEvents cmbCountryList As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlGstin As System.Windows.Forms.Panel
    Friend WithEvents pnlAddress As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlShippingPhno As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtShippingPhno As System.Windows.Forms.TextBox
    Friend WithEvents pnlShippingCountry As System.Windows.Forms.Panel
    Friend WithEvents cmbShippingCountryList As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlShippingAddress As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtShippingAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents pnlShippingName As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSameDetails As System.Windows.Forms.CheckBox
    Friend WithEvents txtShippingName As System.Windows.Forms.TextBox
    Friend WithEvents txtBuyerName As System.Windows.Forms.TextBox
    Friend WithEvents pnlBuyerList As System.Windows.Forms.Panel
    Friend WithEvents cmbBuyerList As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlShippingList As System.Windows.Forms.Panel
    Friend WithEvents cmbShippingList As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkCreateOnlinePaymentLink As System.Windows.Forms.CheckBox
    Friend WithEvents lblValidateGST As System.Windows.Forms.LinkLabel
    Friend WithEvents pbInvalid As System.Windows.Forms.PictureBox
    Friend WithEvents pbCorrect As System.Windows.Forms.PictureBox
    Friend WithEvents btnAcceptOnlinePayment As System.Windows.Forms.Button
    Friend WithEvents cmbCustType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCustomerType As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
