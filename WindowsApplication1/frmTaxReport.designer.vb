<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaxReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxReport))
        Me.webTaxReport = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsPDFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewInInternetExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenInMSWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInMSExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.printToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.wordToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.excelToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.pdfToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.htmlToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.lstTaxAccountNames = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.calStartVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.calEndVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.cmbVoucherType = New System.Windows.Forms.ComboBox()
        Me.cmdFetchDetails = New System.Windows.Forms.Button()
        Me.txtVCHNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelOptions.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'webTaxReport
        '
        resources.ApplyResources(Me.webTaxReport, "webTaxReport")
        Me.webTaxReport.IsWebBrowserContextMenuEnabled = False
        Me.webTaxReport.Name = "webTaxReport"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.SelectAccountsToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreviewInInternetExplorerToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpenInMSWordToolStripMenuItem, Me.OpenInMSExcelToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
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
        'SelectAccountsToolStripMenuItem
        '
        Me.SelectAccountsToolStripMenuItem.Name = "SelectAccountsToolStripMenuItem"
        resources.ApplyResources(Me.SelectAccountsToolStripMenuItem, "SelectAccountsToolStripMenuItem")
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2, Me.printToolbarButton, Me.toolStripSeparator, Me.wordToolbarButton, Me.ToolStripSeparator1, Me.excelToolbarButton, Me.ToolStripSeparator3, Me.pdfToolbarButton, Me.ToolStripSeparator4, Me.htmlToolbarButton})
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
        'wordToolbarButton
        '
        resources.ApplyResources(Me.wordToolbarButton, "wordToolbarButton")
        Me.wordToolbarButton.Name = "wordToolbarButton"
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
        'panelOptions
        '
        resources.ApplyResources(Me.panelOptions, "panelOptions")
        Me.panelOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.panelOptions.Controls.Add(Me.FlowLayoutPanel1)
        Me.panelOptions.Name = "panelOptions"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.lblAccountName)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstTaxAccountNames)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.calStartVoucherDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.calEndVoucherDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblUsername)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbVoucherType)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtVCHNo)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdFetchDetails)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'lblAccountName
        '
        resources.ApplyResources(Me.lblAccountName, "lblAccountName")
        Me.lblAccountName.ForeColor = System.Drawing.Color.White
        Me.lblAccountName.Name = "lblAccountName"
        '
        'lstTaxAccountNames
        '
        Me.lstTaxAccountNames.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lstTaxAccountNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lstTaxAccountNames, "lstTaxAccountNames")
        Me.lstTaxAccountNames.ForeColor = System.Drawing.Color.White
        Me.lstTaxAccountNames.FormattingEnabled = True
        Me.lstTaxAccountNames.Name = "lstTaxAccountNames"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'calStartVoucherDate
        '
        resources.ApplyResources(Me.calStartVoucherDate, "calStartVoucherDate")
        Me.calStartVoucherDate.Name = "calStartVoucherDate"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'calEndVoucherDate
        '
        resources.ApplyResources(Me.calEndVoucherDate, "calEndVoucherDate")
        Me.calEndVoucherDate.Name = "calEndVoucherDate"
        '
        'lblUsername
        '
        resources.ApplyResources(Me.lblUsername, "lblUsername")
        Me.lblUsername.ForeColor = System.Drawing.Color.White
        Me.lblUsername.Name = "lblUsername"
        '
        'cmbVoucherType
        '
        Me.cmbVoucherType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbVoucherType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbVoucherType, "cmbVoucherType")
        Me.cmbVoucherType.FormattingEnabled = True
        Me.cmbVoucherType.Items.AddRange(New Object() {resources.GetString("cmbVoucherType.Items"), resources.GetString("cmbVoucherType.Items1"), resources.GetString("cmbVoucherType.Items2"), resources.GetString("cmbVoucherType.Items3"), resources.GetString("cmbVoucherType.Items4"), resources.GetString("cmbVoucherType.Items5"), resources.GetString("cmbVoucherType.Items6"), resources.GetString("cmbVoucherType.Items7"), resources.GetString("cmbVoucherType.Items8"), resources.GetString("cmbVoucherType.Items9")})
        Me.cmbVoucherType.Name = "cmbVoucherType"
        '
        'cmdFetchDetails
        '
        Me.cmdFetchDetails.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdFetchDetails, "cmdFetchDetails")
        Me.cmdFetchDetails.ForeColor = System.Drawing.Color.White
        Me.cmdFetchDetails.Name = "cmdFetchDetails"
        Me.cmdFetchDetails.UseVisualStyleBackColor = True
        '
        'txtVCHNo
        '
        resources.ApplyResources(Me.txtVCHNo, "txtVCHNo")
        Me.txtVCHNo.Name = "txtVCHNo"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'frmTaxReport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.panelOptions)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.webTaxReport)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTaxReport"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelOptions.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents webTaxReport As System.Windows.Forms.WebBrowser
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
    Friend WithEvents OpenInMSWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInMSExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents panelOptions As System.Windows.Forms.Panel
    Friend WithEvents cmdFetchDetails As System.Windows.Forms.Button
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents lstTaxAccountNames As System.Windows.Forms.CheckedListBox
    Friend WithEvents SelectAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents calStartVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents calEndVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents cmbVoucherType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVCHNo As System.Windows.Forms.TextBox
End Class
