<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayrollReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayrollReport))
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
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlStartVoucherDate = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNepaliStartDate = New System.Windows.Forms.TextBox()
        Me.calStartVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlEndVoucherDate = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNepaliEndDate = New System.Windows.Forms.TextBox()
        Me.calEndVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.panelReportType = New System.Windows.Forms.Panel()
        Me.cmbEmployee = New System.Windows.Forms.ComboBox()
        Me.cmbDesignation = New System.Windows.Forms.ComboBox()
        Me.cmbDepartment = New System.Windows.Forms.ComboBox()
        Me.optEmployee = New System.Windows.Forms.RadioButton()
        Me.optDesignation = New System.Windows.Forms.RadioButton()
        Me.optDepartment = New System.Windows.Forms.RadioButton()
        Me.pnlDisplayDuplicateVoucher = New System.Windows.Forms.Panel()
        Me.chkDisplayEmployeeDetails = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayAmountForAllAccounts = New System.Windows.Forms.Panel()
        Me.chkDisplayPaySheet = New System.Windows.Forms.CheckBox()
        Me.pnlDisplayItemDetails = New System.Windows.Forms.Panel()
        Me.chkDisplayMonthWiseSalary = New System.Windows.Forms.CheckBox()
        Me.cmdDisplayPayRollReport = New System.Windows.Forms.Button()
        Me.webPayrollReport = New System.Windows.Forms.WebBrowser()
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
        Me.ToolStrip1.SuspendLayout()
        Me.panelOptions.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnlStartVoucherDate.SuspendLayout()
        Me.pnlEndVoucherDate.SuspendLayout()
        Me.panelReportType.SuspendLayout()
        Me.pnlDisplayDuplicateVoucher.SuspendLayout()
        Me.pnlDisplayAmountForAllAccounts.SuspendLayout()
        Me.pnlDisplayItemDetails.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.panelOptions.Controls.Add(Me.FlowLayoutPanel2)
        Me.panelOptions.Controls.Add(Me.cmdDisplayPayRollReport)
        Me.panelOptions.Name = "panelOptions"
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlStartVoucherDate)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlEndVoucherDate)
        Me.FlowLayoutPanel2.Controls.Add(Me.panelReportType)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayDuplicateVoucher)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayAmountForAllAccounts)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlDisplayItemDetails)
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
        'panelReportType
        '
        Me.panelReportType.Controls.Add(Me.cmbEmployee)
        Me.panelReportType.Controls.Add(Me.cmbDesignation)
        Me.panelReportType.Controls.Add(Me.cmbDepartment)
        Me.panelReportType.Controls.Add(Me.optEmployee)
        Me.panelReportType.Controls.Add(Me.optDesignation)
        Me.panelReportType.Controls.Add(Me.optDepartment)
        resources.ApplyResources(Me.panelReportType, "panelReportType")
        Me.panelReportType.Name = "panelReportType"
        '
        'cmbEmployee
        '
        Me.cmbEmployee.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbEmployee.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbEmployee, "cmbEmployee")
        Me.cmbEmployee.FormattingEnabled = True
        Me.cmbEmployee.Name = "cmbEmployee"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDesignation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbDesignation, "cmbDesignation")
        Me.cmbDesignation.FormattingEnabled = True
        Me.cmbDesignation.Name = "cmbDesignation"
        '
        'cmbDepartment
        '
        Me.cmbDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbDepartment, "cmbDepartment")
        Me.cmbDepartment.FormattingEnabled = True
        Me.cmbDepartment.Name = "cmbDepartment"
        '
        'optEmployee
        '
        resources.ApplyResources(Me.optEmployee, "optEmployee")
        Me.optEmployee.ForeColor = System.Drawing.Color.White
        Me.optEmployee.Name = "optEmployee"
        Me.optEmployee.TabStop = True
        Me.optEmployee.UseVisualStyleBackColor = True
        '
        'optDesignation
        '
        resources.ApplyResources(Me.optDesignation, "optDesignation")
        Me.optDesignation.ForeColor = System.Drawing.Color.White
        Me.optDesignation.Name = "optDesignation"
        Me.optDesignation.TabStop = True
        Me.optDesignation.UseVisualStyleBackColor = True
        '
        'optDepartment
        '
        resources.ApplyResources(Me.optDepartment, "optDepartment")
        Me.optDepartment.ForeColor = System.Drawing.Color.White
        Me.optDepartment.Name = "optDepartment"
        Me.optDepartment.TabStop = True
        Me.optDepartment.UseVisualStyleBackColor = True
        '
        'pnlDisplayDuplicateVoucher
        '
        Me.pnlDisplayDuplicateVoucher.Controls.Add(Me.chkDisplayEmployeeDetails)
        resources.ApplyResources(Me.pnlDisplayDuplicateVoucher, "pnlDisplayDuplicateVoucher")
        Me.pnlDisplayDuplicateVoucher.Name = "pnlDisplayDuplicateVoucher"
        '
        'chkDisplayEmployeeDetails
        '
        resources.ApplyResources(Me.chkDisplayEmployeeDetails, "chkDisplayEmployeeDetails")
        Me.chkDisplayEmployeeDetails.ForeColor = System.Drawing.Color.White
        Me.chkDisplayEmployeeDetails.Name = "chkDisplayEmployeeDetails"
        Me.chkDisplayEmployeeDetails.UseVisualStyleBackColor = True
        '
        'pnlDisplayAmountForAllAccounts
        '
        Me.pnlDisplayAmountForAllAccounts.Controls.Add(Me.chkDisplayPaySheet)
        resources.ApplyResources(Me.pnlDisplayAmountForAllAccounts, "pnlDisplayAmountForAllAccounts")
        Me.pnlDisplayAmountForAllAccounts.Name = "pnlDisplayAmountForAllAccounts"
        '
        'chkDisplayPaySheet
        '
        resources.ApplyResources(Me.chkDisplayPaySheet, "chkDisplayPaySheet")
        Me.chkDisplayPaySheet.ForeColor = System.Drawing.Color.White
        Me.chkDisplayPaySheet.Name = "chkDisplayPaySheet"
        Me.chkDisplayPaySheet.UseVisualStyleBackColor = True
        '
        'pnlDisplayItemDetails
        '
        Me.pnlDisplayItemDetails.Controls.Add(Me.chkDisplayMonthWiseSalary)
        resources.ApplyResources(Me.pnlDisplayItemDetails, "pnlDisplayItemDetails")
        Me.pnlDisplayItemDetails.Name = "pnlDisplayItemDetails"
        '
        'chkDisplayMonthWiseSalary
        '
        resources.ApplyResources(Me.chkDisplayMonthWiseSalary, "chkDisplayMonthWiseSalary")
        Me.chkDisplayMonthWiseSalary.ForeColor = System.Drawing.Color.White
        Me.chkDisplayMonthWiseSalary.Name = "chkDisplayMonthWiseSalary"
        Me.chkDisplayMonthWiseSalary.UseVisualStyleBackColor = True
        '
        'cmdDisplayPayRollReport
        '
        resources.ApplyResources(Me.cmdDisplayPayRollReport, "cmdDisplayPayRollReport")
        Me.cmdDisplayPayRollReport.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdDisplayPayRollReport.FlatAppearance.BorderSize = 0
        Me.cmdDisplayPayRollReport.ForeColor = System.Drawing.Color.White
        Me.cmdDisplayPayRollReport.Name = "cmdDisplayPayRollReport"
        Me.cmdDisplayPayRollReport.UseVisualStyleBackColor = True
        '
        'webPayrollReport
        '
        resources.ApplyResources(Me.webPayrollReport, "webPayrollReport")
        Me.webPayrollReport.IsWebBrowserContextMenuEnabled = False
        Me.webPayrollReport.Name = "webPayrollReport"
        Me.webPayrollReport.ScriptErrorsSuppressed = True
        Me.webPayrollReport.TabStop = False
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
        'frmPayrollReport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.panelOptions)
        Me.Controls.Add(Me.webPayrollReport)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPayrollReport"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelOptions.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.pnlStartVoucherDate.ResumeLayout(False)
        Me.pnlStartVoucherDate.PerformLayout()
        Me.pnlEndVoucherDate.ResumeLayout(False)
        Me.pnlEndVoucherDate.PerformLayout()
        Me.panelReportType.ResumeLayout(False)
        Me.pnlDisplayDuplicateVoucher.ResumeLayout(False)
        Me.pnlDisplayAmountForAllAccounts.ResumeLayout(False)
        Me.pnlDisplayItemDetails.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlStartVoucherDate As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNepaliStartDate As System.Windows.Forms.TextBox
    Friend WithEvents calStartVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlEndVoucherDate As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNepaliEndDate As System.Windows.Forms.TextBox
    Friend WithEvents calEndVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlDisplayDuplicateVoucher As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayEmployeeDetails As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDisplayAmountForAllAccounts As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayPaySheet As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDisplayItemDetails As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayMonthWiseSalary As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDisplayPayRollReport As System.Windows.Forms.Button
    Friend WithEvents webPayrollReport As System.Windows.Forms.WebBrowser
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
    Friend WithEvents InternalReportForBookkeeperOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoucherTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelReportType As System.Windows.Forms.Panel
    Friend WithEvents optEmployee As System.Windows.Forms.RadioButton
    Friend WithEvents optDesignation As System.Windows.Forms.RadioButton
    Friend WithEvents optDepartment As System.Windows.Forms.RadioButton
    Friend WithEvents cmbEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDepartment As System.Windows.Forms.ComboBox
End Class
