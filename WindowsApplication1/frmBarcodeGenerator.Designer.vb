<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarcodeGenerator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarcodeGenerator))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpBarcodeSelection = New System.Windows.Forms.GroupBox()
        Me.txtSearchInventoryItem = New System.Windows.Forms.TextBox()
        Me.lblSearchInventoryItem = New System.Windows.Forms.Label()
        Me.dgInventoryItems = New System.Windows.Forms.DataGridView()
        Me.grpCustomLabel = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.nudNoOfLabels = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.rdoAlignRight = New System.Windows.Forms.RadioButton()
        Me.rdoAlignCenter = New System.Windows.Forms.RadioButton()
        Me.rdoAlignLeft = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtL1 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rdoFont3_L1 = New System.Windows.Forms.RadioButton()
        Me.rdoFont1_L1 = New System.Windows.Forms.RadioButton()
        Me.rdoFont2_L1 = New System.Windows.Forms.RadioButton()
        Me.lblItemDesc = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtL2 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rdoFont3_L2 = New System.Windows.Forms.RadioButton()
        Me.rdoFont1_L2 = New System.Windows.Forms.RadioButton()
        Me.rdoFont2_L2 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtL3 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdoFont3_L3 = New System.Windows.Forms.RadioButton()
        Me.rdoFont1_L3 = New System.Windows.Forms.RadioButton()
        Me.rdoFont2_L3 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpSampleFont = New System.Windows.Forms.GroupBox()
        Me.txtL4 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoFont3_L4 = New System.Windows.Forms.RadioButton()
        Me.rdoFont1_L4 = New System.Windows.Forms.RadioButton()
        Me.rdoFont2_L4 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblColorBox = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdBGColor = New System.Windows.Forms.Label()
        Me.chkDrawEllipse = New System.Windows.Forms.CheckBox()
        Me.chkDrawRectangle = New System.Windows.Forms.CheckBox()
        Me.cmdApplyChanges = New System.Windows.Forms.Button()
        Me.prnPreview = New System.Windows.Forms.PrintPreviewControl()
        Me.cmdZoomMinus = New System.Windows.Forms.Button()
        Me.cmdZoomPlus = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.prndoc = New System.Drawing.Printing.PrintDocument()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolBarPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBarcodeCustomization = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateBarcodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.foreColorDialog = New System.Windows.Forms.ColorDialog()
        Me.checkbox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.itemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.defaultSalePrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate1Inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate2Inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate3Inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate4Inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mrp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.defaultSalePriceInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.subcategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpBarcodeSelection.SuspendLayout()
        CType(Me.dgInventoryItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCustomLabel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nudNoOfLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpSampleFont.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpBarcodeSelection)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpCustomLabel)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdApplyChanges)
        Me.SplitContainer1.Panel2.Controls.Add(Me.prnPreview)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdZoomMinus)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdZoomPlus)
        Me.SplitContainer1.TabStop = False
        '
        'grpBarcodeSelection
        '
        resources.ApplyResources(Me.grpBarcodeSelection, "grpBarcodeSelection")
        Me.grpBarcodeSelection.Controls.Add(Me.txtSearchInventoryItem)
        Me.grpBarcodeSelection.Controls.Add(Me.lblSearchInventoryItem)
        Me.grpBarcodeSelection.Controls.Add(Me.dgInventoryItems)
        Me.grpBarcodeSelection.Name = "grpBarcodeSelection"
        Me.grpBarcodeSelection.TabStop = False
        '
        'txtSearchInventoryItem
        '
        Me.txtSearchInventoryItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchInventoryItem, "txtSearchInventoryItem")
        Me.txtSearchInventoryItem.Name = "txtSearchInventoryItem"
        '
        'lblSearchInventoryItem
        '
        resources.ApplyResources(Me.lblSearchInventoryItem, "lblSearchInventoryItem")
        Me.lblSearchInventoryItem.ForeColor = System.Drawing.Color.Black
        Me.lblSearchInventoryItem.Name = "lblSearchInventoryItem"
        '
        'dgInventoryItems
        '
        Me.dgInventoryItems.AllowUserToAddRows = False
        Me.dgInventoryItems.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        Me.dgInventoryItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.dgInventoryItems, "dgInventoryItems")
        Me.dgInventoryItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgInventoryItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgInventoryItems.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInventoryItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgInventoryItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.checkbox, Me.itemName, Me.barcode, Me.qty, Me.defaultSalePrice, Me.rate1, Me.rate1Inc, Me.rate2, Me.rate2Inc, Me.rate3, Me.rate3Inc, Me.rate4, Me.rate4Inc, Me.mrp, Me.defaultSalePriceInc, Me.category, Me.subcategory, Me.desc})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInventoryItems.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgInventoryItems.MultiSelect = False
        Me.dgInventoryItems.Name = "dgInventoryItems"
        Me.dgInventoryItems.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgInventoryItems.RowHeadersVisible = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        Me.dgInventoryItems.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgInventoryItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgInventoryItems.StandardTab = True
        '
        'grpCustomLabel
        '
        Me.grpCustomLabel.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.grpCustomLabel, "grpCustomLabel")
        Me.grpCustomLabel.Name = "grpCustomLabel"
        Me.grpCustomLabel.TabStop = False
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel7)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.grpSampleFont)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.nudNoOfLabels)
        Me.Panel5.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'nudNoOfLabels
        '
        Me.nudNoOfLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.nudNoOfLabels, "nudNoOfLabels")
        Me.nudNoOfLabels.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudNoOfLabels.Name = "nudNoOfLabels"
        Me.nudNoOfLabels.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.rdoAlignRight)
        Me.Panel7.Controls.Add(Me.rdoAlignCenter)
        Me.Panel7.Controls.Add(Me.rdoAlignLeft)
        Me.Panel7.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'rdoAlignRight
        '
        resources.ApplyResources(Me.rdoAlignRight, "rdoAlignRight")
        Me.rdoAlignRight.Name = "rdoAlignRight"
        Me.rdoAlignRight.UseVisualStyleBackColor = True
        '
        'rdoAlignCenter
        '
        resources.ApplyResources(Me.rdoAlignCenter, "rdoAlignCenter")
        Me.rdoAlignCenter.Name = "rdoAlignCenter"
        Me.rdoAlignCenter.UseVisualStyleBackColor = True
        '
        'rdoAlignLeft
        '
        Me.rdoAlignLeft.Checked = True
        resources.ApplyResources(Me.rdoAlignLeft, "rdoAlignLeft")
        Me.rdoAlignLeft.Name = "rdoAlignLeft"
        Me.rdoAlignLeft.TabStop = True
        Me.rdoAlignLeft.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtL1)
        Me.GroupBox3.Controls.Add(Me.Panel4)
        Me.GroupBox3.Controls.Add(Me.lblItemDesc)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtL1
        '
        Me.txtL1.BackColor = System.Drawing.Color.White
        Me.txtL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtL1, "txtL1")
        Me.txtL1.Name = "txtL1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rdoFont3_L1)
        Me.Panel4.Controls.Add(Me.rdoFont1_L1)
        Me.Panel4.Controls.Add(Me.rdoFont2_L1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'rdoFont3_L1
        '
        resources.ApplyResources(Me.rdoFont3_L1, "rdoFont3_L1")
        Me.rdoFont3_L1.Name = "rdoFont3_L1"
        Me.rdoFont3_L1.UseVisualStyleBackColor = True
        '
        'rdoFont1_L1
        '
        Me.rdoFont1_L1.Checked = True
        resources.ApplyResources(Me.rdoFont1_L1, "rdoFont1_L1")
        Me.rdoFont1_L1.Name = "rdoFont1_L1"
        Me.rdoFont1_L1.TabStop = True
        Me.rdoFont1_L1.UseVisualStyleBackColor = True
        '
        'rdoFont2_L1
        '
        resources.ApplyResources(Me.rdoFont2_L1, "rdoFont2_L1")
        Me.rdoFont2_L1.Name = "rdoFont2_L1"
        Me.rdoFont2_L1.UseVisualStyleBackColor = True
        '
        'lblItemDesc
        '
        resources.ApplyResources(Me.lblItemDesc, "lblItemDesc")
        Me.lblItemDesc.Name = "lblItemDesc"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtL2)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtL2
        '
        Me.txtL2.BackColor = System.Drawing.Color.White
        Me.txtL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtL2, "txtL2")
        Me.txtL2.Name = "txtL2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdoFont3_L2)
        Me.Panel3.Controls.Add(Me.rdoFont1_L2)
        Me.Panel3.Controls.Add(Me.rdoFont2_L2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'rdoFont3_L2
        '
        resources.ApplyResources(Me.rdoFont3_L2, "rdoFont3_L2")
        Me.rdoFont3_L2.Name = "rdoFont3_L2"
        Me.rdoFont3_L2.UseVisualStyleBackColor = True
        '
        'rdoFont1_L2
        '
        Me.rdoFont1_L2.Checked = True
        resources.ApplyResources(Me.rdoFont1_L2, "rdoFont1_L2")
        Me.rdoFont1_L2.Name = "rdoFont1_L2"
        Me.rdoFont1_L2.TabStop = True
        Me.rdoFont1_L2.UseVisualStyleBackColor = True
        '
        'rdoFont2_L2
        '
        resources.ApplyResources(Me.rdoFont2_L2, "rdoFont2_L2")
        Me.rdoFont2_L2.Name = "rdoFont2_L2"
        Me.rdoFont2_L2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtL3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtL3
        '
        Me.txtL3.BackColor = System.Drawing.Color.White
        Me.txtL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtL3, "txtL3")
        Me.txtL3.Name = "txtL3"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdoFont3_L3)
        Me.Panel2.Controls.Add(Me.rdoFont1_L3)
        Me.Panel2.Controls.Add(Me.rdoFont2_L3)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'rdoFont3_L3
        '
        resources.ApplyResources(Me.rdoFont3_L3, "rdoFont3_L3")
        Me.rdoFont3_L3.Name = "rdoFont3_L3"
        Me.rdoFont3_L3.UseVisualStyleBackColor = True
        '
        'rdoFont1_L3
        '
        Me.rdoFont1_L3.Checked = True
        resources.ApplyResources(Me.rdoFont1_L3, "rdoFont1_L3")
        Me.rdoFont1_L3.Name = "rdoFont1_L3"
        Me.rdoFont1_L3.TabStop = True
        Me.rdoFont1_L3.UseVisualStyleBackColor = True
        '
        'rdoFont2_L3
        '
        resources.ApplyResources(Me.rdoFont2_L3, "rdoFont2_L3")
        Me.rdoFont2_L3.Name = "rdoFont2_L3"
        Me.rdoFont2_L3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'grpSampleFont
        '
        Me.grpSampleFont.Controls.Add(Me.txtL4)
        Me.grpSampleFont.Controls.Add(Me.Panel1)
        Me.grpSampleFont.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.grpSampleFont, "grpSampleFont")
        Me.grpSampleFont.Name = "grpSampleFont"
        Me.grpSampleFont.TabStop = False
        '
        'txtL4
        '
        Me.txtL4.BackColor = System.Drawing.Color.White
        Me.txtL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtL4, "txtL4")
        Me.txtL4.Name = "txtL4"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoFont3_L4)
        Me.Panel1.Controls.Add(Me.rdoFont1_L4)
        Me.Panel1.Controls.Add(Me.rdoFont2_L4)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'rdoFont3_L4
        '
        resources.ApplyResources(Me.rdoFont3_L4, "rdoFont3_L4")
        Me.rdoFont3_L4.Name = "rdoFont3_L4"
        Me.rdoFont3_L4.UseVisualStyleBackColor = True
        '
        'rdoFont1_L4
        '
        Me.rdoFont1_L4.Checked = True
        resources.ApplyResources(Me.rdoFont1_L4, "rdoFont1_L4")
        Me.rdoFont1_L4.Name = "rdoFont1_L4"
        Me.rdoFont1_L4.TabStop = True
        Me.rdoFont1_L4.UseVisualStyleBackColor = True
        '
        'rdoFont2_L4
        '
        resources.ApplyResources(Me.rdoFont2_L4, "rdoFont2_L4")
        Me.rdoFont2_L4.Name = "rdoFont2_L4"
        Me.rdoFont2_L4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblColorBox)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.cmdBGColor)
        Me.Panel6.Controls.Add(Me.chkDrawEllipse)
        Me.Panel6.Controls.Add(Me.chkDrawRectangle)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'lblColorBox
        '
        Me.lblColorBox.BackColor = System.Drawing.Color.Black
        Me.lblColorBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblColorBox, "lblColorBox")
        Me.lblColorBox.Name = "lblColorBox"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmdBGColor
        '
        Me.cmdBGColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.cmdBGColor, "cmdBGColor")
        Me.cmdBGColor.Name = "cmdBGColor"
        '
        'chkDrawEllipse
        '
        resources.ApplyResources(Me.chkDrawEllipse, "chkDrawEllipse")
        Me.chkDrawEllipse.Name = "chkDrawEllipse"
        Me.chkDrawEllipse.UseVisualStyleBackColor = True
        '
        'chkDrawRectangle
        '
        resources.ApplyResources(Me.chkDrawRectangle, "chkDrawRectangle")
        Me.chkDrawRectangle.Name = "chkDrawRectangle"
        Me.chkDrawRectangle.UseVisualStyleBackColor = True
        '
        'cmdApplyChanges
        '
        resources.ApplyResources(Me.cmdApplyChanges, "cmdApplyChanges")
        Me.cmdApplyChanges.Name = "cmdApplyChanges"
        Me.cmdApplyChanges.UseVisualStyleBackColor = True
        '
        'prnPreview
        '
        resources.ApplyResources(Me.prnPreview, "prnPreview")
        Me.prnPreview.Name = "prnPreview"
        Me.prnPreview.TabStop = False
        '
        'cmdZoomMinus
        '
        resources.ApplyResources(Me.cmdZoomMinus, "cmdZoomMinus")
        Me.cmdZoomMinus.Name = "cmdZoomMinus"
        Me.cmdZoomMinus.TabStop = False
        Me.cmdZoomMinus.UseVisualStyleBackColor = True
        '
        'cmdZoomPlus
        '
        resources.ApplyResources(Me.cmdZoomPlus, "cmdZoomPlus")
        Me.cmdZoomPlus.Name = "cmdZoomPlus"
        Me.cmdZoomPlus.TabStop = False
        Me.cmdZoomPlus.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'prndoc
        '
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator1, Me.SaveToolStripButton, Me.ToolStripSeparator2, Me.toolBarPrint, Me.ToolStripSeparator4, Me.cmdBarcodeCustomization})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'SaveToolStripButton
        '
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'toolBarPrint
        '
        resources.ApplyResources(Me.toolBarPrint, "toolBarPrint")
        Me.toolBarPrint.Name = "toolBarPrint"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'cmdBarcodeCustomization
        '
        Me.cmdBarcodeCustomization.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.cmdBarcodeCustomization, "cmdBarcodeCustomization")
        Me.cmdBarcodeCustomization.Name = "cmdBarcodeCustomization"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.GenerateBarcodesToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        resources.ApplyResources(Me.CloseToolStripMenuItem, "CloseToolStripMenuItem")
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
        'GenerateBarcodesToolStripMenuItem
        '
        Me.GenerateBarcodesToolStripMenuItem.Name = "GenerateBarcodesToolStripMenuItem"
        resources.ApplyResources(Me.GenerateBarcodesToolStripMenuItem, "GenerateBarcodesToolStripMenuItem")
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        '
        'checkbox
        '
        Me.checkbox.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.checkbox.FalseValue = "False"
        Me.checkbox.FillWeight = 50.0!
        resources.ApplyResources(Me.checkbox, "checkbox")
        Me.checkbox.Name = "checkbox"
        Me.checkbox.TrueValue = "True"
        '
        'itemName
        '
        Me.itemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.itemName.FillWeight = 150.0!
        resources.ApplyResources(Me.itemName, "itemName")
        Me.itemName.Name = "itemName"
        Me.itemName.ReadOnly = True
        '
        'barcode
        '
        Me.barcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.barcode, "barcode")
        Me.barcode.Name = "barcode"
        Me.barcode.ReadOnly = True
        '
        'qty
        '
        Me.qty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qty.DefaultCellStyle = DataGridViewCellStyle12
        Me.qty.FillWeight = 50.0!
        resources.ApplyResources(Me.qty, "qty")
        Me.qty.Name = "qty"
        '
        'defaultSalePrice
        '
        resources.ApplyResources(Me.defaultSalePrice, "defaultSalePrice")
        Me.defaultSalePrice.Name = "defaultSalePrice"
        Me.defaultSalePrice.ReadOnly = True
        '
        'rate1
        '
        resources.ApplyResources(Me.rate1, "rate1")
        Me.rate1.Name = "rate1"
        Me.rate1.ReadOnly = True
        Me.rate1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate1Inc
        '
        resources.ApplyResources(Me.rate1Inc, "rate1Inc")
        Me.rate1Inc.Name = "rate1Inc"
        Me.rate1Inc.ReadOnly = True
        Me.rate1Inc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate2
        '
        resources.ApplyResources(Me.rate2, "rate2")
        Me.rate2.Name = "rate2"
        Me.rate2.ReadOnly = True
        Me.rate2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate2Inc
        '
        resources.ApplyResources(Me.rate2Inc, "rate2Inc")
        Me.rate2Inc.Name = "rate2Inc"
        Me.rate2Inc.ReadOnly = True
        Me.rate2Inc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate3
        '
        resources.ApplyResources(Me.rate3, "rate3")
        Me.rate3.Name = "rate3"
        Me.rate3.ReadOnly = True
        Me.rate3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate3Inc
        '
        resources.ApplyResources(Me.rate3Inc, "rate3Inc")
        Me.rate3Inc.Name = "rate3Inc"
        Me.rate3Inc.ReadOnly = True
        Me.rate3Inc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate4
        '
        resources.ApplyResources(Me.rate4, "rate4")
        Me.rate4.Name = "rate4"
        Me.rate4.ReadOnly = True
        Me.rate4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'rate4Inc
        '
        resources.ApplyResources(Me.rate4Inc, "rate4Inc")
        Me.rate4Inc.Name = "rate4Inc"
        Me.rate4Inc.ReadOnly = True
        Me.rate4Inc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'mrp
        '
        resources.ApplyResources(Me.mrp, "mrp")
        Me.mrp.Name = "mrp"
        Me.mrp.ReadOnly = True
        '
        'defaultSalePriceInc
        '
        resources.ApplyResources(Me.defaultSalePriceInc, "defaultSalePriceInc")
        Me.defaultSalePriceInc.Name = "defaultSalePriceInc"
        Me.defaultSalePriceInc.ReadOnly = True
        '
        'category
        '
        resources.ApplyResources(Me.category, "category")
        Me.category.Name = "category"
        Me.category.ReadOnly = True
        '
        'subcategory
        '
        resources.ApplyResources(Me.subcategory, "subcategory")
        Me.subcategory.Name = "subcategory"
        Me.subcategory.ReadOnly = True
        '
        'desc
        '
        resources.ApplyResources(Me.desc, "desc")
        Me.desc.Name = "desc"
        Me.desc.ReadOnly = True
        '
        'frmBarcodeGenerator
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.Name = "frmBarcodeGenerator"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpBarcodeSelection.ResumeLayout(False)
        Me.grpBarcodeSelection.PerformLayout()
        CType(Me.dgInventoryItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCustomLabel.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.nudNoOfLabels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.grpSampleFont.ResumeLayout(False)
        Me.grpSampleFont.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prndoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents prnPreview As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgInventoryItems As System.Windows.Forms.DataGridView
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolBarPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdZoomPlus As System.Windows.Forms.Button
    Friend WithEvents cmdZoomMinus As System.Windows.Forms.Button
    Friend WithEvents cmdApplyChanges As System.Windows.Forms.Button
    Friend WithEvents GenerateBarcodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSearchInventoryItem As System.Windows.Forms.Label
    Friend WithEvents txtSearchInventoryItem As System.Windows.Forms.TextBox
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdBarcodeCustomization As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpCustomLabel As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents nudNoOfLabels As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtL1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rdoFont3_L1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont1_L1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont2_L1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtL2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rdoFont3_L2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont1_L2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont2_L2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtL3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdoFont3_L3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont1_L3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont2_L3 As System.Windows.Forms.RadioButton
    Friend WithEvents grpSampleFont As System.Windows.Forms.GroupBox
    Friend WithEvents txtL4 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoFont3_L4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont1_L4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFont2_L4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents chkDrawEllipse As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawRectangle As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBGColor As System.Windows.Forms.Label
    Friend WithEvents lblColorBox As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpBarcodeSelection As System.Windows.Forms.GroupBox
    Friend WithEvents foreColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents rdoAlignRight As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAlignCenter As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAlignLeft As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents checkbox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents itemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defaultSalePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate1Inc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate2Inc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate3Inc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate4Inc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mrp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defaultSalePriceInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subcategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
