Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Public Class clsEwayBillGeneration
    Public Const EwayBillGeneration_FormCode As Integer = 1071
    Dim base_url As String = "https://gsp.adaequare.com"
    Dim isTestMode As Boolean = False
    Dim request_url As String = ""
    Dim response_msg As String = ""
    Dim o As New LogFile()
    Dim headers As Hashtable = Nothing
    Dim api_body As String = ""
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
    ''' One call serves two requests: lookup by ewayBillNumber when getEwayBillDetails is True,
    ''' otherwise generation from the request object.
    ''' </summary>
    Public Function GenerateEWayBill(ByRef obj_ewaybillgenerationrequest As clsEWayBillGenerationRequest, Optional ByVal getEwayBillDetails As Boolean = False, Optional ByVal ewayBillNumber As String = "") As structEWayResponse
        Dim obj_EWayResponse As New structEWayResponse
        Try
            If getEwayBillDetails Then
                request_url = If(Configuration.ConfigurationManager.AppSettings("partnerAPI_URL"), "https://partnerapi.example/") & "getEWayBillByEwbNo"
            Else
                request_url = If(Configuration.ConfigurationManager.AppSettings("partnerAPI_URL"), "https://partnerapi.example/") & "eWayBillApi"
            End If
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
            ' Built from the clock to the second, so calls within the same second carry the same
            ' requestid.
            headers.Add("requestid", New AppAPIs.structHeader("requestid", Format(Now, "yyyyMMMddHHmmss")))

            Dim obj_reqbody As New Hashtable()
            If getEwayBillDetails Then
                obj_reqbody.Add("ewbNo", ewayBillNumber)
            Else
                obj_reqbody.Add("data", obj_ewaybillgenerationrequest)
            End If
            obj_reqbody.Add("bk_username", My.MySettings.Default.loginEmail)
            ' Test mode also marks the body itself, not just the headers.
            If isTestMode Then obj_reqbody.Add("mode", "test")
            api_body = Newtonsoft.Json.JsonConvert.SerializeObject(obj_reqbody)
            response_msg = AppAPIs.CommunicateWithAPIs(request_url, "POST", o, headers, api_body, False, False, "", "", "application/json", Nothing)
            Dim obj_jResponse As JObject = Nothing
            ' This exact text is what CommunicateWithAPIs returns on failure; skipping the parse
            ' leaves obj_jResponse Nothing, which falls through to the failure branch.
            If response_msg <> "Error in CommunicateWithAPIs." Then
                obj_jResponse = CType(JsonConvert.DeserializeObject(response_msg), JObject)
            End If
            If Not IsNothing(obj_jResponse) AndAlso obj_jResponse.ContainsKey("statusCode") AndAlso obj_jResponse.Item("statusCode").ToString() = "200" Then
                Dim obj_ewaybillgenerationresponse As New clsEWayBillGenerationResponse()
                ' The body field holds a JSON string inside the outer JSON, so it is deserialized
                ' a second time into the response class.
                obj_ewaybillgenerationresponse = JsonConvert.DeserializeObject(Of clsEWayBillGenerationResponse)(CType(obj_jResponse.Item("body"), String))
                If obj_ewaybillgenerationresponse.success Then
                    obj_EWayResponse.success = True
                    obj_EWayResponse.message = "EWay Bill generated successfully and is valid till " & obj_ewaybillgenerationresponse.result.validUpto & "."
                    obj_EWayResponse.ewaybillno = obj_ewaybillgenerationresponse.result.ewayBillNo
                    ' Only a lookup copies the full result back to the caller.
                    If getEwayBillDetails Then obj_EWayResponse.result = obj_ewaybillgenerationresponse.result
                Else
                    ' Exact text match: on this message the stored EWay credentials are blanked
                    ' and saved, so they persist across runs.
                    If obj_ewaybillgenerationresponse.message = "Invalid login credentials." Then
                        My.MySettings.Default.EwayUserName = ""
                        My.MySettings.Default.EwayPassword = ""
                        My.MySettings.Default.Save()
                        obj_EWayResponse.message = "Invalid login credentials."
                    Else
                        obj_EWayResponse.message = "There were some issues while generating the EWay Bill." & vbNewLine & obj_ewaybillgenerationresponse.message
                    End If
                    obj_EWayResponse.success = False
                End If
            Else
                ' A non-200 or unparseable reply only shows a message box and returns the response
                ' without setting success or message here.
                MsgBox("Unable to generate e-Invoice.", MsgBoxStyle.Exclamation, "Operation Failed")
            End If
        Catch ex As Exception
            o.writeExceptionToLogFile(ex, "Some error occurred while generating EWay Bill.", "Operation Failed")
            obj_EWayResponse.success = False
            obj_EWayResponse.message = "Some error occurred while generating EWay Bill."
        End Try
        Return obj_EWayResponse
    End Function
End Class

''' <summary>
''' The e-way bill to generate, sent as the "data" of the request in the e-way bill system's JSON
''' names: the document, the consignor (from) and consignee (to), the values and the transport.
''' </summary>
Public Class clsEWayBillGenerationRequest
    Public supplyType, subSupplyType, docType, docNo, docDate As String
    Public fromGstin, fromTrdName, fromAddr1, fromPlace As String
    Public fromPincode, fromStateCode As Integer
    Public toGstin, toTrdName, toAddr1, toPlace As String
    Public toPincode, toStateCode As Integer
    Public totalValue, cgstValue, sgstValue, igstValue, cessValue, totInvValue As Decimal
    Public transMode, transporterId, transporterName, transDocNo, transDocDate, vehicleNo, vehicleType As String
    Public transDistance As Integer
    Public itemList As New List(Of clsEWayBillItem)

    Public Class clsEWayBillItem
        Public productName, productDesc, hsnCode, qtyUnit As String
        Public quantity, taxableAmount, cgstRate, sgstRate, igstRate, cessRate As Decimal
    End Class
End Class

''' <summary>
''' The "body" of the service's answer: success, its message, and the bill it generated or found.
''' </summary>
Public Class clsEWayBillGenerationResponse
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
    Public success As Boolean
    Public message As String
    Public ewaybillno As String
    Public result As clsEWayBillGenerationResponse.clsEWayBillResult
End Structure
