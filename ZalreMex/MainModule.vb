Imports System.Data.SQLite
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Runs a local HTTP listener on the loopback address that serves one request at a time. The
''' module-level fields hold state shared across requests. A shutdown flag ends the serve loop. The
''' sendMail route reads its reply status and text from the resStatusCode and resString fields,
''' which the async upload functions set. Handlers for longer jobs reply first and then block the
''' listener thread with Wait() until the job finishes.
''' </summary>
Module MainModule
    Public listener As HttpListener
    ''' <summary>
    ''' Set by HttpUploadFileNew and HttpUploadDBFile, and read by the sendMail handler after Wait()
    ''' returns. The value persists between requests, so a branch that does not assign it leaves the
    ''' previous request's text in place.
    ''' </summary>
    Dim resString As String = ""
    ''' <summary>
    ''' Paired with resString. HttpUploadFileNew assigns both fields in every branch, including its
    ''' Catch. HttpUploadDBFile leaves both unchanged when the remote "error" value is present but
    ''' not "false".
    ''' </summary>
    Dim resStatusCode As Integer = 500
    Friend razorPay_code As String = Nothing

    Dim log As New LogFile
    ''' <summary>
    ''' Condition of the serve loop in ProcessRequests. The /CloseServer/ route and closeHTTPServer
    ''' set it to True, and the loop then exits after the current request.
    ''' </summary>
    Dim closeServer As Boolean = False
    Dim generateLogs As Boolean = False

    ''' <summary>
    ''' Default base for the fetch routes, replaceable by the dataAPI_URL app setting. Endpoint
    ''' names are appended directly, so the value must end with "/". For example,
    ''' "item?company_key=K" becomes ".../v1/item?company_key=K".
    ''' </summary>
    Dim dataAPI_URL As String = "http://data.example/v1/"

    Public Sub Main()
        Dim Prefixes() As String = {"/API/ResetPassword/", "/API/sendMail/", "/Status/", "/API/UploadDB/", "/API/FetchOperations/", "/API/FetchOperationsAndUploadDB/", "/HttpListener/", "/getVersion/", "/CloseServer/"}
        ' AppSettings returns Nothing for a missing key, so the two-argument If keeps the built-in
        ' default unless the setting exists. The next line applies the same rule to its own
        ' setting.
        dataAPI_URL = If(System.Configuration.ConfigurationManager.AppSettings("dataAPI_URL"), dataAPI_URL)
        baseHTTPS_URLForBKWeb = If(System.Configuration.ConfigurationManager.AppSettings("baseHTTPS_URLForBKWeb"), baseHTTPS_URLForBKWeb)
        ' The tray entry point runs on its own thread in a single-threaded apartment, as Windows
        ' Forms UI code requires. Marking the thread as background means it does not keep the
        ' process alive once Main returns.
        Dim tray As New Threading.Thread(AddressOf NotificationTray.Main)
        tray.SetApartmentState(Threading.ApartmentState.STA)
        tray.IsBackground = True
        tray.Start()

        ' Blocks for the life of the server. Main returns only after the serve loop ends or the
        ' listener fails to start.
        ProcessRequests(Prefixes)
    End Sub

    ''' <summary>
    ''' Registers every prefix on a new listener and then loops. Each iteration waits for one
    ''' request, dispatches it by HTTP method and exact RawUrl, writes the reply, and closes the
    ''' response in Finally. Only an HttpListenerException from outside the per-request Try ends the
    ''' method early; either way the listener is closed on the way out.
    ''' </summary>
    Private Sub ProcessRequests(prefixes() As String)
        If Not HttpListener.IsSupported Then
            Console.WriteLine("Windows XP SP2, Server 2003, or higher is required to use the HttpListener class.")
            Return
        End If

        ' URI prefixes are required, 
        ' for example http://contoso.com:8080/index/.
        If prefixes Is Nothing OrElse prefixes.Length = 0 Then
            Throw New ArgumentException("prefixes")
        End If

        Dim MyUrl As String = "http://127.0.0.1:3045"
        listener = New HttpListener
        ' Add the prefixes.
        For Each s As String In prefixes
            listener.Prefixes.Add(MyUrl & s)
        Next

        Try
            listener.Start()
            Console.WriteLine("Listening...")
            Dim totalConnections As Integer = 10
            Dim currentConnection As Integer = 1


            ' Requests are handled strictly one after another. A slow handler, such as one waiting
            ' on an upload, delays every later request.
            While (closeServer = False)
                ' Both variables are reset each pass, so the Finally block closes only the
                ' response obtained in this iteration.
                Dim resp As HttpListenerResponse = Nothing
                Dim req As HttpListenerRequest = Nothing
                Try
                    ' Note: The GetContext method blocks while waiting for a request.
                    Dim context As HttpListenerContext = listener.GetContext()
                    req = context.Request


                    If req.HttpMethod = "GET" Then

