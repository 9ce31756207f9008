Imports System.Reflection

''' <summary>
''' The smaller screens of the main window (categories, tax groups, closing stock, stock enquiry, search, the Today
''' panel) and what the voucher form asks for while it saves (cash tender, cheque details, the invoice).
''' </summary>
<Collection("Program")>
Public Class EntryJobTests
    Private ReadOnly p As Program
    ''' <summary>
    ''' The voucher helpers of VoucherJobTests are reused over the same Program, so items, taxes and
    ''' vouchers are entered the same way in both classes.
    ''' </summary>
    Private ReadOnly vouchers As VoucherJobTests
    ''' <summary>
    ''' A function rather than a stored form, so each call looks up the main window as it is at that
    ''' moment.
    ''' </summary>
    Private ReadOnly main As Func(Of frmNewMainMenu) = Function() Program.Forms.frmNewMainMenu ' read on the program's thread

    Public Sub New(program As Program)
        p = program
        vouchers = New VoucherJobTests(program)
    End Sub

    ''' <summary>A grid row double-clicked as the user would.</summary>
    Private Shared Sub doubleClick(grid As DataGridView, row As Integer)
        ' OnCellDoubleClick is protected, so reflection raises it for column 0 of the row, firing
        ' CellDoubleClick as a real double-click would. Callers run this on the program's thread.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
    End Sub

    <Fact>
    Public Sub CategoriesAndSubcategoriesFromTheQuickMenu()
        p.NewCompany("Category Co")
        ' Inside one dialog the steps run in this order: create Food, add Fruit under it, rename
        ' Fruit, then create Misc and delete it again before cancelling.
        p.InDialog(Of frmItemCategorySubcategory)(Sub(f)
                                                      f.cmbItemCategory.Text = "Food"
                                                      f.cmdSaveCategory.PerformClick()
                                                      f.cmbItemSubcategory.Text = "Fruit"
                                                      f.cmdSaveSubcategory.PerformClick()
                                                      ' An existing one is renamed to the text below it.
                                                      f.cmbItemSubcategory.Text = "Fruit"
                                                      f.txtSubcategoryName.Text = "Fresh fruit"
                                                      f.cmdSaveSubcategory.PerformClick()
                                                      f.cmbItemCategory.Text = "Misc"
                                                      f.cmdSaveCategory.PerformClick()
                                                      ' Yes is set up before the delete click asks for
                                                      ' confirmation.
                                                      p.Answer("Yes")
                                                      f.cmdDeleteCategory.PerformClick()
                                                      f.cmdCancel.PerformClick()
                                                  End Sub)
        p.Run(Sub() main().ManageCategorySubcategoryToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Only Food remains, which shows that Misc was deleted and not just cleared from the box.
        Assert.Equal({"Food"}, Program.Table("SELECT category_name FROM item_category").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The join checks that the renamed subcategory still belongs to Food.
        Assert.Equal("Fresh fruit", Program.Query("SELECT s.subcategory_name FROM item_subcategory s JOIN item_category c ON c.category_id = s.category_id WHERE c.category_name = 'Food'"))
    End Sub

    ''' <summary>
    ''' A new company with the tax accounts CGST and SGST at 6%, and the tax group window opened from the accounts list
    ''' with "GST 12" named and both accounts picked; inGroupWindow goes on there before the window is quit.
    ''' </summary>
    Private Sub taxGroupOfCgstAndSgst(company As String, inGroupWindow As Action(Of frmTaxGroup))
        p.NewCompany(company)
        ' Each tax account's handler is queued first, then the accounts list's menu item opens the
        ' form that saves it.
        For Each tax In {"CGST", "SGST"}
            p.InDialog(Of frmCreateTaxAccount)(Sub(f)
                                                   f.txtSchemeName.Text = tax
                                                   f.txtPercentage.Text = "6"
                                                   f.cmdSaveTaxAccount.PerformClick()
                                               End Sub)
            p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateNewTaxAccountToolStripMenuItem.PerformClick())
        Next
        ' Both handlers are queued before the View All Accounts click below. The accounts list's
        ' handler opens the tax group window through its toolbar, and the frmTaxGroup handler then
        ' works in that window before the list is quit.
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               f.toolbarTaxGroup.PerformClick()
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
        p.InDialog(Of frmTaxGroup)(Sub(f)
                                       f.txtGroupName.Text = "GST 12"
                                       For Each tax In {"CGST", "SGST"}
                                           ' Each item is found by the account name followed by a
                                           ' space, because the combo items carry more text after
                                           ' the name. Pressing Enter adds the picked account to
                                           ' the group.
                                           f.cmbSelectTaxAccount.Text = f.cmbSelectTaxAccount.Items.Cast(Of Object).Select(Function(i) CStr(i)).First(Function(i) i.StartsWith(tax & " "))
                                           Program.Press(f.cmbSelectTaxAccount, Keys.Enter)
                                       Next
                                       inGroupWindow(f)
                                       f.quitToolbarButton.PerformClick()
                                   End Sub)
        p.Run(Sub() main().ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
    End Sub

    <Fact>
    Public Sub TaxGroupFromTheAccountsList()
        taxGroupOfCgstAndSgst("Tax Group List Co", Sub(f)
                                                       ' Two accounts at 6% each make 12. The percent sign
                                                       ' is trimmed before the total is parsed.
                                                       Assert.Equal(12D, CDec(f.txtTotalAmount.Text.TrimEnd("%"c)))
                                                       f.cmdAddTaxGroup.PerformClick()
                                                   End Sub)
        p.NoFailures()
        ' The group is kept as one tax_group row per member account.
        Assert.Equal({"CGST", "SGST"}, Program.Table("SELECT scheme_name FROM tax_group WHERE group_name = 'GST 12' ORDER BY scheme_name").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The group is also saved as a tax scheme of its own, carrying the summed percentage.
        Assert.Equal(12.0, CDbl(Program.Query("SELECT percentage FROM tax WHERE scheme_name = 'GST 12'")))
    End Sub

    <Fact>
    Public Sub TaxGroupIsNotRenamedToATaxAccount()
        taxGroupOfCgstAndSgst("Tax Group Rename Co", Sub(f)
                                                         f.cmdAddTaxGroup.PerformClick()
                                                         ' The group's name is edited in the list to the name of the tax account.
                                                         f.dgTaxGroups.CurrentCell = f.dgTaxGroups.Rows(0).Cells(0)
                                                         f.dgTaxGroups.Rows(0).Cells(0).Value = "CGST"
                                                         GetType(DataGridView).GetMethod("OnCellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.dgTaxGroups, {New DataGridViewCellEventArgs(0, 0)})
                                                     End Sub)
        ' The rename is refused with message 1383. CGST stays a single tax, and the group still
        ' has both members.
        Assert.Contains(p.TakeMessages(), Function(m) m.Contains("1383"))
        Assert.Equal(1L, CLng(Program.Query("SELECT COUNT(*) FROM tax WHERE scheme_name = 'CGST'")))
        Assert.Equal(2L, CLng(Program.Query("SELECT COUNT(*) FROM tax_group WHERE group_name = 'GST 12'")))
    End Sub

    <Fact>
    Public Sub ClosingStockEnteredAndAlteredFromTheStockPanel()
        p.NewCompany("Stock Value Co")
        p.InDialog(Of frmStockAccount)(Sub(f)
                                           f.cmbStockName.Text = "Closing Stock"
                                           f.txtStockAmount.Text = "5000"
                                           f.cmdSaveService.PerformClick()
                                       End Sub)
        ' The stock panel's add button on the main window opens the stock account form that the
        ' queued handler fills.
        p.Run(Sub() main().cmdAddStock.PerformClick())
        p.WaitForDialogs()
        Assert.Equal(5000.0, CDbl(Program.Query("SELECT cl_bal FROM stock WHERE stock_name = 'Closing Stock'")))
        ' The entry listed in the stock panel opens again for a new value, which takes its place.
        p.InDialog(Of frmStockAccount)(Sub(f)
                                           ' The shown amount goes through CDbl and then CStr, so
                                           ' a form value such as "5000.00" still compares equal
                                           ' to "5000".
                                           Assert.Equal("5000", CStr(CDbl(f.txtStockAmount.Text)))
                                           f.txtStockAmount.Text = "5500"
                                           f.cmdSaveService.PerformClick()
                                       End Sub)
        p.Run(Sub()
                  Dim grid = main().dgStock
                  grid.CurrentCell = grid.Rows(0).Cells(0)
                  ' A content click on the first row of the stock panel, raised through
                  ' reflection, opens the saved entry again in the stock form.
                  GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, 0)})
              End Sub)
        p.WaitForDialogs()
        p.NoFailures()
        Dim rows = Program.Table("SELECT cl_bal FROM stock").Rows
        ' A single row holding 5500 shows the new value replaced the old one instead of adding a
        ' second entry.
        Assert.Equal(1, rows.Count)
        Assert.Equal(5500.0, CDbl(rows(0)(0)))
    End Sub

    <Fact>
    Public Sub StockLevelEnquiryAndItemHistoryOfAnItem()
        p.NewCompany("Stock Level Co")
        ' Sets up the item and tax, then records a sale of Pen to Customer A through the voucher
        ' form.
        vouchers.itemAndTax()
        Dim sale = vouchers.enterPen(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", False)
        ' Stock left is worked out from the 10 units the count starts from, minus the units sold.
        ' The assertion at the end pins it at 9, which means one unit was sold.
        Dim left = 10 - CDbl(Program.Query("SELECT SUM(units) FROM sales WHERE item = 'Pen'"))
        p.InDialog(Of frmItemStockLevel)(Sub(f)
                                             f.cmbInventoryItem1.Text = "Pen"
                                             f.cmdSearchInItems.PerformClick()
                                             Dim row = f.DataGridView1.Rows(0)
                                             ' The quantity cell is read through Val, so a value
                                             ' shown as text still compares as a number.
                                             Assert.Equal({"Pen", left}, {row.Cells("item").Value, CDbl(Val(CStr(row.Cells("qty").Value)))})
                                             ' The item history handler is queued inside the stock
                                             ' level dialog, before the menu click that opens it.
                                             ' Only the one sale should be listed, with the grid's
                                             ' blank new row left out of the count.
                                             p.InDialog(Of frmItemHistory)(Sub(h)
                                                                               Assert.Equal(1, h.dgLast5Sales.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                                                                               h.cmdCancel.PerformClick()
                                                                           End Sub)
                                             f.ItemHistoryToolStripMenuItem.PerformClick()
                                             f.cmdCancel.PerformClick()
                                         End Sub)
        p.Run(Sub() main().ItemStockLevelEnquiryToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal(9.0, left)
        Assert.Equal("Pen", Program.Query("SELECT item FROM sales WHERE v_id = @p0", sale("v_id")))
    End Sub

    <Fact>
    Public Sub UniversalSearchFindsAVoucherAndAnAccount()
        p.NewCompany("Search Co")
        ' Records a Rent paid expense of 1000 against Cash. The result holds the voucher's v_id.
        Dim rent = vouchers.enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1000")
        Dim found As String() = Nothing
        p.InDialog(Of frmSearch)(Sub(f)
                                     f.txtSearch.Text = "Rent"
                                     ' The results are read right after the text is set, without
                                     ' clicking a search button. Each result is identified by the
                                     ' string in its link cell.
                                     found = f.dgSearchResult.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("link").Value)).ToArray()
                                     ' The voucher found opens in the transactions list.
                                     p.InDialog(Of frmDGAllAccountsNew)(Sub(t)
                                                                            ' Column 5 of the transactions grid holds the v_id,
                                                                            ' so the row of the voucher that was found must be
                                                                            ' listed there.
                                                                            Assert.Contains(t.dgTransactions.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(5).Value) = CStr(rent("v_id")))
                                                                            t.quitToolbarButton.PerformClick()
                                                                        End Sub)
                                     ' The first result whose link is a voucher link is made
                                     ' current on cell 1 before Open is clicked.
                                     f.dgSearchResult.CurrentCell = f.dgSearchResult.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("link").Value).StartsWith("bk://v_id?")).Cells(1)
                                     f.cmdOpen.PerformClick()
                                     f.cmdCancel.PerformClick()
                                 End Sub)
        p.Run(Sub() main().SearchToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' Back in the main window the user opens the list from there, which owns it again (the search window is gone).
        p.InDialog(Of frmDGAllAccountsNew)(Sub(t) t.quitToolbarButton.PerformClick())
        p.Run(Sub() main().ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Contains("bk://ledger?Rent paid", found)
        Assert.Contains("bk://v_id?" & CStr(rent("v_id")), found)
    End Sub

    <Fact>
    Public Sub TodayPanelShowsTodaysCashUnpaidInvoicesAndBestSellers()
        p.NewCompany("Today Co")
        vouchers.itemAndTax()
        Dim sale = vouchers.enterPen(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", True)
        ' Interest of 75 goes into Cash and 40 into Bank, so today's collection totals for Cash
        ' and Bank are 75 and 40.
        vouchers.enter(Sub(m) m.createIncome(Nothing, Nothing), "Cash", "Interest received", "75")
        vouchers.enter(Sub(m) m.createIncome(Nothing, Nothing), "Bank", "Interest received", "40")
        Dim shown = p.Run(Function()
                              Dim m = main()
                              ' The Today entry is found by the text in column 2 of the menu grid,
                              ' and double-clicking it fills the Today panel.
                              doubleClick(m.dgMenu, m.dgMenu.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = "Today").Index)
                              ' All the panel's values are read in one p.Run. Whether any best
                              ' seller is listed is turned into 1 or 0, so every value fits in one
                              ' Decimal array.
                              Return {CDec(m.cmdTodaysCashCollection.Text), CDec(m.cmdTodayBankCollection.Text), CDec(m.cmdUnpaidInvoiceCount.Text), CDec(m.cmdUnpaidInvoiceBal.Text),
                                      If(m.dgBestSellingItems.Rows.Count > 0, 1D, 0D)}
                          End Function)
        p.NoFailures()
        Dim best = p.Run(Function() CStr(main().dgBestSellingItems.Rows(0).Cells(0).Value))
        ' The expected totals are worked out from the vouchers table: today's date in yyyy-MM-dd
        ' form, summed per debit account, kept only for Cash and Bank.
        Dim today = Program.Table("SELECT v.debit, SUM(v.amount) FROM vouchers v WHERE v.date = @p0 AND v.debit IN ('Cash', 'Bank') GROUP BY v.debit", Date.Today.ToString("yyyy-MM-dd")).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r(0)), Function(r) CDec(r(1)))
        ' One unpaid invoice is expected, and its balance must equal the amount on the sale's
        ' bill.
        Assert.Equal({today("Cash"), today("Bank"), 1D, CDec(Program.Query("SELECT amount FROM bill WHERE v_id = @p0", sale("v_id"))), 1D}, shown)
        Assert.Equal({75D, 40D}, {today("Cash"), today("Bank")})
        Assert.Equal("Pen", best)
    End Sub

    ''' <summary>Turns the voucher options of the transaction settings on or off as the user does, and back.</summary>
    Private Function withSettings(change As Action(Of frmTransactionSettings)) As Action
        ' The settings are captured before they change. The returned action puts them back, and
        ' callers run it in a Finally.
        Dim putBack = Program.KeptSettings()
        p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                  change(f)
                                                  f.cmdSaveCreateVoucher.PerformClick()
                                              End Sub)
        p.Run(Sub() main().TransactionsSettingsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        Return putBack
    End Function

    <Fact>
    Public Sub PosCashTenderAndChequeDetailsOnDirectSales()
        p.NewCompany("Counter Co")
        ' Turns on the POS cash tender prompt just for this test. "before" restores the earlier
        ' settings.
        Dim before = withSettings(Sub(f) f.chkDisplayPOSCashTender.Checked = True)
        Try
            ' A sale for cash asks what the buyer tendered and keeps the change.
            Dim cash = vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Cash", "Sales", "250",
                                      Sub(f)
                                          ' 300 is tendered on a sale of 250, so the voucher keeps
                                          ' paid_amount 300 and return_amount 50.
                                          f.txtAmount.Text = "250"
                                          p.InDialog(Of frmPOSCashTender)(Sub(t)
                                                                              t.txtCashTendered.Text = "300"
                                                                              t.cmdSaveService.PerformClick()
                                                                          End Sub)
                                          ' The buyer details window follows the tender, and
                                          ' Continue goes past it so the save can finish.
                                          p.InDialog(Of frmBuyerDetails)(Sub(b) b.cmdContinue.PerformClick())
                                      End Sub)
            Dim tender = Program.Table("SELECT paid_amount, return_amount FROM vouchers WHERE v_id = @p0", cash("v_id")).Rows(0)
            Assert.Equal({300.0, 50.0}, {CDbl(tender(0)), CDbl(tender(1))})
            ' A sale into the bank asks for the cheque.
            Dim bank = vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Bank", "Sales", "400",
                                      Sub(f)
                                          f.txtAmount.Text = "400"
                                          ' A sale into Bank asks for the payment details instead
                                          ' of a tender.
                                          p.InDialog(Of frmChequeDetails)(Sub(c)
                                                                              c.cmbPaymentMode.Text = "Cheque"
                                                                              c.txtBankName.Text = "City Bank"
                                                                              c.txtChequeNo.Text = "000777"
                                                                              c.txtRemarks.Text = "post-dated"
                                                                              c.cmdOK.PerformClick()
                                                                          End Sub)
                                          p.InDialog(Of frmBuyerDetails)(Sub(b) b.cmdContinue.PerformClick())
                                      End Sub)
            ' The cheque number is stored in the card_number column.
            Dim cheque = Program.Table("SELECT payment_mode, bank_name, card_number, transaction_remarks FROM vouchers WHERE v_id = @p0", bank("v_id")).Rows(0)
            Assert.Equal({"Cheque", "City Bank", "000777", "post-dated"}, cheque.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Finally
            ' Restores the transaction settings even when an assertion above fails.
            before()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceViewedAfterSaveIsWrittenAsHtml()
        p.NewCompany("Invoice View Co")
        vouchers.itemAndTax()
        ' The menu item switches on viewing the invoice after a voucher is entered. The same click
        ' in Finally switches it off again.
        p.Run(Sub() main().ViewInvoiceAfterVoucherEntryToolStripMenuItem.PerformClick())
        Dim html As String = Nothing
        Try
            Dim sale = vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", Nothing,
                                      Sub(f)
                                          ' Common discount is chosen and Pen is added as a line,
                                          ' so the invoice has an item to print.
                                          f.optCommonDiscount.Checked = True
                                          f.cmbInventoryItem1.Text = "Pen"
                                          f.cmdAddInventoryItem.PerformClick()
                                          p.InDialog(Of frmSalesInvoice)(Sub(s)
                                                                             ' The invoice is read from the temp folder, in the
                                                                             ' file named after the web control's Name with
                                                                             ' ".html" added. The window is then closed so the
                                                                             ' voucher entry can return.
                                                                             html = File.ReadAllText(Path.Combine(Path.GetTempPath(), s.webSalesInvoice.Name & ".html"))
                                                                             s.Close()
                                                                         End Sub)
                                      End Sub)
            Dim vchNo = CStr(Program.Query("SELECT vch_no FROM vouchers WHERE v_id = @p0", sale("v_id")))
            ' The written invoice must carry the saved voucher number, the customer and the item.
            Assert.Contains(vchNo, html)
            Assert.Contains("Customer A", html)
            Assert.Contains("Pen", html)
        Finally
            p.Run(Sub() main().ViewInvoiceAfterVoucherEntryToolStripMenuItem.PerformClick())
        End Try
    End Sub
End Class
