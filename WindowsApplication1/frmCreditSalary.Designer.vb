<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditSalary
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
        Me.lblCaptionEmployeeName = New System.Windows.Forms.Label()
        Me.lblEmployeeName = New System.Windows.Forms.Label()
        Me.lblVoucherNo = New System.Windows.Forms.Label()
        Me.txtVoucherNo = New System.Windows.Forms.TextBox()
        Me.lblVoucherDate = New System.Windows.Forms.Label()
        Me.calVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblCashBank = New System.Windows.Forms.Label()
        Me.cmbCashBank = New System.Windows.Forms.ComboBox()
        Me.dgSalary = New System.Windows.Forms.DataGridView()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.cmdSaveSalary = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCaptionEmployeeName
        '
        Me.lblCaptionEmployeeName.Text = "Employee"
        Me.lblCaptionEmployeeName.Location = New System.Drawing.Point(12, 15)
        Me.lblCaptionEmployeeName.Name = "lblCaptionEmployeeName"
        Me.lblCaptionEmployeeName.Size = New System.Drawing.Size(140, 20)
        Me.lblCaptionEmployeeName.TabIndex = 1
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.ForeColor = System.Drawing.Color.Maroon
        Me.lblEmployeeName.Location = New System.Drawing.Point(160, 12)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(340, 20)
        Me.lblEmployeeName.TabIndex = 2
        '
        'lblVoucherNo
        '
        Me.lblVoucherNo.Text = "Voucher No"
        Me.lblVoucherNo.Location = New System.Drawing.Point(12, 43)
        Me.lblVoucherNo.Name = "lblVoucherNo"
        Me.lblVoucherNo.Size = New System.Drawing.Size(140, 20)
        Me.lblVoucherNo.TabIndex = 3
        '
        'txtVoucherNo
        '
        Me.txtVoucherNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoucherNo.Location = New System.Drawing.Point(160, 40)
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.txtVoucherNo.Size = New System.Drawing.Size(340, 20)
        Me.txtVoucherNo.TabIndex = 4
        '
        'lblVoucherDate
        '
        Me.lblVoucherDate.Text = "Date"
        Me.lblVoucherDate.Location = New System.Drawing.Point(12, 71)
        Me.lblVoucherDate.Name = "lblVoucherDate"
        Me.lblVoucherDate.Size = New System.Drawing.Size(140, 20)
        Me.lblVoucherDate.TabIndex = 5
        '
        'calVoucherDate
        '
        Me.calVoucherDate.CustomFormat = "dd-MM-yyyy"
        Me.calVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.calVoucherDate.Location = New System.Drawing.Point(160, 68)
        Me.calVoucherDate.Name = "calVoucherDate"
        Me.calVoucherDate.Size = New System.Drawing.Size(340, 21)
        Me.calVoucherDate.TabIndex = 6
        '
        'lblCashBank
        '
        Me.lblCashBank.Text = "Paid From"
        Me.lblCashBank.Location = New System.Drawing.Point(12, 100)
        Me.lblCashBank.Name = "lblCashBank"
        Me.lblCashBank.Size = New System.Drawing.Size(140, 20)
        Me.lblCashBank.TabIndex = 7
        '
        'cmbCashBank
        '
        Me.cmbCashBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCashBank.Location = New System.Drawing.Point(160, 97)
        Me.cmbCashBank.Name = "cmbCashBank"
        Me.cmbCashBank.Size = New System.Drawing.Size(340, 21)
        Me.cmbCashBank.TabIndex = 8
        '
        'dgSalary
        '
        Me.dgSalary.AllowUserToResizeRows = False
        Me.dgSalary.BackgroundColor = System.Drawing.Color.White
        Me.dgSalary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSalary.Location = New System.Drawing.Point(12, 126)
        Me.dgSalary.Name = "dgSalary"
        Me.dgSalary.Size = New System.Drawing.Size(496, 200)
        Me.dgSalary.TabIndex = 9
        '
        'lblNarration
        '
        Me.lblNarration.Text = "Narration"
        Me.lblNarration.Location = New System.Drawing.Point(12, 337)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(140, 20)
        Me.lblNarration.TabIndex = 10
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Location = New System.Drawing.Point(160, 334)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(340, 20)
        Me.txtNarration.TabIndex = 11
        '
        'cmdSaveSalary
        '
        Me.cmdSaveSalary.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveSalary.ForeColor = System.Drawing.Color.White
        Me.cmdSaveSalary.Text = "Save"
        Me.cmdSaveSalary.UseVisualStyleBackColor = False
        Me.cmdSaveSalary.Location = New System.Drawing.Point(302, 366)
        Me.cmdSaveSalary.Name = "cmdSaveSalary"
        Me.cmdSaveSalary.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveSalary.TabIndex = 12
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(408, 366)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 13
        '
        'frmCreditSalary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(520, 408)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveSalary)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.dgSalary)
        Me.Controls.Add(Me.cmbCashBank)
        Me.Controls.Add(Me.lblCashBank)
        Me.Controls.Add(Me.calVoucherDate)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.txtVoucherNo)
        Me.Controls.Add(Me.lblVoucherNo)
        Me.Controls.Add(Me.lblEmployeeName)
        Me.Controls.Add(Me.lblCaptionEmployeeName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreditSalary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Credit Salary"
        CType(Me.dgSalary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCaptionEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblVoucherNo As System.Windows.Forms.Label
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents calVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCashBank As System.Windows.Forms.Label
    Friend WithEvents cmbCashBank As System.Windows.Forms.ComboBox
    Friend WithEvents dgSalary As System.Windows.Forms.DataGridView
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveSalary As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
