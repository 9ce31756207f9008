' Loads records received as a list of JSON objects into the local database for four kinds of data:
' items, tax groups, stock entries and taxes. Each function reads every field through
' GlobalDefines.extractJsonValueWithDefault, converting it to the requested type. It then hands
' the values to an AppDataHelper insert method, or to an update method when updateDB is True. A
' caller may pass a helper so that several imports run against one helper; otherwise the function
' creates, opens and closes its own. Processing stops at the first record that fails, and a
' summary line built by GlobalDefines.addImportStatus goes to the log.
#Region "Imports"

Imports System.IO.File

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
#End Region
Partial Module AppExportImport

#Region "Imports"


    ''' <summary>
    ''' Writes each item record to the item measure table. When updateDB is True it instead alters
    ''' the existing item matched by unique_server_id and carries a name change on to purchases,
    ''' sales and the reference document table. Returns True only when at least one record was
    ''' processed and none failed; records after the first failure are not touched.
    ''' </summary>
    Function importItem(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        'If Operation successfull then store the data to the SQLite DB
        Dim openDB As Boolean = True

        ' openDB records ownership of the helper. True means the caller supplied db, and this
        ' function neither opens nor closes it. False means the helper is built here and must be
        ' opened below and closed in Finally.
        If IsNothing(db) Then

            openDB = False
            ' Because db is ByRef, the helper created here is also written back to the caller's
            ' variable, and closeDatabase will have been called on it by the time this function
            ' returns.
            db = New AppDataHelper()

        End If

        ' status starts False, so an empty arrResult skips the loop and the function returns
        ' False, logging 0 of 0 records.
        Dim status As Boolean = False
        Dim objLogFile As New LogFile()
        objLogFile.writetolog("entering - importItem()", False, False)
        ' totalNumRecords and recordsImported feed the summary. For example, 5 records with the
        ' third one failing log totals of 5 and 2.
        Dim totalNumRecords As Integer = arrResult.Count
        Dim recordsImported As Integer = 0

        Try

            'open database
            If Not openDB Then

                ' Opened inside the Try so that a failure to open is logged by the outer Catch and
                ' still reaches the Finally block.
                db.openDatabase("")

            End If


            ' The cast of each element to JObject happens in the For Each itself, outside the
            ' inner Try. A non-JObject element therefore raises an exception that only the outer
            ' Catch handles, ending the whole import.
            For Each rec As JObject In arrResult

                Try

                    ' updateDB chooses between altering an existing item and inserting a new one.
                    ' The insert call passes a fixed True as its fifth argument and places status
                    ' before unique_server_id, the reverse of the order used by
                    ' alterInvInItemMeasure.
                    If updateDB Then
                        Dim item As String = GlobalDefines.extractJsonValueWithDefault(rec("item"), LIB_CommonDataType.COMMON_STRING)
                        ' The stored name is fetched by unique_server_id before
                        ' alterInvInItemMeasure runs, so the old value is still available for the
                        ' rename check below.
                        Dim oldItem As String = db.getoldItemName(GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING))
                        ' The argument order must match alterInvInItemMeasure exactly; keep
                        ' unique_server_id and status in this order when adding or removing
                        ' fields.
                        status = db.alterInvInItemMeasure(
                            oldItem,
                            item,
                            GlobalDefines.extractJsonValueWithDefault(rec("units_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("item_subcategory_id"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("item_desc"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("remarks"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("barcode"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("sku"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultsellingprice"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultpurchaseprice"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultdiscountpercent"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("scheme_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("mrp"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("additional_cess"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("reorder_qty"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate1"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate2"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate3"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate4"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("status"), LIB_CommonDataType.COMMON_INTEGER))

                        ' A rename is carried on only after a successful alter with a changed
                        ' name. The comparison uses untrimmed values while the calls receive
                        ' trimmed ones, so names differing only by surrounding spaces also trigger
                        ' it.
                        If status = True AndAlso oldItem <> item Then

                            ' status now reflects the purchases and sales rename, so a failure
                            ' here stops the loop even though the item row was already altered.
                            status = db.alterInvInPurchasesAndSales(Trim(oldItem), Trim(item))

                            If status = True Then

                                ' Runs only after purchases and sales were renamed. Its result is
                                ' not assigned to status, so the record counts as imported
                                ' whatever this returns.
                                db.updateReferenceDocTable(Trim(oldItem), Trim(item))

                            End If

                        End If

                    Else

                        'When online account is created, "new" item are added to newly created database
                        status = db.insertItemIntoItemMeasure(
                            GlobalDefines.extractJsonValueWithDefault(rec("item"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("units_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("item_subcategory_id"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("item_desc"), LIB_CommonDataType.COMMON_STRING),
                            True,
                            GlobalDefines.extractJsonValueWithDefault(rec("remarks"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("barcode"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("sku"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultsellingprice"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultpurchaseprice"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("defaultdiscountpercent"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("scheme_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("mrp"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("additional_cess"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("reorder_qty"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate1"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate2"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate3"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("rate4"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("status"), LIB_CommonDataType.COMMON_INTEGER),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING)
                            )

                    End If

                    ' Only records whose database call returned True are counted. The first False
                    ' ends the loop with status still False, so the function reports failure.
                    If status Then

                        'increment counter to denote newly added items from Server
                        recordsImported = recordsImported + 1

                    Else

                        ' Leaving the loop here skips every remaining record; there is no
                        ' skip-and-continue mode.
                        Exit For

                    End If

                Catch ex As Exception

                    status = False
                    ' Logs the exception for this one record, then leaves the loop, so one bad
                    ' record also stops the records after it.
                    objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    Exit For

                End Try

            Next


        Catch ex As Exception

            ' Reached when opening the helper fails or an element of arrResult cannot be cast to
            ' JObject. Either way the function reports failure.
            status = False
            objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")

        Finally

            'close database iff local function call was used
            If Not openDB Then

                ' Closed only when this function created the helper; a caller-supplied helper is
                ' left as it was.
                db.closeDatabase()

            End If

        End Try

        ' IIf evaluates both branches and returns Object, which is passed to addImportStatus as
        ' the task type. The summary is labelled item_measure and includes both totals and the
        ' final status.
        Dim str As String = GlobalDefines.addImportStatus("item_measure", IIf(updateDB, GlobalDefines.DB_TASK_TYPE.UPDATE, GlobalDefines.DB_TASK_TYPE.INSERT), totalNumRecords, recordsImported, status)
        objLogFile.writetolog(str, False, False)
        objLogFile.writetolog("exiting - importItem()", False, False)
        ' The returned value matches the status written into the summary just logged.
        Return status

    End Function


    ''' <summary>
    ''' Applies the same open, loop and close pattern as importItem to tax groups. Empty input
    ''' returns False, and the first failing record ends the import.
    ''' </summary>
    Function importTaxGroup(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        'If Operation successfull then store the data to the SQLite DB
        Dim openDB As Boolean = True

        If IsNothing(db) Then

            openDB = False
            db = New AppDataHelper()

        End If

        Dim status As Boolean = False
        Dim objLogFile As New LogFile()
        objLogFile.writetolog("entering - importTaxGroup()", False, False)
        Dim totalNumRecords As Integer = arrResult.Count
        Dim recordsImported As Integer = 0

        Try

            'open database
            If Not openDB Then

                db.openDatabase("")

            End If


            For Each rec As JObject In arrResult

                Try

                    If updateDB Then

                        ' Update passes only group_name and unique_server_id, so a scheme_name
                        ' present in the record is not applied in this mode.
                        status = db.UpdateTaxGroupTable(
                            GlobalDefines.extractJsonValueWithDefault(rec("group_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING)
                        )

                    Else

                        ' Insert also stores scheme_name, the only field that differs from the
                        ' update call.
                        status = db.insertIntoTaxGroupTable(
                            GlobalDefines.extractJsonValueWithDefault(rec("group_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("scheme_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING)
                        )

                    End If

                    If status Then

                        'increment counter to denote newly added items from Server
                        recordsImported = recordsImported + 1

                    Else

                        Exit For

                    End If

                Catch ex As Exception

                    ' The failing record is not counted, so recordsImported stays at the number of
                    ' groups written before it.
                    status = False
                    objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    Exit For

                End Try

            Next


        Catch ex As Exception

            status = False
            objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")

        Finally

            'close database iff local function call was used
            If Not openDB Then

                ' Closed only when this function created the helper.
                db.closeDatabase()

            End If

        End Try

        ' Logged under tax_group with UPDATE or INSERT depending on updateDB.
        Dim str As String = GlobalDefines.addImportStatus("tax_group", IIf(updateDB, GlobalDefines.DB_TASK_TYPE.UPDATE, GlobalDefines.DB_TASK_TYPE.INSERT), totalNumRecords, recordsImported, status)
        objLogFile.writetolog(str, False, False)
        objLogFile.writetolog("exiting - importTaxGroup()", False, False)
        Return status

    End Function


    ''' <summary>
    ''' Applies the same open, loop and close pattern to stock entries. Update renames an entry
    ''' while insert creates one with its date and balance.
    ''' </summary>
    Function importStock(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        'If Operation successfull then store the data to the SQLite DB
        Dim openDB As Boolean = True

        If IsNothing(db) Then

            openDB = False
            db = New AppDataHelper()

        End If

        Dim status As Boolean = False
        Dim objLogFile As New LogFile()
        objLogFile.writetolog("entering - importStock()", False, False)
        Dim totalNumRecords As Integer = arrResult.Count
        Dim recordsImported As Integer = 0

        Try

            'open database
            If Not openDB Then

                db.openDatabase("")

            End If


            ' As in importItem, a non-JObject element fails in this cast and is handled by the
            ' outer Catch.
            For Each rec As JObject In arrResult

                Try

                    If updateDB Then

                        ' Update changes only the stock name for the matching unique_server_id;
                        ' date and cl_bal in the record are not applied.
                        status = db.updateStockName(
                            GlobalDefines.extractJsonValueWithDefault(rec("stock_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING)
                            )

                    Else

                        ' date is passed on as a string without parsing, while cl_bal is converted
                        ' to a double.
                        status = db.insertStock(
                            GlobalDefines.extractJsonValueWithDefault(rec("stock_name"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("date"), LIB_CommonDataType.COMMON_STRING),
                            GlobalDefines.extractJsonValueWithDefault(rec("cl_bal"), LIB_CommonDataType.COMMON_DOUBLE),
                            GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING)
                            )

                    End If

                    If status Then

                        'increment counter to denote newly added items from Server
                        recordsImported = recordsImported + 1

                    Else

                        ' A False from either database call ends the loop, leaving later stock
                        ' records unimported.
                        Exit For

                    End If

                Catch ex As Exception

                    status = False
                    objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    Exit For

                End Try

            Next


        Catch ex As Exception

            status = False
            objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")

        Finally

            'close database iff local function call was used
            If Not openDB Then

                ' Closed only when this function created the helper.
                db.closeDatabase()

            End If

        End Try

        ' Logged under stock with the same totals and status as returned.
        Dim str As String = GlobalDefines.addImportStatus("stock", IIf(updateDB, GlobalDefines.DB_TASK_TYPE.UPDATE, GlobalDefines.DB_TASK_TYPE.INSERT), totalNumRecords, recordsImported, status)
        objLogFile.writetolog(str, False, False)
        objLogFile.writetolog("exiting - importStock()", False, False)
        Return status

    End Function


    ''' <summary>
    ''' Unlike the other three functions, uses one database call for both modes and passes updateDB
    ''' on as its last argument. The choice between insert and update is therefore left to
    ''' insertIntoTaxTable.
    ''' </summary>
    Function importTax(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean


        'If Operation successfull then store the data to the SQLite DB
        Dim openDB As Boolean = True

        If IsNothing(db) Then

            openDB = False
            db = New AppDataHelper()

        End If

        Dim status As Boolean = False
        Dim objLogFile As New LogFile()
        objLogFile.writetolog("entering - importTax()", False, False)
        Dim totalNumRecords As Integer = arrResult.Count
        Dim recordsImported As Integer = 0

        Try

            'open database
            If Not openDB Then

                db.openDatabase("")

            End If


            For Each rec As JObject In arrResult

                Try

                    ' input_credit and percentage are read as strings here, not as doubles like
                    ' the price fields in importItem.
                    status = db.insertIntoTaxTable(GlobalDefines.extractJsonValueWithDefault(rec("scheme_name"), LIB_CommonDataType.COMMON_STRING),
                                                   GlobalDefines.extractJsonValueWithDefault(rec("input_credit"), LIB_CommonDataType.COMMON_STRING),
                                                   GlobalDefines.extractJsonValueWithDefault(rec("tax_category"), LIB_CommonDataType.COMMON_STRING),
                                                   GlobalDefines.extractJsonValueWithDefault(rec("percentage"), LIB_CommonDataType.COMMON_STRING),
                                                   GlobalDefines.extractJsonValueWithDefault(rec("unique_server_id"), LIB_CommonDataType.COMMON_STRING),
                                                   updateDB
                                                   )

                    If status Then

                        'increment counter to denote newly added items from Server
                        recordsImported = recordsImported + 1

                    Else

                        ' The first False result ends the loop, so status reports failure and
                        ' later tax records are skipped.
                        Exit For

                    End If

                Catch ex As Exception

                    ' The exception for this record is logged before the loop is left.
                    status = False
                    objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    Exit For

                End Try

            Next


        Catch ex As Exception

            ' Handles failures outside the per-record Try, such as opening the helper or casting
            ' an element.
            status = False
            objLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")

        Finally

            'close database iff local function call was used
            If Not openDB Then

                ' Closed only when this function created the helper.
                db.closeDatabase()

            End If

        End Try

        ' Logged under tax; the task type still follows updateDB even though only one database
        ' method was called.
        Dim str As String = GlobalDefines.addImportStatus("tax", IIf(updateDB, GlobalDefines.DB_TASK_TYPE.UPDATE, GlobalDefines.DB_TASK_TYPE.INSERT), totalNumRecords, recordsImported, status)
        objLogFile.writetolog(str, False, False)
        objLogFile.writetolog("exiting - importTax()", False, False)
        Return status

    End Function

#End Region

#Region "Masters"

#End Region

End Module
