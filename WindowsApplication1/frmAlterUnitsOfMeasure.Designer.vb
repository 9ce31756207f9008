<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlterUnitsOfMeasure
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlterUnitsOfMeasure))
        Me.lblSelectUnitsOfMeasure = New System.Windows.Forms.Label()
        Me.txtSymbol = New System.Windows.Forms.TextBox()
        Me.txtUnitsName = New System.Windows.Forms.TextBox()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.lblUnitsName = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveAlterUnitsOfMeasure = New System.Windows.Forms.Button()
        Me.cmdDeleteUnitsOfMeasureDelete = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbUnitsOfMeasure = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSelectUnitsOfMeasure
        '
        Me.lblSelectUnitsOfMeasure.AutoSize = True
        Me.lblSelectUnitsOfMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectUnitsOfMeasure.Location = New System.Drawing.Point(475, 71)
        Me.lblSelectUnitsOfMeasure.Name = "lblSelectUnitsOfMeasure"
        Me.lblSelectUnitsOfMeasure.Size = New System.Drawing.Size(190, 20)
        Me.lblSelectUnitsOfMeasure.TabIndex = 0
        Me.lblSelectUnitsOfMeasure.Text = "Select Units Of Measure :"
        Me.lblSelectUnitsOfMeasure.Visible = False
        '
        'txtSymbol
        '
        Me.txtSymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSymbol.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSymbol.Location = New System.Drawing.Point(111, 67)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(293, 29)
        Me.txtSymbol.TabIndex = 2
        '
        'txtUnitsName
        '
        Me.txtUnitsName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnitsName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitsName.Location = New System.Drawing.Point(111, 31)
        Me.txtUnitsName.Name = "txtUnitsName"
        Me.txtUnitsName.Size = New System.Drawing.Size(293, 29)
        Me.txtUnitsName.TabIndex = 1
        '
        'lblSymbol
        '
        Me.lblSymbol.AutoSize = True
        Me.lblSymbol.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol.Location = New System.Drawing.Point(36, 67)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(70, 21)
        Me.lblSymbol.TabIndex = 13
        Me.lblSymbol.Text = "Symbol :"
        '
        'lblUnitsName
        '
        Me.lblUnitsName.AutoSize = True
        Me.lblUnitsName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitsName.Location = New System.Drawing.Point(5, 31)
        Me.lblUnitsName.Name = "lblUnitsName"
        Me.lblUnitsName.Size = New System.Drawing.Size(99, 21)
        Me.lblUnitsName.TabIndex = 12
        Me.lblUnitsName.Text = "Units Name :"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(1, 102)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(118, 34)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Ctrl+Q: Exit"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveAlterUnitsOfMeasure
        '
        Me.cmdSaveAlterUnitsOfMeasure.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveAlterUnitsOfMeasure.BackgroundImage = CType(resources.GetObject("cmdSaveAlterUnitsOfMeasure.BackgroundImage"), System.Drawing.Image)
        Me.cmdSaveAlterUnitsOfMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSaveAlterUnitsOfMeasure.FlatAppearance.BorderSize = 0
        Me.cmdSaveAlterUnitsOfMeasure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveAlterUnitsOfMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAlterUnitsOfMeasure.Location = New System.Drawing.Point(297, 103)
        Me.cmdSaveAlterUnitsOfMeasure.Name = "cmdSaveAlterUnitsOfMeasure"
        Me.cmdSaveAlterUnitsOfMeasure.Size = New System.Drawing.Size(118, 34)
        Me.cmdSaveAlterUnitsOfMeasure.TabIndex = 3
        Me.cmdSaveAlterUnitsOfMeasure.Text = "Enter: Save"
        Me.cmdSaveAlterUnitsOfMeasure.UseVisualStyleBackColor = False
        '
        'cmdDeleteUnitsOfMeasureDelete
        '
        Me.cmdDeleteUnitsOfMeasureDelete.BackColor = System.Drawing.Color.Brown
        Me.cmdDeleteUnitsOfMeasureDelete.FlatAppearance.BorderSize = 0
        Me.cmdDeleteUnitsOfMeasureDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDeleteUnitsOfMeasureDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteUnitsOfMeasureDelete.Image = CType(resources.GetObject("cmdDeleteUnitsOfMeasureDelete.Image"), System.Drawing.Image)
        Me.cmdDeleteUnitsOfMeasureDelete.Location = New System.Drawing.Point(144, 121)
        Me.cmdDeleteUnitsOfMeasureDelete.Name = "cmdDeleteUnitsOfMeasureDelete"
        Me.cmdDeleteUnitsOfMeasureDelete.Size = New System.Drawing.Size(118, 34)
        Me.cmdDeleteUnitsOfMeasureDelete.TabIndex = 14
        Me.cmdDeleteUnitsOfMeasureDelete.Text = "Alt+D : &Delete"
        Me.cmdDeleteUnitsOfMeasureDelete.UseVisualStyleBackColor = False
        Me.cmdDeleteUnitsOfMeasureDelete.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(416, 24)
        Me.MenuStrip1.TabIndex = 31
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
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        '
        'cmbUnitsOfMeasure
        '
        Me.cmbUnitsOfMeasure.FormattingEnabled = True
        Me.cmbUnitsOfMeasure.Location = New System.Drawing.Point(436, 12)
        Me.cmbUnitsOfMeasure.Name = "cmbUnitsOfMeasure"
        Me.cmbUnitsOfMeasure.Size = New System.Drawing.Size(183, 43)
        Me.cmbUnitsOfMeasure.TabIndex = 0
        Me.cmbUnitsOfMeasure.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(22, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(382, 17)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Press ENTER to move forward && SHIFT+ENTER to move back."
        '
        'frmAlterUnitsOfMeasure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(416, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdDeleteUnitsOfMeasureDelete)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSaveAlterUnitsOfMeasure)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.txtUnitsName)
        Me.Controls.Add(Me.lblSymbol)
        Me.Controls.Add(Me.lblUnitsName)
        Me.Controls.Add(Me.cmbUnitsOfMeasure)
        Me.Controls.Add(Me.lblSelectUnitsOfMeasure)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmAlterUnitsOfMeasure"
        Me.Text = "Alter Units Of Measure"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSelectUnitsOfMeasure As System.Windows.Forms.Label
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents txtUnitsName As System.Windows.Forms.TextBox
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents lblUnitsName As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAlterUnitsOfMeasure As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteUnitsOfMeasureDelete As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmbUnitsOfMeasure As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
