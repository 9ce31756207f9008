''' <summary>The item, order and many-line vouchers, and what the transactions list (All Accounts) does to a voucher.</summary>
<Collection("Program")>
Public Class MoreVoucherJobTests
    ''' <summary>
    ''' Shared Program given by xUnit to every test of the "Program" collection.
    ''' </summary>
    Private ReadOnly p As Program
    ''' <summary>
    ''' Voucher helpers driving the same Program, so items and vouchers they enter are in the
    ''' company made here.
    ''' </summary>
    Private ReadOnly vouchers As VoucherJobTests
    Private ReadOnly main As Func(Of frmNewMainMenu) = Function() Program.Forms.frmNewMainMenu ' read on the program's thread

    Public Sub New(program As Program)
        p = program
        vouchers = New VoucherJobTests(program)
    End Sub

    ''' <summary>Text typed into a grid cell, ending the edit as the user's Tab would.</summary>
    Private Shared Sub type(grid As DataGridView, row As Integer, column As String, text As String)
        ' BeginEdit(True) selects the cell's text, so the typed text replaces it; EndEdit commits
        ' it to the cell as leaving it would.
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>Another item of the unit and category that itemAndTax made.</summary>
    Private Sub newItem(name As String)
        p.InDialog(Of frmCreateInventoryItem)(Sub(f)
                                                  f.txtItemName.Text = name
                                                  f.cmbUOM.Text = "Nos"
                                                  f.cmbItemCategory.Text = "Stationery"
                                                  f.cmbItemSubCategory.Text = "Pens"
                                                  ' Saving offers a fresh item form, which the nested
                                                  ' handler cancels so the dialogs can close.
                                                  f.cmdSaveCreateInventoryItem.PerformClick()
                                                  p.InDialog(Of frmCreateInventoryItem)(Sub(n) n.cmdCancel.PerformClick())
                                              End Sub)
        p.Run(Sub() main().ToolStripButton3.PerformClick())
        p.WaitForDialogs()
    End Sub

    ''' <summary>The All Accounts window with the voucher's row chosen, and what the user does there.</summary>
    Private Sub inTransactions(vId As Object, user As Action(Of frmDGAllAccountsNew))
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               ' The sixth cell holds the voucher id; both sides
                                               ' are turned to text so a number or a string id
                                               ' matches, and First throws if no row does.
                                               f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = CStr(vId)).Cells(0)
                                               user(f)
                                               ' Quitting after the user's clicks lets All Accounts
                                               ' close, so WaitForDialogs can return.
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
    End Sub

    ''' <summary>
    ''' Opens All Accounts, running whatever handlers were queued for it and the windows it opens.
    ''' </summary>
    Private Sub openTransactions()
        p.Run(Sub() main().ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
    End Sub

    <Fact>
    Public Sub ManufacturingJournalTurnsPensIntoASet()
        ' Manufacturing is turned on in the new company's settings, which the journal needs.
        p.NewCompany("Works Co", Sub(f) f.chkManufacturing.Checked = True)
        vouchers.itemAndTax()
        newItem("Pen Set")
        p.InDialog(Of frmManufacturingJournal)(Sub(f)
                                                   f.cmbSourceItems1.Text = "Pen"
                                                   ' Enter adds the chosen item as the first grid row,
                                                   ' which type then edits.
                                                   Program.Press(f.cmbSourceItems1, Keys.Enter)
                                                   type(f.dgSourceItems, 0, "displayQty", "2")
                                                   f.cmbManufacturedItems1.Text = "Pen Set"
                                                   Program.Press(f.cmbManufacturedItems1, Keys.Enter)
                                                   type(f.dgManufacturedItems, 0, "mfgdisplayQty", "1")
                                                   f.txtNarration.Text = "assembly"
                                                   f.cmdSaveCreateVoucher.PerformClick()
                                               End Sub)
        ' Saving offers a new journal, cancelled here.
        p.InDialog(Of frmManufacturingJournal)(Sub(f) f.cmdCancel.PerformClick()) ' the next one it offers
        p.Run(Sub() main().ManufacturingJournalToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Single fails unless exactly one manufacturing voucher was stored.
        Dim row = Program.Table("SELECT v_id, amount, narration FROM vouchers WHERE v_type = 'Manufacturing'").Rows.Cast(Of DataRow).Single()
        ' Amount 120 = 2 Pens at their cost of 60.
        Assert.Equal({"120", "assembly"}, {CStr(CDbl(row("amount"))), row("narration")})
        ' The Pens used are stored as sales lines of 2 units, the Pen Set as a purchase of 1 unit
        ' costing the full 120.
        Assert.Equal(2.0, CDbl(Program.Query("SELECT units FROM sales WHERE v_id = @p0 AND item = 'Pen'", row("v_id"))))
        Dim made = Program.Table("SELECT units, cost_per_unit FROM purchases WHERE v_id = @p0 AND item = 'Pen Set'", row("v_id")).Rows(0)
        Assert.Equal({1.0, 120.0}, {CDbl(made("units")), CDbl(made("cost_per_unit"))})
    End Sub

    <Fact>
    Public Sub StockJournalMadeThenAlteredInAllAccounts()
        p.NewCompany("Stock Co")
        vouchers.itemAndTax()
        newItem("Pen Refill")
        ' Nothing in the program opens the stock journal for a new voucher; it is opened as All Accounts opens it.
        p.InDialog(Of frmStockJournal)(Sub(f)
                                           ' Rows are added straight to the grids as item, an
                                           ' empty cell, quantity and rate: 2 out at 60, 4 in at
                                           ' 30, both 120.
                                           f.dgItemsOut.Rows.Add("Pen", Nothing, "2", "60")
                                           f.dgItemsIn.Rows.Add("Pen Refill", Nothing, "4", "30")
                                           f.txtNarration.Text = "repacked"
                                           f.cmdSaveStockJournal.PerformClick()
                                       End Sub)
        ' The journal is shown as a dialog owned by the main window, as All Accounts shows it.
        p.Run(Sub() Program.Forms.frmStockJournal.ShowDialog(main()))
        p.NoFailures()
        Dim vId = Program.Query("SELECT v_id FROM vouchers WHERE v_type = 'Stock Journal'")
        Assert.Equal(120.0, CDbl(Program.Query("SELECT amount FROM vouchers WHERE v_id = @p0", vId)))
        inTransactions(vId, Sub(f) f.EditToolStripMenuItem.PerformClick())
        p.InDialog(Of frmStockJournal)(Sub(f)
                                           ' The edit reloads the saved rows into the journal.
                                           Assert.Equal("Pen", f.dgItemsOut.Rows(0).Cells("item").Value)
                                           ' Raising the refills from 4 to 5 at 30 makes the
                                           ' voucher 150.
                                           f.dgItemsIn.Rows(0).Cells("qty").Value = "5"
                                           f.cmdSaveStockJournal.PerformClick()
                                       End Sub)
        openTransactions()
        p.NoFailures()
        ' After the edit the voucher holds 5 refills in total, not 4 plus 5.
        Assert.Equal(5.0, CDbl(Program.Query("SELECT SUM(units) FROM purchases WHERE v_id = @p0 AND item = 'Pen Refill'", vId)))
        Assert.Equal(150.0, CDbl(Program.Query("SELECT amount FROM vouchers WHERE v_id = @p0", vId)))
    End Sub

    <Fact>
    Public Sub MultiLineExpenseDatedTomorrowIsPostDated()
        p.NewCompany("Expenses Co")
        ' Zero beginning and ending balances are enough to reach the reconciliation window for
        ' Bank.
        p.InDialog(Of frmReconcile)(Sub(f)
                                        f.cmbAccountName1.Text = "Bank"
                                        f.txtBeginningBalance.Text = "0"
                                        f.txtEndingBalance.Text = "0"
                                        f.cmdContinue.PerformClick()
                                    End Sub)
        p.InDialog(Of frmBankReconciliation)(Sub(f)
                                                 ' The expense option opens the many-line expense
                                                 ' voucher handled next.
                                                 f.expenseMenuOption.PerformClick()
                                                 f.Close()
                                             End Sub)
        p.InDialog(Of frmCreateVoucherMultipleExpense)(Sub(f)
                                                           ' Dated tomorrow, the voucher is post-dated.
                                                           f.calVoucherDate.Value = Today.AddDays(1)
                                                           f.cmbCashBank.Text = "Bank"
                                                           ' Each row is an account, an empty cell and an
                                                           ' amount.
                                                           f.dgAccounts.Rows.Add("Rent paid", Nothing, "700")
                                                           f.dgAccounts.Rows.Add("Advertisement expenses", Nothing, "300")
                                                           f.txtNarration.Text = "month start"
                                                           f.cmdSaveVoucher.PerformClick()
                                                       End Sub)
        p.Run(Sub() main().BankReconcilationToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' One Payment voucher holds both lines: 700 + 300 = 1000.
        Dim row = Program.Table("SELECT v_id, amount, v_type, date FROM vouchers").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1000", "Payment"}, {CStr(CDbl(row("amount"))), row("v_type")})
        ' Ordering by amount puts the 300 line first, as the expected array lists it.
        Dim legs = Program.Table("SELECT debit, credit, amount FROM combined_vouchers WHERE v_id = @p0 ORDER BY amount", row("v_id")).Rows
        Assert.Equal({"Advertisement expenses", "Bank", "300", "Rent paid", "Bank", "700"},
                     legs.Cast(Of DataRow).SelectMany(Function(l) {l("debit"), l("credit"), CStr(CDbl(l("amount")))}).ToArray())
        ' Reports > Post-dated vouchers lists it.
        Dim file = Path.Combine(Path.GetTempPath(), "webDayBook.html")
        ' Deleted first so the file read below can only be the one this display writes.
        IO.File.Delete(file)
        ' Any day book window this opens is closed at once.
        p.InDialog(Of frmDayBook)(Sub(f) f.Close())
        p.Run(Sub()
                  main().PostDatedVouchersToolStripMenuItem.PerformClick()
                  main().cmdDisplayReport.PerformClick()
              End Sub)
        p.NoFailures()
        Assert.Contains("<td>Rent paid</td><td>Bank</td>", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub PurchaseReturnSendsTheItemBack()
        p.NewCompany("Returns Co")
        vouchers.itemAndTax()
        ' The given action ignores its argument and opens the return from the menu; Supplier A is
        ' debited and Purchases Return credited.
        Dim row = vouchers.enterPen(Sub(m) main().PurchaseReturnToolStripMenuItem.PerformClick(), "Supplier A", "Purchases Return", False)
        Assert.Equal({"Supplier A", "Purchases Return", "Purchases Return"}, {row("debit"), row("credit"), row("v_type")})
        ' The returned Pen leaves stock as a sales line of 1 unit.
        Assert.Equal(1.0, CDbl(Program.Query("SELECT units FROM sales WHERE v_id = @p0 AND item = 'Pen'", row("v_id"))))
    End Sub

    <Fact>
    Public Sub DeliveryChallanConvertedToInvoice()
        p.NewCompany("Challan Co")
        vouchers.itemAndTax()
        newItem("Pen Refill")
        ' No amount is given; the challan's amount comes from the two item lines.
        Dim challan = vouchers.enter(Sub(m) Program.Forms.frmNewMainMenu.DeliveryChallanQuickMenu.PerformClick(), "Customer A", "Sales", Nothing,
                                     Sub(f)
                                         f.optCommonDiscount.Checked = True
                                         For Each item In {"Pen", "Pen Refill"}
                                             f.cmbInventoryItem1.Text = item
                                             f.cmdAddInventoryItem.PerformClick()
                                         Next
                                     End Sub)
        ' A challan is stored with invoice_type 2.
        Assert.Equal(2L, CLng(Program.Query("SELECT invoice_type FROM vouchers WHERE v_id = @p0", challan("v_id"))))
        inTransactions(challan("v_id"), Sub(f) f.ConvertDeliveryChallanToInvoiceToolStripMenuItem.PerformClick())
        ' The converted voucher opens in frmCreateVoucher and is saved; the fresh one offered next
        ' is cancelled.
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdSaveCreateVoucher.PerformClick())
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick()) ' the next one it offers
        openTransactions()
        p.NoFailures()
        ' Single proves converting leaves one voucher, not a challan beside an invoice; its
        ' invoice_type becomes 0.
        Dim invoice = Program.Table("SELECT v_id, debit, amount, invoice_type FROM vouchers").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Customer A", "100", "0"}, {invoice("debit"), CStr(CDbl(invoice("amount"))), CStr(invoice("invoice_type"))})
        ' Both item lines carry over, each at 1 unit.
        Assert.Equal(2L, CLng(Program.Query("SELECT COUNT(*) FROM sales WHERE v_id = @p0 AND units = 1", invoice("v_id"))))
    End Sub

    <Fact>
    Public Sub EstimateForACustomer()
        p.NewCompany("Estimates Co")
        vouchers.itemAndTax()
        ' The sales order form saves an Estimate in po_so_vouchers and its lines in po_so_item.
        p.InDialog(Of frmPurchaseSaleOrder)(Sub(f)
                                                f.cmbSearchByDebit1.Text = "Customer B"
                                                f.cmbInventoryItem1.Text = "Pen"
                                                ' Enter adds the Pen as a line, giving the order its
                                                ' 100.
                                                Program.Press(f.cmbInventoryItem1, Keys.Enter)
                                                f.txtNarration.Text = "quote"
                                                f.cmdSaveCreateVoucher.PerformClick()
                                            End Sub)
        p.Run(Sub() main().SalesOrderToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Dim order = Program.Table("SELECT v_id, aname, amount, v_type FROM po_so_vouchers").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Customer B", "100", "Estimate"}, {order("aname"), CStr(CDbl(order("amount"))), order("v_type")})
        Assert.Equal("Pen", Program.Query("SELECT item FROM po_so_item WHERE v_id = @p0", order("v_id")))
    End Sub

    <Fact>
    Public Sub AllAccountsEditsMarksRepeatsCopiesCancelsAndDeletes()
        p.NewCompany("Ledger Co")
        ' Shows the mark paid and unpaid options in All Accounts; the same item is clicked again
        ' as the test's last step, for the other tests that share the Program.
        p.Run(Sub() main().DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem.PerformClick())
        Dim vId = vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", "500")("v_id")
        ' Evaluated on each call; it sums the payments recorded against this bill with r_p_v_id
        ' -1, and IFNULL gives 0 when there are none.
        Dim paid = Function() CDbl(Program.Query("SELECT IFNULL(SUM(amount), 0) FROM bill_receipt_payment WHERE b_v_id = @p0 AND r_p_v_id = -1", vId))
        inTransactions(vId, Sub(f) f.EditToolStripMenuItem.PerformClick())
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.txtAmount.Text = "650"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        openTransactions()
        Assert.Equal(650.0, CDbl(Program.Query("SELECT amount FROM vouchers WHERE v_id = @p0", vId)))
        inTransactions(vId, Sub(f)
                                f.MarkPaidToolStripMenuItem.PerformClick()
                                ' Marking paid records the full 650; marking unpaid removes it
                                ' again.
                                Assert.Equal(650.0, paid())
                                f.MarkUnpaidToolStripMenuItem.PerformClick()
                                Assert.Equal(0.0, paid())
                                ' Every month is stored as recurring_type 3 with the next date one
                                ' month from today.
                                f.EveryMonthToolStripMenuItem.PerformClick()
                                ' The duplicate opens in frmCreateVoucher, is saved as a new
                                ' voucher, and the fresh form offered next is cancelled.
                                f.CreateDuplicateToolStripMenuItem.PerformClick()
                            End Sub)
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdSaveCreateVoucher.PerformClick())
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick()) ' the next one it offers
        openTransactions()
        p.NoFailures()
        Dim recurring = Program.Table("SELECT next_date, recurring_type FROM recurring_vouchers WHERE v_id = @p0", vId).Rows(0)
        Assert.Equal({Today.AddMonths(1).ToString("yyyy-MM-dd"), "3"}, {CStr(recurring("next_date")), CStr(recurring("recurring_type"))})
        ' The copy is found by its customer and amount under another v_id.
        Dim copy = Program.Query("SELECT v_id FROM vouchers WHERE v_id <> @p0 AND debit = 'Customer A' AND amount = 650", vId)
        Assert.NotNull(copy)
        inTransactions(vId, Sub(f)
                                ' Cancel is clicked on the original before the copy's row is
                                ' selected and deleted; the answers and reason below are queued in
                                ' that order.
                                f.CancelToolStripMenuItem.PerformClick()
                                f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = CStr(copy)).Cells(0)
                                f.DeleteToolStripMenuItem.PerformClick()
                            End Sub)
        p.Answer("Yes") ' to cancel it
        ' The reason window is taken as any Form with a single TextBox, accepted through its
        ' AcceptButton.
        p.InDialog(Of Form)(Sub(f) ' the reason asked for
                                f.Controls.OfType(Of TextBox).Single().Text = "entered twice"
                                f.AcceptButton.PerformClick()
                            End Sub)
        p.Answer("Yes") ' to delete the copy
        openTransactions()
        p.NoFailures()
        Dim cancelled = Program.Table("SELECT amount, remarks FROM vouchers WHERE v_id = @p0", vId).Rows(0)
        ' Cancelling sets the amount to 0 and keeps the reason in remarks.
        Assert.Equal({"0", "entered twice"}, {CStr(CDbl(cancelled("amount"))), cancelled("remarks")})
        ' Once deleted, the copy's id finds no voucher, and Query gives Nothing.
        Assert.Null(Program.Query("SELECT v_id FROM vouchers WHERE v_id = @p0", copy))
        p.Run(Sub() main().DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem.PerformClick())
    End Sub
End Class
