<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateAccount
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
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.lblAccountGroup = New System.Windows.Forms.Label()
        Me.cmbAccountGroup = New System.Windows.Forms.ComboBox()
        Me.lblOpeningBalance = New System.Windows.Forms.Label()
        Me.txtOpeningBalance = New System.Windows.Forms.TextBox()
        Me.lblDrCr = New System.Windows.Forms.Label()
        Me.cmbDrCr = New System.Windows.Forms.ComboBox()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblTaxRegn = New System.Windows.Forms.Label()
        Me.txtTaxRegn = New System.Windows.Forms.TextBox()
        Me.lblCreditPeriod = New System.Windows.Forms.Label()
        Me.txtCreditPeriod = New System.Windows.Forms.TextBox()
        Me.cmdSaveAccount = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAccountName
        '
        Me.lblAccountName.Text = "Account Name"
        Me.lblAccountName.Location = New System.Drawing.Point(12, 15)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(140, 20)
        Me.lblAccountName.TabIndex = 1
        '
        'txtAccountName
        '
        Me.txtAccountName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountName.Location = New System.Drawing.Point(160, 12)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(260, 20)
        Me.txtAccountName.TabIndex = 2
        '
        'lblAccountGroup
        '
        Me.lblAccountGroup.Text = "Account Group"
        Me.lblAccountGroup.Location = New System.Drawing.Point(12, 43)
        Me.lblAccountGroup.Name = "lblAccountGroup"
        Me.lblAccountGroup.Size = New System.Drawing.Size(140, 20)
        Me.lblAccountGroup.TabIndex = 3
        '
        'cmbAccountGroup
        '
        Me.cmbAccountGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccountGroup.Location = New System.Drawing.Point(160, 40)
        Me.cmbAccountGroup.Name = "cmbAccountGroup"
        Me.cmbAccountGroup.Size = New System.Drawing.Size(260, 21)
        Me.cmbAccountGroup.TabIndex = 4
        '
        'lblOpeningBalance
        '
        Me.lblOpeningBalance.Text = "Opening Balance"
        Me.lblOpeningBalance.Location = New System.Drawing.Point(12, 72)
        Me.lblOpeningBalance.Name = "lblOpeningBalance"
        Me.lblOpeningBalance.Size = New System.Drawing.Size(140, 20)
        Me.lblOpeningBalance.TabIndex = 5
        '
        'txtOpeningBalance
        '
        Me.txtOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpeningBalance.Location = New System.Drawing.Point(160, 69)
        Me.txtOpeningBalance.Name = "txtOpeningBalance"
        Me.txtOpeningBalance.Size = New System.Drawing.Size(260, 20)
        Me.txtOpeningBalance.TabIndex = 6
        '
        'lblDrCr
        '
        Me.lblDrCr.Text = "Dr / Cr"
        Me.lblDrCr.Location = New System.Drawing.Point(12, 100)
        Me.lblDrCr.Name = "lblDrCr"
        Me.lblDrCr.Size = New System.Drawing.Size(140, 20)
        Me.lblDrCr.TabIndex = 7
        '
        'cmbDrCr
        '
        Me.cmbDrCr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDrCr.Location = New System.Drawing.Point(160, 97)
        Me.cmbDrCr.Name = "cmbDrCr"
        Me.cmbDrCr.Size = New System.Drawing.Size(260, 21)
        Me.cmbDrCr.TabIndex = 8
        '
        'lblAddress1
        '
        Me.lblAddress1.Text = "Address"
        Me.lblAddress1.Location = New System.Drawing.Point(12, 129)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(140, 20)
        Me.lblAddress1.TabIndex = 9
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Location = New System.Drawing.Point(160, 126)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress1.TabIndex = 10
        '
        'lblAddress2
        '
        Me.lblAddress2.Text = "Address 2"
        Me.lblAddress2.Location = New System.Drawing.Point(12, 157)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(140, 20)
        Me.lblAddress2.TabIndex = 11
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Location = New System.Drawing.Point(160, 154)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress2.TabIndex = 12
        '
        'lblPhone
        '
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.Location = New System.Drawing.Point(12, 185)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(140, 20)
        Me.lblPhone.TabIndex = 13
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Location = New System.Drawing.Point(160, 182)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(260, 20)
        Me.txtPhone.TabIndex = 14
        '
        'lblEmail
        '
        Me.lblEmail.Text = "Email"
        Me.lblEmail.Location = New System.Drawing.Point(12, 213)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(140, 20)
        Me.lblEmail.TabIndex = 15
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(160, 210)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(260, 20)
        Me.txtEmail.TabIndex = 16
        '
        'lblTaxRegn
        '
        Me.lblTaxRegn.Text = "Tax Registration No"
        Me.lblTaxRegn.Location = New System.Drawing.Point(12, 241)
        Me.lblTaxRegn.Name = "lblTaxRegn"
        Me.lblTaxRegn.Size = New System.Drawing.Size(140, 20)
        Me.lblTaxRegn.TabIndex = 17
        '
        'txtTaxRegn
        '
        Me.txtTaxRegn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxRegn.Location = New System.Drawing.Point(160, 238)
        Me.txtTaxRegn.Name = "txtTaxRegn"
        Me.txtTaxRegn.Size = New System.Drawing.Size(260, 20)
        Me.txtTaxRegn.TabIndex = 18
        '
        'lblCreditPeriod
        '
        Me.lblCreditPeriod.Text = "Credit Period (Days)"
        Me.lblCreditPeriod.Location = New System.Drawing.Point(12, 269)
        Me.lblCreditPeriod.Name = "lblCreditPeriod"
        Me.lblCreditPeriod.Size = New System.Drawing.Size(140, 20)
        Me.lblCreditPeriod.TabIndex = 19
        '
        'txtCreditPeriod
        '
        Me.txtCreditPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCreditPeriod.Location = New System.Drawing.Point(160, 266)
        Me.txtCreditPeriod.Name = "txtCreditPeriod"
        Me.txtCreditPeriod.Size = New System.Drawing.Size(260, 20)
        Me.txtCreditPeriod.TabIndex = 20
        '
        'cmdSaveAccount
        '
        Me.cmdSaveAccount.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveAccount.ForeColor = System.Drawing.Color.White
        Me.cmdSaveAccount.Text = "Save"
        Me.cmdSaveAccount.UseVisualStyleBackColor = False
        Me.cmdSaveAccount.Location = New System.Drawing.Point(222, 298)
        Me.cmdSaveAccount.Name = "cmdSaveAccount"
        Me.cmdSaveAccount.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveAccount.TabIndex = 21
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(328, 298)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 22
        '
        'frmCreateAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 340)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveAccount)
        Me.Controls.Add(Me.txtCreditPeriod)
        Me.Controls.Add(Me.lblCreditPeriod)
        Me.Controls.Add(Me.txtTaxRegn)
        Me.Controls.Add(Me.lblTaxRegn)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.cmbDrCr)
        Me.Controls.Add(Me.lblDrCr)
        Me.Controls.Add(Me.txtOpeningBalance)
        Me.Controls.Add(Me.lblOpeningBalance)
        Me.Controls.Add(Me.cmbAccountGroup)
        Me.Controls.Add(Me.lblAccountGroup)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.lblAccountName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountGroup As System.Windows.Forms.Label
    Friend WithEvents cmbAccountGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpeningBalance As System.Windows.Forms.Label
    Friend WithEvents txtOpeningBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblDrCr As System.Windows.Forms.Label
    Friend WithEvents cmbDrCr As System.Windows.Forms.ComboBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxRegn As System.Windows.Forms.Label
    Friend WithEvents txtTaxRegn As System.Windows.Forms.TextBox
    Friend WithEvents lblCreditPeriod As System.Windows.Forms.Label
    Friend WithEvents txtCreditPeriod As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveAccount As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
