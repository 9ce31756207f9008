Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents GSTR4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncWithTallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip10 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdJSONGSTR3B As System.Windows.Forms.Button
    Friend WithEvents FAQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents itemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unitsLeft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defaultPurchasePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSubscriptionPanelBuySubscription As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSyncIcon As System.Windows.Forms.ToolStripButton
    Friend WithEvents syncTimer As System.Windows.Forms.Timer
    Friend WithEvents syncTimerThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents syncTimerThread2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ViewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewContraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewExpenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewIncomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPurchaseOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewEstimateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewManufacturingJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSalesReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPurchaseReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvelopePrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents CreateDuplicateToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents cmdJSONGSTR1 As Button
    Friend WithEvents SyncWithTallyExportToolStripMenuItem As ToolStripMenuItem
End Class
