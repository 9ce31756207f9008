<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiDiscount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiDiscount))
        Me.pnlDiscount1 = New System.Windows.Forms.GroupBox()
        Me.txtDiscount1 = New System.Windows.Forms.TextBox()
        Me.optDiscountInValue1 = New System.Windows.Forms.RadioButton()
        Me.optDiscountInPercent1 = New System.Windows.Forms.RadioButton()
        Me.pnlDiscount2 = New System.Windows.Forms.GroupBox()
        Me.txtDiscount2 = New System.Windows.Forms.TextBox()
        Me.optDiscountInValue2 = New System.Windows.Forms.RadioButton()
        Me.optDiscountInPercent2 = New System.Windows.Forms.RadioButton()
        Me.pnlDiscount3 = New System.Windows.Forms.GroupBox()
        Me.txtDiscount3 = New System.Windows.Forms.TextBox()
        Me.optDiscountInValue3 = New System.Windows.Forms.RadioButton()
        Me.optDiscountInPercent3 = New System.Windows.Forms.RadioButton()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContinueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlDiscount1.SuspendLayout()
        Me.pnlDiscount2.SuspendLayout()
        Me.pnlDiscount3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDiscount1
        '
        Me.pnlDiscount1.Controls.Add(Me.txtDiscount1)
        Me.pnlDiscount1.Controls.Add(Me.optDiscountInValue1)
        Me.pnlDiscount1.Controls.Add(Me.optDiscountInPercent1)
        resources.ApplyResources(Me.pnlDiscount1, "pnlDiscount1")
        Me.pnlDiscount1.Name = "pnlDiscount1"
        Me.pnlDiscount1.TabStop = False
        '
        'txtDiscount1
        '
        Me.txtDiscount1.BackColor = System.Drawing.Color.White
        Me.txtDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDiscount1, "txtDiscount1")
        Me.txtDiscount1.Name = "txtDiscount1"
        '
        'optDiscountInValue1
        '
        resources.ApplyResources(Me.optDiscountInValue1, "optDiscountInValue1")
        Me.optDiscountInValue1.Name = "optDiscountInValue1"
        Me.optDiscountInValue1.UseVisualStyleBackColor = True
        '
        'optDiscountInPercent1
        '
        Me.optDiscountInPercent1.Checked = True
        resources.ApplyResources(Me.optDiscountInPercent1, "optDiscountInPercent1")
        Me.optDiscountInPercent1.Name = "optDiscountInPercent1"
        Me.optDiscountInPercent1.TabStop = True
        Me.optDiscountInPercent1.UseVisualStyleBackColor = True
        '
        'pnlDiscount2
        '
        Me.pnlDiscount2.Controls.Add(Me.txtDiscount2)
        Me.pnlDiscount2.Controls.Add(Me.optDiscountInValue2)
        Me.pnlDiscount2.Controls.Add(Me.optDiscountInPercent2)
        resources.ApplyResources(Me.pnlDiscount2, "pnlDiscount2")
        Me.pnlDiscount2.Name = "pnlDiscount2"
        Me.pnlDiscount2.TabStop = False
        '
        'txtDiscount2
        '
        Me.txtDiscount2.BackColor = System.Drawing.Color.White
        Me.txtDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDiscount2, "txtDiscount2")
        Me.txtDiscount2.Name = "txtDiscount2"
        '
        'optDiscountInValue2
        '
        resources.ApplyResources(Me.optDiscountInValue2, "optDiscountInValue2")
        Me.optDiscountInValue2.Name = "optDiscountInValue2"
        Me.optDiscountInValue2.UseVisualStyleBackColor = True
        '
        'optDiscountInPercent2
        '
        Me.optDiscountInPercent2.Checked = True
        resources.ApplyResources(Me.optDiscountInPercent2, "optDiscountInPercent2")
        Me.optDiscountInPercent2.Name = "optDiscountInPercent2"
        Me.optDiscountInPercent2.TabStop = True
        Me.optDiscountInPercent2.UseVisualStyleBackColor = True
        '
        'pnlDiscount3
        '
        Me.pnlDiscount3.Controls.Add(Me.txtDiscount3)
        Me.pnlDiscount3.Controls.Add(Me.optDiscountInValue3)
        Me.pnlDiscount3.Controls.Add(Me.optDiscountInPercent3)
        resources.ApplyResources(Me.pnlDiscount3, "pnlDiscount3")
        Me.pnlDiscount3.Name = "pnlDiscount3"
        Me.pnlDiscount3.TabStop = False
        '
        'txtDiscount3
        '
        Me.txtDiscount3.BackColor = System.Drawing.Color.White
        Me.txtDiscount3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDiscount3, "txtDiscount3")
        Me.txtDiscount3.Name = "txtDiscount3"
        '
        'optDiscountInValue3
        '
        resources.ApplyResources(Me.optDiscountInValue3, "optDiscountInValue3")
        Me.optDiscountInValue3.Name = "optDiscountInValue3"
        Me.optDiscountInValue3.UseVisualStyleBackColor = True
        '
        'optDiscountInPercent3
        '
        Me.optDiscountInPercent3.Checked = True
        resources.ApplyResources(Me.optDiscountInPercent3, "optDiscountInPercent3")
        Me.optDiscountInPercent3.Name = "optDiscountInPercent3"
        Me.optDiscountInPercent3.TabStop = True
        Me.optDiscountInPercent3.UseVisualStyleBackColor = True
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.cmdContinue, "cmdContinue")
        Me.cmdContinue.FlatAppearance.BorderSize = 0
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.ContinueToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ContinueToolStripMenuItem
        '
        Me.ContinueToolStripMenuItem.Name = "ContinueToolStripMenuItem"
        resources.ApplyResources(Me.ContinueToolStripMenuItem, "ContinueToolStripMenuItem")
        '
        'frmMultiDiscount
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.pnlDiscount3)
        Me.Controls.Add(Me.pnlDiscount2)
        Me.Controls.Add(Me.pnlDiscount1)
        Me.Name = "frmMultiDiscount"
        Me.pnlDiscount1.ResumeLayout(False)
        Me.pnlDiscount1.PerformLayout()
        Me.pnlDiscount2.ResumeLayout(False)
        Me.pnlDiscount2.PerformLayout()
        Me.pnlDiscount3.ResumeLayout(False)
        Me.pnlDiscount3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDiscount1 As System.Windows.Forms.GroupBox
    Friend WithEvents optDiscountInValue1 As System.Windows.Forms.RadioButton
    Friend WithEvents optDiscountInPercent1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtDiscount1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDiscount2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiscount2 As System.Windows.Forms.TextBox
    Friend WithEvents optDiscountInValue2 As System.Windows.Forms.RadioButton
    Friend WithEvents optDiscountInPercent2 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlDiscount3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiscount3 As System.Windows.Forms.TextBox
    Friend WithEvents optDiscountInValue3 As System.Windows.Forms.RadioButton
    Friend WithEvents optDiscountInPercent3 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
