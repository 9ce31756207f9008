<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockJournal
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
        Me.lblItemsOut = New System.Windows.Forms.Label()
        Me.dgItemsOut = New System.Windows.Forms.DataGridView()
        Me.lblItemsIn = New System.Windows.Forms.Label()
        Me.dgItemsIn = New System.Windows.Forms.DataGridView()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.cmdSaveStockJournal = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgItemsOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgItemsIn, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtVoucherNo.Size = New System.Drawing.Size(540, 20)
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
        Me.calVoucherDate.Size = New System.Drawing.Size(540, 21)
        Me.calVoucherDate.TabIndex = 4
        '
        'lblItemsOut
        '
        Me.lblItemsOut.AutoSize = True
        Me.lblItemsOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblItemsOut.Text = "Items Out"
        Me.lblItemsOut.Location = New System.Drawing.Point(12, 69)
        Me.lblItemsOut.Name = "lblItemsOut"
        Me.lblItemsOut.Size = New System.Drawing.Size(696, 18)
        Me.lblItemsOut.TabIndex = 5
        '
        'dgItemsOut
        '
        Me.dgItemsOut.AllowUserToResizeRows = False
        Me.dgItemsOut.BackgroundColor = System.Drawing.Color.White
        Me.dgItemsOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgItemsOut.Location = New System.Drawing.Point(12, 91)
        Me.dgItemsOut.Name = "dgItemsOut"
        Me.dgItemsOut.Size = New System.Drawing.Size(696, 170)
        Me.dgItemsOut.TabIndex = 6
        '
        'lblItemsIn
        '
        Me.lblItemsIn.AutoSize = True
        Me.lblItemsIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblItemsIn.Text = "Items In"
        Me.lblItemsIn.Location = New System.Drawing.Point(12, 269)
        Me.lblItemsIn.Name = "lblItemsIn"
        Me.lblItemsIn.Size = New System.Drawing.Size(696, 18)
        Me.lblItemsIn.TabIndex = 7
        '
        'dgItemsIn
        '
        Me.dgItemsIn.AllowUserToResizeRows = False
        Me.dgItemsIn.BackgroundColor = System.Drawing.Color.White
        Me.dgItemsIn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgItemsIn.Location = New System.Drawing.Point(12, 291)
        Me.dgItemsIn.Name = "dgItemsIn"
        Me.dgItemsIn.Size = New System.Drawing.Size(696, 170)
        Me.dgItemsIn.TabIndex = 8
        '
        'lblNarration
        '
        Me.lblNarration.Text = "Narration"
        Me.lblNarration.Location = New System.Drawing.Point(12, 472)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(140, 20)
        Me.lblNarration.TabIndex = 9
        '
        'txtNarration
        '
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Location = New System.Drawing.Point(160, 469)
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(540, 20)
        Me.txtNarration.TabIndex = 10
        '
        'cmdSaveStockJournal
        '
        Me.cmdSaveStockJournal.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveStockJournal.ForeColor = System.Drawing.Color.White
        Me.cmdSaveStockJournal.Text = "Save"
        Me.cmdSaveStockJournal.UseVisualStyleBackColor = False
        Me.cmdSaveStockJournal.Location = New System.Drawing.Point(502, 501)
        Me.cmdSaveStockJournal.Name = "cmdSaveStockJournal"
        Me.cmdSaveStockJournal.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveStockJournal.TabIndex = 11
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(608, 501)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 12
        '
        'frmStockJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(720, 543)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveStockJournal)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.dgItemsIn)
        Me.Controls.Add(Me.lblItemsIn)
        Me.Controls.Add(Me.dgItemsOut)
        Me.Controls.Add(Me.lblItemsOut)
        Me.Controls.Add(Me.calVoucherDate)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.txtVoucherNo)
        Me.Controls.Add(Me.lblVoucherNo)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStockJournal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stock Journal"
        CType(Me.dgItemsOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgItemsIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVoucherNo As System.Windows.Forms.Label
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents calVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblItemsOut As System.Windows.Forms.Label
    Friend WithEvents dgItemsOut As System.Windows.Forms.DataGridView
    Friend WithEvents lblItemsIn As System.Windows.Forms.Label
    Friend WithEvents dgItemsIn As System.Windows.Forms.DataGridView
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveStockJournal As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
