Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents panelMenu As System.Windows.Forms.Panel
    Friend WithEvents dgMenu As System.Windows.Forms.DataGridView
    Friend WithEvents mainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents BusinessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgUnitOfMeasure As System.Windows.Forms.DataGridView
    Friend WithEvents panelUnitOfMeasure As System.Windows.Forms.Panel
    Friend WithEvents lblUnitOfMeasureHeading As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRefreshUnitOfMeasure As System.Windows.Forms.PictureBox
    Friend WithEvents dgInventoryItems As System.Windows.Forms.DataGridView
    Friend WithEvents panelInventoryItems As System.Windows.Forms.Panel
    Friend WithEvents lblInventoryItems As System.Windows.Forms.Label
    Friend WithEvents i_image As System.Windows.Forms.PictureBox
    Friend WithEvents BalanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradingPLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LedgerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryItemDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventorySummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxComputationReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutBookKeeperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearchUnitOfMeasure As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchUnitOfMeasure As System.Windows.Forms.Label
    Friend WithEvents lblSearchInventoryItem As System.Windows.Forms.Label
    Friend WithEvents txtSearchInventoryItem As System.Windows.Forms.TextBox
    Friend WithEvents AgedPayableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
