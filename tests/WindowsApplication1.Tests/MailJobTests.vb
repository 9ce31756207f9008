Imports Newtonsoft.Json.Linq

''' <summary>
''' The mail jobs: the program starts ZalreMex from its own folder and hands it each mail or password reset, which
''' ZalreMex forwards to the mail host, here the web services stand-in.
''' </summary>
<Collection("Program")>
Public Class MailJobTests
    Implements IDisposable
    ''' <summary>
    ''' Handed in by xUnit to each test class of the "Program" collection.
    ''' </summary>
    Private ReadOnly p As Program
    ''' <summary>
    ''' Being a function, it gets the main window current at each call, not one taken when the test
    ''' class is built.
    ''' </summary>
    Private ReadOnly main As Func(Of frmNewMainMenu) = Function() Program.Forms.frmNewMainMenu ' read on the program's thread

    Public Sub New(program As Program)
        p = program
        ' xUnit builds a new instance for each test, so StandIn starts before every test and
        ' Dispose stops ZalreMex after it.
        StandIn.Start()
    End Sub

    <Fact>
    Public Sub InvoiceFromAllAccountsAndCompanyBackupAreMailedWithTheirFiles()
        p.NewCompany("Mail Co")
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            ' The customer's e-mail is set here because the
                                            ' invoice mail below must be sent to it.
                                            f.txtEmail.Text = "ravi@stores.test"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = "Ravi Stores"
                                            f.cmbSearchToCredit1.Text = "Sales"
                                            f.txtAmount.Text = "1800"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        ' The second voucher form that appears is cancelled, so only the one sale of 1800 is
        ' saved.
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
        p.WaitForDialogs()
        ' MAX picks the newest sale; CStr makes it comparable with the grid cell's text.
        Dim vId = CStr(Program.Query("SELECT MAX(v_id) FROM vouchers WHERE v_type = 'Sales'"))

        ' All Accounts: the sale's invoice viewed and sent by e-mail from its window.
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               ' In this grid, cell 5 holds the voucher id; setting
                                               ' CurrentCell to column 0 of that row selects the
                                               ' sale. First fails if no row matches.
                                               f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = vId).Cells(0)
                                               ' View Invoice opens the invoice form whose steps
                                               ' follow; quitting then ends the accounts list's
                                               ' run.
                                               f.ViewInvoiceToolStripMenuItem.PerformClick()
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
        p.InDialog(Of frmSalesInvoice)(Sub(f)
                                           f.cmdSendEmail.PerformClick()
                                           f.Close()
                                       End Sub)
        p.Run(Sub() main().ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Last takes the newest body that StandIn saw on the mailinvoice path, which is parsed as
        ' JSON.
        Dim mail = JObject.Parse(StandIn.Sent("mailinvoice").Last())
        ' The mail goes to the customer, with replies going to the company's own address.
        Assert.Equal({"ravi@stores.test", "owner@acme.test", "Mail Co"}, {mail.Value(Of String)("customer_emailid"), mail.Value(Of String)("reply_to"), mail.Value(Of String)("company_name")})
        Assert.Contains("1800", mail.Value(Of String)("mail_subject"))
        ' A PDF file starts with the four bytes "%PDF", so the attachment is checked as a real
        ' PDF.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(mail.Value(Of String)("invoice_file")), 0, 4))

        ' Company > Backup company on e-mail: the company file goes to the company's own address.
        p.Run(Sub() main().BackupCompanyOnEmailToolStripMenuItem.PerformClick())
        p.NoFailures()
        Dim backup = JObject.Parse(StandIn.Sent("mailinvoice").Last())
        Assert.Equal({"owner@acme.test", "Mail Co", IO.Path.GetFileName(frmNewMainMenu.fname)}, {backup.Value(Of String)("customer_emailid"), backup.Value(Of String)("mail_subject"), backup.Value(Of String)("mail_body")})
        ' Byte-for-byte equal, so the whole company file was attached, not part of it.
        Assert.Equal(File.ReadAllBytes(frmNewMainMenu.fname), File.ReadAllBytes(backup.Value(Of String)("invoice_file")))
    End Sub

    <Fact>
    Public Sub ForgottenAdminPasswordIsResetAndTheNewOneOpensTheCompany()
        p.NewCompany("Reset Co")
        ' Logging in as admin below changes the last login name; it is put back and saved in
        ' Finally.
        Dim putBack = Program.Settings.lastLoginUserName
        Try
            ' The company gets an admin password and opens again, asking for it; the admin has forgotten it.
            p.InDialog(Of frmCreateCompany)(Sub(f)
                                                f.chkEnableCompanyPassword.Checked = True
                                                f.txtNewPassword.Text = "lost1" : f.txtRepeatPassword.Text = "lost1"
                                                f.cmdSaveCreateCompany.PerformClick()
                                            End Sub)
            ' Given before the run, for the question that follows the password save.
            p.Answer("Yes")
            Dim reset As JObject = Nothing
            p.InDialog(Of frmCompanyLogin)(Sub(f)
                                               ' Queued inside the handler, before the link click,
                                               ' because the link asks its question at once.
                                               p.Answer("Yes") ' to have a new password sent to the company's address
                                               Program.Click(f.lnkForgotPassword)
                                               ' The reset request is read before logging in, since
                                               ' its body carries the new password.
                                               reset = JObject.Parse(StandIn.Sent("resetcompanypassword").Last())
                                               f.cmbUserName.SelectedItem = "admin"
                                               f.txtPassword.Text = reset.Value(Of String)("password")
                                               f.cmdLogin.PerformClick()
                                           End Sub)
            p.Run(Sub() main().CompanySettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            ' The message must end with this text; what precedes it is not checked.
            Assert.Contains(p.TakeMessages(), Function(m) m.EndsWith("Password has been sent to the company email id owner@acme.test"))
            Assert.Equal({"owner@acme.test", "Reset Co"}, {reset.Value(Of String)("emailid"), reset.Value(Of String)("companyname")})
            ' The business menu shows the company's name only if the new password opened it; Run
            ' returns the text read on the program's side.
            Assert.Equal("Reset Co", p.Run(Function() main().BusinessToolStripMenuItem.Text))
        Finally
            Program.Settings.lastLoginUserName = putBack
            ' Save persists the restored name for the tests that follow.
            Program.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ReminderEmailFromAllAccountsGoesToEachPartyWithItsFigures()
        p.NewCompany("Remind Co")
        Dim parties As New Dictionary(Of String, String) From {{"Ravi Stores", "1800"}, {"Asha Traders", "950"}}
        For Each party In parties
            p.InDialog(Of frmCreateAccount)(Sub(f)
                                                f.txtAccountName.Text = party.Key
                                                ' The address is the name's first word in lower case
                                                ' on the test domain, one address per party.
                                                f.txtEmail.Text = party.Key.Split(" "c)(0).ToLower() & "@shop.test"
                                                f.cmdSaveAccount.PerformClick()
                                            End Sub)
            p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        Next
        For Each party In parties
            ' One voucher form per party, each saving that party's amount; the cancel below ends
            ' the chain.
            p.InDialog(Of frmCreateVoucher)(Sub(f)
                                                f.cmbSearchByDebit1.Text = party.Key
                                                f.cmbSearchToCredit1.Text = "Sales"
                                                f.txtAmount.Text = party.Value
                                                f.cmdSaveCreateVoucher.PerformClick()
                                            End Sub)
        Next
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
        p.WaitForDialogs()

        ' All Accounts: Send Reminder Email on each party's sale.
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               For Each party In parties.Keys
                                                   ' Cell 3 holds text that begins with the party's
                                                   ' name, so StartsWith finds that party's sale.
                                                   f.dgTransactions.CurrentCell = f.dgTransactions.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(3).Value).StartsWith(party)).Cells(0)
                                                   ' Each reminder click opens one send window,
                                                   ' answered in turn by the handlers below.
                                                   f.SendReminderEmailToolStripMenuItem.PerformClick()
                                               Next
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
        For Each party In parties
            p.InDialog(Of frmSendMultipleSMS)(Sub(f)
                                                  f.cmdSend.PerformClick()
                                                  ' Each window sends exactly one mail, to its own
                                                  ' party.
                                                  Assert.Equal("1", f.lblSendCount.Text)
                                                  f.quitToolbarButton.PerformClick()
                                              End Sub)
        Next
        p.Run(Sub() main().ViewAllAccountsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Reverse, Take(2), Reverse gives the last two mails in the order they were sent, the
        ' order the parties were entered.
        Dim mails = StandIn.Sent("mailinvoice").Reverse().Take(2).Reverse().Select(Function(m) JObject.Parse(m)).ToArray()
        Assert.Equal({"ravi@shop.test", "asha@shop.test"}, mails.Select(Function(m) m.Value(Of String)("customer_emailid")))
        ' Amounts appear with two decimals: 1800 becomes 1800.00 and 950 becomes 950.00.
        Assert.Equal({"Hi Ravi Stores, this is Remind Co. Outstanding amount is 1800.00", "Hi Asha Traders, this is Remind Co. Outstanding amount is 950.00"}, mails.Select(Function(m) m.Value(Of String)("mail_subject")))
        Assert.All(mails, Sub(m)
                              Assert.Equal("owner@acme.test", m.Value(Of String)("reply_to"))
                              Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(m.Value(Of String)("invoice_file")), 0, 4))
                          End Sub)
    End Sub

    ''' <summary>Stops the ZalreMex that the program started.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test, matching the Start in the constructor.
        StandIn.StopZalreMex()
    End Sub
End Class
