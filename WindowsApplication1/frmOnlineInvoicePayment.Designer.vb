<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlineInvoicePayment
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOnlinePaymentMode = New System.Windows.Forms.Label()
        Me.cmbOnlinePaymentMode = New System.Windows.Forms.ComboBox()
        Me.lblUserId = New System.Windows.Forms.Label()
        Me.txtUserId = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.chkPreferredMode = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOnlinePaymentMode
        '
        Me.lblOnlinePaymentMode.Location = New System.Drawing.Point(20, 23)
        Me.lblOnlinePaymentMode.Name = "lblOnlinePaymentMode"
        Me.lblOnlinePaymentMode.Size = New System.Drawing.Size(120, 20)
        Me.lblOnlinePaymentMode.Text = "Payment Gateway"
        '
        'cmbOnlinePaymentMode
        '
        Me.cmbOnlinePaymentMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOnlinePaymentMode.Location = New System.Drawing.Point(150, 20)
        Me.cmbOnlinePaymentMode.Name = "cmbOnlinePaymentMode"
        Me.cmbOnlinePaymentMode.Size = New System.Drawing.Size(220, 21)
        Me.cmbOnlinePaymentMode.TabIndex = 0
        '
        'lblUserId
        '
        Me.lblUserId.Location = New System.Drawing.Point(20, 58)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(120, 20)
        Me.lblUserId.Text = "User Id"
        '
        'txtUserId
        '
        Me.txtUserId.Location = New System.Drawing.Point(150, 55)
        Me.txtUserId.Name = "txtUserId"
        Me.txtUserId.Size = New System.Drawing.Size(220, 20)
        Me.txtUserId.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(20, 93)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(120, 20)
        Me.lblPassword.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(150, 90)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.TabIndex = 2
        '
        'chkPreferredMode
        '
        Me.chkPreferredMode.Location = New System.Drawing.Point(20, 122)
        Me.chkPreferredMode.Name = "chkPreferredMode"
        Me.chkPreferredMode.Size = New System.Drawing.Size(350, 24)
        Me.chkPreferredMode.TabIndex = 3
        Me.chkPreferredMode.Text = "Preferred Mode"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(270, 155)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 28)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Save"
        '
        'frmOnlineInvoicePayment
        '
        Me.AcceptButton = Me.cmdSave
        Me.ClientSize = New System.Drawing.Size(395, 200)
        Me.Controls.Add(Me.lblOnlinePaymentMode)
        Me.Controls.Add(Me.cmbOnlinePaymentMode)
        Me.Controls.Add(Me.lblUserId)
        Me.Controls.Add(Me.txtUserId)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.chkPreferredMode)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOnlineInvoicePayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Online Invoice Payment"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblOnlinePaymentMode As System.Windows.Forms.Label
    Friend WithEvents cmbOnlinePaymentMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents txtUserId As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkPreferredMode As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
