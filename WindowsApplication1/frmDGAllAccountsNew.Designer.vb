Partial Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents transactionsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateDuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeRecurringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionsWillRepeatOnTheScheduledDateFromTodayOnwardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnTheScheduledDateFromTodayOnwardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryThreeMonthsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EverySixMonthsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EveryYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkPaidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkUnpaidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewRemittenceAdviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents lstMonths As System.Windows.Forms.ListBox
    Friend WithEvents lstYear As System.Windows.Forms.ListBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateNewAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateNewTaxAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SendReminderOnWhatsAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddLandingCostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Paid_Unpaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.transactionsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateDuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeRecurringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsWillRepeatOnTheScheduledDateFromTodayOnwardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnTheScheduledDateFromTodayOnwardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryThreeMonthsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EverySixMonthsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkPaidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkUnpaidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewReceiptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewRemittenceAdviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgTransactions = New System.Windows.Forms.DataGridView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.lstMonths = New System.Windows.Forms.ListBox()
        Me.lstYear = New System.Windows.Forms.ListBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateNewAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateNewTaxAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateInventoryItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewCreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDebitNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewReferenceDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewManufacturingJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentToSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptFromCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDeliveryNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblNote2 = New System.Windows.Forms.Label()
        Me.lblNote1 = New System.Windows.Forms.Label()
        Me.ViewExpenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewIncomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.cmdNextTransactions = New System.Windows.Forms.Button()
        Me.cmdPreviousTransactions = New System.Windows.Forms.Button()
        Me.lblTransactionsPageIndex = New System.Windows.Forms.Label()
        Me.PreviousPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryTwoWeeksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryFourWeeksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EverySixWeeksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EveryTwoMonthsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cmdRefreshAccounts = New System.Windows.Forms.ToolStripButton()
        Me.RefreshAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ExpenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripExpense = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripIncome = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewStockJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBankingTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolbarTaxGroup = New System.Windows.Forms.ToolStripButton()
        Me.TaxGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSearchInDB = New System.Windows.Forms.Button()
        Me.cmbFinancialYear = New System.Windows.Forms.ComboBox()
        Me.accountsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewLedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendOutstandingBalanceReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EWayBillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewVoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertPurchaseToSaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateSalesReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreatePurchaseReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripManufactuting = New System.Windows.Forms.ToolStripLabel()
        Me.ManufacturingJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendReminderEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContra = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertDeliveryChallanToInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.transactionsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.CancelToolStripMenuItem, Me.ToolStripMenuItem1, Me.CreateDuplicateToolStripMenuItem, Me.CreateSalesReturnToolStripMenuItem, Me.CreatePurchaseReturnToolStripMenuItem, Me.ConvertPurchaseToSaleToolStripMenuItem, Me.ConvertDeliveryChallanToInvoiceToolStripMenuItem, Me.MakeRecurringToolStripMenuItem, Me.ToolStripMenuItem2, Me.MarkPaidToolStripMenuItem, Me.MarkUnpaidToolStripMenuItem, Me.ToolStripMenuItem3, Me.ViewVoucherToolStripMenuItem, Me.ToolStripMenuItem7, Me.ViewReferenceDocumentToolStripMenuItem, Me.ToolStripMenuItem8, Me.EWayBillToolStripMenuItem, Me.EInvoiceToolStripMenuItem, Me.AddLandingCostToolStripMenuItem, Me.SendReminderEmailToolStripMenuItem, Me.SendReminderOnWhatsAppToolStripMenuItem})
        Me.MakeRecurringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransactionsWillRepeatOnTheScheduledDateFromTodayOnwardsToolStripMenuItem, Me.OnTheScheduledDateFromTodayOnwardsToolStripMenuItem, Me.ToolStripMenuItem4, Me.NoneToolStripMenuItem, Me.EveryDayToolStripMenuItem, Me.EveryWeekToolStripMenuItem, Me.EveryTwoWeeksToolStripMenuItem, Me.EveryFourWeeksToolStripMenuItem, Me.EverySixWeeksToolStripMenuItem, Me.EveryMonthToolStripMenuItem, Me.EveryTwoMonthsToolStripMenuItem, Me.EveryThreeMonthsToolStripMenuItem, Me.EverySixMonthsToolStripMenuItem, Me.EveryYearToolStripMenuItem})
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewInvoiceToolStripMenuItem, Me.ViewReceiptToolStripMenuItem, Me.ViewRemittenceAdviceToolStripMenuItem, Me.ViewCreditNoteToolStripMenuItem, Me.ViewDebitNoteToolStripMenuItem, Me.ViewDeliveryNoteToolStripMenuItem, Me.ViewExpenseToolStripMenuItem, Me.ViewIncomeToolStripMenuItem, Me.ViewJournalToolStripMenuItem, Me.ViewManufacturingJournalToolStripMenuItem, Me.ViewStockJournalToolStripMenuItem, Me.ViewBankingTransactionToolStripMenuItem})
        Me.accountsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem1, Me.DeleteToolStripMenuItem1, Me.ToolStripMenuItem5, Me.ViewLedgerToolStripMenuItem, Me.ToolStripMenuItem6, Me.SendOutstandingBalanceReminderToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CreateToolStripMenuItem, Me.ExitMessageToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchToolStripMenuItem, Me.RefreshAccountsToolStripMenuItem, Me.PreviousPageToolStripMenuItem, Me.NextPageToolStripMenuItem, Me.QuitToolStripMenuItem})
        Me.CreateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewAccountToolStripMenuItem, Me.CreateCustomerToolStripMenuItem, Me.CreateSupplierToolStripMenuItem, Me.CreateNewTaxAccountToolStripMenuItem, Me.TaxGroupToolStripMenuItem, Me.CreateInventoryItemToolStripMenuItem, Me.SalesToolStripMenuItem, Me.PurchaseToolStripMenuItem, Me.ReceiptToolStripMenuItem, Me.ReceiptFromCustomerToolStripMenuItem, Me.PaymentToolStripMenuItem, Me.PaymentToSupplierToolStripMenuItem, Me.ExpenseToolStripMenuItem, Me.IncomeToolStripMenuItem, Me.JournalToolStripMenuItem, Me.ContraToolStripMenuItem, Me.ManufacturingJournalToolStripMenuItem})
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator4, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator5, Me.ToolStripExpense, Me.ToolStripSeparator1, Me.ToolStripIncome, Me.ToolStripSeparator2, Me.ToolStripButton8, Me.ToolStripContra, Me.ToolStripSeparator11, Me.ToolStripManufactuting, Me.ToolStripSeparator3, Me.toolbarTaxGroup, Me.ToolStripSeparator6, Me.quitToolbarButton, Me.ToolStripSeparator9})
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRefreshAccounts, Me.ToolStripSeparator8, Me.ToolStripButton2})
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripButton3, Me.ToolStripSeparator10})
        Me.SendReminderOnWhatsAppToolStripMenuItem.Text = "Send Reminder On Whats App"
        Me.AddLandingCostToolStripMenuItem.Text = "Add Landing Cost"
        Me.EditToolStripMenuItem.Text = "Edit"
        Me.DeleteToolStripMenuItem.Text = "Delete"
        Me.CreateDuplicateToolStripMenuItem.Text = "Create Duplicate"
        Me.MakeRecurringToolStripMenuItem.Text = "Make Recurring"
        Me.TransactionsWillRepeatOnTheScheduledDateFromTodayOnwardsToolStripMenuItem.Text = "Transactions Will Repeat On The Scheduled Date From Today Onwards"
        Me.OnTheScheduledDateFromTodayOnwardsToolStripMenuItem.Text = "On The Scheduled Date From Today Onwards"
        Me.NoneToolStripMenuItem.Text = "None"
        Me.EveryDayToolStripMenuItem.Text = "Every Day"
        Me.EveryWeekToolStripMenuItem.Text = "Every Week"
        Me.EveryMonthToolStripMenuItem.Text = "Every Month"
        Me.EveryThreeMonthsToolStripMenuItem.Text = "Every Three Months"
        Me.EverySixMonthsToolStripMenuItem.Text = "Every Six Months"
        Me.EveryYearToolStripMenuItem.Text = "Every Year"
        Me.MarkPaidToolStripMenuItem.Text = "Mark Paid"
        Me.MarkUnpaidToolStripMenuItem.Text = "Mark Unpaid"
        Me.ViewInvoiceToolStripMenuItem.Text = "View Invoice"
        Me.ViewReceiptToolStripMenuItem.Text = "View Receipt"
        Me.ViewRemittenceAdviceToolStripMenuItem.Text = "View Remittence Advice"
        Me.Label1.Text = "Search"
        Me.CreateToolStripMenuItem.Text = "Create"
        Me.CreateNewAccountToolStripMenuItem.Text = "Create New Account"
        Me.CreateNewTaxAccountToolStripMenuItem.Text = "Create New Tax Account"
        Me.CreateInventoryItemToolStripMenuItem.Text = "Create Inventory Item"
        Me.PaymentToolStripMenuItem.Text = "Payment"
        Me.ReceiptToolStripMenuItem.Text = "Receipt"
        Me.JournalToolStripMenuItem.Text = "Journal"
        Me.SalesToolStripMenuItem.Text = "Sales"
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        Me.FileToolStripMenuItem.Text = "File"
        Me.SearchToolStripMenuItem.Text = "Search"
        Me.QuitToolStripMenuItem.Text = "Quit"
        Me.ToolStripButton4.Text = "Sales"
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Text = "Purchase"
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Text = "Receipt"
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Text = "Payment"
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Text = "Journal"
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewCreditNoteToolStripMenuItem.Text = "View Credit Note"
        Me.ViewDebitNoteToolStripMenuItem.Text = "View Debit Note"
        Me.ExitMessageToolStripMenuItem.Text = "Exit"
        Me.quitToolbarButton.Text = "Quit"
        Me.quitToolbarButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CreateCustomerToolStripMenuItem.Text = "Create Customer"
        Me.CreateSupplierToolStripMenuItem.Text = "Create Supplier"
        Me.ViewReferenceDocumentToolStripMenuItem.Text = "View Reference Document"
        Me.ViewManufacturingJournalToolStripMenuItem.Text = "View Manufacturing Journal"
        Me.PaymentToSupplierToolStripMenuItem.Text = "Payment To Supplier"
        Me.ReceiptFromCustomerToolStripMenuItem.Text = "Receipt From Customer"
        Me.ViewDeliveryNoteToolStripMenuItem.Text = "View Delivery Note"
        Me.ViewExpenseToolStripMenuItem.Text = "View Expense"
        Me.ViewIncomeToolStripMenuItem.Text = "View Income"
        Me.ViewJournalToolStripMenuItem.Text = "View Journal"
        Me.cmdNextTransactions.Text = "Next >"
        Me.cmdPreviousTransactions.Text = "< Previous"
        Me.PreviousPageToolStripMenuItem.Text = "Previous Page"
        Me.NextPageToolStripMenuItem.Text = "Next Page"
        Me.EveryTwoWeeksToolStripMenuItem.Text = "Every Two Weeks"
        Me.EveryFourWeeksToolStripMenuItem.Text = "Every Four Weeks"
        Me.EverySixWeeksToolStripMenuItem.Text = "Every Six Weeks"
        Me.EveryTwoMonthsToolStripMenuItem.Text = "Every Two Months"
        Me.cmdRefreshAccounts.Text = "Refresh Accounts"
        Me.cmdRefreshAccounts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshAccountsToolStripMenuItem.Text = "Refresh Accounts"
        Me.ToolStripButton2.Text = "Create New Account"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Text = "Edit"
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Text = "Delete"
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Text = "Cancel"
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExpenseToolStripMenuItem.Text = "Expense"
        Me.IncomeToolStripMenuItem.Text = "Income"
        Me.ToolStripExpense.Text = "Expense"
        Me.ToolStripExpense.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripIncome.Text = "Income"
        Me.ToolStripIncome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewStockJournalToolStripMenuItem.Text = "View Stock Journal"
        Me.ViewBankingTransactionToolStripMenuItem.Text = "View Banking Transaction"
        Me.toolbarTaxGroup.Text = "Tax Group"
        Me.toolbarTaxGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TaxGroupToolStripMenuItem.Text = "Tax Group"
        Me.cmdSearchInDB.Text = "Search"
        Me.EditToolStripMenuItem1.Text = "Edit Account"
        Me.DeleteToolStripMenuItem1.Text = "Delete Account"
        Me.ViewLedgerToolStripMenuItem.Text = "View Ledger"
        Me.SendOutstandingBalanceReminderToolStripMenuItem.Text = "Send Outstanding Balance Reminder"
        Me.EWayBillToolStripMenuItem.Text = "EWay Bill"
        Me.ViewVoucherToolStripMenuItem.Text = "View Voucher"
        Me.ConvertPurchaseToSaleToolStripMenuItem.Text = "Convert Purchase To Sale"
        Me.CreateSalesReturnToolStripMenuItem.Text = "Create Sales Return"
        Me.CreatePurchaseReturnToolStripMenuItem.Text = "Create Purchase Return"
        Me.CancelToolStripMenuItem.Text = "Cancel"
        Me.ToolStripManufactuting.Text = "Manufacturing"
        Me.ToolStripManufactuting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ManufacturingJournalToolStripMenuItem.Text = "Manufacturing Journal"
        Me.SendReminderEmailToolStripMenuItem.Text = "Send Reminder Email"
        Me.ContraToolStripMenuItem.Text = "Contra"
        Me.ToolStripContra.Text = "Contra"
        Me.ToolStripContra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ConvertDeliveryChallanToInvoiceToolStripMenuItem.Text = "Convert Delivery Challan To Invoice"
        Me.EInvoiceToolStripMenuItem.Text = "EInvoice"
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DataGridViewTextBoxColumn1.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Group"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Balance"
        Me.dgTransactions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7, Me.Paid_Unpaid})
        Me.col1.HeaderText = "Date"
        Me.col2.HeaderText = "Vch No"
        Me.col3.HeaderText = "Vch Type"
        Me.col4.HeaderText = "Particulars"
        Me.col5.HeaderText = "Amount"
        Me.col6.HeaderText = "v_id"
        Me.col7.HeaderText = "View"
        Me.Paid_Unpaid.HeaderText = "Due Amount"
        Me.col6.Visible = False
        Me.col5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTransactions.AllowUserToAddRows = False
        Me.dgTransactions.AllowUserToDeleteRows = False
        Me.dgTransactions.ReadOnly = True
        Me.dgTransactions.RowHeadersVisible = False
        Me.dgTransactions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTransactions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.MultiSelect = False
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdSearchInDB, Me.txtSearch, Me.Label1, Me.ToolStrip2})
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.Label1.SetBounds(4, 32, 50, 20)
        Me.txtSearch.SetBounds(56, 30, 160, 22)
        Me.cmdSearchInDB.SetBounds(222, 29, 70, 24)
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer5.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstYear, Me.cmbFinancialYear})
        Me.SplitContainer5.Panel2.Controls.Add(Me.lstMonths)
        Me.cmbFinancialYear.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMonths.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMonths.MultiColumn = True
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Panel1.Controls.Add(Me.dgTransactions)
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer6.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdPreviousTransactions, Me.lblTransactionsPageIndex, Me.cmdNextTransactions})
        Me.SplitContainer6.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNote2, Me.lblNote1, Me.ToolStrip3})
        Me.cmdPreviousTransactions.SetBounds(4, 4, 90, 26)
        Me.lblTransactionsPageIndex.SetBounds(100, 9, 80, 20)
        Me.cmdNextTransactions.SetBounds(186, 4, 90, 26)
        Me.lblNote1.SetBounds(4, 30, 400, 18)
        Me.lblNote2.SetBounds(4, 50, 400, 18)
        Me.lblNote1.AutoSize = True
        Me.lblNote2.AutoSize = True
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.DataGridView1.ContextMenuStrip = Me.accountsContextMenu
        Me.dgTransactions.ContextMenuStrip = Me.transactionsContextMenu
        Me.KeyPreview = True
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "frmDGAllAccountsNew"
        Me.Text = "All Accounts"
        Me.SplitContainer6.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
