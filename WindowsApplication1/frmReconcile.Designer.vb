<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReconcile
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
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.cmbAccountName1 = New System.Windows.Forms.ComboBox()
        Me.lblStatementEndingDate = New System.Windows.Forms.Label()
        Me.calStatementEndingDate = New System.Windows.Forms.DateTimePicker()
        Me.lblBeginningBalance = New System.Windows.Forms.Label()
        Me.txtBeginningBalance = New System.Windows.Forms.TextBox()
        Me.lblEndingBalance = New System.Windows.Forms.Label()
        Me.txtEndingBalance = New System.Windows.Forms.TextBox()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAccountName
        '
        Me.lblAccountName.Location = New System.Drawing.Point(20, 23)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(150, 20)
        Me.lblAccountName.Text = "Account Name"
        '
        'cmbAccountName1
        '
        Me.cmbAccountName1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccountName1.Location = New System.Drawing.Point(180, 20)
        Me.cmbAccountName1.Name = "cmbAccountName1"
        Me.cmbAccountName1.Size = New System.Drawing.Size(220, 21)
        Me.cmbAccountName1.TabIndex = 0
        '
        'lblStatementEndingDate
        '
        Me.lblStatementEndingDate.Location = New System.Drawing.Point(20, 58)
        Me.lblStatementEndingDate.Name = "lblStatementEndingDate"
        Me.lblStatementEndingDate.Size = New System.Drawing.Size(150, 20)
        Me.lblStatementEndingDate.Text = "Statement Ending Date"
        '
        'calStatementEndingDate
        '
        Me.calStatementEndingDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.calStatementEndingDate.Location = New System.Drawing.Point(180, 55)
        Me.calStatementEndingDate.Name = "calStatementEndingDate"
        Me.calStatementEndingDate.Size = New System.Drawing.Size(220, 20)
        Me.calStatementEndingDate.TabIndex = 1
        '
        'lblBeginningBalance
        '
        Me.lblBeginningBalance.Location = New System.Drawing.Point(20, 93)
        Me.lblBeginningBalance.Name = "lblBeginningBalance"
        Me.lblBeginningBalance.Size = New System.Drawing.Size(150, 20)
        Me.lblBeginningBalance.Text = "Beginning Balance"
        '
        'txtBeginningBalance
        '
        Me.txtBeginningBalance.Location = New System.Drawing.Point(180, 90)
        Me.txtBeginningBalance.Name = "txtBeginningBalance"
        Me.txtBeginningBalance.Size = New System.Drawing.Size(220, 20)
        Me.txtBeginningBalance.TabIndex = 2
        Me.txtBeginningBalance.Text = "0"
        Me.txtBeginningBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEndingBalance
        '
        Me.lblEndingBalance.Location = New System.Drawing.Point(20, 128)
        Me.lblEndingBalance.Name = "lblEndingBalance"
        Me.lblEndingBalance.Size = New System.Drawing.Size(150, 20)
        Me.lblEndingBalance.Text = "Ending Balance"
        '
        'txtEndingBalance
        '
        Me.txtEndingBalance.Location = New System.Drawing.Point(180, 125)
        Me.txtEndingBalance.Name = "txtEndingBalance"
        Me.txtEndingBalance.Size = New System.Drawing.Size(220, 20)
        Me.txtEndingBalance.TabIndex = 3
        Me.txtEndingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdContinue
        '
        Me.cmdContinue.Location = New System.Drawing.Point(300, 160)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(100, 28)
        Me.cmdContinue.TabIndex = 4
        Me.cmdContinue.Text = "Continue"
        '
        'frmReconcile
        '
        Me.AcceptButton = Me.cmdContinue
        Me.ClientSize = New System.Drawing.Size(425, 205)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.cmbAccountName1)
        Me.Controls.Add(Me.lblStatementEndingDate)
        Me.Controls.Add(Me.calStatementEndingDate)
        Me.Controls.Add(Me.lblBeginningBalance)
        Me.Controls.Add(Me.txtBeginningBalance)
        Me.Controls.Add(Me.lblEndingBalance)
        Me.Controls.Add(Me.txtEndingBalance)
        Me.Controls.Add(Me.cmdContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReconcile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reconcile"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents cmbAccountName1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatementEndingDate As System.Windows.Forms.Label
    Friend WithEvents calStatementEndingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBeginningBalance As System.Windows.Forms.Label
    Friend WithEvents txtBeginningBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblEndingBalance As System.Windows.Forms.Label
    Friend WithEvents txtEndingBalance As System.Windows.Forms.TextBox
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
End Class
