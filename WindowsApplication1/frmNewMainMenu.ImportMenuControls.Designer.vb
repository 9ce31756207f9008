Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImportInventoryFromExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtrlQExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblForgotPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents JournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryNoteHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtDeliveryNoteHeading As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SalesRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterestCalculationReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterestCalculationTransactionWiseReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountGroupBalancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoTutorialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAddStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblStockNote As System.Windows.Forms.Label
    Friend WithEvents cmdDetailedStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents EstimatePurchaseOrderSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesOrderHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSalesOrderHeading As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents EstimateFooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtEstimateFooter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents PurchaseOrderFooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPurchaseOrderFooter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShowNotificationInTaskbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCustomerSupplierFromExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondaryUnitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSecondaryUnit As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TaxComputationDetailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableAutoBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MonthlyBreakdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncAcrossDevicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestCustomersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInvoiceAfterVoucherEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
