' Moves vouchers, orders and order status between the local SQLite database and JSON records. The
' insert routines read a voucher or order through AppDataHelper and collect its fields in a
' Hashtable. They then pass the JSON from createJson to writeToFile, keyed by a table name or
' voucher type and the voucher id. The import routines take a parsed JObject, check or look up the
' rows it refers to, and write it back, using a transaction for orders and status changes. Every
' routine opens its own connection and closes it in Finally, except insertMfgJournal when the
' caller passes in a helper.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite


Partial Module AppExportImport
#Region "Export"
#Region "Import"



    ''' <summary>
    ''' Imports one order record and returns True only if the header, every item and every tax row
    ''' are inserted and the transaction commits. vch_no is set once the duplicate check passes, so
    ''' the caller gets the number even when a later step fails. If duplicates are not allowed and
    ''' the number already exists for this v_type, the routine writes a summary line and returns
    ''' False without inserting anything.
    ''' </summary>
    Private Function importPOSO(ByVal result As JObject, ByVal importDuplicateVchNo As Boolean, ByRef vch_no As String) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        ' This is read outside the Try, so a record without vch_no throws to the caller instead of
        ' being written to the import summary.
        Dim voucher_code As String = result("vch_no").ToString()
        ' item_mode defaults to 1 when absent; only mode 0 reads the per-item discount and
        ' scheme_name.
        Dim item_mode As Integer = 1
        If Not IsNothing(result("item_mode")) Then
            item_mode = CInt(result("item_mode"))
        End If
        ' discount and round_off stay 0 when the keys are missing, and TryParse also leaves them 0
        ' when the text does not parse.
        Dim discount As Decimal = 0
        Dim round_off As Decimal = 0
        If Not IsNothing(result("discount")) Then
            Decimal.TryParse(CStr(result("discount")), discount)
        End If
        If Not IsNothing(result("round_off")) Then
            Decimal.TryParse(CStr(result("round_off")), round_off)
        End If
        Try
            db.openDatabase("")
            If Not importDuplicateVchNo Then
                Dim duplicate As Boolean = db.checkDuplicateVoucherNumber(CStr(voucher_code), "", False, result("v_type").ToString())
                If duplicate Then
                    writeImportSummary(voucher_code & " already exists")
                    Return False
                End If
            End If
            vch_no = voucher_code
            ' Commit runs only if success is still True at the end. Leaving the Using block
            ' without Commit disposes the transaction uncommitted, so a partial order is never
            ' kept.
            Using tr As SQLiteTransaction = db.con.BeginTransaction
                ' The account must already exist. The thrown exception goes to the Catch, which
                ' records a failed row and returns False.
                If Not db.checkValueAlreadyExists(CStr(result("aname")), "account_detail", "aname") Then
                    Throw New Exception(result("aname").ToString & " doesn't exists")
                End If
                success = db.insertIntoPoSoVouchersTable(CStr(result("aname")), CStr(result("date")), CDec(result("amount")), CStr(result("narration")), CStr(result("terms")), CStr(result("vch_no")), CStr(result("v_type")), item_mode, discount, round_off)
                ' The header id is taken as the current maximum right after the insert. Items,
                ' taxes and the reference document are all keyed by it, so this call must stay
                ' directly after insertIntoPoSoVouchersTable.
                Dim poso_id As Integer = db.getMaxPoSoId()
                If success Then
                    ' Each array element is re-parsed with readJson. A Nothing result stops the
                    ' loop and skips the remaining items without changing success. Empty objects
                    ' are skipped.
                    For i As Integer = 0 To result("items").Count - 1
                        Dim item_json As JObject = readJson(result("items")(i).ToString())
                        If IsNothing(item_json) Then
                            Exit For
                        Else
                            If item_json.HasValues Then
                                Dim item As String = item_json("item").ToString
                                ' An item is accepted if it exists either as a stock item in
                                ' item_measure or as a service.
                                If Not db.checkValueAlreadyExists(item, "item_measure", "item") AndAlso Not db.checkValueAlreadyExists(item, "service", "service_name") Then
                                    Throw New Exception(item & " doesn't exists")
                                End If
                                Dim adiscount As Decimal = 0
                                Dim proj As String = ""
                                If item_mode = 0 Then
                                    If Not IsNothing(item_json("discount")) Then
                                        Decimal.TryParse(CStr(item_json("discount")), adiscount)
                                    End If
                                    If Not IsNothing(item_json("scheme_name")) Then
                                        proj = CStr(item_json("scheme_name"))
                                    End If
                                End If

                                Dim description As String = ""
                                If Not IsNothing(item_json("desc")) Then
                                    description = CStr(item_json("desc"))
                                End If
                                ' And, not AndAlso, means later item inserts still run after one
                                ' returns False. success stays False, so nothing commits.
                                success = success And db.insertIntoPoSoItemTable(poso_id, CStr(item_json("item")), CDec(item_json("rate_per_unit")), CDec(item_json("units")), adiscount, proj, item_mode, description)
                            End If
                        End If
                    Next
                End If
                If success Then
                    ' Tax rows follow the same pattern as items: stop on an unreadable element,
                    ' skip empty ones, and fold each insert result into success.
                    For i As Integer = 0 To result("tax").Count - 1
                        Dim json As JObject = readJson(result("tax")(i).ToString())
                        If IsNothing(json) Then
                            Exit For
                        Else
                            If json.HasValues Then
                                success = success And db.insertIntoPoSoTaxTable(poso_id, CStr(json("scheme_name")), CDec(json("amount")))
                            End If
                        End If
                    Next
                End If
                If success Then
                    Dim docs_ref As String = ""
                    If Not IsNothing(result("doc_path")) Then
                        docs_ref = CStr(result("doc_path"))
                    End If
                    ' The document is linked under a key built from the header id, for example
                    ' "poso_42" for poso_id 42.
                    If docs_ref <> "" Then
                        db.addReferenceDoc("poso_" & poso_id, docs_ref, True)
                    End If
                End If
                If success Then
                    tr.Commit()
                End If
            End Using
        Catch ex As Exception
            success = False
            ' The summary line is a table row, for example "| V001 failed | message |".
            writeImportSummary("| " & voucher_code & " failed | " + ex.Message.ToString + " |")
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function
    ''' <summary>
    ''' Exports a voucher's e-commerce GSTIN together with its voucher-number string. Admin users
    ''' return without writing anything.
    ''' </summary>
    Public Sub insertEwayBill(ByVal v_id As String, ByVal ecom_gstin As String)
        If AppUserPermissions.isAdmin Then
            Return
        End If
        Dim tableName As String = "eway"
        Dim dict As Hashtable = New Hashtable
        Dim db As AppDataHelper = New AppDataHelper
        Try
            db.openDatabase("")
            Dim dr As SQLiteDataReader = Nothing
            ' dr is filled through the ByRef argument. Read returns False when the voucher is not
            ' found, which leaves dict empty.
            db.getVoucherDetails(v_id, dr, Nothing)
            If dr.Read Then
                ' False selects the voucher numbering; the order routines pass True. The matching
                ' import routine must pass the same flag to findVId so it resolves the string back
                ' to an id.
                dict.Add("vchNoString", db.makeVchNoString(v_id, False))
                dict.Add("ecom_gstin", ecom_gstin)
            End If
        Catch ex As Exception
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144") + vbCrLf + vbCrLf + "ERRCODE: " + GlobalDefines.getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The file is written after the connection closes and outside the Try, using whatever dict
        ' holds at that point.
        writeToFile(createJson(dict), tableName, v_id, "", "", "")
    End Sub
    ''' <summary>
    ''' Resolves the exported voucher-number string to a local id and stores ecom_gstin on that
    ''' voucher. No transaction is used, and any exception yields False without being logged.
    ''' </summary>
    Private Function importEwayBill(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            db.openDatabase("")
            Dim v_id As Integer = db.findVId(CStr(result("vchNoString")), False)
            success = db.updateEwayBillNoInVoucher(CStr(v_id), CStr(result("ecom_gstin")))
        Catch ex As Exception
            success = False
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Exports an order's open or closed status. Admin users are skipped only when
    ''' companyKeyForBKWeb is empty; with a key set, admins export as well.
    ''' </summary>
    Public Sub insertPOSOStatus(ByVal v_id As String, ByVal status As String)
        If GlobalDefines.companyKeyForBKWeb = "" Then
            If AppUserPermissions.isAdmin Then
                Return
            End If
        End If
        Dim tableName As String = "StatusSO"
        Dim dict As Hashtable = New Hashtable
        Dim db As AppDataHelper = New AppDataHelper
        Try
            db.openDatabase("")
            Dim dr As SQLiteDataReader = Nothing
            ' Reads the order rather than the voucher. makeVchNoString below is called with True
            ' to match.
            db.getPoSoDetails(v_id, dr)
            If dr.Read Then
                dict.Add("vchNoString", db.makeVchNoString(v_id, True))
                dict.Add("status", status)
            End If
        Catch ex As Exception
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144") + vbCrLf + vbCrLf + "ERRCODE: " + GlobalDefines.getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        writeToFile(createJson(dict), tableName, v_id, "", "", "")
    End Sub
    ''' <summary>
    ''' Applies an exported status to the matching order inside a transaction that commits only when
    ''' markOpenClosed reports success.
    ''' </summary>
    Private Function importPOSOStatus(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            db.openDatabase("")
            Using tr As SQLiteTransaction = db.con.BeginTransaction
                ' True pairs with the makeVchNoString(v_id, True) call in insertPOSOStatus.
                Dim v_id As Integer = db.findVId(CStr(result("vchNoString")), True)
                success = db.markOpenClosed(CStr(v_id), CStr(result("status")))
                If success Then
                    tr.Commit()
                End If
            End Using
        Catch ex As Exception
            success = False
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function
    ''' <summary>
    ''' Builds the full JSON for one voucher: header fields, ledger rows, sales and purchase lines,
    ''' and combined-voucher rows. It returns the JSON and also writes it to a file for non-admin
    ''' users. A helper passed in is used on its existing connection and left open. deleteDict, if
    ''' given, is wrapped in a one-element list under "delete".
    ''' </summary>
    Public Function insertMfgJournal(ByVal v_id As Integer, Optional ByVal db As AppDataHelper = Nothing, Optional ByVal deleteDict As Hashtable = Nothing) As String

        Dim v_type As String = ""
        Dim dict As Hashtable = New Hashtable
        Dim usedExistingConnection As Boolean = True
        If IsNothing(db) Then
            usedExistingConnection = False
            db = New AppDataHelper
        End If
        Try
            If usedExistingConnection = False Then
                db.openDatabase("")
            End If

            Dim dr As SQLiteDataReader = Nothing
            db.getVoucherDetails(v_id, dr, Nothing)
            If dr.Read Then
                ' company_key is added only in BKWeb mode and only when a key is set.
                If GlobalDefines.isBKWebModeEnabled Then
                    If GlobalDefines.companyKeyForBKWeb <> "" Then
                        dict.Add("company_key", GlobalDefines.companyKeyForBKWeb)
                    End If
                End If

                Dim delete_entries As ArrayList = New ArrayList
                If Not deleteDict Is Nothing Then
                    delete_entries.Add(deleteDict)
                    dict.Add("delete", delete_entries)
                End If

                dict.Add("debit", dr("debit"))
                dict.Add("credit", dr("credit"))
                dict.Add("date", dr("date"))
                dict.Add("amount", dr("amount"))
                dict.Add("narration", dr("narration"))
                dict.Add("remarks", dr("remarks"))
                v_type = CStr(dr("v_type"))
                dict.Add("v_type", v_type)
                dict.Add("vch_no", dr("vch_no"))
                dict.Add("item_mode", dr("item_mode"))

                ' Location and timestamp default to 0 when the column is null or does not parse,
                ' so these keys are always present once the voucher is found.
                Dim latitude As Decimal = 0
                Dim longitude As Decimal = 0
                Dim v_time_stamp As Long = 0
                If Not IsDBNull(dr("latitude")) Then
                    Decimal.TryParse(CStr(dr("latitude")), latitude)
                End If
                If Not IsDBNull(dr("longitude")) Then
                    Decimal.TryParse(CStr(dr("longitude")), longitude)
                End If
                If Not IsDBNull(dr("v_time_stamp")) Then
                    Long.TryParse(CStr(dr("v_time_stamp")), v_time_stamp)
                End If
                dict.Add("latitude", latitude)
                dict.Add("longitude", longitude)
                dict.Add("v_time_stamp", v_time_stamp)

                'vouchers_all
                Dim vouchers_all_list As ArrayList = New ArrayList
                Dim dr1 As SQLiteDataReader = Nothing
                db.getDetailsFromAllVouchersTableGivenVoucherId(v_id, dr1)
                While dr1.Read
                    Dim dict_start As Hashtable = New Hashtable
                    dict_start.Add("debit", dr1("debit"))
                    dict_start.Add("credit", dr1("credit"))
                    dict_start.Add("amount", dr1("amount"))
                    dict_start.Add("date", dr1("date"))
                    vouchers_all_list.Add(dict_start)
                End While
                dict.Add("vouchers_all", vouchers_all_list)

                'sales
                Dim sales_list As ArrayList = New ArrayList
                dr1 = Nothing
                db.getVoucherDetailsFromSales(v_id, dr1, False, Nothing)
                While dr1.Read
                    Dim dict_start As Hashtable = New Hashtable
                    dict_start.Add("item", dr1("item"))
                    dict_start.Add("units", dr1("units"))
                    dict_start.Add("sp_per_unit", dr1("sp_per_unit"))
                    dict_start.Add("w_name", dr1("w_name"))
                    dict_start.Add("date", dr1("date"))
                    dict_start.Add("batch", dr1("batch"))
                    dict_start.Add("brand", dr1("brand"))
                    dict_start.Add("mfg_date", dr1("mfg_date"))
                    dict_start.Add("exp_date", dr1("exp_date"))
                    dict_start.Add("weight", dr1("weight"))
                    dict_start.Add("height", dr1("height"))
                    dict_start.Add("count", dr1("count"))
                    dict_start.Add("srno", dr1("srno"))
                    sales_list.Add(dict_start)
                End While
                dict.Add("sales", sales_list)


                'purchases
                Dim purchases_list As ArrayList = New ArrayList
                dr1 = Nothing
                db.getDetailsFromPurchasesGivenVoucherID(v_id, dr1, False)
                While dr1.Read
                    Dim dict_start As Hashtable = New Hashtable
                    dict_start.Add("item", dr1("item"))
                    dict_start.Add("units", dr1("units"))
                    dict_start.Add("cost_per_unit", dr1("cost_per_unit"))
                    dict_start.Add("discount", dr1("discount"))
                    dict_start.Add("w_name", dr1("w_name"))
                    dict_start.Add("date", dr1("date"))
                    dict_start.Add("batch", dr1("batch"))
                    dict_start.Add("brand", dr1("brand"))
                    dict_start.Add("mfg_date", dr1("mfg_date"))
                    dict_start.Add("exp_date", dr1("exp_date"))
                    dict_start.Add("weight", dr1("weight"))
                    dict_start.Add("height", dr1("height"))
                    dict_start.Add("count", dr1("count"))
                    dict_start.Add("srno", dr1("srno"))
                    purchases_list.Add(dict_start)
                End While
                dict.Add("purchases", purchases_list)

                'combined_vouchers
                Dim combined_vouchers_list As ArrayList = New ArrayList
                dr1 = Nothing
                ' This getter returns the reader instead of filling a ByRef argument, and takes
                ' the id as a string.
                dr1 = db.getDetailsFromCombinedVoucherTableGivenVoucherId(CStr(v_id), True, Nothing)
                While dr1.Read
                    Dim dict_start As Hashtable = New Hashtable
                    dict_start.Add("debit", dr1("debit"))
                    dict_start.Add("credit", dr1("credit"))
                    dict_start.Add("amount", dr1("amount"))
                    combined_vouchers_list.Add(dict_start)
                End While
                dict.Add("combined_vouchers", combined_vouchers_list)

                dict.Add("device_id", GlobalDefines.deviceId)
                dict.Add("user_id", AppUserPermissions.currentUserName)
            End If
        Catch ex As Exception
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144") + vbCrLf + vbCrLf + "ERRCODE: " + GlobalDefines.getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            If usedExistingConnection = False Then
                db.closeDatabase()
            End If
        End Try
        ' The JSON is built even when the voucher was not found or the read failed; it then holds
        ' only what was added before that point.
        Dim json_string As String = ""
        json_string = createJson(dict)
        If AppUserPermissions.isAdmin Then
        Else
            ' v_type is still "" here if the voucher row was not read. createJson is called again
            ' on the same dict, so the file matches the returned string.
            writeToFile(createJson(dict), v_type, v_id, "", "", "")
        End If
        Return json_string
    End Function
#End Region
#End Region
End Module
