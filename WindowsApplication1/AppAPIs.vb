Imports System.Globalization
Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Holds the general HTTP helper, the version comparison, the request and response structures, and
''' the classes that call the licensing, update, feedback and analytics endpoints. These classes
''' read and write module-level globals such as LicenseVerified, isInternetWorking, deviceId and the
''' partner and version fields, so the order of calls affects what the UI shows.
''' </summary>
Module AppAPIs
    ''' <summary>
    ''' Passed with a message key to getErrorCode to build the "ERRCODE:" text that appears in this
    ''' module's failure message boxes.
    ''' </summary>
    Public Const AppAPIs_FormCode As Integer = 1062
    ''' <summary>
    ''' Returned by DEVICE_TYPE and compared as text with the "os_type" field in
    ''' getWindowsLatestVersion, so a Windows reply must carry this same number.
    ''' </summary>
    Public Const WindowsDeviceType As Integer = 3
    Public Const MacDeviceType As Integer = 4

    ''' <summary>
    ''' Sends one request and returns the response body as text. On any exception it returns the
    ''' fixed text "Error in CommunicateWithAPIs." and logs it, so callers can tell failure only by
    ''' that text, because no status code is returned. The ByRef parameters are never reassigned. A
    ''' body is sent only in one of two ways: as a form built from bodyDataHashMap, or as raw body
    ''' text when that text is not empty.
    ''' </summary>
    Public Function CommunicateWithAPIs(ByRef url As String, method As String, ByRef lf As LogFile, _
                                        Optional ByRef headers As Hashtable = Nothing, _
                                        Optional ByRef body As String = "", _
                                        Optional isacceptheader_required As Boolean = False, _
                                        Optional isBasicAuthentication As Boolean = False, _
                                        Optional userName As String = "", _
                                        Optional password As String = "", _
                                        Optional ContentType As String = "application/json", _
                                        Optional bodyDataHashMap As Hashtable = Nothing) As String
        Dim responseText As String = ""
        Dim request As HttpWebRequest
        Dim requestUri As Uri
        Dim credential As NetworkCredential
        Dim credentials As CredentialCache
        Dim postData As String
        Dim postBytes As Byte()
        Try
            ' Sets TLS 1.2 on the process-wide ServicePointManager. Every later HttpWebRequest in
            ' the process uses it, not only this call.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            If isBasicAuthentication Then
                ' With basic authentication, the credential is stored in a CredentialCache under
                ' this exact URI and the "Basic" scheme, so it is offered only for that URI and
                ' scheme. The Else branch sends no credentials.
                requestUri = New Uri(url)
                request = WebRequest.Create(requestUri)
                credential = New NetworkCredential(userName, password)
                credentials = New CredentialCache()
                credentials.Add(requestUri, "Basic", credential)
                request.Credentials = credentials
            Else
                request = WebRequest.Create(url)
            End If
            request.Method = method
            request.ContentType = ContentType
            If isacceptheader_required Then request.Accept = "application/json"
            ' HTTP/1.0 without keep-alive opens a fresh connection for each call and drops it
            ' after the response, so no connection is reused between calls.
            request.ProtocolVersion = HttpVersion.Version10
            request.KeepAlive = False
            ' The Hashtable keys are ignored. Each value is read through late binding for
            ' header_key and header_value, as structHeader provides. A value without those members
            ' throws, and the call then returns the error text.
            If headers IsNot Nothing Then
                For Each header As DictionaryEntry In headers
                    request.Headers.Add(header.Value.header_key, header.Value.header_value)
                Next
            End If
            ' Builds the form body by joining key=value pairs with "&" in the Hashtable's own
            ' enumeration order, with no URL encoding. For example, a=1 and b=2 give "a=1&b=2" or
            ' "b=2&a=1". If the content type is form-encoded but the map is Nothing, the raw body
            ' branch below is used instead.
            If ContentType = "application/x-www-form-urlencoded" AndAlso Not IsNothing(bodyDataHashMap) Then
                postData = ""
                For Each key In bodyDataHashMap.Keys
                    postData += IIf(postData = "", "", "&") & key & "=" & bodyDataHashMap(key)
                Next
                ' ASCII encoding turns every non-ASCII character into "?". ContentLength is set
                ' from the encoded byte count so it matches what is written.
                postBytes = Encoding.ASCII.GetBytes(postData)
                request.ContentLength = postBytes.Length
                Using requestStream As Stream = request.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using
            ElseIf body <> "" Then
                ' No ContentLength is set on this path. Closing the writer also closes the request
                ' stream, which has to happen before GetResponse is called.
                Dim writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
                writer.Flush()
                writer.Close()
            End If
            ' GetResponse throws a WebException for non-success status codes. Such responses
            ' therefore reach the Catch and produce the fixed error text rather than the server's
            ' body.
            Using response As HttpWebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream())
                    responseText = reader.ReadToEnd()
                    ' The whole response body is logged on every successful call.
                    lf.writetolog("CommunicateWithAPIs response:- " & responseText, False, False)
                End Using
            End Using
        Catch ex As Exception
            responseText = "Error in CommunicateWithAPIs."
            lf.writeExceptionToLogFile(ex, responseText & vbCrLf & ex.Message, "Operation Failed")
        End Try
        Return responseText
    End Function

    ' Versions are compared part by part as numbers; text that is no version is compared as text.
    Public Function compareVersionStrings(ByVal a As String, ByVal b As String) As Integer
        Dim va As Version = Nothing
        Dim vb As Version = Nothing
        ' Both strings must parse. For example, "2.1.10" against "2.1.9" gives a positive result
        ' because 10 > 9, where a text comparison would rank it lower. Version.TryParse needs two
        ' to four numeric parts, so a single number such as "5" goes to the text comparison.
        If Version.TryParse(a, va) AndAlso Version.TryParse(b, vb) Then
            Return va.CompareTo(vb)
        End If
        ' String.Compare here is culture-sensitive and case-sensitive. Callers only use the sign
        ' of the result.
        Return String.Compare(a, b)
    End Function

#Region "Structures Used by the APIs"
    ''' <summary>
    ''' The value type that CommunicateWithAPIs reads out of its headers Hashtable through late
    ''' binding.
    ''' </summary>
    Structure structHeader
        Public header_key As String
        Public header_value As String
        Public Sub New(ByVal _header_key As String, _
                    ByVal _header_value As String)
            header_key = _header_key
            header_value = _header_value
        End Sub
    End Structure

    ''' <summary>
    ''' The result returned by both HTTPWrappers overloads. statusCode holds either the real HTTP
    ''' status or a code the wrapper sets itself (420, or 400 in the GET overload). Callers treat
    ''' anything other than 200 as failure.
    ''' </summary>
    Structure responseHeader
        Public statusCode As Integer
        Public statusDescription As String
        Public responseString As String
    End Structure
