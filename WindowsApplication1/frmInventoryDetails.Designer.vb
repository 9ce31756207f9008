<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventoryDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventoryDetails))
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.optItemCategorySubcategory = New System.Windows.Forms.RadioButton()
        Me.cmbItemCategory = New System.Windows.Forms.ComboBox()
        Me.cmbItemSubcategory = New System.Windows.Forms.ComboBox()
        Me.optInventoryItem = New System.Windows.Forms.RadioButton()
        Me.cmbInventoryItemsNew = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.chkShowProfitPercentage = New System.Windows.Forms.CheckBox()
        Me.chkShowZeroStockItem = New System.Windows.Forms.CheckBox()
        Me.chkShowItemImage = New System.Windows.Forms.CheckBox()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.cmbAccountsName1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVoucherType = New System.Windows.Forms.ComboBox()
        Me.chkSalesPerson = New System.Windows.Forms.CheckBox()
        Me.cmbSalesPerson = New System.Windows.Forms.ComboBox()
        Me.lblWarehouseLabel = New System.Windows.Forms.Label()
        Me.cmbWarehouseName = New System.Windows.Forms.ComboBox()
        Me.chkWarehouseWiseOpnCloBal = New System.Windows.Forms.CheckBox()
        Me.panelBatchBranch = New System.Windows.Forms.Panel()
        Me.calExpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblBatchLabel = New System.Windows.Forms.Label()
        Me.chkExpiryDate = New System.Windows.Forms.CheckBox()
        Me.cmbBatchName = New System.Windows.Forms.ComboBox()
        Me.lblBrandLabel = New System.Windows.Forms.Label()
        Me.cmbBrandName = New System.Windows.Forms.ComboBox()
        Me.cmdFetchInventoryItem = New System.Windows.Forms.Button()
        Me.webInventoryItemDetails = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsPDFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewInInternetExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenInMSWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInMSExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemStockLevelEnquiryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.printToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripItemStockLevel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.excelToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.pdfToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.htmlToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.panelOptions.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.panelBatchBranch.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelOptions
        '
        resources.ApplyResources(Me.panelOptions, "panelOptions")
        Me.panelOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.panelOptions.Controls.Add(Me.FlowLayoutPanel1)
        Me.panelOptions.Name = "panelOptions"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.optItemCategorySubcategory)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbItemCategory)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbItemSubcategory)
        Me.FlowLayoutPanel1.Controls.Add(Me.optInventoryItem)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbInventoryItemsNew)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowProfitPercentage)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowZeroStockItem)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkShowItemImage)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblAccountName)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbAccountsName1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbVoucherType)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkSalesPerson)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbSalesPerson)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblWarehouseLabel)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbWarehouseName)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkWarehouseWiseOpnCloBal)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelBatchBranch)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdFetchInventoryItem)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'optItemCategorySubcategory
        '
        Me.optItemCategorySubcategory.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optItemCategorySubcategory, "optItemCategorySubcategory")
        Me.optItemCategorySubcategory.Name = "optItemCategorySubcategory"
        Me.optItemCategorySubcategory.UseVisualStyleBackColor = True
        '
        'cmbItemCategory
        '
        Me.cmbItemCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbItemCategory, "cmbItemCategory")
        Me.cmbItemCategory.FormattingEnabled = True
        Me.cmbItemCategory.Items.AddRange(New Object() {resources.GetString("cmbItemCategory.Items"), resources.GetString("cmbItemCategory.Items1"), resources.GetString("cmbItemCategory.Items2")})
        Me.cmbItemCategory.Name = "cmbItemCategory"
        '
        'cmbItemSubcategory
        '
        Me.cmbItemSubcategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemSubcategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbItemSubcategory, "cmbItemSubcategory")
        Me.cmbItemSubcategory.FormattingEnabled = True
        Me.cmbItemSubcategory.Items.AddRange(New Object() {resources.GetString("cmbItemSubcategory.Items"), resources.GetString("cmbItemSubcategory.Items1"), resources.GetString("cmbItemSubcategory.Items2")})
        Me.cmbItemSubcategory.Name = "cmbItemSubcategory"
        '
        'optInventoryItem
        '
        Me.optInventoryItem.Checked = True
        Me.optInventoryItem.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optInventoryItem, "optInventoryItem")
        Me.optInventoryItem.Name = "optInventoryItem"
        Me.optInventoryItem.TabStop = True
        Me.optInventoryItem.UseVisualStyleBackColor = True
        '
        'cmbInventoryItemsNew
        '
        Me.cmbInventoryItemsNew.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbInventoryItemsNew.AutoCompleteList = CType(resources.GetObject("cmbInventoryItemsNew.AutoCompleteList"), System.Collections.Generic.List(Of String))
        resources.ApplyResources(Me.cmbInventoryItemsNew, "cmbInventoryItemsNew")
        Me.cmbInventoryItemsNew.Name = "cmbInventoryItemsNew"
        Me.cmbInventoryItemsNew.OnEnterSelect = False
        Me.cmbInventoryItemsNew.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbInventoryItemsNew.SelectTextAfterItemSelect = True
        Me.cmbInventoryItemsNew.ShowAutoCompleteOnFocus = False
        '
        'chkShowProfitPercentage
        '
        resources.ApplyResources(Me.chkShowProfitPercentage, "chkShowProfitPercentage")
        Me.chkShowProfitPercentage.ForeColor = System.Drawing.Color.White
        Me.chkShowProfitPercentage.Name = "chkShowProfitPercentage"
        Me.chkShowProfitPercentage.UseVisualStyleBackColor = True
        '
        'chkShowZeroStockItem
        '
        resources.ApplyResources(Me.chkShowZeroStockItem, "chkShowZeroStockItem")
        Me.chkShowZeroStockItem.ForeColor = System.Drawing.Color.White
        Me.chkShowZeroStockItem.Name = "chkShowZeroStockItem"
        Me.chkShowZeroStockItem.UseVisualStyleBackColor = True
        '
        'chkShowItemImage
        '
        resources.ApplyResources(Me.chkShowItemImage, "chkShowItemImage")
        Me.chkShowItemImage.ForeColor = System.Drawing.Color.White
        Me.chkShowItemImage.Name = "chkShowItemImage"
        Me.chkShowItemImage.UseVisualStyleBackColor = True
        '
        'lblAccountName
        '
        resources.ApplyResources(Me.lblAccountName, "lblAccountName")
        Me.lblAccountName.ForeColor = System.Drawing.Color.White
        Me.lblAccountName.Name = "lblAccountName"
        '
        'cmbAccountsName1
        '
        Me.cmbAccountsName1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbAccountsName1.AutoCompleteList = CType(resources.GetObject("cmbAccountsName1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbAccountsName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.cmbAccountsName1, "cmbAccountsName1")
        Me.cmbAccountsName1.Name = "cmbAccountsName1"
        Me.cmbAccountsName1.OnEnterSelect = False
        Me.cmbAccountsName1.SelectionMethods = WindowsApplication1.clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbAccountsName1.SelectTextAfterItemSelect = True
        Me.cmbAccountsName1.ShowAutoCompleteOnFocus = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'cmbVoucherType
        '
        Me.cmbVoucherType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbVoucherType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbVoucherType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbVoucherType, "cmbVoucherType")
        Me.cmbVoucherType.Name = "cmbVoucherType"
        '
        'chkSalesPerson
        '
        resources.ApplyResources(Me.chkSalesPerson, "chkSalesPerson")
        Me.chkSalesPerson.ForeColor = System.Drawing.Color.White
        Me.chkSalesPerson.Name = "chkSalesPerson"
        Me.chkSalesPerson.UseVisualStyleBackColor = True
        '
        'cmbSalesPerson
        '
        Me.cmbSalesPerson.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSalesPerson.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbSalesPerson, "cmbSalesPerson")
        Me.cmbSalesPerson.FormattingEnabled = True
        Me.cmbSalesPerson.Name = "cmbSalesPerson"
        '
        'lblWarehouseLabel
        '
        resources.ApplyResources(Me.lblWarehouseLabel, "lblWarehouseLabel")
        Me.lblWarehouseLabel.ForeColor = System.Drawing.Color.White
        Me.lblWarehouseLabel.Name = "lblWarehouseLabel"
        '
        'cmbWarehouseName
        '
        Me.cmbWarehouseName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWarehouseName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWarehouseName.FormattingEnabled = True
        resources.ApplyResources(Me.cmbWarehouseName, "cmbWarehouseName")
        Me.cmbWarehouseName.Name = "cmbWarehouseName"
        '
        'chkWarehouseWiseOpnCloBal
        '
        resources.ApplyResources(Me.chkWarehouseWiseOpnCloBal, "chkWarehouseWiseOpnCloBal")
        Me.chkWarehouseWiseOpnCloBal.ForeColor = System.Drawing.Color.White
        Me.chkWarehouseWiseOpnCloBal.Name = "chkWarehouseWiseOpnCloBal"
        Me.chkWarehouseWiseOpnCloBal.UseVisualStyleBackColor = True
        '
        'panelBatchBranch
        '
        Me.panelBatchBranch.Controls.Add(Me.calExpDate)
        Me.panelBatchBranch.Controls.Add(Me.lblBatchLabel)
        Me.panelBatchBranch.Controls.Add(Me.chkExpiryDate)
        Me.panelBatchBranch.Controls.Add(Me.cmbBatchName)
        Me.panelBatchBranch.Controls.Add(Me.lblBrandLabel)
        Me.panelBatchBranch.Controls.Add(Me.cmbBrandName)
        resources.ApplyResources(Me.panelBatchBranch, "panelBatchBranch")
        Me.panelBatchBranch.Name = "panelBatchBranch"
        '
        'calExpDate
        '
        resources.ApplyResources(Me.calExpDate, "calExpDate")
        Me.calExpDate.Name = "calExpDate"
        '
        'lblBatchLabel
        '
        resources.ApplyResources(Me.lblBatchLabel, "lblBatchLabel")
        Me.lblBatchLabel.ForeColor = System.Drawing.Color.White
        Me.lblBatchLabel.Name = "lblBatchLabel"
        '
        'chkExpiryDate
        '
        resources.ApplyResources(Me.chkExpiryDate, "chkExpiryDate")
        Me.chkExpiryDate.ForeColor = System.Drawing.Color.White
        Me.chkExpiryDate.Name = "chkExpiryDate"
        Me.chkExpiryDate.UseVisualStyleBackColor = True
        '
        'cmbBatchName
        '
        Me.cmbBatchName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbBatchName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbBatchName, "cmbBatchName")
        Me.cmbBatchName.FormattingEnabled = True
        Me.cmbBatchName.Items.AddRange(New Object() {resources.GetString("cmbBatchName.Items"), resources.GetString("cmbBatchName.Items1"), resources.GetString("cmbBatchName.Items2")})
        Me.cmbBatchName.Name = "cmbBatchName"
        '
        'lblBrandLabel
        '
        resources.ApplyResources(Me.lblBrandLabel, "lblBrandLabel")
        Me.lblBrandLabel.ForeColor = System.Drawing.Color.White
        Me.lblBrandLabel.Name = "lblBrandLabel"
        '
        'cmbBrandName
        '
        Me.cmbBrandName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbBrandName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbBrandName, "cmbBrandName")
        Me.cmbBrandName.FormattingEnabled = True
        Me.cmbBrandName.Items.AddRange(New Object() {resources.GetString("cmbBrandName.Items"), resources.GetString("cmbBrandName.Items1"), resources.GetString("cmbBrandName.Items2")})
        Me.cmbBrandName.Name = "cmbBrandName"
        '
        'cmdFetchInventoryItem
        '
        Me.cmdFetchInventoryItem.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdFetchInventoryItem, "cmdFetchInventoryItem")
        Me.cmdFetchInventoryItem.ForeColor = System.Drawing.Color.White
        Me.cmdFetchInventoryItem.Name = "cmdFetchInventoryItem"
        Me.cmdFetchInventoryItem.UseVisualStyleBackColor = True
        '
        'webInventoryItemDetails
        '
        resources.ApplyResources(Me.webInventoryItemDetails, "webInventoryItemDetails")
        Me.webInventoryItemDetails.IsWebBrowserContextMenuEnabled = False
        Me.webInventoryItemDetails.Name = "webInventoryItemDetails"
        Me.webInventoryItemDetails.ScriptErrorsSuppressed = True
        Me.webInventoryItemDetails.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreviewInInternetExplorerToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpenInMSWordToolStripMenuItem, Me.OpenInMSExcelToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExportAsToolStripMenuItem
        '
        Me.ExportAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsPDFToolStripMenuItem1})
        Me.ExportAsToolStripMenuItem.Name = "ExportAsToolStripMenuItem"
        resources.ApplyResources(Me.ExportAsToolStripMenuItem, "ExportAsToolStripMenuItem")
        '
        'ExportAsPDFToolStripMenuItem1
        '
        Me.ExportAsPDFToolStripMenuItem1.Name = "ExportAsPDFToolStripMenuItem1"
        resources.ApplyResources(Me.ExportAsPDFToolStripMenuItem1, "ExportAsPDFToolStripMenuItem1")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'PreviewInInternetExplorerToolStripMenuItem
        '
        Me.PreviewInInternetExplorerToolStripMenuItem.Name = "PreviewInInternetExplorerToolStripMenuItem"
        resources.ApplyResources(Me.PreviewInInternetExplorerToolStripMenuItem, "PreviewInInternetExplorerToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'OpenInMSWordToolStripMenuItem
        '
        Me.OpenInMSWordToolStripMenuItem.Name = "OpenInMSWordToolStripMenuItem"
        resources.ApplyResources(Me.OpenInMSWordToolStripMenuItem, "OpenInMSWordToolStripMenuItem")
        '
        'OpenInMSExcelToolStripMenuItem
        '
        Me.OpenInMSExcelToolStripMenuItem.Name = "OpenInMSExcelToolStripMenuItem"
        resources.ApplyResources(Me.OpenInMSExcelToolStripMenuItem, "OpenInMSExcelToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeToolStripMenuItem, Me.ItemStockLevelEnquiryToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        '
        'ChangeToolStripMenuItem
        '
        Me.ChangeToolStripMenuItem.Name = "ChangeToolStripMenuItem"
        resources.ApplyResources(Me.ChangeToolStripMenuItem, "ChangeToolStripMenuItem")
        '
        'ItemStockLevelEnquiryToolStripMenuItem
        '
        Me.ItemStockLevelEnquiryToolStripMenuItem.Name = "ItemStockLevelEnquiryToolStripMenuItem"
        resources.ApplyResources(Me.ItemStockLevelEnquiryToolStripMenuItem, "ItemStockLevelEnquiryToolStripMenuItem")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2, Me.printToolbarButton, Me.toolStripSeparator, Me.toolStripItemStockLevel, Me.ToolStripSeparator1, Me.excelToolbarButton, Me.ToolStripSeparator3, Me.pdfToolbarButton, Me.ToolStripSeparator4, Me.htmlToolbarButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'printToolbarButton
        '
        resources.ApplyResources(Me.printToolbarButton, "printToolbarButton")
        Me.printToolbarButton.Name = "printToolbarButton"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'toolStripItemStockLevel
        '
        resources.ApplyResources(Me.toolStripItemStockLevel, "toolStripItemStockLevel")
        Me.toolStripItemStockLevel.Name = "toolStripItemStockLevel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'excelToolbarButton
        '
        resources.ApplyResources(Me.excelToolbarButton, "excelToolbarButton")
        Me.excelToolbarButton.Name = "excelToolbarButton"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'pdfToolbarButton
        '
        resources.ApplyResources(Me.pdfToolbarButton, "pdfToolbarButton")
        Me.pdfToolbarButton.Name = "pdfToolbarButton"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'htmlToolbarButton
        '
        resources.ApplyResources(Me.htmlToolbarButton, "htmlToolbarButton")
        Me.htmlToolbarButton.Name = "htmlToolbarButton"
        '
        'frmInventoryDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.panelOptions)
        Me.Controls.Add(Me.webInventoryItemDetails)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmInventoryDetails"
        Me.panelOptions.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.panelBatchBranch.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelOptions As System.Windows.Forms.Panel
    Friend WithEvents cmdFetchInventoryItem As System.Windows.Forms.Button
    Friend WithEvents webInventoryItemDetails As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewInInternetExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsPDFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInMSWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInMSExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents printToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents excelToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pdfToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents htmlToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkShowProfitPercentage As System.Windows.Forms.CheckBox
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents chkShowItemImage As System.Windows.Forms.CheckBox
    Friend WithEvents cmbInventoryItemsNew As clsCustomAutoCompleteTextbox
    Friend WithEvents cmbAccountsName1 As clsCustomAutoCompleteTextbox
    Friend WithEvents cmbVoucherType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbWarehouseName As System.Windows.Forms.ComboBox
    Friend WithEvents lblWarehouseLabel As System.Windows.Forms.Label
    Friend WithEvents optItemCategorySubcategory As System.Windows.Forms.RadioButton
    Friend WithEvents optInventoryItem As System.Windows.Forms.RadioButton
    Friend WithEvents cmbItemSubcategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemCategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowZeroStockItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarehouseWiseOpnCloBal As System.Windows.Forms.CheckBox
    Friend WithEvents ItemStockLevelEnquiryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripItemStockLevel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbBrandName As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBatchName As System.Windows.Forms.ComboBox
    Friend WithEvents lblBrandLabel As System.Windows.Forms.Label
    Friend WithEvents lblBatchLabel As System.Windows.Forms.Label
    Friend WithEvents chkExpiryDate As System.Windows.Forms.CheckBox
    Friend WithEvents calExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbSalesPerson As ComboBox
    Friend WithEvents chkSalesPerson As CheckBox
    Friend WithEvents panelBatchBranch As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
End Class
