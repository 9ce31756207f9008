''' <summary>
''' Builds JSON bodies for delete requests and sends create, update and delete requests to the web
''' back end, then reads its replies. createJasonToDeleteOperations maps an operation name to the
''' key the server expects for the value and adds the shared company key. The resulting string goes
''' to sendCallToCreateUpdateAndDeleteOperations along with a URL and an HTTP method. That method
''' posts the body through AppAPIs.CommunicateWithAPIs, parses the reply, hands back ids and voucher
''' numbers through its ByRef parameters and returns a status string. sendLoginLogoutLogToBKWeb
''' sends login and logout audit entries through the same path.
''' </summary>
Public Class AppServerAPIs
    ''' <summary>
    ''' The operation name picks the JSON key for operationValue, and category_id is read only for
    ''' DeleteSubCategory. An unknown name adds no value key, so only company_key is sent. For
    ''' example, DeleteItem with "Pen" yields {"item":"Pen","company_key":...}.
    ''' </summary>
    Function createJasonToDeleteOperations(ByVal operationValue As String, ByVal operationName As String, Optional ByVal category_id As String = "", Optional ByVal arrUserListToUpdateInBKWeb As ArrayList = Nothing) As String
        Dim ht As New Hashtable
        If (operationName = "DeleteItem") Then
            ht.Add("item", operationValue)
        ElseIf (operationName = "DeleteService") Then
            ht.Add("service_name", operationValue)
        ElseIf (operationName = "DeleteAccount") Then
            ht.Add("accName", operationValue)
        ElseIf (operationName = "DeleteUOM") Then
            ht.Add("units_name", operationValue)
        ElseIf (operationName = "DeleteWareHouse") Then
            ht.Add("w_name", operationValue)
            ' The user list is added only when it is non-null and non-empty, and it is serialized
            ' as a JSON array under the key shown.
            If (Not IsNothing(arrUserListToUpdateInBKWeb)) Then
                If (arrUserListToUpdateInBKWeb.Count > 0) Then
                    ht.Add("password", arrUserListToUpdateInBKWeb)
                End If
            End If
        ElseIf (operationName = "DeleteStock") Then
            ht.Add("stock_name", operationValue)
        ElseIf (operationName = "DeleteCategory") Then
            ht.Add("category_name", operationValue)
        ElseIf (operationName = "DeleteSubCategory") Then
            ht.Add("subcategory_name", operationValue)
            ht.Add("category_id", category_id)
        ElseIf (operationName = "DeletePOSOAndVoucher") Then
            ht.Add("v_id", operationValue)
        ElseIf (operationName = "DeleteTaxGroup") Then
            ' Tax groups use the same accName key as accounts, and the string flag "True" tells
            ' them apart.
            ht.Add("accName", operationValue)
            ht.Add("isTaxGroup", "True")
        End If


        ' No branch above adds company_key, so this Hashtable.Add cannot hit a duplicate key.
        ht.Add("company_key", companyKeyForBKWeb)



        ' Hashtable enumeration order is not defined, so the property order in the JSON can vary
        ' and the server has to match keys by name.
        Dim json = Newtonsoft.Json.JsonConvert.SerializeObject(ht, Newtonsoft.Json.Formatting.Indented)

        Return json.ToString()
    End Function
    ''' <summary>
    ''' The ByRef outputs keep the caller's values unless the reply carries the matching fields.
    ''' </summary>
    Function sendCallToCreateUpdateAndDeleteOperations(ByVal jason As String, ByVal url As String, ByVal method As String, Optional ByRef insertedID As String = "", Optional ByRef insertedV_Id As String = "", Optional ByVal isValidateEmailId As Boolean = False, Optional ByRef newVchNo As String = "", Optional ByRef dcVidForDcToInvoiceConversion As Hashtable = Nothing, Optional ByRef posoVidForPosoToInvoiceConversion As Hashtable = Nothing) As String
        Dim logString As String = ""
        Dim response As String = "fail"
        Dim appDataHelper As New AppDataHelper
        Dim callLocal As New AppCallLocalAPI
        Dim errLog As New LogFile
        Dim startTime As Date = Now

        errLog.writetolog("Enter:-  sendCallToCreateUpdateAndDeleteOperations", False, False)

        Try
            ' The base URLs are stripped so that the log records only the endpoint path.
            errLog.writetolog("URL:- " & url.Replace(baseHTTPS_URLForBKWeb, "").Replace(baseHTTP_URLForBKWeb, ""), False, False)
            errLog.writetolog("Method:- " & method, False, False)
            errLog.writetolog("jason:- " & jason, False, False)

            logString &= vbCrLf & "URL:- " & url.Replace(baseHTTPS_URLForBKWeb, "").Replace(baseHTTP_URLForBKWeb, "")
            logString &= vbCrLf & "Method:- " & method
            logString &= vbCrLf & "jason:- " & jason
            ' The placeholder is replaced in the Finally block with the final response, so the
            ' summary still records the outcome when an exception occurs.
            logString &= vbCrLf & "success:- <success_result>"

            ' If this call throws, response stays "fail". Otherwise it holds the raw reply text,
            ' and that text is what gets returned unless a branch below overwrites it with
            ' "sucess" or "fail".
            response = AppAPIs.CommunicateWithAPIs(url, method, errLog, Nothing, jason, False, False, "", "", "application/json", Nothing)
            errLog.writetolog("Response:- " & response, False, False)
            logString &= vbCrLf & "Response:- " & response
            ' An empty reply skips parsing, and the empty string is returned.
            If response <> "" Then
                Dim dataFromServer = callLocal.readJsonFromServer(response)
                ' Three reply shapes are checked in this order: a nested response object with an
                ' error flag, a top-level error flag, and a User key.
                If Not dataFromServer("response") Is Nothing Then

                    Dim arrResponse = DirectCast(dataFromServer("response"), Newtonsoft.Json.Linq.JObject)
                    If Not arrResponse("error") Is Nothing Then
                        ' The comparison ignores case. Any flag value other than "false" leaves
                        ' the raw reply as the result.
                        If arrResponse("error").ToString().ToLower = "false" Then

                            'this operation tells that the invoice was successfully saved, now user 
                            'insert the voucher no in BKDB table invoiceTables.
                            'It different from update operation bcoz there is no update any table.
                            If Not dataFromServer("v_id") Is Nothing Then
                                insertedV_Id = dataFromServer("v_id").ToString()
                            End If

                            'get new voucher no so sync time it can update in BKDB
                            If Not dataFromServer("vch_no") Is Nothing Then
                                newVchNo = dataFromServer("vch_no").ToString()
                            End If

                            'get the row inserted id so I can delete the row corresponding to that in 
                            'updating log table
                            If Not dataFromServer("response") Is Nothing Then
                                ' The insertId is taken from the nested response object so the
                                ' caller can match it to the row it logged.
                                Dim dataResponse = DirectCast(dataFromServer("response"), Newtonsoft.Json.Linq.JObject)
                                If Not dataResponse("insertId") Is Nothing Then
                                    insertedID = dataResponse("insertId").ToString()
                                End If
                            End If

                            response = "sucess"

                        End If
                    End If
                ElseIf Not dataFromServer("error") Is Nothing Then
                    If dataFromServer("error").ToString().ToLower = "false" Then

                        'this operation tells that the invoice was successfully saved, now user only 
                        'insert the voucher no in BKDB table invoiceTables.
                        'It different from update operation bcoz there is no update any table.
                        If Not dataFromServer("email_valid") Is Nothing Then
                            ' For email validation replies, only email_valid decides the result,
                            ' and no ids or voucher numbers are read.
                            If (dataFromServer("email_valid").ToString().ToLower = "true") Then
                                response = "sucess"
                            Else
                                response = "fail"
                            End If
                        Else
                            If Not dataFromServer("v_id") Is Nothing Then
                                insertedV_Id = dataFromServer("v_id").ToString()
                            End If
                            'get new voucher no so sync time it can update in BKDB
                            If Not dataFromServer("vch_no") Is Nothing Then
                                newVchNo = dataFromServer("vch_no").ToString()
                            End If

                            If Not dataFromServer("delivery_challan") Is Nothing Then
                                ' Failures while casting or adding are swallowed. The map stays
                                ' partly filled, and the rest of the reply is still processed.
                                Try
                                    Dim arrResponse = DirectCast(dataFromServer("delivery_challan"), Newtonsoft.Json.Linq.JArray)

                                    ' The caller's Hashtable is replaced with a new empty one.
                                    ' Each property name of every array element becomes a key
                                    ' mapped to that entry's insertId token. For example,
                                    ' [{"5":{"insertId":301}}] gives "5" mapped to 301. A name
                                    ' repeated across elements makes Add throw.
                                    dcVidForDcToInvoiceConversion = New Hashtable(New Dictionary(Of String, String))
                                    For Each item In arrResponse
                                        Dim associatedObj = DirectCast(item, Newtonsoft.Json.Linq.JObject)
                                        For Each prop In associatedObj.Properties()
                                            dcVidForDcToInvoiceConversion.Add(prop.Name, DirectCast(associatedObj(prop.Name), Newtonsoft.Json.Linq.JObject)("insertId"))
                                        Next
                                    Next
                                Catch ex As Exception

                                End Try
                            End If

                            If Not dataFromServer("poso") Is Nothing Then
                                Try
                                    Dim arrResponse = DirectCast(dataFromServer("poso"), Newtonsoft.Json.Linq.JArray)

                                    posoVidForPosoToInvoiceConversion = New Hashtable(New Dictionary(Of String, String))
                                    For Each item In arrResponse
                                        Dim associatedObj = DirectCast(item, Newtonsoft.Json.Linq.JObject)
                                        For Each prop As Newtonsoft.Json.Linq.JProperty In associatedObj.Properties()
                                            Dim poWithResponse = DirectCast(associatedObj(prop.Name), Newtonsoft.Json.Linq.JObject)
                                            ' Here the value is the v_id string nested under
                                            ' response. For example,
                                            ' [{"12":{"response":{"v_id":"88"}}}] gives "12"
                                            ' mapped to "88".
                                            posoVidForPosoToInvoiceConversion.Add(prop.Name, poWithResponse("response")("v_id").ToString())
                                        Next
                                    Next
                                Catch ex As Exception

                                End Try
                            End If

                            'get the row inserted id so I can delete the row corresponding to that in 
                            'updating log table
                            If Not dataFromServer("response") Is Nothing Then
                                Dim dataResponse = DirectCast(dataFromServer("response"), Newtonsoft.Json.Linq.JObject)
                                If Not dataResponse("insertId") Is Nothing Then
                                    insertedID = dataResponse("insertId").ToString()
                                End If
                            End If
                            response = "sucess"
                        End If
                    End If
                ElseIf Not dataFromServer("User") Is Nothing Then
                    ' A reply with a User key counts as success, and nothing else is read from it.
                    response = "sucess"
                End If

            End If


        Catch ex As Exception
            ' The result keeps whatever value response held when the exception was raised, which
            ' is "fail" if sending failed.
            errLog.writetolog("sendCallToCreateUpdateAndDeleteOperations ---- " & ex.Message, False, False)
            logString &= vbCrLf & "Exception:- " & ex.Message
        Finally
            logString = logString.Replace("<success_result>", response)
            ' This summary is written once for every call that reaches the Try, whatever the
            ' outcome.
            errLog.writetolog(logString, False, createLogForBKWeb)
        End Try
        errLog.writetolog("Exit:-  sendCallToCreateUpdateAndDeleteOperations", False, False)
        Return response
    End Function
    ''' <summary>
    ''' Builds an audit entry from the company key, the last logged-in user name, the device id and
    ''' a Login or Logout task, then posts it. The returned status is discarded, so an unsuccessful
    ''' server reply is not reported. The message box appears only for exceptions that reach this
    ''' Try.
    ''' </summary>
    Sub sendLoginLogoutLogToBKWeb(ByVal isLogin As Boolean)
        Try
            Dim loginLogoutEntry As New Hashtable()
            loginLogoutEntry.Add("company_key", companyKeyForBKWeb)
            loginLogoutEntry.Add("user_id", My.Settings.lastLoginUserName)
            loginLogoutEntry.Add("device_id", deviceId)
            If isLogin Then
                loginLogoutEntry.Add("task", "Login")
            Else
                loginLogoutEntry.Add("task", "Logout")
            End If

            Dim jason As String = AppExportImport.createJson(loginLogoutEntry)
            sendCallToCreateUpdateAndDeleteOperations(jason, urlAPIToInsertLoginLogoutAuditLog, "POST")

        Catch ex As Exception
            MsgBox("Some error ouccered while connecting to server.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End Try
    End Sub
End Class
