<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoSync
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoSync))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForceSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdForceSync = New System.Windows.Forms.Button()
        Me.panelAdminAutoSync = New System.Windows.Forms.Panel()
        Me.lblDropboxLinkedOrNot = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmdDisableSync = New System.Windows.Forms.Button()
        Me.cmdEnableSync = New System.Windows.Forms.Button()
        Me.cmdLinkDropbox = New System.Windows.Forms.Button()
        Me.panelUserForcedSync = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAdminAutoSync.SuspendLayout()
        Me.panelUserForcedSync.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.ForceSyncToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ForceSyncToolStripMenuItem
        '
        Me.ForceSyncToolStripMenuItem.Name = "ForceSyncToolStripMenuItem"
        resources.ApplyResources(Me.ForceSyncToolStripMenuItem, "ForceSyncToolStripMenuItem")
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdForceSync
        '
        Me.cmdForceSync.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdForceSync, "cmdForceSync")
        Me.cmdForceSync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdForceSync.Name = "cmdForceSync"
        Me.cmdForceSync.UseVisualStyleBackColor = True
        '
        'panelAdminAutoSync
        '
        Me.panelAdminAutoSync.Controls.Add(Me.lblDropboxLinkedOrNot)
        Me.panelAdminAutoSync.Controls.Add(Me.PictureBox2)
        Me.panelAdminAutoSync.Controls.Add(Me.LinkLabel1)
        Me.panelAdminAutoSync.Controls.Add(Me.cmdDisableSync)
        Me.panelAdminAutoSync.Controls.Add(Me.cmdEnableSync)
        Me.panelAdminAutoSync.Controls.Add(Me.cmdLinkDropbox)
        resources.ApplyResources(Me.panelAdminAutoSync, "panelAdminAutoSync")
        Me.panelAdminAutoSync.Name = "panelAdminAutoSync"
        '
        'lblDropboxLinkedOrNot
        '
        resources.ApplyResources(Me.lblDropboxLinkedOrNot, "lblDropboxLinkedOrNot")
        Me.lblDropboxLinkedOrNot.Name = "lblDropboxLinkedOrNot"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'cmdDisableSync
        '
        Me.cmdDisableSync.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdDisableSync, "cmdDisableSync")
        Me.cmdDisableSync.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdDisableSync.Name = "cmdDisableSync"
        Me.cmdDisableSync.UseVisualStyleBackColor = True
        '
        'cmdEnableSync
        '
        resources.ApplyResources(Me.cmdEnableSync, "cmdEnableSync")
        Me.cmdEnableSync.Name = "cmdEnableSync"
        Me.cmdEnableSync.UseVisualStyleBackColor = True
        '
        'cmdLinkDropbox
        '
        resources.ApplyResources(Me.cmdLinkDropbox, "cmdLinkDropbox")
        Me.cmdLinkDropbox.Name = "cmdLinkDropbox"
        Me.cmdLinkDropbox.UseVisualStyleBackColor = True
        '
        'panelUserForcedSync
        '
        Me.panelUserForcedSync.Controls.Add(Me.cmdForceSync)
        Me.panelUserForcedSync.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.panelUserForcedSync, "panelUserForcedSync")
        Me.panelUserForcedSync.Name = "panelUserForcedSync"
        '
        'frmAutoSync
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.panelUserForcedSync)
        Me.Controls.Add(Me.panelAdminAutoSync)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmAutoSync"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAdminAutoSync.ResumeLayout(False)
        Me.panelAdminAutoSync.PerformLayout()
        Me.panelUserForcedSync.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdForceSync As System.Windows.Forms.Button
    Friend WithEvents ForceSyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelAdminAutoSync As System.Windows.Forms.Panel
    Friend WithEvents lblDropboxLinkedOrNot As System.Windows.Forms.Label
    Friend WithEvents panelUserForcedSync As System.Windows.Forms.Panel
    Friend WithEvents cmdLinkDropbox As System.Windows.Forms.Button
    Friend WithEvents cmdEnableSync As System.Windows.Forms.Button
    Friend WithEvents cmdDisableSync As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
