''' <summary>Vouchers, each entered in the voucher form that the transaction menu opens.</summary>
<Collection("Program")>
Public Class VoucherJobTests
    ''' <summary>
    ''' The Program fixture that xUnit gives every class in the "Program" collection; the
    ''' constructor stores it, and each test drives the running program's forms through it.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>Enters one voucher of the kind the menu entry opens (its amount, or its item lines) and returns its row.</summary>
    Friend Function enter(menu As Action(Of frmTransactionTypeMenu), debit As String, credit As String, amount As String, Optional lines As Action(Of frmCreateVoucher) = Nothing) As DataRow
        ' The count is taken before anything opens, so the check below can prove that exactly one
        ' voucher was saved, not just that the newest row looks right.
        Dim before = CInt(Program.Query("SELECT COUNT(*) FROM vouchers"))
        ' The handler is queued before Run opens the form, so it is ready when the voucher form
        ' appears. It fills both accounts, then either types the amount or, when lines is given,
        ' runs lines instead, in which case amount is not used.
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = debit
                                            f.cmbSearchToCredit1.Text = credit
                                            If lines Is Nothing Then f.txtAmount.Text = amount Else lines(f)
                                            f.txtNarration.Text = "test " & debit
                                            f.cmdSaveCreateVoucher.PerformClick()
                                            ' Once saved, the program opens the next voucher of the same kind; the user closes it.
                                            p.InDialog(Of frmCreateVoucher)(Sub(n) n.cmdCancel.PerformClick())
                                        End Sub)
        ' The menu action receives the transaction type menu form, but a caller may ignore it and
        ' click a main menu item instead, as the journal, contra and sales return tests do.
        p.Run(Sub() menu(Program.Forms.frmTransactionTypeMenu))
        ' Both queued handlers, the voucher and the follow-up form it closes, finish before the
        ' checks below run.
        p.WaitForDialogs()
        p.NoFailures()
        ' Exactly one new voucher is required: a save that stores nothing, or stores two rows,
        ' fails here.
        Assert.Equal(before + 1, CInt(Program.Query("SELECT COUNT(*) FROM vouchers")))
        ' Once the count check has passed, the row with the highest v_id is the voucher just
        ' saved. Amount comes back in its stored form, so callers pass it through CDbl before
        ' comparing text; for example "75.5" becomes 75.5 and then "75.5" again.
        Return Program.Table("SELECT debit, credit, amount, v_type, narration, v_id FROM vouchers ORDER BY v_id DESC LIMIT 1").Rows(0)
    End Function

    <Fact>
    Public Sub ExpenseIncomeReceiptAndPayment()
        p.NewCompany("Vouchers Co")
        Dim row = enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1000")
        ' Comparing CStr(CDbl(amount)) makes a stored 1000 read back as "1000", whatever form the
        ' column holds it in.
        Assert.Equal({"Rent paid", "Cash", "1000"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        row = enter(Sub(m) m.createIncome(Nothing, Nothing), "Bank", "Interest received", "75.5")
        Assert.Equal({"Bank", "Interest received", "75.5"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        ' Receipt and payment checks look only at the party side: a receipt credits the customer,
        ' and a payment debits the supplier.
        row = enter(Sub(m) m.createReceiptFromCustomer(Nothing, Nothing), "Cash", "Customer A", "300")
        Assert.Equal("Customer A", row("credit"))
        row = enter(Sub(m) m.createPaymentToSupplier(Nothing, Nothing), "Supplier A", "Bank", "200")
        Assert.Equal("Supplier A", row("debit"))
    End Sub

    ''' <summary>The unit, the item (10 in stock at 60, bought at 60, sold at 100) and the 10% tax of the item vouchers.</summary>
    Friend Sub itemAndTax()
        ' Three forms are set up in order: the unit, the item, and the tax account. Each handler
        ' is queued before the click that opens its form, and the item's unit "Nos" is the one
        ' saved first.
        Dim main = Program.Forms.frmNewMainMenu
        p.InDialog(Of frmCreateUnitsOfMeasure)(Sub(f)
                                                   f.txtUnitsName.Text = "Nos"
                                                   f.txtSymbol.Text = "no"
                                                   f.cmdSaveUnitsOfMeasure.PerformClick()
                                               End Sub)
        p.Run(Sub() main.ToolStripButton2.PerformClick())
        p.InDialog(Of frmCreateInventoryItem)(Sub(f)
                                                  f.txtItemName.Text = "Pen"
                                                  f.cmbUOM.Text = "Nos"
                                                  f.cmbItemCategory.Text = "Stationery"
                                                  f.cmbItemSubCategory.Text = "Pens"
                                                  ' Stock of 10 at cost 60, bought at 60 and sold at
                                                  ' 100: these prices give the later vouchers their
                                                  ' numbers, so one Pen sells for 100 and is bought
                                                  ' for 60.
                                                  f.txtQuantity.Text = "10"
                                                  f.txtCostUnit.Text = "60"
                                                  f.txtDefaultPurchasePrice.Text = "60"
                                                  f.txtDefaultSalePrice.Text = "100"
                                                  f.cmdSaveCreateInventoryItem.PerformClick()
                                                  ' Once saved, the form opens again for the next item; the user closes it.
                                                  p.InDialog(Of frmCreateInventoryItem)(Sub(n) n.cmdCancel.PerformClick())
                                              End Sub)
        ' Both answers are queued before ToolStripButton3 opens the item form, one for each
        ' confirmation the save asks for.
        p.Answer("Yes") ' to make the new category
        p.Answer("Yes") ' and sub-category
        p.Run(Sub() main.ToolStripButton3.PerformClick())
        p.WaitForDialogs()
        ' The messages gathered during the item save are taken here, so they are not left behind
        ' for a later message check.
        p.TakeMessages() ' a new category has no sub-categories (1100) until the save makes both
        p.InDialog(Of frmCreateTaxAccount)(Sub(f)
                                               f.txtSchemeName.Text = "VAT 10%"
                                               f.txtPercentage.Text = "10"
                                               f.cmdSaveTaxAccount.PerformClick()
                                           End Sub)
        ' The tax account form is opened from the accounts list's menu item, not from the main
        ' menu.
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateNewTaxAccountToolStripMenuItem.PerformClick())
        ' One failure check covers all three setup forms.
        p.NoFailures()
    End Sub

    ''' <summary>Enters an item voucher of one Pen, with the 10% tax on the whole voucher when asked.</summary>
    Friend Function enterPen(menu As Action(Of frmTransactionTypeMenu), debit As String, credit As String, withTax As Boolean) As DataRow
        ' The amount is passed as Nothing because the item line sets the value from the Pen's
        ' default price. For example, a sale is 100, plus 10% tax gives 110.
        Return enter(menu, debit, credit, Nothing, Sub(f)
                                                       ' The common discount option is chosen here, unlike
                                                       ' the per-line separate discount that the
                                                       ' multi-discount test uses.
                                                       f.optCommonDiscount.Checked = True
                                                       f.cmbInventoryItem1.Text = "Pen"
                                                       f.cmdAddInventoryItem.PerformClick()
                                                       ' chkTax is set explicitly both ways, and the VAT
                                                       ' 10% account is chosen only when tax is on.
                                                       f.chkTax.Checked = withTax
                                                       If withTax Then f.cmbSelectTaxAccount.Text = "VAT 10%"
                                                   End Sub)
    End Function

    <Fact>
    Public Sub SalesInvoiceWithItemAndTax()
        p.NewCompany("Sales Co")
        itemAndTax()
        ' One Pen at its sale price of 100, with 10% on the whole voucher: the voucher holds 100 +
        ' 10 = 110, the sales line holds 100 per unit, and voucher_tax holds 10.
        Dim row = enterPen(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", True)
        Assert.Equal({"Customer A", "Sales", "110"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        ' The item line and the tax row are found through the voucher's v_id, which voucher_tax
        ' stores as voucher_id, passed as the @p0 parameter.
        Dim line = Program.Table("SELECT item, sp_per_unit, units FROM sales WHERE v_id = @p0", row("v_id")).Rows(0)
        Assert.Equal({"Pen", "100", "1"}, {line("item"), CStr(CDbl(line("sp_per_unit"))), CStr(CDbl(line("units")))})
        Dim tax = Program.Table("SELECT scheme_name, amount FROM voucher_tax WHERE voucher_id = @p0", row("v_id")).Rows(0)
        Assert.Equal({"VAT 10%", "10"}, {tax("scheme_name"), CStr(CDbl(tax("amount")))})
    End Sub

    <Fact>
    Public Sub SalesLineWithMultipleDiscounts()
        p.NewCompany("Discount Co")
        itemAndTax()
        ' The current setting is kept so the Finally can put it back; the invoice settings form
        ' then turns multiple discounts on and saves.
        Dim multiDiscount = Program.Settings.ItemTable_enableMultiDiscount
        p.InDialog(Of frmInvoiceSettings)(Sub(f)
                                              f.chkEnableMultipleDiscount.Checked = True
                                              f.cmdSaveCreateVoucher.PerformClick()
                                          End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.TemplateSettingsToolStripMenuItem.PerformClick())
        Try
            ' A double-click on the line's multi-discount cell opens the multi-discount screen: 10% and 10% more.
            Dim row = enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", Nothing,
                            Sub(f)
                                ' Separate discount lets this line carry its own discounts.
                                f.optSeparateDiscount.Checked = True
                                f.cmbInventoryItem1.Text = "Pen"
                                f.cmdAddInventoryItem.PerformClick()
                                ' The multi-discount handler is queued before the double-click
                                ' that opens its screen.
                                p.InDialog(Of frmMultiDiscount)(Sub(d)
                                                                    d.txtDiscount1.Text = "10"
                                                                    d.txtDiscount2.Text = "10"
                                                                    d.cmdContinue.PerformClick()
                                                                End Sub)
                                ' OnCellDoubleClick is protected on DataGridView, so it is invoked
                                ' through reflection, which raises the grid's double-click event
                                ' for row 0 of the multiDiscount column.
                                GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
                                    f.DataGridView1, {New DataGridViewCellEventArgs(f.DataGridView1.Columns("multiDiscount").Index, 0)})
                            End Sub)
            ' The discounts compound rather than add up to 20%: 100 less 10% is 90, and 90 less
            ' another 10% is 81.
            Assert.Equal("81", CStr(CDbl(row("amount"))))
            Dim line = Program.Table("SELECT discount, qty_type FROM sales WHERE v_id = @p0", row("v_id")).Rows(0)
            ' The line's discount is 100 − 81 = 19, and qty_type records the three discount slots,
            ' with the unused third shown as 0%.
            Assert.Equal({"19", "10%+10%+0%"}, {CStr(CDbl(line("discount"))), line("qty_type")})
        Finally
            ' The setting is restored and saved even when an assertion above fails, so later tests
            ' see it as it was.
            Program.Settings.ItemTable_enableMultiDiscount = multiDiscount
            Program.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub QuickReceiptOnATakenNumberIsSavedWhenTheUserGoesOn()
        p.NewCompany("Quick Receipt Co")
        ' Receipts numbered by hand, the latest with the lower number: the next receipt number, 2, is taken.
        For Each number In {"2", "1"}
            ' Each pass enters a receipt of 10 with its number typed into txtInvoiceNo; the lines
            ' handler replaces the amount argument.
            enter(Sub(m) m.createReceiptFromCustomer(Nothing, Nothing), "Cash", "Customer A", Nothing, Sub(f)
                                                                                                       f.txtAmount.Text = "10"
                                                                                                       f.txtInvoiceNo.Text = number
                                                                                                   End Sub)
        Next
        itemAndTax()
        ' KeptSettings returns putBack, which the Finally calls so quick receipts are switched off
        ' again even if the run fails.
        Dim putBack = Program.KeptSettings()
        Program.Settings.TransactionSettings_enableQuickReceipt = True
        Try
            ' The invoice is saved with its receipt: 100 in cash, going on past the taken number.
            p.InDialog(Of frmCreateVoucher)(Sub(f)
                                                f.cmbSearchByDebit1.Text = "Customer A"
                                                f.cmbSearchToCredit1.Text = "Sales"
                                                f.optCommonDiscount.Checked = True
                                                f.cmbInventoryItem1.Text = "Pen"
                                                f.cmdAddInventoryItem.PerformClick()
                                                ' The quick receipt handler is queued before
                                                ' cmdSaveAndReceipt opens it, and its Yes answer is
                                                ' queued before the receipt's own save asks about
                                                ' the taken number.
                                                p.InDialog(Of frmQuickReceipt)(Sub(r)
                                                                                   r.cmbBankCashAccount1.Text = "Cash"
                                                                                   r.txtAmt1.Text = "100"
                                                                                   p.Answer("Yes")
                                                                                   r.cmdSaveCreateVoucher.PerformClick()
                                                                               End Sub)
                                                f.cmdSaveAndReceipt.PerformClick()
                                            End Sub)
            p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
            p.WaitForDialogs()
        Finally
            putBack()
        End Try
        p.NoFailures()
        ' Three receipts are expected: the two numbered by hand plus the quick one. They are
        ' ordered newest first by v_id.
        Dim receipt = Program.Table("SELECT vch_no, debit, credit, amount FROM vouchers WHERE v_type = 'Receipt' ORDER BY v_id DESC").Rows
        Assert.Equal(3, receipt.Count)
        ' The newest receipt keeps the taken number 2 after the Yes, and records 100 in cash
        ' credited to Customer A.
        Assert.Equal({"2", "Cash", "Customer A", "100"}, {receipt(0)("vch_no"), receipt(0)("debit"), receipt(0)("credit"), CStr(CDbl(receipt(0)("amount")))})
    End Sub

    <Fact>
    Public Sub PurchaseWithItem()
        p.NewCompany("Purchase Co")
        itemAndTax()
        Dim row = enterPen(Sub(m) m.recordPurchaseOfGoods_purchase(Nothing, Nothing), "Purchase", "Supplier A", False)
        Assert.Equal({"Purchase", "Supplier A", "60"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        Dim line = Program.Table("SELECT item, cost_per_unit, units FROM purchases WHERE v_id = @p0", row("v_id")).Rows(0)
        Assert.Equal({"Pen", "60", "1"}, {line("item"), CStr(CDbl(line("cost_per_unit"))), CStr(CDbl(line("units")))})
    End Sub

    <Fact>
    Public Sub SalesReturnWithItem()
        p.NewCompany("Return Co")
        itemAndTax()
        ' The return is opened from the main menu, with the Pen at its sale price of 100, and
        ' v_type shows which kind of voucher was saved.
        Dim row = enterPen(Sub(m) Program.Forms.frmNewMainMenu.SalesReturnToolStripMenuItem.PerformClick(), "Sales Return", "Customer A", False)
        Assert.Equal({"Sales Return", "Customer A", "100", "Sales Return"}, {row("debit"), row("credit"), CStr(CDbl(row("amount"))), row("v_type")})
        ' The returned item is back in stock.
        Assert.Equal(1.0, CDbl(Program.Query("SELECT units FROM purchases WHERE v_id = @p0 AND item = 'Pen'", row("v_id"))))
    End Sub

    <Fact>
    Public Sub JournalAndContra()
        p.NewCompany("Journal Co")
        Dim main = Program.Forms.frmNewMainMenu
        ' Both forms open from the main menu and ignore the transaction menu argument, so v_type
        ' is checked to show which kind each one saved.
        Dim row = enter(Sub(m) main.JournalToolStripMenuItem.PerformClick(), "Rent paid", "Capital", "500")
        Assert.Equal({"Rent paid", "Capital", "500", "Journal"}, {row("debit"), row("credit"), CStr(CDbl(row("amount"))), row("v_type")})
        row = enter(Sub(m) main.ContraToolStripMenuItem.PerformClick(), "Bank", "Cash", "250")
        Assert.Equal({"Bank", "Cash", "250", "Contra"}, {row("debit"), row("credit"), CStr(CDbl(row("amount"))), row("v_type")})
    End Sub

    <Fact>
    Public Sub BankReconciliationMarksTheClearedVouchers()
        p.NewCompany("Bank Co")
        ' This deposits 500 into Bank through an income voucher; the payment below takes 200 out
        ' of Bank, so the reconciliation sees one deposit and one payment.
        Dim deposit = enter(Sub(m) m.createIncome(Nothing, Nothing), "Bank", "Interest received", "500")
        enter(Sub(m) m.createPaymentToSupplier(Nothing, Nothing), "Supplier A", "Bank", "200")
        ' The first screen picks Bank with an opening balance of 0 and an ending balance of 500,
        ' and Continue opens the reconciliation screen handled next.
        p.InDialog(Of frmReconcile)(Sub(f)
                                        f.cmbAccountName1.Text = "Bank"
                                        f.txtBeginningBalance.Text = "0"
                                        f.txtEndingBalance.Text = "500"
                                        f.cmdContinue.PerformClick()
                                    End Sub)
        ' Only the deposit is on the statement: ticking it leaves no difference.
        p.InDialog(Of frmBankReconciliation)(Sub(f)
                                                 ' The single payment row is the 200 payment, and it
                                                 ' is left unticked.
                                                 Assert.Equal(1, f.dgPayments.Rows.Count)
                                                 f.dgDeposits.Rows(0).Cells(0).Value = True
                                                 ' The opening 0 plus the ticked 500 deposit matches
                                                 ' the 500 ending balance, so the difference is 0.
                                                 Assert.Equal(0D, CDec(f.txtDifference.Text))
                                                 ' The finish button is found by its name, searching
                                                 ' nested controls as well.
                                                 f.Controls.Find("cmdFinishReconcilation", True).OfType(Of Button).Single().PerformClick()
                                             End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.BankReconcilationToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        Assert.Contains(p.TakeMessages(), Function(m) m.StartsWith("operation success: 1323"))
        Dim recon = Program.Table("SELECT v_id, aname, ending_balance FROM bank_reconcile").Rows
        Assert.Equal(1, recon.Count)
        ' Only the ticked deposit is recorded, with its v_id, the Bank account and the ending
        ' balance of 500.
        Assert.Equal({CLng(deposit("v_id")), "Bank", 500L}, {CLng(recon(0)("v_id")), recon(0)("aname"), CLng(recon(0)("ending_balance"))})
    End Sub
End Class
