<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomizeEnvelopePrinting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomizeEnvelopePrinting))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlPaperSize = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudPaperWidth = New System.Windows.Forms.NumericUpDown()
        Me.mmPaperWidth = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudPaperHeight = New System.Windows.Forms.NumericUpDown()
        Me.mmPaperHeight = New System.Windows.Forms.Label()
        Me.cmbPaperSize = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCompanyLogo = New System.Windows.Forms.CheckBox()
        Me.pnlCompanyLogo = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudCompanyX = New System.Windows.Forms.NumericUpDown()
        Me.mmCompanyLeft = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudCompanyY = New System.Windows.Forms.NumericUpDown()
        Me.mmCompanyTop = New System.Windows.Forms.Label()
        Me.chkReceiverDetails = New System.Windows.Forms.CheckBox()
        Me.pnlReceiver = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudReceiverX = New System.Windows.Forms.NumericUpDown()
        Me.mmReceiverLeft = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudReceiverY = New System.Windows.Forms.NumericUpDown()
        Me.mmReceiverTop = New System.Windows.Forms.Label()
        Me.chkSenderDetails = New System.Windows.Forms.CheckBox()
        Me.pnlSender = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudSenderX = New System.Windows.Forms.NumericUpDown()
        Me.mmSenderLeft = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudSenderY = New System.Windows.Forms.NumericUpDown()
        Me.mmSenderTop = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkCustomDPI = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudPrinterAdjustmentX = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudPrinterAdjustmentY = New System.Windows.Forms.NumericUpDown()
        Me.mmTopAdjustment = New System.Windows.Forms.Label()
        Me.nudDPI = New System.Windows.Forms.NumericUpDown()
        Me.mmLeftAdjustment = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlPaperSize.SuspendLayout()
        CType(Me.nudPaperWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPaperHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCompanyLogo.SuspendLayout()
        CType(Me.nudCompanyX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCompanyY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReceiver.SuspendLayout()
        CType(Me.nudReceiverX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudReceiverY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSender.SuspendLayout()
        CType(Me.nudSenderX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSenderY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudPrinterAdjustmentX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinterAdjustmentY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator1, Me.SaveToolStripButton, Me.ToolStripSeparator2})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SaveToolStripButton
        '
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.pnlPaperSize)
        Me.Panel2.Controls.Add(Me.chkCompanyLogo)
        Me.Panel2.Controls.Add(Me.pnlCompanyLogo)
        Me.Panel2.Controls.Add(Me.chkReceiverDetails)
        Me.Panel2.Controls.Add(Me.pnlReceiver)
        Me.Panel2.Controls.Add(Me.chkSenderDetails)
        Me.Panel2.Controls.Add(Me.pnlSender)
        Me.Panel2.Name = "Panel2"
        '
        'pnlPaperSize
        '
        resources.ApplyResources(Me.pnlPaperSize, "pnlPaperSize")
        Me.pnlPaperSize.Controls.Add(Me.Label4)
        Me.pnlPaperSize.Controls.Add(Me.nudPaperWidth)
        Me.pnlPaperSize.Controls.Add(Me.mmPaperWidth)
        Me.pnlPaperSize.Controls.Add(Me.Label10)
        Me.pnlPaperSize.Controls.Add(Me.nudPaperHeight)
        Me.pnlPaperSize.Controls.Add(Me.mmPaperHeight)
        Me.pnlPaperSize.Controls.Add(Me.cmbPaperSize)
        Me.pnlPaperSize.Controls.Add(Me.Label2)
        Me.pnlPaperSize.Name = "pnlPaperSize"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'nudPaperWidth
        '
        resources.ApplyResources(Me.nudPaperWidth, "nudPaperWidth")
        Me.nudPaperWidth.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudPaperWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPaperWidth.Name = "nudPaperWidth"
        '
        'mmPaperWidth
        '
        resources.ApplyResources(Me.mmPaperWidth, "mmPaperWidth")
        Me.mmPaperWidth.Name = "mmPaperWidth"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'nudPaperHeight
        '
        resources.ApplyResources(Me.nudPaperHeight, "nudPaperHeight")
        Me.nudPaperHeight.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudPaperHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudPaperHeight.Name = "nudPaperHeight"
        '
        'mmPaperHeight
        '
        resources.ApplyResources(Me.mmPaperHeight, "mmPaperHeight")
        Me.mmPaperHeight.Name = "mmPaperHeight"
        '
        'cmbPaperSize
        '
        resources.ApplyResources(Me.cmbPaperSize, "cmbPaperSize")
        Me.cmbPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSize.FormattingEnabled = True
        Me.cmbPaperSize.Items.AddRange(New Object() {resources.GetString("cmbPaperSize.Items"), resources.GetString("cmbPaperSize.Items1"), resources.GetString("cmbPaperSize.Items2"), resources.GetString("cmbPaperSize.Items3"), resources.GetString("cmbPaperSize.Items4")})
        Me.cmbPaperSize.Name = "cmbPaperSize"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkCompanyLogo
        '
        resources.ApplyResources(Me.chkCompanyLogo, "chkCompanyLogo")
        Me.chkCompanyLogo.Name = "chkCompanyLogo"
        Me.chkCompanyLogo.UseVisualStyleBackColor = True
        '
        'pnlCompanyLogo
        '
        resources.ApplyResources(Me.pnlCompanyLogo, "pnlCompanyLogo")
        Me.pnlCompanyLogo.Controls.Add(Me.Label5)
        Me.pnlCompanyLogo.Controls.Add(Me.nudCompanyX)
        Me.pnlCompanyLogo.Controls.Add(Me.mmCompanyLeft)
        Me.pnlCompanyLogo.Controls.Add(Me.Label9)
        Me.pnlCompanyLogo.Controls.Add(Me.nudCompanyY)
        Me.pnlCompanyLogo.Controls.Add(Me.mmCompanyTop)
        Me.pnlCompanyLogo.Name = "pnlCompanyLogo"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'nudCompanyX
        '
        resources.ApplyResources(Me.nudCompanyX, "nudCompanyX")
        Me.nudCompanyX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCompanyX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCompanyX.Name = "nudCompanyX"
        '
        'mmCompanyLeft
        '
        resources.ApplyResources(Me.mmCompanyLeft, "mmCompanyLeft")
        Me.mmCompanyLeft.Name = "mmCompanyLeft"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'nudCompanyY
        '
        resources.ApplyResources(Me.nudCompanyY, "nudCompanyY")
        Me.nudCompanyY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCompanyY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCompanyY.Name = "nudCompanyY"
        '
        'mmCompanyTop
        '
        resources.ApplyResources(Me.mmCompanyTop, "mmCompanyTop")
        Me.mmCompanyTop.Name = "mmCompanyTop"
        '
        'chkReceiverDetails
        '
        resources.ApplyResources(Me.chkReceiverDetails, "chkReceiverDetails")
        Me.chkReceiverDetails.Name = "chkReceiverDetails"
        Me.chkReceiverDetails.UseVisualStyleBackColor = True
        '
        'pnlReceiver
        '
        resources.ApplyResources(Me.pnlReceiver, "pnlReceiver")
        Me.pnlReceiver.Controls.Add(Me.Label1)
        Me.pnlReceiver.Controls.Add(Me.nudReceiverX)
        Me.pnlReceiver.Controls.Add(Me.mmReceiverLeft)
        Me.pnlReceiver.Controls.Add(Me.Label3)
        Me.pnlReceiver.Controls.Add(Me.nudReceiverY)
        Me.pnlReceiver.Controls.Add(Me.mmReceiverTop)
        Me.pnlReceiver.Name = "pnlReceiver"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'nudReceiverX
        '
        resources.ApplyResources(Me.nudReceiverX, "nudReceiverX")
        Me.nudReceiverX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudReceiverX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudReceiverX.Name = "nudReceiverX"
        '
        'mmReceiverLeft
        '
        resources.ApplyResources(Me.mmReceiverLeft, "mmReceiverLeft")
        Me.mmReceiverLeft.Name = "mmReceiverLeft"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'nudReceiverY
        '
        resources.ApplyResources(Me.nudReceiverY, "nudReceiverY")
        Me.nudReceiverY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudReceiverY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudReceiverY.Name = "nudReceiverY"
        '
        'mmReceiverTop
        '
        resources.ApplyResources(Me.mmReceiverTop, "mmReceiverTop")
        Me.mmReceiverTop.Name = "mmReceiverTop"
        '
        'chkSenderDetails
        '
        resources.ApplyResources(Me.chkSenderDetails, "chkSenderDetails")
        Me.chkSenderDetails.Name = "chkSenderDetails"
        Me.chkSenderDetails.UseVisualStyleBackColor = True
        '
        'pnlSender
        '
        resources.ApplyResources(Me.pnlSender, "pnlSender")
        Me.pnlSender.Controls.Add(Me.Label7)
        Me.pnlSender.Controls.Add(Me.nudSenderX)
        Me.pnlSender.Controls.Add(Me.mmSenderLeft)
        Me.pnlSender.Controls.Add(Me.Label8)
        Me.pnlSender.Controls.Add(Me.nudSenderY)
        Me.pnlSender.Controls.Add(Me.mmSenderTop)
        Me.pnlSender.Name = "pnlSender"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'nudSenderX
        '
        resources.ApplyResources(Me.nudSenderX, "nudSenderX")
        Me.nudSenderX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSenderX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSenderX.Name = "nudSenderX"
        '
        'mmSenderLeft
        '
        resources.ApplyResources(Me.mmSenderLeft, "mmSenderLeft")
        Me.mmSenderLeft.Name = "mmSenderLeft"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'nudSenderY
        '
        resources.ApplyResources(Me.nudSenderY, "nudSenderY")
        Me.nudSenderY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSenderY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSenderY.Name = "nudSenderY"
        '
        'mmSenderTop
        '
        resources.ApplyResources(Me.mmSenderTop, "mmSenderTop")
        Me.mmSenderTop.Name = "mmSenderTop"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.chkCustomDPI)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.nudPrinterAdjustmentX)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.nudPrinterAdjustmentY)
        Me.Panel1.Controls.Add(Me.mmTopAdjustment)
        Me.Panel1.Controls.Add(Me.nudDPI)
        Me.Panel1.Controls.Add(Me.mmLeftAdjustment)
        Me.Panel1.Name = "Panel1"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Name = "Label14"
        '
        'chkCustomDPI
        '
        resources.ApplyResources(Me.chkCustomDPI, "chkCustomDPI")
        Me.chkCustomDPI.Name = "chkCustomDPI"
        Me.chkCustomDPI.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'nudPrinterAdjustmentX
        '
        resources.ApplyResources(Me.nudPrinterAdjustmentX, "nudPrinterAdjustmentX")
        Me.nudPrinterAdjustmentX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudPrinterAdjustmentX.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPrinterAdjustmentX.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nudPrinterAdjustmentX.Name = "nudPrinterAdjustmentX"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'nudPrinterAdjustmentY
        '
        resources.ApplyResources(Me.nudPrinterAdjustmentY, "nudPrinterAdjustmentY")
        Me.nudPrinterAdjustmentY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudPrinterAdjustmentY.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPrinterAdjustmentY.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nudPrinterAdjustmentY.Name = "nudPrinterAdjustmentY"
        '
        'mmTopAdjustment
        '
        resources.ApplyResources(Me.mmTopAdjustment, "mmTopAdjustment")
        Me.mmTopAdjustment.Name = "mmTopAdjustment"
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
        'mmLeftAdjustment
        '
        resources.ApplyResources(Me.mmLeftAdjustment, "mmLeftAdjustment")
        Me.mmLeftAdjustment.Name = "mmLeftAdjustment"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'SaveToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'frmCustomizeEnvelopePrinting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmCustomizeEnvelopePrinting"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlPaperSize.ResumeLayout(False)
        CType(Me.nudPaperWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPaperHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCompanyLogo.ResumeLayout(False)
        CType(Me.nudCompanyX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCompanyY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReceiver.ResumeLayout(False)
        CType(Me.nudReceiverX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudReceiverY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSender.ResumeLayout(False)
        CType(Me.nudSenderX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSenderY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.nudPrinterAdjustmentX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinterAdjustmentY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mmSenderLeft As System.Windows.Forms.Label
    Friend WithEvents nudSenderY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSenderX As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmSenderTop As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkCustomDPI As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudPrinterAdjustmentX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudPrinterAdjustmentY As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmTopAdjustment As System.Windows.Forms.Label
    Friend WithEvents nudDPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmLeftAdjustment As System.Windows.Forms.Label
    Friend WithEvents pnlSender As System.Windows.Forms.Panel
    Friend WithEvents chkSenderDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompanyLogo As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCompanyLogo As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudCompanyX As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmCompanyLeft As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudCompanyY As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmCompanyTop As System.Windows.Forms.Label
    Friend WithEvents chkReceiverDetails As System.Windows.Forms.CheckBox
    Friend WithEvents pnlReceiver As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudReceiverX As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmReceiverLeft As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudReceiverY As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmReceiverTop As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlPaperSize As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudPaperWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmPaperWidth As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudPaperHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmPaperHeight As System.Windows.Forms.Label
    Friend WithEvents cmbPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
