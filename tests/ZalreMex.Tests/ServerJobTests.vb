Imports System.IO
Imports Newtonsoft.Json.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each job of the local server, through its real listener and the web services stand-in.</summary>
Public Class ServerJobTests
    Implements IClassFixture(Of Servers)

    ''' <summary>
    ''' The servers are shared by every test in this class through IClassFixture, and test
    ''' parallelization is turned off for the whole assembly.
    ''' </summary>
    Private ReadOnly s As Servers
    ''' <summary>
    ''' The local server listens on port 3045; the web services host that its jobs call is on port
    ''' 3046.
    ''' </summary>
    Private Const API As String = "http://127.0.0.1:3045/API/"

    Public Sub New(servers As Servers)
        s = servers
    End Sub

    ''' <summary>
    ''' Builds a JSON object from alternating name and value strings, so pairs must have an even
    ''' count; a repeated name keeps its last value.
    ''' </summary>
    Private Function body(ParamArray pairs() As String) As String
        Dim o As New JObject
        For i = 0 To pairs.Length - 1 Step 2
            o(pairs(i)) = pairs(i + 1)
        Next
        Return o.ToString()
    End Function

    <Fact>
    Public Sub StatusVersionAndEcho()
        Assert.Equal(Tuple.Create(200, "Success"), s.Send("GET", "http://127.0.0.1:3045/Status/"))
        ' The version is read from ZalreMex.exe on disk, so the server's answer must match the
        ' file that was built.
        Dim version = Reflection.AssemblyName.GetAssemblyName(Path.Combine(Servers.Folder, "ZalreMex.exe")).Version.ToString()
        Assert.Equal(Tuple.Create(200, version), s.Send("GET", "http://127.0.0.1:3045/getVersion/"))
        ' The echo replies with the posted body after "str:- ".
        Assert.Contains("str:- {""probe"":1}", s.Send("POST", "http://127.0.0.1:3045/HttpListener/", "{""probe"":1}").Item2)
    End Sub

    <Fact>
    Public Sub SendMailForwardsFieldsAndInvoice()
        ' The invoice file is written under s.Home, and sendMail forwards its content as the
        ' invoice_file field.
        Dim invoice = Path.Combine(s.Home, "invoice.pdf")
        File.WriteAllText(invoice, "%PDF invoice 42")
        Dim logPath = Path.Combine(s.Home, "BookKeeperApp", "mail.log")
        Dim r = s.Send("POST", API & "sendMail/", body("apiURL", "http://127.0.0.1:3046/mailinvoice", "customer_emailid", "buyer@shop.test",
            "mail_subject", "Invoice 42", "mail_body", "Please find", "from_alias", "Seller", "reply_to", "seller@shop.test", "company_name", "Seller Co",
            "cc", "", "bcc", "", "fileParameterName", "invoice_file", "filePath", invoice, "logPath", logPath))
        Assert.Equal(200, r.Item1)
        Assert.False(JObject.Parse(r.Item2).Value(Of Boolean)("error"))
        ' The log file receives exactly the response body.
        Assert.Equal(r.Item2, File.ReadAllText(logPath))
        ' The web services host keeps each mail it receives; looking it up by customer_emailid
        ' returns a record whose invoice_file is the path of the stored copy.
        Dim stored = JObject.Parse(s.Send("GET", "http://127.0.0.1:3046/mailinvoice?customer_emailid=buyer@shop.test").Item2)("data")(0)
        Assert.Equal("Invoice 42", stored.Value(Of String)("mail_subject"))
        Assert.Equal("%PDF invoice 42", File.ReadAllText(stored.Value(Of String)("invoice_file")))

        ' A request with only apiURL answers 400 with "Attribute missing.".
        Assert.Equal(Tuple.Create(400, "Attribute missing."), s.Send("POST", API & "sendMail/", body("apiURL", "http://127.0.0.1:3046/mailinvoice")))
    End Sub

    <Fact>
    Public Sub ResetPasswordReturnsTheNewPassword()
        ' The response's data holds the new password, and the host's stored record must hold the
        ' same one.
        Dim r = s.Send("POST", API & "ResetPassword/", body("apiURL", "http://127.0.0.1:3046/resetcompanypassword", "emailid", "owner@shop.test", "companyname", "Seller Co"))
        Assert.Equal(200, r.Item1)
        Dim password = JObject.Parse(r.Item2).Value(Of String)("data")
        Dim stored = JObject.Parse(s.Send("GET", "http://127.0.0.1:3046/resetcompanypassword?emailid=owner@shop.test").Item2)("data")(0)
        Assert.Equal(password, stored.Value(Of String)("password"))
        Assert.Equal("Seller Co", stored.Value(Of String)("companyname"))

        ' An apiURL on port 1, where no host in these tests listens, gives 500.
        Assert.Equal(500, s.Send("POST", API & "ResetPassword/", body("apiURL", "http://127.0.0.1:1/", "emailid", "x", "companyname", "y")).Item1)
    End Sub

    <Fact>
    Public Sub UploadDBSendsTheCompanyFile()
        ' The upload answers "Done" at once, and its result goes to the log later, so WaitForLine
        ' waits for the first non-empty line.
        Dim company = s.NewCompany("upload")
        Dim logPath = Path.Combine(s.Home, "BookKeeperApp", "upload.log")
        Assert.Equal(Tuple.Create(200, "Done"), s.Send("POST", API & "UploadDB/", body("apiURL", "http://127.0.0.1:3046/uploaddb", "username", "owner", "logPath", logPath, "db_file", company)))
        Assert.Contains("""error"":false", Servers.WaitForLine(logPath, Function(l) l <> ""))
        Dim stored = JObject.Parse(s.Send("GET", "http://127.0.0.1:3046/uploaddb?username=owner").Item2)("data")(0)
        ' The stored copy must match the company file byte for byte.
        Assert.Equal(File.ReadAllBytes(company), File.ReadAllBytes(stored.Value(Of String)("db_file")))
    End Sub

    <Fact>
    Public Sub SendMailAnswersTheMailHostsRefusal()
        Dim invoice = Path.Combine(s.Home, "invoice7.pdf")
        File.WriteAllText(invoice, "%PDF invoice 7")
        ' The lambda builds the same mail for any apiURL; the first send goes to the web services
        ' host and succeeds.
        Dim mail = Function(apiURL As String) body("apiURL", apiURL, "customer_emailid", "buyer7@shop.test", "mail_subject", "Invoice 7", "mail_body", "Please find",
            "from_alias", "Seller", "reply_to", "seller@shop.test", "company_name", "Seller Co", "cc", "", "bcc", "", "fileParameterName", "invoice_file",
            "filePath", invoice, "logPath", Path.Combine(s.Home, "BookKeeperApp", "mail7.log"))
        Assert.Equal(200, s.Send("POST", API & "sendMail/", mail("http://127.0.0.1:3046/mailinvoice")).Item1)
        ' A mail host that refuses the next mail answers with its error flag set.
        Using host As New Net.HttpListener
            host.Prefixes.Add("http://127.0.0.1:3048/")
            host.Start()
            Threading.Tasks.Task.Run(Sub()
                                         ' GetContext blocks until the local server's request
                                         ' arrives, so it runs on a background task while Send
                                         ' runs on the test thread.
                                         Dim c = host.GetContext()
                                         Dim b = Text.Encoding.UTF8.GetBytes("{""error"":true,""message"":""Mailbox full""}")
                                         c.Response.StatusCode = 400
                                         c.Response.OutputStream.Write(b, 0, b.Length)
                                         c.Response.Close()
                                     End Sub)
            Assert.Equal(Tuple.Create(400, "{""error"":true,""message"":""Mailbox full""}"), s.Send("POST", API & "sendMail/", mail("http://127.0.0.1:3048/mailinvoice")))
        End Using
    End Sub

    <Fact>
    Public Sub UploadRequestsWithoutTheirFieldsAnswer403()
        ' A missing logPath and db_file, an empty body, and FetchOperationsAndUploadDB with only
        ' company_key all answer 403 with an empty body.
        Assert.Equal(Tuple.Create(403, ""), s.Send("POST", API & "UploadDB/", body("apiURL", "http://127.0.0.1:3046/uploaddb", "username", "owner")))
        Assert.Equal(Tuple.Create(403, ""), s.Send("POST", API & "UploadDB/", ""))
        Assert.Equal(Tuple.Create(403, ""), s.Send("POST", API & "FetchOperationsAndUploadDB/", body("company_key", "K5")))
    End Sub

    <Fact>
    Public Sub UploadDBWithABodyThatIsNotJsonLeavesTheServerRunning()
        Try
            ' The answer to the bad body is not checked; what matters is that Status still answers
            ' afterwards.
            s.Send("POST", API & "UploadDB/", "username=owner")
            Assert.Equal(Tuple.Create(200, "Success"), s.Send("GET", "http://127.0.0.1:3045/Status/"))
        Finally
            ' If the process has exited within a second, it is started again so later tests still
            ' have a server.
            If s.ZalreMex.WaitForExit(1000) Then s.startZalreMex()
        End Try
    End Sub

    <Fact>
    Public Sub UploadDBLeavesAFileOutsideTheProgramsFolder()
        ' A file outside the BookKeeperApp folder is named as logPath, and after the upload its
        ' text must still be "kept".
        Dim notes = Path.Combine(s.Home, "notes.txt")
        File.WriteAllText(notes, "kept")
        s.Send("POST", API & "UploadDB/", body("apiURL", "http://127.0.0.1:3046/uploaddb", "username", "owner", "logPath", notes))
        Assert.Equal("kept", File.ReadAllText(notes))
    End Sub

    <Fact>
    Public Sub FetchOperationsLogsWhatTheDataHostHolds()
        ' This seeds the data host directly with one item under the key K1.
        s.Send("POST", "http://127.0.0.1:3046/v1/item?company_key=K1", "{""item"":""Blue pen""}")
        Assert.Equal(Tuple.Create(200, "Done"), s.Send("POST", API & "FetchOperations/", body("company_key", "K1")))
        Dim log = File.ReadAllText(Path.Combine(s.Home, "BookKeeperApp", "FetchOperations.log"))
        Assert.Matches("item :-  .*Blue pen", log)
        Assert.Equal(403, s.Send("POST", API & "FetchOperations/", "").Item1)
    End Sub

    ''' <summary>One master sync of the company from the web under its key, as ZalreMex runs it; returns the last state in its log.</summary>
    Private Function masterSync(company As String, key As String) As String
        ' Each key has its own log, which is deleted first so a line from an earlier run cannot
        ' end the wait.
        Dim logPath = Path.Combine(s.Home, "BookKeeperApp", key & ".log")
        File.Delete(logPath)
        Assert.Equal(Tuple.Create(200, "Done"), s.Send("POST", API & "FetchOperationsAndUploadDB/", body("company_key", key, "db_file", company, "logPath", logPath)))
        ' Waits for either the success line or the failure line and returns whichever came.
        Return Servers.WaitForLine(logPath, Function(l) l.Contains("100%") OrElse l.Contains("try again"))
    End Function

    <Fact>
    Public Sub MasterSyncInsertsUpdatesDeletesAndRollsBack()
        Dim company = s.NewCompany("sync")
        ' Rows with action_status 1 are inserted: two accounts, plus a warehouse posted next, all
        ' under K2.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/account_detail?company_key=K2", "[{""action_status"":""1"",""aname"":""Ravi Traders"",""a_type"":""Sundry Debtors"",""unique_server_id"":""a1""},{""action_status"":""1"",""aname"":""Old Bank"",""a_type"":""Bank A/Cs"",""unique_server_id"":""a2""}]")
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/warehouse?company_key=K2", "[{""action_status"":""1"",""w_name"":""Main"",""unique_server_id"":""w1""}]")
        Assert.Equal("Completed... 100%", masterSync(company, "K2"))
        Assert.Equal(2L, Servers.Query(company, "select count(*) from account_detail where unique_server_id in ('a1','a2')"))
        ' A successful run stores a timestamp in settings2.
        Assert.NotNull(Servers.Query(company, "select label from settings2 where name='BKW_Windows_timestamp'"))

        ' Only what changed since the stored timestamp comes back: an update and a delete.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/account_detail?company_key=K2", "[{""action_status"":""2"",""aname"":""Ravi Traders Ltd"",""a_type"":""Sundry Debtors"",""unique_server_id"":""a1""},{""action_status"":""0"",""unique_server_id"":""a2""}]")
        ' Status 2 renames a1, and status 0 deletes a2.
        Assert.Equal("Completed... 100%", masterSync(company, "K2"))
        Assert.Equal("Ravi Traders Ltd", Servers.Query(company, "select aname from account_detail where unique_server_id='a1'"))
        Assert.Equal(0L, Servers.Query(company, "select count(*) from account_detail where unique_server_id='a2'"))
        ' The timestamp is kept so the failing run below can be shown to leave it unchanged.
        Dim stamp = Servers.Query(company, "select label from settings2 where name='BKW_Windows_timestamp'")

        ' A row the sync cannot read fails the run, and what the run had written is rolled back.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/account_detail?company_key=K2", "[{""action_status"":""1"",""aname"":""New Party"",""a_type"":""Sundry Debtors"",""unique_server_id"":""a3""}]")
        ' This service row has no action_status, which the sync cannot read, so the run fails.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/service?company_key=K2", "[{""s_name"":""no action""}]")
        Assert.Equal("try again", masterSync(company, "K2"))
        ' a3, inserted in the same failed run, is gone afterwards.
        Assert.Equal(0L, Servers.Query(company, "select count(*) from account_detail where unique_server_id='a3'"))
        Assert.Equal(stamp, Servers.Query(company, "select label from settings2 where name='BKW_Windows_timestamp'"))
    End Sub

    <Fact>
    Public Sub MasterSyncDeletesOnlyTheBillReceiptPairsAsked()
        Dim company = s.NewCompany("pairs")
        ' Four pairs: receipts 1 and 2 are each set against bills 10 and 20, and voucher_id is
        ' stored as r_p_v_id.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/bill_receipt_payment?company_key=K3", "[{""action_status"":""1"",""voucher_id"":""1"",""b_v_id"":""10"",""amount"":""100""},{""action_status"":""1"",""voucher_id"":""1"",""b_v_id"":""20"",""amount"":""200""},{""action_status"":""1"",""voucher_id"":""2"",""b_v_id"":""10"",""amount"":""300""},{""action_status"":""1"",""voucher_id"":""2"",""b_v_id"":""20"",""amount"":""400""}]")
        Assert.Equal("Completed... 100%", masterSync(company, "K3"))
        Assert.Equal(4L, Servers.Query(company, "select count(*) from bill_receipt_payment"))

        ' Receipt 1 against bill 10 and receipt 2 against bill 20 are removed; receipt 1 against bill 20 and receipt 2 against bill 10 stay.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/bill_receipt_payment?company_key=K3", "[{""action_status"":""0"",""voucher_id"":""1"",""b_v_id"":""10""},{""action_status"":""0"",""voucher_id"":""2"",""b_v_id"":""20""}]")
        Assert.Equal("Completed... 100%", masterSync(company, "K3"))
        ' A delete matches on both ids, so the sorted list of what remains is 1-20 and 2-10.
        Assert.Equal("1-20,2-10", Convert.ToString(Servers.Query(company, "select group_concat(r_p_v_id || '-' || b_v_id) from (select * from bill_receipt_payment order by r_p_v_id, b_v_id)")))
    End Sub

    <Fact>
    Public Sub MasterSyncTakesAUnitWithoutIsSimpleUnit()
        Dim company = s.NewCompany("units")
        ' Box has no isSimpleUnit field and Dozen has "0", yet both units must be stored.
        s.Send("POST", "http://127.0.0.1:3046/v1/mastersync/units_measure?company_key=K4", "[{""action_status"":""1"",""units_name"":""Box"",""symbol"":""bx"",""unique_server_id"":""u1""},{""action_status"":""1"",""units_name"":""Dozen"",""symbol"":""dz"",""isSimpleUnit"":""0"",""unique_server_id"":""u2""}]")
        Assert.Equal("Completed... 100%", masterSync(company, "K4"))
        Assert.Equal("Box,Dozen", Convert.ToString(Servers.Query(company, "select group_concat(units_name) from (select units_name from units_measure where unique_server_id in ('u1','u2') order by units_name)")))
    End Sub

    <Fact>
    Public Sub CloseServerStopsTheProcess()
        Try
            ' CloseServer answers before stopping, and WaitForExit allows up to 10 seconds for the
            ' process to end.
            Assert.Equal(Tuple.Create(200, "Closing"), s.Send("GET", "http://127.0.0.1:3045/CloseServer/"))
            Assert.True(s.ZalreMex.WaitForExit(10000))
        Finally
            ' The server is restarted in the Finally so later tests have it running.
            s.startZalreMex()
        End Try
    End Sub
End Class
