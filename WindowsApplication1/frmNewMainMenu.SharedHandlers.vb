Imports System.Data.SQLite

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

#Region "Menu items"
    ''' <summary>
    ''' Every report item shares this handler, and the report is picked by the clicked item's
    ''' displayed Text, so editing an item's caption changes which report it asks for.
    ''' </summary>
    Private Sub reportMenuItem_Click(sender As Object, e As EventArgs) Handles AccountGroupBalancesToolStripMenuItem.Click, BestCustomersToolStripMenuItem.Click, GSTR1ToolStripMenuItem.Click, GSTR3BToolStripMenuItem.Click,
            InterestCalculationReportToolStripMenuItem.Click, InterestCalculationTransactionWiseReportToolStripMenuItem.Click, InventoryItemDetailsAllItemsToolStripMenuItem.Click, MonthlyBreakdownToolStripMenuItem.Click,
            PostDatedVouchersToolStripMenuItem.Click, PurchaseRegisterToolStripMenuItem.Click, SalesRegisterToolStripMenuItem.Click, ServiceDetailsAllServicesToolStripMenuItem.Click, ServiceDetailsToolStripMenuItem.Click,
            TaxComputationDetailedToolStripMenuItem.Click, TopSuppliersToolStripMenuItem.Click, UserTransactionsListToolStripMenuItem.Click, ChartOfAccountsToolStripMenuItem.Click, PayrollReportsToolStripMenuItem.Click, VATReturnForGCCToolStripMenuItem.Click
        processReportClickEvent(CType(sender, ToolStripMenuItem).Text)
    End Sub

    ''' <summary>
    ''' Report buttons of the reports panel run the report of their menu item for the chosen dates.
    ''' </summary>
    Private Sub reportButton_Click(sender As Object, e As EventArgs) Handles cmdGSTReportsGSTR1.Click, cmdGSTReportsGSTR2.Click, cmdGSTReportsGSTR3B.Click, cmdReportsAgedPayable.Click, cmdReportsAgedReceivable.Click,
            cmdReportsCustomerSupplierList.Click, cmdReportsInvItemDetails.Click, cmdReportsInvSummary.Click, cmdReportsLedger.Click, cmdReportsOutstandingPayable.Click, cmdReportsServiceDetails.Click,
            cmdUnpaidInvoiceBal.Click, cmdUnpaidInvoiceCount.Click, cmdUnpaidInvoiceLabel.Click, cmdOverdueInvoiceBal.Click, cmdOverdueInvoiceCount.Click, cmdOverdueInvoiceLabel.Click
        Dim reports As New Dictionary(Of Object, ToolStripMenuItem) From {
            {cmdGSTReportsGSTR1, GSTR1ToolStripMenuItem}, {cmdGSTReportsGSTR2, GSTR2ToolStripMenuItem}, {cmdGSTReportsGSTR3B, GSTR3BToolStripMenuItem}, {cmdReportsAgedPayable, AgedPayableToolStripMenuItem},
            {cmdReportsAgedReceivable, AgedReceivableToolStripMenuItem}, {cmdReportsCustomerSupplierList, CustomersSuppliersListToolStripMenuItem}, {cmdReportsInvItemDetails, InventoryItemDetailsToolStripMenuItem},
            {cmdReportsInvSummary, InventorySummaryToolStripMenuItem}, {cmdReportsLedger, LedgerToolStripMenuItem}, {cmdReportsOutstandingPayable, BillsPayableToolStripMenuItem},
            {cmdReportsServiceDetails, ServiceDetailsToolStripMenuItem}}
        ' For example, cmdOverdueInvoiceCount has no entry, so it selects
        ' BillsReceivableToolStripMenuItem's report, while cmdReportsLedger selects the Ledger
        ' report.
        processReportClickEvent(If(reports.ContainsKey(sender), reports(sender), BillsReceivableToolStripMenuItem).Text)
        ' The report is chosen first and only then displayed. Reversing these two calls would
        ' display whatever report was selected before.
        cmdDisplayReport_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Both e-return buttons reuse the ratio-analysis routine and the permission check of the
    ''' ratio-analysis screen.
    ''' </summary>
    Private Sub cmdEReturn_Click(sender As Object, e As EventArgs) Handles cmdEReturnGSTR1.Click, cmdEReturnGSTR2.Click
        If Not checkPermisions(frmRatioAnalysis.Name, "", "", "", True) Then Return
        Cursor = Cursors.WaitCursor
        cmdRatioAnalsis_Click(If(sender Is cmdEReturnGSTR1, GSTR1ToolStripMenuItem, GSTR2ToolStripMenuItem).Text, True, sender Is cmdEReturnGSTR1)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the Reports panel and puts focus on the From date, so the period can be typed straight
    ''' away.
    ''' </summary>
    Private Sub PeriodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PeriodToolStripMenuItem.Click
        processMainMenuClickEvent("Reports")
        calFromDate.Focus()
    End Sub

    ''' <summary>
    ''' Option items only flip their check mark; saveMySettings keeps them.
    ''' </summary>
    Private Sub optionMenuItem_Click(sender As Object, e As EventArgs) Handles DispatchDetailsInInvoiceToolStripMenuItem.Click, DisplayColumnOfDiscountAmountToolStripMenuItem.Click,
            DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem.Click, DisplayConfirmationMessageToDeleteItemToolStripMenuItem.Click, DisplayDueDateInInvoiceToolStripMenuItem.Click,
            DisplayFilterOptionsInDeliveryNoteToolStripMenuItem.Click, DisplayImportSummaryToolStripMenuItem.Click, DisplayItemDescriptionInInvoiceToolStripMenuItem.Click, DisplayItemNameInInvoiceToolStripMenuItem.Click,
            DisplayItemServiceDetailsInTransactionsToolStripMenuItem.Click, DisplayLast3ReceiptPaymentToolStripMenuItem.Click, DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem.Click,
            DisplayNegativeInventoryWarningToolStripMenuItem.Click, DisplayNepaliDateToolStripMenuItem.Click, DisplayNetAmountInInvoiceToolStripMenuItem.Click, DisplayOutstandingAmountInInvoiceToolStripMenuItem.Click,
            DisplayPaidStampInInvoiceToolStripMenuItem.Click, DisplayWarehouseDetailsInInvoiceToolStripMenuItem.Click, EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem.Click,
            EnableRetailTaxInvoiceToolStripMenuItem.Click, EnableSalespersonInInvoiceToolStripMenuItem.Click, IncludeDuplicateVouchersToolStripMenuItem.Click, OpenAllWeblinksInInternetExplorerToolStripMenuItem.Click,
            PrintInvoiceAfterVoucherEntryToolStripMenuItem.Click, ReceiptPaymentDetailsToolStripMenuItem.Click, SecondaryAddressInInvoiceorderToolStripMenuItem.Click, ShowNotificationInTaskbarToolStripMenuItem.Click,
            UseCurrentDateAsDefaultTransactionDateToolStripMenuItem.Click, ViewInvoiceAfterVoucherEntryToolStripMenuItem.Click, AutomaticMessageToolStripMenuItem.Click
        ' The items toggle Checked by hand here, and nothing is written to storage at this point;
        ' the new state lasts only until the settings are saved.
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        item.Checked = Not item.Checked
    End Sub

    Private Sub EnableRetailTaxInvoiceToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles EnableRetailTaxInvoiceToolStripMenuItem.CheckedChanged
        My.Settings.EnableInvoiceTypes = EnableRetailTaxInvoiceToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Also runs on a plain click of the platform box, so the settings are saved even when nothing
    ''' was changed.
    ''' </summary>
    Private Sub setting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBookKeeperPlatform.SelectedIndexChanged, cmbBookKeeperPlatform.Click, cmbNumberingSystem.SelectedIndexChanged
        My.Settings.BookKeeperPlatform = cmbBookKeeperPlatform.Text
        ' SelectedIndex is -1 when nothing is chosen. The guard keeps the stored numbering system
        ' in that case instead of overwriting it with -1.
        If cmbNumberingSystem.SelectedIndex >= 0 Then My.Settings.NumberingSystem = cmbNumberingSystem.SelectedIndex
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Settings and tools that have a screen of their own open it, for an open licensed company.
    ''' </summary>
    Private Sub screenMenuItem_Click(sender As Object, e As EventArgs) Handles AdvancedDebuggingToolStripMenuItem.Click, ChequePrintingToolStripMenuItem.Click, CompanySettingsToolStripMenuItem.Click,
            ImportCustomerSupplierFromExcelToolStripMenuItem.Click, ItemBarcodePrintingBetaToolStripMenuItem.Click, TemplateSettingsToolStripMenuItem.Click, UserManagementToolStripMenuItem.Click,
            BuySubscriptionToolStripMenuItem.Click, LinkLabel2.LinkClicked, BookKeeperBetaSoftwareProgramToolStripMenuItem.Click, CalcToolStripMenuItem.Click
        ' Records the sender's string form before any branch runs, so the click is counted even
        ' when a company check later stops the action.
        sendAnalytics("Menu", sender.ToString, "")
        ' The first three branches, subscription, beta program and calculator, work without an
        ' open company. Every branch after the company check needs an open company and a verified
        ' licence.
        If sender Is BuySubscriptionToolStripMenuItem OrElse sender Is LinkLabel2 Then
            cmdSubscriptionPanelBuySubscription_Click(sender, e)
        ElseIf sender Is BookKeeperBetaSoftwareProgramToolStripMenuItem Then
            Dim frm As New frmBetaSoftwareProgram()
            frm.ShowDialog(Me)
        ElseIf sender Is CalcToolStripMenuItem Then
            Try
                ' If the calculator fails to start, the error is only written to the log file; the
                ' user sees no message.
                Process.Start("calc.exe")
            Catch ex As Exception
                Dim logTextFile As New LogFile
                logTextFile.writeExceptionToLogFile(ex)
            End Try
        ElseIf fname = "" OrElse Not LicenseVerified Then
            Exit Sub
        ElseIf sender Is CompanySettingsToolStripMenuItem Then
            processAlterCompany()
        ElseIf sender Is TemplateSettingsToolStripMenuItem Then
            frmInvoiceSettings.ShowDialog(Me)
        ElseIf sender Is ItemBarcodePrintingBetaToolStripMenuItem Then
            frmBarcodeGenerator.isCustomLabel = False
            frmBarcodeGenerator.ShowDialog(Me)
        Else
            ' After the branches above, only these four senders can reach this point, so the
            ' dictionary lookup always finds a form for the sender.
            Dim screens As New Dictionary(Of Object, Form) From {
                {AdvancedDebuggingToolStripMenuItem, frmAdvancedDebugging}, {ChequePrintingToolStripMenuItem, frmCustomizeChequePrinting},
                {ImportCustomerSupplierFromExcelToolStripMenuItem, frmImportCustomerSupplier}, {UserManagementToolStripMenuItem, frmUserManagement}}
            screens(sender).ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Import of the users' data files of a shared company, now or every five minutes.
    ''' </summary>
    Private Sub importRefresh_Click(sender As Object, e As EventArgs) Handles ImportRefreshToolStripMenuItem.Click, toolstripOptionForImportRefresh.Click, toolstripOptionForAutoImport.Click
        ' Importing, and scheduling automatic imports, are admin-only and need an open licensed
        ' company.
        If fname = "" OrElse Not LicenseVerified OrElse Not isAdmin Then Exit Sub
        If sender Is toolstripOptionForAutoImport Then
            ' The auto-import option opens its own settings screen. The other two senders start an
            ' import immediately.
            frmAutoImportVouchers.ShowDialog(Me)
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Passes the state of the Include Duplicate Vouchers option as the two import flags.
            AppExportImport.startImport(True, IncludeDuplicateVouchersToolStripMenuItem.Checked, IncludeDuplicateVouchersToolStripMenuItem.Checked)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Mails the open company file to the company's own e-mail address through the mail service.
    ''' </summary>
    Private Sub BackupCompanyOnEmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupCompanyOnEmailToolStripMenuItem.Click
        sendAnalytics("Company", "BackupOnEmail", "")
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        ' Reads the company's name and e-mail address from the open company database, which the
        ' mail service uses to address and label the backup.
        Dim db As New AppDataHelper
        Dim reader As SQLiteDataReader = Nothing
        Try
            db.openDatabase("")
            ' Only the first company row is used. If the query fails or returns no row, no mail is
            ' sent and nothing is logged.
            If db.selectFromDatabase("SELECT c_name, email_id FROM company;", reader, Nothing) AndAlso reader.Read() Then
                ' Passes the company e-mail and name twice, along with the company file's bare
                ' name and its full path (fname) for the attachment.
                Dim mail As New AppEmailService(reader("email_id").ToString, reader("c_name").ToString, IO.Path.GetFileName(fname), fname, reader("c_name").ToString, reader("email_id").ToString)
                mail.checkAndSendEmail()
            End If
        Catch ex As Exception
            Dim log As New LogFile
            ' Errors are logged with the two localized message texts wrapped around the exception
            ' message.
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            ' The database is closed in Finally, so it is released even when sending the mail
            ' throws.
            db.closeDatabase()
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the compiled help file, looked up by its relative name.
        Help.ShowHelp(Me, "BookKeeperHelp.chm")
    End Sub
#End Region

#Region "Transactions from the quick menu and the shortcut toolbar"
    ''' <summary>
    ''' A menu item whose owner is a ToolStripDropDownButton sits on the right-side shortcut
    ''' toolbar, so that toolbar is refreshed. Quick-menu items have another kind of owner, the cast
    ''' yields Nothing, and nothing is refreshed.
    ''' </summary>
    Private Sub refreshToolbarOf(sender As Object)
        Dim owner As ToolStripDropDownButton = TryCast(CType(sender, ToolStripItem).OwnerItem, ToolStripDropDownButton)
        If owner IsNot Nothing Then refreshRightSideToolbar(owner)
    End Sub

    ''' <summary>
    ''' New voucher of the item's type; orders and estimates open the order screen.
    ''' </summary>
    Private Sub createTransaction_Click(sender As Object, e As EventArgs) Handles ContraToolStripMenuItem.Click, toolbarCreateContra.Click, JournalToolStripMenuItem.Click, toolbarCreateJournal.Click,
            PaymentToolStripMenuItem.Click, toolbarCreatePaymentToSupplier.Click, ReceiptToolStripMenuItem1.Click, toolbarCreateReceiptFromCustomer.Click, PurchaseReturnToolStripMenuItem.Click, toolbarCreatePR.Click,
            SalesReturnToolStripMenuItem.Click, toolbarCreateSR.Click, PurchaseOrderToolStripMenuItem.Click, toolbarCreatePurchaseOrder.Click, SalesOrderToolStripMenuItem.Click, toolbarCreateEstimate.Click,
            ManufacturingJournalToolStripMenuItem.Click, toolbarCreateMfgJournal.Click, DeliveryChallanQuickMenu.Click
        ' The toolbar refresh runs before the company check, so it happens even when no company is
        ' open.
        refreshToolbarOf(sender)
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        If sender Is PaymentToolStripMenuItem OrElse sender Is toolbarCreatePaymentToSupplier Then
            frmTransactionTypeMenu.createPaymentToSupplier(sender, e)
        ElseIf sender Is ReceiptToolStripMenuItem1 OrElse sender Is toolbarCreateReceiptFromCustomer Then
            frmTransactionTypeMenu.createReceiptFromCustomer(sender, e)
        ElseIf sender Is DeliveryChallanQuickMenu Then
            frmTransactionTypeMenu.recordDeliveryChallan(sender, e)
        ElseIf sender Is ManufacturingJournalToolStripMenuItem OrElse sender Is toolbarCreateMfgJournal Then
            callCreateManufacturingJournal()
        ElseIf sender Is PurchaseOrderToolStripMenuItem OrElse sender Is toolbarCreatePurchaseOrder OrElse sender Is SalesOrderToolStripMenuItem OrElse sender Is toolbarCreateEstimate Then
            ' The order form is a shared default instance, so its state is reset before each show.
            ' The purchase items select a purchase order and the sales items select an estimate,
            ' an empty number means a new order, and the duplicate flag is cleared.
            frmPurchaseSaleOrder.orderTypePurchase = (sender Is PurchaseOrderToolStripMenuItem OrElse sender Is toolbarCreatePurchaseOrder)
            frmPurchaseSaleOrder.edit_poso_number = ""
            frmPurchaseSaleOrder.createDuplicate = False
            frmPurchaseSaleOrder.ShowDialog(Me)
        Else
            ' Only the contra, journal, purchase-return and sales-return senders reach this point,
            ' so the final fallback to _v_type_sr is reached only by the two sales-return senders.
            Dim vType As String = If(sender Is ContraToolStripMenuItem OrElse sender Is toolbarCreateContra, _v_type_contra,
                If(sender Is JournalToolStripMenuItem OrElse sender Is toolbarCreateJournal, _v_type_journal, If(sender Is PurchaseReturnToolStripMenuItem OrElse sender Is toolbarCreatePR, _v_type_pr, _v_type_sr)))
            ' "-1" asks for a new voucher rather than the editing of an existing one.
            setValuesForCreateVoucher(vType, "-1")
            callCreateVoucher(False)
        End If
    End Sub

    ''' <summary>
    ''' Lists the vouchers of the item's type in All Accounts; orders and estimates in the order list.
    ''' </summary>
    Private Sub viewTransactions_Click(sender As Object, e As EventArgs) Handles ViewContraToolStripMenuItem.Click, toolbarViewContra.Click, ViewExpenseToolStripMenuItem.Click, toolbarViewExpense.Click,
            ViewIncomeToolStripMenuItem.Click, toolbarViewIncome.Click, ViewJournalToolStripMenuItem.Click, toolbarViewJournal.Click, ViewManufacturingJournalToolStripMenuItem.Click, toolbarViewMfgJournal.Click,
            ViewPurchaseReturnToolStripMenuItem.Click, toolbarViewPR.Click, ViewPurchaseToolStripMenuItem.Click, toolbarViewPurchase.Click, ViewReceiptToolStripMenuItem.Click, toolbarViewReceiptFromCustomer.Click,
            toolbarViewPaymentToSupplier.Click, ViewSalesReturnToolStripMenuItem.Click, toolbarViewSR.Click, ViewSalesToolStripMenuItem.Click, toolbarViewInvoice.Click,
            ViewEstimateToolStripMenuItem.Click, toolbarViewEstimate.Click, ViewPurchaseOrderToolStripMenuItem.Click, toolbarViewPurchaseOrder.Click
        ' The order and estimate lists have their own screen. Only the purchase-order senders set
        ' orderTypePurchase to True.
        refreshToolbarOf(sender)
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        If sender Is ViewEstimateToolStripMenuItem OrElse sender Is toolbarViewEstimate OrElse sender Is ViewPurchaseOrderToolStripMenuItem OrElse sender Is toolbarViewPurchaseOrder Then
            frmPOSOList.orderTypePurchase = (sender Is ViewPurchaseOrderToolStripMenuItem OrElse sender Is toolbarViewPurchaseOrder)
            frmPOSOList.ShowDialog(Me)
            Exit Sub
        End If
        ' Each sender maps to a voucher type and a sub-kind, and every remaining sender has an
        ' entry. For example, toolbarViewExpense gives {_v_type_payment, PAYMENT_EXPENSES}. The
        ' menu receipt item passes an empty sub-kind, while the toolbar receipt button passes
        ' RECEIPT_FROM_CUSTOMER.
        Dim kinds As New Dictionary(Of Object, String()) From {
            {ViewContraToolStripMenuItem, {_v_type_contra, ""}}, {toolbarViewContra, {_v_type_contra, ""}}, {ViewExpenseToolStripMenuItem, {_v_type_payment, CStr(PAYMENT_EXPENSES)}},
            {toolbarViewExpense, {_v_type_payment, CStr(PAYMENT_EXPENSES)}}, {ViewIncomeToolStripMenuItem, {_v_type_receipt, CStr(RECEIPT_INCOMES)}}, {toolbarViewIncome, {_v_type_receipt, CStr(RECEIPT_INCOMES)}},
            {ViewJournalToolStripMenuItem, {_v_type_journal, ""}}, {toolbarViewJournal, {_v_type_journal, ""}}, {ViewManufacturingJournalToolStripMenuItem, {_manufacturing, ""}},
            {toolbarViewMfgJournal, {_manufacturing, ""}}, {ViewPurchaseReturnToolStripMenuItem, {_v_type_pr, ""}}, {toolbarViewPR, {_v_type_pr, ""}}, {ViewPurchaseToolStripMenuItem, {_v_type_purchase, ""}},
            {toolbarViewPurchase, {_v_type_purchase, ""}}, {ViewReceiptToolStripMenuItem, {_v_type_receipt, ""}}, {toolbarViewReceiptFromCustomer, {_v_type_receipt, CStr(RECEIPT_FROM_CUSTOMER)}},
            {toolbarViewPaymentToSupplier, {_v_type_payment, CStr(PAYMENT_TO_SUPPLIER)}}, {ViewSalesReturnToolStripMenuItem, {_v_type_sr, ""}}, {toolbarViewSR, {_v_type_sr, ""}},
            {ViewSalesToolStripMenuItem, {_v_type_sales, ""}}, {toolbarViewInvoice, {_v_type_sales, ""}}}
        ' Element 0 is the voucher type and element 1 is the sub-kind passed to the All Accounts
        ' view. Screen 5 is the same target used by the Today panel's grids.
        setValuesForAllTransactions(False, "", kinds(sender)(0), "", kinds(sender)(1))
        navigateToForms(5, Me)
    End Sub
