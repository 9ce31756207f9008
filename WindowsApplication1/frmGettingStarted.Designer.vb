<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGettingStarted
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGettingStarted))
        Me.btnBeginnerMode = New System.Windows.Forms.Button()
        Me.btnExpertMode = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBeginnerMode
        '
        Me.btnBeginnerMode.BackColor = System.Drawing.Color.Transparent
        Me.btnBeginnerMode.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btnBeginnerMode.FlatAppearance.BorderSize = 2
        Me.btnBeginnerMode.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnBeginnerMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnBeginnerMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBeginnerMode.Location = New System.Drawing.Point(72, 90)
        Me.btnBeginnerMode.Name = "btnBeginnerMode"
        Me.btnBeginnerMode.Size = New System.Drawing.Size(298, 443)
        Me.btnBeginnerMode.TabIndex = 0
        Me.btnBeginnerMode.UseVisualStyleBackColor = False
        '
        'btnExpertMode
        '
        Me.btnExpertMode.BackColor = System.Drawing.Color.Transparent
        Me.btnExpertMode.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExpertMode.FlatAppearance.BorderSize = 2
        Me.btnExpertMode.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExpertMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExpertMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExpertMode.Location = New System.Drawing.Point(415, 90)
        Me.btnExpertMode.Name = "btnExpertMode"
        Me.btnExpertMode.Size = New System.Drawing.Size(298, 443)
        Me.btnExpertMode.TabIndex = 1
        Me.btnExpertMode.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'frmGettingStarted
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnExpertMode)
        Me.Controls.Add(Me.btnBeginnerMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGettingStarted"
        Me.Text = "WELCOME"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBeginnerMode As System.Windows.Forms.Button
    Friend WithEvents btnExpertMode As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
