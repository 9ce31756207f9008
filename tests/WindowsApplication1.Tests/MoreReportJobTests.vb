Imports System.Text.RegularExpressions

''' <summary>The other reports of the main window's reports panel, each checked for the figures of the vouchers entered.</summary>
<Collection("Program")>
Public Class MoreReportJobTests
    ''' <summary>
    ''' Shared Program given by xUnit to every test of the "Program" collection.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>Runs the report of that menu item and returns the text of the HTML its form shows, one space between cells.</summary>
    Private Function report(Of T As Form)(item As Func(Of frmNewMainMenu, ToolStripMenuItem), browser As String, Optional display As Action(Of T) = Nothing) As String
        ' Each tag becomes a space, then every run of whitespace becomes one space:
        ' "<td>INV1</td><td>Customer A</td>" gives " INV1 Customer A ", which is why the expected
        ' strings below have single spaces and sometimes a trailing one.
        Return Regex.Replace(Regex.Replace(New ReportJobTests(p).report(item, browser, display), "<[^>]*>", " "), "\s+", " ")
    End Function

    ''' <summary>A company with the Pen (10 in stock at 60) and its 10% tax, a taxed sale of a Pen to Customer A (100 + 10) and a purchase of a Pen from Supplier A (60).</summary>
    Private Sub saleAndPurchase(company As String)
        p.NewCompany(company)
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        ' The debit account comes before the credit account; True makes the sale taxed, so it
        ' comes to 100 + 10.
        vouchers.enterPen(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", True)
        ' The purchase is untaxed, so only the sale adds to the tax reports.
        vouchers.enterPen(Sub(m) m.recordPurchaseOfGoods_purchase(Nothing, Nothing), "Purchase", "Supplier A", False)
    End Sub

    ''' <summary>Sets the date the report is made on, and the interest rate where the report asks for one, then displays it.</summary>
    Private Function asOn(days As Integer) As Action(Of Form)
        Return Sub(f)
                   ' Find searches nested controls too; the rate is set only on reports that have
                   ' that box.
                   Dim rate = f.Controls.Find("txtInterestRate", True)
                   If rate.Length > 0 Then rate(0).Text = "18"
                   ' Making the report on a later date is what ages the bills; with 0 the sale and
                   ' purchase are both dated today.
                   CType(f.Controls.Find("calToDate", True)(0), DateTimePicker).Value = Today.AddDays(days)
                   ' Every report given this action must have a Display button, or the index
                   ' throws.
                   CType(f.Controls.Find("cmdDisplay", True)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Shows the details of one item or service.</summary>
    Private Function one(name As String) As Action(Of frmInventoryDetails)
        Return Sub(f)
                   f.cmbInventoryItemsNew.Text = name
                   ' The item named in the combo box is fetched before the report is read.
                   f.cmdFetchInventoryItem.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub RegistersOutstandingBillsInterestAndBestParties()
        saleAndPurchase("Parties Co")
        ' The register total is the 100 of the Pen plus its 10 tax.
        Assert.Contains("INV1 Customer A 110.00 Total 110.00", report(Of frmSalesRegister)(Function(m) m.SalesRegisterToolStripMenuItem, "webSalesRegister"))
        Assert.Contains("PUR1 Supplier A 60.00 Total 60.00", report(Of frmSalesRegister)(Function(m) m.PurchaseRegisterToolStripMenuItem, "webSalesRegister"))
        ' Made 45 days after the sale, the bill falls in the 31-60 days column; the purchase, seen today, in 0-30.
        Assert.Contains("Customer A 0.00 110.00 0.00 0.00 110.00 Total", report(Of frmAgesPayableReceivable)(Function(m) m.AgedReceivableToolStripMenuItem, "webAgesPayableReceivable", asOn(45)))
        ' Without a date set, the supplier's 60 falls in the first, 0-30 days column.
        Assert.Contains("Supplier A 60.00 0.00 0.00 0.00 60.00 Total", report(Of frmAgesPayableReceivable)(Function(m) m.AgedPayableToolStripMenuItem, "webAgesPayableReceivable"))
        ' [^ ]+ matches the bill date, which changes with Today; 45 is the days outstanding.
        Assert.Matches("INV1 Customer A [^ ]+ 45 110.00 Total 110.00", report(Of frmAgesPayableReceivable)(Function(m) m.BillsReceivableToolStripMenuItem, "webAgesPayableReceivable", asOn(45)))
        Assert.Matches("PUR1 Supplier A [^ ]+ 0 60.00 Total 60.00", report(Of frmAgesPayableReceivable)(Function(m) m.BillsPayableToolStripMenuItem, "webAgesPayableReceivable"))
        ' 110 due for 73 days at 18% a year: 110 x 18 x 73 / 36500 = 3.96.
        Assert.Contains("Customer A 110.00 3.96 Total 110.00 3.96", report(Of frmInterestCalculationReport)(Function(m) m.InterestCalculationReportToolStripMenuItem,
                                  "webInterestCalculationReport", asOn(73)))
        Assert.Matches("INV1 Customer A [^ ]+ 73 110.00 3.96 Total 110.00 3.96", report(Of frmInterestCalculationReport)(Function(m) m.InterestCalculationTransactionWiseReportToolStripMenuItem,
                                  "webInterestCalculationReport", asOn(73)))
        ' The best customers report lists Customer A with 1 and the 110 of the sale, without the
        ' two decimals the registers show.
        Assert.Contains("Customer A 1 110 ", report(Of frmRatioAnalysis)(Function(m) m.BestCustomersToolStripMenuItem, "webRatioAnalysis"))
        Assert.Contains("Supplier A 1 60 ", report(Of frmRatioAnalysis)(Function(m) m.TopSuppliersToolStripMenuItem, "webRatioAnalysis"))
        ' Customer B is listed at 0.00 although it has no voucher.
        Assert.Contains("Customer A 110.00 Customer B 0.00 Total 110.00", report(Of frmCustomerSupplierGroupReport)(Function(m) m.AccountGroupBalancesToolStripMenuItem, "webGroupWiseReport",
                                                                                                                    Sub(f) f.cmdAccountDetails.PerformClick()))
    End Sub

    <Fact>
    Public Sub TaxInventoryAndServiceReports()
        saleAndPurchase("Stock Reports Co")
        ' Only the sale is taxed, so its 10 is the whole tax payable.
        Assert.Contains("INV1 Sales Customer A 0.00 10.00 Total 0.00 10.00 Tax Payable 10.00", report(Of frmTaxReport)(Function(m) m.TaxComputationReportToolStripMenuItem, "webTaxReport"))
        Assert.Contains("INV1 Sales Customer A 110.00 10.00 Total 110.00 10.00",
                        report(Of frmTaxComputationDetailed)(Function(m) m.TaxComputationDetailedToolStripMenuItem, "webTaxComputationDetailed", Sub(f) f.cmdFetchDetails.PerformClick()))
        ' The Pen: 10 at the start, one sold at 100, one bought at 60, 10 left worth 10 x 60.
        Dim pen = report(Of frmInventoryDetails)(Function(m) m.InventoryItemDetailsToolStripMenuItem, "webInventoryItemDetails", one("Pen"))
        ' \S+ matches the dates; the stock runs 10 at the start, 9 after selling one at 100, 10
        ' again after buying one at 60.
        Assert.Matches("10.00 \S+ INV1 Sales Customer A 0.00 1.00 100.00 9.00 \S+ PUR1 Purchase Supplier A 1.00 0.00 60.00 10.00 As On", pen)
        ' Closing value 10 x 60 = 600 ends the report text.
        Assert.EndsWith(" 600.00 ", pen)
        Assert.Contains("Pen 10.00 1.00 1.00 10.00 600.00 Total 600.00", report(Of frmInventoryDetails)(Function(m) m.InventoryItemDetailsAllItemsToolStripMenuItem, "webInventoryItemDetails"))
        ' The summary shows the same 10 Pens worth 600 with their unit.
        Assert.Contains("Pen 10.00 Nos 600.00 Total 600.00", report(Of frmInventorySummary)(Function(m) m.InventorySummaryToolStripMenuItem, "webInventorySummary"))

        ' A service sold to Customer B at 250.
        p.InDialog(Of frmCreateService)(Sub(f)
                                            f.txtServiceName.Text = "Repair"
                                            f.cmbUnitsOfMeasure.Text = "Nos"
                                            f.cmdSaveService.PerformClick()
                                        End Sub)
        ' The service form handled above is opened from the main window's toolbar.
        p.Run(Sub() Program.Forms.frmNewMainMenu.ToolStripButton8.PerformClick())
        ' Messages shown while the service is saved are taken here and not checked.
        p.TakeMessages()
        Dim vouchers As New VoucherJobTests(p)
        Dim repair = Sub(f As frmCreateVoucher)
                         f.optCommonDiscount.Checked = True
                         f.cmbServices1.Text = "Repair"
                         f.cmdAddInventoryService.PerformClick()
                         ' The user types the rate in its cell.
                         Dim grid = f.DataGridView1
                         ' The rate is typed through the cell's editing control, as the user
                         ' would, so the grid's own edit handling runs.
                         grid.CurrentCell = grid.Rows(0).Cells("displayRate")
                         grid.BeginEdit(True)
                         grid.EditingControl.Text = "250"
                         grid.EndEdit()
                     End Sub
        ' No amount is given; the invoice amount comes from the Repair line at 250.
        vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer B", "Sales", Nothing, repair)
        Assert.Contains("Repair 1.00 250.00 Total 250.00", report(Of frmInventoryDetails)(Function(m) m.ServiceDetailsAllServicesToolStripMenuItem, "webInventoryItemDetails"))
        ' The service sale is the company's second invoice, INV2.
        Assert.Contains("INV2 Sales Customer B 1.00 250.00 250.00 Total 250.00", report(Of frmInventoryDetails)(Function(m) m.ServiceDetailsToolStripMenuItem,
                                  "webInventoryItemDetails", one("Repair")))
    End Sub

    <Fact>
    Public Sub BalanceSheetAgreesWithTheOpeningStock()
        saleAndPurchase("Balance Co")
        ' Opening stock 600 against VAT 10, Supplier A 60 and profit 40; Customer A 110 and closing stock 600.
        Assert.Matches("Difference In Opening Balance 600.00 .* Total 710.00 .* Total 710.00 $", report(Of frmBalanceSheet)(Function(m) m.BalanceSheetToolStripMenuItem, "webBalanceSheet"))
    End Sub

    <Fact>
    Public Sub TaxRegisterCountsATaxGroupUnderItsAccounts()
        ' The GST company makes the GST@18% group available to the voucher below.
        p.NewCompany("Tax Group Co", Program.GSTIndia)
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        ' One Pen at 100 with GST@18%, the group of CGST@9% and SGST@9%.
        Dim gst = Sub(f As frmCreateVoucher)
                      f.optCommonDiscount.Checked = True
                      f.cmbInventoryItem1.Text = "Pen"
                      f.cmdAddInventoryItem.PerformClick()
                      f.chkTax.Checked = True
                      ' Choosing the group taxes the Pen at 18%, split across its two accounts.
                      f.cmbSelectTaxAccount.Text = "GST@18%"
                  End Sub
        vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", Nothing, gst)
        Dim cgstAndSgst = Sub(f As frmTaxComputationDetailed)
                              For i = 0 To f.lstTaxAccountNames.Items.Count - 1
                                  ' Only the two component accounts stay checked and every other
                                  ' is unchecked; Contains compares each list item with the two
                                  ' names.
                                  f.lstTaxAccountNames.SetItemChecked(i, {"CGST@9%", "SGST@9%"}.Contains(f.lstTaxAccountNames.Items(i)))
                              Next
                              f.cmdFetchDetails.PerformClick()
                          End Sub
        ' 100 + 9 + 9 = 118, with each 9% account in its own column.
        Assert.Contains("INV1 Sales Customer A 118.00 9.00 9.00 Total 118.00 9.00 9.00",
                        report(Of frmTaxComputationDetailed)(Function(m) m.TaxComputationDetailedToolStripMenuItem, "webTaxComputationDetailed", cgstAndSgst))
    End Sub

    <Fact>
    Public Sub MonthlyCashFlowRatioChartAndUserTransactions()
        p.NewCompany("Overview Co")
        Dim vouchers As New VoucherJobTests(p)
        ' The expense debits Rent paid and credits Cash with 1234; the income debits Cash with 56.
        vouchers.enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1234")
        vouchers.enter(Sub(m) m.createIncome(Nothing, Nothing), "Cash", "Interest received", "56")
        ' The monthly reports group by year and month, so today's month heads each row.
        Dim month = Today.ToString("yyyy-MM")
        Assert.Contains(month & " Payment 1 1234 " & month & " Receipt 1 56 ", report(Of frmRatioAnalysis)(Function(m) m.MonthlyBreakdownToolStripMenuItem, "webRatioAnalysis"))
        Assert.Contains(month & " Cash 56 1234 ", report(Of frmRatioAnalysis)(Function(m) m.CashFlowStatementToolStripMenuItem, "webRatioAnalysis"))
        ' Cash-in-hand shows 56 in and 1234 out, each account group its own side.
        Assert.Contains("Cash-in-hand 56 1234 Indirect Expenses 1234 0 Indirect Income 0 56 ", report(Of frmRatioAnalysis)(Function(m) m.RatioAnalysisToolStripMenuItem, "webRatioAnalysis"))
        Dim chart = report(Of frmRatioAnalysis)(Function(m) m.ChartOfAccountsToolStripMenuItem, "webRatioAnalysis")
        ' The chart lists each account under its group with 0 after it.
        Assert.Contains("Indirect Expenses Rent paid 0 ", chart)
        Assert.Contains("Indirect Income Interest received 0 ", chart)
        ' The day book writes thousands separators; 1,234 + 56 = 1,290, and \S+ matches the date
        ' between the two vouchers.
        Assert.Matches("PAY1 Payment Rent paid Cash 1,234.00 \S+ RCV1 Receipt Cash Interest received 56.00 Total 1,290.00",
                        report(Of frmDayBook)(Function(m) m.UserTransactionsListToolStripMenuItem, "webDayBook"))
    End Sub

    <Fact>
    Public Sub PayrollReportShowsTheSalaryCredited()
        p.NewCompany("Payroll Reports Co")
        ' Asha: basic 5000 and HRA at 40% of it, credited from Cash.
        p.InDialog(Of frmCreateEmployee)(Sub(f)
                                             ' New clears the employee form before the fields are
                                             ' filled.
                                             f.NewToolStripMenuItem.PerformClick()
                                             f.txtEmpCode.Text = "E1"
                                             f.txtEmpName.Text = "Asha"
                                             f.txtPhoneNumber.Text = "5550101"
                                             f.cmbDepartment.Text = "Sales"
                                             f.txtBasicSalary.Text = "5000"
                                             f.cmbSalaryHead.Text = "HRA"
                                             f.rdoVariable.Checked = True
                                             ' A variable head at 40% of the basic 5000 comes to
                                             ' 2000.
                                             f.txtPercentage.Text = "40"
                                             f.cmdAddHead.PerformClick()
                                             f.cmdSave.PerformClick()
                                             ' Queued inside the employee form's handler, before
                                             ' the Credit salary click below opens
                                             ' frmCreditSalary.
                                             p.InDialog(Of frmCreditSalary)(Sub(c)
                                                                                c.cmbCashBank.Text = "Cash"
                                                                                c.cmdSaveSalary.PerformClick()
                                                                            End Sub)
                                             ' Credit salary works on the selected employee row.
                                             f.dgEmployee.Rows(0).Selected = True
                                             f.CreditSalaryToolStripMenuItem.PerformClick()
                                             f.Close()
                                         End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.PayrollToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Dim pay = report(Of frmPayrollReport)(Function(m) m.PayrollReportsToolStripMenuItem, "webPayrollReport", Sub(f) f.cmdDisplayPayRollReport.PerformClick())
        ' The alternation accepts the two salary heads in either column order; 5000 + 2000 = 7000.
        Assert.Matches("Name (Basic Salary HRA Total Asha \(E1\) 5,000.00 2,000.00|HRA Basic Salary Total Asha \(E1\) 2,000.00 5,000.00) 7,000.00 Total 7,000.00", pay)
    End Sub
End Class
