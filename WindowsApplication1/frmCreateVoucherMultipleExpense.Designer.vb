<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateVoucherMultipleExpense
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
        Me.lblVoucherNo = New System.Windows.Forms.Label()
        Me.txtVoucherNo = New System.Windows.Forms.TextBox()
        Me.lblVoucherDate = New System.Windows.Forms.Label()
        Me.calVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblCashBank = New System.Windows.Forms.Label()
        Me.cmbCashBank = New System.Windows.Forms.ComboBox()
        Me.dgAccounts = New System.Windows.Forms.DataGridView()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.cmdSaveVoucher = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVoucherNo
        '
        Me.lblVoucherNo.Text = "Voucher No"
        Me.lblVoucherNo.Location = New System.Drawing.Point(12, 15)
        Me.lblVoucherNo.Name = "lblVoucherNo"
        Me.lblVoucherNo.Size = New System.Drawing.Size(140, 20)
        Me.lblVoucherNo.TabIndex = 1
        '
        'txtVoucherNo
        '
        Me.txtVoucherNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoucherNo.Location = New System.Drawing.Point(160, 12)
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.txtVoucherNo.Size = New System.Drawing.Size(440, 20)
        Me.txtVoucherNo.TabIndex = 2
        '
        'lblVoucherDate
        '
        Me.lblVoucherDate.Text = "Date"
        Me.lblVoucherDate.Location = New System.Drawing.Point(12, 43)
        Me.lblVoucherDate.Name = "lblVoucherDate"
        Me.lblVoucherDate.Size = New System.Drawing.Size(140, 20)
        Me.lblVoucherDate.TabIndex = 3
        '
        'calVoucherDate
        '
        Me.calVoucherDate.CustomFormat = "dd-MM-yyyy"
        Me.calVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.calVoucherDate.Location = New System.Drawing.Point(160, 40)
        Me.calVoucherDate.Name = "calVoucherDate"
        Me.calVoucherDate.Size = New System.Drawing.Size(440, 21)
        Me.calVoucherDate.TabIndex = 4
        '
        'lblCashBank
        '
        Me.lblCashBank.Text = "Cash / Bank Account"
        Me.lblCashBank.Location = New System.Drawing.Point(12, 72)
        Me.lblCashBank.Name = "lblCashBank"
        Me.lblCashBank.Size = New System.Drawing.Size(140, 20)
        Me.lblCashBank.TabIndex = 5
        '
        'cmbCashBank
        '
        Me.cmbCashBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCashBank.Location = New System.Drawing.Point(160, 69)
        Me.cmbCashBank.Name = "cmbCashBank"
        Me.cmbCashBank.Size = New System.Drawing.Size(440, 21)
        Me.cmbCashBank.TabIndex = 6
        '
        'dgAccounts
        '
        Me.dgAccounts.AllowUserToResizeRows = False
        Me.dgAccounts.BackgroundColor = System.Drawing.Color.White
        Me.dgAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAccounts.Location = New System.Drawing.Point(12, 98)
        Me.dgAccounts.Name = "dgAccounts"
        Me.dgAccounts.Size = New System.Drawing.Size(596, 220)
        Me.dgAccounts.TabIndex = 7
        '
        'lblNarration
        '
        Me.lblNarration.Text = "Narration"
        Me.lblNarration.Location = New System.Drawing.Point(12, 329)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(140, 20)
        Me.lblNarration.TabIndex = 8
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Location = New System.Drawing.Point(160, 326)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(440, 20)
        Me.txtNarration.TabIndex = 9
        '
        'cmdSaveVoucher
        '
        Me.cmdSaveVoucher.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveVoucher.ForeColor = System.Drawing.Color.White
        Me.cmdSaveVoucher.Text = "Save"
        Me.cmdSaveVoucher.UseVisualStyleBackColor = False
        Me.cmdSaveVoucher.Location = New System.Drawing.Point(402, 358)
        Me.cmdSaveVoucher.Name = "cmdSaveVoucher"
        Me.cmdSaveVoucher.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveVoucher.TabIndex = 10
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(508, 358)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 11
        '
        'frmCreateVoucherMultipleExpense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(620, 400)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveVoucher)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.dgAccounts)
        Me.Controls.Add(Me.cmbCashBank)
        Me.Controls.Add(Me.lblCashBank)
        Me.Controls.Add(Me.calVoucherDate)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.txtVoucherNo)
        Me.Controls.Add(Me.lblVoucherNo)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateVoucherMultipleExpense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create Voucher"
        CType(Me.dgAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVoucherNo As System.Windows.Forms.Label
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents calVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCashBank As System.Windows.Forms.Label
    Friend WithEvents cmbCashBank As System.Windows.Forms.ComboBox
    Friend WithEvents dgAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveVoucher As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
