<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeadManagerIntegration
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLeadManagerIntegration))
        Me.txtCompanyEmail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtReferenceKey = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLeadSource = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkEnableLeadManager = New System.Windows.Forms.CheckBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdSaveEInvoiceDetails = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdInfoReferenceKey = New System.Windows.Forms.PictureBox()
        Me.cmdInfoCompanyEmail = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlCredentials = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.cmdInfoReferenceKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInfoCompanyEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCredentials.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCompanyEmail
        '
        Me.txtCompanyEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyEmail.Location = New System.Drawing.Point(2, 80)
        Me.txtCompanyEmail.Name = "txtCompanyEmail"
        Me.txtCompanyEmail.Size = New System.Drawing.Size(272, 25)
        Me.txtCompanyEmail.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(2, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(242, 25)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Company Email"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtReferenceKey
        '
        Me.txtReferenceKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReferenceKey.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceKey.Location = New System.Drawing.Point(2, 28)
        Me.txtReferenceKey.Name = "txtReferenceKey"
        Me.txtReferenceKey.Size = New System.Drawing.Size(272, 25)
        Me.txtReferenceKey.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reference Key"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtLeadSource
        '
        Me.txtLeadSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeadSource.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeadSource.Location = New System.Drawing.Point(2, 132)
        Me.txtLeadSource.Name = "txtLeadSource"
        Me.txtLeadSource.Size = New System.Drawing.Size(272, 25)
        Me.txtLeadSource.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(2, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Lead Source"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'chkEnableLeadManager
        '
        Me.chkEnableLeadManager.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkEnableLeadManager.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkEnableLeadManager.Location = New System.Drawing.Point(17, 8)
        Me.chkEnableLeadManager.Name = "chkEnableLeadManager"
        Me.chkEnableLeadManager.Size = New System.Drawing.Size(272, 25)
        Me.chkEnableLeadManager.TabIndex = 0
        Me.chkEnableLeadManager.Text = "Enable Lead Manager Integration"
        Me.chkEnableLeadManager.UseVisualStyleBackColor = True
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(2, 184)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(272, 25)
        Me.txtStatus.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(2, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 25)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Status"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmdSaveEInvoiceDetails
        '
        Me.cmdSaveEInvoiceDetails.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveEInvoiceDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSaveEInvoiceDetails.FlatAppearance.BorderSize = 0
        Me.cmdSaveEInvoiceDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveEInvoiceDetails.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdSaveEInvoiceDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSaveEInvoiceDetails.Location = New System.Drawing.Point(174, 259)
        Me.cmdSaveEInvoiceDetails.Name = "cmdSaveEInvoiceDetails"
        Me.cmdSaveEInvoiceDetails.Size = New System.Drawing.Size(126, 49)
        Me.cmdSaveEInvoiceDetails.TabIndex = 2
        Me.cmdSaveEInvoiceDetails.Text = "f12_save"
        Me.cmdSaveEInvoiceDetails.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(7, 259)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(126, 49)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "ctrl_q_exit"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(306, 24)
        Me.MenuStrip1.TabIndex = 39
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
        'cmdInfoReferenceKey
        '
        Me.cmdInfoReferenceKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdInfoReferenceKey.Image = CType(resources.GetObject("cmdInfoReferenceKey.Image"), System.Drawing.Image)
        Me.cmdInfoReferenceKey.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdInfoReferenceKey.Location = New System.Drawing.Point(250, 4)
        Me.cmdInfoReferenceKey.Name = "cmdInfoReferenceKey"
        Me.cmdInfoReferenceKey.Size = New System.Drawing.Size(24, 24)
        Me.cmdInfoReferenceKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.cmdInfoReferenceKey.TabIndex = 157
        Me.cmdInfoReferenceKey.TabStop = False
        '
        'cmdInfoCompanyEmail
        '
        Me.cmdInfoCompanyEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdInfoCompanyEmail.Image = CType(resources.GetObject("cmdInfoCompanyEmail.Image"), System.Drawing.Image)
        Me.cmdInfoCompanyEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdInfoCompanyEmail.Location = New System.Drawing.Point(250, 56)
        Me.cmdInfoCompanyEmail.Name = "cmdInfoCompanyEmail"
        Me.cmdInfoCompanyEmail.Size = New System.Drawing.Size(24, 24)
        Me.cmdInfoCompanyEmail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.cmdInfoCompanyEmail.TabIndex = 158
        Me.cmdInfoCompanyEmail.TabStop = False
        '
        'pnlCredentials
        '
        Me.pnlCredentials.Controls.Add(Me.Label1)
        Me.pnlCredentials.Controls.Add(Me.cmdInfoReferenceKey)
        Me.pnlCredentials.Controls.Add(Me.cmdInfoCompanyEmail)
        Me.pnlCredentials.Controls.Add(Me.txtStatus)
        Me.pnlCredentials.Controls.Add(Me.Label11)
        Me.pnlCredentials.Controls.Add(Me.Label3)
        Me.pnlCredentials.Controls.Add(Me.txtCompanyEmail)
        Me.pnlCredentials.Controls.Add(Me.txtReferenceKey)
        Me.pnlCredentials.Controls.Add(Me.txtLeadSource)
        Me.pnlCredentials.Controls.Add(Me.Label2)
        Me.pnlCredentials.Location = New System.Drawing.Point(16, 37)
        Me.pnlCredentials.Name = "pnlCredentials"
        Me.pnlCredentials.Size = New System.Drawing.Size(275, 221)
        Me.pnlCredentials.TabIndex = 1
        Me.pnlCredentials.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LinkLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 311)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(275, 15)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "How to link Book Keeper to Lead Manager"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmLeadManagerIntegration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.pnlCredentials)
        Me.Controls.Add(Me.cmdSaveEInvoiceDetails)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.chkEnableLeadManager)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLeadManagerIntegration"
        Me.Text = "Lead Manager Integration"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.cmdInfoReferenceKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInfoCompanyEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCredentials.ResumeLayout(False)
        Me.pnlCredentials.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCompanyEmail As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtReferenceKey As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtLeadSource As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chkEnableLeadManager As CheckBox
    Friend WithEvents txtStatus As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdSaveEInvoiceDetails As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmdInfoReferenceKey As PictureBox
    Friend WithEvents cmdInfoCompanyEmail As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pnlCredentials As Panel
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