#End Region

#Region "Today panel"
    ''' <summary>
    ''' Today's cash and bank collection, the cash and bank balances, unpaid and overdue sales
    ''' invoices, items at or below their reorder level and the best selling items.
    ''' </summary>
    Private Sub refreshToday()
        ' With no company open, the panel keeps whatever it showed before.
        If fname = "" Then Exit Sub
        lblToday.Text = Now.ToLongDateString
        lblCompanyName.Text = BusinessToolStripMenuItem.Text
        ' The grids are cleared first so that repeated refreshes, including those from selecting
        ' the charts, do not duplicate rows.
        For Each dg In {dgAccounts, dgTransactions, dgItemsAboutToFinish, dgBestSellingItems}
            dg.Rows.Clear()
        Next
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim today As String = db.convertDateFromDisplayToSqliteFormat(Now.Date)
            ' Sums today's vouchers whose debit account is in the cash group or the bank group.
            ' ifnull turns an empty sum into 0. For example, today's debits of 100 to a cash
            ' account and 50 to a bank account give 100 and 50.
            Dim cmd As New SQLiteCommand("SELECT ifnull(SUM(CASE WHEN a.a_type=@cash THEN v.amount ELSE 0 END),0), ifnull(SUM(CASE WHEN a.a_type=@bank THEN v.amount ELSE 0 END),0) FROM vouchers v JOIN account_detail a ON a.aname = v.debit WHERE v.date = @today;")
            cmd.Parameters.AddWithValue("@cash", _group_cash)
            cmd.Parameters.AddWithValue("@bank", _group_bank)
            cmd.Parameters.AddWithValue("@today", today)
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            ' An aggregate query without GROUP BY returns exactly one row, so both buttons are
            ' filled whenever the query runs.
            If reader.Read() Then
                cmdTodaysCashCollection.Text = Format(CDec(reader(0)), decimalFormat)
                cmdTodayBankCollection.Text = Format(CDec(reader(1)), decimalFormat)
            End If

            cmd = New SQLiteCommand("SELECT aname FROM account_detail WHERE a_type IN (@cash, @bank) ORDER BY aname;")
            cmd.Parameters.AddWithValue("@cash", _group_cash)
            cmd.Parameters.AddWithValue("@bank", _group_bank)
            db.selectFromDatabase("", reader, cmd)
            While reader.Read()
                ' Each cash or bank account is shown with its balance as of today, formatted with
                ' decimalFormat.
                dgAccounts.Rows.Add(reader(0).ToString, Format(db.getOpeningOrClosingBalanceGivenDate(reader(0).ToString, "", today, False, True), decimalFormat))
            End While

            Dim unpaidCount, overdueCount As Integer, unpaidTotal, overdueTotal As Decimal
            ' due is the bill amount minus all receipts recorded against it. For example, a 1000
            ' bill with receipts of 300 and 200 has a due of 500. Fully paid bills (due 0) are
            ' dropped. A missing due date falls back to the voucher date, and rows are listed
            ' soonest-due first.
            cmd = New SQLiteCommand("SELECT * FROM (SELECT v.date, v.debit, v.v_type, v.vch_no, b.amount, b.amount - ifnull((SELECT SUM(r.amount) FROM bill_receipt_payment r WHERE r.b_v_id = b.v_id),0) AS due, v.v_id, ifnull(b.due_date, v.date) AS due_date FROM bill b JOIN vouchers v ON v.v_id = b.v_id WHERE v.v_type = @sales) WHERE due > 0 ORDER BY due_date;")
            cmd.Parameters.AddWithValue("@sales", _v_type_sales)
            db.selectFromDatabase("", reader, cmd)
            While reader.Read()
                unpaidCount += 1
                unpaidTotal += CDec(reader("due"))
                ' Compares the due date and today as plain strings, so the stored date format must
                ' sort in date order. A due date before today counts as overdue; a due date equal
                ' to today does not.
                If String.Compare(reader("due_date").ToString, today) < 0 Then
                    overdueCount += 1
                    overdueTotal += CDec(reader("due"))
                End If
                ' Column 6 holds v_id, which todayGrid_CellDoubleClick reads to open the voucher.
                ' The date is shown in the format chosen in cmbDateFormat.
                dgTransactions.Rows.Add(CDate(db.convertDateFromSqliteToDisplayFormat(reader("date").ToString)).ToString(cmbDateFormat.Text), reader("debit"), reader("v_type"), reader("vch_no"),
                                        Format(CDec(reader("amount")), decimalFormat), Format(CDec(reader("due")), decimalFormat), reader("v_id"))
            End While
            cmdUnpaidInvoiceCount.Text = unpaidCount.ToString
            cmdUnpaidInvoiceBal.Text = Format(unpaidTotal, decimalFormat)
            cmdOverdueInvoiceCount.Text = overdueCount.ToString
            cmdOverdueInvoiceBal.Text = Format(overdueTotal, decimalFormat)

            ' Only items with a positive reorder quantity are checked. A null status counts as
            ' active; only status 0 excludes an item.
            db.selectFromDatabase("SELECT item, ifnull(reorder_qty,0), ifnull(defaultpurchaseprice,0) FROM item_measure WHERE ifnull(reorder_qty,0) > 0 AND ifnull(status,1) <> 0 ORDER BY item;", reader, Nothing)
            While reader.Read()
                Dim unitsLeft As Decimal = db.getItemUnitsLeft(reader(0).ToString, today)
                ' An item is listed when its stock is at or below the reorder level. For example,
                ' with a reorder level of 10, 10 units left is listed and 11 is not.
                If unitsLeft <= CDec(reader(1)) Then dgItemsAboutToFinish.Rows.Add(reader(0).ToString, db.convertDecimalUnitsToHyphen(reader(0).ToString, unitsLeft, True), Format(CDec(reader(2)), decimalFormat))
            End While

            ' Lists the ten items with the most units sold, each with the number of distinct sale
            ' vouchers. The LEFT JOIN keeps items that have no item_measure row, showing a price
            ' of 0.
            db.selectFromDatabase("SELECT s.item, COUNT(DISTINCT s.v_id), SUM(s.units), ifnull(i.defaultsellingprice,0) FROM sales s LEFT JOIN item_measure i ON i.item = s.item GROUP BY s.item ORDER BY SUM(s.units) DESC LIMIT 10;", reader, Nothing)
            While reader.Read()
                dgBestSellingItems.Rows.Add(reader(0).ToString, reader(1).ToString, Format(CDec(reader(2)), decimalFormatQty), Format(CDec(reader(3)), decimalFormat))
            End While
        Catch ex As Exception
            Dim lf As New LogFile
            ' Any failure stops the rest of the refresh, and the sections already filled stay on
            ' screen.
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the charts tab reloads the panel as well, so it always shows current figures.
    ''' </summary>
    Private Sub cmdRefreshToday_Click(sender As Object, e As EventArgs) Handles cmdRefreshToday.Click, charts.Selected
        refreshToday()
    End Sub

    ''' <summary>
    ''' The first button of each panel's toolbar closes the panel, as Escape does.
    ''' </summary>
    Private Sub closePanel_Click(sender As Object, e As EventArgs) Handles cmdExitToday.Click, quitToolbarButton.Click, ToolStripButton1.Click, ToolStripButton4.Click, ToolStripButton5.Click,
            ToolStripButton6.Click, ToolStripButton7.Click, ToolStripButton9.Click
        ' These buttons go through the same path as pressing Escape, so closing behaves the same
        ' either way.
        checkIfEscapeKeyPressed(Keys.Escape)
    End Sub

    Private Sub dgUnitOfMeasure_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgUnitOfMeasure.CellContentClick
        ' Clicks on the header row (index -1) are ignored. Other clicks reuse the Enter-key
        ' handling of dgUnitOfMeasure.
        If e.RowIndex >= 0 Then dgUnitOfMeasure_KeyDown(sender, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' A voucher row opens that voucher in All Accounts; an account row lists its transactions.
    ''' </summary>
    Private Sub todayGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgTransactions.CellDoubleClick, dgAccounts.CellDoubleClick
        ' A header double-click gives RowIndex -1 and is ignored. The Enter path in
        ' panelField_KeyDown calls this handler with the current row's index.
        If e.RowIndex < 0 Then Exit Sub
        Dim row As DataGridViewRow = CType(sender, DataGridView).Rows(e.RowIndex)
        If sender Is dgAccounts Then
            ' Column 0 of dgAccounts holds the account name, so the view is filtered to that
            ' account.
            setValuesForAllTransactions(False, CStr(row.Cells(0).Value))
        Else
            setValuesForAllTransactions(True)
            ' Column 6 holds the v_id written by refreshToday, so only that single voucher is
            ' loaded.
            frmDGAllAccountsNew.givenSingleVIdToLoad = CInt(row.Cells(6).Value)
        End If
        navigateToForms(5, Me)
    End Sub

    ''' <summary>
    ''' An item row opens the item's details report.
    ''' </summary>
    Private Sub itemGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgItemsAboutToFinish.CellDoubleClick, dgItemsAboutToFinish.CellContentClick, dgBestSellingItems.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 holds the item name in both dgItemsAboutToFinish and dgBestSellingItems. The
        ' flags select the single-item inventory report rather than the service, all-items or
        ' tracking variants.
        frmInventoryDetails.givenItemName = CStr(CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value)
        frmInventoryDetails.isServiceReport = False
        frmInventoryDetails.showAllItems = False
        frmInventoryDetails.isInvTrackingReport = False
        navigateToForms(4, Me)
    End Sub
#End Region

#Region "Stock and warehouse panels"
    Private Sub cmdAddStock_Click(sender As Object, e As EventArgs) Handles cmdAddStock.Click
        ' An id of -1 means a new entry. The Stock panel is reloaded only when the dialog returns
        ' OK.
        frmStockAccount.oldStockId = -1
        If frmStockAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then processMainMenuClickEvent("Stock")
    End Sub

    Private Sub cmdAddWarehouse_Click(sender As Object, e As EventArgs) Handles cmdAddWarehouse.Click
        frmCreateWarehouse.oldWId = -1
        If frmCreateWarehouse.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then processMainMenuClickEvent("Warehouse")
    End Sub

    ''' <summary>
    ''' Switches the stock list between every closing-stock entry and the latest one per name.
    ''' </summary>
    Private Sub cmdDetailedStock_Click(sender As Object, e As EventArgs) Handles cmdDetailedStock.Click
        ' Each click flips the view and keeps the toolbar button's check mark in step with it.
        detailedStock = Not detailedStock
        cmdDetailedStock.Checked = detailedStock
        ' In the grouped query, SQLite takes the bare columns cl_bal and rowid from the row
        ' holding MAX(date), so each name shows its latest balance. Both queries put rowid in
        ' column 3, which stockWarehouse_Open reads.
        fillGrid(dgStock, If(detailedStock, "SELECT stock_name, date, cl_bal, rowid FROM stock ORDER BY stock_name, date;", "SELECT stock_name, MAX(date), cl_bal, rowid FROM stock GROUP BY stock_name ORDER BY stock_name;"))
    End Sub

    ''' <summary>
    ''' Enter or a click on a row opens the stock entry or warehouse for editing.
    ''' </summary>
    Private Sub stockWarehouse_Open(sender As Object, e As EventArgs) Handles dgStock.CellContentClick, dgWarehouse.CellContentClick
        Dim dg As DataGridView = CType(sender, DataGridView)
        ' A click or key press with no current row does nothing.
        If dg.CurrentRow Is Nothing Then Exit Sub
        If dg Is dgStock Then
            ' Column 3 is the stock rowid and column 2 is the warehouse id. Each is used to open
            ' the existing record for editing.
            frmStockAccount.oldStockId = CInt(dg.CurrentRow.Cells(3).Value)
            If frmStockAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then processMainMenuClickEvent("Stock")
        Else
            frmCreateWarehouse.oldWId = CInt(dg.CurrentRow.Cells(2).Value)
            If frmCreateWarehouse.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then processMainMenuClickEvent("Warehouse")
        End If
    End Sub

    Private Sub searchList_TextChanged(sender As Object, e As EventArgs) Handles txtSearchStock.TextChanged, txtSearchWarehouse.TextChanged
        Dim dg As DataGridView = If(sender Is txtSearchStock, dgStock, dgWarehouse)
        ' The match ignores case and checks the first two columns. An empty search text matches
        ' every row, so clearing the box shows the whole list again.
        Dim searchText As String = CType(sender, TextBox).Text.ToLower
        For Each row As DataGridViewRow In dg.Rows
            row.Visible = CStr(row.Cells(0).Value).ToLower.Contains(searchText) OrElse CStr(row.Cells(1).Value).ToLower.Contains(searchText)
        Next
    End Sub

    ''' <summary>
    ''' Number columns sort by value, the stock date column by date.
    ''' </summary>
    Private Sub grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgStock.SortCompare, dgInventoryItems.SortCompare
        Dim value1, value2 As Decimal
        ' Both cells must parse as numbers to sort numerically. For example, "9" sorts before "10"
        ' here, whereas a text sort would put "10" first.
        If Decimal.TryParse(CStr(e.CellValue1), value1) AndAlso Decimal.TryParse(CStr(e.CellValue2), value2) Then
            e.SortResult = Decimal.Compare(value1, value2)
        ElseIf IsDate(e.CellValue1) AndAlso IsDate(e.CellValue2) Then
            e.SortResult = Date.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        Else
            ' When the cells are mixed or plain text, Handled stays False and the grid falls back
            ' to its default comparison.
            Exit Sub
        End If
        e.Handled = True
    End Sub
#End Region

#Region "Focus and keys"
    Private Sub grid_GotFocus(sender As Object, e As EventArgs) Handles dgAccounts.GotFocus, dgBestSellingItems.GotFocus, dgItemsAboutToFinish.GotFocus, dgMenu.GotFocus, dgService.GotFocus, dgStock.GotFocus,
            dgTransactions.GotFocus, dgWarehouse.GotFocus
        ' Every listed grid gets the same focus styling through dgGotFocus and dgLostFocus.
        dgGotFocus(CType(sender, DataGridView))
    End Sub

    Private Sub grid_LostFocus(sender As Object, e As EventArgs) Handles dgAccounts.LostFocus, dgBestSellingItems.LostFocus, dgInventoryItems.LostFocus, dgItemsAboutToFinish.LostFocus, dgMenu.LostFocus,
            dgService.LostFocus, dgStock.LostFocus, dgTransactions.LostFocus, dgUnitOfMeasure.LostFocus, dgWarehouse.LostFocus
        dgLostFocus(CType(sender, DataGridView))
    End Sub

    Private Sub field_GotFocus(sender As Object, e As EventArgs) Handles cmbReports.GotFocus, txtNepaliFromDate.GotFocus, txtNepaliToDate.GotFocus, txtSearchStock.GotFocus, txtSearchWarehouse.GotFocus,
            txtSubscriptionPassword.GotFocus, txtSubscriptionUsername.GotFocus, cmdNewCompanyFromPanel.GotFocus, cmdOpenCompanyDropboxFromPanel.GotFocus, cmdOpenCompanyFromPanel.GotFocus
        CType(sender, Control).BackColor = Color.Yellow
    End Sub

    Private Sub field_LostFocus(sender As Object, e As EventArgs) Handles cmbReports.LostFocus, txtNepaliFromDate.LostFocus, txtNepaliToDate.LostFocus, txtSearchStock.LostFocus, txtSearchWarehouse.LostFocus,
            txtSubscriptionPassword.LostFocus, txtSubscriptionUsername.LostFocus, cmdNewCompanyFromPanel.LostFocus, cmdOpenCompanyDropboxFromPanel.LostFocus, cmdOpenCompanyFromPanel.LostFocus
        CType(sender, Control).BackColor = Color.White
    End Sub

    Private Sub menuGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMenu.CellDoubleClick, dgService.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If sender Is dgMenu Then
            ' Column 2 of dgMenu holds the key of the panel to open.
            processMainMenuClickEvent(CStr(dgMenu.Rows(e.RowIndex).Cells(2).Value))
        Else
            dgService_KeyDown(sender, New KeyEventArgs(Keys.Enter))
        End If
    End Sub

    ''' <summary>
    ''' Enter acts on the row or field (opens it, moves on, logs in or converts the Nepali date);
    ''' Escape returns to the left menu.
    ''' </summary>
    Private Sub panelField_KeyDown(sender As Object, e As KeyEventArgs) Handles calFromDate.KeyDown, calToDate.KeyDown, dgAccounts.KeyDown, dgItemsAboutToFinish.KeyDown, dgStock.KeyDown, dgTransactions.KeyDown,
            dgWarehouse.KeyDown, txtNepaliFromDate.KeyDown, txtNepaliToDate.KeyDown, txtSearchStock.KeyDown, txtSearchWarehouse.KeyDown, txtSubscriptionPassword.KeyDown, txtSubscriptionUsername.KeyDown
        ' Escape is handled before Enter and returns to the left menu from any of these fields.
        If e.KeyCode = Keys.Escape Then
            checkIfEscapeKeyPressed(e.KeyCode)
            Exit Sub
        End If
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TypeOf sender Is DataGridView Then
            Dim dg As DataGridView = CType(sender, DataGridView)
            If dg.CurrentRow Is Nothing Then Exit Sub
            If dg Is dgStock OrElse dg Is dgWarehouse Then
                stockWarehouse_Open(sender, e)
            ElseIf dg Is dgItemsAboutToFinish Then
                ' Builds cell arguments from the current row, so Enter opens the same thing a
                ' double-click would. dgAccounts and dgTransactions fall to the last branch.
                itemGrid_CellDoubleClick(sender, New DataGridViewCellEventArgs(0, dg.CurrentRow.Index))
            Else
                todayGrid_CellDoubleClick(sender, New DataGridViewCellEventArgs(0, dg.CurrentRow.Index))
            End If
        ElseIf sender Is txtSearchStock OrElse sender Is txtSearchWarehouse Then
            Dim dg As DataGridView = If(sender Is txtSearchStock, dgStock, dgWarehouse)
            ' Enter in a search box moves focus to its list, where Enter then opens the selected
            ' row.
            dg.Focus()
        ElseIf sender Is txtSubscriptionPassword Then
            cmdLoginPanelSubscriptionButton.PerformClick()
        ElseIf sender Is txtNepaliFromDate OrElse sender Is txtNepaliToDate Then
            Dim dateIsInvalid As Boolean = False
            Dim converter As New AppNepaliDateConvertor
            ' Converts the typed Nepali date to a Gregorian date for the matching calendar, then
            ' moves focus forward.
            Dim adDate As Date = converter.ToAD(CType(sender, TextBox).Text, dateIsInvalid)
            If sender Is txtNepaliFromDate Then calFromDate.Value = adDate Else calToDate.Value = adDate
            SelectNextControl(CType(sender, Control), True, True, True, True)
        Else
            ' Shift+Enter moves focus back a field, and plain Enter moves it forward.
            SelectNextControl(CType(sender, Control), e.Modifiers <> Keys.Shift, True, True, True)
        End If
        ' The key press is suppressed so that Enter is not processed again by the control itself.
        e.SuppressKeyPress = True
    End Sub

    Private Sub calDate_ValueChanged(sender As Object, e As EventArgs) Handles calFromDate.ValueChanged, calToDate.ValueChanged
        ' Both Nepali boxes are rewritten from the two calendars whenever either calendar changes,
        ' but only while the Nepali date option is checked.
        If Not DisplayNepaliDateToolStripMenuItem.Checked Then Exit Sub
        Dim converter As New AppNepaliDateConvertor
        txtNepaliFromDate.Text = converter.ToBS(calFromDate.Value)
        txtNepaliToDate.Text = converter.ToBS(calToDate.Value)
    End Sub

    Private Sub subscription_TextChanged(sender As Object, e As EventArgs) Handles txtSubscriptionUsername.TextChanged, txtSubscriptionPassword.TextChanged
        ' The username is trimmed before the emptiness check but the password is not, so a
        ' password made only of spaces still enables login.
        cmdLoginPanelSubscriptionButton.Enabled = Trim(txtSubscriptionUsername.Text) <> "" AndAlso txtSubscriptionPassword.Text <> ""
    End Sub

    ''' <summary>
    ''' Enter in a heading or footer box of the settings menu keeps the text for the company.
    ''' </summary>
    Private Sub settingsText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAuthorisedSignatory.KeyDown, txtEstimateFooter.KeyDown, txtInvoiceFooter.KeyDown, txtPurchaseFooter.KeyDown, txtPurchaseOrderFooter.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Saves the settings with the True argument and then moves focus to the main menu, so
        ' pressing Enter confirms the text.
        saveMySettings(True)
        mainMenu.Focus()
        e.SuppressKeyPress = True
    End Sub

    Private Sub txtInvoiceFooter_Click(sender As Object, e As EventArgs) Handles txtInvoiceFooter.Click
        ' Clicking the box selects all of its text, so it can be replaced by typing.
        txtInvoiceFooter.SelectAll()
    End Sub
#End Region

End Class
