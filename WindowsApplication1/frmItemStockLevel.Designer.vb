<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemStockLevel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItemStockLevel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContinueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSelectInventoryItem = New System.Windows.Forms.Label()
        Me.lblItemHistory = New System.Windows.Forms.LinkLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.imgItemImage = New System.Windows.Forms.PictureBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmdSearchInItems = New System.Windows.Forms.Button()
        Me.txtBatch = New System.Windows.Forms.TextBox()
        Me.rdoSearchByBatch = New System.Windows.Forms.RadioButton()
        Me.rdoSearchByItem = New System.Windows.Forms.RadioButton()
        Me.cmbInventoryItem1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.ContinueToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ItemHistoryToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ContinueToolStripMenuItem
        '
        resources.ApplyResources(Me.ContinueToolStripMenuItem, "ContinueToolStripMenuItem")
        Me.ContinueToolStripMenuItem.Name = "ContinueToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'ItemHistoryToolStripMenuItem
        '
        resources.ApplyResources(Me.ItemHistoryToolStripMenuItem, "ItemHistoryToolStripMenuItem")
        Me.ItemHistoryToolStripMenuItem.Name = "ItemHistoryToolStripMenuItem"
        '
        'lblSelectInventoryItem
        '
        resources.ApplyResources(Me.lblSelectInventoryItem, "lblSelectInventoryItem")
        Me.lblSelectInventoryItem.Name = "lblSelectInventoryItem"
        '
        'lblItemHistory
        '
        resources.ApplyResources(Me.lblItemHistory, "lblItemHistory")
        Me.lblItemHistory.Name = "lblItemHistory"
        Me.lblItemHistory.TabStop = True
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle2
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
        'imgItemImage
        '
        resources.ApplyResources(Me.imgItemImage, "imgItemImage")
        Me.imgItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgItemImage.Name = "imgItemImage"
        Me.imgItemImage.TabStop = False
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Name = "Label15"
        '
        'cmdSearchInItems
        '
        resources.ApplyResources(Me.cmdSearchInItems, "cmdSearchInItems")
        Me.cmdSearchInItems.Name = "cmdSearchInItems"
        Me.cmdSearchInItems.UseVisualStyleBackColor = True
        '
        'txtBatch
        '
        resources.ApplyResources(Me.txtBatch, "txtBatch")
        Me.txtBatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBatch.Name = "txtBatch"
        '
        'rdoSearchByBatch
        '
        resources.ApplyResources(Me.rdoSearchByBatch, "rdoSearchByBatch")
        Me.rdoSearchByBatch.Name = "rdoSearchByBatch"
        Me.rdoSearchByBatch.UseVisualStyleBackColor = True
        '
        'rdoSearchByItem
        '
        resources.ApplyResources(Me.rdoSearchByItem, "rdoSearchByItem")
        Me.rdoSearchByItem.Checked = True
        Me.rdoSearchByItem.Name = "rdoSearchByItem"
        Me.rdoSearchByItem.TabStop = True
        Me.rdoSearchByItem.UseVisualStyleBackColor = True
        '
        'cmbInventoryItem1
        '
        Me.cmbInventoryItem1.AcceptsTab = True
        resources.ApplyResources(Me.cmbInventoryItem1, "cmbInventoryItem1")
        Me.cmbInventoryItem1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbInventoryItem1.AutoCompleteList = CType(resources.GetObject("cmbInventoryItem1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbInventoryItem1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmbInventoryItem1.Name = "cmbInventoryItem1"
        Me.cmbInventoryItem1.OnEnterSelect = False
        Me.cmbInventoryItem1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbInventoryItem1.SelectTextAfterItemSelect = True
        Me.cmbInventoryItem1.ShowAutoCompleteOnFocus = False
        '
        'frmItemStockLevel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.rdoSearchByBatch)
        Me.Controls.Add(Me.rdoSearchByItem)
        Me.Controls.Add(Me.txtBatch)
        Me.Controls.Add(Me.cmdSearchInItems)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.imgItemImage)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblItemHistory)
        Me.Controls.Add(Me.cmbInventoryItem1)
        Me.Controls.Add(Me.lblSelectInventoryItem)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmItemStockLevel"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgItemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbInventoryItem1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents lblSelectInventoryItem As System.Windows.Forms.Label
    Friend WithEvents lblItemHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents imgItemImage As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ItemHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSearchInItems As System.Windows.Forms.Button
    Friend WithEvents txtBatch As System.Windows.Forms.TextBox
    Friend WithEvents rdoSearchByBatch As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchByItem As System.Windows.Forms.RadioButton
End Class
