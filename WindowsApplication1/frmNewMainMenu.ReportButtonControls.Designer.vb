Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDeliveryNoteFooter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents GSTR3BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelGSTRReports As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGSTReportsGSTR3B As System.Windows.Forms.Button
    Friend WithEvents cmdGSTReportsGSTR2 As System.Windows.Forms.Button
    Friend WithEvents cmdGSTReportsGSTR1 As System.Windows.Forms.Button
    Friend WithEvents DisplayFilterOptionsInDeliveryNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GSTR2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdEReturnGSTR1 As System.Windows.Forms.Button
    Friend WithEvents DisplayNepaliDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayNegativeInventoryWarningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BookKeeperBetaSoftwareProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdEReturnGSTR2 As System.Windows.Forms.Button
    Friend WithEvents panelGroup2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReportsInvSummary As System.Windows.Forms.Button
    Friend WithEvents cmdReportsServiceDetails As System.Windows.Forms.Button
    Friend WithEvents cmdReportsInvItemDetails As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents panelGroup1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReportsAgedReceivable As System.Windows.Forms.Button
    Friend WithEvents cmdReportsAgedPayable As System.Windows.Forms.Button
    Friend WithEvents cmdReportsCustomerSupplierList As System.Windows.Forms.Button
    Friend WithEvents cmdReportsOutstandingReceivable As System.Windows.Forms.Button
    Friend WithEvents cmdReportsOutstandingPayable As System.Windows.Forms.Button
    Friend WithEvents cmdReportsLedger As System.Windows.Forms.Button
    Friend WithEvents panelGroup3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdReportsCashFlow As System.Windows.Forms.Button
    Friend WithEvents cmdReportsTopSupplier As System.Windows.Forms.Button
    Friend WithEvents cmdReportsBestCustomer As System.Windows.Forms.Button
    Friend WithEvents cmdReportsSalesRegister As System.Windows.Forms.Button
    Friend WithEvents cmdReportsPurchaseRegister As System.Windows.Forms.Button
    Friend WithEvents cmdReportsPostDatedVouchers As System.Windows.Forms.Button
    Friend WithEvents cmdReportsMonthlyBreakdown As System.Windows.Forms.Button
    Friend WithEvents cmdReportsDayBook As System.Windows.Forms.Button
    Friend WithEvents cmdTodayBankCollection As System.Windows.Forms.Button
    Friend WithEvents cmdTodaysCashCollection As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImportTransactionsFromExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGSTReportsGSTR4 As System.Windows.Forms.Button
End Class
