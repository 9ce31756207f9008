Imports Newtonsoft.Json.Linq

''' <summary>
''' Messages to customers, sent through the SMS provider set in Settings > Message Settings > Configure, and a sale's
''' e-invoice, registered through the partner API: both against the web services stand-in.
''' </summary>
<Collection("Program")>
Public Class MessageJobTests
    ''' <summary>
    ''' Shared Program given to the constructor; every step below drives the application and reads
    ''' its results through it.
    ''' </summary>
    Private ReadOnly p As Program

    ''' <summary>
    ''' xUnit passes in the fixture of the "Program" collection, so the tests of this class share
    ''' one Program and do not run in parallel with the other tests of that collection.
    ''' </summary>
    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub OutstandingBalanceReminderGoesToTheConfiguredProvider()
        ' Started before the settings are saved, because the provider URL written into them is
        ' built from StandIn.Port.
        StandIn.Start()
        p.NewCompany("Message Co")
        ' Keys are matched against the name in the first column of the settings grid; a row whose
        ' name is not a key keeps its value.
        Dim values As New Dictionary(Of String, String) From {
            {"MessageApiURL", "http://127.0.0.1:" & StandIn.Port & "/api/push.json"}, {"MessageAPIKey", "key-42"}, {"MessageSenderID", "MSGCO"}}
        ' The handler is queued before the Configure click below that opens the settings form, so
        ' it runs when that form appears.
        p.InDialog(Of frmMessageEmailSettings)(Sub(f)
                                                   For Each row As DataGridViewRow In f.dgSettings.Rows
                                                       ' Only rows named by one of the three keys get a new
                                                       ' value in their second cell.
                                                       If values.ContainsKey(CStr(row.Cells(0).Value)) Then row.Cells(1).Value = values(CStr(row.Cells(0).Value))
                                                   Next
                                                   f.cmdSave.PerformClick()
                                               End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.ConfigureToolStripMenuItem.PerformClick())
        p.WaitForDialogs()

        ' All Accounts: a new customer with a phone number, reminded of its balance by SMS.
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               ' Create customer opens frmCreateAccount, which the
                                               ' next handler fills and saves; only after that does
                                               ' the "Ravi Stores" row exist for First, which
                                               ' throws if no row matches.
                                               f.CreateCustomerToolStripMenuItem.PerformClick()
                                               f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Ravi Stores").Cells(0)
                                               ' The reminder goes through frmSendMultipleSMS,
                                               ' handled further down; quitting afterwards lets the
                                               ' All Accounts dialog close so WaitForDialogs can
                                               ' return.
                                               f.SendOutstandingBalanceReminderToolStripMenuItem.PerformClick()
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            ' The opening balance of 250 is what the reminder text
                                            ' shows as "250.00".
                                            f.txtOpeningBalance.Text = "250"
                                            f.txtPhone.Text = "5550111"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.InDialog(Of frmSendMultipleSMS)(Sub(f)
                                              f.cmdSend.PerformClick()
                                              f.quitToolbarButton.PerformClick()
                                          End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()

        ' Assert.Single fails if the reminder reached api/push.json never or more than once; its
        ' body is parsed as JSON.
        Dim sms = JObject.Parse(Assert.Single(StandIn.Sent("api/push.json")))
        Assert.Equal("5550111", sms.Value(Of String)("mobileno"))
        Assert.Equal("key-42", sms.Value(Of String)("apikey"))
        Assert.Equal("MSGCO", sms.Value(Of String)("sender"))
        ' The text joins the account name, the company name from NewCompany and the balance with
        ' two decimals.
        Assert.Equal("Hi Ravi Stores, this is Message Co. Outstanding amount is 250.00", sms.Value(Of String)("text"))
    End Sub
    <Fact>
    Public Sub SettingsWindowLeavesNoWindowBehindOnSaveAndCancel()
        p.NewCompany("Window Settings Co")
        ' Collects each settings form seen, so their handles can be checked after both have
        ' closed.
        Dim closed As New List(Of Form)
        p.InDialog(Of frmMessageEmailSettings)(Sub(f)
                                                   closed.Add(f)
                                                   f.cmdSave.PerformClick()
                                               End Sub)
        ' Configure opens the form that is saved; Email settings below opens the one that is
        ' cancelled.
        p.Run(Sub() Program.Forms.frmNewMainMenu.ConfigureToolStripMenuItem.PerformClick())
        p.InDialog(Of frmMessageEmailSettings)(Sub(f)
                                                   closed.Add(f)
                                                   f.cmdCancel.PerformClick()
                                               End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.EmailSettingsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' Closed, each keeps no window: one made anew while the form loads would stay on screen, answering nothing.
        Assert.Equal({False, False}, p.Run(Function() closed.Select(Function(f) f.IsHandleCreated).ToArray()))
    End Sub
    <Fact>
    Public Sub EInvoiceOfASaleIsStoredOnTheVoucherOnceEInvoicingIsOn()
        StandIn.Start()
        p.NewCompany("EInvoice Co", Program.GSTIndia)
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            f.txtTaxRegn.Text = "29AABCR1234F1Z5"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        ' VoucherJobTests.enter returns the stored voucher row; its v_id picks the sale in All
        ' Accounts, and its 2500 is later checked as the invoice value sent.
        Dim vId = CStr(New VoucherJobTests(p).enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Ravi Stores", "Sales", "2500")("v_id"))
        ' Opens All Accounts, selects the sale's row and runs the given clicks on it; used twice,
        ' with e-invoicing off and then on.
        Dim onSale = Sub(user As Action(Of frmDGAllAccountsNew))
                         p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                                                ' The sixth cell (index 5) of a transaction row
                                                                ' holds the voucher id, compared as text.
                                                                f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = vId).Cells(0)
                                                                user(f)
                                                                f.quitToolbarButton.PerformClick()
                                                            End Sub)
                         p.Run(Sub() Program.Forms.frmNewMainMenu.ViewAllAccountsToolStripMenuItem.PerformClick())
                         p.WaitForDialogs()
                     End Sub

        ' E-invoicing is off: the sale's EInvoice is refused.
        onSale(Sub(f) f.EInvoiceToolStripMenuItem.PerformClick())
        ' With e-invoicing off the request is refused with code 1081.
        Assert.Contains(p.TakeMessages(), Function(m) m.StartsWith("operation failed: 1081"))
        ' Nothing reached einvoiceapi, so the refusal comes before any request is made.
        Assert.Empty(StandIn.Sent("einvoiceapi"))

        ' Company settings turn it on; the e-invoice is stored on the sale, which then warns before an edit.
        p.InDialog(Of frmCreateCompany)(Sub(f)
                                            f.chkEnableEInvoice.Checked = True
                                            f.cmdSaveCreateCompany.PerformClick()
                                        End Sub)
        ' Queued before the Company settings click, as the save asks this question.
        p.Answer("Yes") ' to go on with an e-mail address not verified online
        p.Run(Sub() Program.Forms.frmNewMainMenu.CompanySettingsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' Queued for the question the Edit click below asks about a sale that already has its
        ' e-invoice.
        p.Answer("No") ' not to edit the e-invoiced sale
        onSale(Sub(f)
                   f.EInvoiceToolStripMenuItem.PerformClick()
                   f.EditToolStripMenuItem.PerformClick()
               End Sub)
        Dim shown = p.TakeMessages()
        ' Code 1020 reports the e-invoice as registered.
        Assert.Contains(shown, Function(m) m.StartsWith("operation success: 1020"))
        Assert.Contains(shown, Function(m) m.Contains("e-invoice has already generated"))
        ' Only the last request to einvoiceapi is checked.
        Dim sent = JObject.Parse(StandIn.Sent("einvoiceapi").Last())
        ' The buyer's GSTIN is the one entered for Ravi Stores.
        Assert.Equal({"27AAPFU0939F1ZV", "29AABCR1234F1Z5"}, {sent.SelectToken("data.fromGstin").ToString(), sent.SelectToken("data.toGstin").ToString()})
        Assert.Equal(2500D, sent.SelectToken("data.totInvValue").Value(Of Decimal)())
        Dim stored = Program.Table("SELECT e_invoice_ack_no, e_invoice_ack_date, e_invoice_irn, e_invoice_signed_invoice, e_invoice_signed_qrcode FROM vouchers WHERE v_id = @p0", vId)
        ' Each stored column, in order, is compared with the top-level property of the same name
        ' in the last request body, so the voucher keeps exactly those values.
        Assert.Equal(stored.Columns.Cast(Of DataColumn).Select(Function(c) sent.Value(Of String)(c.ColumnName)), stored.Rows(0).ItemArray.Select(Function(v) CStr(v)))
    End Sub
End Class
