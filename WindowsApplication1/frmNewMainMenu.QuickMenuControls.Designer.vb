Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents CashFlowStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsPayableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvanceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixDbFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AmountInWordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankReconcilationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberingSystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbNumberingSystem As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FinancialYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbFinancialYear As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents DateFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbDateFormat As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuickMenuToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordExpenseQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordIncomeQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordsGoodsPurchasedQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordsGoodsInvoiceToolStripMenuItemQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryChallanQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllTransactionsQuickMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewInventoryItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ManageCategorySubcategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrencyFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbCurrencyFormat As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CurrencySymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtCurrencySymbol As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SecondaryAddressInInvoiceorderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondaryAddressLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSecondaryAddressLabel As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents DispatchDetailsInInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxNoLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTaxNoLabel As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TaxNo2LabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTaxNo2Label As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents InvoiceNoInReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptPaymentDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubscriptionLoginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenCompanyFromDropboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents split1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContactUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HttpsmivolixnetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contactusphone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportmivolixnetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
