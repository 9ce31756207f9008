<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDayBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDayBook))
        Me.webDayBook = New System.Windows.Forms.WebBrowser()
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlStartVoucherDate = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNepaliStartDate = New System.Windows.Forms.TextBox()
        Me.calStartVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlEndVoucherDate = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNepaliEndDate = New System.Windows.Forms.TextBox()
        Me.calEndVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlAccountsName1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAccountsName1 = New WindowsApplication1.clsCustomAutoCompleteTextbox()
        Me.pnlVoucherType = New System.Windows.Forms.Panel()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.cmbVoucherType = New System.Windows.Forms.ComboBox()
        Me.pnlUsername = New System.Windows.Forms.Panel()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.cmbUsername = New System.Windows.Forms.ComboBox()
        Me.pnlDisplayDuplicateVoucher = New System.Windows.Forms.Panel()
        Me.chkDisplayDuplicateVoucher = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayAmountForAllAccounts = New System.Windows.Forms.Panel()
        Me.chkDisplayAmountForAllAccounts = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayItemDetails = New System.Windows.Forms.Panel()
        Me.chkDisplayItemDetails = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayNarration = New System.Windows.Forms.Panel()
        Me.chkDisplayNarration = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayLocation = New System.Windows.Forms.Panel()
        Me.chkDisplayLocation = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayUsername = New System.Windows.Forms.Panel()
        Me.chkDisplayUsername = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayTimeStamp = New System.Windows.Forms.Panel()
        Me.chkDisplayTimeStamp = New System.Windows.Forms.CheckBox()
        Me.cmdChangeDayBookDate = New System.Windows.Forms.Button()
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
        Me.InternalReportForBookkeeperOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoucherTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.panelOptions.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnlStartVoucherDate.SuspendLayout()
        Me.pnlEndVoucherDate.SuspendLayout()
        Me.pnlAccountsName1.SuspendLayout()
        Me.pnlVoucherType.SuspendLayout()
        Me.pnlUsername.SuspendLayout()
        Me.pnlDisplayDuplicateVoucher.SuspendLayout()
        Me.pnlDisplayAmountForAllAccounts.SuspendLayout()
        Me.pnlDisplayItemDetails.SuspendLayout()
        Me.pnlDisplayNarration.SuspendLayout()
        Me.pnlDisplayLocation.SuspendLayout()
        Me.pnlDisplayUsername.SuspendLayout()
        Me.pnlDisplayTimeStamp.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'webDayBook
        '
        resources.ApplyResources(Me.webDayBook, "webDayBook")
        Me.webDayBook.IsWebBrowserContextMenuEnabled = False
        Me.webDayBook.Name = "webDayBook"
        Me.webDayBook.ScriptErrorsSuppressed = True
        Me.webDayBook.TabStop = False
        '
        'panelOptions
        '
        resources.ApplyResources(Me.panelOptions, "panelOptions")
        Me.panelOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.panelOptions.Controls.Add(Me.FlowLayoutPanel2)
        Me.panelOptions.Controls.Add(Me.cmdChangeDayBookDate)
        Me.panelOptions.Name = "panelOptions"
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlStartVoucherDate)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlEndVoucherDate)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlAccountsName1)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlVoucherType)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlUsername)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayDuplicateVoucher)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayAmountForAllAccounts)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayItemDetails)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayNarration)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayLocation)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayUsername)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayTimeStamp)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'pnlStartVoucherDate
        '
        Me.pnlStartVoucherDate.Controls.Add(Me.Label1)
        Me.pnlStartVoucherDate.Controls.Add(Me.txtNepaliStartDate)
        Me.pnlStartVoucherDate.Controls.Add(Me.calStartVoucherDate)
        resources.ApplyResources(Me.pnlStartVoucherDate, "pnlStartVoucherDate")
        Me.pnlStartVoucherDate.Name = "pnlStartVoucherDate"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'txtNepaliStartDate
        '
        Me.txtNepaliStartDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliStartDate, "txtNepaliStartDate")
        Me.txtNepaliStartDate.Name = "txtNepaliStartDate"
        '
        'calStartVoucherDate
        '
        resources.ApplyResources(Me.calStartVoucherDate, "calStartVoucherDate")
        Me.calStartVoucherDate.Name = "calStartVoucherDate"
        '
        'pnlEndVoucherDate
        '
        Me.pnlEndVoucherDate.Controls.Add(Me.Label2)
        Me.pnlEndVoucherDate.Controls.Add(Me.txtNepaliEndDate)
        Me.pnlEndVoucherDate.Controls.Add(Me.calEndVoucherDate)
        resources.ApplyResources(Me.pnlEndVoucherDate, "pnlEndVoucherDate")
        Me.pnlEndVoucherDate.Name = "pnlEndVoucherDate"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'txtNepaliEndDate
        '
        Me.txtNepaliEndDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliEndDate, "txtNepaliEndDate")
        Me.txtNepaliEndDate.Name = "txtNepaliEndDate"
        '
        'calEndVoucherDate
        '
        resources.ApplyResources(Me.calEndVoucherDate, "calEndVoucherDate")
        Me.calEndVoucherDate.Name = "calEndVoucherDate"
        '
        'pnlAccountsName1
        '
        Me.pnlAccountsName1.Controls.Add(Me.Label3)
        Me.pnlAccountsName1.Controls.Add(Me.cmbAccountsName1)
        resources.ApplyResources(Me.pnlAccountsName1, "pnlAccountsName1")
        Me.pnlAccountsName1.Name = "pnlAccountsName1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        'pnlVoucherType
        '
        Me.pnlVoucherType.Controls.Add(Me.lblAccountName)
        Me.pnlVoucherType.Controls.Add(Me.cmbVoucherType)
        resources.ApplyResources(Me.pnlVoucherType, "pnlVoucherType")
        Me.pnlVoucherType.Name = "pnlVoucherType"
        '
        'lblAccountName
        '
        resources.ApplyResources(Me.lblAccountName, "lblAccountName")
        Me.lblAccountName.ForeColor = System.Drawing.Color.White
        Me.lblAccountName.Name = "lblAccountName"
        '
        'cmbVoucherType
        '
        Me.cmbVoucherType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbVoucherType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbVoucherType, "cmbVoucherType")
        Me.cmbVoucherType.FormattingEnabled = True
        Me.cmbVoucherType.Name = "cmbVoucherType"
        '
        'pnlUsername
        '
        Me.pnlUsername.Controls.Add(Me.lblUsername)
        Me.pnlUsername.Controls.Add(Me.cmbUsername)
        resources.ApplyResources(Me.pnlUsername, "pnlUsername")
        Me.pnlUsername.Name = "pnlUsername"
        '
        'lblUsername
        '
        resources.ApplyResources(Me.lblUsername, "lblUsername")
        Me.lblUsername.ForeColor = System.Drawing.Color.White
        Me.lblUsername.Name = "lblUsername"
        '
        'cmbUsername
        '
        Me.cmbUsername.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbUsername.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbUsername, "cmbUsername")
        Me.cmbUsername.FormattingEnabled = True
        Me.cmbUsername.Name = "cmbUsername"
        '
        'pnlDisplayDuplicateVoucher
        '
        Me.pnlDisplayDuplicateVoucher.Controls.Add(Me.chkDisplayDuplicateVoucher)
        resources.ApplyResources(Me.pnlDisplayDuplicateVoucher, "pnlDisplayDuplicateVoucher")
        Me.pnlDisplayDuplicateVoucher.Name = "pnlDisplayDuplicateVoucher"
        '
        'chkDisplayDuplicateVoucher
        '
        resources.ApplyResources(Me.chkDisplayDuplicateVoucher, "chkDisplayDuplicateVoucher")
        Me.chkDisplayDuplicateVoucher.ForeColor = System.Drawing.Color.White
        Me.chkDisplayDuplicateVoucher.Name = "chkDisplayDuplicateVoucher"
        Me.chkDisplayDuplicateVoucher.UseVisualStyleBackColor = True
        '
        'pnlDisplayAmountForAllAccounts
        '
        Me.pnlDisplayAmountForAllAccounts.Controls.Add(Me.chkDisplayAmountForAllAccounts)
        resources.ApplyResources(Me.pnlDisplayAmountForAllAccounts, "pnlDisplayAmountForAllAccounts")
        Me.pnlDisplayAmountForAllAccounts.Name = "pnlDisplayAmountForAllAccounts"
        '
        'chkDisplayAmountForAllAccounts
        '
        resources.ApplyResources(Me.chkDisplayAmountForAllAccounts, "chkDisplayAmountForAllAccounts")
        Me.chkDisplayAmountForAllAccounts.ForeColor = System.Drawing.Color.White
        Me.chkDisplayAmountForAllAccounts.Name = "chkDisplayAmountForAllAccounts"
        Me.chkDisplayAmountForAllAccounts.UseVisualStyleBackColor = True
        '
        'pnlDisplayItemDetails
        '
        Me.pnlDisplayItemDetails.Controls.Add(Me.chkDisplayItemDetails)
        resources.ApplyResources(Me.pnlDisplayItemDetails, "pnlDisplayItemDetails")
        Me.pnlDisplayItemDetails.Name = "pnlDisplayItemDetails"
        '
        'chkDisplayItemDetails
        '
        resources.ApplyResources(Me.chkDisplayItemDetails, "chkDisplayItemDetails")
        Me.chkDisplayItemDetails.ForeColor = System.Drawing.Color.White
        Me.chkDisplayItemDetails.Name = "chkDisplayItemDetails"
        Me.chkDisplayItemDetails.UseVisualStyleBackColor = True
        '
        'pnlDisplayNarration
        '
        Me.pnlDisplayNarration.Controls.Add(Me.chkDisplayNarration)
        resources.ApplyResources(Me.pnlDisplayNarration, "pnlDisplayNarration")
        Me.pnlDisplayNarration.Name = "pnlDisplayNarration"
        '
        'chkDisplayNarration
        '
        resources.ApplyResources(Me.chkDisplayNarration, "chkDisplayNarration")
        Me.chkDisplayNarration.ForeColor = System.Drawing.Color.White
        Me.chkDisplayNarration.Name = "chkDisplayNarration"
        Me.chkDisplayNarration.UseVisualStyleBackColor = True
        '
        'pnlDisplayLocation
        '
        Me.pnlDisplayLocation.Controls.Add(Me.chkDisplayLocation)
        resources.ApplyResources(Me.pnlDisplayLocation, "pnlDisplayLocation")
        Me.pnlDisplayLocation.Name = "pnlDisplayLocation"
        '
        'chkDisplayLocation
        '
        resources.ApplyResources(Me.chkDisplayLocation, "chkDisplayLocation")
        Me.chkDisplayLocation.ForeColor = System.Drawing.Color.White
        Me.chkDisplayLocation.Name = "chkDisplayLocation"
        Me.chkDisplayLocation.UseVisualStyleBackColor = True
        '
        'pnlDisplayUsername
        '
        Me.pnlDisplayUsername.Controls.Add(Me.chkDisplayUsername)
        resources.ApplyResources(Me.pnlDisplayUsername, "pnlDisplayUsername")
        Me.pnlDisplayUsername.Name = "pnlDisplayUsername"
        '
        'chkDisplayUsername
        '
        resources.ApplyResources(Me.chkDisplayUsername, "chkDisplayUsername")
        Me.chkDisplayUsername.ForeColor = System.Drawing.Color.White
        Me.chkDisplayUsername.Name = "chkDisplayUsername"
        Me.chkDisplayUsername.UseVisualStyleBackColor = True
        '
        'pnlDisplayTimeStamp
        '
        Me.pnlDisplayTimeStamp.Controls.Add(Me.chkDisplayTimeStamp)
        resources.ApplyResources(Me.pnlDisplayTimeStamp, "pnlDisplayTimeStamp")
        Me.pnlDisplayTimeStamp.Name = "pnlDisplayTimeStamp"
        '
        'chkDisplayTimeStamp
        '
        resources.ApplyResources(Me.chkDisplayTimeStamp, "chkDisplayTimeStamp")
        Me.chkDisplayTimeStamp.ForeColor = System.Drawing.Color.White
        Me.chkDisplayTimeStamp.Name = "chkDisplayTimeStamp"
        Me.chkDisplayTimeStamp.UseVisualStyleBackColor = True
        '
        'cmdChangeDayBookDate
        '
        resources.ApplyResources(Me.cmdChangeDayBookDate, "cmdChangeDayBookDate")
        Me.cmdChangeDayBookDate.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdChangeDayBookDate.FlatAppearance.BorderSize = 0
        Me.cmdChangeDayBookDate.ForeColor = System.Drawing.Color.White
        Me.cmdChangeDayBookDate.Name = "cmdChangeDayBookDate"
        Me.cmdChangeDayBookDate.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreviewInInternetExplorerToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpenInMSWordToolStripMenuItem, Me.OpenInMSExcelToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem, Me.InternalReportForBookkeeperOnlyToolStripMenuItem})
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
        'InternalReportForBookkeeperOnlyToolStripMenuItem
        '
        Me.InternalReportForBookkeeperOnlyToolStripMenuItem.Name = "InternalReportForBookkeeperOnlyToolStripMenuItem"
        resources.ApplyResources(Me.InternalReportForBookkeeperOnlyToolStripMenuItem, "InternalReportForBookkeeperOnlyToolStripMenuItem")
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeToolStripMenuItem, Me.VoucherTypeToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        '
        'ChangeToolStripMenuItem
        '
        Me.ChangeToolStripMenuItem.Name = "ChangeToolStripMenuItem"
        resources.ApplyResources(Me.ChangeToolStripMenuItem, "ChangeToolStripMenuItem")
        '
        'VoucherTypeToolStripMenuItem
        '
        Me.VoucherTypeToolStripMenuItem.Name = "VoucherTypeToolStripMenuItem"
        resources.ApplyResources(Me.VoucherTypeToolStripMenuItem, "VoucherTypeToolStripMenuItem")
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
        'frmDayBook
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.panelOptions)
        Me.Controls.Add(Me.webDayBook)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDayBook"
        Me.panelOptions.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.pnlStartVoucherDate.ResumeLayout(False)
        Me.pnlStartVoucherDate.PerformLayout()
        Me.pnlEndVoucherDate.ResumeLayout(False)
        Me.pnlEndVoucherDate.PerformLayout()
        Me.pnlAccountsName1.ResumeLayout(False)
        Me.pnlAccountsName1.PerformLayout()
        Me.pnlVoucherType.ResumeLayout(False)
        Me.pnlUsername.ResumeLayout(False)
        Me.pnlDisplayDuplicateVoucher.ResumeLayout(False)
        Me.pnlDisplayAmountForAllAccounts.ResumeLayout(False)
        Me.pnlDisplayItemDetails.ResumeLayout(False)
        Me.pnlDisplayNarration.ResumeLayout(False)
        Me.pnlDisplayLocation.ResumeLayout(False)
        Me.pnlDisplayUsername.ResumeLayout(False)
        Me.pnlDisplayTimeStamp.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents webDayBook As System.Windows.Forms.WebBrowser
    Friend WithEvents panelOptions As System.Windows.Forms.Panel
    Friend WithEvents calStartVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdChangeDayBookDate As System.Windows.Forms.Button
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
    Friend WithEvents calEndVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents wordToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents excelToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pdfToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents htmlToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents cmbVoucherType As System.Windows.Forms.ComboBox
    Friend WithEvents VoucherTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbUsername As System.Windows.Forms.ComboBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtNepaliEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txtNepaliStartDate As System.Windows.Forms.TextBox
    Friend WithEvents cmbAccountsName1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkDisplayAmountForAllAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayNarration As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayItemDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayLocation As System.Windows.Forms.CheckBox
    Friend WithEvents InternalReportForBookkeeperOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkDisplayDuplicateVoucher As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlStartVoucherDate As System.Windows.Forms.Panel
    Friend WithEvents pnlEndVoucherDate As System.Windows.Forms.Panel
    Friend WithEvents pnlAccountsName1 As System.Windows.Forms.Panel
    Friend WithEvents pnlVoucherType As System.Windows.Forms.Panel
    Friend WithEvents pnlUsername As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayDuplicateVoucher As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayAmountForAllAccounts As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayItemDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayNarration As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayLocation As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplayUsername As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayUsername As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDisplayTimeStamp As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayTimeStamp As System.Windows.Forms.CheckBox

End Class
