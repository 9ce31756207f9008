<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedDebugging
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvancedDebugging))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkClear = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.chkLoop = New System.Windows.Forms.CheckBox()
        Me.chkDisplay3Key = New System.Windows.Forms.CheckBox()
        Me.chkDisplay2Key = New System.Windows.Forms.CheckBox()
        Me.chkDisplay1Key = New System.Windows.Forms.CheckBox()
        Me.chkDisplay0Key = New System.Windows.Forms.CheckBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.txtQuery = New System.Windows.Forms.TextBox()
        Me.optNativeInsertUpdateDeleteQuery = New System.Windows.Forms.RadioButton()
        Me.optSelectQuery = New System.Windows.Forms.RadioButton()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Name = "Label9"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.chkClear)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.chkLoop)
        Me.GroupBox1.Controls.Add(Me.chkDisplay3Key)
        Me.GroupBox1.Controls.Add(Me.chkDisplay2Key)
        Me.GroupBox1.Controls.Add(Me.chkDisplay1Key)
        Me.GroupBox1.Controls.Add(Me.chkDisplay0Key)
        Me.GroupBox1.Controls.Add(Me.txtLog)
        Me.GroupBox1.Controls.Add(Me.cmdSubmit)
        Me.GroupBox1.Controls.Add(Me.txtQuery)
        Me.GroupBox1.Controls.Add(Me.optNativeInsertUpdateDeleteQuery)
        Me.GroupBox1.Controls.Add(Me.optSelectQuery)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkClear
        '
        resources.ApplyResources(Me.chkClear, "chkClear")
        Me.chkClear.Name = "chkClear"
        Me.chkClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'chkLoop
        '
        resources.ApplyResources(Me.chkLoop, "chkLoop")
        Me.chkLoop.Name = "chkLoop"
        Me.chkLoop.UseVisualStyleBackColor = True
        '
        'chkDisplay3Key
        '
        resources.ApplyResources(Me.chkDisplay3Key, "chkDisplay3Key")
        Me.chkDisplay3Key.Name = "chkDisplay3Key"
        Me.chkDisplay3Key.UseVisualStyleBackColor = True
        '
        'chkDisplay2Key
        '
        resources.ApplyResources(Me.chkDisplay2Key, "chkDisplay2Key")
        Me.chkDisplay2Key.Name = "chkDisplay2Key"
        Me.chkDisplay2Key.UseVisualStyleBackColor = True
        '
        'chkDisplay1Key
        '
        resources.ApplyResources(Me.chkDisplay1Key, "chkDisplay1Key")
        Me.chkDisplay1Key.Name = "chkDisplay1Key"
        Me.chkDisplay1Key.UseVisualStyleBackColor = True
        '
        'chkDisplay0Key
        '
        resources.ApplyResources(Me.chkDisplay0Key, "chkDisplay0Key")
        Me.chkDisplay0Key.Name = "chkDisplay0Key"
        Me.chkDisplay0Key.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        resources.ApplyResources(Me.txtLog, "txtLog")
        Me.txtLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        '
        'cmdSubmit
        '
        resources.ApplyResources(Me.cmdSubmit, "cmdSubmit")
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'txtQuery
        '
        resources.ApplyResources(Me.txtQuery, "txtQuery")
        Me.txtQuery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery.Name = "txtQuery"
        '
        'optNativeInsertUpdateDeleteQuery
        '
        resources.ApplyResources(Me.optNativeInsertUpdateDeleteQuery, "optNativeInsertUpdateDeleteQuery")
        Me.optNativeInsertUpdateDeleteQuery.Name = "optNativeInsertUpdateDeleteQuery"
        Me.optNativeInsertUpdateDeleteQuery.TabStop = True
        Me.optNativeInsertUpdateDeleteQuery.UseVisualStyleBackColor = True
        '
        'optSelectQuery
        '
        resources.ApplyResources(Me.optSelectQuery, "optSelectQuery")
        Me.optSelectQuery.Name = "optSelectQuery"
        Me.optSelectQuery.TabStop = True
        Me.optSelectQuery.UseVisualStyleBackColor = True
        '
        'frmAdvancedDebugging
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmAdvancedDebugging"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents quitToolbarButton As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents optNativeInsertUpdateDeleteQuery As RadioButton
    Friend WithEvents optSelectQuery As RadioButton
    Friend WithEvents cmdSubmit As Button
    Friend WithEvents txtQuery As TextBox
    Friend WithEvents txtLog As TextBox
    Friend WithEvents chkLoop As CheckBox
    Friend WithEvents chkDisplay3Key As CheckBox
    Friend WithEvents chkDisplay2Key As CheckBox
    Friend WithEvents chkDisplay1Key As CheckBox
    Friend WithEvents chkDisplay0Key As CheckBox
    Friend WithEvents chkClear As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPassword As TextBox
End Class
