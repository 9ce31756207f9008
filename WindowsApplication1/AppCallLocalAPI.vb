' Talks to a helper server on the local machine over HTTP at urlForLocalAppServer. Status, version
' and shutdown requests are GET calls through callGETAPIFromLocalServr, while callLocalAPI posts a
' Hashtable serialized as JSON. startLocalServer launches the server executable from the
' application folder with elevation, then polls the status call until it answers. ResetPassword
' ties these together: it reads the company email from SQLite, makes sure the server is up and
' posts the reset request. When the server's JSON reports no error, it stores the returned
' password, encrypted, for the admin user.
Imports System.IO
Imports System.Data.SQLite
Imports System.Net
Imports Newtonsoft.Json
Imports System.Text
Public Class AppCallLocalAPI

    'Call GET API at local server. If any other application want to call local GET API they should use this function with API name e.g. "/Status/"
    Private Function callGETAPIFromLocalServr(ByVal apiName As String, ByRef rseponse As String) As Integer
        ' Returns the HTTP status code of the GET, or -1 when apiName is empty or any exception
        ' occurs. GetResponse throws for error status codes, so a 404 or 500 also comes back as -1
        ' rather than its code. rseponse is set on every path, either to the body or to an empty
        ' string.
        Dim request As HttpWebRequest

        callGETAPIFromLocalServr = 0
        Try
            If (apiName = "") Then
                rseponse = ""
                Return -1
            End If
            ' No separator is inserted here, unlike in callLocalAPI, so the name must begin with a
            ' slash.
            request = WebRequest.Create(urlForLocalAppServer & apiName)

            Using response As WebResponse = request.GetResponse()
                callGETAPIFromLocalServr = CType(response, HttpWebResponse).StatusCode

                Dim dataStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(dataStream)
                    rseponse = reader.ReadToEnd()
                End Using
            End Using

        Catch ex As Exception
            callGETAPIFromLocalServr = -1 ' -1 reperesents server is not online
            rseponse = ""
        End Try
    End Function


    'Function to  close the server
    Public Function closeServer() As Boolean
        Dim ret As Boolean = False
        Dim rseponse As String = ""
        ' Only a 200 counts as success; the -1 from an offline server, or any other code, gives
        ' False.
        If (callGETAPIFromLocalServr("/CloseServer/", rseponse) = 200) Then
            ret = True
        End If
        Return ret
    End Function

    ' Function to get the server version
    Public Function getServerVersion() As String
        Dim ret As String = ""
        Dim rseponse As String = ""
        ' An unreachable server or a non-200 result yields an empty string, which looks the same
        ' as a server returning an empty body.
        If (callGETAPIFromLocalServr("/getVersion/", rseponse) = 200) Then
            ret = rseponse
        End If
        Return ret
    End Function

    'Function for call Local server API
    Public Function callLocalAPI(ByVal localServerAPI As String, ByVal hMapToCreateJason As Hashtable, ByRef apiResponse As String) As Boolean
        callLocalAPI = False
        Dim result As String = ""

        Dim request As HttpWebRequest
        ' A "/" is added between the base URL and localServerAPI, so callers pass names without a
        ' leading slash, such as "API/ResetPassword/".
        request = WebRequest.Create(urlForLocalAppServer & "/" & localServerAPI)
        request.Method = "POST"
        request.ContentType = "Application/json"
        Dim jsonFields As String = ""
        ' Each Hashtable key becomes a JSON property, e.g. {"emailid": ..., "dbPath": ...}; the
        ' indented format only adds whitespace.
        jsonFields = JsonConvert.SerializeObject(hMapToCreateJason, Formatting.Indented)

        'Create Utf8
        Dim jsonFieldsUTF8 As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonFields)

        'Get the request stream
        Dim requestStream As Stream = request.GetRequestStream()

        'write the bytes
        requestStream.Write(jsonFieldsUTF8, 0, jsonFieldsUTF8.Length)
        ' Closing the request stream completes the body before GetResponse is called. These steps
        ' sit outside the Try, so a connection failure here propagates to the caller instead of
        ' being logged, which is why ResetPassword wraps this call in its own Try.
        requestStream.Close()

        Try
            Using reponse As WebResponse = request.GetResponse()
                If (CType(reponse, HttpWebResponse).StatusCode = HttpStatusCode.OK) Then ' we should compare the status code for all local server APIs.
                    ' If all local server APIs compare the OK status then we can put there in calling of this function 
                    Dim dataStreamResponse As Stream = reponse.GetResponseStream()
                    Using reader As New StreamReader(dataStreamResponse)
                        result = reader.ReadToEnd()
                    End Using
                    ' True only for 200 OK; any other success code leaves the result False and
                    ' apiResponse empty.
                    callLocalAPI = True
                End If
            End Using
        Catch exp As Exception
            Dim WriteLogFile As New LogFile
            ' Failures from the response, including error status codes thrown by GetResponse, are
            ' logged with localized text and not rethrown, so the caller just sees False.
            WriteLogFile.writeExceptionToLogFile(exp, convertToSecondryLanguage("1143") + vbCrLf + exp.Message + vbCrLf + convertToSecondryLanguage("1144") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1143", 1075), "Operation Failed")
        End Try
        ' apiResponse is assigned on every path that reaches here, as an empty string when nothing
        ' was read.
        apiResponse = result
    End Function

    ' Function to get the current status of the local server
    Public Function GetLocalServerStatus() As Integer
        GetLocalServerStatus = 0
        Dim rseponse As String = ""
        Try
            ' callGETAPIFromLocalServr already maps failures to -1, so -1 means offline and any
            ' other value is the HTTP status.
            GetLocalServerStatus = callGETAPIFromLocalServr("/Status/", rseponse)
        Catch ex As Exception
            GetLocalServerStatus = -1

        End Try
    End Function

    'Function to creat json obj from json string.
    Public Function readJsonFromServer(ByVal str As String) As Newtonsoft.Json.Linq.JObject
        ' In VB, comparing a string to Nothing with = treats Nothing as empty, so both null and
        ' empty input return Nothing.
        If (str = "" OrElse str = Nothing) Then
            Return Nothing
        End If

        Dim json As Newtonsoft.Json.Linq.JObject = Nothing
        Try
            ' DirectCast throws when the text parses to something other than an object, such as an
            ' array, and malformed JSON throws too. Both cases reach the Catch, which reports and
            ' logs the exception, leaving Nothing as the result.
            json = DirectCast(JsonConvert.DeserializeObject(str), Newtonsoft.Json.Linq.JObject)
        Catch ex As Exception
            Dim serverApis As New AppAPIs.ConnectServerAPIs
            serverApis.sendWindowsException(ex, "")

            Dim objWriteLogFile = New LogFile
            objWriteLogFile.writetolog("readJsonFromServer ---- " + ex.Message, False, False)
        End Try
        Return json
    End Function

    Public Function startLocalServer() As Integer
        ' -1 remains the result if starting the process fails, for example when the user declines
        ' the elevation prompt and Process.Start throws.
        startLocalServer = -1
        Dim psi As New ProcessStartInfo
        Dim proc As New Process

        Try
            Dim str As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "ZalreMex.exe")

            With psi
                .UseShellExecute = True
                .FileName = str
                .WindowStyle = ProcessWindowStyle.Normal
                ' The runas verb asks Windows for elevation and only takes effect with
                ' UseShellExecute set to True.
                .Verb = "runas"
            End With

            proc = Process.Start(psi)

            ' 200 means the process was started; it waits up to 10 s for the server to answer.
            For i As Integer = 1 To 100
                ' The loop exits as soon as the status call reaches the server; the result is set
                ' to 200 afterwards whether or not it did.
                If GetLocalServerStatus() <> -1 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            startLocalServer = 200

        Catch ex As Exception
            Dim objWriteLogFile = New LogFile
            objWriteLogFile.writeExceptionToLogFile(ex)
        End Try

    End Function

    Public Sub ResetPassword()
        Dim apiResponse As String = ""
        Dim hMap As Hashtable = New Hashtable()
        Dim companyEmailId As String = ""
        Dim db As AppDataHelper = New AppDataHelper
        Dim errorFound As Boolean = False
        Dim companyName As String = ""

        Try
            ' Only the first row of company is read. A database error is logged and leaves the
            ' email empty.
            db.openDatabase("")
            Dim dr As SQLiteDataReader = Nothing
            Dim sql As String = "SELECT * FROM company;"
            Dim cmd As SQLiteCommand = New SQLiteCommand With {
                .CommandText = sql
            }

            db.selectFromDatabase("", dr, cmd)
            If (dr.Read()) Then
                companyEmailId = dr("email_id").ToString
                companyName = dr("c_name").ToString
            End If
        Catch ex As Exception
            Dim lg As LogFile = New LogFile
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            db.closeDatabase()
        End Try

        ' When an email exists, the user must confirm with Yes before anything is sent, and the
        ' company name is included. With no email, the request goes ahead without asking and
        ' without companyname.
        If companyEmailId = "" Then
        Else
            hMap.Add("emailid", companyEmailId)
            Dim sentEmail As DialogResult = MsgBox("If you forgot admin password, Click on Yes button and we will send you new password on email id (" + companyEmailId + ")", MsgBoxStyle.YesNo)
            If sentEmail = System.Windows.Forms.DialogResult.Yes Then
            Else
                Return
            End If
            hMap.Add("companyname", companyName)
        End If

        ' The reset URL comes from the resetPasswordURL app setting when present, otherwise from a
        ' fixed default; dbPath passes the current database file to the server.
        hMap.Add("apiURL", If(System.Configuration.ConfigurationManager.AppSettings("resetPasswordURL"), "https://partnerapi.vendor.example/resetcompanypassword"))
        hMap.Add("dbPath", frmNewMainMenu.fname)
        ' An offline server is started first. startLocalServer returns 200 after launching, which
        ' lets the call proceed, or -1 on failure, which skips the reset.
        Dim status As Integer = GetLocalServerStatus()
        If status = -1 Then '-1 reperesents server is not online
            status = startLocalServer()
        End If
        If status = 200 Then
            Dim apiCalled As Boolean = False
            Try
                apiCalled = callLocalAPI("API/ResetPassword/", hMap, apiResponse)
            Catch ex As Exception
                Dim lg As LogFile = New LogFile
                lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
            If apiCalled = True Then
                If (apiResponse <> "") Then
                    Dim json As Newtonsoft.Json.Linq.JObject = readJsonFromServer(apiResponse)
                    ' When "error" is false, "data" holds the new password. It is encrypted and
                    ' stored for the admin user, and doubling single quotes keeps the encrypted
                    ' text valid inside the SQL literal.
                    If (json.Item("error").ToString.ToLower() = "false") Then
                        Try
                            db.openDatabase("")
                            If (db.nativeInsertUpdateDelete("update passwords set pwd= '" + encryptPassword(json.Item("data").ToString).Replace("'", "''") + "' where uname='admin';", False, Nothing, False)) Then
                                ' The confirmation appears only if the update reports success.
                                MsgBox("Password has been sent to the company email id " + companyEmailId)
                            End If
                        Catch ex As Exception
                            Dim lg As LogFile = New LogFile
                            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                        Finally
                            db.closeDatabase()
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
End Class
