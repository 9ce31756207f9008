Imports System.Net
Imports Newtonsoft.Json.Linq

''' <summary>
''' Web sync: a company kept on the web, made from the main window. The program sends it to the web and then fetches
''' it through ZalreMex, which it starts from its own folder and which reads the web services stand-in.
''' </summary>
<Collection("Program")>
Public Class SyncJobTests
    Implements IDisposable
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
        StandIn.Start()
    End Sub

    <Fact>
    Public Sub CompanyOnWebIsSentAndSyncsAnotherDevicesRecord()
        Dim main = Function() Program.Forms.frmNewMainMenu
        p.NewWebCompany("Web Co", "owner@web.test")
        p.NoFailures()
        Dim key = GlobalDefines.companyKeyForBKWeb
        Dim sent = JObject.Parse(StandIn.Sent("v1/createcompanybase").Last())
        Assert.Equal(key, sent("company_key").ToString())
        Assert.Equal("Web Co", sent("company")(0)("c_name").ToString())
        ' The company opened is the copy ZalreMex fetched: only the fetch stamps it.
        Assert.NotNull(Program.Query("SELECT label FROM settings2 WHERE name = 'BKW_Windows_timestamp'"))

        ' A customer that another device stored on the web comes into the company at the next sync.
        Using client As New WebClient
            client.Headers(HttpRequestHeader.ContentType) = "application/json"
            client.UploadString("http://127.0.0.1:" & StandIn.Port & "/v1/mastersync/account_detail?company_key=" & key,
                                "[{""action_status"":""1"",""aname"":""Ravi Traders"",""a_type"":""Sundry Debtors"",""unique_server_id"":""phone-1""}]")
        End Using
        p.Run(Sub() main().toolStripBookKeeperWebFetch.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal("Sundry Debtors", Program.Query("SELECT a_type FROM account_detail WHERE aname = @p0", "Ravi Traders"))
        ' A voucher saved in the web company goes to the web with its company's key.
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = "Ravi Traders"
                                            f.cmbSearchToCredit1.Text = "Sales"
                                            f.txtAmount.Text = "1500"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
        p.WaitForDialogs()
        p.NoFailures()
        Dim voucher = JObject.Parse(StandIn.Sent("v1/voucher").Last())
        Assert.Equal({key, "Ravi Traders", "Sales", "1500"}, {voucher("company_key").ToString(), voucher("debit").ToString(), voucher("credit").ToString(), voucher("amount").ToString()})
    End Sub

    <Fact>
    Public Sub EnableSyncGoesOnWithTheSyncedCopy()
        p.NewCompany("Synced Co")
        ' Dropbox tells where its folder is in info.json; here the folder is a plain local folder.
        Dim dropbox = Path.Combine(Program.Home, "Dropbox")
        Directory.CreateDirectory(Path.Combine(dropbox, "Apps", "Book Keeper App"))
        Dim info = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dropbox", "info.json")
        Directory.CreateDirectory(Path.GetDirectoryName(info))
        IO.File.WriteAllText(info, "{""personal"":{""path"":""" & dropbox & """}}")
        Dim copy = Path.Combine(dropbox, "Apps", "Book Keeper App", Path.GetFileNameWithoutExtension(frmNewMainMenu.fname) & ".db")
        Dim putBack = Program.KeptSettings()
        p.InDialog(Of frmSyncOptions)(Sub(f)
                                          f.optDropboxSync.Checked = True
                                          f.cmdSaveCreateVoucher.PerformClick()
                                      End Sub)
        p.InDialog(Of frmAutoSync)(Sub(f)
                                       f.cmdEnableSync.Visible = True ' as on Windows, whose folder check reads "\" separators
                                       f.cmdEnableSync.PerformClick()
                                   End Sub)
        Try
            p.Run(Sub() Program.Forms.frmNewMainMenu.SyncAcrossDevicesToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
        Finally
            IO.File.Delete(info) ' Dropbox is not there for the other tests.
            putBack()
        End Try
        p.NoFailures()
        Assert.Equal(copy, frmNewMainMenu.fname.Replace("\", "/"))
        Assert.Equal("Synced Co", Program.Query("SELECT c_name FROM company"))
    End Sub

    ''' <summary>Closes the company (Company > Close) and stops ZalreMex with the program's own call.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        p.CloseCompany()
        p.TakeMessages()
        StandIn.StopZalreMex()
    End Sub
End Class
