Imports System.Net
Imports Newtonsoft.Json.Linq

''' <summary>
''' The jobs that call outside web services, run from the main window against the web services stand-in that the
''' tests' App.config points the program's hosts at.
''' </summary>
<Collection("Program")>
Public Class OnlineJobTests
    ''' <summary>
    ''' The shared Program fixture of the "Program" collection. Every helper here drives the
    ''' application's windows through it, and xUnit runs the tests of one collection one after
    ''' another, not in parallel.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
        ' xUnit makes a new instance of the class for each test, so StandIn.Start is called before
        ' every test here, not once for the class.
        StandIn.Start()
    End Sub

    ''' <summary>Sends a record to the stand-in, as the service's own side would have it.</summary>
    Private Shared Sub seed(address As String, record As JObject)
        ' Posts the JSON record to the local StandIn port under the given path, so that a later
        ' lookup by the program gets this record back. The client is disposed after the one
        ' upload, and a failed upload throws and fails the test.
        Using client As New WebClient
            client.Headers(HttpRequestHeader.ContentType) = "application/json"
            client.UploadString("http://127.0.0.1:" & StandIn.Port & "/" & address, record.ToString())
        End Using
    End Sub

    ''' <summary>
    ''' A sales invoice entered from the transaction menu; answer queues what the user does in the dialogs that the save
    ''' opens.
    ''' </summary>
    Private Function sell(party As String, amount As String, Optional answer As Action = Nothing) As String
        ' Dialog handlers are queued before the menu call below opens the form. This one fills in
        ' the party, credits Sales, sets the amount and saves.
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = party
                                            f.cmbSearchToCredit1.Text = "Sales"
                                            f.txtAmount.Text = amount
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        ' The answer action queues handlers for dialogs that the save opens, such as buyer details
        ' for a cash sale. It runs here so those handlers sit between the save and the cancel, in
        ' the order the dialogs appear.
        If answer IsNot Nothing Then answer()
        ' A second voucher-entry handler cancels the form that comes up after the save, which ends
        ' the entry.
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        ' The menu handler is called directly, with Nothing for both sender and event arguments,
        ' as if the menu item had been clicked.
        p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
        ' The test waits for every queued dialog before the query below, so the saved voucher is
        ' already in the database when it is read.
        p.WaitForDialogs()
        ' The largest Sales v_id for this debit party is taken as the voucher just saved. It comes
        ' back as a string, because callers compare it with grid cell text.
        Return CStr(Program.Query("SELECT MAX(v_id) FROM vouchers WHERE v_type = 'Sales' AND debit = @p0", party))
    End Function

    <Fact>
    Public Sub CompanyGSTINIsCheckedOnline()
        Dim gstin = "27AAPFU0939F1ZV"
        ' The record is seeded under gstin/search, which the company screen's online check reads.
        ' The name, address, phone and email asserted below come from this record.
        seed("gstin/search", New JObject From {{"gstin", gstin}, {"name", "Apex Fabrics"}, {"type", "Regular"}, {"address", "12 Mill Road, Pune"},
                                               {"status", "Active"}, {"phone", "5550123"}, {"email", "accounts@apex.test"}, {"pincode", "411001"}})
        p.NewCompany("GSTIN Co", Sub(f)
                                     f.cmbCountryList.Text = "India"
                                     f.chkEnableGSTIndia.Checked = True
                                     f.txtRegnNumber.Text = gstin
                                     ' "Yes" is queued before the click because the check asks its
                                     ' question while the click is still running. An answer queued
                                     ' afterwards would leave that prompt unanswered.
                                     p.Answer("Yes") ' to take the name and address the check found
                                     Program.Click(f.lblValidateGST)
                                     ' This is asserted inside the handler, while the form is
                                     ' still open, so it shows the check filled the name before
                                     ' anything was saved.
                                     Assert.Equal("Apex Fabrics", f.txtCompanyName.Text)
                                 End Sub)
        ' The company row is read after NewCompany returns, so it shows what was saved from the
        ' checked values. Rows(0) expects exactly one company.
        Dim company = Program.Table("SELECT c_name, address1, phone, email_id, tax_regn FROM company").Rows(0)
        ' The column order in the SELECT matches the expected array, and CStr turns each value
        ' into a string before the arrays are compared.
        Assert.Equal({"Apex Fabrics", "12 Mill Road, Pune", "5550123", "accounts@apex.test", gstin}, company.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Fact>
    Public Sub EWayBillAndWhatsAppReminderFromASalesInvoiceInTheTransactionsList()
        p.NewCompany("Dispatch Co", Program.GSTIndia)
        ' The customer's phone saved here is the number the WhatsApp reminder must be sent to, as
        ' asserted at the end of this test.
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            f.txtPhone.Text = "5550111"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        Dim vId = sell("Ravi Stores", "2500")
        ' Failures are checked now, so a failed sale is reported here and not later as a missing
        ' grid row.
        p.NoFailures()

        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               ' Grid column 5 holds the voucher id, shown as text.
                                               ' First throws if the invoice is not listed, and
                                               ' selecting cell 0 makes that row the current one
                                               ' for both menu actions.
                                               f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = vId).Cells(0)
                                               ' Both menu actions work on the current row. The
                                               ' handlers queued below for the e-way bill form and
                                               ' the browser match the dialogs these actions open,
                                               ' in that order.
                                               f.EWayBillToolStripMenuItem.PerformClick()
                                               f.SendReminderOnWhatsAppToolStripMenuItem.PerformClick()
                                               f.Close()
                                           End Sub)
        p.InDialog(Of frmEWayBill)(Sub(f)
                                       f.txtTransporterName.Text = "Swift Carriers"
                                       f.txtVehicleNo.Text = "MH12AB1234"
                                       f.txtDistance.Text = "450"
                                       f.cmdGenerate.PerformClick()
                                   End Sub)
        ' Closing the browser is enough, because the reminder is checked from what StandIn
        ' received.
        p.InDialog(Of frmWebBrowser)(Sub(f) f.Close())
        ' Opening the account list starts the chain of queued handlers.
        p.Run(Sub() Program.Forms.frmNewMainMenu.ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' Messages are matched by prefix, so any text after the success message does not matter.
        Assert.Contains(p.TakeMessages(), Function(m) m.StartsWith("operation success: EWay Bill generated successfully"))

        ' Last() takes the newest request to this path, so earlier posts to it do not affect the
        ' checks.
        Dim bill = JObject.Parse(StandIn.Sent("ewaybillapi").Last())
        Assert.Equal("Ravi Stores", bill.SelectToken("data.toTrdName").ToString())
        Assert.Equal("27AAPFU0939F1ZV", bill("gstin").ToString())
        Assert.Equal("Swift Carriers", bill.SelectToken("data.transporterName").ToString())
        ' The e-way bill number in the request must match what the voucher row stores in
        ' ecom_gstin.
        Assert.Equal(bill("ewayBillNo").ToString(), Program.Query("SELECT ecom_gstin FROM vouchers WHERE v_id = @p0", vId))

        Dim message = JObject.Parse(StandIn.Sent("whatsapp/send").Last())
        Assert.Equal("5550111", message("phone").ToString())
        ' The amount entered as 2500 shows in the message as 2500.00, with two decimals.
        Assert.Equal("Hi Ravi Stores, this is Dispatch Co. Outstanding amount is 2500.00", message("text").ToString())
    End Sub

    ''' <summary>The payment gateway chosen on the Online Invoice Payment screen.</summary>
    Private Sub gateway(mode As String)
        ' The chosen gateway is saved with these credentials and marked as preferred. The user id
        ' comes back later as appId in the order request.
        p.InDialog(Of frmOnlineInvoicePayment)(Sub(f)
                                                   f.cmbOnlinePaymentMode.SelectedItem = mode
                                                   f.txtUserId.Text = "app-1001"
                                                   f.txtPassword.Text = "secret-1001"
                                                   f.chkPreferredMode.Checked = True
                                                   f.cmdSave.PerformClick()
                                               End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.OnlineInvoicePaymentToolStripMenuItem.PerformClick())
    End Sub

    ''' <summary>A cash sale asks for its buyer on the buyer details screen, where the link is asked for.</summary>
    Private Function sellWithLink() As String
        ' A cash sale opens buyer details on save. This handler goes in through answer, so it runs
        ' between the save and the cancel inside sell.
        Dim vId = sell("Cash", "1180", Sub() p.InDialog(Of frmBuyerDetails)(Sub(f)
                                                                             f.txtBuyerName.Text = "Walk-in Buyer"
                                                                             f.txtBuyerPhno.Text = "9876543210"
                                                                             ' Ticking this box makes the save create a payment
                                                                             ' link, which posts an order request to the gateway.
                                                                             f.chkCreateOnlinePaymentLink.Checked = True
                                                                             f.cmdContinue.PerformClick()
                                                                         End Sub))
        p.NoFailures()
        Return vId
    End Function

    ''' <summary>The status of each link, newest first, as the Online Invoice Payment Status screen reads it.</summary>
    Private Function statuses() As String()
        ' read is filled only inside the handler, and stays Nothing if the status screen never
        ' opens.
        Dim read As String() = Nothing
        p.InDialog(Of frmOnlinePaymentStatus)(Sub(f)
                                                  f.cmdCheckStatus.PerformClick()
                                                  ' The rows are read after Check Status, so they hold
                                                  ' the statuses it just fetched, in the grid's
                                                  ' DataTable order.
                                                  read = CType(f.dgPaymentLinks.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("status").ToString()).ToArray()
                                                  f.Close()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.OnlineInvoicePaymentStatusToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Return read
    End Function

    <Fact>
    Public Sub PaymentLinkOnASalesInvoiceReadsUnpaid()
        p.NewCompany("Payments Co")
        gateway("Cashfree")
        Dim vId = sellWithLink()
        ' The expected amount 1180 is the one passed to sell. The customer name and phone come
        ' from the buyer details handler.
        Dim order = JObject.Parse(StandIn.Sent("cashfree/api/v1/order/create").Last())
        Assert.Equal({"app-1001", "1180", "Walk-in Buyer", "9876543210"}, {order("appId").ToString(), order("orderAmount").ToString(), order("customerName").ToString(), order("customerPhone").ToString()})
        Dim link = Program.Table("SELECT payment_link, payment_gateway FROM vouchers WHERE v_id = @p0", vId).Rows(0)
        Assert.Equal(order("orderId").ToString(), link("payment_link"))
        Assert.Equal(order("paymentLink").ToString(), link("payment_gateway"))

        ' One sale made one link, so exactly one status comes back.
        Assert.Equal({"unpaid"}, statuses())
    End Sub

    <Fact>
    Public Sub PaymentStatusAsksEveryLinkOfTheGateway()
        ' Two links are made under different gateways. After switching back, the newer link has an
        ' empty status, while the older one reads unpaid, newest first.
        p.NewCompany("Gateways Co")
        gateway("Cashfree")
        sellWithLink()
        gateway("Book Keeper") ' its shared Razorpay account
        sellWithLink()
        ' Back on Cashfree, the newer Razorpay link goes unanswered and the Cashfree one is still asked.
        gateway("Cashfree")
        Assert.Equal({"", "unpaid"}, statuses())
    End Sub

    <Fact>
    Public Sub SyncAcrossDevicesPairsTheCompanyByQRCode()
        p.NewCompany("Devices Co")
        ' main reads Program.Forms.frmNewMainMenu each time it is called, not once here.
        Dim main = Function() Program.Forms.frmNewMainMenu
        ' Sync Across Devices first asks for the way to sync: web sync over Dropbox.
        p.InDialog(Of frmSyncOptions)(Sub(f)
                                          f.optBKWeb.Checked = True
                                          f.cmdSaveCreateVoucher.PerformClick()
                                      End Sub)
        ' The QR code text and image are copied inside the handler and checked after the form has
        ' closed.
        Dim code As String = Nothing, image As Drawing.Image = Nothing
        p.InDialog(Of frmSyncCompanyQRCode)(Sub(f)
                                                code = f.txtQrCodeValue.Text
                                                image = f.pbQrCode.Image
                                                f.quitToolbarButton.PerformClick()
                                            End Sub)
        p.Run(Sub() main().SyncAcrossDevicesToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' The pairing request must carry the same QR code the screen showed, along with
        ' GlobalDefines.companyKeyForBKWeb as the company key.
        Dim pairing = JObject.Parse(StandIn.Sent("addqrcode").Last())
        Assert.Equal(pairing("qr_code").ToString(), code)
        Assert.Equal(GlobalDefines.companyKeyForBKWeb, pairing("company_key").ToString())
        ' Only the presence of an image is checked, not what it shows.
        Assert.NotNull(image)
    End Sub

    <Fact>
    Public Sub DeletingInAWebCompanyWhoseServerIsUnreachableSaysItFailed()
        p.NewWebCompany("Web Delete Co", "owner@webdelete.test")
        ' The URL is saved so the Finally block can put it back, because GlobalDefines is shared
        ' by every later test in the collection.
        Dim bulkDelete = GlobalDefines.urlAPIforBulkDeleteVoucher
        Try
            p.InDialog(Of frmCreateAccount)(Sub(f)
                                                f.txtAccountName.Text = "Mehta Stores"
                                                f.cmdSaveAccount.PerformClick()
                                            End Sub)
            p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
            Dim vId = sell("Mehta Stores", "900")
            p.NoFailures()
            ' The bulk delete is pointed at an address where nothing listens, so the delete's web
            ' call fails.
            GlobalDefines.urlAPIforBulkDeleteVoucher = "http://127.0.0.1:9/v1/bulkdeletevoucher" ' nothing answers there
            ' "Yes" is queued before the delete because the delete asks for confirmation.
            p.Answer("Yes") ' to delete it
            p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                                   f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = vId).Cells(0)
                                                   f.DeleteToolStripMenuItem.PerformClick()
                                                   f.quitToolbarButton.PerformClick()
                                               End Sub)
            ' Of Form matches whatever form comes next, and it is closed without any input.
            p.InDialog(Of Form)(Sub(f) f.Close()) ' the e-mail address asked for the report of the unread reply
            p.Run(Sub() Program.Forms.frmNewMainMenu.ViewAllAccountsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            Dim shown = p.TakeMessages()
            ' After a failed web delete, only the failure message should appear.
            Assert.DoesNotContain(shown, Function(m) m.StartsWith(GlobalDefines._msgBoxOperationSuccess))
            Assert.Contains(shown, Function(m) m.StartsWith(GlobalDefines._msgBoxOperationFailed))
        Finally
            GlobalDefines.urlAPIforBulkDeleteVoucher = bulkDelete
            p.CloseCompany()
            p.TakeMessages()
            StandIn.StopZalreMex()
        End Try
    End Sub
End Class
