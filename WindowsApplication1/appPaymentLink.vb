' Creates payment links through the Razor Pay invoices API or the Cashfree order API, reads their
' status, cancels them, sends reminders, and transfers a Razor Pay payment to a named account.
' Each public function first checks internet access. It then builds a request, sends it through
' CommunicateWithAPIs and parses the reply into the ByRef JObject. It returns True only on a
' recognised success and shows any exception in a MsgBox instead of throwing.
' GlobalDefines.onlinePaymentMode picks the provider. The id that generatePaymentLink returns in
' paymentLinkId is the key the other functions expect.
Imports Newtonsoft.Json.Linq

Public Class appPaymentLink
    ''' <summary>
    ''' Form code passed to getErrorCode so the offline message carries an error code specific to
    ''' this class.
    ''' </summary>
    Public Const appPaymentLink_FormCode As Integer = 1067
    ''' <summary>
    ''' Base URLs come from the config file when the key exists, else the built-in default; request
    ''' paths are appended directly, so a configured value must end with a slash.
    ''' </summary>
    Dim razorPayURL As String = If(Configuration.ConfigurationManager.AppSettings("razorPayAPI_URL"), "https://api.razorpay.com/v1/")
    Dim cashfreeURL As String = If(Configuration.ConfigurationManager.AppSettings("cashfreeAPI_URL"), "https://api.cashfree.com/api/v1/")
    ''' <summary>
    ''' Returns True with paymentLink (the URL to share) and paymentLinkId filled only when the
    ''' provider reply passes the success checks; otherwise both outputs stay empty.
    ''' </summary>
    Public Function generatePaymentLink(customerName As String,
                                    customerEmail As String,
                                    customerPhone As String,
                                    amount As Decimal,
                                    currency As String,
                                    description As String,
                                    vchNo As String,
                                    vchDate As String,
                                    ByRef _responseObject As JObject,
                                    ByRef paymentLink As String,
                                    ByRef paymentLinkId As String) As Boolean
        Dim retVal As Boolean = False
        ' Cleared first so a caller never sees values left over from an earlier call when this one
        ' fails.
        paymentLinkId = ""
        paymentLink = ""

        ' With no connection nothing is sent; the user sees the localized message 1334 and the
        ' function returns False.
        If ConnectServerAPIs.CheckForInternetConnection() Then
            If GlobalDefines.onlinePaymentMode = "Razor Pay" OrElse GlobalDefines.onlinePaymentMode = "Book Keeper" Then
                'https://razorpay.com/docs/payment-links/create-links/
                Dim amt_paise As Integer = Convert.ToInt32(amount * 100)
                ' In web mode the line item and the voucherNumber note use the customer name and a
                ' timestamp, because there is no voucher; otherwise both carry vchNo so the
                ' invoice can be matched to the voucher.
                Dim payload As JObject = New JObject(
                    New JProperty("customer", New JObject(
                                              New JProperty("name", customerName),
                                              New JProperty("email", customerEmail),
                                              New JProperty("contact", customerPhone)
                                          )),
                    New JProperty("line_items", New JArray(
                                                New JObject(
                                                    New JProperty("name", IIf(GlobalDefines.isBKWebModeEnabled = True, "For " & customerName, "Payment for " & vchNo)),
                                                    New JProperty("description", "Form" & frmNewMainMenu.CompanyName),
                                                    New JProperty("amount", amt_paise),
                                                    New JProperty("currency", currency),
                                                    New JProperty("quantity", 1)
                                                )
                                            )),
                    New JProperty("type", "invoice"),
                    New JProperty("currency", currency),
                    New JProperty("description", description),
                    New JProperty("partial_payment", False),
                    New JProperty("sms_notify", 1),
                    New JProperty("email_notify", 1),
                    New JProperty("notes", New JObject(
                                        New JProperty("voucherNumber", IIf(GlobalDefines.isBKWebModeEnabled = True, DateTime.Now.ToString("yyyyMMddhhmmss"), vchNo))
                                    )))

                Dim httpWrapper As New HTTPWrappers
                Dim responseData As String = ""
                Dim logFileDetails As New LogFile
                Try
                    ' The provider was picked from GlobalDefines, but the key pair comes from the
                    ' saved setting: the BK_ key pair for the "Book Keeper" mode, and the user's
                    ' own id and password otherwise.
                    If My.MySettings.Default.onlinePaymentMode = "Book Keeper" Then
                        responseData = CommunicateWithAPIs(razorPayURL & "invoices", "POST", logFileDetails, Nothing, payload.ToString,
                    False, True, BK_RazorPayKey, BK_RazorPaySecretKey, "application/json", Nothing)
                    Else
                        responseData = CommunicateWithAPIs(razorPayURL & "invoices", "POST", logFileDetails, Nothing, payload.ToString,
                    False, True, My.MySettings.Default.onlinePaymentUserId, My.MySettings.Default.onlinePaymentPassword, "application/json", Nothing)
                    End If
                    ' The IsNothing check below covers a reply that parses to nothing.
                    _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                    ' Success is judged only by the absence of an "error" key; if short_url or id
                    ' is then missing, the resulting exception lands in the Catch and the function
                    ' returns False.
                    If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                        'SUCCESSFUL
                        paymentLink = _responseObject("short_url").ToString
                        ' The invoice id stored here is what getPaymentLinkStatus,
                        ' cancelRazorPayLink and sendRazorPayLinkReminder put into their URLs.
                        paymentLinkId = _responseObject("id").ToString
                        retVal = True
                    End If
                Catch ex As Exception
                    ' Exceptions are shown and swallowed, so callers learn of a failure only
                    ' through the False return value.
                    MsgBox(ex.Message)
                End Try
            ElseIf GlobalDefines.onlinePaymentMode = "Cashfree" Then
                'Generate OrderId
                Dim orderId As String = ""
                If isBKWebModeEnabled = True Then
                    ' The order id is "BK_", vchDate, up to three leading characters of the name,
                    ' and a timestamp. A name "AB" contributes "AB" and "ABCDE" contributes "ABC".
                    orderId = "BK_" & vchDate & "_" & customerName.Substring(0, IIf(customerName.Length >= 3, 3, customerName.Length)) & "_" & DateTime.Now.ToString("yyyyMMddhhmmss")
                Else
                    ' Slashes, backslashes and spaces in the voucher number become underscores,
                    ' e.g. "INV/12 A" becomes "INV_12_A", so the order id has none of those
                    ' characters.
                    orderId = "BK_" & vchDate & "_" & customerName.Substring(0, IIf(customerName.Length >= 3, 3, customerName.Length)) & "_" & vchNo.Replace("/", "_").Replace("\", "_").Replace(" ", "_")
                End If

                ' This table is sent as form fields. Cashfree gets the app id and secret in the
                ' body, which is why the call below passes empty user and password arguments.
                Dim payload As New Hashtable(New Dictionary(Of String, String))
                payload.Add("appId", My.MySettings.Default.onlinePaymentUserId)
                payload.Add("secretKey", My.MySettings.Default.onlinePaymentPassword)
                payload.Add("orderId", orderId)
                ' The amount goes in major units, not paise; Math.Round uses banker's rounding, so
                ' 10.125 becomes 10.12.
                payload.Add("orderAmount", Math.Round(amount, 2).ToString)
                ' The currency parameter is ignored on this path; Cashfree orders are always INR.
                payload.Add("orderCurrency", "INR")
                payload.Add("customerName", customerName)
                Dim mobNo As String = ""
                ' isValidMobileNumberIndiaOnly writes the number it accepts into mobNo; when it
                ' rejects the input, a fixed number is sent instead, because the field is always
                ' added.
                If Not isValidMobileNumberIndiaOnly(customerPhone, mobNo) Then
                    mobNo = "9000000000"
                End If
                payload.Add("customerPhone", mobNo)
                ' Email falls back in order: the customer's address if valid, then the company
                ' address, then a fixed no-reply address.
                If customerEmail <> "" AndAlso isValidEmailId(customerEmail) = True Then
                    payload.Add("customerEmail", customerEmail)
                Else
                    If companyEmail <> "" Then
                        payload.Add("customerEmail", companyEmail)
                    Else
                        payload.Add("customerEmail", "no-reply@mailer.example")
                    End If
                End If
                Dim cPhnNo As String = ""
                ' The seller phone uses the same validation and fixed fallback as the customer
                ' phone.
                If Not isValidMobileNumberIndiaOnly(companyPhone, cPhnNo) Then
                    cPhnNo = "9000000000"
                End If
                payload.Add("sellerPhone", cPhnNo)
                payload.Add("returnUrl", "https://shop.example/your-payment-has-been-captured")

                Dim httpWrapper As New HTTPWrappers
                Dim responseData As String = ""
                Dim logFileDetails As New LogFile
                Try
                    'CashFree
                    'https://dev.cashfree.com/payment-gateway/payment-link/api/v1/create/
                    responseData = CommunicateWithAPIs(cashfreeURL & "order/create", "POST", logFileDetails, Nothing, "",
                        False, False, "", "", "application/x-www-form-urlencoded", payload)
                    _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                    ' Unlike the Razor Pay branch, success here also needs status exactly "OK" and
                    ' a paymentLink key, so a reply with no error key is not enough.
                    If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False AndAlso
                        _responseObject("status").ToString = "OK" AndAlso _responseObject.ContainsKey("paymentLink") Then
                        'SUCCESSFUL
                        paymentLink = _responseObject("paymentLink").ToString
                        ' Cashfree identifies orders by the id this code built, so the order id
                        ' itself becomes the link id that getPaymentLinkStatus later sends as
                        ' orderId.
                        paymentLinkId = orderId
                        retVal = True
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Else
            MsgBox(convertToSecondryLanguage("1334") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1334", appPaymentLink_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Returns True when the provider reports the link. Despite its name, paymentLink receives the
    ''' Razor Pay status text, and paymentId stays empty until a payment exists.
    ''' </summary>
    Public Function getPaymentLinkStatus(paymentLinkId As String,
                                         ByRef _responseObject As JObject,
                                         ByRef paymentLink As String,
                                         ByRef paymentId As String,
                                         Optional ByRef paidOn As DateTime = Nothing,
                                         Optional ByRef amt As Decimal = 0) As Boolean
        Dim retVal As Boolean = False
        If ConnectServerAPIs.CheckForInternetConnection() Then
            If GlobalDefines.onlinePaymentMode = "Razor Pay" OrElse GlobalDefines.onlinePaymentMode = "Book Keeper" Then
                'https://razorpay.com/docs/payment-links/create-links/

                Dim httpWrapper As New HTTPWrappers
                Dim responseData As String = ""
                Dim logFileDetails As New LogFile
                Try
                    If My.MySettings.Default.onlinePaymentMode = "Book Keeper" Then
                        ' The same credential choice as in generatePaymentLink applies; the stored
                        ' invoice id is appended to the path.
                        responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId, "GET", logFileDetails, Nothing, "",
                    False, True, BK_RazorPayKey, BK_RazorPaySecretKey, "application/json", Nothing)
                    Else
                        responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId, "GET", logFileDetails, Nothing, "",
                    False, True, My.MySettings.Default.onlinePaymentUserId, My.MySettings.Default.onlinePaymentPassword, "application/json", Nothing)
                    End If
                    _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                    If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                        'SUCCESSFUL
                        paymentLink = _responseObject("status").ToString
                        paymentId = _responseObject("payment_id").ToString
                        ' paid_at is counted in seconds from the Unix epoch: 3600 yields one hour
                        ' past it. If the field cannot be parsed, t stays 0 and paidOn is the
                        ' epoch itself; no time zone conversion is applied.
                        paidOn = New DateTime(1970, 1, 1, 0, 0, 0)
                        Dim t As Double = 0
                        Double.TryParse(_responseObject("paid_at").ToString, t)
                        paidOn = paidOn.AddSeconds(t)
                        ' The amount is parsed as the reply gives it, with no division by 100, so
                        ' callers must handle the unit.
                        Decimal.TryParse(_responseObject("amount").ToString, amt)
                        retVal = True
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ElseIf GlobalDefines.onlinePaymentMode = "Cashfree" Then
                Dim httpWrapper As New HTTPWrappers
                Dim responseData As String = ""
                Dim logFileDetails As New LogFile
                Try
                    ' Status lookup reuses the credentials and the order id from
                    ' generatePaymentLink as form fields.
                    Dim payload As New Hashtable(New Dictionary(Of String, String))
                    payload.Add("appId", My.MySettings.Default.onlinePaymentUserId)
                    payload.Add("secretKey", My.MySettings.Default.onlinePaymentPassword)
                    payload.Add("orderId", paymentLinkId)

                    responseData = CommunicateWithAPIs(cashfreeURL & "order/info", "POST", logFileDetails, Nothing, "",
                        False, False, "", "", "application/x-www-form-urlencoded", payload)
                    _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                    If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                        ' This check upper-cases the status, so any casing of "OK" is accepted. On
                        ' the Cashfree path paymentLink and paidOn are never set.
                        If _responseObject("status").ToString.ToUpper = "OK" Then
                            If _responseObject("details")("orderStatus").ToString.ToUpper = "ACTIVE" Then
                                ' An ACTIVE order clears paymentId. A PAID order gets a
                                ' synthesized "pay_" id, so callers can test for a payment the
                                ' same way on either provider. Any other order status leaves
                                ' paymentId as it came in.
                                paymentId = ""
                            ElseIf _responseObject("details")("orderStatus").ToString.ToUpper = "PAID" Then
                                paymentId = "pay_" & paymentLinkId
                            End If
                            Decimal.TryParse(_responseObject("details")("orderAmount").ToString, amt)
                            retVal = True
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Else
            MsgBox(convertToSecondryLanguage("1334") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1334", appPaymentLink_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Moves funds from a captured payment to accountId and returns the first transfer's id in
    ''' transId.
    ''' </summary>
    Public Function transferRazorPayAmount(paymentLinkId As String, accountId As String,
                                           amount As Integer, currency As String,
                                           ByRef _responseObject As JObject,
                                           ByRef transId As String) As Boolean
        Dim retVal As Boolean = False
        transId = ""
        If ConnectServerAPIs.CheckForInternetConnection() Then
            ' The amount goes unconverted, so callers must pass it in the smallest currency unit
            ' (paise for INR). The target account is the one the caller names.
            Dim payload As JObject = New JObject(
                New JProperty("transfers", New JArray(
                                           New JObject(
                                                New JProperty("account", accountId),
                                                New JProperty("amount", amount),
                                                New JProperty("currency", currency),
                                                New JProperty("on_hold", 0)
                                            )
                                       )
                )
            )

            Dim httpWrapper As New HTTPWrappers
            Dim responseData As String = ""
            Dim logFileDetails As New LogFile
            Try
                ' This call always uses the BK_ key pair, whatever the saved mode, and puts
                ' paymentLinkId in the payments path, so it must be a payment id, not an invoice
                ' id.
                responseData = CommunicateWithAPIs(razorPayURL & "payments/" & paymentLinkId & "/transfers", "POST", logFileDetails, Nothing, payload.ToString,
                    False, True, BK_RazorPayKey, BK_RazorPaySecretKey, "application/json", Nothing)
                _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                    'SUCCESSFUL
                    Dim transfers As Newtonsoft.Json.Linq.JArray = _responseObject("items")
                    ' Only the first transfer's id is read, matching the single transfer in the
                    ' request.
                    transId = transfers(0)("id").ToString
                    retVal = True
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox(convertToSecondryLanguage("1334") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1334", appPaymentLink_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Returns True only when the reply's status is "cancelled"; any other status, an error reply
    ''' or an exception gives False.
    ''' </summary>
    Public Function cancelRazorPayLink(paymentLinkId As String, ByRef _responseObject As JObject) As Boolean
        Dim retVal As Boolean = False
        If ConnectServerAPIs.CheckForInternetConnection() Then

            Dim httpWrapper As New HTTPWrappers
            Dim responseData As String = ""
            Dim logFileDetails As New LogFile
            Try
                If My.MySettings.Default.onlinePaymentMode = "Book Keeper" Then
                    responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId & "/cancel", "POST", logFileDetails, Nothing, "",
                    False, True, BK_RazorPayKey, BK_RazorPaySecretKey, "application/json", Nothing)
                Else
                    responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId & "/cancel", "POST", logFileDetails, Nothing, "",
                    False, True, My.MySettings.Default.onlinePaymentUserId, My.MySettings.Default.onlinePaymentPassword, "application/json", Nothing)
                End If
                _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                    'SUCCESSFUL
                    Dim status As String = ""
                    status = _responseObject("status").ToString
                    If status = "cancelled" Then retVal = True
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox(convertToSecondryLanguage("1334") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1334", appPaymentLink_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' bySMS True sends the reminder by SMS and False by email. The result is the reply's "success"
    ''' field, not merely the absence of an error.
    ''' </summary>
    Public Function sendRazorPayLinkReminder(paymentLinkId As String, bySMS As Boolean, ByRef _responseObject As JObject) As Boolean
        Dim retVal As Boolean = False
        If ConnectServerAPIs.CheckForInternetConnection() Then

            Dim httpWrapper As New HTTPWrappers
            Dim responseData As String = ""
            Dim logFileDetails As New LogFile
            Try
                If My.MySettings.Default.onlinePaymentMode = "Book Keeper" Then
                    responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId & "/notify_by/" & IIf(bySMS = True, "sms", "email"), "POST", logFileDetails, Nothing, "",
                    False, True, BK_RazorPayKey, BK_RazorPaySecretKey, "application/json", Nothing)
                Else
                    responseData = CommunicateWithAPIs(razorPayURL & "invoices/" & paymentLinkId & "/notify_by/" & IIf(bySMS = True, "sms", "email"), "POST", logFileDetails, Nothing, "",
                    False, True, My.MySettings.Default.onlinePaymentUserId, My.MySettings.Default.onlinePaymentPassword, "application/json", Nothing)
                End If
                _responseObject = Newtonsoft.Json.JsonConvert.DeserializeObject(responseData)

                If Not IsNothing(_responseObject) AndAlso _responseObject.ContainsKey("error") = False Then
                    'SUCCESSFUL
                    retVal = Convert.ToBoolean(_responseObject("success"))
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox(convertToSecondryLanguage("1334") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1334", appPaymentLink_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End If
        Return retVal
    End Function

End Class
