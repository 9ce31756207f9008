Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TAXREPORTSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemTrackingReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayReportsWithAlternatingColorRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGSTReportsGSTR9 As System.Windows.Forms.Button
    Friend WithEvents GSTR9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemStockLevelEnquiryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripITemStockLevelEnquiry As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportMastersFromBusyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mandatePalceOfSupplyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VATReturnForGCCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CountryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbCountryList As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DisplayItemDetailWhileCreatingVoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayrollToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnlineInvoicePaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartOfAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomLabelPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseLastStateNameInAddressForGstStateCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreDefaultAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRefreshInventoryItems As System.Windows.Forms.ToolStripButton
    Friend WithEvents OnlineInvoicePaymentStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents displayMenuKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripBookKeeperWebFetch As System.Windows.Forms.ToolStripButton
    Friend WithEvents VerifyTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChequeManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PayrollReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutomaticWhatsAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetUnrelatedTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbBookDemo As System.Windows.Forms.PictureBox
    Friend WithEvents AllowUserToEditSubscriptionEmailIdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
