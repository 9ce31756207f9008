<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeginnerMode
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
        Me.chkViewInvoiceAfterVoucherEntry = New System.Windows.Forms.CheckBox()
        Me.chkPrintInvoiceAfterVoucherEntry = New System.Windows.Forms.CheckBox()
        Me.chkDisplayItemInfoPanel = New System.Windows.Forms.CheckBox()
        Me.chkEnableAutoBackup = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkViewInvoiceAfterVoucherEntry
        '
        Me.chkViewInvoiceAfterVoucherEntry.Location = New System.Drawing.Point(20, 20)
        Me.chkViewInvoiceAfterVoucherEntry.Name = "chkViewInvoiceAfterVoucherEntry"
        Me.chkViewInvoiceAfterVoucherEntry.Size = New System.Drawing.Size(340, 24)
        Me.chkViewInvoiceAfterVoucherEntry.TabIndex = 0
        Me.chkViewInvoiceAfterVoucherEntry.Text = "View Invoice After Voucher Entry"
        '
        'chkPrintInvoiceAfterVoucherEntry
        '
        Me.chkPrintInvoiceAfterVoucherEntry.Location = New System.Drawing.Point(20, 50)
        Me.chkPrintInvoiceAfterVoucherEntry.Name = "chkPrintInvoiceAfterVoucherEntry"
        Me.chkPrintInvoiceAfterVoucherEntry.Size = New System.Drawing.Size(340, 24)
        Me.chkPrintInvoiceAfterVoucherEntry.TabIndex = 1
        Me.chkPrintInvoiceAfterVoucherEntry.Text = "Print Invoice After Voucher Entry"
        '
        'chkDisplayItemInfoPanel
        '
        Me.chkDisplayItemInfoPanel.Location = New System.Drawing.Point(20, 80)
        Me.chkDisplayItemInfoPanel.Name = "chkDisplayItemInfoPanel"
        Me.chkDisplayItemInfoPanel.Size = New System.Drawing.Size(340, 24)
        Me.chkDisplayItemInfoPanel.TabIndex = 2
        Me.chkDisplayItemInfoPanel.Text = "Display Item Info Panel"
        '
        'chkEnableAutoBackup
        '
        Me.chkEnableAutoBackup.Location = New System.Drawing.Point(20, 110)
        Me.chkEnableAutoBackup.Name = "chkEnableAutoBackup"
        Me.chkEnableAutoBackup.Size = New System.Drawing.Size(340, 24)
        Me.chkEnableAutoBackup.TabIndex = 3
        Me.chkEnableAutoBackup.Text = "Enable Auto Backup"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(260, 145)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 28)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Save"
        '
        'frmBeginnerMode
        '
        Me.AcceptButton = Me.cmdSave
        Me.ClientSize = New System.Drawing.Size(380, 190)
        Me.Controls.Add(Me.chkViewInvoiceAfterVoucherEntry)
        Me.Controls.Add(Me.chkPrintInvoiceAfterVoucherEntry)
        Me.Controls.Add(Me.chkDisplayItemInfoPanel)
        Me.Controls.Add(Me.chkEnableAutoBackup)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBeginnerMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Beginner Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents chkViewInvoiceAfterVoucherEntry As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintInvoiceAfterVoucherEntry As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayItemInfoPanel As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableAutoBackup As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
