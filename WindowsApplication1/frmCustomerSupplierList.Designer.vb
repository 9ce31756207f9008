<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerSupplierList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomerSupplierList))
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewInInternetExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportAsPDFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInMSWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInMSExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.webCustomerSupplierList = New System.Windows.Forms.WebBrowser()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.calEndDate = New System.Windows.Forms.DateTimePicker()
        Me.chkRemarks = New System.Windows.Forms.CheckBox()
        Me.chkCreditPeriod = New System.Windows.Forms.CheckBox()
        Me.chkMonthlySalePurchase = New System.Windows.Forms.CheckBox()
        Me.chkTaxRegn3 = New System.Windows.Forms.CheckBox()
        Me.txtNepaliDate = New System.Windows.Forms.TextBox()
        Me.chkTaxRegn2 = New System.Windows.Forms.CheckBox()
        Me.chkTaxRegn1 = New System.Windows.Forms.CheckBox()
        Me.chkBuyerDetails = New System.Windows.Forms.CheckBox()
        Me.chkZeroBalanceAcc = New System.Windows.Forms.CheckBox()
        Me.chkOutstandingBal = New System.Windows.Forms.CheckBox()
        Me.optSupplierList = New System.Windows.Forms.RadioButton()
        Me.chkAddress = New System.Windows.Forms.CheckBox()
        Me.optCustomer = New System.Windows.Forms.RadioButton()
        Me.chkPhno = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkEmail = New System.Windows.Forms.CheckBox()
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.cmbGroupwiseList = New System.Windows.Forms.ComboBox()
        Me.optGroupwiseList = New System.Windows.Forms.RadioButton()
        Me.pnlAddressColumn = New System.Windows.Forms.Panel()
        Me.optSingleColumn = New System.Windows.Forms.RadioButton()
        Me.optMultiColumn = New System.Windows.Forms.RadioButton()
        Me.chkInActiveCustomersSupplier = New System.Windows.Forms.CheckBox()
        Me.chkShowDisplayName = New System.Windows.Forms.CheckBox()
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
        Me.MenuStrip1.SuspendLayout()
        Me.panelOptions.SuspendLayout()
        Me.pnlAddressColumn.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'PreviewInInternetExplorerToolStripMenuItem
        '
        Me.PreviewInInternetExplorerToolStripMenuItem.Name = "PreviewInInternetExplorerToolStripMenuItem"
        resources.ApplyResources(Me.PreviewInInternetExplorerToolStripMenuItem, "PreviewInInternetExplorerToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ExportAsPDFToolStripMenuItem1
        '
        Me.ExportAsPDFToolStripMenuItem1.Name = "ExportAsPDFToolStripMenuItem1"
        resources.ApplyResources(Me.ExportAsPDFToolStripMenuItem1, "ExportAsPDFToolStripMenuItem1")
        '
        'ExportAsToolStripMenuItem
        '
        Me.ExportAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsPDFToolStripMenuItem1})
        Me.ExportAsToolStripMenuItem.Name = "ExportAsToolStripMenuItem"
        resources.ApplyResources(Me.ExportAsToolStripMenuItem, "ExportAsToolStripMenuItem")
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem2, Me.PreviewInInternetExplorerToolStripMenuItem, Me.ToolStripMenuItem3, Me.OpenInMSWordToolStripMenuItem, Me.OpenInMSExcelToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProcessToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeToolStripMenuItem})
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        resources.ApplyResources(Me.ProcessToolStripMenuItem, "ProcessToolStripMenuItem")
        '
        'ChangeToolStripMenuItem
        '
        Me.ChangeToolStripMenuItem.Name = "ChangeToolStripMenuItem"
        resources.ApplyResources(Me.ChangeToolStripMenuItem, "ChangeToolStripMenuItem")
        '
        'webCustomerSupplierList
        '
        resources.ApplyResources(Me.webCustomerSupplierList, "webCustomerSupplierList")
        Me.webCustomerSupplierList.IsWebBrowserContextMenuEnabled = False
        Me.webCustomerSupplierList.Name = "webCustomerSupplierList"
        Me.webCustomerSupplierList.TabStop = False
        '
        'cmdDisplay
        '
        Me.cmdDisplay.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdDisplay, "cmdDisplay")
        Me.cmdDisplay.ForeColor = System.Drawing.Color.White
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.UseVisualStyleBackColor = True
        '
        'calEndDate
        '
        resources.ApplyResources(Me.calEndDate, "calEndDate")
        Me.calEndDate.Name = "calEndDate"
        '
        'chkRemarks
        '
        resources.ApplyResources(Me.chkRemarks, "chkRemarks")
        Me.chkRemarks.ForeColor = System.Drawing.Color.White
        Me.chkRemarks.Name = "chkRemarks"
        Me.chkRemarks.UseVisualStyleBackColor = True
        '
        'chkCreditPeriod
        '
        resources.ApplyResources(Me.chkCreditPeriod, "chkCreditPeriod")
        Me.chkCreditPeriod.ForeColor = System.Drawing.Color.White
        Me.chkCreditPeriod.Name = "chkCreditPeriod"
        Me.chkCreditPeriod.UseVisualStyleBackColor = True
        '
        'chkMonthlySalePurchase
        '
        resources.ApplyResources(Me.chkMonthlySalePurchase, "chkMonthlySalePurchase")
        Me.chkMonthlySalePurchase.ForeColor = System.Drawing.Color.White
        Me.chkMonthlySalePurchase.Name = "chkMonthlySalePurchase"
        Me.chkMonthlySalePurchase.UseVisualStyleBackColor = True
        '
        'chkTaxRegn3
        '
        resources.ApplyResources(Me.chkTaxRegn3, "chkTaxRegn3")
        Me.chkTaxRegn3.ForeColor = System.Drawing.Color.White
        Me.chkTaxRegn3.Name = "chkTaxRegn3"
        Me.chkTaxRegn3.UseVisualStyleBackColor = True
        '
        'txtNepaliDate
        '
        Me.txtNepaliDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNepaliDate, "txtNepaliDate")
        Me.txtNepaliDate.Name = "txtNepaliDate"
        '
        'chkTaxRegn2
        '
        resources.ApplyResources(Me.chkTaxRegn2, "chkTaxRegn2")
        Me.chkTaxRegn2.ForeColor = System.Drawing.Color.White
        Me.chkTaxRegn2.Name = "chkTaxRegn2"
        Me.chkTaxRegn2.UseVisualStyleBackColor = True
        '
        'chkTaxRegn1
        '
        resources.ApplyResources(Me.chkTaxRegn1, "chkTaxRegn1")
        Me.chkTaxRegn1.ForeColor = System.Drawing.Color.White
        Me.chkTaxRegn1.Name = "chkTaxRegn1"
        Me.chkTaxRegn1.UseVisualStyleBackColor = True
        '
        'chkBuyerDetails
        '
        resources.ApplyResources(Me.chkBuyerDetails, "chkBuyerDetails")
        Me.chkBuyerDetails.ForeColor = System.Drawing.Color.White
        Me.chkBuyerDetails.Name = "chkBuyerDetails"
        Me.chkBuyerDetails.UseVisualStyleBackColor = True
        '
        'chkZeroBalanceAcc
        '
        resources.ApplyResources(Me.chkZeroBalanceAcc, "chkZeroBalanceAcc")
        Me.chkZeroBalanceAcc.ForeColor = System.Drawing.Color.White
        Me.chkZeroBalanceAcc.Name = "chkZeroBalanceAcc"
        Me.chkZeroBalanceAcc.UseVisualStyleBackColor = True
        '
        'chkOutstandingBal
        '
        Me.chkOutstandingBal.Checked = True
        Me.chkOutstandingBal.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkOutstandingBal, "chkOutstandingBal")
        Me.chkOutstandingBal.ForeColor = System.Drawing.Color.White
        Me.chkOutstandingBal.Name = "chkOutstandingBal"
        Me.chkOutstandingBal.UseVisualStyleBackColor = True
        '
        'optSupplierList
        '
        resources.ApplyResources(Me.optSupplierList, "optSupplierList")
        Me.optSupplierList.ForeColor = System.Drawing.Color.White
        Me.optSupplierList.Name = "optSupplierList"
        Me.optSupplierList.UseVisualStyleBackColor = True
        '
        'chkAddress
        '
        resources.ApplyResources(Me.chkAddress, "chkAddress")
        Me.chkAddress.ForeColor = System.Drawing.Color.White
        Me.chkAddress.Name = "chkAddress"
        Me.chkAddress.UseVisualStyleBackColor = True
        '
        'optCustomer
        '
        Me.optCustomer.Checked = True
        resources.ApplyResources(Me.optCustomer, "optCustomer")
        Me.optCustomer.ForeColor = System.Drawing.Color.White
        Me.optCustomer.Name = "optCustomer"
        Me.optCustomer.TabStop = True
        Me.optCustomer.UseVisualStyleBackColor = True
        '
        'chkPhno
        '
        resources.ApplyResources(Me.chkPhno, "chkPhno")
        Me.chkPhno.ForeColor = System.Drawing.Color.White
        Me.chkPhno.Name = "chkPhno"
        Me.chkPhno.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'chkEmail
        '
        resources.ApplyResources(Me.chkEmail, "chkEmail")
        Me.chkEmail.ForeColor = System.Drawing.Color.White
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.UseVisualStyleBackColor = True
        '
        'panelOptions
        '
        resources.ApplyResources(Me.panelOptions, "panelOptions")
        Me.panelOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.panelOptions.Controls.Add(Me.cmbGroupwiseList)
        Me.panelOptions.Controls.Add(Me.optGroupwiseList)
        Me.panelOptions.Controls.Add(Me.pnlAddressColumn)
        Me.panelOptions.Controls.Add(Me.chkInActiveCustomersSupplier)
        Me.panelOptions.Controls.Add(Me.chkShowDisplayName)
        Me.panelOptions.Controls.Add(Me.cmdDisplay)
        Me.panelOptions.Controls.Add(Me.chkRemarks)
        Me.panelOptions.Controls.Add(Me.chkCreditPeriod)
        Me.panelOptions.Controls.Add(Me.Label1)
        Me.panelOptions.Controls.Add(Me.chkMonthlySalePurchase)
        Me.panelOptions.Controls.Add(Me.txtNepaliDate)
        Me.panelOptions.Controls.Add(Me.chkTaxRegn3)
        Me.panelOptions.Controls.Add(Me.calEndDate)
        Me.panelOptions.Controls.Add(Me.chkTaxRegn2)
        Me.panelOptions.Controls.Add(Me.optCustomer)
        Me.panelOptions.Controls.Add(Me.chkOutstandingBal)
        Me.panelOptions.Controls.Add(Me.chkTaxRegn1)
        Me.panelOptions.Controls.Add(Me.optSupplierList)
        Me.panelOptions.Controls.Add(Me.chkBuyerDetails)
        Me.panelOptions.Controls.Add(Me.chkAddress)
        Me.panelOptions.Controls.Add(Me.chkZeroBalanceAcc)
        Me.panelOptions.Controls.Add(Me.chkPhno)
        Me.panelOptions.Controls.Add(Me.chkEmail)
        Me.panelOptions.Name = "panelOptions"
        '
        'cmbGroupwiseList
        '
        Me.cmbGroupwiseList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbGroupwiseList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbGroupwiseList.FormattingEnabled = True
        resources.ApplyResources(Me.cmbGroupwiseList, "cmbGroupwiseList")
        Me.cmbGroupwiseList.Name = "cmbGroupwiseList"
        '
        'optGroupwiseList
        '
        Me.optGroupwiseList.Checked = True
        resources.ApplyResources(Me.optGroupwiseList, "optGroupwiseList")
        Me.optGroupwiseList.ForeColor = System.Drawing.Color.White
        Me.optGroupwiseList.Name = "optGroupwiseList"
        Me.optGroupwiseList.TabStop = True
        Me.optGroupwiseList.UseVisualStyleBackColor = True
        '
        'pnlAddressColumn
        '
        Me.pnlAddressColumn.Controls.Add(Me.optSingleColumn)
        Me.pnlAddressColumn.Controls.Add(Me.optMultiColumn)
        resources.ApplyResources(Me.pnlAddressColumn, "pnlAddressColumn")
        Me.pnlAddressColumn.Name = "pnlAddressColumn"
        '
        'optSingleColumn
        '
        Me.optSingleColumn.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optSingleColumn, "optSingleColumn")
        Me.optSingleColumn.Name = "optSingleColumn"
        Me.optSingleColumn.TabStop = True
        Me.optSingleColumn.UseVisualStyleBackColor = True
        '
        'optMultiColumn
        '
        Me.optMultiColumn.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optMultiColumn, "optMultiColumn")
        Me.optMultiColumn.Name = "optMultiColumn"
        Me.optMultiColumn.TabStop = True
        Me.optMultiColumn.UseVisualStyleBackColor = True
        '
        'chkInActiveCustomersSupplier
        '
        resources.ApplyResources(Me.chkInActiveCustomersSupplier, "chkInActiveCustomersSupplier")
        Me.chkInActiveCustomersSupplier.ForeColor = System.Drawing.Color.White
        Me.chkInActiveCustomersSupplier.Name = "chkInActiveCustomersSupplier"
        Me.chkInActiveCustomersSupplier.UseVisualStyleBackColor = True
        '
        'chkShowDisplayName
        '
        resources.ApplyResources(Me.chkShowDisplayName, "chkShowDisplayName")
        Me.chkShowDisplayName.ForeColor = System.Drawing.Color.White
        Me.chkShowDisplayName.Name = "chkShowDisplayName"
        Me.chkShowDisplayName.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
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
        'frmCustomerSupplierList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.panelOptions)
        Me.Controls.Add(Me.webCustomerSupplierList)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmCustomerSupplierList"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panelOptions.ResumeLayout(False)
        Me.panelOptions.PerformLayout()
        Me.pnlAddressColumn.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewInInternetExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportAsPDFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents webCustomerSupplierList As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
    Friend WithEvents calEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents panelOptions As System.Windows.Forms.Panel
    Friend WithEvents optSupplierList As System.Windows.Forms.RadioButton
    Friend WithEvents optCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutstandingBal As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhno As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmail As System.Windows.Forms.CheckBox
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
    Friend WithEvents chkZeroBalanceAcc As System.Windows.Forms.CheckBox
    Friend WithEvents chkBuyerDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxRegn2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxRegn1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtNepaliDate As System.Windows.Forms.TextBox
    Friend WithEvents chkTaxRegn3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonthlySalePurchase As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemarks As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreditPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowDisplayName As System.Windows.Forms.CheckBox
    Friend WithEvents chkInActiveCustomersSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents optMultiColumn As System.Windows.Forms.RadioButton
    Friend WithEvents optSingleColumn As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAddressColumn As System.Windows.Forms.Panel
    Friend WithEvents cmbGroupwiseList As System.Windows.Forms.ComboBox
    Friend WithEvents optGroupwiseList As System.Windows.Forms.RadioButton
End Class
