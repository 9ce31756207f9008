<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomizeChequePrinting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomizeChequePrinting))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.nudPayeeY = New System.Windows.Forms.NumericUpDown
        Me.chkDisplayAcPayee = New System.Windows.Forms.CheckBox
        Me.nudPayeeX = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudDateX = New System.Windows.Forms.NumericUpDown
        Me.nudDateY = New System.Windows.Forms.NumericUpDown
        Me.nudPayNameX = New System.Windows.Forms.NumericUpDown
        Me.nudPayNameY = New System.Windows.Forms.NumericUpDown
        Me.nudRsInWordsLine1X = New System.Windows.Forms.NumericUpDown
        Me.nudRsInWordsLine1Y = New System.Windows.Forms.NumericUpDown
        Me.nudRsInWordsLine2X = New System.Windows.Forms.NumericUpDown
        Me.nudRsInWordsLine2Y = New System.Windows.Forms.NumericUpDown
        Me.nudAmountX = New System.Windows.Forms.NumericUpDown
        Me.nudAmountY = New System.Windows.Forms.NumericUpDown
        Me.nudSignatureX = New System.Windows.Forms.NumericUpDown
        Me.nudSignatureY = New System.Windows.Forms.NumericUpDown
        Me.chkDisplayCompanySignature = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdRestoreDefaultSettings = New System.Windows.Forms.ToolStripButton
        Me.mmDateLeft = New System.Windows.Forms.Label
        Me.mmPayNameLeft = New System.Windows.Forms.Label
        Me.mmAmtInWordL1Left = New System.Windows.Forms.Label
        Me.mmAmtInWordL2Left = New System.Windows.Forms.Label
        Me.mmAmtLeft = New System.Windows.Forms.Label
        Me.mmSignLeft = New System.Windows.Forms.Label
        Me.mmPayeeLeft = New System.Windows.Forms.Label
        Me.mmPayeeTop = New System.Windows.Forms.Label
        Me.mmSignTop = New System.Windows.Forms.Label
        Me.mmAmtTop = New System.Windows.Forms.Label
        Me.mmAmtInWordL2Top = New System.Windows.Forms.Label
        Me.mmAmtInWordL1Top = New System.Windows.Forms.Label
        Me.mmPayNameTop = New System.Windows.Forms.Label
        Me.mmDateTop = New System.Windows.Forms.Label
        Me.mmLeftAdjustment = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.mmTopAdjustment = New System.Windows.Forms.Label
        Me.nudPrinterAdjustmentY = New System.Windows.Forms.NumericUpDown
        Me.nudPrinterAdjustmentX = New System.Windows.Forms.NumericUpDown
        Me.chkCustomDPI = New System.Windows.Forms.CheckBox
        Me.nudDPI = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.mmGapBwDigit = New System.Windows.Forms.Label
        Me.nudGapBwDateDigit = New System.Windows.Forms.NumericUpDown
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        CType(Me.nudPayeeY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPayeeX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDateX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDateY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPayNameX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPayNameY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRsInWordsLine1X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRsInWordsLine1Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRsInWordsLine2X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRsInWordsLine2Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmountX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmountY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSignatureX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSignatureY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nudPrinterAdjustmentY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinterAdjustmentX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudGapBwDateDigit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'nudPayeeY
        '
        Me.nudPayeeY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPayeeY, "nudPayeeY")
        Me.nudPayeeY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPayeeY.Name = "nudPayeeY"
        '
        'chkDisplayAcPayee
        '
        resources.ApplyResources(Me.chkDisplayAcPayee, "chkDisplayAcPayee")
        Me.chkDisplayAcPayee.Name = "chkDisplayAcPayee"
        Me.chkDisplayAcPayee.UseVisualStyleBackColor = True
        '
        'nudPayeeX
        '
        Me.nudPayeeX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPayeeX, "nudPayeeX")
        Me.nudPayeeX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPayeeX.Name = "nudPayeeX"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'nudDateX
        '
        Me.nudDateX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudDateX, "nudDateX")
        Me.nudDateX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDateX.Name = "nudDateX"
        '
        'nudDateY
        '
        Me.nudDateY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudDateY, "nudDateY")
        Me.nudDateY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDateY.Name = "nudDateY"
        '
        'nudPayNameX
        '
        Me.nudPayNameX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPayNameX, "nudPayNameX")
        Me.nudPayNameX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPayNameX.Name = "nudPayNameX"
        '
        'nudPayNameY
        '
        Me.nudPayNameY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPayNameY, "nudPayNameY")
        Me.nudPayNameY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPayNameY.Name = "nudPayNameY"
        '
        'nudRsInWordsLine1X
        '
        Me.nudRsInWordsLine1X.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudRsInWordsLine1X, "nudRsInWordsLine1X")
        Me.nudRsInWordsLine1X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRsInWordsLine1X.Name = "nudRsInWordsLine1X"
        '
        'nudRsInWordsLine1Y
        '
        Me.nudRsInWordsLine1Y.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudRsInWordsLine1Y, "nudRsInWordsLine1Y")
        Me.nudRsInWordsLine1Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRsInWordsLine1Y.Name = "nudRsInWordsLine1Y"
        '
        'nudRsInWordsLine2X
        '
        Me.nudRsInWordsLine2X.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudRsInWordsLine2X, "nudRsInWordsLine2X")
        Me.nudRsInWordsLine2X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRsInWordsLine2X.Name = "nudRsInWordsLine2X"
        '
        'nudRsInWordsLine2Y
        '
        Me.nudRsInWordsLine2Y.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudRsInWordsLine2Y, "nudRsInWordsLine2Y")
        Me.nudRsInWordsLine2Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRsInWordsLine2Y.Name = "nudRsInWordsLine2Y"
        '
        'nudAmountX
        '
        Me.nudAmountX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudAmountX, "nudAmountX")
        Me.nudAmountX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudAmountX.Name = "nudAmountX"
        '
        'nudAmountY
        '
        Me.nudAmountY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudAmountY, "nudAmountY")
        Me.nudAmountY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudAmountY.Name = "nudAmountY"
        '
        'nudSignatureX
        '
        Me.nudSignatureX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudSignatureX, "nudSignatureX")
        Me.nudSignatureX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSignatureX.Name = "nudSignatureX"
        '
        'nudSignatureY
        '
        Me.nudSignatureY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudSignatureY, "nudSignatureY")
        Me.nudSignatureY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSignatureY.Name = "nudSignatureY"
        '
        'chkDisplayCompanySignature
        '
        resources.ApplyResources(Me.chkDisplayCompanySignature, "chkDisplayCompanySignature")
        Me.chkDisplayCompanySignature.Name = "chkDisplayCompanySignature"
        Me.chkDisplayCompanySignature.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator1, Me.SaveToolStripButton, Me.ToolStripSeparator2, Me.cmdRestoreDefaultSettings})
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
        'cmdRestoreDefaultSettings
        '
        resources.ApplyResources(Me.cmdRestoreDefaultSettings, "cmdRestoreDefaultSettings")
        Me.cmdRestoreDefaultSettings.Name = "cmdRestoreDefaultSettings"
        '
        'mmDateLeft
        '
        resources.ApplyResources(Me.mmDateLeft, "mmDateLeft")
        Me.mmDateLeft.Name = "mmDateLeft"
        '
        'mmPayNameLeft
        '
        resources.ApplyResources(Me.mmPayNameLeft, "mmPayNameLeft")
        Me.mmPayNameLeft.Name = "mmPayNameLeft"
        '
        'mmAmtInWordL1Left
        '
        resources.ApplyResources(Me.mmAmtInWordL1Left, "mmAmtInWordL1Left")
        Me.mmAmtInWordL1Left.Name = "mmAmtInWordL1Left"
        '
        'mmAmtInWordL2Left
        '
        resources.ApplyResources(Me.mmAmtInWordL2Left, "mmAmtInWordL2Left")
        Me.mmAmtInWordL2Left.Name = "mmAmtInWordL2Left"
        '
        'mmAmtLeft
        '
        resources.ApplyResources(Me.mmAmtLeft, "mmAmtLeft")
        Me.mmAmtLeft.Name = "mmAmtLeft"
        '
        'mmSignLeft
        '
        resources.ApplyResources(Me.mmSignLeft, "mmSignLeft")
        Me.mmSignLeft.Name = "mmSignLeft"
        '
        'mmPayeeLeft
        '
        resources.ApplyResources(Me.mmPayeeLeft, "mmPayeeLeft")
        Me.mmPayeeLeft.Name = "mmPayeeLeft"
        '
        'mmPayeeTop
        '
        resources.ApplyResources(Me.mmPayeeTop, "mmPayeeTop")
        Me.mmPayeeTop.Name = "mmPayeeTop"
        '
        'mmSignTop
        '
        resources.ApplyResources(Me.mmSignTop, "mmSignTop")
        Me.mmSignTop.Name = "mmSignTop"
        '
        'mmAmtTop
        '
        resources.ApplyResources(Me.mmAmtTop, "mmAmtTop")
        Me.mmAmtTop.Name = "mmAmtTop"
        '
        'mmAmtInWordL2Top
        '
        resources.ApplyResources(Me.mmAmtInWordL2Top, "mmAmtInWordL2Top")
        Me.mmAmtInWordL2Top.Name = "mmAmtInWordL2Top"
        '
        'mmAmtInWordL1Top
        '
        resources.ApplyResources(Me.mmAmtInWordL1Top, "mmAmtInWordL1Top")
        Me.mmAmtInWordL1Top.Name = "mmAmtInWordL1Top"
        '
        'mmPayNameTop
        '
        resources.ApplyResources(Me.mmPayNameTop, "mmPayNameTop")
        Me.mmPayNameTop.Name = "mmPayNameTop"
        '
        'mmDateTop
        '
        resources.ApplyResources(Me.mmDateTop, "mmDateTop")
        Me.mmDateTop.Name = "mmDateTop"
        '
        'mmLeftAdjustment
        '
        resources.ApplyResources(Me.mmLeftAdjustment, "mmLeftAdjustment")
        Me.mmLeftAdjustment.Name = "mmLeftAdjustment"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'mmTopAdjustment
        '
        resources.ApplyResources(Me.mmTopAdjustment, "mmTopAdjustment")
        Me.mmTopAdjustment.Name = "mmTopAdjustment"
        '
        'nudPrinterAdjustmentY
        '
        Me.nudPrinterAdjustmentY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPrinterAdjustmentY, "nudPrinterAdjustmentY")
        Me.nudPrinterAdjustmentY.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPrinterAdjustmentY.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nudPrinterAdjustmentY.Name = "nudPrinterAdjustmentY"
        '
        'nudPrinterAdjustmentX
        '
        Me.nudPrinterAdjustmentX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudPrinterAdjustmentX, "nudPrinterAdjustmentX")
        Me.nudPrinterAdjustmentX.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPrinterAdjustmentX.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nudPrinterAdjustmentX.Name = "nudPrinterAdjustmentX"
        '
        'chkCustomDPI
        '
        resources.ApplyResources(Me.chkCustomDPI, "chkCustomDPI")
        Me.chkCustomDPI.Name = "chkCustomDPI"
        Me.chkCustomDPI.UseVisualStyleBackColor = True
        '
        'nudDPI
        '
        resources.ApplyResources(Me.nudDPI, "nudDPI")
        Me.nudDPI.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDPI.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nudDPI.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudDPI.Name = "nudDPI"
        Me.nudDPI.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.chkCustomDPI)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.nudPrinterAdjustmentY)
        Me.Panel1.Controls.Add(Me.mmTopAdjustment)
        Me.Panel1.Controls.Add(Me.nudDPI)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.nudPrinterAdjustmentX)
        Me.Panel1.Controls.Add(Me.mmLeftAdjustment)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'mmGapBwDigit
        '
        resources.ApplyResources(Me.mmGapBwDigit, "mmGapBwDigit")
        Me.mmGapBwDigit.Name = "mmGapBwDigit"
        '
        'nudGapBwDateDigit
        '
        Me.nudGapBwDateDigit.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.nudGapBwDateDigit, "nudGapBwDateDigit")
        Me.nudGapBwDateDigit.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudGapBwDateDigit.Name = "nudGapBwDateDigit"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.nudSignatureX)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.nudSignatureY)
        Me.Panel2.Controls.Add(Me.mmGapBwDigit)
        Me.Panel2.Controls.Add(Me.nudAmountY)
        Me.Panel2.Controls.Add(Me.nudGapBwDateDigit)
        Me.Panel2.Controls.Add(Me.chkDisplayCompanySignature)
        Me.Panel2.Controls.Add(Me.nudAmountX)
        Me.Panel2.Controls.Add(Me.nudPayeeY)
        Me.Panel2.Controls.Add(Me.nudRsInWordsLine2Y)
        Me.Panel2.Controls.Add(Me.mmPayeeTop)
        Me.Panel2.Controls.Add(Me.nudRsInWordsLine2X)
        Me.Panel2.Controls.Add(Me.chkDisplayAcPayee)
        Me.Panel2.Controls.Add(Me.nudRsInWordsLine1Y)
        Me.Panel2.Controls.Add(Me.mmSignTop)
        Me.Panel2.Controls.Add(Me.mmDateLeft)
        Me.Panel2.Controls.Add(Me.nudPayeeX)
        Me.Panel2.Controls.Add(Me.nudRsInWordsLine1X)
        Me.Panel2.Controls.Add(Me.mmAmtTop)
        Me.Panel2.Controls.Add(Me.mmPayNameLeft)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.nudPayNameY)
        Me.Panel2.Controls.Add(Me.mmAmtInWordL2Top)
        Me.Panel2.Controls.Add(Me.mmAmtInWordL1Left)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.nudPayNameX)
        Me.Panel2.Controls.Add(Me.mmAmtInWordL1Top)
        Me.Panel2.Controls.Add(Me.mmAmtInWordL2Left)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.nudDateY)
        Me.Panel2.Controls.Add(Me.mmPayNameTop)
        Me.Panel2.Controls.Add(Me.mmAmtLeft)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.nudDateX)
        Me.Panel2.Controls.Add(Me.mmDateTop)
        Me.Panel2.Controls.Add(Me.mmSignLeft)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.mmPayeeLeft)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'frmCustomizeChequePrinting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmCustomizeChequePrinting"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.nudPayeeY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPayeeX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDateX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDateY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPayNameX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPayNameY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRsInWordsLine1X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRsInWordsLine1Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRsInWordsLine2X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRsInWordsLine2Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmountX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmountY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSignatureX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSignatureY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nudPrinterAdjustmentY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinterAdjustmentX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.nudGapBwDateDigit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudDateX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDateY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPayNameX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPayNameY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRsInWordsLine1X As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRsInWordsLine1Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRsInWordsLine2X As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRsInWordsLine2Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudAmountX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudAmountY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSignatureX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSignatureY As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDisplayCompanySignature As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayAcPayee As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdRestoreDefaultSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents nudPayeeY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPayeeX As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmDateLeft As System.Windows.Forms.Label
    Friend WithEvents mmPayNameLeft As System.Windows.Forms.Label
    Friend WithEvents mmAmtInWordL1Left As System.Windows.Forms.Label
    Friend WithEvents mmAmtInWordL2Left As System.Windows.Forms.Label
    Friend WithEvents mmAmtLeft As System.Windows.Forms.Label
    Friend WithEvents mmSignLeft As System.Windows.Forms.Label
    Friend WithEvents mmPayeeLeft As System.Windows.Forms.Label
    Friend WithEvents mmPayeeTop As System.Windows.Forms.Label
    Friend WithEvents mmSignTop As System.Windows.Forms.Label
    Friend WithEvents mmAmtTop As System.Windows.Forms.Label
    Friend WithEvents mmAmtInWordL2Top As System.Windows.Forms.Label
    Friend WithEvents mmAmtInWordL1Top As System.Windows.Forms.Label
    Friend WithEvents mmPayNameTop As System.Windows.Forms.Label
    Friend WithEvents mmDateTop As System.Windows.Forms.Label
    Friend WithEvents mmLeftAdjustment As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mmTopAdjustment As System.Windows.Forms.Label
    Friend WithEvents nudPrinterAdjustmentY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinterAdjustmentX As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCustomDPI As System.Windows.Forms.CheckBox
    Friend WithEvents nudDPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mmGapBwDigit As System.Windows.Forms.Label
    Friend WithEvents nudGapBwDateDigit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