#Region "Functionality to check server is running or not"
                        ' Liveness probe that always answers 200 with "Success".
                        If req.RawUrl = "/Status/" Then
                            resp = context.Response
                            Dim responseString = "Success"
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(responseString)
                            resp.ContentLength64 = buffer.Length
                            log.writetolog("Status " & responseString)
                            resp.StatusCode = 200
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)
                        End If

                        ' Reports the assembly version from My.Application.Info as plain text with
                        ' status 200.
                        If req.RawUrl = "/getVersion/" Then
                            resp = context.Response
                            Dim responseString = My.Application.Info.Version.ToString()
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(responseString)
                            resp.ContentLength64 = buffer.Length
                            log.writetolog("Version " & responseString)
                            resp.StatusCode = 200
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)
                        End If

                        ' Writes "Closing" before stopping, so the client gets its reply. It then
                        ' stops the listener, sets the flag that ends the loop, and kills the
                        ' first process found under the name "ZalreMex". Any failure in these
                        ' steps is logged, and the loop still sees the flag.
                        If req.RawUrl = "/CloseServer/" Then
                            Try
                                resp = context.Response
                                Dim responseString = "Closing"
                                Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(responseString)
                                resp.ContentLength64 = buffer.Length
                                log.writetolog("Closing Server " & responseString)
                                resp.StatusCode = 200
                                Dim output As System.IO.Stream = resp.OutputStream
                                output.Write(buffer, 0, buffer.Length)
                                listener.Stop()
                                closeServer = True
                                Dim bkServer() As Process = Process.GetProcessesByName("ZalreMex")
                                bkServer(0).Kill()
                            Catch ex As Exception
                                log.writetolog("Exception:- Closing Server " & ex.Message, True)
                            End Try
                        End If
