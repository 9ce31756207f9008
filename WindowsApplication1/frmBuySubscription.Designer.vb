<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuySubscription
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
        Me.lblEmailId = New System.Windows.Forms.Label()
        Me.txtEmailId = New System.Windows.Forms.TextBox()
        Me.cmdBuySubscription = New System.Windows.Forms.Button()
        Me.lnkViewPlans = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblEmailId
        '
        Me.lblEmailId.Location = New System.Drawing.Point(20, 23)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(100, 20)
        Me.lblEmailId.Text = "Email Id"
        '
        'txtEmailId
        '
        Me.txtEmailId.Location = New System.Drawing.Point(130, 20)
        Me.txtEmailId.Name = "txtEmailId"
        Me.txtEmailId.Size = New System.Drawing.Size(240, 20)
        Me.txtEmailId.TabIndex = 0
        '
        'cmdBuySubscription
        '
        Me.cmdBuySubscription.Location = New System.Drawing.Point(230, 55)
        Me.cmdBuySubscription.Name = "cmdBuySubscription"
        Me.cmdBuySubscription.Size = New System.Drawing.Size(140, 28)
        Me.cmdBuySubscription.TabIndex = 1
        Me.cmdBuySubscription.Text = "Buy Subscription"
        '
        'lnkViewPlans
        '
        Me.lnkViewPlans.Location = New System.Drawing.Point(20, 62)
        Me.lnkViewPlans.Name = "lnkViewPlans"
        Me.lnkViewPlans.Size = New System.Drawing.Size(150, 20)
        Me.lnkViewPlans.TabIndex = 2
        Me.lnkViewPlans.TabStop = True
        Me.lnkViewPlans.Text = "View Plans"
        '
        'frmBuySubscription
        '
        Me.AcceptButton = Me.cmdBuySubscription
        Me.ClientSize = New System.Drawing.Size(395, 100)
        Me.Controls.Add(Me.lblEmailId)
        Me.Controls.Add(Me.txtEmailId)
        Me.Controls.Add(Me.cmdBuySubscription)
        Me.Controls.Add(Me.lnkViewPlans)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuySubscription"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buy Subscription"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblEmailId As System.Windows.Forms.Label
    Friend WithEvents txtEmailId As System.Windows.Forms.TextBox
    Friend WithEvents cmdBuySubscription As System.Windows.Forms.Button
    Friend WithEvents lnkViewPlans As System.Windows.Forms.LinkLabel
End Class
