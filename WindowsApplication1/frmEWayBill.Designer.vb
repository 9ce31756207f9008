<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEWayBill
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
        Me.lblCaptionVoucherDetail = New System.Windows.Forms.Label()
        Me.lblVoucherDetail = New System.Windows.Forms.Label()
        Me.lblTransMode = New System.Windows.Forms.Label()
        Me.cmbTransMode = New System.Windows.Forms.ComboBox()
        Me.lblTransporterId = New System.Windows.Forms.Label()
        Me.txtTransporterId = New System.Windows.Forms.TextBox()
        Me.lblTransporterName = New System.Windows.Forms.Label()
        Me.txtTransporterName = New System.Windows.Forms.TextBox()
        Me.lblVehicleNo = New System.Windows.Forms.Label()
        Me.txtVehicleNo = New System.Windows.Forms.TextBox()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.txtDistance = New System.Windows.Forms.TextBox()
        Me.lblEwayBillNo = New System.Windows.Forms.Label()
        Me.txtEwayBillNo = New System.Windows.Forms.TextBox()
        Me.cmdGenerate = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaptionVoucherDetail
        '
        Me.lblCaptionVoucherDetail.Text = "Voucher"
        Me.lblCaptionVoucherDetail.Location = New System.Drawing.Point(12, 15)
        Me.lblCaptionVoucherDetail.Name = "lblCaptionVoucherDetail"
        Me.lblCaptionVoucherDetail.Size = New System.Drawing.Size(140, 20)
        Me.lblCaptionVoucherDetail.TabIndex = 1
        '
        'lblVoucherDetail
        '
        Me.lblVoucherDetail.ForeColor = System.Drawing.Color.Maroon
        Me.lblVoucherDetail.Location = New System.Drawing.Point(160, 12)
        Me.lblVoucherDetail.Name = "lblVoucherDetail"
        Me.lblVoucherDetail.Size = New System.Drawing.Size(340, 20)
        Me.lblVoucherDetail.TabIndex = 2
        '
        'lblTransMode
        '
        Me.lblTransMode.Text = "Transport Mode"
        Me.lblTransMode.Location = New System.Drawing.Point(12, 43)
        Me.lblTransMode.Name = "lblTransMode"
        Me.lblTransMode.Size = New System.Drawing.Size(140, 20)
        Me.lblTransMode.TabIndex = 3
        '
        'cmbTransMode
        '
        Me.cmbTransMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransMode.Location = New System.Drawing.Point(160, 40)
        Me.cmbTransMode.Name = "cmbTransMode"
        Me.cmbTransMode.Size = New System.Drawing.Size(340, 21)
        Me.cmbTransMode.TabIndex = 4
        '
        'lblTransporterId
        '
        Me.lblTransporterId.Text = "Transporter Id"
        Me.lblTransporterId.Location = New System.Drawing.Point(12, 72)
        Me.lblTransporterId.Name = "lblTransporterId"
        Me.lblTransporterId.Size = New System.Drawing.Size(140, 20)
        Me.lblTransporterId.TabIndex = 5
        '
        'txtTransporterId
        '
        Me.txtTransporterId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTransporterId.Location = New System.Drawing.Point(160, 69)
        Me.txtTransporterId.Name = "txtTransporterId"
        Me.txtTransporterId.Size = New System.Drawing.Size(340, 20)
        Me.txtTransporterId.TabIndex = 6
        '
        'lblTransporterName
        '
        Me.lblTransporterName.Text = "Transporter Name"
        Me.lblTransporterName.Location = New System.Drawing.Point(12, 100)
        Me.lblTransporterName.Name = "lblTransporterName"
        Me.lblTransporterName.Size = New System.Drawing.Size(140, 20)
        Me.lblTransporterName.TabIndex = 7
        '
        'txtTransporterName
        '
        Me.txtTransporterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTransporterName.Location = New System.Drawing.Point(160, 97)
        Me.txtTransporterName.Name = "txtTransporterName"
        Me.txtTransporterName.Size = New System.Drawing.Size(340, 20)
        Me.txtTransporterName.TabIndex = 8
        '
        'lblVehicleNo
        '
        Me.lblVehicleNo.Text = "Vehicle No"
        Me.lblVehicleNo.Location = New System.Drawing.Point(12, 128)
        Me.lblVehicleNo.Name = "lblVehicleNo"
        Me.lblVehicleNo.Size = New System.Drawing.Size(140, 20)
        Me.lblVehicleNo.TabIndex = 9
        '
        'txtVehicleNo
        '
        Me.txtVehicleNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVehicleNo.Location = New System.Drawing.Point(160, 125)
        Me.txtVehicleNo.Name = "txtVehicleNo"
        Me.txtVehicleNo.Size = New System.Drawing.Size(340, 20)
        Me.txtVehicleNo.TabIndex = 10
        '
        'lblDistance
        '
        Me.lblDistance.Text = "Distance (Km)"
        Me.lblDistance.Location = New System.Drawing.Point(12, 156)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Size = New System.Drawing.Size(140, 20)
        Me.lblDistance.TabIndex = 11
        '
        'txtDistance
        '
        Me.txtDistance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistance.Location = New System.Drawing.Point(160, 153)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(340, 20)
        Me.txtDistance.TabIndex = 12
        '
        'lblEwayBillNo
        '
        Me.lblEwayBillNo.Text = "E-Way Bill No"
        Me.lblEwayBillNo.Location = New System.Drawing.Point(12, 184)
        Me.lblEwayBillNo.Name = "lblEwayBillNo"
        Me.lblEwayBillNo.Size = New System.Drawing.Size(140, 20)
        Me.lblEwayBillNo.TabIndex = 13
        '
        'txtEwayBillNo
        '
        Me.txtEwayBillNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEwayBillNo.Location = New System.Drawing.Point(160, 181)
        Me.txtEwayBillNo.Name = "txtEwayBillNo"
        Me.txtEwayBillNo.Size = New System.Drawing.Size(340, 20)
        Me.txtEwayBillNo.TabIndex = 14
        '
        'cmdGenerate
        '
        Me.cmdGenerate.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdGenerate.ForeColor = System.Drawing.Color.White
        Me.cmdGenerate.Text = "Generate"
        Me.cmdGenerate.UseVisualStyleBackColor = False
        Me.cmdGenerate.Location = New System.Drawing.Point(302, 213)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(100, 30)
        Me.cmdGenerate.TabIndex = 15
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(408, 213)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 16
        '
        'frmEWayBill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(520, 255)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdGenerate)
        Me.Controls.Add(Me.txtEwayBillNo)
        Me.Controls.Add(Me.lblEwayBillNo)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.lblDistance)
        Me.Controls.Add(Me.txtVehicleNo)
        Me.Controls.Add(Me.lblVehicleNo)
        Me.Controls.Add(Me.txtTransporterName)
        Me.Controls.Add(Me.lblTransporterName)
        Me.Controls.Add(Me.txtTransporterId)
        Me.Controls.Add(Me.lblTransporterId)
        Me.Controls.Add(Me.cmbTransMode)
        Me.Controls.Add(Me.lblTransMode)
        Me.Controls.Add(Me.lblVoucherDetail)
        Me.Controls.Add(Me.lblCaptionVoucherDetail)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEWayBill"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "E-Way Bill"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCaptionVoucherDetail As System.Windows.Forms.Label
    Friend WithEvents lblVoucherDetail As System.Windows.Forms.Label
    Friend WithEvents lblTransMode As System.Windows.Forms.Label
    Friend WithEvents cmbTransMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblTransporterId As System.Windows.Forms.Label
    Friend WithEvents txtTransporterId As System.Windows.Forms.TextBox
    Friend WithEvents lblTransporterName As System.Windows.Forms.Label
    Friend WithEvents txtTransporterName As System.Windows.Forms.TextBox
    Friend WithEvents lblVehicleNo As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblEwayBillNo As System.Windows.Forms.Label
    Friend WithEvents txtEwayBillNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdGenerate As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
