' Generates and looks up e-way bills and registers e-invoices through a partner web API, and
' builds the e-way bill request from a stored sales voucher. A caller fills a
' clsEWayBillGenerationRequest, usually with readVoucher, sets gstin, then calls GenerateEWayBill
' or GenerateEInvoice. Both wrap their payload in a Hashtable and pass it to callPartnerAPI, which
' adds login headers and posts it as JSON. The reply is an envelope with statusCode and a string
' body. Only a statusCode of "200" has its body parsed, and the outcome reaches the caller as a
' structEWayResponse.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Public Class clsEwayBillGeneration
    Public Const EwayBillGeneration_FormCode As Integer = 1071
    Dim base_url As String = "https://gsp.adaequare.com"
    ''' <summary>
    ''' When True, callPartnerAPI sends fixed test headers and adds mode=test to the body; nothing
    ''' shown ever sets it.
    ''' </summary>
    Dim isTestMode As Boolean = False
    ''' <summary>
    ''' These fields are overwritten by every callPartnerAPI call, so they hold only the most recent
    ''' request and reply.
    ''' </summary>
    Dim request_url As String = ""
    Dim response_msg As String = ""
    ''' <summary>
    ''' Receives the request log from CommunicateWithAPIs and the exceptions caught by both public
    ''' functions.
    ''' </summary>
    Dim o As New LogFile()
    Dim headers As Hashtable = Nothing
    Dim api_body As String = ""
    ''' <summary>
    ''' Sent as the gstin header outside test mode, so it must be set before either public function
    ''' is called.
    ''' </summary>
    Dim _gstin As String = ""
    Public Property gstin() As String
        Get
            Return _gstin
        End Get
        Set(ByVal value As String)
            _gstin = value
        End Set
    End Property

    ''' <summary>
    ''' With getEwayBillDetails False, the request object is posted as "data" to eWayBillApi. With
    ''' True, only ewbNo goes to getEWayBillByEwbNo, the request argument is not read, and result is
    ''' copied out.
    ''' </summary>
    Public Function GenerateEWayBill(ByRef obj_ewaybillgenerationrequest As clsEWayBillGenerationRequest, Optional ByVal getEwayBillDetails As Boolean = False, Optional ByVal ewayBillNumber As String = "") As structEWayResponse
        Dim obj_EWayResponse As New structEWayResponse
        Try
            Dim obj_reqbody As New Hashtable()
            If getEwayBillDetails Then
                obj_reqbody.Add("ewbNo", ewayBillNumber)
            Else
                obj_reqbody.Add("data", obj_ewaybillgenerationrequest)
            End If
            Dim obj_jResponse As JObject = callPartnerAPI(If(getEwayBillDetails, "getEWayBillByEwbNo", "eWayBillApi"), obj_reqbody)
            ' On no reply or any status other than "200", a message box shows and the structure
            ' keeps its defaults: success False, message Nothing.
            If Not IsNothing(obj_jResponse) AndAlso obj_jResponse.ContainsKey("statusCode") AndAlso obj_jResponse.Item("statusCode").ToString() = "200" Then
                Dim obj_ewaybillgenerationresponse As New clsEWayBillGenerationResponse()
                ' The body is a JSON string inside the envelope, so it is read as a string and
                ' deserialized a second time; a non-string body throws into the Catch.
                obj_ewaybillgenerationresponse = JsonConvert.DeserializeObject(Of clsEWayBillGenerationResponse)(CType(obj_jResponse.Item("body"), String))
                If obj_ewaybillgenerationresponse.success Then
                    obj_EWayResponse.success = True
                    ' validUpto is passed on as the service's text; lookups get this same message.
                    obj_EWayResponse.message = "EWay Bill generated successfully and is valid till " & obj_ewaybillgenerationresponse.result.validUpto & "."
                    obj_EWayResponse.ewaybillno = obj_ewaybillgenerationresponse.result.ewayBillNo
                    If getEwayBillDetails Then obj_EWayResponse.result = obj_ewaybillgenerationresponse.result
                Else
                    ' Exact text match: on this message the stored e-Invoice credentials are blanked
                    ' and saved, so they persist across runs.
                    If obj_ewaybillgenerationresponse.message = "Invalid login credentials." Then
                        My.MySettings.Default.eInvoiceUserName = ""
                        My.MySettings.Default.eInvoicePassword = ""
                        My.MySettings.Default.Save()
                        ' callPartnerAPI reads these settings, so every later call sends empty
                        ' credentials until new ones are saved.
                        obj_EWayResponse.message = "Invalid login credentials."
                    Else
                        obj_EWayResponse.message = "There were some issues while generating the EWay Bill." & vbNewLine & obj_ewaybillgenerationresponse.message
                    End If
                    obj_EWayResponse.success = False
                End If
            Else
                MsgBox("Unable to generate e-Invoice.", MsgBoxStyle.Exclamation, "Operation Failed")
            End If
        Catch ex As Exception
            ' Request, parsing and missing-result errors all end here; they are logged and
            ' returned as a failure rather than rethrown.
            o.writeExceptionToLogFile(ex, "Some error occurred while generating EWay Bill.", "Operation Failed")
            obj_EWayResponse.success = False
            obj_EWayResponse.message = "Some error occurred while generating EWay Bill."
        End Try
        Return obj_EWayResponse
    End Function

    ''' <summary>
    ''' Registers the sales invoice with the e-invoice service; its acknowledgement, IRN and signed
    ''' invoice and QR code come back in eInvoiceDetails.
    ''' </summary>
    Friend Function GenerateEInvoice(obj_invoice As clsEWayBillGenerationRequest, ByRef eInvoiceDetails As eInvoiceStruct) As structEWayResponse
        Dim obj_EWayResponse As New structEWayResponse
        Try
            ' The invoice is posted as "data", like an e-way bill, but to eInvoiceApi.
            Dim obj_jResponse As JObject = callPartnerAPI("eInvoiceApi", New Hashtable From {{"data", obj_invoice}})
            If Not IsNothing(obj_jResponse) AndAlso obj_jResponse.ContainsKey("statusCode") AndAlso obj_jResponse.Item("statusCode").ToString() = "200" Then
                ' Unlike GenerateEWayBill, the body is parsed into a JObject and read field by
                ' field, with result mapped straight to eInvoiceStruct.
                Dim obj_body As JObject = JObject.Parse(CType(obj_jResponse.Item("body"), String))
                obj_EWayResponse.success = obj_body.Value(Of Boolean)("success")
                obj_EWayResponse.message = obj_body.Value(Of String)("message")
                ' eInvoiceDetails is written only on success; otherwise the caller's value is left
                ' as passed in.
                If obj_EWayResponse.success Then eInvoiceDetails = obj_body.Item("result").ToObject(Of eInvoiceStruct)()
            Else
                MsgBox("Unable to generate e-Invoice.", MsgBoxStyle.Exclamation, "Operation Failed")
            End If
        Catch ex As Exception
            o.writeExceptionToLogFile(ex, "Unable to generate e-Invoice.", "Operation Failed")
            ' message is not set here, so after an exception it stays Nothing.
            obj_EWayResponse.success = False
        End Try
        Return obj_EWayResponse
    End Function

    ''' <summary>
    ''' Posts the body to apiName of the partner API with the e-invoice login and the company's
    ''' GSTIN in the headers; Nothing when no answer came.
    ''' </summary>
    Private Function callPartnerAPI(apiName As String, obj_reqbody As Hashtable) As JObject
        ' apiName is appended directly, so the configured base address must end with a slash;
        ' without the setting the fallback is used.
        request_url = If(Configuration.ConfigurationManager.AppSettings("partnerAPI_URL"), "https://partnerapi.example/") & apiName
        ' Rebuilt on each call; every value is a structHeader keyed by its own header name.
        headers = New Hashtable(New Dictionary(Of String, AppAPIs.structHeader))
        If isTestMode Then
            headers.Add("username", New AppAPIs.structHeader("username", "<test-username>"))
            headers.Add("password", New AppAPIs.structHeader("password", "<test-password>"))
            headers.Add("gstin", New AppAPIs.structHeader("gstin", "<test-gstin>"))
        Else
            headers.Add("username", New AppAPIs.structHeader("username", My.MySettings.Default.eInvoiceUserName))
            headers.Add("password", New AppAPIs.structHeader("password", My.MySettings.Default.eInvoicePassword))
            headers.Add("gstin", New AppAPIs.structHeader("gstin", gstin))
        End If
        ' Local time to the second, with MMM the current culture's short month name, so two calls
        ' in one second share a request id.
        headers.Add("requestid", New AppAPIs.structHeader("requestid", Format(Now, "yyyyMMMddHHmmss")))
        ' The caller's Hashtable is changed in place; since Hashtable.Add throws on a duplicate
        ' key, a table that already holds bk_username or mode fails here.
        obj_reqbody.Add("bk_username", My.MySettings.Default.loginEmail)
        If isTestMode Then obj_reqbody.Add("mode", "test")
        api_body = Newtonsoft.Json.JsonConvert.SerializeObject(obj_reqbody)
        response_msg = AppAPIs.CommunicateWithAPIs(request_url, "POST", o, headers, api_body, False, False, "", "", "application/json", Nothing)
        Dim obj_jResponse As JObject = Nothing
        ' CommunicateWithAPIs reports failure with this exact text. Any other reply is cast to
        ' JObject, so JSON that is not an object throws to the caller's Catch.
        If response_msg <> "Error in CommunicateWithAPIs." Then
            obj_jResponse = CType(JsonConvert.DeserializeObject(response_msg), JObject)
        End If
        Return obj_jResponse
    End Function
End Class

''' <summary>
''' The e-way bill to generate, sent as the "data" of the request in the e-way bill system's JSON
''' names: the document, the consignor (from) and consignee (to), the values and the transport.
''' </summary>
Public Class clsEWayBillGenerationRequest
    ''' <summary>
    ''' Newtonsoft serializes these public fields under their own names, so renaming one changes the
    ''' JSON the service receives.
    ''' </summary>
    Public supplyType, subSupplyType, docType, docNo, docDate As String
    Public fromGstin, fromTrdName, fromAddr1, fromPlace As String
    ''' <summary>
    ''' Integers, so leading zeros are dropped and Val turns text with no leading number into 0.
    ''' </summary>
    Public fromPincode, fromStateCode As Integer
    Public toGstin, toTrdName, toAddr1, toPlace As String
    Public toPincode, toStateCode As Integer
    Public totalValue, cgstValue, sgstValue, igstValue, cessValue, totInvValue As Decimal
    Public transMode, transporterId, transporterName, transDocNo, transDocDate, vehicleNo, vehicleType As String
    Public transDistance As Integer
    Public itemList As New List(Of clsEWayBillItem)

    ''' <summary>
    ''' The document, its parties, lines and tax totals, read from the sales voucher v_id of the open
    ''' company.
    ''' </summary>
    Public Sub readVoucher(db As AppDataHelper, v_id As String)
        Dim rdr As Data.SQLite.SQLiteDataReader = Nothing
        db.getVoucherDetails(v_id, rdr, Nothing)
        ' An unknown voucher returns with every field untouched.
        If Not rdr.Read() Then Exit Sub
        supplyType = "O"
        subSupplyType = CStr(EWAY_BILL_SUB_SUPPLY_TYPE.SUPPLY)
        docType = "INV"
        docNo = rdr("vch_no").ToString
        ' The invariant culture keeps the separator "/" whatever the machine's date settings.
        docDate = db.convertDateFromSqliteToDisplayFormat(rdr("date").ToString).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        ' The voucher amount; totalValue is summed separately from the item lines below.
        totInvValue = CDec(rdr("amount"))
        toTrdName = rdr("debit").ToString
        fromGstin = db.returnCompanyGSTIN()
        ' Val takes the leading number of the stored state text and gives 0 when there is none.
        fromStateCode = CInt(Val(db.findCompanyState()))
        toStateCode = CInt(Val(db.findPartyState(toTrdName)))
        rdr.Close()
        db.selectFromDatabase("SELECT c_name, address1, address2 FROM company;", rdr, Nothing)
        If rdr.Read() Then
            ' address2 is used as the place of dispatch.
            fromTrdName = rdr(0).ToString : fromAddr1 = rdr(1).ToString : fromPlace = rdr(2).ToString
        End If
        rdr.Close()
        ' IFNULL turns missing values into empty strings, so ToString and Val always get text; an
        ' empty pincode becomes 0.
        Dim cmd As New Data.SQLite.SQLiteCommand("SELECT IFNULL(tax_regn,''), IFNULL(address,''), IFNULL(address2,''), IFNULL(pincode,'') FROM account_detail WHERE aname=@aname;")
        cmd.Parameters.AddWithValue("@aname", toTrdName)
        db.selectFromDatabase("", rdr, cmd)
        If rdr.Read() Then
            toGstin = rdr(0).ToString : toAddr1 = rdr(1).ToString : toPlace = rdr(2).ToString : toPincode = CInt(Val(rdr(3).ToString))
        End If
        rdr.Close()
        db.getVoucherDetailsFromSales(v_id, rdr, False, Nothing)
        Do While rdr.Read()
            ' hsnCode, qtyUnit and the rates are not filled here, so they serialize as null and 0.
            ' Each taxable amount is units times unit price: 3 units at 150.00 gives 450.00.
            Dim line As New clsEWayBillGenerationRequest.clsEWayBillItem With {.productName = rdr("item").ToString, .productDesc = rdr("desc").ToString,
                .quantity = CDec(rdr("units")), .taxableAmount = CDec(rdr("units")) * CDec(rdr("sp_per_unit"))}
            itemList.Add(line)
            ' The totals add onto existing values, so a second readVoucher on the same object
            ' doubles them and appends the items again.
            totalValue += line.taxableAmount
        Loop
        rdr.Close()
        ' Tax totals by kind, from the voucher's tax lines.
        db.getDetailsFromVoucherTaxGivenVchID(v_id, rdr)
        Do While rdr.Read()
            Dim scheme As String = rdr("scheme_name").ToString.ToUpper, amt As Decimal = CDec(rdr("amount"))
            ' The first match wins: "CGST 9%" counts as CGST, "UTGST" is matched explicitly
            ' because it does not contain "SGST", and schemes naming none of the four are ignored.
            If scheme.Contains("CGST") Then
                cgstValue += amt
            ElseIf scheme.Contains("SGST") OrElse scheme.Contains("UTGST") Then
                sgstValue += amt
            ElseIf scheme.Contains("IGST") Then
                igstValue += amt
            ElseIf scheme.Contains("CESS") Then
                cessValue += amt
            End If
        Loop
        rdr.Close()
    End Sub

    Public Class clsEWayBillItem
        Public productName, productDesc, hsnCode, qtyUnit As String
        Public quantity, taxableAmount, cgstRate, sgstRate, igstRate, cessRate As Decimal
    End Class
End Class

''' <summary>
''' The "body" of the service's answer: success, its message, and the bill it generated or found.
''' </summary>
Public Class clsEWayBillGenerationResponse
    ''' <summary>
    ''' The field names must match the body's JSON keys for DeserializeObject to fill them.
    ''' </summary>
    Public success As Boolean
    Public message As String
    Public result As clsEWayBillResult

    Public Class clsEWayBillResult
        Public ewayBillNo As String
        Public ewayBillDate As String
        Public validUpto As String
    End Class
End Class

''' <summary>
''' What GenerateEWayBill tells its caller.
''' </summary>
Public Structure structEWayResponse
    ''' <summary>
    ''' A structure, so an unset result means success False and Nothing for the strings; result is
    ''' filled only by lookups.
    ''' </summary>
    Public success As Boolean
    Public message As String
    Public ewaybillno As String
    Public result As clsEWayBillGenerationResponse.clsEWayBillResult
End Structure
