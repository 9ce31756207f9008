<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlterInventoryItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlterInventoryItem))
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.txtCostUnit = New System.Windows.Forms.TextBox()
        Me.lblCostUnit = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.calBeginningInventoryAsOn = New System.Windows.Forms.DateTimePicker()
        Me.lblBeginningInventoryAsOn = New System.Windows.Forms.Label()
        Me.cmbUnitsOfMeasure = New System.Windows.Forms.ListBox()
        Me.lblUnitsOfMeasure = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveAlterInventoryItem = New System.Windows.Forms.Button()
        Me.lblSelectInventoryItem = New System.Windows.Forms.Label()
        Me.cmdDeleteInventoryItemDelete = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorySubcategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewUnitOfMeasureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbItemSubCategory = New System.Windows.Forms.ComboBox()
        Me.cmbItemCategory = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbInventoryItems = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdViewItemImage = New System.Windows.Forms.Button()
        Me.cmdDeleteItemImage = New System.Windows.Forms.Button()
        Me.cmdBrowseItemImage = New System.Windows.Forms.Button()
        Me.txtItemImagePath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtItemDescription = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtValue
        '
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue.Location = New System.Drawing.Point(251, 301)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.ReadOnly = True
        Me.txtValue.Size = New System.Drawing.Size(256, 29)
        Me.txtValue.TabIndex = 6
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue.Location = New System.Drawing.Point(16, 301)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(210, 21)
        Me.lblValue.TabIndex = 33
        Me.lblValue.Text = "Value (Beginning Inventory) :"
        '
        'txtCostUnit
        '
        Me.txtCostUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostUnit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostUnit.Location = New System.Drawing.Point(251, 269)
        Me.txtCostUnit.Name = "txtCostUnit"
        Me.txtCostUnit.Size = New System.Drawing.Size(256, 29)
        Me.txtCostUnit.TabIndex = 4
        Me.txtCostUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCostUnit
        '
        Me.lblCostUnit.AutoSize = True
        Me.lblCostUnit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostUnit.Location = New System.Drawing.Point(145, 269)
        Me.lblCostUnit.Name = "lblCostUnit"
        Me.lblCostUnit.Size = New System.Drawing.Size(83, 21)
        Me.lblCostUnit.TabIndex = 31
        Me.lblCostUnit.Text = "Cost/Unit :"
        '
        'txtQuantity
        '
        Me.txtQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuantity.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantity.Location = New System.Drawing.Point(251, 237)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(256, 29)
        Me.txtQuantity.TabIndex = 3
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuantity.Location = New System.Drawing.Point(152, 240)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(77, 21)
        Me.lblQuantity.TabIndex = 29
        Me.lblQuantity.Text = "Quantity :"
        '
        'calBeginningInventoryAsOn
        '
        Me.calBeginningInventoryAsOn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calBeginningInventoryAsOn.Location = New System.Drawing.Point(251, 134)
        Me.calBeginningInventoryAsOn.Name = "calBeginningInventoryAsOn"
        Me.calBeginningInventoryAsOn.Size = New System.Drawing.Size(256, 29)
        Me.calBeginningInventoryAsOn.TabIndex = 1
        '
        'lblBeginningInventoryAsOn
        '
        Me.lblBeginningInventoryAsOn.AutoSize = True
        Me.lblBeginningInventoryAsOn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeginningInventoryAsOn.Location = New System.Drawing.Point(23, 134)
        Me.lblBeginningInventoryAsOn.Name = "lblBeginningInventoryAsOn"
        Me.lblBeginningInventoryAsOn.Size = New System.Drawing.Size(203, 21)
        Me.lblBeginningInventoryAsOn.TabIndex = 27
        Me.lblBeginningInventoryAsOn.Text = "Beginning Inventory As On :"
        '
        'cmbUnitsOfMeasure
        '
        Me.cmbUnitsOfMeasure.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnitsOfMeasure.FormattingEnabled = True
        Me.cmbUnitsOfMeasure.ItemHeight = 21
        Me.cmbUnitsOfMeasure.Location = New System.Drawing.Point(251, 168)
        Me.cmbUnitsOfMeasure.Name = "cmbUnitsOfMeasure"
        Me.cmbUnitsOfMeasure.Size = New System.Drawing.Size(256, 67)
        Me.cmbUnitsOfMeasure.TabIndex = 2
        '
        'lblUnitsOfMeasure
        '
        Me.lblUnitsOfMeasure.AutoSize = True
        Me.lblUnitsOfMeasure.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitsOfMeasure.Location = New System.Drawing.Point(87, 168)
        Me.lblUnitsOfMeasure.Name = "lblUnitsOfMeasure"
        Me.lblUnitsOfMeasure.Size = New System.Drawing.Size(138, 21)
        Me.lblUnitsOfMeasure.TabIndex = 25
        Me.lblUnitsOfMeasure.Text = "Units Of Measure :"
        '
        'txtItemName
        '
        Me.txtItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Location = New System.Drawing.Point(251, 98)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(256, 29)
        Me.txtItemName.TabIndex = 0
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemName.Location = New System.Drawing.Point(133, 98)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(94, 21)
        Me.lblItemName.TabIndex = 23
        Me.lblItemName.Text = "Item Name :"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderSize = 0
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(12, 531)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(134, 38)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Ctrl+Q: Exit"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveAlterInventoryItem
        '
        Me.cmdSaveAlterInventoryItem.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveAlterInventoryItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSaveAlterInventoryItem.FlatAppearance.BorderSize = 0
        Me.cmdSaveAlterInventoryItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveAlterInventoryItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAlterInventoryItem.Location = New System.Drawing.Point(374, 531)
        Me.cmdSaveAlterInventoryItem.Name = "cmdSaveAlterInventoryItem"
        Me.cmdSaveAlterInventoryItem.Size = New System.Drawing.Size(134, 38)
        Me.cmdSaveAlterInventoryItem.TabIndex = 8
        Me.cmdSaveAlterInventoryItem.Text = "Enter: Save"
        Me.cmdSaveAlterInventoryItem.UseVisualStyleBackColor = False
        '
        'lblSelectInventoryItem
        '
        Me.lblSelectInventoryItem.AutoSize = True
        Me.lblSelectInventoryItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectInventoryItem.Location = New System.Drawing.Point(61, 29)
        Me.lblSelectInventoryItem.Name = "lblSelectInventoryItem"
        Me.lblSelectInventoryItem.Size = New System.Drawing.Size(163, 21)
        Me.lblSelectInventoryItem.TabIndex = 35
        Me.lblSelectInventoryItem.Text = "Select Inventory Item :"
        Me.lblSelectInventoryItem.Visible = False
        '
        'cmdDeleteInventoryItemDelete
        '
        Me.cmdDeleteInventoryItemDelete.BackColor = System.Drawing.Color.Brown
        Me.cmdDeleteInventoryItemDelete.FlatAppearance.BorderSize = 0
        Me.cmdDeleteInventoryItemDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDeleteInventoryItemDelete.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteInventoryItemDelete.Location = New System.Drawing.Point(188, 565)
        Me.cmdDeleteInventoryItemDelete.Name = "cmdDeleteInventoryItemDelete"
        Me.cmdDeleteInventoryItemDelete.Size = New System.Drawing.Size(134, 38)
        Me.cmdDeleteInventoryItemDelete.TabIndex = 10
        Me.cmdDeleteInventoryItemDelete.Text = "Alt+D: &Delete"
        Me.cmdDeleteInventoryItemDelete.UseVisualStyleBackColor = False
        Me.cmdDeleteInventoryItemDelete.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CreateToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(485, 24)
        Me.MenuStrip1.TabIndex = 37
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
        'CreateToolStripMenuItem
        '
        Me.CreateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategorySubcategoryToolStripMenuItem, Me.NewUnitOfMeasureToolStripMenuItem})
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        Me.CreateToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.CreateToolStripMenuItem.Text = "Create"
        '
        'CategorySubcategoryToolStripMenuItem
        '
        Me.CategorySubcategoryToolStripMenuItem.Name = "CategorySubcategoryToolStripMenuItem"
        Me.CategorySubcategoryToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.CategorySubcategoryToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CategorySubcategoryToolStripMenuItem.Text = "Category/Subcategory"
        '
        'NewUnitOfMeasureToolStripMenuItem
        '
        Me.NewUnitOfMeasureToolStripMenuItem.Name = "NewUnitOfMeasureToolStripMenuItem"
        Me.NewUnitOfMeasureToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.NewUnitOfMeasureToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.NewUnitOfMeasureToolStripMenuItem.Text = "New Unit Of Measure"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        '
        'cmbItemSubCategory
        '
        Me.cmbItemSubCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemSubCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemSubCategory.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemSubCategory.FormattingEnabled = True
        Me.cmbItemSubCategory.Location = New System.Drawing.Point(250, 425)
        Me.cmbItemSubCategory.Name = "cmbItemSubCategory"
        Me.cmbItemSubCategory.Size = New System.Drawing.Size(256, 29)
        Me.cmbItemSubCategory.TabIndex = 7
        '
        'cmbItemCategory
        '
        Me.cmbItemCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemCategory.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemCategory.FormattingEnabled = True
        Me.cmbItemCategory.Location = New System.Drawing.Point(251, 390)
        Me.cmbItemCategory.Name = "cmbItemCategory"
        Me.cmbItemCategory.Size = New System.Drawing.Size(256, 29)
        Me.cmbItemCategory.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(107, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 21)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Item Category :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(84, 426)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 21)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Item Subcategory :"
        '
        'cmbInventoryItems
        '
        Me.cmbInventoryItems.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbInventoryItems.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbInventoryItems.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInventoryItems.FormattingEnabled = True
        Me.cmbInventoryItems.Location = New System.Drawing.Point(251, 28)
        Me.cmbInventoryItems.Name = "cmbInventoryItems"
        Me.cmbInventoryItems.Size = New System.Drawing.Size(256, 29)
        Me.cmbInventoryItems.TabIndex = 42
        Me.cmbInventoryItems.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdViewItemImage)
        Me.GroupBox1.Controls.Add(Me.cmdDeleteItemImage)
        Me.GroupBox1.Controls.Add(Me.cmdBrowseItemImage)
        Me.GroupBox1.Controls.Add(Me.txtItemImagePath)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 458)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 67)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        '
        'cmdViewItemImage
        '
        Me.cmdViewItemImage.Location = New System.Drawing.Point(322, 44)
        Me.cmdViewItemImage.Name = "cmdViewItemImage"
        Me.cmdViewItemImage.Size = New System.Drawing.Size(63, 23)
        Me.cmdViewItemImage.TabIndex = 11
        Me.cmdViewItemImage.Text = "View"
        Me.cmdViewItemImage.UseVisualStyleBackColor = True
        '
        'cmdDeleteItemImage
        '
        Me.cmdDeleteItemImage.Location = New System.Drawing.Point(390, 44)
        Me.cmdDeleteItemImage.Name = "cmdDeleteItemImage"
        Me.cmdDeleteItemImage.Size = New System.Drawing.Size(75, 23)
        Me.cmdDeleteItemImage.TabIndex = 12
        Me.cmdDeleteItemImage.Text = "Delete"
        Me.cmdDeleteItemImage.UseVisualStyleBackColor = True
        '
        'cmdBrowseItemImage
        '
        Me.cmdBrowseItemImage.Location = New System.Drawing.Point(237, 44)
        Me.cmdBrowseItemImage.Name = "cmdBrowseItemImage"
        Me.cmdBrowseItemImage.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowseItemImage.TabIndex = 7
        Me.cmdBrowseItemImage.Text = "Browse"
        Me.cmdBrowseItemImage.UseVisualStyleBackColor = True
        '
        'txtItemImagePath
        '
        Me.txtItemImagePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemImagePath.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemImagePath.Location = New System.Drawing.Point(241, 12)
        Me.txtItemImagePath.Name = "txtItemImagePath"
        Me.txtItemImagePath.ReadOnly = True
        Me.txtItemImagePath.Size = New System.Drawing.Size(256, 29)
        Me.txtItemImagePath.TabIndex = 27
        Me.txtItemImagePath.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(120, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 21)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Item Image :"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "image"
        Me.OpenFileDialog1.Filter = "Picture Files|*.jpg;*.png"
        '
        'txtItemDescription
        '
        Me.txtItemDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemDescription.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemDescription.Location = New System.Drawing.Point(250, 342)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(256, 29)
        Me.txtItemDescription.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(94, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 21)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Item Description :"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(519, 25)
        Me.ToolStrip2.TabIndex = 47
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripButton1.Text = "Alt+M: Category/Subcategory"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(161, 22)
        Me.ToolStripButton2.Text = "Alt+U: New Unit Of Measure"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(124, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(382, 17)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Press ENTER to move forward && SHIFT+ENTER to move back."
        '
        'frmAlterInventoryItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(519, 571)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtItemDescription)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbInventoryItems)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmbItemSubCategory)
        Me.Controls.Add(Me.cmbItemCategory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdDeleteInventoryItemDelete)
        Me.Controls.Add(Me.lblSelectInventoryItem)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.txtCostUnit)
        Me.Controls.Add(Me.lblCostUnit)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.calBeginningInventoryAsOn)
        Me.Controls.Add(Me.lblBeginningInventoryAsOn)
        Me.Controls.Add(Me.cmbUnitsOfMeasure)
        Me.Controls.Add(Me.lblUnitsOfMeasure)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.cmdSaveAlterInventoryItem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAlterInventoryItem"
        Me.Text = "Alter Inventory Item"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents txtCostUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblCostUnit As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents calBeginningInventoryAsOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBeginningInventoryAsOn As System.Windows.Forms.Label
    Friend WithEvents cmbUnitsOfMeasure As System.Windows.Forms.ListBox
    Friend WithEvents lblUnitsOfMeasure As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAlterInventoryItem As System.Windows.Forms.Button
    Friend WithEvents lblSelectInventoryItem As System.Windows.Forms.Label
    Friend WithEvents cmdDeleteInventoryItemDelete As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbItemSubCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbInventoryItems As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdViewItemImage As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteItemImage As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseItemImage As System.Windows.Forms.Button
    Friend WithEvents txtItemImagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtItemDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategorySubcategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewUnitOfMeasureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
