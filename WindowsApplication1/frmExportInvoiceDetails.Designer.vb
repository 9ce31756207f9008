<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportInvoiceDetails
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
        Me.lblPortCode = New System.Windows.Forms.Label()
        Me.txtPortCode = New System.Windows.Forms.TextBox()
        Me.lblShippingBillNo = New System.Windows.Forms.Label()
        Me.txtShippingBillNo = New System.Windows.Forms.TextBox()
        Me.lblShippingBillDate = New System.Windows.Forms.Label()
        Me.calShippingBillDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPortCode
        '
        Me.lblPortCode.Text = "Port Code"
        Me.lblPortCode.Location = New System.Drawing.Point(12, 15)
        Me.lblPortCode.Name = "lblPortCode"
        Me.lblPortCode.Size = New System.Drawing.Size(140, 20)
        Me.lblPortCode.TabIndex = 1
        '
        'txtPortCode
        '
        Me.txtPortCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPortCode.Location = New System.Drawing.Point(160, 12)
        Me.txtPortCode.Name = "txtPortCode"
        Me.txtPortCode.Size = New System.Drawing.Size(260, 20)
        Me.txtPortCode.TabIndex = 2
        '
        'lblShippingBillNo
        '
        Me.lblShippingBillNo.Text = "Shipping Bill No"
        Me.lblShippingBillNo.Location = New System.Drawing.Point(12, 43)
        Me.lblShippingBillNo.Name = "lblShippingBillNo"
        Me.lblShippingBillNo.Size = New System.Drawing.Size(140, 20)
        Me.lblShippingBillNo.TabIndex = 3
        '
        'txtShippingBillNo
        '
        Me.txtShippingBillNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShippingBillNo.Location = New System.Drawing.Point(160, 40)
        Me.txtShippingBillNo.Name = "txtShippingBillNo"
        Me.txtShippingBillNo.Size = New System.Drawing.Size(260, 20)
        Me.txtShippingBillNo.TabIndex = 4
        '
        'lblShippingBillDate
        '
        Me.lblShippingBillDate.Text = "Shipping Bill Date"
        Me.lblShippingBillDate.Location = New System.Drawing.Point(12, 71)
        Me.lblShippingBillDate.Name = "lblShippingBillDate"
        Me.lblShippingBillDate.Size = New System.Drawing.Size(140, 20)
        Me.lblShippingBillDate.TabIndex = 5
        '
        'calShippingBillDate
        '
        Me.calShippingBillDate.CustomFormat = "dd-MM-yyyy"
        Me.calShippingBillDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.calShippingBillDate.Location = New System.Drawing.Point(160, 68)
        Me.calShippingBillDate.Name = "calShippingBillDate"
        Me.calShippingBillDate.Size = New System.Drawing.Size(260, 21)
        Me.calShippingBillDate.TabIndex = 6
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdOK.ForeColor = System.Drawing.Color.White
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Location = New System.Drawing.Point(222, 101)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 7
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
        'frmExportInvoiceDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 143)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.calShippingBillDate)
        Me.Controls.Add(Me.lblShippingBillDate)
        Me.Controls.Add(Me.txtShippingBillNo)
        Me.Controls.Add(Me.lblShippingBillNo)
        Me.Controls.Add(Me.txtPortCode)
        Me.Controls.Add(Me.lblPortCode)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportInvoiceDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Invoice Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPortCode As System.Windows.Forms.Label
    Friend WithEvents txtPortCode As System.Windows.Forms.TextBox
    Friend WithEvents lblShippingBillNo As System.Windows.Forms.Label
    Friend WithEvents txtShippingBillNo As System.Windows.Forms.TextBox
    Friend WithEvents lblShippingBillDate As System.Windows.Forms.Label
    Friend WithEvents calShippingBillDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
