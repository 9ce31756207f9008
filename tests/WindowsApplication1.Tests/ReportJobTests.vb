''' <summary>Reports chosen in the main window's reports panel; each report form writes the HTML it shows.</summary>
<Collection("Program")>
Public Class ReportJobTests
    ''' <summary>
    ''' The shared program that xUnit hands to every test class of the "Program" collection, so
    ''' these tests run one after another against the same forms thread.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>Runs the report of that menu item and returns the HTML its form shows.</summary>
    Friend Function report(Of T As Form)(item As Func(Of frmNewMainMenu, ToolStripMenuItem), browser As String, Optional display As Action(Of T) = Nothing) As String
        ' The report form writes the HTML it shows to the temp folder under the browser's name.
        ' Deleting it first means a file left by an earlier run can't pass for this one, and the
        ' final read throws if the form never writes it.
        Dim file = Path.Combine(Path.GetTempPath(), browser & ".html")
        IO.File.Delete(file)
        ' Queued before the click because the report form is modal: Run waits for the click to
        ' return, and that happens only after this action closes the form.
        p.InDialog(Of T)(Sub(f)
                             If display IsNot Nothing Then display(f)
                             f.Close()
                         End Sub)
        p.Run(Sub()
                  Dim main = Program.Forms.frmNewMainMenu
                  ' The menu item only picks the report in the main window's panel; Display Report
                  ' is what opens the form.
                  item(main).PerformClick()
                  main.cmdDisplayReport.PerformClick()
              End Sub)
        p.WaitForDialogs()
        p.NoFailures()
        ' Read only after WaitForDialogs, so the form has been shown, filled and closed.
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub BalanceSheetProfitAndLossAndCustomerList()
        p.NewCompany("Reports Co")
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            f.txtOpeningBalance.Text = "4321"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        ' Drops the messages from making the customer, so the report's NoFailures judges only what
        ' the report showed.
        p.TakeMessages()
        ' The opening balance 4321 is expected with a thousands separator.
        Assert.Contains("4,321", report(Of frmBalanceSheet)(Function(m) m.BalanceSheetToolStripMenuItem, "webBalanceSheet"))
        Assert.Contains("Net Profit/Loss", report(Of frmTradingPL)(Function(m) m.TradingPLToolStripMenuItem, "webTradingPL"))
        Dim list = report(Of frmCustomerSupplierList)(Function(m) m.CustomersSuppliersListToolStripMenuItem, "webCustomerSupplierList",
                                                      Sub(f) f.cmdDisplay.PerformClick())
        Assert.Contains("Ravi Stores", list)
    End Sub

    <Fact>
    Public Sub TrialBalanceLedgerAndDayBookShowTheVouchers()
        p.NewCompany("Books Co")
        Dim vouchers As New VoucherJobTests(p)
        ' Arguments are debit, credit and amount: 1234 paid out of Cash, then 56 received into it.
        vouchers.enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1234")
        vouchers.enter(Sub(m) m.createIncome(Nothing, Nothing), "Cash", "Interest received", "56")
        Dim trial = report(Of frmTrialBalance)(Function(m) m.TrialBalanceToolStripMenuItem, "webTrialBalance", Sub(f) f.cmdDisplay.PerformClick())
        Assert.Matches("Rent paid</a>.*>1234\.00<", trial)
        ' Cash stands at 56 in and 1234 out, so 1234 - 56 = 1178 on the credit side.
        Assert.Matches("Cash</a>.*<td [^>]*>1178\.00</tr>", trial) ' paid out less what came in: a credit
        Dim ledger = report(Of frmLedgerReport)(Function(m) m.LedgerToolStripMenuItem, "webLedgerReport", Sub(f)
                                                                                                            f.cmbAccountName.Text = "Cash"
                                                                                                            f.cmdDisplay.PerformClick()
                                                                                                        End Sub)
        Assert.Matches("Rent paid<.*>1234\.00<td [^>]*>1234\.00 Cr<", ledger)
        Assert.Matches("closing balance<.*>1178\.00 Cr<", ledger)
        Dim day = report(Of frmDayBook)(Function(m) m.DayBookToolStripMenuItem, "webDayBook")
        Assert.Contains("<td>Payment</td><td>Rent paid</td><td>Cash</td><td align=right>1,234.00</td>", day)
        ' The day book total adds both vouchers: 1234 + 56 = 1290.
        Assert.Contains("<b>1,290.00</b>", day)
    End Sub

    <Fact>
    Public Sub AuditTrailIsOfferedWhileTheCompanyKeepsOne()
        ' A snapshot of every setting, put back in Finally even when an assertion fails, so the
        ' tests that follow start from the same settings.
        Dim putBack = Program.KeptSettings()
        Try
            p.NewCompany("Audit Co", Sub(f) f.chkEnableAuditTrail.Checked = True)
            Dim vouchers As New VoucherJobTests(p)
            vouchers.enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1000")
            ' The reports panel, opened from a report's menu item, offers the audit trail in its list; its Exit closes it.
            Dim file = Path.Combine(Path.GetTempPath(), "webTaxReport.html")
            IO.File.Delete(file)
            ' The audit trail is shown by the tax report form, which writes webTaxReport.html once
            ' Fetch Details runs.
            p.InDialog(Of frmTaxReport)(Sub(f)
                                            f.cmdFetchDetails.PerformClick()
                                            f.ExitToolStripMenuItem.PerformClick()
                                        End Sub)
            p.Run(Sub()
                      Dim main = Program.Forms.frmNewMainMenu
                      main.DayBookToolStripMenuItem.PerformClick()
                      ' Choosing the audit trail entry in the panel's list before Display Report
                      ' opens that form instead of the day book.
                      main.cmbReports.SelectedItem = auditTrailReport
                      main.cmdDisplayReport.PerformClick()
                  End Sub)
            p.WaitForDialogs()
            p.NoFailures()
            ' Expects the single payment, numbered PAY1, to appear in the trail as created.
            Assert.Matches("PAY1</a></td><td>Payment</td><td>[^<]*</td><td>created</td>", IO.File.ReadAllText(file))
        Finally
            putBack()
        End Try
    End Sub
End Class
