Imports System.Collections.Concurrent
Imports System.Data.SQLite
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Imports System.Text
Imports Newtonsoft.Json.Linq

''' <summary>
''' One fetch...AndUpdateDB method per section of the mastersync reply, plus the HTTP helper. Each
''' method takes that section's JSON text and the shared AppDataHelper, and writes inside the
''' caller's open transaction. It returns False on failure so the caller can roll back; it never
''' commits or rolls back by itself.
''' </summary>
Public Class AppServerAPIs

    ''' <summary>
    ''' Applies the "service" section. Entries with action_status 0 are deleted by unique_server_id
    ''' and entries with 1 are inserted. Entries with 2 are updated when their unique_server_id is
    ''' already known locally under "Service", and inserted otherwise. A missing or non-200 status
    ''' writes nothing and still returns True.
    ''' </summary>
    Public Function fetchServicesAndUpdateDB(ByVal services_json As String, ByRef db As AppDataHelper) As Boolean
        ' rslt starts True, so every path that neither throws nor gets False from a write step
        ' returns True. This covers empty text, a reply without status, a non-200 status, and data
        ' whose entries all carry other statuses. The caller then moves on to the next section.
        Dim rslt As Boolean = True
        ' A new LogFile per call. The entering line here and the exiting line after the Try
        ' bracket this section's entries in the log, and the exiting line is written on success
        ' and failure alike.
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchServicesAndUpdateDB()", False, False)
        Try
            ' The raw section text is logged before parsing. When parsing or a later write fails,
            ' the exact input is already in the log next to the exception.
            logger.writetolog("createService response:- " & services_json, False, False)
            ' An empty section means there is nothing to apply, and it counts as success.
            If services_json <> "" Then
                ' readJson returns Nothing for text that does not parse. Indexing that Nothing on
                ' the next line throws, and the outer Catch returns False, so unparseable text
                ' fails the section instead of being skipped like a missing status.
                Dim json_read As JObject = AppExportImport.readJson(services_json)
                ' A reply with no status key is treated like a non-200 one: nothing is written and
                ' the section still reports success.
                If json_read("status") IsNot Nothing Then
                    ' JValue.ToString gives "200" for both the number 200 and the string "200", so
                    ' either form is accepted. Any other status skips the section but still
                    ' returns True, and the caller goes on and commits.
                    If json_read("status").ToString() = "200" Then
                        ' Starts as an empty list, so the status-2 test below still has a list if
                        ' the lookup throws. If getUniqueServerIdList returns Nothing instead, the
                        ' IsNothing test sends every status-2 entry to insert.
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        ' If the id lookup throws, rslt becomes False. Entries are still sorted
                        ' below, but none of the three writes runs, and the method returns False.
                        Try
                            ' Read once, before this section writes anything. Ids that status-1
                            ' entries of the same reply are about to insert are not in it yet. A
                            ' status-1 entry and a status-2 entry for one new id therefore both
                            ' land in the insert list.
                            db_unique_server_id_list = db.getUniqueServerIdList("Service")
                        Catch ex As Exception
                            rslt = False
                            ' This exception is logged here and then swallowed. The method goes on
                            ' to sort the entries and returns False at the end without passing
                            ' through the outer Catch.
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        ' The assignment needs an object under response. A missing key leaves
                        ' resp_obj as Nothing and the For Each below throws; an array or plain
                        ' value makes the assignment throw. Both reach the outer Catch and return
                        ' False.
                        Dim resp_obj As JObject = json_read("response")
                        ' The three lists hold whole JSON entries, not only their ids, so
                        ' genericDelete and importService each receive every field the server sent
                        ' for a record.
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' A missing "data" or "action_status" makes For Each or ToString hit
                        ' Nothing and throw, and the outer Catch turns that into False. Entries
                        ' whose status is not 0, 1 or 2 are skipped without notice.
                        For Each service_item In resp_obj("data")
                            If service_item("action_status").ToString() = "0" Then
                                ' The entry is queued whole. genericDelete later receives this
                                ' list along with the table "service" and the column
                                ' unique_server_id.
                                deleteServer_list.Add(service_item)
                            ElseIf service_item("action_status").ToString() = "1" Then
                                ' A status-1 entry goes to insertService without consulting the id
                                ' list, even if that id is already stored locally.
                                importServer_list.Add(service_item)
                            ElseIf service_item("action_status").ToString() = "2" Then
                                ' ArrayList.Contains uses Equals, and the incoming id is compared
                                ' as a string. A match therefore needs the stored ids to be
                                ' strings with the same text; "42" does not match a boxed 42. With
                                ' an empty or Nothing list, every status-2 entry is inserted
                                ' instead.
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(service_item("unique_server_id").ToString()) Then
                                    ' A known id goes to the update path. There importService
                                    ' reads the current local name for this id, updates the
                                    ' record, and renames matching service_sales and po_so_item
                                    ' rows when the name changed.
                                    updateServer_list.Add(service_item)
                                Else
                                    ' An unknown id takes the same path as status 1: insertService
                                    ' receives the server's unique_server_id as its last argument.
                                    importServer_list.Add(service_item)
                                End If
                            End If
                        Next

                        ' Deletes run first, then inserts, then updates, and each step runs only
                        ' while all earlier ones succeeded. The guard already requires rslt to be
                        ' True, so "rslt And" never sees False on its left here.
                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' db is passed along, so genericDelete works through the caller's
                            ' helper and not a new one. A False here makes the master pull roll
                            ' back the whole sync, including sections that already finished.
                            rslt = rslt And AppExportImport.genericDelete("service", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' db is not Nothing here, so importService keeps
                            ' confirmSingleTransaction True and neither opens nor closes the
                            ' connection. It stops at the first failing entry and returns False,
                            ' which skips the update step below.
                            rslt = rslt And AppExportImport.importService(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Updates come last. Any service_sales and po_so_item renames they
                            ' make happen before the master pull reaches those two sections, which
                            ' come later in its fixed order.
                            rslt = rslt And AppExportImport.importService(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions from parsing, a missing key or any write step land here. The message goes
            ' to the log, and the False makes the master pull roll back.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchServicesAndUpdateDB()", False, False)
        ' Only the caller acts on this value; this method never commits or rolls back.
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow as fetchServicesAndUpdateDB. Ids are looked up under "Item", while deletions go to
    ''' the "item_measure" table; both names must refer to the same records for updates and deletes
    ''' to line up.
    ''' </summary>
    Public Function fetchItemsAndUpdateDB(ByVal items_json As String, ByRef db As AppDataHelper) As Boolean
        ' As in the other sections, rslt stays True until the lookup, a write step or an exception
        ' sets it False.
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchItemsAndUpdateDB()", False, False)
        Try
            ' The full item section text is logged before it is parsed.
            logger.writetolog("createItem response:- " & items_json, False, False)
            If items_json <> "" Then
                ' For unparseable text readJson returns Nothing, and the status test below then
                ' throws into the outer Catch.
                Dim json_read As JObject = AppExportImport.readJson(items_json)
                If json_read("status") IsNot Nothing Then
                    ' The status must read exactly "200" as text. A value such as 201 skips the
                    ' section with no writes and still returns True.
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' Read before any delete in this section. An id removed by a status-0
                            ' entry of the same reply is still counted as known, so a status-2
                            ' entry for it is sent to update after the delete has run.
                            db_unique_server_id_list = db.getUniqueServerIdList("Item")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        ' Entries sit under response.data. A reply without response fails either
                        ' here or at the loop, and the section returns False.
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' For example, a data array with statuses 0, 1 and 2, where the status-2
                        ' id is known locally, puts one entry in each list. If that id were
                        ' unknown, the insert list would hold two entries.
                        For Each item_item In resp_obj("data")
                            If item_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(item_item)
                            ElseIf item_item("action_status").ToString() = "1" Then
                                importServer_list.Add(item_item)
                            ElseIf item_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(item_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(item_item)
                                Else
                                    ' Unknown status-2 ids join the status-1 entries and reach
                                    ' importItem in the same call, in the order the reply lists
                                    ' them.
                                    importServer_list.Add(item_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletions key on unique_server_id in item_measure, the same id that
                            ' decided update versus insert above.
                            rslt = rslt And AppExportImport.genericDelete("item_measure", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importItem receives the whole insert list, the update flag False and
                            ' the shared helper.
                            rslt = rslt And AppExportImport.importItem(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Called with True only for ids the lookup found, and only when both
                            ' the delete and insert steps succeeded.
                            rslt = rslt And AppExportImport.importItem(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged and turned into False. In the master pull this stops the sync before the
            ' service section and leads to a rollback.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchItemsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for accounts. The lookup uses "Account", and deletions go to the "account_detail"
    ''' table by unique_server_id.
    ''' </summary>
    Public Function fetchAccountsAndUpdateDB(ByVal accounts_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchAccountsAndUpdateDB()", False, False)
        Try
            ' The full reply text is written to the log here, as in the other sections except
            ' passwords.
            logger.writetolog("fetchAcc response:- " & accounts_json, False, False)

            ' An empty account section writes nothing and returns True, so the master pull goes on
            ' to the tax section.
            If accounts_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(accounts_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' A failure here is logged with its own message. The section then
                            ' sorts entries but writes nothing and returns False, so the master
                            ' pull stops before taxes.
                            db_unique_server_id_list = db.getUniqueServerIdList("Account")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' For example, with local ids "A1" and "A2" and entries (0,"A1"), (2,"A2")
                        ' and (2,"A9"), the delete list gets A1, the update list A2 and the insert
                        ' list A9.
                        For Each accounts_item In resp_obj("data")
                            If accounts_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(accounts_item)
                            ElseIf accounts_item("action_status").ToString() = "1" Then
                                importServer_list.Add(accounts_item)
                            ElseIf accounts_item("action_status").ToString() = "2" Then
                                ' ArrayList.Contains scans the list from the start, so each
                                ' status-2 entry costs one pass over every stored account id.
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(accounts_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(accounts_item)
                                Else
                                    importServer_list.Add(accounts_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes run before inserts. A record sent once with status 0 and
                            ' once with status 1 in the same reply therefore ends up present.
                            rslt = rslt And AppExportImport.genericDelete("account_detail", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts run only after every delete in this section succeeded.
                            rslt = rslt And AppExportImport.importAccount(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Updates come last. If inserts failed, this call is skipped and rslt
                            ' stays False.
                            rslt = rslt And AppExportImport.importAccount(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception here, including one from an import step, logs its message and fails
            ' the section.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchAccountsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Sends one HTTP request and returns the response body as text. An empty body returns "". Any
    ''' exception returns the fixed text "Error in CommunicateWithAPIs." and is not logged; this
    ''' includes a non-success status, which makes GetResponse throw a WebException. url and body
    ''' are passed ByRef but are only read.
    ''' </summary>
    Function CommunicateWithAPIs(ByRef url As String, ByVal method As String, ByRef log As LogFile, Optional ByRef headers As Hashtable = Nothing, Optional ByRef body As String = "", Optional ByVal isacceptheader_required As Boolean = False, Optional ByVal isBasicAuthentication As Boolean = False, Optional ByVal userName As String = "", Optional ByVal password As String = "", Optional ByVal ContentType As String = "application/json", Optional bodyDataHashMap As Hashtable = Nothing) As String
        ' ret_val starts as "", and only ReadToEnd or the Catch replaces it. An empty string
        ' therefore means the server answered with an empty body, and any failure gives the fixed
        ' error text instead.
        Dim ret_val As String = ""
        Try
            ' Only the part before "?" is logged, which keeps query values such as the company key
            ' and the timestamp out of the log file.
            log.writetolog(Split(url, "?")(0), True, True)
            ' ServicePointManager is process-wide. This assignment limits every later
            ' HttpWebRequest in the process to TLS 1.2, not just this one.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' Declared as HttpWebRequest although WebRequest.Create returns the base type. The
            ' assignments below narrow it at run time, so a URL whose scheme does not give an
            ' HttpWebRequest throws into the Catch.
            Dim objHttpReq As HttpWebRequest

            ' The credential is stored in a CredentialCache under this URI with the scheme
            ' "Basic". HttpWebRequest then sends it only after the server answers with a 401
            ' challenge, not with the first request.
            If isBasicAuthentication Then
                ' A malformed URL throws here when Basic authentication is requested. Without it,
                ' the same URL fails in WebRequest.Create. Either way the caller gets the fixed
                ' error text.
                Dim creduri As Uri = New Uri(url)
                objHttpReq = WebRequest.Create(creduri)
                Dim keyToken As New System.Net.NetworkCredential(userName, password)
                ' The collection initializer calls CredentialCache.Add with this URI, the scheme
                ' "Basic" and the credential. The cache then offers the credential for requests
                ' under this URI prefix.
                Dim credCache As New System.Net.CredentialCache From {
                    {
                        creduri,
                        "Basic",
                        keyToken
                    }
                }
                ' Credentials is set only on this branch. Without isBasicAuthentication no
                ' credential is attached, even if userName and password are passed.
                objHttpReq.Credentials = credCache
            Else
                objHttpReq = WebRequest.Create(url)
            End If

            ' The method text is used exactly as the caller passes it. The master pull passes
            ' "Get".
            objHttpReq.Method = method
            ' ContentType is set on every request, including GET calls that carry no body, so it
            ' defaults to application/json unless the caller overrides it.
            objHttpReq.ContentType = ContentType

            If isacceptheader_required = True Then
                objHttpReq.Accept = "application/json"
            End If
            ' With HTTP/1.0 and KeepAlive off, every call opens a new connection, and no pooled
            ' connection is reused between calls.
            objHttpReq.ProtocolVersion = HttpVersion.Version10
            ' With KeepAlive off, the connection closes after each reply. The ServicePointManager
            ' setting above still applies to each new connection.
            objHttpReq.KeepAlive = False

            ' Each value in headers is read late-bound through header_key and header_value, so
            ' every entry must expose both members. The hashtable key itself is ignored.
            If headers IsNot Nothing Then
                ' Hashtable enumeration yields DictionaryEntry items whose Value is late-bound on
                ' the next lines. An entry whose value lacks header_key or header_value throws,
                ' and the whole call returns the error text.
                Dim enumerator As IDictionaryEnumerator = headers.GetEnumerator()
                While enumerator.MoveNext()
                    Dim head As DictionaryEntry = enumerator.Current
                    ' WebHeaderCollection.Add on an HttpWebRequest rejects restricted headers such
                    ' as Content-Type or Accept with an ArgumentException. Such headers must go
                    ' through ContentType, isacceptheader_required or the request properties
                    ' instead.
                    objHttpReq.Headers.Add(head.Value.header_key, head.Value.header_value)
                End While
            End If

            ' Form encoding is used only when the content type matches this exact text and a
            ' hashtable is given; otherwise body is used. Keys and values are joined as
            ' "k1=v1&k2=v2" with no URL escaping, so callers must pass them already encoded.
            ' Hashtable order is not fixed, so the pair order can change from call to call.
            If ContentType = "application/x-www-form-urlencoded" AndAlso Not IsNothing(bodyDataHashMap) Then
                Dim queryString As String = ""
                For Each key In bodyDataHashMap.Keys
                    ' IIf adds "&" only once queryString is non-empty. For example, a hashtable
                    ' holding user→a and pin→7 yields "user=a&pin=7" or "pin=7&user=a", depending
                    ' on enumeration order.
                    queryString += IIf(queryString = "", "", "&") & key & "=" & bodyDataHashMap.Item(key)
                Next
                ' ASCII turns any non-ASCII character into "?". ContentLength is the byte count;
                ' for example, "a=1&b=2" is 7 bytes.
                Dim byteArray As Byte() = Encoding.ASCII.GetBytes(queryString)
                ' HttpWebRequest does not allow ContentLength to change once the request stream
                ' has been obtained, so the byte count must be set before GetRequestStream.
                objHttpReq.ContentLength = byteArray.Length
                ' Disposing the request stream ends the body before GetResponse is called. The
                ' Using block makes that happen even if Write throws.
                Using requestStream As Stream = objHttpReq.GetRequestStream()
                    requestStream.Write(byteArray, 0, byteArray.Length)
                End Using
            ElseIf body <> "" Then
                ' StreamWriter writes UTF-8 without a byte-order mark by default, so this path
                ' sends non-ASCII text intact, unlike the form path above. No ContentLength is set
                ' here.
                Using objStreamWriter As New StreamWriter(objHttpReq.GetRequestStream())
                    objStreamWriter.Write(body)
                    objStreamWriter.Flush()
                End Using
            End If

            ' GetResponse throws for 4xx and 5xx replies. An error status therefore never reaches
            ' ReadToEnd and ends in the fixed error text instead.
            Using respond As HttpWebResponse = objHttpReq.GetResponse()
                ' StreamReader honours a byte-order mark in the reply and otherwise reads it as
                ' UTF-8.
                Using reader As StreamReader = New StreamReader(respond.GetResponseStream())
                    ret_val = reader.ReadToEnd()
                    ' Only the length is logged, not the body.
                    log.writetolog("CommunicateWithAPIs response length:- " & Len(ret_val), False, False)
                End Using
            End Using
        Catch ex As Exception
            ' The exception is discarded and this non-empty text is returned. Callers that test
            ' only for "" treat it as a reply body; the master pull passes it to readJson, where
            ' the parse fails.
            ret_val = "Error in CommunicateWithAPIs."
        End Try
        Return ret_val
    End Function

    ''' <summary>
    ''' Same flow for units of measure. The lookup uses "UOM", and deletions go to "units_measure"
    ''' by unique_server_id.
    ''' </summary>
    Public Function fetchUOMAndUpdateDB(ByVal uom_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchUOMAndUpdateDB()", False, False)
        Try
            ' The units-of-measure section text is logged in full before it is parsed.
            logger.writetolog("UOM response:- " & uom_json, False, False)
            If uom_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(uom_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' If this lookup throws, entries are still sorted into the three
                            ' lists, but none is written, and the section returns False.
                            db_unique_server_id_list = db.getUniqueServerIdList("UOM")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' Every entry must carry action_status. A missing one makes ToString
                        ' throw, and the whole UOM section fails, including entries that came
                        ' before it.
                        For Each uom_item In resp_obj("data")
                            If uom_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(uom_item)
                            ElseIf uom_item("action_status").ToString() = "1" Then
                                importServer_list.Add(uom_item)
                            ElseIf uom_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(uom_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(uom_item)
                                Else
                                    importServer_list.Add(uom_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' genericDelete receives the status-0 entries and the shared helper.
                            rslt = rslt And AppExportImport.genericDelete("units_measure", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importUOM sees db is not Nothing, so it neither opens nor closes the
                            ' connection. It calls insertUnitsOfMeasure per entry with that
                            ' entry's unique_server_id, and isSimpleUnit and conversion fall back
                            ' to 1 when absent. The first failing entry stops the batch.
                            rslt = rslt And AppExportImport.importUOM(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' On this path importUOM reads each entry's current unit name, then
                            ' calls alterUnitsInUnitMeasure keyed on unique_server_id. It records
                            ' an UPDATE summary through addImportStatus rather than an INSERT one.
                            rslt = rslt And AppExportImport.importUOM(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' This catches exceptions from parsing and from the loop. importUOM catches and logs
            ' its own per-record errors and returns False instead of throwing.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchUOMAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for warehouses. The lookup uses "WareHouse", and deletions go to "warehouse" by
    ''' unique_server_id.
    ''' </summary>
    Public Function fetchWareHouseAndUpdateDB(ByVal warehouse_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchWareHouseAndUpdateDB()", False, False)
        Try
            ' The warehouse section text is logged before it is parsed.
            logger.writetolog("fetchWareHouse response:- " & warehouse_json, False, False)
            If warehouse_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(warehouse_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' Two status-2 entries for the same known id both go to the update
                            ' list and reach importWareHouse in reply order.
                            db_unique_server_id_list = db.getUniqueServerIdList("WareHouse")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' Entries whose action_status is not 0, 1 or 2 are dropped without any
                        ' report.
                        For Each warehouse_item In resp_obj("data")
                            If warehouse_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(warehouse_item)
                            ElseIf warehouse_item("action_status").ToString() = "1" Then
                                importServer_list.Add(warehouse_item)
                            ElseIf warehouse_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(warehouse_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(warehouse_item)
                                Else
                                    importServer_list.Add(warehouse_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes go through the shared helper, before inserts and updates.
                            rslt = rslt And AppExportImport.genericDelete("warehouse", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts run only if the delete step succeeded or had nothing to do.
                            rslt = rslt And AppExportImport.importWareHouse(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Updates run last and only while every earlier step succeeded.
                            rslt = rslt And AppExportImport.importWareHouse(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged, then False, which ends the master pull before items and makes it roll back.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchWareHouseAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for stock. The lookup uses "Stock", and deletions go to "stock" by
    ''' unique_server_id.
    ''' </summary>
    Public Function fetchStockAndUpdateDB(ByVal stock_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchStockAndUpdateDB()", False, False)
        Try
            ' The stock section text is logged in full before it is parsed.
            logger.writetolog("fetchStock response:- " & stock_json, False, False)
            If stock_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(stock_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' ArrayList.Contains compares strings with ordinal, case-sensitive
                            ' equality, so "ab" in the reply does not match a stored "AB", and
                            ' that entry is inserted instead of updated.
                            db_unique_server_id_list = db.getUniqueServerIdList("Stock")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' This loop only sorts entries; nothing is written until all of them have
                        ' been classified.
                        For Each Stock_item In resp_obj("data")
                            If Stock_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(Stock_item)
                            ElseIf Stock_item("action_status").ToString() = "1" Then
                                importServer_list.Add(Stock_item)
                            ElseIf Stock_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(Stock_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(Stock_item)
                                Else
                                    importServer_list.Add(Stock_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' The first write of the stock section. A False here skips both the
                            ' insert and the update steps.
                            rslt = rslt And AppExportImport.genericDelete("stock", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importStock receives the status-1 entries and the unknown status-2
                            ' entries together, with update flag False.
                            rslt = rslt And AppExportImport.importStock(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Stock updates apply only to ids the lookup returned.
                            rslt = rslt And AppExportImport.importStock(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged and turned into False, which the master pull answers with a rollback.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchStockAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for item categories. The lookup uses "Category", and deletions go to
    ''' "item_category" by unique_server_id.
    ''' </summary>
    Public Function fetchCategoryAndUpdateDB(ByVal category_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchCategoryAndUpdateDB()", False, False)
        Try
            ' The category section text is logged before it is parsed.
            logger.writetolog("Category response:- " & category_json, False, False)
            If category_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(category_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' Matching is exact text, so an id sent as " 7" with a leading space
                            ' does not equal a stored "7".
                            db_unique_server_id_list = db.getUniqueServerIdList("Category")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' For example, two status-0 entries and one status-1 entry produce a
                        ' delete list of two and an insert list of one, and the update list stays
                        ' empty.
                        For Each cat_item In resp_obj("data")
                            If cat_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(cat_item)
                            ElseIf cat_item("action_status").ToString() = "1" Then
                                importServer_list.Add(cat_item)
                            ElseIf cat_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(cat_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(cat_item)
                                Else
                                    importServer_list.Add(cat_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes for categories run before the subcategory section in the
                            ' master pull.
                            rslt = rslt And AppExportImport.genericDelete("item_category", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Insert with update flag False.
                            rslt = rslt And AppExportImport.importCat(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Update with flag True, reached only after the delete and insert
                            ' steps succeeded.
                            rslt = rslt And AppExportImport.importCat(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception here leads the master pull to roll back.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchCategoryAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for item subcategories. The lookup uses "SubCategory", and deletions go to
    ''' "item_subcategory" by unique_server_id.
    ''' </summary>
    Public Function fetchSubCategoryAndUpdateDB(ByVal subcategory_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchSubCategoryAndUpdateDB()", False, False)
        Try
            ' The subcategory section text is logged in full before it is parsed.
            logger.writetolog("SubCategory response:- " & subcategory_json, False, False)
            If subcategory_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(subcategory_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' Only status-2 entries read unique_server_id here. A status-2 entry
                            ' without that field makes ToString throw and fails the section, while
                            ' status 0 and 1 entries are queued without it.
                            db_unique_server_id_list = db.getUniqueServerIdList("SubCategory")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' The loop must finish before any subcategory write starts. An exception
                        ' on a late entry therefore leaves this section with no writes at all.
                        For Each subCat_item In resp_obj("data")
                            If subCat_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(subCat_item)
                            ElseIf subCat_item("action_status").ToString() = "1" Then
                                importServer_list.Add(subCat_item)
                            ElseIf subCat_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(subCat_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(subCat_item)
                                Else
                                    importServer_list.Add(subCat_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' The shared helper is passed, so this delete shares the caller's
                            ' connection.
                            rslt = rslt And AppExportImport.genericDelete("item_subcategory", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Insert call for new and unmatched subcategories.
                            rslt = rslt And AppExportImport.importSubCat(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Update call for subcategories the lookup already knew.
                            rslt = rslt And AppExportImport.importSubCat(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged, then False for the caller.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchSubCategoryAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Document-type section with no id lookup. Status 0 deletes from po_so_vouchers by v_id, and
    ''' status 1 inserts. Status 2 is not applied: each such entry is passed to
    ''' addInvalidResponseStatus with code 2 and still counts as success.
    ''' </summary>
    Public Function fetchPOSOVouchersAndUpdateDB(ByVal poso_json As String, ByRef db As AppDataHelper) As Boolean
        ' Document sections do no id lookup, so rslt can turn False only through a write step or
        ' an exception.
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchPOSOVouchersAndUpdateDB()", False, False)
        Try
            ' The POSO voucher text is logged in full before it is parsed.
            logger.writetolog("POSO Voucher response:- " & poso_json, False, False)
            If poso_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(poso_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        ' No status-2 entry is ever applied in this section; only deletes and
                        ' inserts are written.
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' For example, statuses 0, 1, 2 and 2 give one delete, one insert and two
                        ' calls to addInvalidResponseStatus.
                        For Each poso_item In resp_obj("data")
                            If poso_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "1" Then
                                importServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "2" Then
                                ' Reported with only the table name and the code, once per entry.
                                ' The entry's own fields are not passed along.
                                GlobalDefines.addInvalidResponseStatus("po_so_vouchers", 2)
                            End If
                        Next

                        ' Deletes run before inserts. A record deleted and re-sent in the same
                        ' reply is therefore removed first and then inserted again.
                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' v_id is the deletion key for po_so_vouchers, as it is for the item
                            ' and tax parts that follow.
                            rslt = rslt And AppExportImport.genericDelete("po_so_vouchers", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importPOSOVouchers takes no update flag, so only entries with status
                            ' 1 reach it.
                            rslt = rslt And AppExportImport.importPOSOVouchers(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged and turned into False, which the master pull answers with a rollback.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchPOSOVouchersAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for po_so_item, keyed on v_id. Status 2 entries are only reported.
    ''' </summary>
    Public Function fetchPOSOItemAndUpdateDB(ByVal poso_Item_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchPOSOItemAndUpdateDB()", False, False)
        Try
            ' The POSO item text is logged in full before it is parsed.
            logger.writetolog("POSO Item response:- " & poso_Item_json, False, False)
            If poso_Item_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(poso_Item_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each poso_item In resp_obj("data")
                            If poso_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "1" Then
                                importServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "2" Then
                                ' One report per status-2 item entry; the record itself is left
                                ' unchanged.
                                GlobalDefines.addInvalidResponseStatus("po_so_item", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id, the same column used for po_so_vouchers
                            ' deletions.
                            rslt = rslt And AppExportImport.genericDelete("po_so_item", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Rows inserted here carry the item text the server sent. The service
                            ' rename in the earlier service section ran before them and does not
                            ' touch them.
                            rslt = rslt And AppExportImport.importPOSOItem(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchPOSOItemAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for po_so_tax, keyed on v_id. Status 2 entries are only reported.
    ''' </summary>
    Public Function fetchPOSOTaxAndUpdateDB(ByVal poso_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchPOSOTaxAndUpdateDB()", False, False)
        Try
            ' The POSO tax text is logged in full before it is parsed.
            logger.writetolog("POSO Tax response:- " & poso_json, False, False)
            If poso_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(poso_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each poso_item In resp_obj("data")
                            If poso_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "1" Then
                                importServer_list.Add(poso_item)
                            ElseIf poso_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per status-2 tax entry; nothing is
                                ' updated.
                                GlobalDefines.addInvalidResponseStatus("po_so_tax", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' This uses the same v_id key as the voucher and item parts, which run
                            ' just before it in the master pull.
                            rslt = rslt And AppExportImport.genericDelete("po_so_tax", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importPOSOTax receives only the status-1 entries and the shared
                            ' helper.
                            rslt = rslt And AppExportImport.importPOSOTax(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchPOSOTaxAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for taxes. The lookup uses "Tax", and deletions go to "tax" by unique_server_id.
    ''' </summary>
    Public Function fetchTaxAndUpdateDB(ByVal tax_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchTaxAndUpdateDB()", False, False)
        Try
            ' The tax section text is logged in full before it is parsed.
            logger.writetolog("Tax response:- " & tax_json, False, False)
            If tax_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(tax_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' A numeric unique_server_id in the reply is turned into its digits by
                            ' ToString; for example, 42 becomes "42" before the Contains test
                            ' below.
                            db_unique_server_id_list = db.getUniqueServerIdList("Tax")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        ' An unknown status such as "3" is ignored, so it neither fails the
                        ' section nor shows up in any report.
                        For Each tax_item In resp_obj("data")
                            If tax_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(tax_item)
                            ElseIf tax_item("action_status").ToString() = "1" Then
                                importServer_list.Add(tax_item)
                            ElseIf tax_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(tax_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(tax_item)
                                Else
                                    importServer_list.Add(tax_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Tax deletes run before tax groups are processed, since the master
                            ' pull calls this section first.
                            rslt = rslt And AppExportImport.genericDelete("tax", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Insert step with update flag False.
                            rslt = rslt And AppExportImport.importTax(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Update step with update flag True.
                            rslt = rslt And AppExportImport.importTax(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged and turned into False, so the tax group section never runs.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchTaxAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same flow for tax groups. The lookup uses "TaxGroup", and deletions go to "tax_group" by
    ''' unique_server_id.
    ''' </summary>
    Public Function fetchTaxGroupAndUpdateDB(ByVal taxgroup_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchTaxGroupAndUpdateDB()", False, False)
        Try
            ' The tax group section text is logged in full before it is parsed.
            logger.writetolog("TaxGroup response:- " & taxgroup_json, False, False)
            If taxgroup_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(taxgroup_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' A lookup failure here sets rslt False. The loop below still runs, so
                            ' a malformed entry can still throw into the outer Catch afterwards.
                            db_unique_server_id_list = db.getUniqueServerIdList("TaxGroup")
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each tax_group_item In resp_obj("data")
                            If tax_group_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(tax_group_item)
                            ElseIf tax_group_item("action_status").ToString() = "1" Then
                                importServer_list.Add(tax_group_item)
                            ElseIf tax_group_item("action_status").ToString() = "2" Then
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(tax_group_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(tax_group_item)
                                Else
                                    importServer_list.Add(tax_group_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes for tax groups use the shared helper.
                            rslt = rslt And AppExportImport.genericDelete("tax_group", "unique_server_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Insert step for tax groups, with update flag False.
                            rslt = rslt And AppExportImport.importTaxGroup(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Update step, reached only after the delete and insert steps
                            ' succeeded.
                            rslt = rslt And AppExportImport.importTaxGroup(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchTaxGroupAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for vouchers, keyed on v_id. importVoucher takes no update flag, so
    ''' changed vouchers arrive as a delete plus an insert, or not at all.
    ''' </summary>
    Public Function fetchVouchersAndUpdateDB(ByVal vouchers_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchVouchersAndUpdateDB()", False, False)
        Try
            ' The voucher section text is logged in full before it is parsed.
            logger.writetolog("Vouchers response:- " & vouchers_json, False, False)
            If vouchers_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(vouchers_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each voucher_item In resp_obj("data")
                            If voucher_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(voucher_item)
                            ElseIf voucher_item("action_status").ToString() = "1" Then
                                importServer_list.Add(voucher_item)
                            ElseIf voucher_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per changed voucher; the local voucher
                                ' stays as it was.
                                GlobalDefines.addInvalidResponseStatus("vouchers", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id and run before inserts, so a voucher sent as a
                            ' delete and then an insert in one reply is replaced.
                            rslt = rslt And AppExportImport.genericDelete("vouchers", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importVoucher gets the insert list and the shared helper; there is
                            ' no update step.
                            rslt = rslt And AppExportImport.importVoucher(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchVouchersAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for vouchers_all, keyed on v_id. Status 2 entries are only reported.
    ''' </summary>
    Public Function fetchVouchersAllAndUpdateDB(ByVal vouchersall_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchVouchersAllAndUpdateDB()", False, False)
        Try
            ' The combined voucher text is logged in full before it is parsed.
            logger.writetolog("VouchersAll response:- " & vouchersall_json, False, False)
            If vouchersall_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(vouchersall_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each vouchers_all_item In resp_obj("data")
                            If vouchers_all_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(vouchers_all_item)
                            ElseIf vouchers_all_item("action_status").ToString() = "1" Then
                                importServer_list.Add(vouchers_all_item)
                            ElseIf vouchers_all_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per status-2 entry for vouchers_all.
                                GlobalDefines.addInvalidResponseStatus("vouchers_all", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id.
                            rslt = rslt And AppExportImport.genericDelete("vouchers_all", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Only status-1 entries are imported.
                            rslt = rslt And AppExportImport.importVouchersAll(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchVouchersAllAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for voucher_tax. Unlike the other voucher tables, deletions key on
    ''' voucher_id.
    ''' </summary>
    Public Function fetchVouchersTaxAndUpdateDB(ByVal voucherstax_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchVouchersTaxAndUpdateDB()", False, False)
        Try
            ' The voucher tax text is logged in full before it is parsed.
            logger.writetolog("VouchersTax response:- " & voucherstax_json, False, False)
            If voucherstax_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(voucherstax_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each voucher_tax_item In resp_obj("data")
                            If voucher_tax_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(voucher_tax_item)
                            ElseIf voucher_tax_item("action_status").ToString() = "1" Then
                                importServer_list.Add(voucher_tax_item)
                            ElseIf voucher_tax_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per status-2 entry; nothing in
                                ' voucher_tax is updated.
                                GlobalDefines.addInvalidResponseStatus("voucher_tax", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' This is the only document section whose deletes pass voucher_id as
                            ' the column.
                            rslt = rslt And AppExportImport.genericDelete("voucher_tax", "voucher_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts run after deletes, through the shared helper.
                            rslt = rslt And AppExportImport.importVouchersTax(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchVouchersTaxAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for combined_vouchers, keyed on v_id. Status 2 entries are only reported.
    ''' </summary>
    Public Function fetchCombinedVouchersAndUpdateDB(ByVal combinedvouchers_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchCombinedVouchersAndUpdateDB()", False, False)
        Try
            ' The combined voucher text is logged in full before it is parsed.
            logger.writetolog("CombinedVouchers response:- " & combinedvouchers_json, False, False)
            If combinedvouchers_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(combinedvouchers_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each combined_vouchers_item In resp_obj("data")
                            If combined_vouchers_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(combined_vouchers_item)
                            ElseIf combined_vouchers_item("action_status").ToString() = "1" Then
                                importServer_list.Add(combined_vouchers_item)
                            ElseIf combined_vouchers_item("action_status").ToString() = "2" Then
                                ' Reported under combined_vouchers with code 2, and not applied.
                                GlobalDefines.addInvalidResponseStatus("combined_vouchers", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id.
                            rslt = rslt And AppExportImport.genericDelete("combined_vouchers", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Only status-1 entries reach importCombinedVouchers.
                            rslt = rslt And AppExportImport.importCombinedVouchers(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchCombinedVouchersAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for bill, keyed on v_id. Status 2 entries are only reported.
    ''' </summary>
    Public Function fetchBillAndUpdateDB(ByVal bill_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchBillAndUpdateDB()", False, False)
        Try
            ' The bill section text is logged in full before it is parsed.
            logger.writetolog("Bill response:- " & bill_json, False, False)
            If bill_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(bill_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each bill_item In resp_obj("data")
                            If bill_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(bill_item)
                            ElseIf bill_item("action_status").ToString() = "1" Then
                                importServer_list.Add(bill_item)
                            ElseIf bill_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per changed bill; the local bill stays as
                                ' it is.
                                GlobalDefines.addInvalidResponseStatus("bill", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Bill deletes run before the bill receipt section, which follows in
                            ' the master pull.
                            rslt = rslt And AppExportImport.genericDelete("bill", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Only status-1 bills are inserted.
                            rslt = rslt And AppExportImport.importBill(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchBillAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for bill_receipt_payment.
    ''' </summary>
    Public Function fetchBillReceiptAndUpdateDB(ByVal billreceipt_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchBillReceiptAndUpdateDB()", False, False)
        Try
            ' The bill receipt text is logged in full before it is parsed.
            logger.writetolog("BillReceipt response:- " & billreceipt_json, False, False)
            If billreceipt_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(billreceipt_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each bill_receipt_item In resp_obj("data")
                            If bill_receipt_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(bill_receipt_item)
                            ElseIf bill_receipt_item("action_status").ToString() = "1" Then
                                importServer_list.Add(bill_receipt_item)
                            ElseIf bill_receipt_item("action_status").ToString() = "2" Then
                                ' Reported under bill_receipt_payment with code 2, and not
                                ' applied.
                                GlobalDefines.addInvalidResponseStatus("bill_receipt_payment", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletions key on r_p_v_id and pass "b_v_id" as the last argument;
                            ' every other section here passes "" or "item".
                            rslt = rslt And AppExportImport.genericDelete("bill_receipt_payment", "r_p_v_id", deleteServer_list, "b_v_id", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts run after deletes, so a receipt resent in the same reply is
                            ' removed first and then inserted again.
                            rslt = rslt And AppExportImport.importBillReceipt(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchBillReceiptAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow, with reports and deletions under the table name "disptach_details",
    ''' keyed on v_id.
    ''' </summary>
    Public Function fetchDispatchDetailsAndUpdateDB(ByVal dispatchdetails_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchDispatchDetailsAndUpdateDB()", False, False)
        Try
            ' The dispatch detail text is logged in full before it is parsed.
            logger.writetolog("DispatchDetails response:- " & dispatchdetails_json, False, False)
            If dispatchdetails_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(dispatchdetails_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each dispatch_item In resp_obj("data")
                            If dispatch_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(dispatch_item)
                            ElseIf dispatch_item("action_status").ToString() = "1" Then
                                importServer_list.Add(dispatch_item)
                            ElseIf dispatch_item("action_status").ToString() = "2" Then
                                ' The report uses the table name spelled "disptach_details", the
                                ' same spelling the delete below passes.
                                GlobalDefines.addInvalidResponseStatus("disptach_details", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            rslt = rslt And AppExportImport.genericDelete("disptach_details", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Only status-1 entries reach importDispatchDetails.
                            rslt = rslt And AppExportImport.importDispatchDetails(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchDispatchDetailsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for reference_docs, keyed on v_id.
    ''' </summary>
    Public Function fetchReferenceDocsAndUpdateDB(ByVal referenceDocs_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchReferenceDocsAndUpdateDB()", False, False)
        Try
            ' The reference document text is logged in full before it is parsed.
            logger.writetolog("ReferenceDocs response:- " & referenceDocs_json, False, False)
            If referenceDocs_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(referenceDocs_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each referenceDocs_item In resp_obj("data")
                            If referenceDocs_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(referenceDocs_item)
                            ElseIf referenceDocs_item("action_status").ToString() = "1" Then
                                importServer_list.Add(referenceDocs_item)
                            ElseIf referenceDocs_item("action_status").ToString() = "2" Then
                                ' One report with code 2 per changed reference document.
                                GlobalDefines.addInvalidResponseStatus("reference_docs", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id.
                            rslt = rslt And AppExportImport.genericDelete("reference_docs", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' This is the last data section of the master pull; after it only the
                            ' sync timestamp is written.
                            rslt = rslt And AppExportImport.importReferenceDocs(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchReferenceDocsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for sales, keyed on v_id.
    ''' </summary>
    Public Function fetchSalesAndUpdateDB(ByVal sales_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchSalesAndUpdateDB()", False, False)
        Try
            ' The sales section text is logged in full before it is parsed.
            logger.writetolog("Sales response:- " & sales_json, False, False)
            If sales_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(sales_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each sales_item In resp_obj("data")
                            If sales_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(sales_item)
                            ElseIf sales_item("action_status").ToString() = "1" Then
                                importServer_list.Add(sales_item)
                            ElseIf sales_item("action_status").ToString() = "2" Then
                                ' Changed sales are reported with code 2 and not applied.
                                GlobalDefines.addInvalidResponseStatus("sales", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id and run before inserts.
                            rslt = rslt And AppExportImport.genericDelete("sales", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Only status-1 sales are inserted.
                            rslt = rslt And AppExportImport.importSales(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchSalesAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for service_sales, keyed on v_id.
    ''' </summary>
    Public Function fetchServiceSalesAndUpdateDB(ByVal servicesales_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchServiceSalesAndUpdateDB()", False, False)
        Try
            ' The service sales text is logged in full before it is parsed.
            logger.writetolog("ServiceSales response:- " & servicesales_json, False, False)
            If servicesales_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(servicesales_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each servicesales_item In resp_obj("data")
                            If servicesales_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(servicesales_item)
                            ElseIf servicesales_item("action_status").ToString() = "1" Then
                                importServer_list.Add(servicesales_item)
                            ElseIf servicesales_item("action_status").ToString() = "2" Then
                                ' Reported under service_sales with code 2, and not applied.
                                GlobalDefines.addInvalidResponseStatus("service_sales", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletes key on v_id.
                            rslt = rslt And AppExportImport.genericDelete("service_sales", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' These rows arrive after the service section, so any service rename
                            ' done there has already been applied to the older service_sales rows.
                            rslt = rslt And AppExportImport.importServiceSales(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchServiceSalesAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same document flow for purchases, keyed on v_id, with one extra kind of deletion.
    ''' </summary>
    Public Function fetchPurchaseAndUpdateDB(ByVal Purchase_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchPurchaseAndUpdateDB()", False, False)
        Try
            ' The purchase section text is logged in full before it is parsed.
            logger.writetolog("Purchase response:- " & Purchase_json, False, False)
            If Purchase_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(Purchase_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList
                        ' Deletions whose v_id is "-1" are kept apart and passed to genericDelete
                        ' with "item" as the last argument. They run after the ordinary v_id
                        ' deletions and before inserts.
                        Dim itemDeleteServer_list As ArrayList = New ArrayList

                        ' Only status-0 entries read v_id here. Status 1 and 2 entries are sorted
                        ' without it.
                        For Each Purchase_item In resp_obj("data")
                            If Purchase_item("action_status").ToString() = "0" Then
                                ' The comparison is on text, so -1 sent as a number or as a string
                                ' both match. An entry without v_id makes ToString throw and fails
                                ' the section.
                                If Purchase_item("v_id").ToString() = "-1" Then
                                    itemDeleteServer_list.Add(Purchase_item)
                                Else
                                    deleteServer_list.Add(Purchase_item)
                                End If
                            ElseIf Purchase_item("action_status").ToString() = "1" Then
                                importServer_list.Add(Purchase_item)
                            ElseIf Purchase_item("action_status").ToString() = "2" Then
                                GlobalDefines.addInvalidResponseStatus("purchases", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Ordinary deletions by v_id run first.
                            rslt = rslt And AppExportImport.genericDelete("purchases", "v_id", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(itemDeleteServer_list) AndAlso itemDeleteServer_list.Count > 0 Then
                            ' The v_id "-1" entries go to genericDelete in a second call, with
                            ' "item" as the last argument. That call runs only if the first
                            ' succeeded.
                            rslt = rslt And AppExportImport.genericDelete("purchases", "v_id", itemDeleteServer_list, "item", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts follow both delete steps.
                            rslt = rslt And AppExportImport.importPurchase(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchPurchaseAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Company entries are applied one at a time, not as a batch. Status 0 is not applied and is
    ''' reported with code 0. Statuses 1 and 2 both go to importCompany, which receives the single
    ''' entry.
    ''' </summary>
    Public Function fetchCompanyAndUpdateDB(ByVal company_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchCompanyAndUpdateDB()", False, False)
        Try
            ' The company section text is logged in full before it is parsed.
            logger.writetolog("Company response:- " & company_json, False, False)
            If company_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(company_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        ' Each company entry is handed to importCompany on its own, so no list is
                        ' built here.
                        Dim resp_obj As JObject = json_read("response")

                        ' Entries are processed in reply order. A status-1 entry and a status-2
                        ' entry both call importCompany, so the later entry is imported after the
                        ' earlier one.
                        For Each company_item In resp_obj("data")
                            If company_item("action_status").ToString() = "0" Then
                                ' A status-0 entry does not touch the database; it adds one report
                                ' with code 0 per entry.
                                GlobalDefines.addInvalidResponseStatus("company", 0)
                            ElseIf (company_item("action_status").ToString() = "1" OrElse company_item("action_status").ToString() = "2") Then
                                ' VB's And evaluates both sides, so importCompany still runs for
                                ' later entries after one returns False. The result stays False,
                                ' and the caller rolls back all of them.
                                rslt = rslt And AppExportImport.importCompany(company_item, db)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception stops the loop at once, unlike a False from importCompany, and makes
            ' the section return False.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchCompanyAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same per-entry flow as fetchCompanyAndUpdateDB, for settings. Status 0 is reported with code
    ''' 0, and statuses 1 and 2 both go to importSettings.
    ''' </summary>
    Public Function fetchSettingsAndUpdateDB(ByVal settings_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchSettingsAndUpdateDB()", False, False)
        Try
            ' The settings section text is logged in full before it is parsed.
            logger.writetolog("Settings response:- " & settings_json, False, False)
            If settings_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(settings_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")

                        ' Entries are applied one by one in reply order, with no batching.
                        For Each settings_item In resp_obj("data")
                            If settings_item("action_status").ToString() = "0" Then
                                ' A status-0 setting is reported with code 0 and kept locally.
                                GlobalDefines.addInvalidResponseStatus("settings", 0)
                            ElseIf (settings_item("action_status").ToString() = "1" OrElse settings_item("action_status").ToString() = "2") Then
                                ' As with company, later entries are still imported after a False;
                                ' the caller's rollback undoes them.
                                rslt = rslt And AppExportImport.importSettings(settings_item, db)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logged and turned into False, which stops the pull before settings2.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchSettingsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Settings2 entries are deleted by name for status 0 and inserted in one batch for status 1.
    ''' Status 2 is reported with code 2 and not applied.
    ''' </summary>
    Public Function fetchSettings2AndUpdateDB(ByVal settings2_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchSettings2AndUpdateDB()", False, False)
        Try
            ' The settings2 text is logged in full before it is parsed.
            logger.writetolog("Settings2 response:- " & settings2_json, False, False)
            If settings2_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(settings2_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each settings2_item In resp_obj("data")
                            If settings2_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(settings2_item)
                            ElseIf settings2_item("action_status").ToString() = "1" Then
                                importServer_list.Add(settings2_item)
                            ElseIf settings2_item("action_status").ToString() = "2" Then
                                ' Status-2 settings2 entries are reported with code 2 and not
                                ' applied.
                                GlobalDefines.addInvalidResponseStatus("settings2", 2)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletions pass the column "name", so settings2 entries are removed
                            ' by name rather than by a server id.
                            rslt = rslt And AppExportImport.genericDelete("settings2", "name", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importSettings2 receives the status-1 list in one batch; there is no
                            ' update step.
                            rslt = rslt And AppExportImport.importSettings2(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchSettings2AndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Users are matched through getUsersList on unique_server_id, but deletions key on uname.
    ''' Status 2 updates a known user and otherwise inserts one.
    ''' </summary>
    Public Function fetchPasswordsAndUpdateDB(ByVal passwords_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchSettings2AndUpdateDB()", False, False)
        Try
            ' Only the length of the reply is logged, so the password payload itself is not
            ' written to the log.
            logger.writetolog("Passwords response length:- " & Len(passwords_json), False, False)
            If passwords_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(passwords_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim db_unique_server_id_list As ArrayList = New ArrayList
                        Try
                            ' The users come from getUsersList, not from getUniqueServerIdList,
                            ' and the status-2 test below checks this list.
                            db_unique_server_id_list = db.getUsersList()
                        Catch ex As Exception
                            rslt = False
                            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                        End Try

                        Dim resp_obj As JObject = json_read("response")
                        Dim importServer_list As ArrayList = New ArrayList
                        Dim updateServer_list As ArrayList = New ArrayList
                        Dim deleteServer_list As ArrayList = New ArrayList

                        For Each passwords_item In resp_obj("data")
                            If passwords_item("action_status").ToString() = "0" Then
                                deleteServer_list.Add(passwords_item)
                            ElseIf passwords_item("action_status").ToString() = "1" Then
                                importServer_list.Add(passwords_item)
                            ElseIf passwords_item("action_status").ToString() = "2" Then
                                ' A match needs getUsersList to hold the same id text as
                                ' unique_server_id; any other content sends every status-2 entry
                                ' to insert.
                                If Not IsNothing(db_unique_server_id_list) AndAlso db_unique_server_id_list.Count > 0 AndAlso db_unique_server_id_list.Contains(passwords_item("unique_server_id").ToString()) Then
                                    updateServer_list.Add(passwords_item)
                                Else
                                    importServer_list.Add(passwords_item)
                                End If
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(deleteServer_list) AndAlso deleteServer_list.Count > 0 Then
                            ' Deletions pass the column uname, while the status-2 test compares
                            ' unique_server_id. Deletion and update therefore select users by
                            ' different fields.
                            rslt = rslt And AppExportImport.genericDelete("passwords", "uname", deleteServer_list, "", db)
                        End If

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' Inserts run with update flag False for new and unmatched users.
                            rslt = rslt And AppExportImport.importPasswords(importServer_list, False, db)
                        End If

                        If rslt AndAlso Not IsNothing(updateServer_list) AndAlso updateServer_list.Count > 0 Then
                            ' Updates run with flag True for users found in getUsersList.
                            rslt = rslt And AppExportImport.importPasswords(updateServer_list, True, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception's message is logged, but the password text itself never is, since only
            ' its length was written earlier.
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchPasswordsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Returns False without touching the database when no company key is set, which stops the
    ''' caller's chain of sections. Only status-1 entries are imported, one at a time. Statuses 0
    ''' and 2 are ignored and not reported.
    ''' </summary>
    Public Function fetchDevicesAndUpdateDB(ByVal devices_json As String, ByRef db As AppDataHelper) As Boolean
        ' rslt stays True unless an importDevices call returns False or an exception is caught.
        Dim rslt As Boolean = True
        Dim response As String = ""
        Dim logger = New LogFile()
        Dim start_time As DateTime = Now
        Dim debugFetchJSON As Boolean = False
        Dim endTime As DateTime
        Dim elapsedSpan As TimeSpan
        Dim elapsedTime As Integer
        Dim no_rec_stats_info As ArrayList = New ArrayList
        Try
            ' The master pull already returns before its request when the key is empty. Inside
            ' that pull this check only repeats it, and the Return here skips all logging below.
            If GlobalDefines.BKWeb_Company_Key = "" Then
                Return False
            End If

            ' This timer brackets only the copy of devices_json into response. The "get response
            ' from server" figure therefore covers no network call and comes out near 0.
            Dim time As DateTime = DateTime.Now
            response = devices_json
            endTime = DateTime.Now
            elapsedSpan = endTime - time
            ' TotalMilliseconds is a Double; assigning it to an Integer rounds it to a whole
            ' number of milliseconds.
            elapsedTime = elapsedSpan.TotalMilliseconds
            logger.writetolog("get response from server:- " & elapsedTime, False, False)
            ' The full devices text is logged before it is parsed.
            logger.writetolog("Devices response:- " & response, False, False)
            ' An empty section skips parsing and the update timing line, and returns True.
            If response <> "" Then
                time = DateTime.Now
                Dim json_read As JObject = AppExportImport.readJson(response)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        For Each group_item In resp_obj("data")
                            If group_item("action_status").ToString() = "0" Then
                            ElseIf group_item("action_status").ToString() = "1" Then
                                ' As with company, VB's And keeps calling importDevices for later
                                ' entries after a False.
                                rslt = rslt And AppExportImport.importDevices(group_item, db)
                            ElseIf group_item("action_status").ToString() = "2" Then
                            End If
                        Next
                    End If
                End If
                ' This span runs from just before parsing to after the last importDevices call, so
                ' the logged figure covers the parse and every import of this section.
                endTime = DateTime.Now
                elapsedSpan = endTime - time
                elapsedTime = elapsedSpan.TotalMilliseconds
                logger.writetolog("update db:- " & elapsedTime, False, False)
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        ' No exiting line is written here, unlike most sections.
        Return rslt
    End Function

    ''' <summary>
    ''' Only status-1 entries are imported, in one batch. Statuses 0 and 2 are both reported with
    ''' code 0, and nothing is deleted or updated.
    ''' </summary>
    Public Function fetchGroupsAndUpdateDB(ByVal groups_json As String, ByRef db As AppDataHelper) As Boolean
        Dim rslt As Boolean = True
        Dim logger = New LogFile()
        logger.writetolog("entering - fetchGroupsAndUpdateDB()", False, False)
        Try
            logger.writetolog("Groups response:- " & groups_json, False, False)
            If groups_json <> "" Then
                Dim json_read As JObject = AppExportImport.readJson(groups_json)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        ' Only one list is kept: groups are never deleted or updated by this
                        ' section.
                        Dim importServer_list As ArrayList = New ArrayList

                        For Each group_item In resp_obj("data")
                            If group_item("action_status").ToString() = "0" Then
                                ' A status-0 group is reported with code 0, once per entry, and
                                ' kept locally.
                                GlobalDefines.addInvalidResponseStatus("groups", 0)
                            ElseIf group_item("action_status").ToString() = "1" Then
                                importServer_list.Add(group_item)
                            ElseIf group_item("action_status").ToString() = "2" Then
                                ' Status 2 is also reported with code 0, not 2, so the report does
                                ' not tell these two statuses apart.
                                GlobalDefines.addInvalidResponseStatus("groups", 0)
                            End If
                        Next

                        If rslt AndAlso Not IsNothing(importServer_list) AndAlso importServer_list.Count > 0 Then
                            ' importGroups receives the whole status-1 list and the shared helper.
                            rslt = rslt And AppExportImport.importGroups(importServer_list, db)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            rslt = False
        End Try
        logger.writetolog("exiting - fetchGroupsAndUpdateDB()", False, False)
        Return rslt
    End Function

    ''' <summary>
    ''' Same shape as fetchDevicesAndUpdateDB, for audit logs. Only status-1 entries are imported,
    ''' one at a time. Any exception returns False without a log entry.
    ''' </summary>
    Public Function fetchAuditLogsAndUpdateDB(ByVal auditLogs_json As String, ByRef db As AppDataHelper) As Boolean
        ' As with devices, rslt is True unless an import returns False or something throws.
        Dim rslt As Boolean = True
        Dim response As String = ""
        Dim logger = New LogFile()
        Dim start_time As DateTime = Now
        Dim debugFetchJSON As Boolean = False
        Dim endTime As DateTime
        Dim elapsedSpan As TimeSpan
        Dim elapsedTime As Integer
        Dim no_rec_stats_info As ArrayList = New ArrayList
        Try
            ' No company key means no import and a False result.
            If GlobalDefines.BKWeb_Company_Key = "" Then
                Return False
            End If
            ' The timer brackets only the copy of auditLogs_json, so the logged server time is
            ' close to 0.
            Dim time As DateTime = DateTime.Now
            response = auditLogs_json
            endTime = DateTime.Now
            elapsedSpan = endTime - time
            elapsedTime = elapsedSpan.TotalMilliseconds
            logger.writetolog("get response from server:- " & elapsedTime, False, False)
            ' The full audit log text is logged before it is parsed.
            logger.writetolog("AuditLogs response:- " & response, False, False)
            If response <> "" Then
                time = DateTime.Now
                Dim json_read As JObject = AppExportImport.readJson(response)
                If json_read("status") IsNot Nothing Then
                    If json_read("status").ToString() = "200" Then
                        Dim resp_obj As JObject = json_read("response")
                        ' Only statuses 0 and 1 are tested. Status 0 does nothing, and any other
                        ' value, including 2, passes without a report.
                        For Each auditLogs_item In resp_obj("data")
                            If auditLogs_item("action_status").ToString() = "0" Then
                            ElseIf auditLogs_item("action_status").ToString() = "1" Then
                                ' Each audit entry is imported alone. A False from one does not
                                ' stop the loop, but rslt remains False for the rest of it.
                                rslt = rslt And AppExportImport.importAuditLogs(auditLogs_item, db)
                            End If
                        Next
                    End If
                End If
                ' This measures the parse plus every importAuditLogs call of this section.
                endTime = DateTime.Now
                elapsedSpan = endTime - time
                elapsedTime = elapsedSpan.TotalMilliseconds
                logger.writetolog("update db:- " & elapsedTime, False, False)
            End If
        Catch ex As Exception
            ' rslt becomes False without any log entry, so the failure is visible to the caller
            ' only through the return value.
            rslt = False
        End Try
        Return rslt
    End Function

    ''' <summary>
    ''' Runs one full pull from the mastersync endpoint and applies every section inside a single
    ''' SQLite transaction. Returns True only when every section succeeded and the transaction was
    ''' committed. The file at logPath receives progress text that another process can poll.
    ''' </summary>
    Public Function fetchJsonFromMasterAPIAndUpdateDB(ByVal logPath As String) As Boolean
        ' rslt also chooses the final status line in Finally, so every failing path must leave it
        ' False before Finally runs.
        Dim rslt As Boolean = True
        ' Created before the Try so that Finally can call closeDatabase on every path, including
        ' the early Return that happens before openDatabase.
        Dim db As AppDataHelper = New AppDataHelper()
        ' This logger is passed ByRef to CommunicateWithAPIs, which writes the URL path and the
        ' reply length through it.
        Dim log = New LogFile()

        Dim no_rec_stats_info As ArrayList = New ArrayList

        ' Cleared at the start of every run, so nothing from an earlier run is left in it when
        ' this run starts.
        GlobalDefines.importRecordReport = ""

        Try
            Dim api_url As String
            ' Without a company key no request is made. The Return still passes through Finally,
            ' which replaces "Invalid Request" with "try again" about one second later, so a
            ' reader polling the file may never see the first text.
            If GlobalDefines.BKWeb_Company_Key = "" Then
                ' File.WriteAllText replaces the whole file, so it holds only the latest status,
                ' and every later write replaces this one.
                File.WriteAllText(logPath, "Invalid Request")
                ' Set before the Return so that Finally, which reads rslt, writes "try again".
                rslt = False
                Return False
            End If

            ' The company key travels in the query string. CommunicateWithAPIs logs only the part
            ' before "?", so the key stays out of the log.
            api_url = GlobalDefines.baseHTTPS_URLForBKWeb & "mastersync?company_key=" & GlobalDefines.BKWeb_Company_Key
            ' The connection is opened only after the key check, so a run without a key never
            ' opens the database.
            db.openDatabase("")
            ' Every section below writes through db while this transaction is open. A False from
            ' any of them turns into a rollback at the end, so the local database never keeps a
            ' half-applied sync.
            Using transaction As SQLiteTransaction = db.con.BeginTransaction()
                ' The inner Try decides commit or rollback itself and logs nothing. The outer
                ' Catch sees only failures outside it, such as opening the database or starting
                ' the transaction.
                Try
                    ' The last sync time is read back from the database on every run. A value left
                    ' in the global by an earlier rolled-back run therefore never reaches the URL.
                    GlobalDefines.BKW_Windows_timestamp = db.getDbLastSyncTime()
                    ' With a stored timestamp, only changes since then are requested. An empty one
                    ' means no sync has been saved yet, so local tables are wiped and the full
                    ' data set is requested. The wipe runs after BeginTransaction; if
                    ' deleteDataFromAllTables uses this connection, a failed full sync also brings
                    ' the old rows back.
                    If GlobalDefines.BKW_Windows_timestamp <> "" Then
                        ' The stored timestamp is appended as it is, with no URL escaping. For
                        ' example, with key K and stored time T, the URL ends in
                        ' "mastersync?company_key=K&timestamp=T".
                        api_url += "&timestamp=" & GlobalDefines.BKW_Windows_timestamp
                    Else
                        db.deleteDataFromAllTables()
                    End If

                    Dim respon As String = ""
                    ' A failed request comes back as the fixed text "Error in
                    ' CommunicateWithAPIs.", not as an empty string. That text passes the check
                    ' below and reaches readJson.
                    respon = CommunicateWithAPIs(api_url, "Get", log)

                    ' CommunicateWithAPIs returns "" only for an empty reply body, so this test
                    ' catches just that case. The Else below sets rslt False, and the transaction
                    ' rolls back.
                    If respon <> "" Then

                        ' For the fixed error text or any other non-JSON reply, readJson returns
                        ' Nothing. The "error" test on the next line then throws into the inner
                        ' Catch, which rolls back.
                        Dim json_read As JObject = AppExportImport.readJson(respon)
                        ' The reply counts as good only when "error" is present and reads "false"
                        ' in any letter case. Anything else ends in a rollback.
                        If (json_read("error") IsNot Nothing AndAlso json_read("error").ToString().ToLower() = "false") Then

                            ' The data sections live under response. If that key is absent,
                            ' jsonData is Nothing, and reading the timestamp on the next line
                            ' throws into the inner Catch.
                            Dim jsonData As JObject = json_read("response")
                            ' The server's timestamp is held in memory here but saved to the
                            ' database only after the last section succeeds, just before commit.
                            ' If the key is missing, ToString on Nothing throws and the inner
                            ' Catch rolls back.
                            GlobalDefines.BKW_Windows_timestamp = jsonData("timestamp").ToString()
                            ' The first progress text appears only after a good reply has been
                            ' parsed and its timestamp read. Until then the file still holds
                            ' whatever was last written to it.
                            File.WriteAllText(logPath, "Completed... 0%")

                            ' Sections run in this fixed order, and each runs only if all earlier
                            ' ones succeeded, so the first failure skips everything after it. rslt
                            ' is always True at this point.
                            If rslt Then
                                ' jsonData(key) returns Nothing for an absent key, and ToString
                                ' then throws. Every section key must therefore be present in the
                                ' reply, even when its section is empty, or the whole sync rolls
                                ' back.
                                rslt = fetchCompanyAndUpdateDB(jsonData("company").ToString(), db)
                            End If

                            If rslt Then
                                ' Settings are applied one entry at a time. Status-0 settings are
                                ' reported, not deleted.
                                rslt = fetchSettingsAndUpdateDB(jsonData("settings").ToString(), db)
                            End If

                            If rslt Then
                                ' Settings2 runs after settings and deletes by name.
                                rslt = fetchSettings2AndUpdateDB(jsonData("settings2").ToString(), db)
                            End If

                            If rslt Then
                                ' Only the length of the password section is logged, not its
                                ' contents.
                                rslt = fetchPasswordsAndUpdateDB(jsonData("passwords").ToString(), db)
                            End If

                            If rslt Then
                                ' This rechecks the company key that was already checked before
                                ' the request, and returns False only if the key has become empty
                                ' since then.
                                rslt = fetchDevicesAndUpdateDB(jsonData("devices").ToString(), db)
                            End If

                            If rslt Then
                                ' The payload key is "groupss" as it stands. It must match the
                                ' server's key exactly, or the lookup returns Nothing and the sync
                                ' rolls back.
                                rslt = fetchGroupsAndUpdateDB(jsonData("groupss").ToString(), db)
                            End If

                            ' The first six sections write no progress, so the file stays at 0%
                            ' until accounts finish. From here each section adds 4 points (4, 8,
                            ' ... 88), then 93, 95 and 99. A progress line is written whenever its
                            ' section ran, even if that section returned False.
                            If rslt Then
                                ' Each progress line is written after its section's call returns.
                                ' A reader who sees 4% knows the accounts have been written but
                                ' not yet committed.
                                rslt = fetchAccountsAndUpdateDB(jsonData("account_detail").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 4%")
                            End If

                            If rslt Then
                                ' Taxes are applied before tax groups.
                                rslt = fetchTaxAndUpdateDB(jsonData("tax").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 8%")
                            End If

                            If rslt Then
                                rslt = fetchTaxGroupAndUpdateDB(jsonData("tax_group").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 12%")
                            End If

                            If rslt Then
                                ' Units of measure are applied before items and services.
                                rslt = fetchUOMAndUpdateDB(jsonData("units_measure").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 16%")
                            End If

                            If rslt Then
                                ' Categories are applied before subcategories.
                                rslt = fetchCategoryAndUpdateDB(jsonData("item_category").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 20%")
                            End If

                            If rslt Then
                                rslt = fetchSubCategoryAndUpdateDB(jsonData("item_subcategory").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 24%")
                            End If

                            If rslt Then
                                rslt = fetchWareHouseAndUpdateDB(jsonData("warehouse").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 28%")
                            End If

                            If rslt Then
                                ' Items come from the key item_measure, and their deletes go to
                                ' the same table name.
                                rslt = fetchItemsAndUpdateDB(jsonData("item_measure").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 32%")
                            End If

                            If rslt Then
                                ' Services run before the service_sales and po_so_item sections,
                                ' so the renames done by service updates reach only rows that were
                                ' already stored.
                                rslt = fetchServicesAndUpdateDB(jsonData("service").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 36%")
                            End If

                            If rslt Then
                                ' Stock runs after warehouses and items.
                                rslt = fetchStockAndUpdateDB(jsonData("stock").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 40%")
                            End If

                            If rslt Then
                                ' The three purchase and sales order parts run back to back:
                                ' vouchers, then items, then taxes.
                                rslt = fetchPOSOVouchersAndUpdateDB(jsonData("po_so_vouchers").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 44%")
                            End If

                            If rslt Then
                                rslt = fetchPOSOItemAndUpdateDB(jsonData("po_so_item").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 48%")
                            End If

                            If rslt Then
                                rslt = fetchPOSOTaxAndUpdateDB(jsonData("po_so_tax").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 52%")
                            End If

                            If rslt Then
                                ' The voucher family follows, from vouchers through combined
                                ' vouchers, each one keyed on v_id except voucher_tax.
                                rslt = fetchVouchersAndUpdateDB(jsonData("vouchers").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 56%")
                            End If

                            If rslt Then
                                rslt = fetchVouchersAllAndUpdateDB(jsonData("vouchers_all").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 60%")
                            End If

                            If rslt Then
                                rslt = fetchVouchersTaxAndUpdateDB(jsonData("voucher_tax").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 64%")
                            End If

                            If rslt Then
                                rslt = fetchCombinedVouchersAndUpdateDB(jsonData("combined_vouchers").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 68%")
                            End If

                            If rslt Then
                                rslt = fetchSalesAndUpdateDB(jsonData("sales").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 72%")
                            End If

                            If rslt Then
                                ' Purchases also delete the "-1" entries in a second genericDelete
                                ' call.
                                rslt = fetchPurchaseAndUpdateDB(jsonData("purchases").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 76%")
                            End If

                            If rslt Then
                                ' Service sales come after purchases and long after services, so
                                ' their inserts keep the service names the server sends.
                                rslt = fetchServiceSalesAndUpdateDB(jsonData("service_sales").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 80%")
                            End If

                            If rslt Then
                                rslt = fetchBillAndUpdateDB(jsonData("bill").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 84%")
                            End If

                            If rslt Then
                                ' Bill receipts follow bills.
                                rslt = fetchBillReceiptAndUpdateDB(jsonData("bill_receipt_payment").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 88%")
                            End If

                            If rslt Then
                                ' The payload key is "dispatch_details", while
                                ' fetchDispatchDetailsAndUpdateDB reports and deletes under the
                                ' table name "disptach_details". Each spelling must stay as it is
                                ' to match its own side.
                                rslt = fetchDispatchDetailsAndUpdateDB(jsonData("dispatch_details").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 93%")
                            End If

                            If rslt Then
                                ' Reference documents are the last data section; the timestamp
                                ' write follows.
                                rslt = fetchReferenceDocsAndUpdateDB(jsonData("reference_docs").ToString(), db)
                                File.WriteAllText(logPath, "Completed... 95%")
                            End If

                            ' Saving the new timestamp is the last write inside the transaction,
                            ' so it commits or rolls back together with the data it covers. After
                            ' a rollback the old timestamp remains, and the next run requests the
                            ' same range again.
                            If rslt Then
                                ' The timestamp saved here is the one the server sent in this
                                ' reply, not the one read at the start of the run.
                                db.insertOrUpdateDbLastSyncTime(GlobalDefines.BKW_Windows_timestamp)
                                ' 99% means every section and the timestamp are written but not
                                ' yet committed; the commit follows immediately.
                                File.WriteAllText(logPath, "Completed... 99%")
                            End If

                        Else
                            ' Reached when the reply has no "error" key or it reads anything other
                            ' than false, such as "true". No section has run.
                            rslt = False
                        End If
                    Else
                        ' Reached only for an empty reply body. No section has run.
                        rslt = False
                    End If

                    ' Commit happens only when every section and the timestamp write reported
                    ' success.
                    If rslt Then
                        ' Commit makes every section's writes and the new timestamp take effect
                        ' together.
                        transaction.Commit()
                    Else
                        ' Rollback discards every write of this run, and the stored timestamp
                        ' keeps its previous value, so the next run asks for the same range.
                        transaction.Rollback()
                    End If
                Catch ex As Exception
                    rslt = False
                    ' This is also reached when a section key is missing and ToString throws. The
                    ' exception itself is not logged, so the log shows only the sections' own
                    ' entries up to that point.
                    transaction.Rollback()
                End Try
            End Using
        Catch ex As Exception
            rslt = False
            ' Only failures outside the transaction block are logged here, such as openDatabase,
            ' BeginTransaction or writing "Invalid Request" to the file.
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        Finally
            ' Finally runs on every path, including the early Return for a missing key. The final
            ' status is written only after the connection is closed and a one-second pause. A
            ' reader that sees "Completed... 100%" therefore finds the commit done and the
            ' database closed.
            db.closeDatabase()
            ' This blocks the calling thread for one second on every run, success or failure,
            ' between closing the database and writing the final status.
            System.Threading.Thread.Sleep(1000)
            If rslt Then
                ' Written only after the commit and after the connection has been closed.
                File.WriteAllText(logPath, "Completed... 100%")
            Else
                ' This covers every failure: a missing key, a bad or empty reply, any failed
                ' section, or an exception.
                File.WriteAllText(logPath, "try again")
            End If
        End Try
        ' This is the same value that chose the final status text.
        Return rslt
    End Function
End Class
