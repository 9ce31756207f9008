' Holds the program's shared constants and a few mutable globals in one Partial module, so every
' form and routine reads the same table names, voucher-type and account-group labels, report
' captions, message tokens and analytics event names. Module members are implicitly Shared and can
' be used anywhere in the project without qualification, so each field is one process-wide value
' seen by every caller and thread. Constants are copied into each call site at compile time, so a
' changed value takes effect only after rebuilding, and text compared against the old value will
' stop matching. The non-constant fields are not initialized here: reference types start as
' Nothing and must be assigned before use.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Reflection
Imports System.Security.Permissions
Partial Module GlobalDefines
#Region "Standard Defines"
    'Form context menu strip are added from the designer and this will reuqire form code id to get registered.Code Ids are unique

    Public Const GlobalDefines_FormCode As Integer = 1075

    ''' <summary>
    ''' A DateTime field starts at DateTime.MinValue until assigned, so any elapsed-time calculation
    ''' against it gives a very large span before the first assignment.
    ''' </summary>
    Public lastDeviceApiCallDate As DateTime

    ''' <summary>
    ''' Fixed count limit of 50; as a Const it cannot be raised at runtime, only by rebuilding.
    ''' </summary>
    Public Const totalSearchGSTINCount As Integer = 50
    'Settings file
    Public Const registerEmail As String = "RegisterEmail"
    ''' <summary>
    ''' Starts as Nothing; code that combines it into a path must assign it first.
    ''' </summary>
    Public bkWebStatusLogFile As String
    ''' <summary>
    ''' A mutable String, separate from the payment-provider label constants further down; it holds
    ''' whatever value is assigned at runtime.
    ''' </summary>
    Public onlinePaymentCashFree As String
    ''' <summary>
    ''' Two mode values, 0 and 1, for a single Integer setting. Code that tests the setting should
    ''' compare against these names rather than the literals, so both sides stay in step.
    ''' </summary>
    Public Const MULTIPLE_DISC_TAX As Integer = 0
    Public Const COMMON_DISC_TAX As Integer = 1

    ''' <summary>
    ''' The trailing space lets a code be appended directly, for example ErrCode &amp; 1075 gives
    ''' "ERRCODE: 1075".
    ''' </summary>
    Public Const ErrCode As String = "ERRCODE: "
    ''' <summary>
    ''' Equals 15, the same number as the highest journal-entry code, JOURNAL_CREDIT_FIRST, defined
    ''' below.
    ''' </summary>
    Public Const MAX_VOUCHER_TYPES As Integer = 15
    ''' <summary>
    ''' Because this is a Const, the text is embedded in every call site at compile time and is
    ''' visible in the built assembly.
    ''' </summary>
    Public Const SIMPLE_3DES_PASSWORD As String = "<3DES_PASSWORD>"
    ''' <summary>
    ''' A separate Const from the one above, so settings-file handling and other uses can change
    ''' independently, each needing a rebuild.
    ''' </summary>
    Public Const SIMPLE_3DES_PASSWORD_FOR_SETTINGS_FILE As String = "<3DES_PASSWORD_FOR_SETTINGS_FILE>"
    ''' <summary>
    ''' Nothing until assigned. Formatting calls given a Nothing IFormatProvider fall back to the
    ''' thread's current culture, so output can differ by machine until this is set.
    ''' </summary>
    Public cur As System.Globalization.CultureInfo
    ''' <summary>
    ''' Format string for monetary amounts, kept apart from the quantity format so each can carry
    ''' its own number of decimal places.
    ''' </summary>
    Public decimalFormat As String
    Public decimalFormatQty As String

    ''' <summary>
    ''' ArrayList stores elements as Object, so values read back need a cast or conversion. All four
    ''' lists are Nothing until created.
    ''' </summary>
    Public arrListVchID As ArrayList
    Public arrListVchOutstandingAmount As ArrayList
    ''' <summary>
    ''' Assigning one ArrayList variable to another shares the same list. A true copy needs Clone or
    ''' a new ArrayList built from the original, otherwise changes through either name affect both.
    ''' </summary>
    Public copyOfarrListVchID As ArrayList
    Public copyOfArrListVchOutstandingAmount As ArrayList
    ''' <summary>
    ''' Declared as Object, so member access on it is late-bound and resolved only at runtime.
    ''' </summary>
    Public gstRecords As Object

    ''' <summary>
    ''' Integer field defaults to 0 until the first assignment.
    ''' </summary>
    Public oldScrollBarValue As Integer

    ''' <summary>
    ''' Named zero used instead of the literal 0 in comparisons.
    ''' </summary>
    Public Const ZERO As Integer = 0

    'JE Codes defintion
    'Receipt related
    Public Const RECEIPT_FROM_CUSTOMER As Integer = 2
    'Payment related
    Public Const PAYMENT_TO_SUPPLIER As Integer = 5
    'Expense Related
    Public Const PAYMENT_EXPENSES As Integer = 6
    'Receipt inc
    Public Const RECEIPT_INCOMES As Integer = 7
    'Cash ac configurations
    Public Const WITHDRAW_CASH As Integer = 8
    ''' <summary>
    ''' Codes assigned so far are 2 and 5 through 15, each distinct. A new code must not reuse one
    ''' of these values, or two entry kinds would become indistinguishable.
    ''' </summary>
    Public Const DEPOSIT_CASH As Integer = 9
    'Debit Note
    Public Const CUSTOMER_DEBIT_NOTE As Integer = 10
    ''' <summary>
    ''' Debit-note codes are split by party: 10 for customer and 11 for supplier.
    ''' </summary>
    Public Const SUPPLIER_DEBIT_NOTE As Integer = 11
    'Credit note
    Public Const CUSTOMER_CREDIT_NOTE As Integer = 12
    ''' <summary>
    ''' Credit-note codes follow the same customer-then-supplier order: 12 and 13.
    ''' </summary>
    Public Const SUPPLIER_CREDIT_NOTE As Integer = 13
    'Journal begin
    Public Const JOURNAL_DEBIT_FIRST As Integer = 14 'name of vch journal dr first
    ''' <summary>
    ''' The two journal codes, 14 and 15, differ only by which side is entered first.
    ''' </summary>
    Public Const JOURNAL_CREDIT_FIRST As Integer = 15 'name of vch journal cr first
    'End Voucher JE Codes

    'Audit Log Defintions
    Public Const AUDIT_LOG_TASK_CREATED As String = "created"
    ''' <summary>
    ''' VB string equality is case-sensitive under the default Option Compare Binary, so these
    ''' lowercase task values must be matched exactly: "Created" would not equal "created".
    ''' </summary>
    Public Const AUDIT_LOG_TASK_ALTERED As String = "altered"
    Public Const AUDIT_LOG_TASK_DELETED As String = "deleted"
    Public Const AUDIT_LOG_TASK_CANCELLED As String = "cancelled"
    ''' <summary>
    ''' Placeholder text for a voucher number the user did not type. Any comparison must use the
    ''' exact phrase, including the capitals.
    ''' </summary>
    Public Const AUTO_GENERATED_VOUCHER_NUMBER As String = "Auto Generated"
    'end Log defintations

    Public Const DEVICES_TABLE As String = "devices"


    ''' <summary>
    ''' Table-name strings. The value, not the constant name, is the text other code uses, so it
    ''' must match the database table name character for character.
    ''' </summary>
    Public Const TAX_GROUP_TABLE As String = "tax_group"
    Public Const COMPANY_TABLE As String = "company"
    Public Const STOCK_TABLE As String = "stock"
    Public Const WAREHOUSE_TABLE As String = "warehouse"
    Public Const DISPATCH_DETAILS_TABLE As String = "disptach_details"
    Public Const BANK_RECONCILE_TABLE As String = "bank_reconcile"


    ''' <summary>
    ''' INDIRECT_INCOME is reused by _group_indirect_income, so changing it changes both. The two
    ''' discount strings are repeated as separate literals in _discount_on_sale and
    ''' _discount_on_purchase, so each pair must be edited together.
    ''' </summary>
    Public Const INDIRECT_INCOME As String = "Indirect Income"
    Public Const DISCOUNT_ON_PURCHASE As String = "Discount On Purchase"
    Public Const DISCOUNT_ON_SALE As String = "Discount On Sale"

    'New Voucher system defintions
    Public Const PO_SO_VOUCHERS_TABLE As String = "po_so_vouchers"
    'Bill tables
    Public Const PO_SO_ITEM_TABLE As String = "po_so_item"
    ''' <summary>
    ''' Voucher, bill, item, payroll and audit table names. Renaming one here without renaming the
    ''' table breaks every query built from it.
    ''' </summary>
    Public Const BILL_RECEIPT_PAYMENT_TABLE As String = "bill_receipt_payment"
    Public Const BILL_TABLE As String = "bill"
    Public Const PO_SO_TAX_TABLE As String = "po_so_tax"
    Public Const COMBINED_VOUCHERS_TABLE As String = "combined_vouchers"
    Public Const SALES_TABLE As String = "sales"
    Public Const VOUCHERS_TABLE As String = "vouchers"
    Public Const VOUCHERS_ALL_TABLE As String = "vouchers_all"
    Public Const PURCHASES_TABLE As String = "purchases"
    Public Const VOUCHER_TAX_TABLE As String = "voucher_tax"
    Public Const ITEM_MEASURE_TABLE As String = "item_measure"
    Public Const UNITS_MEASURE_TABLE As String = "units_measure"
    Public Const SERVICE_TABLE As String = "service"
    Public Const SERVICE_SALES_TABLE As String = "service_sales"
    Public Const RECURRING_VOUCHERS_TABLE As String = "recurring_vouchers"
    Public Const ITEM_CATEGORY_TABLE As String = "item_category"
    Public Const ITEM_SUBCATEGORY_TABLE As String = "item_subcategory"
    Public Const ACCOUNT_DETAILS_TABLE As String = "account_detail"
    Public Const EMPLOYEE_TABLE As String = "employee"
    Public Const SALARY_TABLE As String = "salary"
    Public Const SALARY_TRANSACTION_TABLE As String = "salaryTransaction"
    Public Const AUDIT_LOG_TABLE As String = "audit_log"
    Public Const PASSWORDS_TABLE As String = "passwords"
    Public Const TAX_TABLE As String = "tax"

    'voucher types
    Public Const _v_type_journal As String = "Journal"
    ''' <summary>
    ''' Voucher-type labels. _v_type_pr and _v_type_sr have the same text as _group_pr and _group_sr
    ''' but are separate literals, so they stay equal only if both are edited together.
    ''' </summary>
    Public Const _v_type_payment As String = "Payment"
    Public Const _v_type_receipt As String = "Receipt"
    Public Const _v_type_purchase As String = "Purchase"
    Public Const _v_type_sales As String = "Sales"
    Public Const _v_type_contra As String = "Contra"
    Public Const _v_type_pr As String = "Purchases Return"
    Public Const _v_type_sr As String = "Sales Return"
    Public Const _v_type_dc As String = "Delivery Challan"


    'account groups
    Public Const _group_cash As String = "Cash-in-hand"
    ''' <summary>
    ''' Account-group names compared as exact strings. The spellings, including "A/Cs" and the
    ''' ampersands, are part of the value.
    ''' </summary>
    Public Const _group_bank As String = "Bank A/Cs"
    Public Const _group_debtors As String = "Sundry Debtors"
    Public Const _group_creaditors As String = "Sundry Creditors"
    Public Const _group_purchases As String = "Purchases A/C"
    Public Const _group_pr As String = "Purchases Return"
    Public Const _group_sr As String = "Sales Return"
    Public Const _group_sales As String = "Sales A/C"
    Public Const _group_capital As String = "Capital A/C"
    Public Const _group_direct_expenses As String = "Direct Expenses"
    Public Const _group_indirect_expenses As String = "Indirect Expenses"
    Public Const _group_direct_income As String = "Direct Income"
    Public Const _group_indirect_income As String = INDIRECT_INCOME
    Public Const _group_cur_assets As String = "Current Assets"
    Public Const _group_cur_liabilities As String = "Current Liabilities"
    Public Const _group_misc_expenses As String = "Misc. Expenses"
    Public Const _group_misc_income As String = "Misc. Income"
    Public Const _group_loan_liability As String = "Loans (Liability)"
    Public Const _group_loans_advances As String = "Loans & Advances"
    Public Const _group_fixed_assets As String = "Fixed Assets"
    Public Const _group_investments As String = "Investments"
    Public Const _group_bank_od As String = "Bank OD A/C"
    Public Const _group_deposists_assets As String = "Deposits (Assets)"
    Public Const _group_provisions As String = "Provisions"
    Public Const _group_reserves_surplus As String = "Reserves & Surplus"
    Public Const _group_duties_taxes As String = "Duties & Taxes"

    ''' <summary>
    ''' Two sales-channel labels, plain strings with no link to the account-group constants above.
    ''' </summary>
    Public Const _amazon_sales As String = "Amazon Sales"
    Public Const _flipkart_sales As String = "Flipkart Sales"

    ''' <summary>
    ''' Labels for online payment options. They are Consts, unlike the mutable onlinePaymentCashFree
    ''' field, whose value is set at runtime.
    ''' </summary>
    Public Const _online_payment_cashfree As String = "Cashfree"
    Public Const _online_payment_razorPay As String = "Razor Pay"
    Public Const _online_payment_bk_razorpay As String = "Book Keeper"

    Public Const _set_off_against_opening As String = "Against Opening Balance"

    ''' <summary>
    ''' Two tax-number captions; which one applies is chosen elsewhere. Both are fixed text.
    ''' </summary>
    Public Const _vat_gcc_no As String = "TIN/TRN"
    Public Const _gstin As String = "GSTIN"

    Public Const _adjustment As String = "Adjustment"
    ''' <summary>
    ''' _customer and _customerOnly are different strings ("Customer/Debtor" versus "Customer"), so
    ''' an equality test against one never matches the other. The same holds for the two supplier
    ''' constants.
    ''' </summary>
    Public Const _customer As String = "Customer/Debtor"
    Public Const _supplier As String = "Supplier/Creditor"
    Public Const _customerOnly As String = "Customer"
    Public Const _other_accounts As String = "Other Accounts"
    Public Const _employee As String = "Employee"
    Public Const _supplierOnly As String = "Supplier"

    'general display variables
    Public Const _as_on As String = "As On"
    ''' <summary>
    ''' Column and field captions. As Consts, any change of wording needs a rebuild.
    ''' </summary>
    Public Const _v_no As String = "Vch No."
    Public Const _v_type As String = "Vch Type"
    Public Const _rate_per_unit As String = "Rate/Unit"
    Public Const _sub_total As String = "Sub Total"
    Public Const _date As String = "Date"
    Public Const _debit As String = "Debit"
    Public Const _credit As String = "Credit"
    Public Const _amount As String = "Amount"

    Public Const _tax_no As String = "Tax No."

    ''' <summary>
    ''' A complete user-facing sentence, usable directly as message text.
    ''' </summary>
    Public Const _voucher_cant_edited_already_settled As String = "Voucher can't be edited or deleted since you have made payment or received payment against it."


    'payment report
    Public Const _receipt_no As String = "Receipt No."
    ''' <summary>
    ''' Report captions follow from here. Each is a fixed literal, so reworded text needs a rebuild.
    ''' </summary>
    Public Const _payment_no As String = "Payment No."
    Public Const _dated As String = "Dated"

    Public Const _remittance_advice As String = "Remittance Advice"

    Public Const _rcvd_with_thanks_from As String = "Received with thanks from"
    Public Const _discount_on_sale As String = "Discount On Sale"
    Public Const _discount_on_purchase As String = "Discount On Purchase"
    Public Const _salary_payable As String = "Salary Payable"
    Public Const _advance_salary As String = "Advance Salary"
    Public Const _statement_ending_balance As String = "Statement Ending Balance"
    Public Const _statement_begn_balance As String = "Statement Beginning Balance"
    Public Const _particulars As String = "Particulars"
    Public Const _total As String = "Total"
    Public Const _deposit As String = "Deposit"
    Public Const _name As String = "Name"
    Public Const _ac As String = "A/C"
    Public Const _tax_payable As String = "Tax Payable"
    Public Const _cleared_transactions As String = "Cleared Transactions"
    Public Const _uncleared_transactions As String = "Uncleared Transactions"
    Public Const _summary As String = "Summary"
    ''' <summary>
    ''' Contains the escaped entity &amp;amp; rather than a bare ampersand. It shows as &amp; only
    ''' where the text is parsed as HTML or XML; anywhere else the five characters appear literally.
    ''' </summary>
    Public Const _cheques_payments_cleared As String = "Cheques &amp; Payments cleared"
    ''' <summary>
    ''' Uses the same &amp;amp; escaping as the line above, so it carries the same display rule.
    ''' </summary>
    Public Const _deposits_credits_cleared As String = "Deposits &amp; Other Credits cleared"
    Public Const _period_ending As String = "Period Ending"
    Public Const _recon_on_tv As String = "Reconciled on"
    Public Const _paid_amount_to As String = "Paid amount to"
    Public Const _invoice_reference As String = "Invoice No. Reference"
    Public Const _running_balance As String = "Running Balance"
    Public Const _balance_as_per_company_books As String = "Balance As Per Company Books"
    Public Const _to As String = "to"
    Public Const _remarks As String = "Remarks"
    Public Const _authorized_signatory As String = "Authorized Signatory"
    Public Const _recon_report_title As String = "Reconciliation Report"
    Public Const _manufacturing As String = "Manufacturing"
    Public Const _stock_journal As String = "Stock Journal"
    Public Const _stock_adjustment As String = "Stock Adjustment"
    Public Const _estimate As String = "Estimate"
    Public Const _inventory_adjustment As String = "Inventory Adjustment"
    ''' <summary>
    ''' Short form "PO", unlike the analytics name "PurchaseOrder" further down; the two are not
    ''' interchangeable.
    ''' </summary>
    Public Const _purchase_order As String = "PO"

    Public Const _profit_loss_ac As String = "Profit & Loss A/c"
    Public Const _diff_in_opening_balance As String = "Difference In Opening Balance"

    Public Const _receipt_from_customer As String = "Receipt From Customer"
    Public Const _payment_to_supplier As String = "Payment To Supplier"
    Public Const _expense As String = "Expense"
    Public Const _income As String = "Income"
    Public Const _journal As String = "Journal"
    Public Const _journal_no As String = "Journal No."
    Public Const _contra_no As String = "Contra No."
    ''' <summary>
    ''' The sale and purchase round-off names differ only in the case of "O" ("Round Off" versus
    ''' "Round off"), so a case-sensitive comparison tells them apart.
    ''' </summary>
    Public Const _round_off_for_sale As String = "Round Off"
    Public Const _round_off_for_purchase As String = "Round off"
    ''' <summary>
    ''' Default warehouse location name, matched by exact text.
    ''' </summary>
    Public Const _warehouse_main_location As String = "Main Location"

    Public Const _tax_under_reverse_charge As String = "Tax Under Reverse Charge"
    ''' <summary>
    ''' The receivable name goes with current assets and the payable name with current liabilities,
    ''' as the constant names show; each is a distinct string.
    ''' </summary>
    Public Const _tds_for_current_asset As String = "Tax Deducted Receivable"
    Public Const _tds_for_current_liability As String = "Tax Deducted Payable"

    Public Const _recvd_into_account As String = "Received Into"

    ''' <summary>
    ''' Debit and credit side captions, paired with the received-into and paid-from labels around
    ''' them.
    ''' </summary>
    Public Const _by_debit As String = "By (Debit)"
    Public Const _to_credit As String = "To (Credit)"
    Public Const _paid_from_account As String = "Paid From"
    Public Const _paid_to As String = "Paid To"
    Public Const _recvd_from As String = "Received From"
    Public Const _invoice_no As String = "Invoice No"
    Public Const _purchase_no As String = "Purchase No"
    Public Const _due_date As String = "Due Date"

    'Message Related

    Public Const messageTokenPartyName As String = "%%name%%"
    ''' <summary>
    ''' Message tokens are wrapped in %% on both sides, so a plain Replace substitutes one token
    ''' without touching another. For example, "%%due%%" is not found inside "%%date%%", and "Due
    ''' %%amount%%" with amount 500.00 becomes "Due 500.00".
    ''' </summary>
    Public Const messageTokenVchAmount As String = "%%amount%%"
    Public Const messageTokenVchDate As String = "%%date%%"
    Public Const messageTokenVchDueDate As String = "%%due%%"
    Public Const messageTokenVchNo As String = "%%number%%"
    Public Const messageTokenCompanyName As String = "%%company%%"
    Public Const messageTokenNarration As String = "%%narration%%"
    Public Const messageTokenOutstandingAmount As String = "%%outstanding%%"
    Public Const messageTokenItemDetails As String = "%%item%%"
    Public Const messageTokenAgainstInvoices As String = "%%invoices%%"
    ''' <summary>
    ''' Payment-link token; it follows the same %% delimiting as the others.
    ''' </summary>
    Public Const messageTokenPaymentLink As String = "%%paymentlink%%"

    'Analytics Variables
    Public Const analyticsHome As String = "Home"
    ''' <summary>
    ''' Analytics event names, sent as fixed strings. Renaming one splits its events under two
    ''' names.
    ''' </summary>
    Public Const analyticsTools As String = "Tools"
    Public Const analyticsReports As String = "Reports"
    Public Const analyticsDashboard As String = "Dashboard"
    Public Const analyticsInsights As String = "Insights"

    ''' <summary>
    ''' Panel names end in "Panel"; this helps keep them distinct from the section names above.
    ''' </summary>
    Public Const analyticsPanelMainMenu As String = "MainMenuPanel"
    Public Const analyticsAccountsTransactions As String = "AccountsTransactions"
    Public Const analyticsTransactions As String = "Transactions"
    Public Const analyticsPanelReports As String = "ReportsPanel"
    Public Const analyticsPanelInventory As String = "InventoryPanel"
    Public Const analyticsPanelWarehouse As String = "WarehousePanel"
    Public Const analyticsPanelUOM As String = "UOMPanel"
    Public Const analyticsPanelService As String = "ServicePanel"
    Public Const analyticsPanelStock As String = "StockPanel"
    Public Const analyticsPanelShortcut As String = "ShortcutPanel"

    'Reports
    Public Const analyticsProfitLossReport As String = "ProfitLossReport"
    ''' <summary>
    ''' Report event names, each unique in this group; the value spellings are kept exactly as
    ''' written.
    ''' </summary>
    Public Const analyticsBalanceSheetReport As String = "BalanceSheetReport"
    Public Const analyticsLedgerReport As String = "LedgerReport"
    Public Const analyticsDayBookReport As String = "DayBookReport"
    Public Const analyticsTaxRegisterReport As String = "TaxRegisterReport"
    Public Const analyticsSaleRegisterReport As String = "SaleRegisterReport"
    Public Const analyticsInventoryItemDetailsReport As String = "InventoryItemDetailsReport"
    Public Const analyticsInventoryItemSummaryReport As String = "InventoryItemSummaryReport"
    Public Const analyticsGSTR2AReconciliationReport As String = "GSTR2AReconciliationReport"
    Public Const analyticsInventoryItemTrackingReport As String = "InventoryItemTrackingReport"
    Public Const analyticsAccountsGroupBalanceReport As String = "AccountsGroupBalanceReport"
    Public Const analyticsPurchaseRegisterReport As String = "PurchaseRegisterReport"
    Public Const analyticsTrialBalanceReport As String = "TrialBalanceReport"
    Public Const analyticsInterestCalculationReport As String = "InterestCalculationReport"
    Public Const analyticsTaxComputationReport As String = "TaxComputationReport"
    Public Const analyticsCustomerSupplierListReport As String = "CustomerSupplierListReport"
    Public Const analyticsRatioAnalysisReport As String = "RatioAnalysisReport"
    Public Const analyticsMonthlyBreakdownReport As String = "MonthlyBreakdownReport"
    Public Const analyticsCashFlowReport As String = "CashFlowReport"
    Public Const analyticsOutstandingeReport As String = "OutstandingeReport"
    Public Const analyticsServiceDetailsReport As String = "ServiceDetailsReport"
    Public Const analyticsTop5Report As String = "Top5Report"
    Public Const analyticsAgedReport As String = "AgedReport"
    Public Const analyticsOtherReport As String = "OtherReport"

    ''' <summary>
    ''' Names for the item, account and document screens.
    ''' </summary>
    Public Const analyticsInventoryItem As String = "InventoryItem"
    Public Const analyticsUOM As String = "UOM"
    Public Const analyticsAddItem As String = "AddItem"
    Public Const analyticsAddService As String = "AddService"
    Public Const analyticsAddCustomer As String = "AddCustomer"
    Public Const analyticsAddSupplier As String = "AddSupplier"
    Public Const analyticsAddAccount As String = "AddAccount"
    Public Const analyticsEWay As String = "eWay"
    Public Const analyticsEInvoice As String = "eInvoice"

    ''' <summary>
    ''' Action names, intended to pair with a screen or report name.
    ''' </summary>
    Public Const analyticsCreate As String = "Create"
    Public Const analyticsView As String = "View"
    Public Const analyticsPrint As String = "Print"
    Public Const analyticsDotMatrixPrint As String = "DotMatrixPrint"
    Public Const analyticsSave As String = "Save"
    Public Const analyticsGenerate As String = "Generate"
    Public Const analyticsAutoGenerate As String = "AutoGenerate"

    'Transactions
    Public Const analyticsTransactionsEstimate As String = "Estimate"
    ''' <summary>
    ''' Transaction event names. Several share text with other constants (for example "Journal" and
    ''' "Estimate"), so equal strings cannot tell which constant produced them.
    ''' </summary>
    Public Const analyticsTransactionsInvoice As String = "Invoice"
    Public Const analyticsTransactionsReceipt As String = "Receipt"
    Public Const analyticsTransactionsSalesReturn As String = "SalesReturn"
    Public Const analyticsTransactionsPO As String = "PurchaseOrder"
    Public Const analyticsTransactionsPurchase As String = "Purchase"
    Public Const analyticsTransactionsPayment As String = "Payment"
    Public Const analyticsTransactionsPurchaseReturn As String = "PurchaseReturn"
    Public Const analyticsTransactionsExpense As String = "Expense"
    Public Const analyticsTransactionsIncome As String = "Income"
    Public Const analyticsTransactionsJournal As String = "Journal"
    Public Const analyticsTransactionsMfgJournal As String = "MfgJournal"
    Public Const analyticsTransactionsStockJournal As String = "StockJournal"
    Public Const analyticsTransactionsStockAdjustment As String = "StockAdjustment"
    Public Const analyticsTransactionsContra As String = "Contra"
    Public Const analyticsTransactionsViewAll As String = "ViewAllTransactions"

    'Shortcuts
    Public Const analyticsUniversalSearch As String = "UniversalSearch"
    ''' <summary>
    ''' Shortcut event names.
    ''' </summary>
    Public Const analyticsSendSMS As String = "SMS"
    Public Const analyticsSystemInformation As String = "SystemInformation"


    'Note
    Public Const _debit_note_no As String = "Debit Note No"
    ''' <summary>
    ''' Caption for credit notes, paired with the debit-note caption.
    ''' </summary>
    Public Const _credit_note_no As String = "Credit Note No"

    'Service tab
    Public Const _inventory_item As String = "Inventory Item"
    ''' <summary>
    ''' Export caption; the spelling inside the string is what gets displayed.
    ''' </summary>
    Public Const _export_inventoy_item As String = "Export Inventoy Item"
    Public Const _service As String = "Service"

    ''' <summary>
    ''' Filter labels for item lists. _all is uppercase "ALL", so it must be compared exactly as
    ''' written.
    ''' </summary>
    Public Const _active_items As String = "Active Items"
    Public Const _inactive_items As String = "Inactive Items"
    Public Const _all As String = "ALL"

    'dropbox
    Public Const _dropbox_app_bookkeeperapp As String = "Dropbox\Apps\Book Keeper App"
#End Region

End Module
