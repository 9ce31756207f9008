' Imports lists of JSON rows into local voucher, bill, dispatch and reference-document tables,
' plus single audit-log entries, all through an AppDataHelper. Every list importer follows one
' pattern. It either uses the helper the caller passes, or creates, opens and finally closes its
' own. It hands each JObject row to one insert method on that helper and stops at the first row
' that returns False or throws. It then records the counts through GlobalDefines.addImportStatus
' and the log. A caller importing several tables can pass one shared helper, so that none of these
' importers opens or closes it. importAuditLogs instead builds one parameterised SQLite insert and
' runs it through the helper's nativeInsertUpdateDelete.
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Partial Module AppExportImport
    ''' <summary>
    ''' Sends each row to insertIntoPoSoVouchersTable and returns the result of the last row
    ''' attempted. Because the loop stops at the first failure, True means every row was inserted.
    ''' An empty list leaves result at its initial False, so the method returns False with a total
    ''' of 0.
    ''' </summary>
    Public Function importPOSOVouchers(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' True means the caller supplied db and False means the method made its own helper. Only
        ' the False case opens and closes the database, so a passed-in helper is left in whatever
        ' state the caller gave it.
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            ' db is ByRef, so a caller that passed a Nothing variable gets this new helper back
            ' after closeDatabase has already been called on it.
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importPOSOVouchers()", False, False)
        ' arrResult must not be Nothing: Count is read here, outside the Try, so that exception
        ' goes straight to the caller. total_count is taken before the loop so the status can show
        ' how far the import got.
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                ' Only a helper created above is opened here, and it is opened with an empty
                ' argument.
                db.openDatabase("")
            End If
            ' The For Each casts each element to JObject. An element of another type throws
            ' outside the inner Try, lands in the outer Catch and ends the import.
            For Each row As JObject In arrResult
                Try
                    result = db.insertIntoPoSoVouchersTable(row)
                    If (result) Then
                        success_count += 1
                    Else
                        ' A False return ends the import: later rows are not tried, and rows
                        ' already inserted are not undone here. For example, with five rows where
                        ' the third returns False, success_count ends at 2 and result is False.
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    ' The exception is logged together with a message for the user, and Exit For
                    ' leaves result False so that this row counts as the failing one.
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            ' Reached by failures outside the per-row Try, such as opening the database or a row
            ' that is not a JObject.
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            ' A helper created by this method is closed whether the loop finished, stopped early
            ' or threw.
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' The status is recorded even when the import failed. It gets the table key, the rows
        ' offered, the rows inserted before any stop, and the final result; the five-row example
        ' above passes 5, 2 and False.
        import_status = GlobalDefines.addImportStatus("po_so_vouchers", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importPOSOVouchers()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow as importPOSOVouchers, but each row goes to insertVoucher and the status is
    ''' recorded under vouchers.
    ''' </summary>
    Public Function importVoucher(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importVoucher()", False, False)
        ' Both counts feed addImportStatus below. success_count never exceeds total_count because
        ' it grows by one per row at most.
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' insertVoucher alone decides whether a row succeeded; one False here skips
                    ' every remaining row in the list.
                    result = db.insertVoucher(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' Runs after Finally, so the status line is written even after the helper has been closed.
        import_status = GlobalDefines.addImportStatus("vouchers", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importVoucher()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow, with rows going to insert_vouchers_all and the status key vouchers_all.
    ''' </summary>
    Public Function importVouchersAll(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importVouchersAll()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                ' Skipped when the caller supplied db, so that caller must already have opened it
                ' before calling.
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' result is overwritten on every row, so after the loop it holds only the
                    ' outcome of the last row tried.
                    result = db.insert_vouchers_all(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' The key is the literal vouchers_all, not the method name; anything reading import
        ' statuses must use this string.
        import_status = GlobalDefines.addImportStatus("vouchers_all", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importVouchersAll()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for tax rows through insertIntoVoucherTaxTable. The status key is voucher_tax,
    ''' which differs in form from the method name.
    ''' </summary>
    Public Function importVouchersTax(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importVouchersTax()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' An exception from this call is caught per row, logged, and ends the loop
                    ' just as a False return does.
                    result = db.insertIntoVoucherTaxTable(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' result and success_count together show a partial import: for example, result False with
        ' success_count 3 means three tax rows went in before the stop.
        import_status = GlobalDefines.addImportStatus("voucher_tax", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importVouchersTax()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for insertIntoCombinedVouchersTable, recorded under combined_vouchers.
    ''' </summary>
    Public Function importCombinedVouchers(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importCombinedVouchers()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' Rows are inserted in list order, so a failure partway through leaves only
                    ' the earlier rows inserted.
                    result = db.insertIntoCombinedVouchersTable(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' With an empty list this records 0 offered, 0 inserted and a result of False.
        import_status = GlobalDefines.addImportStatus("combined_vouchers", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importCombinedVouchers()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for insertBillDetails, with the status recorded under bill.
    ''' </summary>
    Public Function importBill(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importBill()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' Each JObject is passed whole; any reading of its fields happens inside
                    ' insertBillDetails.
                    result = db.insertBillDetails(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' The second argument is passed as 1 here, as in every importer in this module.
        import_status = GlobalDefines.addImportStatus("bill", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importBill()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for insertBill_Receipt. The status key is bill_receipt_payment, which is wider
    ''' than the method name suggests.
    ''' </summary>
    Public Function importBillReceipt(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importBillReceipt()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' A False return or an exception from insertBill_Receipt ends the loop with
                    ' result False.
                    result = db.insertBill_Receipt(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' Logged through writetolog after being built, so the same status text appears in the log
        ' file.
        import_status = GlobalDefines.addImportStatus("bill_receipt_payment", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importBillReceipt()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for addDispatchDetails. Its status key is the literal disptach_details, and
    ''' readers of the status must match it exactly.
    ''' </summary>
    Public Function importDispatchDetails(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importDispatchDetails()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' The helper method name starts with add rather than insert, but it is treated
                    ' the same way: True counts the row, False stops the loop.
                    result = db.addDispatchDetails(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' Recorded after the Finally block, so a failure to open the database still produces a
        ' status with 0 inserted.
        import_status = GlobalDefines.addImportStatus("disptach_details", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importDispatchDetails()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Same flow for addReferenceDocs, recorded under reference_docs.
    ''' </summary>
    Public Function importReferenceDocs(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim result = False
        Dim logger As LogFile = New LogFile
        logger.writetolog("entering - importReferenceDocs()", False, False)
        Dim total_count As Integer = arrResult.Count, success_count As Integer = 0
        Dim import_status As String
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            For Each row As JObject In arrResult
                Try
                    ' success_count rises only after a True return, so a row that throws is never
                    ' counted.
                    result = db.addReferenceDocs(row)
                    If (result) Then
                        success_count += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            logger.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@vendor.example", "Operation Failed")
        Finally
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        ' The final result passed here is the same value the method returns to its caller.
        import_status = GlobalDefines.addImportStatus("reference_docs", 1, total_count, success_count, result)
        logger.writetolog(import_status, False, False)
        logger.writetolog("exiting - importReferenceDocs()", False, False)
        Return result
    End Function
    ''' <summary>
    ''' Inserts one audit_logs row from a single JObject, which is named result here; the Boolean
    ''' outcome is kept in successful. Unlike the list importers, it writes no entry or exit log
    ''' lines and records no import status. It returns whatever nativeInsertUpdateDelete reports, or
    ''' False on any exception.
    ''' </summary>
    Public Function importAuditLogs(result As JObject, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim shouldCloseDatabase As Boolean = True
        If IsNothing(db) Then
            shouldCloseDatabase = False
            db = New AppDataHelper
        End If
        Dim successful = False
        Try
            If (Not shouldCloseDatabase) Then
                db.openDatabase("")
            End If
            ' Named parameters keep JSON values out of the SQL text. Each @name in the statement
            ' needs a matching AddWithValue below, or the insert lacks that value.
            Dim audit_sql As String = ""
            audit_sql = "INSERT INTO audit_logs (uid, v_id, vch_no, username, deviceid, task, unixtimestamp, reason, json, remarks, v_type, v_date, unique_server_id) VALUES 
                                           (@uid,@v_id,@vch_no,@username,@deviceid,@task,@unixtimestamp,@reason,@json,@remarks,@v_type,@v_date,@unique_server_id)"
            ' No connection is set on the command here; it is handed to nativeInsertUpdateDelete
            ' to run.
            Dim comm As New SQLiteCommand
            With comm
                .CommandText = audit_sql
                ' JObject's string indexer returns Nothing for an absent key, and that Nothing is
                ' what extractJsonValueWithDefault receives. uid is given a default of 1, while
                ' every other field is given 0, including text fields such as username and reason.
                .Parameters.AddWithValue("@uid", GlobalDefines.extractJsonValueWithDefault(result("uid"), 1, False))
                .Parameters.AddWithValue("@v_id", GlobalDefines.extractJsonValueWithDefault(result("v_id"), 0, False))
                .Parameters.AddWithValue("@vch_no", GlobalDefines.extractJsonValueWithDefault(result("vch_no"), 0, False))
                .Parameters.AddWithValue("@username", GlobalDefines.extractJsonValueWithDefault(result("username"), 0, False))
                .Parameters.AddWithValue("@deviceid", GlobalDefines.extractJsonValueWithDefault(result("deviceid"), 0, False))
                .Parameters.AddWithValue("@task", GlobalDefines.extractJsonValueWithDefault(result("task"), 0, False))
                .Parameters.AddWithValue("@unixtimestamp", GlobalDefines.extractJsonValueWithDefault(result("unixtimestamp"), 0, False))
                .Parameters.AddWithValue("@reason", GlobalDefines.extractJsonValueWithDefault(result("reason"), 0, False))
                .Parameters.AddWithValue("@json", GlobalDefines.extractJsonValueWithDefault(result("json"), 0, False))
                .Parameters.AddWithValue("@remarks", GlobalDefines.extractJsonValueWithDefault(result("remarks"), 0, False))
                .Parameters.AddWithValue("@v_type", GlobalDefines.extractJsonValueWithDefault(result("v_type"), 0, False))
                .Parameters.AddWithValue("@v_date", GlobalDefines.extractJsonValueWithDefault(result("v_date"), 0, False))
                .Parameters.AddWithValue("@unique_server_id", GlobalDefines.extractJsonValueWithDefault(result("unique_server_id"), 0, False))
            End With
            ' Apart from comm, every argument is a fixed literal, so only comm carries this
            ' entry's data.
            successful = db.nativeInsertUpdateDelete("", False, comm, False, 0)
        Catch ex As Exception
            successful = False
            ' The logger is created only on failure, and the message for the user is left empty.
            Dim logger As LogFile = New LogFile
            logger.writeExceptionToLogFile(ex, "", "Operation Failed")
        Finally
            ' Closes only a helper created by this method; a caller's helper stays open for its
            ' next import.
            If (Not shouldCloseDatabase) Then
                db.closeDatabase()
            End If
        End Try
        Return successful
    End Function

End Module
