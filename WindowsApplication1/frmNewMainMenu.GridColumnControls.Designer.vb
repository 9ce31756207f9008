Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents wName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSyncTime As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents units_left As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents active_inactive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents sku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DisplayWarehouseDetailsInInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedDebuggingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookKeeperPlatformToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbBookKeeperPlatform As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MessageSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutomaticMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sendSMSThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents toolbarRefreshCompanyNew As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolstripOptionForImportRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolstripOptionForAutoImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayImportSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeDuplicateVouchersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarEstimate As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarPurchaseOrder As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreatePurchaseOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewPurchaseOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents analyticsThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents GeneratedByToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtGeneratedBy As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents today As System.Windows.Forms.TabPage
    Friend WithEvents cmdUnpaidInvoiceBal As System.Windows.Forms.Button
    Friend WithEvents cmdUnpaidInvoiceLabel As System.Windows.Forms.Button
    Friend WithEvents cmdUnpaidInvoiceCount As System.Windows.Forms.Button
    Friend WithEvents cmdOverdueInvoiceBal As System.Windows.Forms.Button
    Friend WithEvents cmdOverdueInvoiceLabel As System.Windows.Forms.Button
End Class