#End Region
#Region "Base class for calling other APIs"
    ''' <summary>
    ''' Base class that gives ConnectServerAPIs and AnalyticsAPIs the endpoint addresses, the login
    ''' fields and the device identity. Every URL property is recomputed on each read.
    ''' </summary>
    Class API_CONSTANTS
        Private oldIMEI As String
        Public ReadOnly Property BKAPI_GENERAL_URL_PREFIX As String
            Get
                Return "https://partnerapi.vendor.example/"
            End Get
        End Property
        Public ReadOnly Property BKAPI_EXCEPTION_URL As String
            Get
                Return "https://partnerapi.vendor.example/sendmail"
            End Get
        End Property
        Public ReadOnly Property BKAPI_CREATE_COMPANY_URL As String
            Get
                Return "https://partnerapi.vendor.example/createcompany"
            End Get
        End Property
        Public ReadOnly Property BKAPI_SEND_WELCOME_MAIL_URL As String
            Get
                Return "https://partnerapi.vendor.example/sendWelcomeMailFromDevice"
            End Get
        End Property
        Public ReadOnly Property BKWeb_URL As String
            Get
                ' The If() operator coalesces on Nothing. A configured BKWeb_URL app setting
                ' replaces the built-in base, and the built-in base is used only when the key is
                ' absent.
                Return If(System.Configuration.ConfigurationManager.AppSettings("BKWeb_URL"), "https://syncapi.vendor.example/v1/")
            End Get
        End Property
        Public ReadOnly Property BKAPI_DEVICEADD_URL_SUFFIX As String
            Get
                Return "adddevice"
            End Get
        End Property
        Public ReadOnly Property BKAPI_WINDOWS_EXCEPTION_URL_SUFFIX As String
            Get
                Return "emailexception"
            End Get
        End Property
        Public ReadOnly Property BKAPI_WINDOWS_COMP_INFO_URL_SUFFIX As String
            Get
                Return "users/insertLead.json"
            End Get
        End Property
        Public ReadOnly Property BKAPI_WINDOWS_LICENSE_INFO_URL_SUFFIX As String
            Get
                Return "updateUserProfile"
            End Get
        End Property
        ''' <summary>
        ''' This and the next suffix properties have no As clause, so they return Object. They are
        ''' only ever joined with "&amp;", which turns them into strings.
        ''' </summary>
        Public ReadOnly Property BKAPI_USERLOGIN_URL_SUFFIX
            Get
                Return "loginusers"
            End Get
        End Property
        Public ReadOnly Property BKAPI_USERADD_URL_SUFFIX
            Get
                Return "userRegistration"
            End Get
        End Property
        Public ReadOnly Property BKAPI_LATESTVERSION_URL_SUFFIX
            Get
                ' Built from the current platform. For example, DEVICE_TYPE 3 gives
                ' "bkVersion?id=3", which getWindowsLatestVersion appends to the general prefix.
                Return "bkVersion?id=" & DEVICE_TYPE
            End Get
        End Property
        Public ReadOnly Property BKWeb_COMPANY_LIST_SUFFIX
            Get
                ' Appends the saved login email unencoded. When no one has logged in, the query
                ' ends in "subscription_id=" with nothing after it.
                Return "companylist?emailid=true&subscription_id=" & My.MySettings.Default.loginEmail
            End Get
        End Property

        ''' <summary>
        ''' Parameterised property. An empty tempKey falls back to the global companyKeyForBKWeb,
        ''' while getBKWebVoucherSeriesList passes the saved single-series key explicitly.
        ''' </summary>
        Public ReadOnly Property BKWeb_VOUCHER_SERIES_LIST_SUFFIX(Optional tempKey As String = "")
            Get
                Return "voucherserieslist?company_key=" & IIf(tempKey = "", companyKeyForBKWeb, tempKey)
            End Get
        End Property

        ''' <summary>
        ''' Callers set these two fields before loginToServer. That method sends them, and after a
        ''' successful reply with a "User" object it copies them into the saved settings.
        ''' </summary>
        Public APP_LOGIN_ID As String
        Public APP_LOGIN_PASSWORD As String
        ''' <summary>
        ''' Computed again on every read by querying WMI, so one method that reads it several times
        ''' runs several queries. The value must stay stable between reads, because it is written to
        ''' the expiry file and later compared with that file.
        ''' </summary>
        Public ReadOnly Property DEVICE_IMEI As String
            Get
                Dim retVal = ""
                ' The starting value of 10000 means only drives with an index below it can be
                ' chosen.
                Dim lowestIndex = 10000
                Try
                    Dim mangObjScr As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_DiskDrive")
                    Dim queryCollection As ManagementObjectCollection = mangObjScr.Get()
                    Dim mangObj As ManagementObject
                    ' Keeps the serial of the drive with the lowest Index among the drives that
                    ' report a SerialNumber. For example, drives at index 1 with serial "Y" and
                    ' index 0 with serial "X" give "X".
                    For Each mangObj In queryCollection

                        Dim tmpSerialNumber = ""
                        Dim tmpIndex = 0
                        If Not IsNothing(mangObj("SerialNumber")) Then
                            tmpSerialNumber = mangObj("SerialNumber").ToString
                            ' An Index that does not parse leaves tmpIndex at 0. Because the
                            ' comparison is strict, ties keep the first drive found.
                            Integer.TryParse(mangObj("Index").ToString, tmpIndex)
                            If lowestIndex > tmpIndex Then
                                lowestIndex = tmpIndex
                                retVal = tmpSerialNumber
                            End If
                        End If
                    Next
                Catch e As Exception
                    retVal = ""
                End Try

                ' Fallback used when WMI fails or no drive reports a serial. It joins the decimal
                ' character codes of several environment values, so the result is all digits. For
                ' example, "bK" becomes "98" & "75" = "9875", followed by the processor revision,
                ' the reversed user name, the processor count and the reversed machine name.
                If retVal = "" Then
                    retVal &= convertToASCII("bK")
                    retVal &= convertToASCII(System.Environment.GetEnvironmentVariable("PROCESSOR_REVISION").ToString)
                    retVal &= convertToASCII(StrReverse(System.Environment.UserName))
                    retVal &= convertToASCII(System.Environment.GetEnvironmentVariable("NUMBER_OF_PROCESSORS").ToString)
                    retVal &= convertToASCII(StrReverse(System.Environment.MachineName))
                End If

                ' Trim removes leading and trailing spaces from the chosen serial before it is
                ' used as the device id.
                retVal = Trim(retVal)

                Return retVal
            End Get
        End Property
        ''' <summary>
        ''' Replaces each character with its Asc code written in decimal, with no separator. For
        ''' example, "AB" gives "6566". Different inputs can therefore give the same digits.
        ''' </summary>
        Private Function convertToASCII(str As String) As String
            Dim tempRetStr = ""
            For i As Integer = 0 To str.Length - 1
                tempRetStr &= Asc(str(i))
            Next
            Return tempRetStr
        End Function
        ''' <summary>
        ''' A thin wrapper over the global LicenseVerified flag. Setting it changes what
        ''' ProcessAPIsResults shows the next time it runs.
        ''' </summary>
        Public Property APP_LICENSE As Boolean
            Get
                Return LicenseVerified
            End Get
            Set(value As Boolean)
                LicenseVerified = value
            End Set
        End Property
        ''' <summary>
        ''' Only the exact, case-sensitive setting value "Mac" selects the Mac type. Any other
        ''' value, or an exception while reading the setting, gives the Windows type.
        ''' </summary>
        Public ReadOnly Property DEVICE_TYPE As Integer
            Get
                Try
                    If My.MySettings.Default.BookKeeperPlatform = "Mac" Then
                        Return MacDeviceType
                    Else
                        Return WindowsDeviceType
                    End If
                Catch ex As Exception
                    Return WindowsDeviceType
                End Try
            End Get
            'Windows Device Type=3
            'Mac device type=4
        End Property
    End Class
#End Region
#Region "Class for calling various APIs"
    ''' <summary>
    ''' Each method here wraps its fields in a JSON envelope such as {"User":{...}} or
    ''' {"Device":{...}}, posts it through HTTPWrappers, turns any status other than 200 into an
    ''' exception, and then updates settings, globals or the expiry file.
    ''' </summary>
    Class ConnectServerAPIs
        Inherits API_CONSTANTS
        ''' <summary>
        ''' Shared connectivity probe. It opens a read stream on the configured internetCheckURL, or
        ''' on the default address when none is configured, and returns True without reading
        ''' anything. It only ever clears the global isInternetWorking. It never sets that flag to
        ''' True, so code that reads the flag instead of calling this method sees the last value
        ''' assigned anywhere.
        ''' </summary>
        Public Shared Function CheckForInternetConnection() As Boolean
            Try
                Using client = New WebClient()
                    Using stream = client.OpenRead(If(System.Configuration.ConfigurationManager.AppSettings("internetCheckURL"), "http://www.google.com"))
                        Return True
                    End Using
                End Using
            Catch
                isInternetWorking = False
                Return False
            End Try
        End Function
        Public Sub buySubscription(emailId As String, ByRef encrypted_user_id As String, ByRef isAlreadyRegistered As Boolean, ByRef password As String)
            password = emailId.Substring(0, emailId.IndexOf("@"))
            Dim obj As JObject = New JObject()
            Dim obj_user As JObject = New JObject( _
                            New JProperty("username", emailId), New JProperty("password", password), _
                            New JProperty("email", emailId), New JProperty("plan_id", "1"))

            ' The server expects the user fields nested under a "User" property.
            obj.AddFirst(New JProperty("User", obj_user))
            Dim httWrapperObj As New HTTPWrappers
            Try
                Dim response As responseHeader
                If CheckForInternetConnection() Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_GENERAL_URL_PREFIX & BKAPI_USERADD_URL_SUFFIX, obj.ToString, False)
                Else
                    Throw New Exception("Internet not connected")
                End If
                ' A status other than 200, like any parse failure below, falls into the empty
                ' Catch. The ByRef outputs then keep whatever values they held, and password stays
                ' as the derived value.
                If response.statusCode <> 200 Then
                    Throw New Exception(response.statusDescription)
                End If
                ' The "User" value is written back out as text and parsed again into its own
                ' JObject. If "User" is missing, Property returns Nothing, and the .Value access
                ' throws into the silent Catch.
                Dim parentJsonResponse As JObject = JsonConvert.DeserializeObject(response.responseString)
                Dim userJsonResponseString As String = parentJsonResponse.Property("User").Value.ToString
                Dim userJsonResponse As JObject = JsonConvert.DeserializeObject(userJsonResponseString)
                If IsNothing(userJsonResponse.Property("encrypted_user_id")) Then
                Else
                    encrypted_user_id = userJsonResponse.Property("encrypted_user_id").Value.ToString
                End If
                If IsNothing(userJsonResponse.Property("isAlreadyRegistered")) Then
                Else
                    ' Only the text "1" marks the user as already registered. This method never
                    ' sets the flag back to False, so the caller's starting value is kept
                    ' otherwise.
                    If userJsonResponse.Property("isAlreadyRegistered").Value.ToString = "1" Then
                        isAlreadyRegistered = True
                    End If
                End If
            Catch ex As Exception
            End Try
            ' For an already registered user the derived password is cleared, so the caller does
            ' not get a password that the server did not set.
            If isAlreadyRegistered Then
                password = ""
            End If

        End Sub
        ''' <summary>
        ''' Clears LicenseVerified, posts this device's details, and on success stores the device id
        ''' and an expiry of today plus days_remaining in the settings file, while also refreshing
        ''' the partner and version globals. The Finally block always calls registerDeviceFromFile.
        ''' The final licence decision and the return value therefore come from the file, including
        ''' when the call runs offline or fails.
        ''' </summary>
        Public Function registerDevice(Optional backgroundCall As Boolean = False) As Integer

            LicenseVerified = False
            Dim result As Integer
            Dim startDate As Date = Now
            Try
                Dim tempStartDate As Long
                Dim unixTimeObj = New UnixTimeStamp
                ' The start date is sent as seconds since 1970, counted from local Now with no
                ' conversion to UTC.
                tempStartDate = unixTimeObj.convertDateTimeToUnixTimestamp(startDate)

                Dim obj As New JObject()
                Dim osName = ""
                Try
                    ' If reading the OS name throws, the exception is ignored and an empty os_name
                    ' is sent.
                    osName = My.Computer.Info.OSFullName
                Catch ex As Exception

                End Try
                Dim obj_device As New JObject( _
                            New JProperty("imei", DEVICE_IMEI), _
                            New JProperty("devicetype", DEVICE_TYPE), New JProperty("startdate", tempStartDate), New JProperty("version", currentVersion), New JProperty("os_name", osName))

                obj.AddFirst(New JProperty("Device", obj_device))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                If CheckForInternetConnection() Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_GENERAL_URL_PREFIX & BKAPI_DEVICEADD_URL_SUFFIX, obj.ToString, backgroundCall)
                Else
                    Throw New Exception("Internet not connected")
                End If
                If response.statusCode <> 200 Then
                    Throw New Exception(response.statusDescription)
                End If
                ' Stays at -1 when days_remaining is absent or does not parse. The expiry written
                ' below then falls before today, so registerDeviceFromFile does not verify the
                ' licence.
                Dim daysRemaining As Integer = -1
                Dim parentJsonResponse As JObject = JsonConvert.DeserializeObject(response.responseString)
                ' The contact and version details are read only when the reply also contains
                ' days_remaining.
                If parentJsonResponse.ContainsKey("days_remaining") Then
                    Integer.TryParse(parentJsonResponse("days_remaining").ToString, daysRemaining)

                    If parentJsonResponse.ContainsKey("contact_details") Then
                        ' Indexing a JObject with a missing key yields Nothing. Each global below
                        ' is therefore overwritten only when its field is present, and keeps its
                        ' earlier value otherwise.
                        If Not IsNothing(parentJsonResponse("contact_details")("partnername")) Then
                            partnerName = parentJsonResponse("contact_details")("partnername").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("contact_details")("partnercompanyname")) Then
                            partnerCompanyName = parentJsonResponse("contact_details")("partnercompanyname").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("contact_details")("partnerphone")) Then
                            partnerContactNumber = parentJsonResponse("contact_details")("partnerphone").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("contact_details")("partneremail")) Then
                            partnerEmailId = parentJsonResponse("contact_details")("partneremail").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("contact_details")("partneraddress")) Then
                            partnerAddress = parentJsonResponse("contact_details")("partneraddress").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("contact_details")("partnerphone")) Then
                            partnerWhatsappNumber = parentJsonResponse("contact_details")("partnerphone").ToString
                        End If

                    End If

                    If parentJsonResponse.ContainsKey("version_details") Then
                        ' These version fields feed the update and offer globals.
                        ' getWindowsLatestVersion reads the version separately from its own
                        ' endpoint.
                        If Not IsNothing(parentJsonResponse("version_details")("latest_version")) Then
                            BK_Latest_Version = parentJsonResponse("version_details")("latest_version").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("beta_latest_version")) Then
                            BK_Latest_Beta_Version = parentJsonResponse("version_details")("beta_latest_version").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("whats_new")) Then
                            BK_Latest_Whats_New = parentJsonResponse("version_details")("whats_new").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("beta_whats_new")) Then
                            BK_Latest_Beta_Whats_New = parentJsonResponse("version_details")("beta_whats_new").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("download_link")) Then
                            BK_Latest_Version_Download_Link = parentJsonResponse("version_details")("download_link").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("beta_download_link")) Then
                            BK_Latest_Version_Download_Beta_Link = parentJsonResponse("version_details")("beta_download_link").ToString
                        End If


                        If Not IsNothing(parentJsonResponse("version_details")("minimum_version")) Then
                            BK_Minimum_Allowed_Version = parentJsonResponse("version_details")("minimum_version").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("minimum_version_message")) Then
                            BK_Minimum_Version_Message = parentJsonResponse("version_details")("minimum_version_message").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("offer_title")) Then
                            BK_Offer_Title = parentJsonResponse("version_details")("offer_title").ToString
                        End If

                        If Not IsNothing(parentJsonResponse("version_details")("offer_text")) Then
                            BK_Offer_Text = parentJsonResponse("version_details")("offer_text").ToString
                        End If
                        If Not IsNothing(parentJsonResponse("version_details")("offer_url")) Then
                            BK_Offer_URL = parentJsonResponse("version_details")("offer_url").ToString
                        End If

                    End If


                End If

                Dim updatedExpiryDateStr = ""
                Dim updatedExpiryDate As Date = Now
                ' For example, days_remaining 30 gives an expiry of today plus 30 days. The date
                ' is then converted to the text form that the expiry file stores.
                updatedExpiryDate = updatedExpiryDate.AddDays(daysRemaining)
                Dim tempAppDataHelper = New AppDataHelper()
                updatedExpiryDateStr = tempAppDataHelper.convertDateFromDisplayToSqliteFormat(updatedExpiryDate)
                tempAppDataHelper = Nothing

                ' The first call stores the device id and the second the expiry date. These become
                ' slots 0 and 1 of readFromExpiryDateFile, which registerDeviceFromFile checks in
                ' that order.
                writeToExpiryDateFile(appSettingFilePath, False, DEVICE_IMEI)
                writeToExpiryDateFile(appSettingFilePath, True, updatedExpiryDateStr)

                'writing to file about last successful device call date
                lastDeviceApiCallDate = Now

            Catch ex As Exception
                ' On any failure (offline, a status other than 200, or a parse error) the file is
                ' left as it was, so the previous expiry still decides the licence in Finally.
                Dim lf As New LogFile
                lf.writeExceptionToLogFile(ex)
            Finally
                ' Runs on both success and failure, so the caller always gets the file-based day
                ' count and the menus are always refreshed.
                result = registerDeviceFromFile()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reads the device id and expiry from the settings file and decides LicenseVerified. It
        ''' returns the days left, or 0 when reading or checking fails before that count is
        ''' computed. It always refreshes the main menu state in its Finally block. A missing file
        ''' is first created with a 14-day expiry for this device.
        ''' </summary>
        Public Function registerDeviceFromFile() As Integer
            Dim daysToExpiry As Integer
            Dim lf As New LogFile

            ' Writes the current device id into the log, wrapped in marker characters.
            lf.writetolog("| ####" & DEVICE_IMEI & "####", False, False)
            If Not My.Computer.FileSystem.FileExists(appSettingFilePath) Then
                Dim updatedExpiryDateStr = ""
                ' The expiry starts from midnight today, so a new file always gets 14 whole days.
                Dim updatedExpiryDate As Date = Now.Date
                updatedExpiryDate = updatedExpiryDate.AddDays(14)
                Dim tempAppDataHelper = New AppDataHelper()
                updatedExpiryDateStr = tempAppDataHelper.convertDateFromDisplayToSqliteFormat(updatedExpiryDate)
                tempAppDataHelper = Nothing

                writeToExpiryDateFile(appSettingFilePath, False, DEVICE_IMEI)
                writeToExpiryDateFile(appSettingFilePath, True, updatedExpiryDateStr)
            End If
            Try
                Dim dataFromExpiryDateFile(2) As String
                dataFromExpiryDateFile = readFromExpiryDateFile(appSettingFilePath)

                ' A file written for a different device id throws here. LicenseVerified then keeps
                ' the value it already had, which registerDevice has cleared to False.
                If dataFromExpiryDateFile(0) <> DEVICE_IMEI Then
                    Throw New Exception("INVALID DEVICE")
                End If
                Dim tempAppDataHelper = New AppDataHelper()
                Dim convertedExpiryDate = tempAppDataHelper.convertDateFromSqliteToDisplayFormat(dataFromExpiryDateFile(1))
                tempAppDataHelper = Nothing
                VisibleExpiryDate = convertedExpiryDate
                daysToExpiry = DateDiff(DateInterval.Day, Now, convertedExpiryDate)
                ' Warns whenever fewer than 5 days remain, including after expiry. This check does
                ' not depend on whether the call was made in the background.
                If daysToExpiry < 5 Then
                    MsgBox(String.Format(convertToSecondryLanguage("1403"), VisibleExpiryDate.ToLongDateString) & vbCrLf & convertToSecondryLanguage("1404"), MsgBoxStyle.Exclamation, convertToSecondryLanguage("1405"))
                End If
                ' A difference of zero still counts as valid, so the expiry day itself unlocks the
                ' app under this test.
                If DateDiff(DateInterval.Day, Now, convertedExpiryDate) >= 0 Then
                    LicenseVerified = True
                End If
            Catch ex As Exception
                lf.writeExceptionToLogFile(ex)
            Finally
                Dim tempsub As New ProcessAPIsResults
                tempsub.ChangeEnableDisableMenuButtons()
            End Try
            Return daysToExpiry
        End Function
        ''' <summary>
        ''' Clears the licence and the saved-credentials flag, then posts the login ID, password and
        ''' device id. A successful reply saves the plan, the expiry and the credentials. The
        ''' Finally block always saves settings and re-decides LicenseVerified from the file. The
        ''' return value is True only for a foreground call that raised no exception and whose file
        ''' expiry lies in the future.
        ''' </summary>
        Public Function loginToServer(backgroundCall As Boolean, Optional ByRef retMsg As String = "") As Boolean

            LicenseVerified = False
            Dim status = False
            Dim isexception = False
            Dim lf As New LogFile
            Try
                ' Reset before the attempt, so a failed login leaves loginCredentials False once
                ' the Finally block saves the settings.
                My.MySettings.Default.loginCredentials = False

                Dim obj As New JObject()
                Dim obj_device As New JObject( _
                            New JProperty("username", APP_LOGIN_ID), _
                            New JProperty("password", APP_LOGIN_PASSWORD), New JProperty("imei", DEVICE_IMEI), New JProperty("devicetype", DEVICE_TYPE))

                obj.AddFirst(New JProperty("User", obj_device))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                If CheckForInternetConnection() Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_GENERAL_URL_PREFIX & BKAPI_USERLOGIN_URL_SUFFIX, obj.ToString, backgroundCall)
                Else
                    Throw New Exception("Internet not connected")
                End If
                If response.statusCode <> 200 Then
                    ' Uses responseString as the exception message. For an error reply whose first
                    ' JSON property is "name", HTTPWrappers puts that text there, and the Catch
                    ' below matches on it.
                    Throw New Exception(response.responseString)
                End If


                Dim parentJsonResponse As JObject = JsonConvert.DeserializeObject(response.responseString)
                Dim userJsonResponseString As String = ""
                Dim userJsonResponse As JObject
                Dim expirydateInString As String = ""
                ' Without a "User" object nothing is saved, and the outcome rests entirely on the
                ' file checks in the Finally block.
                If parentJsonResponse.ContainsKey("User") Then
                    userJsonResponseString = parentJsonResponse("User").ToString
                    userJsonResponse = JsonConvert.DeserializeObject(userJsonResponseString)


                    Try
                        ' A missing plan_id makes Property return Nothing. The
                        ' NullReferenceException from .Value is handled right here by saving plan
                        ' 1.
                        My.MySettings.Default.plan_id = userJsonResponse.Property("plan_id").Value.ToString

                    Catch ex As Exception
                        My.MySettings.Default.plan_id = 1
                    Finally

                    End Try
                    If userJsonResponse.ContainsKey("plan_id") Then
                        If userJsonResponse("plan_id").ToString = "1" Then
                            'this means this user has no plan.
                            Throw New Exception("You have not purchased any plan, Unable to renew subscription")
                        End If
                    End If
                    ' expirydate is in Unix seconds and is converted to Long when passed in. For
                    ' example, 86400 gives 2 January 1970 at 00:00, which is then stored in the
                    ' file's text date format.
                    expirydateInString = userJsonResponse.Property("expirydate").Value.ToString

                    Dim unixTimeObj = New UnixTimeStamp
                    Dim expDate As Date = unixTimeObj.convertUnixTimestampToDateTime(expirydateInString)
                    Dim tempAppDataHelper = New AppDataHelper()
                    expirydateInString = tempAppDataHelper.convertDateFromDisplayToSqliteFormat(expDate)
                    tempAppDataHelper = Nothing
                    writeToExpiryDateFile(appSettingFilePath, False, DEVICE_IMEI)
                    writeToExpiryDateFile(appSettingFilePath, True, expirydateInString)

                    My.MySettings.Default.loginCredentials = True
                    My.MySettings.Default.loginEmail = APP_LOGIN_ID
                    My.MySettings.Default.loginPassword = APP_LOGIN_PASSWORD
                End If
            Catch ex As NullReferenceException
                ' A NullReferenceException, for example from a missing "expirydate", shows the
                ' generic text from convertToSecondryLanguage("1406") with its error code rather
                ' than a server message.
                isexception = True
                If Not backgroundCall Then
                    MsgBox(convertToSecondryLanguage("1406") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1406", AppAPIs_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                End If
                lf.writeExceptionToLogFile(ex)
            Catch ex As Exception
                isexception = True
                If Not backgroundCall Then
                    ' No dialog is shown for the device-limit text, because HTTPWrappers has
                    ' already shown its own dialog and browser window. The "update your details"
                    ' text is handed back to the caller through retMsg instead of being shown.
                    If ex.Message.ToString.Contains("maximum number of devices") Then
                    ElseIf ex.Message.ToString.Contains("Please update your details") Then
                        retMsg = "Please update your details"
                    Else
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    End If
                End If
                lf.writeExceptionToLogFile(ex)
            Finally

                ' Saved in Finally so that the reset loginCredentials, or the new credentials and
                ' plan, are persisted whatever the outcome.
                My.MySettings.Default.Save()

                ' Unlike registerDeviceFromFile's 14-day start, a missing file here is created
                ' already expired (yesterday). A failed first login therefore grants no access.
                If Not My.Computer.FileSystem.FileExists(appSettingFilePath) Then
                    Dim updatedExpiryDateStr = ""
                    Dim updatedExpiryDate As Date = Now
                    updatedExpiryDate = updatedExpiryDate.AddDays(-1)
                    Dim tempAppDataHelper = New AppDataHelper()
                    updatedExpiryDateStr = tempAppDataHelper.convertDateFromDisplayToSqliteFormat(updatedExpiryDate)
                    tempAppDataHelper = Nothing

                    writeToExpiryDateFile(appSettingFilePath, False, DEVICE_IMEI)
                    writeToExpiryDateFile(appSettingFilePath, True, updatedExpiryDateStr)
                End If

                Try
                    ' Fills the global deviceId the first time it is needed.
                    If deviceId = "" Then deviceId = DEVICE_IMEI
                    Dim dataFromExpiryDateFile(2) As String
                    dataFromExpiryDateFile = readFromExpiryDateFile(appSettingFilePath)

                    If dataFromExpiryDateFile(0) <> DEVICE_IMEI Then
                        Throw New Exception("INVALID DEVICE")
                    End If
                    Dim tempAppDataHelper = New AppDataHelper()
                    Dim convertedExpiryDate = tempAppDataHelper.convertDateFromSqliteToDisplayFormat(dataFromExpiryDateFile(1))
                    tempAppDataHelper = Nothing
                    VisibleExpiryDate = convertedExpiryDate
                    ' Warns when fewer than 5 days remain, even for background calls.
                    If DateDiff(DateInterval.Day, Now, convertedExpiryDate) < 5 Then
                        MsgBox(String.Format(convertToSecondryLanguage("1403"), VisibleExpiryDate.ToLongDateString) & vbCrLf & convertToSecondryLanguage("1404"), MsgBoxStyle.Exclamation, convertToSecondryLanguage("1405"))
                    End If
                    ' Requires a positive day difference, which is stricter than the zero-or-more
                    ' test in registerDeviceFromFile.
                    If DateDiff(DateInterval.Day, Now, convertedExpiryDate) > 0 Then
                        LicenseVerified = True
                        ' The success dialog and a True result happen only for a foreground call
                        ' that raised no exception.
                        If Not backgroundCall AndAlso Not isexception Then
                            status = True
                            MsgBox(convertToSecondryLanguage("1407"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        End If
                    End If
                Catch ex As Exception
                    lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1402"), "Operation Failed")
                Finally
                    ' Always applied, so the title, the Business menu and the panels reflect the
                    ' decision made just above.
                    Dim tempsub As New ProcessAPIsResults
                    tempsub.ChangeEnableDisableMenuButtons()
                End Try


            End Try
            lf = Nothing
            Return status
        End Function
        ''' <summary>
        ''' Fetches the latest Windows version and compares it with currentVersion. Depending on the
        ''' "whats_new" text, it opens the auto-update form, shows a required-update notice, or asks
        ''' whether to download. When silent, it uses the cached isInternetWorking flag and
        ''' suppresses the offline and up-to-date dialogs. Every failure is only logged.
        ''' </summary>
        Public Sub getWindowsLatestVersion(Optional silent As Boolean = True)

            Dim lf As New LogFile
            Try
                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                Dim str_isInternetWorking As Boolean = isInternetWorking
                If Not silent Then
                    ' Only a non-silent call probes the network. A silent call trusts the cached
                    ' flag, which CheckForInternetConnection only ever clears.
                    str_isInternetWorking = ConnectServerAPIs.CheckForInternetConnection()
                End If
                If str_isInternetWorking Then
                    ' Uses the GET overload with backgroundCall True, which gives a 5-second
                    ' timeout.
                    response = httWrapperObj.sendRequestAndFetchResponse(CStr(BKAPI_GENERAL_URL_PREFIX & BKAPI_LATESTVERSION_URL_SUFFIX), True)
                Else
                    If Not silent Then
                        MsgBox(convertToSecondryLanguage("1408") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1408", AppAPIs_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    End If
                    Throw New Exception("Internet not connected")
                End If
                If response.statusCode <> 200 Then
                    Throw New Exception(response.statusDescription)
                End If
                Dim parentJsonResponse As JObject = JsonConvert.DeserializeObject(response.responseString)
                Dim userJsonResponseString As String = ""
                Dim userJsonResponse As JObject
                Dim latest_version As String = ""
                If parentJsonResponse.ContainsKey("BkVersion") Then
                    userJsonResponseString = parentJsonResponse("BkVersion").ToString
                    userJsonResponse = JsonConvert.DeserializeObject(userJsonResponseString)

                    ' Both values are compared as text, so a reply with os_type 3 matches
                    ' WindowsDeviceType.
                    If CStr(userJsonResponse.Property("os_type").Value) = CStr(WindowsDeviceType) Then
                        latest_version = userJsonResponse.Property("latest_version").Value.ToString

                        ' For example, latest "1.2.10" against current "1.2.9" gives a positive
                        ' result, which starts the update flow. An equal or older version counts
                        ' as up to date.
                        If compareVersionStrings(latest_version, currentVersion) > 0 Then
                            Dim whats_new = userJsonResponse.Property("whats_new").Value.ToString
                            Dim agree As DialogResult
                            ' The keyword checks run on the lowercased text, so they ignore case.
                            ' "auto update" is checked before the required-update wording, so when
                            ' both appear the auto-update form wins.
                            If whats_new.ToLower.Contains("auto update") Then
                                frmAutoUpdate.Show()
                            Else
                                If whats_new.ToLower.Contains("mendatory update") OrElse whats_new.ToLower.Contains("mandatory update") Then
                                    ' agree is forced to Yes, so the installer link always opens
                                    ' after this OK-only notice.
                                    agree = DialogResult.Yes
                                    MsgBox(convertToSecondryLanguage("1409") & vbCrLf _
                                           & String.Format(convertToSecondryLanguage("1410"), currentVersion) & vbCrLf _
                                           & String.Format(convertToSecondryLanguage("1411"), latest_version) & vbCrLf & vbCrLf _
                                           & String.Format(convertToSecondryLanguage("1412"), vbCrLf & whats_new.Replace("<br>", vbCrLf)) & vbCrLf _
                                           & convertToSecondryLanguage("1413"), MsgBoxStyle.OkOnly, convertToSecondryLanguage("1414"))
                                Else
                                    agree = MsgBox(convertToSecondryLanguage("1415") & vbCrLf _
                                                   & String.Format(convertToSecondryLanguage("1410"), currentVersion) & vbCrLf _
                                                   & String.Format(convertToSecondryLanguage("1411"), latest_version) & vbCrLf & vbCrLf _
                                                   & String.Format(convertToSecondryLanguage("1412"), vbCrLf & whats_new.Replace("<br>", vbCrLf)) & vbCrLf & vbCrLf _
                                                   & convertToSecondryLanguage("1416") & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1414"))
                                End If
                                If agree = DialogResult.Yes Then
                                    Dim appREpObj = New AppReports()
                                    ' Opens the installer download through AppReports.displayInIE.
                                    appREpObj.displayInIE("https://downloads.vendor.example/Book+Keeper.msi")
                                End If
                            End If

                        Else
                            If Not silent Then
                                MsgBox(convertToSecondryLanguage("1417"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                lf.writeExceptionToLogFile(ex)
            Finally
            End Try
        End Sub
        ''' <summary>
        ''' Frame 0 is this method itself, so deep 1 is its caller, deep 2 that caller's caller, and
        ''' so on. A depth beyond the stack makes GetFrame return Nothing, and GetMethod then
        ''' throws.
        ''' </summary>
        Private Function GetLastFunction(deep As Integer) As Reflection.MethodInfo
            Dim trace As New StackTrace()
            Dim frame As StackFrame = trace.GetFrame(deep)
            Return frame.GetMethod()
        End Function
        ''' <summary>
        ''' Sends an error or diagnostic report, but only while the main menu's "Help us improve"
        ''' item is checked. With no exception it sends querySQL as company info, unless the login
        ''' email contains a fixed domain. With an exception it adds the version, device id, open
        ''' file, admin flag, five stack frames and the full exception text. It posts only when the
        ''' cached isInternetWorking flag is True, and it ignores every error.
        ''' </summary>
        Public Sub sendWindowsException(ByVal exp As Exception, Optional querySQL As String = "")
            ' Reading Checked goes through the My.Forms default instance of frmNewMainMenu.
            Dim frmNewMainMenu_IsRunning As Boolean = My.Forms.frmNewMainMenu.HelpUsImproveToolStripMenuItem.Checked
            If frmNewMainMenu_IsRunning = False Then
                Exit Sub
            End If
            Try
                Dim obj As New JObject()
                Dim obj_device As JObject
                Dim tempLoginEmailId As String = ""
                If My.MySettings.Default.loginEmail <> "" Then
                    tempLoginEmailId = My.MySettings.Default.loginEmail
                End If
                Dim exept = ""
                If IsNothing(exp) Then
                    If tempLoginEmailId.Contains("@vendor.example") Then
                    Else
                        exept = "<br>Company Info" & vbCrLf & "<br>" & querySQL
                    End If

                Else
                    If tempLoginEmailId = "" Then
                        ' Asks once for contact details when no email has been saved. An empty
                        ' answer is not saved, so the prompt appears again on the next exception.
                        tempLoginEmailId = InputBox("Kindly provide your email id and phone number (include STD/ISD code as well)" & vbCrLf & "for bug report" & vbCrLf & "Book Keeper Team will contact you", "Help us improve")
                        If tempLoginEmailId <> "" Then
                            My.MySettings.Default.loginEmail = tempLoginEmailId
                            My.MySettings.Default.Save()
                        End If
                    End If
                    ' Called from here, depth 1 resolves to sendWindowsException itself, and
                    ' depths 2 to 5 resolve to the methods that led to it.
                    Dim funcNames As Reflection.MethodInfo = GetLastFunction(1)
                    Dim funcNames2 As Reflection.MethodInfo = GetLastFunction(2)
                    Dim funcNames3 As Reflection.MethodInfo = GetLastFunction(3)
                    Dim funcNames4 As Reflection.MethodInfo = GetLastFunction(4)
                    Dim funcNames5 As Reflection.MethodInfo = GetLastFunction(5)
                    exept = " <br>version: " & currentVersion & vbCrLf & " <br>IMEI: " & DEVICE_IMEI & vbCrLf & " <br>DB: " & frmNewMainMenu.fname & vbCrLf & " <br>ISADMIN: " & isAdmin & vbCrLf & " <br>FUNCTION1: " & funcNames.Module.Name & "." & funcNames.Name & vbCrLf & " <br>FUNCTION2: " & funcNames2.Module.Name & "." & funcNames2.Name & vbCrLf & " <br>FUNCTION3: " & funcNames3.Module.Name & "." & funcNames3.Name & vbCrLf & " <br>FUNCTION4: " & funcNames4.Module.Name & "." & funcNames4.Name & vbCrLf & " <br>FUNCTION5: " & funcNames5.Module.Name & "." & funcNames5.Name & vbCrLf & " <br>exp: " & exp.Message & exp.StackTrace & exp.ToString & " <br>query: " & querySQL
                End If
                ' Line breaks are removed, so the "<br>" tags alone carry the layout of the
                ' report.
                exept = exept.Replace(vbCrLf, "")
                obj_device = New JObject( _
                            New JProperty("imei", tempLoginEmailId), New JProperty("exception", exept))

                obj.AddFirst(New JProperty("MailException", obj_device))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                ' Relies on the cached flag rather than probing, so no extra request is made while
                ' an error is being reported.
                If isInternetWorking Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_EXCEPTION_URL, obj.ToString)
                End If

            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Posts a short tagged message to the general prefix with the emailexception suffix, with
        ''' a 5-second timeout, and ignores every error. The message is prefixed with the version.
        ''' For example, version "5.1" and msg "x" give "BK5.1-x".
        ''' </summary>
        Public Sub sendAnnoymousMessage(msg As String)
            Try
                Dim obj As New JObject()
                Dim obj_device As JObject
                Dim tempLoginEmailId As String = ""
                If My.MySettings.Default.loginEmail <> "" Then
                    tempLoginEmailId = My.MySettings.Default.loginEmail
                Else
                    tempLoginEmailId = ""
                End If

                msg = "BK" & currentVersion & "-" & msg
                obj_device = New JObject( _
                            New JProperty("imei", tempLoginEmailId), New JProperty("exception", msg))

                obj.AddFirst(New JProperty("MailException", obj_device))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                If CheckForInternetConnection() Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_GENERAL_URL_PREFIX & BKAPI_WINDOWS_EXCEPTION_URL_SUFFIX, obj.ToString, True)
                End If

            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Sends user feedback to the exception mail URL with a 5-second timeout and ignores every
        ''' error. When an email is already saved and differs from emailId, both are sent. For
        ''' example, saved "a@x" and given "b@y" give "a@x    and   b@y".
        ''' </summary>
        Public Sub sendWindowsUIFeedback(ByVal feedback As String, ByVal emailId As String)
            Try

                Dim obj As New JObject()
                Dim obj_device As JObject
                Dim tempLoginEmailId As String = ""
                If My.MySettings.Default.loginEmail <> "" Then
                    tempLoginEmailId = My.MySettings.Default.loginEmail
                Else
                    ' When no email is saved, the given one is stored. tempLoginEmailId stays
                    ' empty, so the joined value below becomes "    and   " followed by emailId.
                    My.MySettings.Default.loginEmail = emailId
                    My.MySettings.Default.Save()
                End If
                If tempLoginEmailId <> emailId Then
                    tempLoginEmailId &= "    and   " & emailId
                End If
                obj_device = New JObject( _
                            New JProperty("imei", tempLoginEmailId), New JProperty("exception", feedback))

                obj.AddFirst(New JProperty("MailException", obj_device))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                If CheckForInternetConnection() Then
                    response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_EXCEPTION_URL, obj.ToString, True)
                End If

            Catch ex As Exception


            End Try
        End Sub
        ''' <summary>
        ''' Posts the licence profile globals under "User" to updateUserProfile. It does not check
        ''' connectivity first and uses the 50-second foreground timeout. It returns True only for
        ''' status 200. Any failure is shown in a message box and logged.
        ''' </summary>
        Public Function sendLicenseInfo() As Boolean

            Dim status = False
            Dim isexception = False
            Dim lf As New LogFile
            Try
                Dim obj_license As New JObject From {New JProperty("first_name", _lic_name), _
                                               New JProperty("last_name", _lic_compName), _
                                               New JProperty("phone", _lic_contactNumber), _
                                               New JProperty("email", _lic_email), _
                                               New JProperty("tax_no", _lic_taxNo), _
                                               New JProperty("username", _lic_loginUserId), _
                                               New JProperty("country", _lic_country)}


                Dim obj As New JObject()
                obj.AddFirst(New JProperty("User", obj_license))

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_GENERAL_URL_PREFIX & BKAPI_WINDOWS_LICENSE_INFO_URL_SUFFIX, obj.ToString, False)

                If response.statusCode <> 200 Then
                    ' The server's error text, or the wrapper's "Timeout" or "Exception Caught",
                    ' becomes the message shown by the Catch below.
                    Throw New Exception(response.responseString)
                End If
                status = True
            Catch ex As NullReferenceException
                isexception = True
                MsgBox(convertToSecondryLanguage("1406") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1406", AppAPIs_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                lf.writeExceptionToLogFile(ex)
            Catch ex As Exception
                isexception = True
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                lf.writeExceptionToLogFile(ex)
            End Try
            lf = Nothing
            Return status
        End Function

        ''' <summary>
        ''' Posts the welcome-mail fields as a flat JSON object with no envelope. It returns True
        ''' only for status 200, and it shows and logs any failure just as sendLicenseInfo does.
        ''' </summary>
        Public Function sendWelcomeMail(email_id As String,
                                        usr_id As String,
                                        phone_number As String,
                                        company_name As String,
                                        gst_number As String,
                                        expiry_date As String,
                                        plan_name As String) As Boolean

            Dim status = False
            Dim isexception = False
            Dim lf As New LogFile
            Try
                Dim obj_license As New JObject From {New JProperty("email_id", email_id),
                                               New JProperty("usr_id", usr_id),
                                               New JProperty("phone_number", phone_number),
                                               New JProperty("company_name", company_name),
                                               New JProperty("gst_number", gst_number),
                                               New JProperty("expiry_date", expiry_date),
                                               New JProperty("plan_name", plan_name)}


                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                response = httWrapperObj.sendRequestAndFetchResponse(BKAPI_SEND_WELCOME_MAIL_URL, obj_license.ToString, False)

                If response.statusCode <> 200 Then
                    Throw New Exception(response.responseString)
                End If
                status = True
            Catch ex As NullReferenceException
                isexception = True
                MsgBox(convertToSecondryLanguage("1406") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1406", AppAPIs_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                lf.writeExceptionToLogFile(ex)
            Catch ex As Exception
                isexception = True
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                lf.writeExceptionToLogFile(ex)
            End Try
            lf = Nothing
            Return status
        End Function

        ''' <summary>
        ''' Fetches the company list through CommunicateWithAPIs (TLS 1.2, HTTP/1.0, GET) and parses
        ''' it into the ByRef JObject. It returns True only when the reply has an "error" field
        ''' whose text converts to False. A missing field gives False. A body that is not a JSON
        ''' object makes the parse or cast throw, which is shown in a message box.
        ''' </summary>
        Public Function getBKWebComapnyList(ByRef _responseObject As JObject) As Boolean
            Dim retValue = False
            If CheckForInternetConnection() Then
                Dim httWrapperObj As New HTTPWrappers

                Dim responseFromTheServer As String = ""
                Dim lf As LogFile = New LogFile
                Try
                    Dim temp As String = BKWeb_URL & BKWeb_COMPANY_LIST_SUFFIX
                    responseFromTheServer = CommunicateWithAPIs(temp, "GET", lf)

                    _responseObject = JsonConvert.DeserializeObject(responseFromTheServer)
                    If Not IsNothing(_responseObject) Then
                        If _responseObject.ContainsKey("error") Then
                            ' CBool reads the field's text. For example, "False" and "0" both
                            ' count as success, and "True" does not.
                            If Not CBool(_responseObject("error").ToString) Then
                                retValue = True
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                MsgBox("No Internet access.", MsgBoxStyle.Exclamation, "Operation Failed")
            End If
            Return retValue

        End Function
        ''' <summary>
        ''' Same flow as getBKWebComapnyList, but for voucher series. When BKWeb mode is off, the
        ''' saved single-series company key replaces companyKeyForBKWeb. Without that key, the
        ''' method returns False straight away without making a request or showing a message.
        ''' </summary>
        Public Function getBKWebVoucherSeriesList(ByRef _responseObject As JObject) As Boolean
            Dim retValue = False
            If CheckForInternetConnection() Then
                Dim httWrapperObj As New HTTPWrappers

                Dim responseFromTheServer As String = ""
                Dim lf As LogFile = New LogFile
                Try
                    Dim temp As String = BKWeb_URL & BKWeb_VOUCHER_SERIES_LIST_SUFFIX
                    If Not isBKWebModeEnabled Then
                        If My.MySettings.Default.SingleSeries_Company_Key <> "" Then
                            temp = BKWeb_URL & BKWeb_VOUCHER_SERIES_LIST_SUFFIX(My.MySettings.Default.SingleSeries_Company_Key)
                        Else
                            Return False
                        End If
                    End If
                    responseFromTheServer = CommunicateWithAPIs(temp, "GET", lf)

                    _responseObject = JsonConvert.DeserializeObject(responseFromTheServer)
                    If Not IsNothing(_responseObject) Then
                        If _responseObject.ContainsKey("error") Then
                            If Not CBool(_responseObject("error").ToString) Then
                                retValue = True
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                MsgBox("No Internet access.", MsgBoxStyle.Exclamation, "Operation Failed")
            End If
            Return retValue

        End Function

    End Class

#End Region
#Region "AppAnalytics"
    ''' <summary>
    ''' Holds one analytics event (category, action and optional label) fixed at construction.
    ''' sendAnalyticsApi posts it form-encoded with this device's id as the client id, and ignores
    ''' every failure.
    ''' </summary>
    Class AnalyticsAPIs
        Inherits API_CONSTANTS

        Dim _ec As String
        Dim _ea As String
        Dim _el As String
        ''' <summary>
        ''' With no label, sendAnalyticsApi leaves out the "el" parameter.
        ''' </summary>
        Public Sub New(eventCategory As String, eventAction As String)
            _ec = eventCategory
            _ea = eventAction
            _el = ""
        End Sub
        Public Sub New(eventCategory As String, eventAction As String, eventLabel As String)
            _ec = eventCategory
            _ea = eventAction
            _el = eventLabel
        End Sub
        Public Sub sendAnalyticsApi()
            Try
                Dim analyticsAppName = ""
                ' The app name follows DEVICE_TYPE, so the Mac setting reports under a separate
                ' name.
                If DEVICE_TYPE = WindowsDeviceType Then
                    analyticsAppName = "BookKeeperWindows"
                Else
                    analyticsAppName = "BookKeeperMac"
                End If
                Dim screenrHeight As Integer
                Dim screenWidth As Integer
                Dim screenResolutionName As String
                ' The sr value uses the screen's working area, which excludes the taskbar, not the
                ' full resolution.
                screenWidth = My.Computer.Screen.WorkingArea.Width
                screenrHeight = My.Computer.Screen.WorkingArea.Height
                ' Despite its name, this variable holds the culture name, for example "en-US", and
                ' is sent as the "ul" parameter.
                screenResolutionName = CultureInfo.CurrentCulture.Name
                Dim dsParamName = ""
                If Not IsNothing(frmNewMainMenu.fname) Then
                    ' The default label is the drive root with its separators removed. For
                    ' example, "C:\Data\a.db" gives "C".
                    dsParamName = System.IO.Path.GetPathRoot(frmNewMainMenu.fname).ToString.Replace("\", "").Replace("/", "").Replace(":", "")
                    ' Known folder fragments replace the drive label, tested in this order, so the
                    ' first match wins. For example, a path containing both "Desktop" and
                    ' "Documents" is labelled "Desktop".
                    If frmNewMainMenu.fname.Contains("Dropbox\Apps\Book Keeper App") Then
                        dsParamName = "Dropbox_Apps_BookKeeperApp"
                    ElseIf frmNewMainMenu.fname.Contains("Google Drive") Then
                        dsParamName = "GoogleDrive"
                    ElseIf frmNewMainMenu.fname.Contains("Desktop") Then
                        dsParamName = "Desktop"
                    ElseIf frmNewMainMenu.fname.Contains("Documents") Then
                        dsParamName = "Documents"
                    ElseIf frmNewMainMenu.fname.Contains("BookKeeperApp\Backups") Then
                        dsParamName = "Documents_BookKeeperApp_Backups"
                    End If
                End If
                If dsParamName = "" Then
                    dsParamName = "Other"
                End If
                Dim el As String = ""
                If _el <> "" Then
                    ' Spaces become underscores, and "/", "\", "&", ":" and "*" are removed, so
                    ' the label cannot split the query string. For example, "Sales Report/2" gives
                    ' "Sales_Report2".
                    el = "&el=" & _el.Replace(" ", "_").Replace("/", "").Replace("\", "").Replace("&", "").Replace(":", "").Replace("*", "")
                End If

                If deviceId = "" Then
                    deviceId = DEVICE_IMEI
                End If
                ' Apart from the label, no value is escaped. The OS name is sent with its spaces
                ' as they are.
                Dim obj_device As String = "v=1&t=event&tid=UA-XXXXXXXX-X&cid=" & DEVICE_IMEI & "&an=" & analyticsAppName & "&av=" & currentVersion & "&ec=" & _ec & "&ea=" & _ea & "&ua=" & My.Computer.Info.OSFullName & "&sr=" & screenWidth & "x" & screenrHeight & "&ul=" & screenResolutionName & "&ds=" & dsParamName & el

                Dim httWrapperObj As New HTTPWrappers
                Dim response As responseHeader
                ' Sent in the background with a 5-second timeout. The response is not examined.
                response = httWrapperObj.sendRequestAndFetchResponse("http://www.google-analytics.com/collect", obj_device, True, "application/x-www-form-urlencoded")
            Catch
            End Try
        End Sub

    End Class
#End Region
#Region "Process Results Of APIs"
    ''' <summary>
    ''' Applies LicenseVerified to the main form. It changes the window title, shows or hides the
    ''' Business menu, and hides all panels when the licence is not verified. The licence methods
    ''' call it from their Finally blocks.
    ''' </summary>
    Class ProcessAPIsResults
        Public Sub ChangeEnableDisableMenuButtons()
            If LicenseVerified Then
                frmNewMainMenu.Text = "Book Keeper"
            Else
                frmNewMainMenu.Text = "Book Keeper - Trial/Subscription Expired"
            End If
            frmNewMainMenu.BusinessToolStripMenuItem.Visible = LicenseVerified
            If Not LicenseVerified Then
                frmNewMainMenu.hideAllPanels()
            End If
        End Sub
    End Class
#End Region
#Region "UnixTimeStamp"
    Class UnixTimeStamp
        ''' <param name="_UnixTimeStamp">epoch time in sec</param>
        Public Function convertUnixTimestampToDateTime(ByVal _UnixTimeStamp As Long) As DateTime
            ' The epoch is created with an unspecified Kind and no time-zone conversion is
            ' applied. For example, 86400 gives 2 January 1970 at 00:00.
            Dim _dtDateTime As DateTime = New DateTime(1970, 1, 1, 0, 0, 0)
            _dtDateTime = _dtDateTime.AddSeconds(_UnixTimeStamp)
            Return _dtDateTime
        End Function

        ''' <param name="_DateTime">epoch time in sec</param>
        Public Function convertDateTimeToUnixTimestamp(ByVal _DateTime As DateTime) As Long
            ' The input is measured as it stands, so a local time gives local seconds. Fix
            ' truncates toward zero, so 1.9 seconds counts as 1.
            Dim origin = New DateTime(1970, 1, 1, 0, 0, 0)
            Dim diff = _DateTime.Subtract(origin)
            Return CLng(Fix(diff.TotalSeconds))

        End Function
    End Class
#End Region
#Region "HTTP Wrapper Request"
    ''' <summary>
    ''' Wraps HttpWebRequest calls and turns every outcome into a responseHeader instead of
    ''' throwing. Network failures become status 420 with fixed text.
    ''' </summary>
    Class HTTPWrappers
        'This functions sends a RAW JSON HTTP POST
        'this is only used for Server PHP Communication
        Public Function sendRequestAndFetchResponse(URL As String,
                                                    dataToBeSend As String,
                                                    Optional backgroundCall As Boolean = True,
                                                    Optional contentType As String = "",
                                                    Optional additionalHeaders As Hashtable = Nothing) As responseHeader
            ' POSTs dataToBeSend as ASCII bytes. On an error reply with a body, it keeps the real
            ' status, puts the server's "name" text into responseString, and for the device-limit
            ' text opens a modal browser window from inside this call. Other failures return 420.
            Dim wrObj As HttpWebRequest
            Dim response As HttpWebResponse
            Dim strResponseText As StreamReader
            Dim retHeader As responseHeader
            Try
                wrObj = WebRequest.Create(URL)
                If backgroundCall Then
                    ' The timeout is in milliseconds: 5 seconds for background calls and 50
                    ' seconds otherwise.
                    wrObj.Timeout = 5000
                ElseIf Not backgroundCall Then
                    wrObj.Timeout = 50000
                End If
                Dim encoding As New ASCIIEncoding()
                Dim strMessage As String = "apirequest=true"
                Dim strData As String = dataToBeSend
                ' ASCII encoding turns every non-ASCII character in the JSON or form text into
                ' "?".
                Dim Data As Byte() = encoding.GetBytes(strData)

                wrObj.Method = "POST"
                wrObj.ContentType = "application/json"
                ' The JSON content type is the default, and a non-empty contentType replaces it.
                ' The analytics call uses this to send form data.
                If contentType <> "" Then
                    wrObj.ContentType = contentType
                End If
                If Not IsNothing(additionalHeaders) Then
                    Dim tempkey, tempvalue

                    For Each kvp In additionalHeaders.Keys
                        tempkey = kvp
                        tempvalue = additionalHeaders(kvp)
                        wrObj.Headers.Add(tempkey, tempvalue)
                    Next
                    ' Whenever extra headers are supplied, the content type is cleared, overriding
                    ' both the default and the contentType argument.
                    wrObj.ContentType = Nothing
                End If
                ' Set from the byte count so that it matches exactly what is written to the
                ' request stream.
                wrObj.ContentLength = Data.Length

                Dim postStream As Stream = wrObj.GetRequestStream()
                postStream.Write(Data, 0, Data.Length)
                postStream.Close()
                response = wrObj.GetResponse()
                strResponseText = New System.IO.StreamReader(response.GetResponseStream())

                ' The HttpStatusCode value becomes its number, for example OK becomes 200, which
                ' is what callers compare against.
                retHeader.statusCode = response.StatusCode
                retHeader.responseString = strResponseText.ReadToEnd()
                retHeader.statusDescription = response.StatusDescription
                strResponseText.Close()
                response.Close()
            Catch exweb As WebException
                Dim lf As New LogFile
                lf.writeExceptionToLogFile(exweb)
                lf = Nothing
                ' Matches the exception's message text. If the text differs, a timeout without a
                ' response still returns 420 through the next branch.
                If exweb.Message.Contains("The operation has timed out") Then
                    ' 420 is set here rather than received from a server. Callers only test for a
                    ' status other than 200.
                    retHeader.statusCode = 420
                    retHeader.responseString = "Timeout"
                    retHeader.statusDescription = "Seems internet slow. Try again later."
                    Return retHeader
                End If
                Dim httpResponse As HttpWebResponse = exweb.Response
                If httpResponse Is Nothing Then
                    retHeader.statusCode = 420
                    retHeader.responseString = "Exception Caught"
                    retHeader.statusDescription = "Method Failure"
                    Return retHeader
                End If
                Dim rStream As Stream
                Dim rStreamReader As System.IO.StreamReader

                rStream = httpResponse.GetResponseStream()
                rStreamReader = New System.IO.StreamReader(rStream)
                Dim strErrorMsg As String
                strErrorMsg = rStreamReader.ReadToEnd()
                ' For example, a 400 reply with the body {"name":"..."} returns statusCode 400 and
                ' that name text in responseString, which loginToServer then uses as its exception
                ' message.
                retHeader.statusCode = httpResponse.StatusCode
                retHeader.responseString = "Exception Caught"
                retHeader.statusDescription = httpResponse.StatusDescription

                Dim str_encrypted_user_id = ""
                Dim emailExists = ""
                Try
                    Dim obj As JObject = JsonConvert.DeserializeObject(strErrorMsg)
                    ' The override applies only when the first property is named "name". A body
                    ' that is empty or not JSON throws into the silent Catch and leaves "Exception
                    ' Caught".
                    If obj.Properties.First.Name = "name" Then
                        emailExists = obj.Properties.First.Value.ToString
                        retHeader.responseString = emailExists
                    End If
                    If IsNothing(obj.Property("encrypted_user_id")) Then
                    Else
                        str_encrypted_user_id = obj.Property("encrypted_user_id").Value.ToString
                    End If

                    'str_encrypted_user_id gives the emailid if isalready registered is 1
                Catch
                End Try
                ' Shows the device-limit dialog and then a modal browser owned by the main menu
                ' form, so the calling thread blocks until the user closes it. With an
                ' encrypted_user_id in the reply, the page opened includes that id.
                If emailExists.Contains("maximum number of devices") Then
                    MsgBox(convertToSecondryLanguage("1418") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1418", AppAPIs_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    frmWebBrowser.lblMessage.Text = "Remove your old device"
                    frmWebBrowser.lblStatusBarMessage.Text = _auto_sync_link_doesnt_work
                    If str_encrypted_user_id <> "" Then
                        frmWebBrowser.urlToNavigate = "https://www.vendor.example/login-test/?user_id=" & Trim(str_encrypted_user_id)
                    Else
                        frmWebBrowser.urlToNavigate = "http://www.vendor.example/product-plan/"
                    End If

                    frmWebBrowser.genericWebBrowser.Navigate(frmWebBrowser.urlToNavigate)
                    frmWebBrowser.ShowDialog(frmNewMainMenu)
                End If
            Catch ex As Exception

                Dim lf As New LogFile
                lf.writeExceptionToLogFile(ex)
                lf = Nothing
                retHeader.statusCode = 420
                retHeader.responseString = "Exception Caught"
                retHeader.statusDescription = "Method Failure"
            End Try
            Return retHeader
        End Function
        'this is only used for partner server ping requests
        Public Function sendRequestAndFetchResponse(URL As String, Optional backgroundCall As Boolean = False) As responseHeader
            ' GETs the URL and returns the same responseHeader shape as the POST overload. On an
            ' error reply, the real status code is discarded: the result is 420, or 400 when the
            ' body's first JSON property is "name".
            Dim wrObj As HttpWebRequest
            Dim response As HttpWebResponse
            Dim strResponseText As StreamReader
            Dim retHeader As responseHeader
            Try
                wrObj = WebRequest.Create(URL)
                If backgroundCall Then
                    ' The default here is foreground (50 seconds), while the POST overload
                    ' defaults to background.
                    wrObj.Timeout = 5000
                ElseIf Not backgroundCall Then
                    wrObj.Timeout = 50000
                End If
                Dim encoding As New ASCIIEncoding()
                Dim strMessage As String = "apirequest=true"

                wrObj.Method = "GET"

                response = wrObj.GetResponse()
                strResponseText = New System.IO.StreamReader(response.GetResponseStream())
                retHeader.statusCode = response.StatusCode
                retHeader.responseString = strResponseText.ReadToEnd()
                retHeader.statusDescription = response.StatusDescription
                strResponseText.Close()
                response.Close()
            Catch exweb As WebException
                Dim lf As New LogFile
                lf.writeExceptionToLogFile(exweb)
                lf = Nothing
                Dim httpResponse As HttpWebResponse = exweb.Response
                If httpResponse Is Nothing Then
                    retHeader.statusCode = 420
                    retHeader.responseString = "Exception Caught"
                    retHeader.statusDescription = "Method Failure"
                    Return retHeader
                End If
                Dim rStream As Stream
                Dim rStreamReader As System.IO.StreamReader

                rStream = httpResponse.GetResponseStream()
                rStreamReader = New System.IO.StreamReader(rStream)
                Dim strErrorMsg As String
                strErrorMsg = rStreamReader.ReadToEnd()
                ' Unlike the POST overload, this overload never reports the server's own status
                ' code.
                retHeader.statusCode = 420
                retHeader.responseString = "Exception Caught"
                retHeader.statusDescription = "Method Failure"
                Try
                    Dim obj As JObject = JsonConvert.DeserializeObject(strErrorMsg)
                    Dim emailExists = ""
                    If obj.Properties.First.Name = "name" Then
                        emailExists = obj.Properties.First.Value.ToString
                        ' The "name" text goes into both responseString and statusDescription.
                        ' getWindowsLatestVersion throws statusDescription, so this text reaches
                        ' its log.
                        retHeader.statusCode = 400
                        retHeader.responseString = emailExists
                        retHeader.statusDescription = emailExists
                    End If
                Catch ex As Exception
                    Dim lf1 As New LogFile
                    ' A body that is not JSON, or is an empty object, is logged here and the 420
                    ' result is kept.
                    lf1.writeExceptionToLogFile(ex)
                    lf1 = Nothing
                End Try

            Catch ex As Exception

                Dim lf As New LogFile
                lf.writeExceptionToLogFile(ex)
                lf = Nothing
                retHeader.statusCode = 420
                retHeader.responseString = "Exception Caught"
                retHeader.statusDescription = "Method Failure"
            End Try
            Return retHeader
        End Function
    End Class
#End Region
End Module
