<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateUnitsOfMeasure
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
        Me.lblUnitsName = New System.Windows.Forms.Label()
        Me.txtUnitsName = New System.Windows.Forms.TextBox()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.txtSymbol = New System.Windows.Forms.TextBox()
        Me.lblUQC = New System.Windows.Forms.Label()
        Me.cmbUQC = New System.Windows.Forms.ComboBox()
        Me.chkCompoundUnit = New System.Windows.Forms.CheckBox()
        Me.lblSecondUnit = New System.Windows.Forms.Label()
        Me.cmbSecondUnit = New System.Windows.Forms.ComboBox()
        Me.lblConversion = New System.Windows.Forms.Label()
        Me.txtConversion = New System.Windows.Forms.TextBox()
        Me.cmdSaveUnitsOfMeasure = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUnitsName
        '
        Me.lblUnitsName.Text = "Units Name"
        Me.lblUnitsName.Location = New System.Drawing.Point(12, 15)
        Me.lblUnitsName.Name = "lblUnitsName"
        Me.lblUnitsName.Size = New System.Drawing.Size(140, 20)
        Me.lblUnitsName.TabIndex = 1
        '
        'txtUnitsName
        '
        Me.txtUnitsName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnitsName.Location = New System.Drawing.Point(160, 12)
        Me.txtUnitsName.Name = "txtUnitsName"
        Me.txtUnitsName.Size = New System.Drawing.Size(260, 20)
        Me.txtUnitsName.TabIndex = 2
        '
        'lblSymbol
        '
        Me.lblSymbol.Text = "Symbol"
        Me.lblSymbol.Location = New System.Drawing.Point(12, 43)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(140, 20)
        Me.lblSymbol.TabIndex = 3
        '
        'txtSymbol
        '
        Me.txtSymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSymbol.Location = New System.Drawing.Point(160, 40)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(260, 20)
        Me.txtSymbol.TabIndex = 4
        '
        'lblUQC
        '
        Me.lblUQC.Text = "UQC"
        Me.lblUQC.Location = New System.Drawing.Point(12, 71)
        Me.lblUQC.Name = "lblUQC"
        Me.lblUQC.Size = New System.Drawing.Size(140, 20)
        Me.lblUQC.TabIndex = 5
        '
        'cmbUQC
        '
        Me.cmbUQC.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbUQC.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUQC.Location = New System.Drawing.Point(160, 68)
        Me.cmbUQC.Name = "cmbUQC"
        Me.cmbUQC.Size = New System.Drawing.Size(260, 21)
        Me.cmbUQC.TabIndex = 6
        '
        'chkCompoundUnit
        '
        Me.chkCompoundUnit.AutoSize = True
        Me.chkCompoundUnit.Text = "Compound Unit"
        Me.chkCompoundUnit.Location = New System.Drawing.Point(160, 97)
        Me.chkCompoundUnit.Name = "chkCompoundUnit"
        Me.chkCompoundUnit.Size = New System.Drawing.Size(260, 20)
        Me.chkCompoundUnit.TabIndex = 7
        '
        'lblSecondUnit
        '
        Me.lblSecondUnit.Text = "Second Unit"
        Me.lblSecondUnit.Location = New System.Drawing.Point(12, 128)
        Me.lblSecondUnit.Name = "lblSecondUnit"
        Me.lblSecondUnit.Size = New System.Drawing.Size(140, 20)
        Me.lblSecondUnit.TabIndex = 8
        '
        'cmbSecondUnit
        '
        Me.cmbSecondUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondUnit.Location = New System.Drawing.Point(160, 125)
        Me.cmbSecondUnit.Name = "cmbSecondUnit"
        Me.cmbSecondUnit.Size = New System.Drawing.Size(260, 21)
        Me.cmbSecondUnit.TabIndex = 9
        '
        'lblConversion
        '
        Me.lblConversion.Text = "Conversion"
        Me.lblConversion.Location = New System.Drawing.Point(12, 157)
        Me.lblConversion.Name = "lblConversion"
        Me.lblConversion.Size = New System.Drawing.Size(140, 20)
        Me.lblConversion.TabIndex = 10
        '
        'txtConversion
        '
        Me.txtConversion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConversion.Location = New System.Drawing.Point(160, 154)
        Me.txtConversion.Name = "txtConversion"
        Me.txtConversion.Size = New System.Drawing.Size(260, 20)
        Me.txtConversion.TabIndex = 11
        '
        'cmdSaveUnitsOfMeasure
        '
        Me.cmdSaveUnitsOfMeasure.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveUnitsOfMeasure.ForeColor = System.Drawing.Color.White
        Me.cmdSaveUnitsOfMeasure.Text = "Save"
        Me.cmdSaveUnitsOfMeasure.UseVisualStyleBackColor = False
        Me.cmdSaveUnitsOfMeasure.Location = New System.Drawing.Point(222, 186)
        Me.cmdSaveUnitsOfMeasure.Name = "cmdSaveUnitsOfMeasure"
        Me.cmdSaveUnitsOfMeasure.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveUnitsOfMeasure.TabIndex = 12
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(328, 186)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 13
        '
        'frmCreateUnitsOfMeasure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 228)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveUnitsOfMeasure)
        Me.Controls.Add(Me.txtConversion)
        Me.Controls.Add(Me.lblConversion)
        Me.Controls.Add(Me.cmbSecondUnit)
        Me.Controls.Add(Me.lblSecondUnit)
        Me.Controls.Add(Me.chkCompoundUnit)
        Me.Controls.Add(Me.cmbUQC)
        Me.Controls.Add(Me.lblUQC)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.lblSymbol)
        Me.Controls.Add(Me.txtUnitsName)
        Me.Controls.Add(Me.lblUnitsName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateUnitsOfMeasure"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Units Of Measure"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUnitsName As System.Windows.Forms.Label
    Friend WithEvents txtUnitsName As System.Windows.Forms.TextBox
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblUQC As System.Windows.Forms.Label
    Friend WithEvents cmbUQC As System.Windows.Forms.ComboBox
    Friend WithEvents chkCompoundUnit As System.Windows.Forms.CheckBox
    Friend WithEvents lblSecondUnit As System.Windows.Forms.Label
    Friend WithEvents cmbSecondUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblConversion As System.Windows.Forms.Label
    Friend WithEvents txtConversion As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveUnitsOfMeasure As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
