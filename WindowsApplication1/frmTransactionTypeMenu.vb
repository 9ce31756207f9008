''' <summary>
''' Menu of transaction kinds. Each entry sets the voucher type and sub type and opens voucher entry
''' (or the transactions list); the main menu, its toolbar and voucher entry call the same methods.
''' The manufacturing journal entries are shown only for a manufacturing company.
''' </summary>
Public Class frmTransactionTypeMenu

    ''' <summary>
    ''' The voucher type and sub type are set before callCreateVoucher runs, so voucher entry opens
    ''' for the kind chosen. The deliveryChallan flag is passed through unchanged.
    ''' </summary>
    Private Sub createVoucher(vType As String, vSubType As String, Optional deliveryChallan As Boolean = False)
        setValuesForCreateVoucher(vType, vSubType)
        frmNewMainMenu.callCreateVoucher(deliveryChallan)
    End Sub

    Public Sub createExpense(sender As Object, e As EventArgs) Handles CreateExpenseToolStripMenuItem.Click
        ' The sub type constants are passed as strings, because setValuesForCreateVoucher takes
        ' the sub type as a String.
        createVoucher(_v_type_payment, CStr(PAYMENT_EXPENSES))
    End Sub

    Public Sub createIncome(sender As Object, e As EventArgs) Handles CreateIncomeToolStripMenuItem.Click
        createVoucher(_v_type_receipt, CStr(RECEIPT_INCOMES))
    End Sub

    Public Sub createPaymentToSupplier(sender As Object, e As EventArgs) Handles PaymentToSupplierToolStripMenuItem.Click
        createVoucher(_v_type_payment, CStr(PAYMENT_TO_SUPPLIER))
    End Sub

    Public Sub createReceiptFromCustomer(sender As Object, e As EventArgs) Handles ReceiptFromCustomerToolStripMenuItem.Click
        createVoucher(_v_type_receipt, CStr(RECEIPT_FROM_CUSTOMER))
    End Sub

    Public Sub recordGoodsInvoice_Invoice(sender As Object, e As EventArgs) Handles SalesInvoiceToolStripMenuItem.Click
        ' A sales invoice uses sub type "-1".
        createVoucher(_v_type_sales, "-1")
    End Sub

    Public Sub recordDeliveryChallan(sender As Object, e As EventArgs) Handles DeliveryChallanToolStripMenuItem.Click
        ' A delivery challan uses the same sales type and "-1" sub type as an invoice; only the
        ' deliveryChallan flag sets it apart.
        createVoucher(_v_type_sales, "-1", True)
    End Sub

    Public Sub recordPurchaseOfGoods_purchase(sender As Object, e As EventArgs) Handles PurchaseToolStripMenuItem.Click
        createVoucher(_v_type_purchase, "-1")
    End Sub

    Public Sub viewAllTransactions(sender As Object, e As EventArgs) Handles ViewAllTransactionsToolStripMenuItem.Click
        ' With no arguments, setValuesForAllTransactions applies no type filter, unlike the
        ' manufacturing view below.
        setValuesForAllTransactions()
        navigateToForms(5, frmNewMainMenu)
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item share this handler.
    ''' </summary>
    Private Sub CreateManufacturingJournal_Click(sender As Object, e As EventArgs) Handles CreateManufacturingJournal.Click, ManufacturingJournalToolStripMenuItem.Click
        frmNewMainMenu.callCreateManufacturingJournal()
    End Sub

    Private Sub ViewManufacturingJournal_Click(sender As Object, e As EventArgs) Handles ViewManufacturingJournal.Click
        ' The same list as viewAllTransactions, filtered to "Manufacturing".
        setValuesForAllTransactions(False, "", "Manufacturing")
        navigateToForms(5, frmNewMainMenu)
    End Sub

    Private Sub frmTransactionTypeMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        loadControlsLanguage(Me)
    End Sub

End Class
