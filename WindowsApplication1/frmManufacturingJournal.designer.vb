Partial Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManufacturingJournal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgSourceItems = New System.Windows.Forms.DataGridView()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.dgManufacturedItems = New System.Windows.Forms.DataGridView()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.lblInvoiceNumber = New System.Windows.Forms.Label()
        Me.calVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblVoucherDate = New System.Windows.Forms.Label()
        Me.cmdSaveCreateVoucher = New System.Windows.Forms.Button()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSourceUnitsLeft = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblManufacturedUnitsLeft = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsumedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalValue = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCostOfComponents = New System.Windows.Forms.TextBox()
        Me.txtManufacturingExpense = New System.Windows.Forms.TextBox()
        Me.lblMfgExpense = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblWarehouseWiseQty = New System.Windows.Forms.LinkLabel()
        Me.lblWarehouseWiseQty1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtNepaliDate = New System.Windows.Forms.TextBox()
        Me.txtMultiplier = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdCalculateDiscountPercentage = New System.Windows.Forms.Button()
        Me.cmdSaveMfgTemplate = New System.Windows.Forms.Button()
        Me.cmbMfgTemplate = New System.Windows.Forms.ComboBox()
        Me.lblMfgTemplate = New System.Windows.Forms.Label()
        Me.txtBalanceAmount = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBalancePercentage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbManufacturedItems1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.cmbSourceItems1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgSourceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgManufacturedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Panel1Collapsed = True
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgSourceItems)
        '
        'dgSourceItems
        '
        Me.dgSourceItems.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgSourceItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSourceItems.BackgroundColor = System.Drawing.Color.White
        Me.dgSourceItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgSourceItems, "dgSourceItems")
        Me.dgSourceItems.Name = "dgSourceItems"
        Me.dgSourceItems.RowHeadersVisible = False
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Panel1Collapsed = True
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgManufacturedItems)
        '
        'dgManufacturedItems
        '
        Me.dgManufacturedItems.AllowUserToAddRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgManufacturedItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgManufacturedItems.BackgroundColor = System.Drawing.Color.White
        Me.dgManufacturedItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgManufacturedItems, "dgManufacturedItems")
        Me.dgManufacturedItems.Name = "dgManufacturedItems"
        Me.dgManufacturedItems.RowHeadersVisible = False
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtInvoiceNo, "txtInvoiceNo")
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        '
        'lblInvoiceNumber
        '
        resources.ApplyResources(Me.lblInvoiceNumber, "lblInvoiceNumber")
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        '
        'calVoucherDate
        '
        resources.ApplyResources(Me.calVoucherDate, "calVoucherDate")
        Me.calVoucherDate.Name = "calVoucherDate"
        '
        'lblVoucherDate
        '
        resources.ApplyResources(Me.lblVoucherDate, "lblVoucherDate")
        Me.lblVoucherDate.Name = "lblVoucherDate"
        '
        'cmdSaveCreateVoucher
        '
        resources.ApplyResources(Me.cmdSaveCreateVoucher, "cmdSaveCreateVoucher")
        Me.cmdSaveCreateVoucher.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCreateVoucher.FlatAppearance.BorderSize = 0
        Me.cmdSaveCreateVoucher.Name = "cmdSaveCreateVoucher"
        Me.cmdSaveCreateVoucher.UseVisualStyleBackColor = False
        '
        'txtNarration
        '
        resources.ApplyResources(Me.txtNarration, "txtNarration")
        Me.txtNarration.BackColor = System.Drawing.Color.White
        Me.txtNarration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNarration.Name = "txtNarration"
        '
        'lblNarration
        '
        resources.ApplyResources(Me.lblNarration, "lblNarration")
        Me.lblNarration.Name = "lblNarration"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Name = "Label4"
        '
        'lblSourceUnitsLeft
        '
        resources.ApplyResources(Me.lblSourceUnitsLeft, "lblSourceUnitsLeft")
        Me.lblSourceUnitsLeft.Name = "lblSourceUnitsLeft"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblManufacturedUnitsLeft
        '
        resources.ApplyResources(Me.lblManufacturedUnitsLeft, "lblManufacturedUnitsLeft")
        Me.lblManufacturedUnitsLeft.Name = "lblManufacturedUnitsLeft"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Name = "Label10"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuitToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        resources.ApplyResources(Me.QuitToolStripMenuItem, "QuitToolStripMenuItem")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsumedItemsToolStripMenuItem, Me.ManufacturedItemsToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        '
        'ConsumedItemsToolStripMenuItem
        '
        Me.ConsumedItemsToolStripMenuItem.Name = "ConsumedItemsToolStripMenuItem"
        resources.ApplyResources(Me.ConsumedItemsToolStripMenuItem, "ConsumedItemsToolStripMenuItem")
        '
        'ManufacturedItemsToolStripMenuItem
        '
        Me.ManufacturedItemsToolStripMenuItem.Name = "ManufacturedItemsToolStripMenuItem"
        resources.ApplyResources(Me.ManufacturedItemsToolStripMenuItem, "ManufacturedItemsToolStripMenuItem")
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtTotalValue
        '
        resources.ApplyResources(Me.txtTotalValue, "txtTotalValue")
        Me.txtTotalValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTotalValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalValue.Name = "txtTotalValue"
        Me.txtTotalValue.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtCostOfComponents
        '
        resources.ApplyResources(Me.txtCostOfComponents, "txtCostOfComponents")
        Me.txtCostOfComponents.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCostOfComponents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostOfComponents.Name = "txtCostOfComponents"
        Me.txtCostOfComponents.ReadOnly = True
        '
        'txtManufacturingExpense
        '
        resources.ApplyResources(Me.txtManufacturingExpense, "txtManufacturingExpense")
        Me.txtManufacturingExpense.BackColor = System.Drawing.Color.White
        Me.txtManufacturingExpense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufacturingExpense.Name = "txtManufacturingExpense"
        '
        'lblMfgExpense
        '
        resources.ApplyResources(Me.lblMfgExpense, "lblMfgExpense")
        Me.lblMfgExpense.Name = "lblMfgExpense"
        '
        'lblNote
        '
        resources.ApplyResources(Me.lblNote, "lblNote")
        Me.lblNote.ForeColor = System.Drawing.Color.Brown
        Me.lblNote.Name = "lblNote"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblWarehouseWiseQty
        '
        resources.ApplyResources(Me.lblWarehouseWiseQty, "lblWarehouseWiseQty")
        Me.lblWarehouseWiseQty.Name = "lblWarehouseWiseQty"
        Me.lblWarehouseWiseQty.TabStop = True
        '
        'lblWarehouseWiseQty1
        '
        resources.ApplyResources(Me.lblWarehouseWiseQty1, "lblWarehouseWiseQty1")
        Me.lblWarehouseWiseQty1.Name = "lblWarehouseWiseQty1"
        Me.lblWarehouseWiseQty1.TabStop = True
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'txtNepaliDate
        '
        Me.txtNepaliDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliDate, "txtNepaliDate")
        Me.txtNepaliDate.Name = "txtNepaliDate"
        '
        'txtMultiplier
        '
        resources.ApplyResources(Me.txtMultiplier, "txtMultiplier")
        Me.txtMultiplier.BackColor = System.Drawing.Color.White
        Me.txtMultiplier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMultiplier.Name = "txtMultiplier"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmdCalculateDiscountPercentage
        '
        resources.ApplyResources(Me.cmdCalculateDiscountPercentage, "cmdCalculateDiscountPercentage")
        Me.cmdCalculateDiscountPercentage.BackColor = System.Drawing.Color.Khaki
        Me.cmdCalculateDiscountPercentage.FlatAppearance.BorderSize = 0
        Me.cmdCalculateDiscountPercentage.Name = "cmdCalculateDiscountPercentage"
        Me.cmdCalculateDiscountPercentage.TabStop = False
        Me.cmdCalculateDiscountPercentage.UseVisualStyleBackColor = False
        '
        'cmdSaveMfgTemplate
        '
        resources.ApplyResources(Me.cmdSaveMfgTemplate, "cmdSaveMfgTemplate")
        Me.cmdSaveMfgTemplate.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveMfgTemplate.FlatAppearance.BorderSize = 0
        Me.cmdSaveMfgTemplate.Name = "cmdSaveMfgTemplate"
        Me.cmdSaveMfgTemplate.UseVisualStyleBackColor = False
        '
        'cmbMfgTemplate
        '
        Me.cmbMfgTemplate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbMfgTemplate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbMfgTemplate, "cmbMfgTemplate")
        Me.cmbMfgTemplate.FormattingEnabled = True
        Me.cmbMfgTemplate.Name = "cmbMfgTemplate"
        '
        'lblMfgTemplate
        '
        resources.ApplyResources(Me.lblMfgTemplate, "lblMfgTemplate")
        Me.lblMfgTemplate.Name = "lblMfgTemplate"
        '
        'txtBalanceAmount
        '
        resources.ApplyResources(Me.txtBalanceAmount, "txtBalanceAmount")
        Me.txtBalanceAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBalanceAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalanceAmount.Name = "txtBalanceAmount"
        Me.txtBalanceAmount.ReadOnly = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtBalancePercentage
        '
        resources.ApplyResources(Me.txtBalancePercentage, "txtBalancePercentage")
        Me.txtBalancePercentage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtBalancePercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalancePercentage.Name = "txtBalancePercentage"
        Me.txtBalancePercentage.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmbManufacturedItems1
        '
        resources.ApplyResources(Me.cmbManufacturedItems1, "cmbManufacturedItems1")
        Me.cmbManufacturedItems1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbManufacturedItems1.AutoCompleteList = CType(resources.GetObject("cmbManufacturedItems1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbManufacturedItems1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmbManufacturedItems1.Name = "cmbManufacturedItems1"
        Me.cmbManufacturedItems1.OnEnterSelect = False
        Me.cmbManufacturedItems1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbManufacturedItems1.SelectTextAfterItemSelect = True
        Me.cmbManufacturedItems1.ShowAutoCompleteOnFocus = False
        '
        'cmbSourceItems1
        '
        Me.cmbSourceItems1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbSourceItems1.AutoCompleteList = CType(resources.GetObject("cmbSourceItems1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbSourceItems1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.cmbSourceItems1, "cmbSourceItems1")
        Me.cmbSourceItems1.Name = "cmbSourceItems1"
        Me.cmbSourceItems1.OnEnterSelect = False
        Me.cmbSourceItems1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbSourceItems1.SelectTextAfterItemSelect = True
        Me.cmbSourceItems1.ShowAutoCompleteOnFocus = False
        '
        'frmManufacturingJournal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.txtBalancePercentage)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtBalanceAmount)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblMfgTemplate)
        Me.Controls.Add(Me.cmbMfgTemplate)
        Me.Controls.Add(Me.cmdSaveMfgTemplate)
        Me.Controls.Add(Me.cmdCalculateDiscountPercentage)
        Me.Controls.Add(Me.txtMultiplier)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNepaliDate)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmbManufacturedItems1)
        Me.Controls.Add(Me.cmbSourceItems1)
        Me.Controls.Add(Me.lblWarehouseWiseQty1)
        Me.Controls.Add(Me.lblWarehouseWiseQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.txtManufacturingExpense)
        Me.Controls.Add(Me.lblMfgExpense)
        Me.Controls.Add(Me.txtCostOfComponents)
        Me.Controls.Add(Me.lblManufacturedUnitsLeft)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblSourceUnitsLeft)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTotalValue)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cmdSaveCreateVoucher)
        Me.Controls.Add(Me.txtNarration)
        Me.Controls.Add(Me.lblNarration)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtInvoiceNo)
        Me.Controls.Add(Me.lblInvoiceNumber)
        Me.Controls.Add(Me.calVoucherDate)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmManufacturingJournal"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgSourceItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgManufacturedItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Friend WithEvents calVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents cmdSaveCreateVoucher As System.Windows.Forms.Button
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
