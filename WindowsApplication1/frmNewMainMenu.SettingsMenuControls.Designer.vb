Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents AgedReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralSettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InvoiceSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiscToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateDuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitCompanyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblShortcuts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CustomersSuppliersListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelShortcuts As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents toolbarViewAllTransactions As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel17 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RatioAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents DisplayZeroBalanceAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NarrationInSalesInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanySignatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoiceFooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtInvoiceFooter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SalesInvoiceHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSalesInvoiceHeading As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents DisplayLogFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLogFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebuggingModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpUsImproveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