#End Region

                    End If

                    ' Every POST route reads the whole body as text. An empty body skips all work,
                    ' leaving the route's initial status (403) and an empty or preset reply.
                    If req.HttpMethod = "POST" Then
                        '' Take input
                        If req.RawUrl = "/API/UploadDB/" Then
                            log.writetolog("Uploading DB...")
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim res As String = ""
                            Dim resStatus As Integer = 403
                            resp.StatusCode = resStatus

                            If str <> "" Then
                                Dim json = AppExportImport.readJson(str)
                                ' Validation rewrites json("logPath") in place and deletes any
                                ' existing file there. The upload later writes its response to
                                ' that rewritten path.
                                If ValidateAttributesToUploadDB(json) = True Then
                                    Dim resString = "Done"
                                    Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(resString)
                                    resp.ContentLength64 = buffer.Length
                                    resp.StatusCode = 200
                                    Dim output As System.IO.Stream = resp.OutputStream
                                    output.Write(buffer, 0, buffer.Length)

                                    Try
                                        ' Blocks the listener thread until the upload task
                                        ' completes. The response already written is closed only
                                        ' in Finally, after the wait.
                                        HttpUploadDBFile(json).Wait()
                                    Catch ex As Exception
                                        log.writetolog("Exception:- Uploading DB...   " & ex.Message)
                                        res = "Method not allowed"
                                    End Try
                                End If

                            End If
                        End If
                        ' Unlike UploadDB, this route waits for the remote call before replying.
                        ' For example, a remote body of {"error":"false",...} gives status 200
                        ' with that JSON as the reply text. A validation failure gives 400
                        ' "Attribute missing.", and an empty request body gives 403 with an empty
                        ' reply.
                        If req.RawUrl = "/API/sendMail/" Then
                            log.writetolog("Sending Mail...")
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim res As String = ""
                            Dim resStatus As Integer = 403

                            If str <> "" Then
                                Dim json = AppExportImport.readJson(str)

                                Try
                                    If ValidateAttributesTosendEmail(json) = True Then
                                        HttpUploadFileNew(json).Wait()
                                        ' These fields were just set by HttpUploadFileNew. They
                                        ' are read here only after Wait() has returned, so they
                                        ' belong to this request.
                                        res = resString
                                        resStatus = resStatusCode
                                    Else
                                        res = "Attribute missing."
                                        ' The BadRequest enum value converts to the integer 400.
                                        resStatus = HttpStatusCode.BadRequest
                                    End If
                                Catch ex As Exception
                                    log.writetolog("Exception:- Sending Mail...   " & ex.Message)
                                    res = "Method not allowed"
                                    ' Reached for any exception during validation or the upload.
                                    ' This includes a missing JSON key and the AggregateException
                                    ' that Wait() raises when the task faults.
                                    resStatus = 502
                                End Try
                            End If
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(res)
                            resp.ContentLength64 = buffer.Length
                            resp.StatusCode = resStatus
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)

                        End If

                        ' ResetPassword sets resStatus through its ByRef parameter. If it throws
                        ' before doing so, for example on a missing apiURL key, the route replies
                        ' 403 with "Method not allowed".
                        If req.RawUrl = "/API/ResetPassword/" Then
                            log.writetolog("Password reset")
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim res As String = ""
                            Dim resStatus As Integer = 403

                            If str <> "" Then
                                Dim json = AppExportImport.readJson(str)
                                Try
                                    res = ResetPassword(json, resStatus)
                                Catch ex As Exception
                                    log.writetolog("Exception:- Password reset   " & ex.Message)
                                    res = "Method not allowed"
                                End Try
                            End If
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(res)
                            resp.ContentLength64 = buffer.Length
                            resp.StatusCode = resStatus
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)

                        End If

                        ' Diagnostic echo. It returns the method, raw URL, content type, query
                        ' string and raw body wrapped in a minimal HTML page, always with status
                        ' 200.
                        If req.RawUrl = "/HttpListener/" Then
                            ' Obtain a response object.
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim responseString As String = "<HTML><BODY>Method:- " & req.HttpMethod & " RawUrl:- " & req.RawUrl & " ContentType:- " & req.ContentType & " QueryString:- " & req.QueryString.ToString() & " str:- " & str & "</BODY></HTML>"
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(responseString)
                            ' Get a response stream and write the response to it.
                            resp.ContentLength64 = buffer.Length
                            resp.StatusCode = 200
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)

                        End If

                        ' Makes eight sequential GET calls to dataAPI_URL, each filtered by the
                        ' request's company_key, and appends each reply to the log file.
                        ' CommunicateWithAPIs catches its own failures and returns an error text,
                        ' so failed calls still end in "Done" with 200. Only a missing company_key
                        ' (a NullReferenceException on ToString) reaches the Catch.
                        If req.RawUrl = "/API/FetchOperations/" Then
                            log.writetolog("Fetch Operations")
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim res As String = ""
                            Dim resStatus As Integer = 403

                            If str <> "" Then
                                Dim json = AppExportImport.readJson(str)
                                Try
                                    log.writetologFile("accountdetail :-  " & CommunicateWithAPIs(dataAPI_URL & "accountdetails?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("item :-  " & CommunicateWithAPIs(dataAPI_URL & "item?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("service :-  " & CommunicateWithAPIs(dataAPI_URL & "service?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("unitsmeasure :-  " & CommunicateWithAPIs(dataAPI_URL & "unitsmeasure?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("warehouse :-  " & CommunicateWithAPIs(dataAPI_URL & "warehouse?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("stock :-  " & CommunicateWithAPIs(dataAPI_URL & "stock?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("itemcategory :-  " & CommunicateWithAPIs(dataAPI_URL & "itemcategory?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    log.writetologFile("itemsubcategory :-  " & CommunicateWithAPIs(dataAPI_URL & "itemsubcategory?company_key=" & json("company_key").ToString(), "Get", log), False)
                                    res = "Done"
                                    resStatus = 200
                                Catch ex As Exception
                                    log.writetolog("Exception:- Password reset   " & ex.Message)
                                    res = "Method not allowed"
                                End Try
                            End If
                            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(res)
                            resp.ContentLength64 = buffer.Length
                            resp.StatusCode = resStatus
                            Dim output As System.IO.Stream = resp.OutputStream
                            output.Write(buffer, 0, buffer.Length)

                        End If


                        ' Follows the UploadDB pattern: it presets 403, replies "Done" with 200
                        ' once validation passes, and then does the work on the listener thread.
                        ' The work's outcome does not reach this client.
                        If req.RawUrl = "/API/FetchOperationsAndUploadDB/" Then
                            log.writetolog("Uploading FetchOperationsAndUploadDB...")
                            resp = context.Response

                            Dim inputStream As Stream = req.InputStream
                            Dim reader As New StreamReader(inputStream)
                            Dim str As String = ""
                            str = reader.ReadToEnd()

                            Dim res As String = ""
                            Dim resStatus As Integer = 403
                            resp.StatusCode = resStatus

                            ' Created for every request on this route, including those with an
                            ' empty body.
                            Dim bkAuthObj As New AppServerAPIs()

                            If str <> "" Then
                                Dim json = AppExportImport.readJson(str)
                                If ValidateAttributesToUpdateDB(json) = True Then
                                    Dim resString = "Done"
                                    Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(resString)
                                    resp.ContentLength64 = buffer.Length
                                    resp.StatusCode = 200
                                    Dim output As System.IO.Stream = resp.OutputStream
                                    output.Write(buffer, 0, buffer.Length)

                                    Try
                                        ' The global company key and database path are assigned
                                        ' before the call, so any code reading them during it sees
                                        ' this request's values. The call itself receives only the
                                        ' rewritten log path.
                                        GlobalDefines.BKWeb_Company_Key = json("company_key").ToString()
                                        GlobalDefines.dbFile = json("db_file").ToString()
                                        bkAuthObj.fetchJsonFromMasterAPIAndUpdateDB(json("logPath").ToString())
                                    Catch ex As Exception
                                        log.writetolog("Exception:- Uploading FetchOperationsAndUploadDB...   " & ex.Message)
                                        res = "Method not allowed"
                                    End Try
                                End If

                            End If
                        End If


                    End If

                Catch e As Exception
                    ' Any per-request failure, including the one a pending GetContext raises after
                    ' the listener is stopped, is logged here and the loop continues to its
                    ' condition check.
                    log.writetolog("Exception:- Waiting For Response   " & e.Message)
                Finally
                    ' When no handler matched, resp is still Nothing and the context's response is
                    ' left unclosed.
                    If resp IsNot Nothing Then
                        resp.Close()
                    End If
                End Try

            End While
        Catch ex As HttpListenerException
            ' Reached when Start fails, for example because the port or prefix is already taken.
            ' It can also be reached if the exception escapes the inner handler.
            log.writetolog("Exception:- starting server   " & ex.Message)
        Finally
            listener.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stops the listener and sets the loop flag. A GetContext call that is blocked at that moment
    ''' fails, its exception is logged by the inner Catch, and the loop then exits. The str argument
    ''' is not used.
    ''' </summary>
    Function closeHTTPServer(ByVal str As String) As Boolean
        listener.Stop()
        closeServer = True
        Return True
    End Function

    ''' <summary>
    ''' Posts {"emailid", "companyname"} as indented JSON to the request's apiURL and returns the
    ''' reply body. The result is the body text on status 200, an empty string on other 2xx codes,
    ''' and the exception message with status 500 when sending or receiving throws. Reads of the
    ''' incoming JSON keys happen before the Try, so a missing key throws to the caller.
    ''' </summary>
    Private Function ResetPassword(jason As JObject, ByRef ReturnStatus As Integer) As String
        Dim res As String = ""

        Dim request As HttpWebRequest = WebRequest.Create(jason("apiURL").ToString())
        request.Method = "POST"
        request.ContentType = "Application/json"

        Dim postData As New Hashtable()
        postData.Add("emailid", jason("emailid").ToString())
        postData.Add("companyname", jason("companyname").ToString())
        Dim postString As String = ""

        ' The Hashtable serialises to a JSON object with one property per entry. Key order follows
        ' the Hashtable's enumeration, not the order of insertion.
        postString = JsonConvert.SerializeObject(postData, Formatting.Indented)
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postString)

        Try
            Dim os As Stream = request.GetRequestStream()

            os.Write(byteArray, 0, byteArray.Length)
            os.Close()

            ' HttpWebRequest raises WebException for non-success statuses, so a 4xx or 5xx reply
            ' lands in the Catch and is reported as 500.
            Dim response As WebResponse = request.GetResponse()
            ' The status is recorded before the OK check, so a 2xx code other than 200 is passed
            ' back along with an empty result.
            ReturnStatus = CType(response, HttpWebResponse).StatusCode
            If (CType(response, HttpWebResponse).StatusCode = HttpStatusCode.OK) Then
                Dim responseStream As Stream = response.GetResponseStream()
                ' returns JSON
                Dim reader As New StreamReader(responseStream)
                Dim str As String = reader.ReadToEnd()
                If str <> "" Then
                    Dim responseString As String = str
                    res = responseString
                    log.writetolog("Response:- Password reseting  " & res)
                End If

            End If
        Catch e As Exception
            res = e.Message
            log.writetolog("Exception:- Password reseting " & res)
            ReturnStatus = 500
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Returns True exactly when the JSON has an apiURL property.
    ''' </summary>
    Private Function ValidateAttributesForRazorPay_Oauth(json As JObject) As Boolean

        If json("apiURL") Is Nothing Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Keeps the request's log file inside the program's folder, where the desktop program reads it.
    ''' </summary>
    Private Sub keepLogPathInProgramFolder(json As JObject)
        ' Keeps only the file name from the requested path and places it in a fixed subfolder of
        ' the user's Documents folder. For example, "C:\a\b\run.log" becomes
        ' "<Documents>\BookKeeperApp\run.log".
        json("logPath") = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", IO.Path.GetFileName(json("logPath").ToString()))
    End Sub

    ''' <summary>
    ''' Requires apiURL, username, logPath and db_file, and db_file must exist on disk. The order
    ''' matters: logPath is rewritten and any file already at that path is deleted before db_file is
    ''' checked, so a request rejected for db_file still removes that file. An "Is Nothing" test
    ''' catches only absent keys; a key present with a JSON null value passes it.
    ''' </summary>
    Private Function ValidateAttributesToUploadDB(json As JObject) As Boolean

        If json("apiURL") Is Nothing Then
            Return False
        End If
        If json("username") Is Nothing Then
            Return False
        End If

        If json("logPath") Is Nothing Then
            Return False
        End If
        keepLogPathInProgramFolder(json)

        ' Deletes any earlier file at the log path, so the file there afterwards is the one
        ' written by this request's upload.
        If System.IO.File.Exists(json("logPath").ToString()) Then
            System.IO.File.Delete(json("logPath").ToString())
        End If

        If json("db_file") Is Nothing Then
            Return False
        End If
        log.writetolog("Validate Upload DB File Path " & json("db_file").ToString())
        If System.IO.File.Exists(json("db_file").ToString()) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Applies the same steps and side effects as ValidateAttributesToUploadDB, except that it
    ''' requires company_key instead of apiURL and username.
    ''' </summary>
    Private Function ValidateAttributesToUpdateDB(json As JObject) As Boolean

        If json("company_key") Is Nothing Then
            Return False
        End If

        If json("logPath") Is Nothing Then
            Return False
        End If
        keepLogPathInProgramFolder(json)

        If System.IO.File.Exists(json("logPath").ToString()) Then
            System.IO.File.Delete(json("logPath").ToString())
        End If

        If json("db_file") Is Nothing Then
            Return False
        End If
        log.writetolog("Validate Upload DB File Path " & json("db_file").ToString())
        If System.IO.File.Exists(json("db_file").ToString()) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks for eleven fields and that filePath exists on disk, then requires logPath last. Here
    ''' logPath is rewritten into the Documents subfolder but no existing file is deleted.
    ''' </summary>
    Private Function ValidateAttributesTosendEmail(json As JObject) As Boolean

        If json("apiURL") Is Nothing Then
            Return False
        End If
        If json("customer_emailid") Is Nothing Then
            Return False
        End If
        If json("mail_subject") Is Nothing Then
            Return False
        End If
        If json("mail_body") Is Nothing Then
            Return False
        End If
        If json("from_alias") Is Nothing Then
            Return False
        End If
        If json("reply_to") Is Nothing Then
            Return False
        End If
        If json("company_name") Is Nothing Then
            Return False
        End If
        If json("cc") Is Nothing Then
            Return False
        End If
        If json("bcc") Is Nothing Then
            Return False
        End If
        If json("fileParameterName") Is Nothing Then
            Return False
        End If
        If json("filePath") Is Nothing Then
            Return False
        End If
        log.writetolog("Validate Send Email File Path " & json("filePath").ToString())
        If System.IO.File.Exists(json("filePath").ToString()) = False Then
            Return False
        End If

        If json("logPath") Is Nothing Then
            Return False
        End If
        keepLogPathInProgramFolder(json)

        Return True
    End Function

    ''' <summary>
    ''' Builds a multipart body by hand: eight text fields, each preceded by a boundary line, then
    ''' one file part, then the closing boundary. The file part's filename is the full local path
    ''' and its Content-Type is multipart/form-data. An error reply whose JSON "error" value is
    ''' "false" is treated as status 200. If a WebException carries no response, ReturnStatus is
    ''' left unchanged and the result is "".
    ''' </summary>
    Private Function HttpUploadFile(json As JObject, ByRef ReturnStatus As Integer) As String

        Dim url As String = json("apiURL").ToString()
        Dim filePath As String = json("filePath").ToString()
        Dim paramName As String = json("fileParameterName").ToString()
        Dim contentType As String = "multipart/form-data"
        Dim postData As New Collections.Specialized.NameValueCollection()
        postData.Add("customer_emailid", json("customer_emailid").ToString())
        postData.Add("mail_subject", json("mail_subject").ToString())
        postData.Add("mail_body", json("mail_body").ToString())
        postData.Add("from_alias", json("from_alias").ToString())
        postData.Add("reply_to", json("reply_to").ToString())
        postData.Add("company_name", json("company_name").ToString())
        postData.Add("cc", json("cc").ToString())
        postData.Add("bcc", json("bcc").ToString())

        Dim boundary As String = "---------------------------"
        ' Each part starts with CRLF, "--", the boundary and CRLF. The closing trailer below adds
        ' "--" after the boundary, which marks the end of the multipart body.
        Dim boundaryBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Environment.NewLine & "--" & boundary & Environment.NewLine)
        Dim request As HttpWebRequest = WebRequest.Create(url)
        request.ContentType = "multipart/form-data; boundary=" & boundary
        request.Method = "POST"
        ' Set up the response object
        Dim resp As WebResponse = Nothing
        request.KeepAlive = True
        Using rs As Stream = request.GetRequestStream()
            Dim formDataTemplate As String = "Content-Disposition: form-data; name=""{0}""{1}{1}{2}"
            For Each key As String In postData.Keys
                rs.Write(boundaryBytes, 0, boundaryBytes.Length)
                Dim formItem As String = String.Format(formDataTemplate, key, Environment.NewLine, postData(key))
                Dim formItemBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(formItem)
                rs.Write(formItemBytes, 0, formItemBytes.Length)
            Next
            rs.Write(boundaryBytes, 0, boundaryBytes.Length)

            Dim headerTemplate As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""{2}Content-Type: {3}{2}{2}"
            Dim header As String = String.Format(headerTemplate, paramName, filePath, Environment.NewLine, contentType)
            Dim headerbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(header)
            rs.Write(headerbytes, 0, headerbytes.Length)

            Using inputFile As New FileStream(filePath, FileMode.Open, IO.FileAccess.Read)
                ' An upper bound of 4096 allocates 4097 bytes. Each loop pass copies at most that
                ' many bytes, and the loop ends when Read returns 0.
                Dim buffer As Byte() = New Byte(4096) {}
                Dim bytesRead As Integer = inputFile.Read(buffer, 0, buffer.Length)
                Do While (bytesRead > 0)
                    rs.Write(buffer, 0, bytesRead)
                    bytesRead = inputFile.Read(buffer, 0, buffer.Length)
                Loop
            End Using

            Dim trailer As Byte() = System.Text.Encoding.ASCII.GetBytes(Environment.NewLine & "--" & boundary & "--" & Environment.NewLine)
            rs.Write(trailer, 0, trailer.Length)
        End Using

        ' Actually preform the request
        Dim result As String = ""
        Try
            resp = request.GetResponse

            ' Get the stream associated with the response.
            Using receiveStream As Stream = resp.GetResponseStream

                ' Pipes the stream to a higher level stream reader with the required encoding format. 
                Using readStream As New StreamReader(receiveStream)
                    Dim responseString = readStream.ReadToEnd()
                    result = responseString
                    ReturnStatus = CType(resp, HttpWebResponse).StatusCode
                    Debug.Write(responseString)
                End Using
            End Using

        Catch ex As WebException
            ' Non-success statuses arrive as a WebException. When the server sent a body, it is
            ' still read and returned as the result.
            resp = ex.Response
            If Not resp Is Nothing Then
                Using sr As New StreamReader(resp.GetResponseStream())
                    Dim responseString = sr.ReadToEnd()
                    Debug.Write(responseString)
                    result = responseString

                    Dim jsonResp = AppExportImport.readJson(result)
                    If jsonResp("error").ToString().ToLower() = "false" Then
                        ReturnStatus = 200
                    Else
                        ReturnStatus = CType(resp, HttpWebResponse).StatusCode
                    End If

                End Using
                resp.Close()
            End If
        Finally
            request = Nothing
        End Try
        Return result

    End Function
    ''' <summary>
    ''' Sends one request and returns the response body as text, logging it through o. Any
    ''' exception, including the WebException raised for non-success statuses, is swallowed and
    ''' reported as the fixed text "Error in CommunicateWithAPIs.", so callers can detect failure
    ''' only by comparing against that text. The ByRef parameters are never reassigned.
    ''' </summary>
    Public Function CommunicateWithAPIs(ByRef url As String, method As String, ByRef o As LogFile, Optional ByRef headers As Hashtable = Nothing, Optional ByRef body As String = "", Optional isacceptheader_required As Boolean = False, Optional isBasicAuthentication As Boolean = False, Optional userName As String = "", Optional password As String = "", Optional ContentType As String = "application/json", Optional bodyDataHashMap As Hashtable = Nothing) As String
        Dim response As String = ""
        Try
            ' This setting is process-wide, so from here on every later connection made through
            ' ServicePointManager is limited to TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Dim request As HttpWebRequest
            If isBasicAuthentication = True Then
                Dim requestUri = New Uri(url)
                request = WebRequest.Create(requestUri)
                Dim credential As New System.Net.NetworkCredential(userName, password)
                Dim credCache As New System.Net.CredentialCache()
                ' The credential cache is keyed on this exact URI with the "Basic" scheme, so the
                ' credentials apply only to requests for that address.
                credCache.Add(requestUri, "Basic", credential)
                request.Credentials = credCache
            Else
                request = WebRequest.Create(url)
            End If


            request.Method = method
            request.ContentType = ContentType
            If isacceptheader_required = True Then
                request.Accept = "application/json"
            End If

            ' Uses HTTP/1.0 without keep-alive, so each call opens and closes its own connection.
            request.ProtocolVersion = HttpVersion.Version10
            request.KeepAlive = False
            If Not headers Is Nothing Then
                For Each header As DictionaryEntry In headers
                    ' Values are accessed late-bound, so each Hashtable value must expose
                    ' header_key and header_value members, or the call throws and is caught as a
                    ' general failure.
                    request.Headers.Add(header.Value.header_key, header.Value.header_value)
                Next
            End If
            Dim requestWriter As StreamWriter
            ' Form encoding takes precedence over body when both are given.
            If ContentType = "application/x-www-form-urlencoded" AndAlso Not IsNothing(bodyDataHashMap) Then
                Dim postData As String = ""
                For Each item In bodyDataHashMap.Keys
                    ' Pairs are joined with "&" without URL-encoding. For example, entries a=1 and
                    ' b=2 give "a=1&b=2" or "b=2&a=1", depending on Hashtable order. The result is
                    ' then sent as ASCII.
                    postData += IIf(postData = "", "", "&") & item & "=" & bodyDataHashMap(item)
                Next
                Dim byteArray As Byte() = Encoding.ASCII.GetBytes(postData)
                request.ContentLength = byteArray.Length
                Using dataStream = request.GetRequestStream()
                    dataStream.Write(byteArray, 0, byteArray.Length)
                End Using
            ElseIf body <> "" Then
                requestWriter = New StreamWriter(request.GetRequestStream())
                requestWriter.Write(body)
                requestWriter.Flush()
                requestWriter.Close()
            End If

            Using responsestream As HttpWebResponse = request.GetResponse()
                Using sr As StreamReader = New StreamReader(responsestream.GetResponseStream())
                    response = sr.ReadToEnd()
                    o.writetolog("CommunicateWithAPIs response:- " & response)
                End Using
            End Using

        Catch ex As Exception
            response = "Error in CommunicateWithAPIs."
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Loads the whole file into memory and posts it as "invoice_file", with the full local path as
    ''' its filename, alongside eight text fields. If the reply's "error" value is "false" (any
    ''' case), the status becomes 200. Any other value keeps the remote status, and a reply with no
    ''' "error" key becomes 405. The raw reply, or on exception the JSON-quoted message, is written
    ''' to logPath. Errors that occur before the Try, such as a missing file, fault the task, and
    ''' the caller's Wait() rethrows them.
    ''' </summary>
    Private Async Function HttpUploadFileNew(json As JObject) As Task


        Dim url As String = json("apiURL").ToString()

        Dim fs = New FileStream(json("filePath").ToString(), FileMode.Open, FileAccess.Read)
        ' An upper bound of Length - 1 gives an array of exactly Length bytes. CInt limits this to
        ' files whose size fits in an Integer.
        Dim buffer = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(buffer, 0, buffer.Length)
        fs.Close()

        Dim filecontent As HttpContent = New ByteArrayContent(buffer)

        ' Add parameters & file, name, ServerFilename
        Dim content = New MultipartFormDataContent()
        content.Add(New StringContent(json("customer_emailid").ToString()), "customer_emailid")
        content.Add(New StringContent(json("mail_subject").ToString()), "mail_subject")
        content.Add(New StringContent(json("mail_body").ToString()), "mail_body")
        content.Add(New StringContent(json("from_alias").ToString()), "from_alias")
        content.Add(New StringContent(json("reply_to").ToString()), "reply_to")
        content.Add(New StringContent(json("company_name").ToString()), "company_name")
        content.Add(New StringContent(json("cc").ToString()), "cc")
        content.Add(New StringContent(json("bcc").ToString()), "bcc")
        content.Add(filecontent, "invoice_file", json("filePath").ToString())

        Dim client As New System.Net.Http.HttpClient()
        Try
            Dim response = Await client.PostAsync(url, content)
            Dim ResponseString = Await response.Content.ReadAsStringAsync()
            Dim jsonResp = AppExportImport.readJson(ResponseString)
            log.writetolog("Response:- Http Upload New File " & ResponseString)
            If jsonResp("error") IsNot Nothing Then
                If jsonResp("error").ToString().ToLower() = "false" Then
                    resStatusCode = 200
                    resString = ResponseString
                Else
                    resStatusCode = response.StatusCode
                    resString = ResponseString
                End If
            Else
                resStatusCode = 405
                resString = "Method not allowed"
            End If
            ' Overwrites the log file with the raw reply, whether the reply reports success or
            ' failure.
            System.IO.File.WriteAllText(json("logPath").ToString(), ResponseString)
        Catch ex As System.Exception
            resStatusCode = 502
            resString = ex.Message
            log.writetolog("Exception:- Http Upload New File " & resString)
            ' The message is JSON-serialised, so the file holds a quoted string. For example,
            ' Timeout is written as "Timeout" with the quotes.
            System.IO.File.WriteAllText(json("logPath").ToString(), JsonConvert.SerializeObject(resString))
        End Try

    End Function

    ''' <summary>
    ''' Posts the database file as "db_file", with its full path as the filename, together with the
    ''' username field. The reply or the exception text is then written to logPath, which is the
    ''' only place the UploadDB client can learn the outcome. Any exception inside the Try,
    ''' including one from parsing a reply that is not JSON, sets 502.
    ''' </summary>
    Private Async Function HttpUploadDBFile(json As JObject) As Task

        Dim url As String = json("apiURL").ToString()

        Dim fs = New FileStream(json("db_file").ToString(), FileMode.Open, FileAccess.Read)
        Dim buffer = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(buffer, 0, buffer.Length)
        fs.Close()

        Dim filecontent As HttpContent = New ByteArrayContent(buffer)

        ' Add parameters & file, name, ServerFilename
        Dim content = New MultipartFormDataContent()
        content.Add(New StringContent(json("username").ToString()), "username")
        content.Add(filecontent, "db_file", json("db_file").ToString())

        Dim client As New System.Net.Http.HttpClient()
        Try

            Dim response = Await client.PostAsync(url, content)
            Dim ResponseString = Await response.Content.ReadAsStringAsync()
            Dim jsonResp = AppExportImport.readJson(ResponseString)
            log.writetolog("Response:- Http Upload DB " & ResponseString)
            ' When "error" is present but not "false", neither shared field is assigned, so both
            ' keep their previous values.
            If jsonResp("error") IsNot Nothing Then
                If jsonResp("error").ToString().ToLower() = "false" Then
                    resStatusCode = 200
                    resString = ResponseString
                End If
            Else
                resStatusCode = 405
                resString = "Method not allowed"
            End If
            System.IO.File.WriteAllText(json("logPath").ToString(), ResponseString)
        Catch ex As System.Exception
            resStatusCode = 502
            resString = ex.Message
            log.writetolog("Exception:- Http Upload DB " & resString)
            System.IO.File.WriteAllText(json("logPath").ToString(), JsonConvert.SerializeObject(resString))
        End Try

    End Function
End Module
