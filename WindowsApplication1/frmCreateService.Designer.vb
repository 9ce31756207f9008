<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateService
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
        Me.lblServiceName = New System.Windows.Forms.Label()
        Me.txtServiceName = New System.Windows.Forms.TextBox()
        Me.lblServiceDescription = New System.Windows.Forms.Label()
        Me.txtServiceDescription = New System.Windows.Forms.TextBox()
        Me.lblUnitsOfMeasure = New System.Windows.Forms.Label()
        Me.cmbUnitsOfMeasure = New System.Windows.Forms.ComboBox()
        Me.lblSKU = New System.Windows.Forms.Label()
        Me.txtSKU = New System.Windows.Forms.TextBox()
        Me.lblDefaultTaxAccount = New System.Windows.Forms.Label()
        Me.cmbDefaultTaxAccount = New System.Windows.Forms.ComboBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.cmdSaveService = New System.Windows.Forms.Button()
        Me.cmdDeleteService = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblServiceName
        '
        Me.lblServiceName.Text = "Service Name"
        Me.lblServiceName.Location = New System.Drawing.Point(12, 15)
        Me.lblServiceName.Name = "lblServiceName"
        Me.lblServiceName.Size = New System.Drawing.Size(140, 20)
        Me.lblServiceName.TabIndex = 1
        '
        'txtServiceName
        '
        Me.txtServiceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceName.Location = New System.Drawing.Point(160, 12)
        Me.txtServiceName.Name = "txtServiceName"
        Me.txtServiceName.Size = New System.Drawing.Size(260, 20)
        Me.txtServiceName.TabIndex = 2
        '
        'lblServiceDescription
        '
        Me.lblServiceDescription.Text = "Service Description"
        Me.lblServiceDescription.Location = New System.Drawing.Point(12, 43)
        Me.lblServiceDescription.Name = "lblServiceDescription"
        Me.lblServiceDescription.Size = New System.Drawing.Size(140, 20)
        Me.lblServiceDescription.TabIndex = 3
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceDescription.Multiline = True
        Me.txtServiceDescription.Location = New System.Drawing.Point(160, 40)
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.Size = New System.Drawing.Size(260, 44)
        Me.txtServiceDescription.TabIndex = 4
        '
        'lblUnitsOfMeasure
        '
        Me.lblUnitsOfMeasure.Text = "Unit Of Measure"
        Me.lblUnitsOfMeasure.Location = New System.Drawing.Point(12, 95)
        Me.lblUnitsOfMeasure.Name = "lblUnitsOfMeasure"
        Me.lblUnitsOfMeasure.Size = New System.Drawing.Size(140, 20)
        Me.lblUnitsOfMeasure.TabIndex = 5
        '
        'cmbUnitsOfMeasure
        '
        Me.cmbUnitsOfMeasure.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbUnitsOfMeasure.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUnitsOfMeasure.Location = New System.Drawing.Point(160, 92)
        Me.cmbUnitsOfMeasure.Name = "cmbUnitsOfMeasure"
        Me.cmbUnitsOfMeasure.Size = New System.Drawing.Size(260, 21)
        Me.cmbUnitsOfMeasure.TabIndex = 6
        '
        'lblSKU
        '
        Me.lblSKU.Text = "SKU"
        Me.lblSKU.Location = New System.Drawing.Point(12, 124)
        Me.lblSKU.Name = "lblSKU"
        Me.lblSKU.Size = New System.Drawing.Size(140, 20)
        Me.lblSKU.TabIndex = 7
        '
        'txtSKU
        '
        Me.txtSKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSKU.Location = New System.Drawing.Point(160, 121)
        Me.txtSKU.Name = "txtSKU"
        Me.txtSKU.Size = New System.Drawing.Size(260, 20)
        Me.txtSKU.TabIndex = 8
        '
        'lblDefaultTaxAccount
        '
        Me.lblDefaultTaxAccount.Text = "Default Tax Account"
        Me.lblDefaultTaxAccount.Location = New System.Drawing.Point(12, 152)
        Me.lblDefaultTaxAccount.Name = "lblDefaultTaxAccount"
        Me.lblDefaultTaxAccount.Size = New System.Drawing.Size(140, 20)
        Me.lblDefaultTaxAccount.TabIndex = 9
        '
        'cmbDefaultTaxAccount
        '
        Me.cmbDefaultTaxAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDefaultTaxAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDefaultTaxAccount.Location = New System.Drawing.Point(160, 149)
        Me.cmbDefaultTaxAccount.Name = "cmbDefaultTaxAccount"
        Me.cmbDefaultTaxAccount.Size = New System.Drawing.Size(260, 21)
        Me.cmbDefaultTaxAccount.TabIndex = 10
        '
        'lblRemarks
        '
        Me.lblRemarks.Text = "Remarks"
        Me.lblRemarks.Location = New System.Drawing.Point(12, 181)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(140, 20)
        Me.lblRemarks.TabIndex = 11
        '
        'txtRemarks
        '
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Location = New System.Drawing.Point(160, 178)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(260, 20)
        Me.txtRemarks.TabIndex = 12
        '
        'cmdSaveService
        '
        Me.cmdSaveService.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveService.ForeColor = System.Drawing.Color.White
        Me.cmdSaveService.Text = "Save"
        Me.cmdSaveService.UseVisualStyleBackColor = False
        Me.cmdSaveService.Location = New System.Drawing.Point(116, 210)
        Me.cmdSaveService.Name = "cmdSaveService"
        Me.cmdSaveService.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveService.TabIndex = 13
        '
        'cmdDeleteService
        '
        Me.cmdDeleteService.BackColor = System.Drawing.Color.Maroon
        Me.cmdDeleteService.ForeColor = System.Drawing.Color.White
        Me.cmdDeleteService.Text = "Delete"
        Me.cmdDeleteService.UseVisualStyleBackColor = False
        Me.cmdDeleteService.Location = New System.Drawing.Point(222, 210)
        Me.cmdDeleteService.Name = "cmdDeleteService"
        Me.cmdDeleteService.Size = New System.Drawing.Size(100, 30)
        Me.cmdDeleteService.TabIndex = 14
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(328, 210)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 15
        '
        'frmCreateService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 252)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDeleteService)
        Me.Controls.Add(Me.cmdSaveService)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.cmbDefaultTaxAccount)
        Me.Controls.Add(Me.lblDefaultTaxAccount)
        Me.Controls.Add(Me.txtSKU)
        Me.Controls.Add(Me.lblSKU)
        Me.Controls.Add(Me.cmbUnitsOfMeasure)
        Me.Controls.Add(Me.lblUnitsOfMeasure)
        Me.Controls.Add(Me.txtServiceDescription)
        Me.Controls.Add(Me.lblServiceDescription)
        Me.Controls.Add(Me.txtServiceName)
        Me.Controls.Add(Me.lblServiceName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateService"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Service"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblServiceName As System.Windows.Forms.Label
    Friend WithEvents txtServiceName As System.Windows.Forms.TextBox
    Friend WithEvents lblServiceDescription As System.Windows.Forms.Label
    Friend WithEvents txtServiceDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblUnitsOfMeasure As System.Windows.Forms.Label
    Friend WithEvents cmbUnitsOfMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents lblSKU As System.Windows.Forms.Label
    Friend WithEvents txtSKU As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultTaxAccount As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultTaxAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveService As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteService As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
