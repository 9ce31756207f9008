Imports Newtonsoft.Json.Linq

''' <summary>Messages to customers, sent through the SMS provider set in Settings > Message Settings > Configure.</summary>
<Collection("Program")>
Public Class MessageJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub OutstandingBalanceReminderGoesToTheConfiguredProvider()
        StandIn.Start()
        p.NewCompany("Message Co")
        Dim values As New Dictionary(Of String, String) From {
            {"MessageApiURL", "http://127.0.0.1:" & StandIn.Port & "/api/push.json"}, {"MessageAPIKey", "key-42"}, {"MessageSenderID", "MSGCO"}}
        p.InDialog(Of frmMessageEmailSettings)(Sub(f)
                                                   For Each row As DataGridViewRow In f.dgSettings.Rows
                                                       If values.ContainsKey(CStr(row.Cells(0).Value)) Then row.Cells(1).Value = values(CStr(row.Cells(0).Value))
                                                   Next
                                                   f.cmdSave.PerformClick()
                                               End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.ConfigureToolStripMenuItem.PerformClick())
        p.WaitForDialogs()

        ' All Accounts: a new customer with a phone number, reminded of its balance by SMS.
        p.InDialog(Of frmDGAllAccountsNew)(Sub(f)
                                               f.CreateCustomerToolStripMenuItem.PerformClick()
                                               f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Ravi Stores").Cells(0)
                                               f.SendOutstandingBalanceReminderToolStripMenuItem.PerformClick()
                                               f.quitToolbarButton.PerformClick()
                                           End Sub)
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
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

        Dim sms = JObject.Parse(Assert.Single(StandIn.Sent("api/push.json")))
        Assert.Equal("5550111", sms.Value(Of String)("mobileno"))
        Assert.Equal("key-42", sms.Value(Of String)("apikey"))
        Assert.Equal("MSGCO", sms.Value(Of String)("sender"))
        Assert.Equal("Hi Ravi Stores, this is Message Co. Outstanding amount is 250.00", sms.Value(Of String)("text"))
    End Sub
End Class
