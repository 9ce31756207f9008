<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateTaxAccount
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
        Me.lblSchemeName = New System.Windows.Forms.Label()
        Me.txtSchemeName = New System.Windows.Forms.TextBox()
        Me.lblTaxCategory = New System.Windows.Forms.Label()
        Me.cmbTaxCategory = New System.Windows.Forms.ComboBox()
        Me.lblPercentage = New System.Windows.Forms.Label()
        Me.txtPercentage = New System.Windows.Forms.TextBox()
        Me.chkInputCredit = New System.Windows.Forms.CheckBox()
        Me.lblOpeningBalance = New System.Windows.Forms.Label()
        Me.txtOpeningBalance = New System.Windows.Forms.TextBox()
        Me.cmdSaveTaxAccount = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSchemeName
        '
        Me.lblSchemeName.Text = "Tax Account Name"
        Me.lblSchemeName.Location = New System.Drawing.Point(12, 15)
        Me.lblSchemeName.Name = "lblSchemeName"
        Me.lblSchemeName.Size = New System.Drawing.Size(140, 20)
        Me.lblSchemeName.TabIndex = 1
        '
        'txtSchemeName
        '
        Me.txtSchemeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSchemeName.Location = New System.Drawing.Point(160, 12)
        Me.txtSchemeName.Name = "txtSchemeName"
        Me.txtSchemeName.Size = New System.Drawing.Size(260, 20)
        Me.txtSchemeName.TabIndex = 2
        '
        'lblTaxCategory
        '
        Me.lblTaxCategory.Text = "Tax Category"
        Me.lblTaxCategory.Location = New System.Drawing.Point(12, 43)
        Me.lblTaxCategory.Name = "lblTaxCategory"
        Me.lblTaxCategory.Size = New System.Drawing.Size(140, 20)
        Me.lblTaxCategory.TabIndex = 3
        '
        'cmbTaxCategory
        '
        Me.cmbTaxCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxCategory.Location = New System.Drawing.Point(160, 40)
        Me.cmbTaxCategory.Name = "cmbTaxCategory"
        Me.cmbTaxCategory.Size = New System.Drawing.Size(260, 21)
        Me.cmbTaxCategory.TabIndex = 4
        '
        'lblPercentage
        '
        Me.lblPercentage.Text = "Percentage"
        Me.lblPercentage.Location = New System.Drawing.Point(12, 72)
        Me.lblPercentage.Name = "lblPercentage"
        Me.lblPercentage.Size = New System.Drawing.Size(140, 20)
        Me.lblPercentage.TabIndex = 5
        '
        'txtPercentage
        '
        Me.txtPercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPercentage.Location = New System.Drawing.Point(160, 69)
        Me.txtPercentage.Name = "txtPercentage"
        Me.txtPercentage.Size = New System.Drawing.Size(260, 20)
        Me.txtPercentage.TabIndex = 6
        '
        'chkInputCredit
        '
        Me.chkInputCredit.AutoSize = True
        Me.chkInputCredit.Text = "Input Credit"
        Me.chkInputCredit.Location = New System.Drawing.Point(160, 97)
        Me.chkInputCredit.Name = "chkInputCredit"
        Me.chkInputCredit.Size = New System.Drawing.Size(260, 20)
        Me.chkInputCredit.TabIndex = 7
        '
        'lblOpeningBalance
        '
        Me.lblOpeningBalance.Text = "Opening Balance"
        Me.lblOpeningBalance.Location = New System.Drawing.Point(12, 128)
        Me.lblOpeningBalance.Name = "lblOpeningBalance"
        Me.lblOpeningBalance.Size = New System.Drawing.Size(140, 20)
        Me.lblOpeningBalance.TabIndex = 8
        '
        'txtOpeningBalance
        '
        Me.txtOpeningBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpeningBalance.Location = New System.Drawing.Point(160, 125)
        Me.txtOpeningBalance.Name = "txtOpeningBalance"
        Me.txtOpeningBalance.Size = New System.Drawing.Size(260, 20)
        Me.txtOpeningBalance.TabIndex = 9
        '
        'cmdSaveTaxAccount
        '
        Me.cmdSaveTaxAccount.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveTaxAccount.ForeColor = System.Drawing.Color.White
        Me.cmdSaveTaxAccount.Text = "Save"
        Me.cmdSaveTaxAccount.UseVisualStyleBackColor = False
        Me.cmdSaveTaxAccount.Location = New System.Drawing.Point(222, 157)
        Me.cmdSaveTaxAccount.Name = "cmdSaveTaxAccount"
        Me.cmdSaveTaxAccount.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveTaxAccount.TabIndex = 10
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(328, 157)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 11
        '
        'frmCreateTaxAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 199)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveTaxAccount)
        Me.Controls.Add(Me.txtOpeningBalance)
        Me.Controls.Add(Me.lblOpeningBalance)
        Me.Controls.Add(Me.chkInputCredit)
        Me.Controls.Add(Me.txtPercentage)
        Me.Controls.Add(Me.lblPercentage)
        Me.Controls.Add(Me.cmbTaxCategory)
        Me.Controls.Add(Me.lblTaxCategory)
        Me.Controls.Add(Me.txtSchemeName)
        Me.Controls.Add(Me.lblSchemeName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateTaxAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Tax Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSchemeName As System.Windows.Forms.Label
    Friend WithEvents txtSchemeName As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxCategory As System.Windows.Forms.Label
    Friend WithEvents cmbTaxCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblPercentage As System.Windows.Forms.Label
    Friend WithEvents txtPercentage As System.Windows.Forms.TextBox
    Friend WithEvents chkInputCredit As System.Windows.Forms.CheckBox
    Friend WithEvents lblOpeningBalance As System.Windows.Forms.Label
    Friend WithEvents txtOpeningBalance As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveTaxAccount As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
