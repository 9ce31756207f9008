<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.PanelLogin = New System.Windows.Forms.Panel()
        Me.lblPasswordNote = New System.Windows.Forms.Label()
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.lblConfirmPassword = New System.Windows.Forms.Label()
        Me.cmdSaveNewPassword = New System.Windows.Forms.Button()
        Me.cmdContinueToSystem = New System.Windows.Forms.Button()
        Me.cmdChangePassword = New System.Windows.Forms.Button()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.cmdLoginToSystem = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.imgBookKeeperHeader = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelLogin.SuspendLayout()
        CType(Me.imgBookKeeperHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLogin
        '
        Me.PanelLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.PanelLogin.Controls.Add(Me.lblPasswordNote)
        Me.PanelLogin.Controls.Add(Me.txtConfirmPassword)
        Me.PanelLogin.Controls.Add(Me.lblConfirmPassword)
        Me.PanelLogin.Controls.Add(Me.cmdSaveNewPassword)
        Me.PanelLogin.Controls.Add(Me.cmdContinueToSystem)
        Me.PanelLogin.Controls.Add(Me.cmdChangePassword)
        Me.PanelLogin.Controls.Add(Me.txtNewPassword)
        Me.PanelLogin.Controls.Add(Me.lblNewPassword)
        Me.PanelLogin.Controls.Add(Me.cmdLoginToSystem)
        Me.PanelLogin.Controls.Add(Me.txtPassword)
        Me.PanelLogin.Controls.Add(Me.lblPassword)
        Me.PanelLogin.Controls.Add(Me.lblWelcome)
        Me.PanelLogin.Location = New System.Drawing.Point(32, 109)
        Me.PanelLogin.Name = "PanelLogin"
        Me.PanelLogin.Size = New System.Drawing.Size(694, 436)
        Me.PanelLogin.TabIndex = 12
        Me.PanelLogin.Visible = False
        '
        'lblPasswordNote
        '
        Me.lblPasswordNote.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordNote.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordNote.ForeColor = System.Drawing.Color.Black
        Me.lblPasswordNote.Location = New System.Drawing.Point(187, 125)
        Me.lblPasswordNote.Name = "lblPasswordNote"
        Me.lblPasswordNote.Size = New System.Drawing.Size(447, 47)
        Me.lblPasswordNote.TabIndex = 22
        Me.lblPasswordNote.Text = "If you are entering password for first time, default password is:  abc123"
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfirmPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmPassword.Location = New System.Drawing.Point(191, 300)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Size = New System.Drawing.Size(270, 29)
        Me.txtConfirmPassword.TabIndex = 5
        Me.txtConfirmPassword.UseSystemPasswordChar = True
        Me.txtConfirmPassword.Visible = False
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = True
        Me.lblConfirmPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblConfirmPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmPassword.ForeColor = System.Drawing.Color.Black
        Me.lblConfirmPassword.Location = New System.Drawing.Point(41, 303)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.Size = New System.Drawing.Size(141, 21)
        Me.lblConfirmPassword.TabIndex = 21
        Me.lblConfirmPassword.Text = "Confirm password:"
        Me.lblConfirmPassword.Visible = False
        '
        'cmdSaveNewPassword
        '
        Me.cmdSaveNewPassword.BackColor = System.Drawing.Color.Turquoise
        Me.cmdSaveNewPassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveNewPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveNewPassword.Location = New System.Drawing.Point(478, 298)
        Me.cmdSaveNewPassword.Name = "cmdSaveNewPassword"
        Me.cmdSaveNewPassword.Size = New System.Drawing.Size(104, 31)
        Me.cmdSaveNewPassword.TabIndex = 6
        Me.cmdSaveNewPassword.Text = "Save"
        Me.cmdSaveNewPassword.UseVisualStyleBackColor = False
        Me.cmdSaveNewPassword.Visible = False
        '
        'cmdContinueToSystem
        '
        Me.cmdContinueToSystem.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.cmdContinueToSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdContinueToSystem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinueToSystem.ForeColor = System.Drawing.Color.White
        Me.cmdContinueToSystem.Location = New System.Drawing.Point(339, 175)
        Me.cmdContinueToSystem.Name = "cmdContinueToSystem"
        Me.cmdContinueToSystem.Size = New System.Drawing.Size(122, 31)
        Me.cmdContinueToSystem.TabIndex = 0
        Me.cmdContinueToSystem.Text = "Continue"
        Me.cmdContinueToSystem.UseVisualStyleBackColor = False
        Me.cmdContinueToSystem.Visible = False
        '
        'cmdChangePassword
        '
        Me.cmdChangePassword.BackColor = System.Drawing.Color.SandyBrown
        Me.cmdChangePassword.FlatAppearance.BorderSize = 0
        Me.cmdChangePassword.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdChangePassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangePassword.Location = New System.Drawing.Point(191, 175)
        Me.cmdChangePassword.Name = "cmdChangePassword"
        Me.cmdChangePassword.Size = New System.Drawing.Size(140, 31)
        Me.cmdChangePassword.TabIndex = 3
        Me.cmdChangePassword.Text = "Change Password"
        Me.cmdChangePassword.UseVisualStyleBackColor = False
        Me.cmdChangePassword.Visible = False
        '
        'txtNewPassword
        '
        Me.txtNewPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword.Location = New System.Drawing.Point(191, 259)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Size = New System.Drawing.Size(270, 29)
        Me.txtNewPassword.TabIndex = 4
        Me.txtNewPassword.UseSystemPasswordChar = True
        Me.txtNewPassword.Visible = False
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblNewPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword.ForeColor = System.Drawing.Color.Black
        Me.lblNewPassword.Location = New System.Drawing.Point(29, 262)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(153, 21)
        Me.lblNewPassword.TabIndex = 16
        Me.lblNewPassword.Text = "Enter new password:"
        Me.lblNewPassword.Visible = False
        '
        'cmdLoginToSystem
        '
        Me.cmdLoginToSystem.BackColor = System.Drawing.Color.DarkGreen
        Me.cmdLoginToSystem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdLoginToSystem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoginToSystem.ForeColor = System.Drawing.Color.White
        Me.cmdLoginToSystem.Image = CType(resources.GetObject("cmdLoginToSystem.Image"), System.Drawing.Image)
        Me.cmdLoginToSystem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLoginToSystem.Location = New System.Drawing.Point(478, 91)
        Me.cmdLoginToSystem.Name = "cmdLoginToSystem"
        Me.cmdLoginToSystem.Size = New System.Drawing.Size(104, 31)
        Me.cmdLoginToSystem.TabIndex = 1
        Me.cmdLoginToSystem.Text = "Login"
        Me.cmdLoginToSystem.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(191, 91)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(270, 29)
        Me.txtPassword.TabIndex = 0
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblPassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.ForeColor = System.Drawing.Color.Black
        Me.lblPassword.Location = New System.Drawing.Point(62, 94)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(120, 21)
        Me.lblPassword.TabIndex = 12
        Me.lblPassword.Text = "Enter password:"
        '
        'lblWelcome
        '
        Me.lblWelcome.AutoSize = True
        Me.lblWelcome.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcome.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.ForeColor = System.Drawing.Color.Black
        Me.lblWelcome.Location = New System.Drawing.Point(58, 33)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(75, 21)
        Me.lblWelcome.TabIndex = 11
        Me.lblWelcome.Text = "Welcome"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'imgBookKeeperHeader
        '
        Me.imgBookKeeperHeader.Image = CType(resources.GetObject("imgBookKeeperHeader.Image"), System.Drawing.Image)
        Me.imgBookKeeperHeader.Location = New System.Drawing.Point(-1, 31)
        Me.imgBookKeeperHeader.Name = "imgBookKeeperHeader"
        Me.imgBookKeeperHeader.Size = New System.Drawing.Size(339, 77)
        Me.imgBookKeeperHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgBookKeeperHeader.TabIndex = 17
        Me.imgBookKeeperHeader.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(794, 25)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'quitToolbarButton
        '
        Me.quitToolbarButton.Image = CType(resources.GetObject("quitToolbarButton.Image"), System.Drawing.Image)
        Me.quitToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.quitToolbarButton.Name = "quitToolbarButton"
        Me.quitToolbarButton.Size = New System.Drawing.Size(87, 22)
        Me.quitToolbarButton.Text = "Ctrl+Q: Exit"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(794, 572)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.imgBookKeeperHeader)
        Me.Controls.Add(Me.PanelLogin)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMainMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Book Keeper"
        Me.PanelLogin.ResumeLayout(False)
        Me.PanelLogin.PerformLayout()
        CType(Me.imgBookKeeperHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelLogin As System.Windows.Forms.Panel
    Friend WithEvents cmdLoginToSystem As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents cmdSaveNewPassword As System.Windows.Forms.Button
    Friend WithEvents cmdContinueToSystem As System.Windows.Forms.Button
    Friend WithEvents cmdChangePassword As System.Windows.Forms.Button
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents imgBookKeeperHeader As System.Windows.Forms.PictureBox
    Friend WithEvents lblPasswordNote As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
