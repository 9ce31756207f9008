<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateDuplicateCompany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateDuplicateCompany))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSourceDB = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.chkSetOpeningBalances = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblAsOnDate = New System.Windows.Forms.Label()
        Me.calAsOn = New System.Windows.Forms.DateTimePicker()
        Me.panelAsOn = New System.Windows.Forms.Panel()
        Me.chkCopyBalancesOfOtherAccounts = New System.Windows.Forms.CheckBox()
        Me.chkCopyBalanceOfCustomerSupplier = New System.Windows.Forms.CheckBox()
        Me.chkCopyBalancesOfInventoryItems = New System.Windows.Forms.CheckBox()
        Me.chkCopyBalancesOfExpenseIncomePurchaseSalePRSR = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdCreateDuplicate = New System.Windows.Forms.Button()
        Me.cmdBrowseSave = New System.Windows.Forms.Button()
        Me.txtDuplicateDB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblLog2 = New System.Windows.Forms.Label()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.panelAsOn.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSourceDB
        '
        resources.ApplyResources(Me.txtSourceDB, "txtSourceDB")
        Me.txtSourceDB.Name = "txtSourceDB"
        Me.txtSourceDB.ReadOnly = True
        '
        'cmdBrowse
        '
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'chkSetOpeningBalances
        '
        resources.ApplyResources(Me.chkSetOpeningBalances, "chkSetOpeningBalances")
        Me.chkSetOpeningBalances.Name = "chkSetOpeningBalances"
        Me.chkSetOpeningBalances.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "company.db_BookKeeper_Backup"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'lblAsOnDate
        '
        resources.ApplyResources(Me.lblAsOnDate, "lblAsOnDate")
        Me.lblAsOnDate.Name = "lblAsOnDate"
        '
        'calAsOn
        '
        resources.ApplyResources(Me.calAsOn, "calAsOn")
        Me.calAsOn.Name = "calAsOn"
        '
        'panelAsOn
        '
        resources.ApplyResources(Me.panelAsOn, "panelAsOn")
        Me.panelAsOn.Controls.Add(Me.chkCopyBalancesOfOtherAccounts)
        Me.panelAsOn.Controls.Add(Me.chkCopyBalanceOfCustomerSupplier)
        Me.panelAsOn.Controls.Add(Me.chkCopyBalancesOfInventoryItems)
        Me.panelAsOn.Controls.Add(Me.chkCopyBalancesOfExpenseIncomePurchaseSalePRSR)
        Me.panelAsOn.Controls.Add(Me.calAsOn)
        Me.panelAsOn.Controls.Add(Me.lblAsOnDate)
        Me.panelAsOn.Name = "panelAsOn"
        '
        'chkCopyBalancesOfOtherAccounts
        '
        resources.ApplyResources(Me.chkCopyBalancesOfOtherAccounts, "chkCopyBalancesOfOtherAccounts")
        Me.chkCopyBalancesOfOtherAccounts.Name = "chkCopyBalancesOfOtherAccounts"
        Me.chkCopyBalancesOfOtherAccounts.UseVisualStyleBackColor = True
        '
        'chkCopyBalanceOfCustomerSupplier
        '
        resources.ApplyResources(Me.chkCopyBalanceOfCustomerSupplier, "chkCopyBalanceOfCustomerSupplier")
        Me.chkCopyBalanceOfCustomerSupplier.Name = "chkCopyBalanceOfCustomerSupplier"
        Me.chkCopyBalanceOfCustomerSupplier.UseVisualStyleBackColor = True
        '
        'chkCopyBalancesOfInventoryItems
        '
        resources.ApplyResources(Me.chkCopyBalancesOfInventoryItems, "chkCopyBalancesOfInventoryItems")
        Me.chkCopyBalancesOfInventoryItems.Name = "chkCopyBalancesOfInventoryItems"
        Me.chkCopyBalancesOfInventoryItems.UseVisualStyleBackColor = True
        '
        'chkCopyBalancesOfExpenseIncomePurchaseSalePRSR
        '
        resources.ApplyResources(Me.chkCopyBalancesOfExpenseIncomePurchaseSalePRSR, "chkCopyBalancesOfExpenseIncomePurchaseSalePRSR")
        Me.chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.Name = "chkCopyBalancesOfExpenseIncomePurchaseSalePRSR"
        Me.chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCreateDuplicate
        '
        resources.ApplyResources(Me.cmdCreateDuplicate, "cmdCreateDuplicate")
        Me.cmdCreateDuplicate.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdCreateDuplicate.FlatAppearance.BorderSize = 0
        Me.cmdCreateDuplicate.Name = "cmdCreateDuplicate"
        Me.cmdCreateDuplicate.UseVisualStyleBackColor = False
        '
        'cmdBrowseSave
        '
        resources.ApplyResources(Me.cmdBrowseSave, "cmdBrowseSave")
        Me.cmdBrowseSave.Name = "cmdBrowseSave"
        Me.cmdBrowseSave.UseVisualStyleBackColor = True
        '
        'txtDuplicateDB
        '
        resources.ApplyResources(Me.txtDuplicateDB, "txtDuplicateDB")
        Me.txtDuplicateDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDuplicateDB.Name = "txtDuplicateDB"
        Me.txtDuplicateDB.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "company.db_BookKeeper_Backup"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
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
        'lblLog2
        '
        resources.ApplyResources(Me.lblLog2, "lblLog2")
        Me.lblLog2.Name = "lblLog2"
        '
        'lblLog
        '
        resources.ApplyResources(Me.lblLog, "lblLog")
        Me.lblLog.Name = "lblLog"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'frmCreateDuplicateCompany
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.lblLog2)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdBrowseSave)
        Me.Controls.Add(Me.txtDuplicateDB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdCreateDuplicate)
        Me.Controls.Add(Me.panelAsOn)
        Me.Controls.Add(Me.chkSetOpeningBalances)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtSourceDB)
        Me.Controls.Add(Me.Label1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCreateDuplicateCompany"
        Me.panelAsOn.ResumeLayout(False)
        Me.panelAsOn.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSourceDB As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents chkSetOpeningBalances As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblAsOnDate As System.Windows.Forms.Label
    Friend WithEvents calAsOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents panelAsOn As System.Windows.Forms.Panel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdCreateDuplicate As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseSave As System.Windows.Forms.Button
    Friend WithEvents txtDuplicateDB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkCopyBalancesOfExpenseIncomePurchaseSalePRSR As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyBalancesOfInventoryItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyBalanceOfCustomerSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyBalancesOfOtherAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents lblLog2 As System.Windows.Forms.Label
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
