<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGSTR2AReconcilanciliationReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGSTR2AReconcilanciliationReport))
        Me.btnUploadGSTR2AReport = New System.Windows.Forms.Button
        Me.btnReconcile = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.webGSTR2AReconciliation = New System.Windows.Forms.WebBrowser
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.printToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.wordToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.excelToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.pdfToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.htmlToolbarButton = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkShowMatched = New System.Windows.Forms.CheckBox
        Me.nudToleranceValue = New System.Windows.Forms.NumericUpDown
        Me.txtDateTo = New System.Windows.Forms.TextBox
        Me.lblDateTo = New System.Windows.Forms.Label
        Me.txtDateFrom = New System.Windows.Forms.TextBox
        Me.lblfrom = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtGSTIN = New System.Windows.Forms.TextBox
        Me.lblGSTIN = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtFleName = New System.Windows.Forms.TextBox
        Me.lblSelectGSTR2A = New System.Windows.Forms.Label
        Me.lblTolerance = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAsPDFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviewInInternetExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenInMSWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenInMSExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudToleranceValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUploadGSTR2AReport
        '
        Me.btnUploadGSTR2AReport.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUploadGSTR2AReport.ForeColor = System.Drawing.Color.White
        Me.btnUploadGSTR2AReport.Location = New System.Drawing.Point(67, 381)
        Me.btnUploadGSTR2AReport.Name = "btnUploadGSTR2AReport"
        Me.btnUploadGSTR2AReport.Size = New System.Drawing.Size(169, 32)
        Me.btnUploadGSTR2AReport.TabIndex = 8
        Me.btnUploadGSTR2AReport.Text = "browse"
        Me.btnUploadGSTR2AReport.UseVisualStyleBackColor = True
        '
        'btnReconcile
        '
        Me.btnReconcile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReconcile.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnReconcile.ForeColor = System.Drawing.Color.White
        Me.btnReconcile.Location = New System.Drawing.Point(67, 590)
        Me.btnReconcile.Name = "btnReconcile"
        Me.btnReconcile.Size = New System.Drawing.Size(169, 32)
        Me.btnReconcile.TabIndex = 10
        Me.btnReconcile.Text = "reconcile"
        Me.btnReconcile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblCompanyName.ForeColor = System.Drawing.Color.White
        Me.lblCompanyName.Location = New System.Drawing.Point(14, 23)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(222, 20)
        Me.lblCompanyName.TabIndex = 2
        Me.lblCompanyName.Text = "company_name"
        '
        'webGSTR2AReconciliation
        '
        Me.webGSTR2AReconciliation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.webGSTR2AReconciliation.IsWebBrowserContextMenuEnabled = False
        Me.webGSTR2AReconciliation.Location = New System.Drawing.Point(256, 28)
        Me.webGSTR2AReconciliation.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webGSTR2AReconciliation.Name = "webGSTR2AReconciliation"
        Me.webGSTR2AReconciliation.ScriptErrorsSuppressed = True
        Me.webGSTR2AReconciliation.Size = New System.Drawing.Size(550, 640)
        Me.webGSTR2AReconciliation.TabIndex = 16
        Me.webGSTR2AReconciliation.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2, Me.printToolbarButton, Me.toolStripSeparator, Me.wordToolbarButton, Me.ToolStripSeparator1, Me.excelToolbarButton, Me.ToolStripSeparator3, Me.pdfToolbarButton, Me.ToolStripSeparator4, Me.htmlToolbarButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(809, 25)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'quitToolbarButton
        '
        Me.quitToolbarButton.Image = CType(resources.GetObject("quitToolbarButton.Image"), System.Drawing.Image)
        Me.quitToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.quitToolbarButton.Name = "quitToolbarButton"
        Me.quitToolbarButton.Size = New System.Drawing.Size(80, 22)
        Me.quitToolbarButton.Text = "ctrl_q_exit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'printToolbarButton
        '
        Me.printToolbarButton.Image = CType(resources.GetObject("printToolbarButton.Image"), System.Drawing.Image)
        Me.printToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.printToolbarButton.Name = "printToolbarButton"
        Me.printToolbarButton.Size = New System.Drawing.Size(82, 22)
        Me.printToolbarButton.Text = "alt_p_print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'wordToolbarButton
        '
        Me.wordToolbarButton.Image = CType(resources.GetObject("wordToolbarButton.Image"), System.Drawing.Image)
        Me.wordToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.wordToolbarButton.Name = "wordToolbarButton"
        Me.wordToolbarButton.Size = New System.Drawing.Size(158, 22)
        Me.wordToolbarButton.Text = "ctrl_w_open_in_ms_word"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'excelToolbarButton
        '
        Me.excelToolbarButton.Image = CType(resources.GetObject("excelToolbarButton.Image"), System.Drawing.Image)
        Me.excelToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.excelToolbarButton.Name = "excelToolbarButton"
        Me.excelToolbarButton.Size = New System.Drawing.Size(155, 22)
        Me.excelToolbarButton.Text = "ctrl_e_open_in_ms_excel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'pdfToolbarButton
        '
        Me.pdfToolbarButton.Image = CType(resources.GetObject("pdfToolbarButton.Image"), System.Drawing.Image)
        Me.pdfToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pdfToolbarButton.Name = "pdfToolbarButton"
        Me.pdfToolbarButton.Size = New System.Drawing.Size(125, 22)
        Me.pdfToolbarButton.Text = "ctrl_v_open_in_pdf"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'htmlToolbarButton
        '
        Me.htmlToolbarButton.Image = CType(resources.GetObject("htmlToolbarButton.Image"), System.Drawing.Image)
        Me.htmlToolbarButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.htmlToolbarButton.Name = "htmlToolbarButton"
        Me.htmlToolbarButton.Size = New System.Drawing.Size(150, 22)
        Me.htmlToolbarButton.Text = "ctrl_h_open_in_browser"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkShowMatched)
        Me.Panel1.Controls.Add(Me.nudToleranceValue)
        Me.Panel1.Controls.Add(Me.txtDateTo)
        Me.Panel1.Controls.Add(Me.lblDateTo)
        Me.Panel1.Controls.Add(Me.txtDateFrom)
        Me.Panel1.Controls.Add(Me.lblfrom)
        Me.Panel1.Controls.Add(Me.txtState)
        Me.Panel1.Controls.Add(Me.lblState)
        Me.Panel1.Controls.Add(Me.txtGSTIN)
        Me.Panel1.Controls.Add(Me.lblGSTIN)
        Me.Panel1.Controls.Add(Me.txtCompanyName)
        Me.Panel1.Controls.Add(Me.txtFleName)
        Me.Panel1.Controls.Add(Me.lblSelectGSTR2A)
        Me.Panel1.Controls.Add(Me.lblTolerance)
        Me.Panel1.Controls.Add(Me.btnUploadGSTR2AReport)
        Me.Panel1.Controls.Add(Me.lblCompanyName)
        Me.Panel1.Controls.Add(Me.btnReconcile)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 643)
        Me.Panel1.TabIndex = 20
        '
        'chkShowMatched
        '
        Me.chkShowMatched.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.chkShowMatched.ForeColor = System.Drawing.Color.White
        Me.chkShowMatched.Location = New System.Drawing.Point(13, 299)
        Me.chkShowMatched.Name = "chkShowMatched"
        Me.chkShowMatched.Size = New System.Drawing.Size(222, 20)
        Me.chkShowMatched.TabIndex = 6
        Me.chkShowMatched.Text = "show_matched_data"
        Me.chkShowMatched.UseVisualStyleBackColor = True
        '
        'nudToleranceValue
        '
        Me.nudToleranceValue.DecimalPlaces = 2
        Me.nudToleranceValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudToleranceValue.Location = New System.Drawing.Point(67, 488)
        Me.nudToleranceValue.Name = "nudToleranceValue"
        Me.nudToleranceValue.Size = New System.Drawing.Size(168, 20)
        Me.nudToleranceValue.TabIndex = 9
        '
        'txtDateTo
        '
        Me.txtDateTo.Location = New System.Drawing.Point(13, 255)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.ReadOnly = True
        Me.txtDateTo.Size = New System.Drawing.Size(222, 20)
        Me.txtDateTo.TabIndex = 5
        '
        'lblDateTo
        '
        Me.lblDateTo.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblDateTo.ForeColor = System.Drawing.Color.White
        Me.lblDateTo.Location = New System.Drawing.Point(11, 232)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(224, 20)
        Me.lblDateTo.TabIndex = 25
        Me.lblDateTo.Text = "to"
        '
        'txtDateFrom
        '
        Me.txtDateFrom.Location = New System.Drawing.Point(13, 200)
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.ReadOnly = True
        Me.txtDateFrom.Size = New System.Drawing.Size(222, 20)
        Me.txtDateFrom.TabIndex = 4
        '
        'lblfrom
        '
        Me.lblfrom.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblfrom.ForeColor = System.Drawing.Color.White
        Me.lblfrom.Location = New System.Drawing.Point(12, 177)
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.Size = New System.Drawing.Size(222, 20)
        Me.lblfrom.TabIndex = 12
        Me.lblfrom.Text = "from"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(13, 145)
        Me.txtState.Name = "txtState"
        Me.txtState.ReadOnly = True
        Me.txtState.Size = New System.Drawing.Size(222, 20)
        Me.txtState.TabIndex = 3
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblState.ForeColor = System.Drawing.Color.White
        Me.lblState.Location = New System.Drawing.Point(12, 122)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(222, 20)
        Me.lblState.TabIndex = 10
        Me.lblState.Text = "state"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.Location = New System.Drawing.Point(13, 90)
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.ReadOnly = True
        Me.txtGSTIN.Size = New System.Drawing.Size(222, 20)
        Me.txtGSTIN.TabIndex = 2
        '
        'lblGSTIN
        '
        Me.lblGSTIN.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblGSTIN.ForeColor = System.Drawing.Color.White
        Me.lblGSTIN.Location = New System.Drawing.Point(14, 67)
        Me.lblGSTIN.Name = "lblGSTIN"
        Me.lblGSTIN.Size = New System.Drawing.Size(222, 20)
        Me.lblGSTIN.TabIndex = 8
        Me.lblGSTIN.Text = "GSTIN"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(13, 44)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(225, 20)
        Me.txtCompanyName.TabIndex = 1
        '
        'txtFleName
        '
        Me.txtFleName.Location = New System.Drawing.Point(67, 350)
        Me.txtFleName.Name = "txtFleName"
        Me.txtFleName.ReadOnly = True
        Me.txtFleName.Size = New System.Drawing.Size(169, 20)
        Me.txtFleName.TabIndex = 7
        '
        'lblSelectGSTR2A
        '
        Me.lblSelectGSTR2A.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblSelectGSTR2A.ForeColor = System.Drawing.Color.White
        Me.lblSelectGSTR2A.Location = New System.Drawing.Point(67, 329)
        Me.lblSelectGSTR2A.Name = "lblSelectGSTR2A"
        Me.lblSelectGSTR2A.Size = New System.Drawing.Size(169, 17)
        Me.lblSelectGSTR2A.TabIndex = 5
        Me.lblSelectGSTR2A.Text = "select_gstr_2a"
        '
        'lblTolerance
        '
        Me.lblTolerance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblTolerance.ForeColor = System.Drawing.Color.White
        Me.lblTolerance.Location = New System.Drawing.Point(67, 468)
        Me.lblTolerance.Name = "lblTolerance"
        Me.lblTolerance.Size = New System.Drawing.Size(169, 17)
        Me.lblTolerance.TabIndex = 3
        Me.lblTolerance.Text = "define_tolerance_in_₹"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(7, 342)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 291)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 25)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(809, 25)
        Me.MenuStrip1.TabIndex = 21
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreviewInInternetExplorerToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpenInMSWordToolStripMenuItem, Me.OpenInMSExcelToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 19)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportAsToolStripMenuItem
        '
        Me.ExportAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsPDFToolStripMenuItem1})
        Me.ExportAsToolStripMenuItem.Name = "ExportAsToolStripMenuItem"
        Me.ExportAsToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ExportAsToolStripMenuItem.Text = "&Export As"
        '
        'ExportAsPDFToolStripMenuItem1
        '
        Me.ExportAsPDFToolStripMenuItem1.Name = "ExportAsPDFToolStripMenuItem1"
        Me.ExportAsPDFToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ExportAsPDFToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.ExportAsPDFToolStripMenuItem1.Text = "Export As PDF"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(255, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(255, 6)
        '
        'PreviewInInternetExplorerToolStripMenuItem
        '
        Me.PreviewInInternetExplorerToolStripMenuItem.Name = "PreviewInInternetExplorerToolStripMenuItem"
        Me.PreviewInInternetExplorerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.PreviewInInternetExplorerToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PreviewInInternetExplorerToolStripMenuItem.Text = "Preview In InternetExplorer"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(255, 6)
        '
        'OpenInMSWordToolStripMenuItem
        '
        Me.OpenInMSWordToolStripMenuItem.Name = "OpenInMSWordToolStripMenuItem"
        Me.OpenInMSWordToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.OpenInMSWordToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.OpenInMSWordToolStripMenuItem.Text = "Open in MS Word"
        '
        'OpenInMSExcelToolStripMenuItem
        '
        Me.OpenInMSExcelToolStripMenuItem.Name = "OpenInMSExcelToolStripMenuItem"
        Me.OpenInMSExcelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.OpenInMSExcelToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.OpenInMSExcelToolStripMenuItem.Text = "Open in MS Excel"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(255, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        Me.ProcessToolStripMenuItem.Size = New System.Drawing.Size(59, 19)
        Me.ProcessToolStripMenuItem.Text = "Process"
        Me.ProcessToolStripMenuItem.Visible = False
        '
        'ChangeToolStripMenuItem
        '
        Me.ChangeToolStripMenuItem.Name = "ChangeToolStripMenuItem"
        Me.ChangeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.ChangeToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ChangeToolStripMenuItem.Text = "Change"
        '
        'frmGSTR2AReconcilanciliationReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 668)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.webGSTR2AReconciliation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGSTR2AReconcilanciliationReport"
        Me.Text = "gstr-2a_reconciliation_report"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudToleranceValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUploadGSTR2AReport As System.Windows.Forms.Button
    Friend WithEvents btnReconcile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents webGSTR2AReconciliation As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents printToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents wordToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents excelToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pdfToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents htmlToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTolerance As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsPDFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewInInternetExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenInMSWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInMSExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFleName As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectGSTR2A As System.Windows.Forms.Label
    Friend WithEvents txtDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblfrom As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtGSTIN As System.Windows.Forms.TextBox
    Friend WithEvents lblGSTIN As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents nudToleranceValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkShowMatched As System.Windows.Forms.CheckBox
End Class
