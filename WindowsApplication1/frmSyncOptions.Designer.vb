<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSyncOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSyncOptions))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optDropboxSync = New System.Windows.Forms.RadioButton()
        Me.optBKWeb = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(2, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(919, 80)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "book_keeper_comes_with_free_sync_that_means_you_can_work_on_one_device_and_it_wil" & _
            "l_appear_on_another_device_automatically_choose_one_of_the_following_method_to_" & _
            "sync"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(54, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(378, 361)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "dropbox_sync_points"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(489, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(379, 361)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "bkweb_sync_points"
        '
        'optDropboxSync
        '
        Me.optDropboxSync.Checked = True
        Me.optDropboxSync.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDropboxSync.Location = New System.Drawing.Point(54, 469)
        Me.optDropboxSync.Name = "optDropboxSync"
        Me.optDropboxSync.Size = New System.Drawing.Size(378, 29)
        Me.optDropboxSync.TabIndex = 154
        Me.optDropboxSync.TabStop = True
        Me.optDropboxSync.Text = "sync_via_dropbox"
        Me.optDropboxSync.UseVisualStyleBackColor = True
        '
        'optBKWeb
        '
        Me.optBKWeb.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBKWeb.Location = New System.Drawing.Point(489, 469)
        Me.optBKWeb.Name = "optBKWeb"
        Me.optBKWeb.Size = New System.Drawing.Size(378, 29)
        Me.optBKWeb.TabIndex = 155
        Me.optBKWeb.Text = "sync_via_bkweb"
        Me.optBKWeb.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(0, 508)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(123, 41)
        Me.cmdCancel.TabIndex = 157
        Me.cmdCancel.Text = "ctrl_q_exit"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveCreateVoucher
        '
        Me.cmdSaveCreateVoucher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveCreateVoucher.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCreateVoucher.BackgroundImage = CType(resources.GetObject("cmdSaveCreateVoucher.BackgroundImage"), System.Drawing.Image)
        Me.cmdSaveCreateVoucher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSaveCreateVoucher.FlatAppearance.BorderSize = 0
        Me.cmdSaveCreateVoucher.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveCreateVoucher.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdSaveCreateVoucher.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSaveCreateVoucher.Location = New System.Drawing.Point(798, 508)
        Me.cmdSaveCreateVoucher.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSaveCreateVoucher.Name = "cmdSaveCreateVoucher"
        Me.cmdSaveCreateVoucher.Size = New System.Drawing.Size(123, 41)
        Me.cmdSaveCreateVoucher.TabIndex = 156
        Me.cmdSaveCreateVoucher.Text = "f12_save"
        Me.cmdSaveCreateVoucher.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(922, 24)
        Me.MenuStrip1.TabIndex = 158
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'frmSyncOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 550)
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.optBKWeb)
        Me.Controls.Add(Me.optDropboxSync)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmSyncOptions"
        Me.Text = "sync_options"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optDropboxSync As System.Windows.Forms.RadioButton
    Friend WithEvents optBKWeb As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveCreateVoucher As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
