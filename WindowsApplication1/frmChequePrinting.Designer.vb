<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChequePrinting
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
        Me.lblChequeDate = New System.Windows.Forms.Label()
        Me.calChequeDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPartyName = New System.Windows.Forms.Label()
        Me.txtPartyName = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblChequeDate
        '
        Me.lblChequeDate.Text = "Cheque Date"
        Me.lblChequeDate.Location = New System.Drawing.Point(12, 15)
        Me.lblChequeDate.Name = "lblChequeDate"
        Me.lblChequeDate.Size = New System.Drawing.Size(140, 20)
        Me.lblChequeDate.TabIndex = 1
        '
        'calChequeDate
        '
        Me.calChequeDate.CustomFormat = "dd-MM-yyyy"
        Me.calChequeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.calChequeDate.Location = New System.Drawing.Point(160, 12)
        Me.calChequeDate.Name = "calChequeDate"
        Me.calChequeDate.Size = New System.Drawing.Size(260, 21)
        Me.calChequeDate.TabIndex = 2
        '
        'lblPartyName
        '
        Me.lblPartyName.Text = "Party Name"
        Me.lblPartyName.Location = New System.Drawing.Point(12, 44)
        Me.lblPartyName.Name = "lblPartyName"
        Me.lblPartyName.Size = New System.Drawing.Size(140, 20)
        Me.lblPartyName.TabIndex = 3
        '
        'txtPartyName
        '
        Me.txtPartyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPartyName.Location = New System.Drawing.Point(160, 41)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Size = New System.Drawing.Size(260, 20)
        Me.txtPartyName.TabIndex = 4
        '
        'lblAmount
        '
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.Location = New System.Drawing.Point(12, 72)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(140, 20)
        Me.lblAmount.TabIndex = 5
        '
        'txtAmount
        '
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount.Location = New System.Drawing.Point(160, 69)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(260, 20)
        Me.txtAmount.TabIndex = 6
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdPrint.ForeColor = System.Drawing.Color.White
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Location = New System.Drawing.Point(222, 101)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 30)
        Me.cmdPrint.TabIndex = 7
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(328, 101)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 8
        '
        'frmChequePrinting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 143)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtPartyName)
        Me.Controls.Add(Me.lblPartyName)
        Me.Controls.Add(Me.calChequeDate)
        Me.Controls.Add(Me.lblChequeDate)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChequePrinting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cheque Printing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblChequeDate As System.Windows.Forms.Label
    Friend WithEvents calChequeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPartyName As System.Windows.Forms.Label
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
