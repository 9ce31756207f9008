' Copies rows decoded from JSON into the SQLite tables settings2, passwords, devices, groups,
' po_so_item and po_so_tax, and deletes settings2 and passwords rows whose keys appear in a JSON
' list. Every method takes an optional AppDataHelper. When the caller passes one, the method
' neither opens nor closes it, so several imports can run on one connection the caller controls.
' When none is passed, the method creates, opens and, in its Finally, closes its own. List imports
' run one parameterized statement per JObject and stop at the first failure, while the deletes put
' every key into a single IN clause; all but importDevices report their counts through
' addImportStatus.
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite

Partial Module AppExportImport

#Region "Import Table. Functions"


    ''' <summary>
    ''' Inserts one settings2 row per JObject in arrResult and returns True only if the last
    ''' statement attempted succeeded. The result starts as False and is set only inside the loop,
    ''' so an empty list returns False and logs 0 of 0 imported. Each element is cast to JObject by
    ''' the For Each itself, outside the inner Try, so a non-JObject element is caught by the outer
    ''' handler instead.
    ''' </summary>
    Public Function importSettings2(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' True means the caller supplied an open helper, so this method must leave opening and
        ' closing to the caller.
        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            ' Because db is ByRef, a caller that passed a variable holding Nothing gets this new
            ' helper back in that variable, already closed when the call returns.
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importSettings2()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recImported As Integer = 0

        Try
            ' Only a helper created here is opened here, so a shared connection is not reopened in
            ' the middle of a caller's sequence.
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            For Each o As JObject In arrResult
                Try
                    Dim rdr2 As SQLiteDataReader = Nothing
                    Dim cmd As New SQLiteCommand

                    Dim qry2 As String = "insert into settings2 (name,label,status,remarks) values (@name,@label,@status,@remarks);"

                    cmd = New SQLiteCommand
                    With cmd
                        .CommandText = qry2
                        ' Every JSON field goes through extractJsonValueWithDefault with its own
                        ' second argument, and the value is bound as a parameter rather than
                        ' spliced into the SQL text.
                        .Parameters.AddWithValue("@name", extractJsonValueWithDefault(o("name"), 0, False))
                        .Parameters.AddWithValue("@label", extractJsonValueWithDefault(o("label"), 0, False))
                        .Parameters.AddWithValue("@status", extractJsonValueWithDefault(o("status"), 1, False))
                        .Parameters.AddWithValue("@remarks", extractJsonValueWithDefault(o("remarks"), 0, False))
                    End With

                    response = db.nativeInsertUpdateDelete("", False, cmd, False, 0)

                    ' A failed insert ends the loop, so recImported counts only the rows before
                    ' the first failure; with 5 records where the third fails, recImported is 2
                    ' and the function returns False. Rows already inserted are not removed here.
                    If (response) Then
                        recImported += 1
                    Else
                        ' Later records are skipped, because the result must reflect the first
                        ' failure rather than be overwritten by a later success.
                        Exit For
                    End If
                Catch ex As Exception
                    response = False
                    log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    'hand over the exception so that we do not proceed any further to end of the foreach loop
                    Exit For
                End Try
            Next
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            ' The Finally closes only a helper this method created, and it runs on success, on a
            ' failed insert and after an exception.
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        ' The status is built after the Try, so it is logged even after a failure, with the counts
        ' as they stood when the loop stopped.
        Dim msg As String = addImportStatus("settings2", 1, totalRec, recImported, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - importSettings2()", False, False)

        Return response
    End Function

    Public Function deleteFromSettings2(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - deleteFromSettings2()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recDeleted As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            Dim rdr2 As SQLiteDataReader = Nothing
            Dim cmd As New SQLiteCommand

            Dim qry2 As String = "DELETE FROM settings2 WHERE name IN ("

            ' The counter numbers the parameters from 1, so each name gets its own placeholder,
            ' and it also decides whether a comma separator is needed.
            Dim paramCount As Integer = 0
            With cmd
                For Each o As JObject In arrResult
                    paramCount += 1
                    If paramCount = 1 Then
                        qry2 += "@name" & paramCount
                    Else
                        qry2 += ", @name" & paramCount
                    End If

                    .Parameters.AddWithValue("@name" & paramCount, extractJsonValueWithDefault(o("name"), 0, False))
                Next

                ' The closing parenthesis is added only after the loop, when all placeholders are
                ' in the text.
                .CommandText = qry2 & ")"
            End With

            ' recDeleted is passed where the inserts pass a literal 0. The count later reported is
            ' whatever recDeleted holds after this call, and it stays 0 unless the call changes
            ' it.
            response = db.nativeInsertUpdateDelete("", False, cmd, False, recDeleted)
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        ' The delete status reports recDeleted, not the number of names sent; totalRec is the
        ' number of records sent, which can differ from the rows actually removed.
        Dim msg As String = addImportStatus("settings2", 0, totalRec, recDeleted, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - deleteFromSettings2()", False, False)
        Return response
    End Function

    ''' <summary>
    ''' Writes one passwords row per JObject, either inserting it or, when updateDB is True,
    ''' updating the existing row matched by unique_server_id. It stops at the first failure and
    ''' returns False for an empty list, the same as importSettings2.
    ''' </summary>
    Public Function importPasswords(arrResult As ArrayList, Optional ByVal updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importPasswords()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recImported As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            For Each o As JObject In arrResult
                Try
                    Dim rdr2 As SQLiteDataReader = Nothing
                    Dim cmd As New SQLiteCommand

                    Dim qry2 As String = "insert into passwords (uname,pwd,role,remarks,unique_server_id) values (@uname,@pwd,@role,@remarks,@uniqueServerID);"
                    ' In update mode, unique_server_id is used only in the WHERE clause and is
                    ' never rewritten. A record whose unique_server_id matches no row updates
                    ' nothing.
                    If (updateDB) Then
                        qry2 = "UPDATE passwords SET uname=@uname, pwd=@pwd, role=@role, remarks=@remarks WHERE unique_server_id=@uniqueServerID;"
                    End If

                    cmd = New SQLiteCommand
                    With cmd
                        .CommandText = qry2
                        .Parameters.AddWithValue("@uname", extractJsonValueWithDefault(o("uname"), 0, False))
                        .Parameters.AddWithValue("@pwd", extractJsonValueWithDefault(o("pwd"), 0, False))
                        .Parameters.AddWithValue("@role", extractJsonValueWithDefault(o("role"), 0, False))
                        .Parameters.AddWithValue("@remarks", extractJsonValueWithDefault(o("remarks"), 0, False))
                        ' This parameter is bound in both modes because the insert stores it and
                        ' the update matches on it.
                        .Parameters.AddWithValue("@uniqueServerID", extractJsonValueWithDefault(o("unique_server_id"), 0, False))
                    End With

                    response = db.nativeInsertUpdateDelete("", False, cmd, False, 0)

                    If (response) Then
                        recImported += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    response = False
                    log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    'hand over the exception so that we do not proceed any further to end of the foreach loop
                    Exit For
                End Try
            Next
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        ' IIf returns Object, so CInt converts the selected DB_TASK_TYPE member before it is
        ' passed as the task type. The status therefore reflects whether this call inserted or
        ' updated.
        Dim msg As String = addImportStatus("passwords", CInt(IIf(updateDB, GlobalDefines.DB_TASK_TYPE.UPDATE, GlobalDefines.DB_TASK_TYPE.INSERT)), totalRec, recImported, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - importPasswords()", False, False)

        Return response

    End Function

    Public Function deleteFromPasswords(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - deleteFromPasswords()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recDeleted As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            Dim rdr2 As SQLiteDataReader = Nothing
            Dim cmd As New SQLiteCommand

            Dim qry2 As String = "DELETE FROM passwords WHERE uname IN ("

            Dim paramCount As Integer = 0
            With cmd
                For Each o As JObject In arrResult
                    paramCount += 1
                    If paramCount = 1 Then
                        qry2 += "@uname" & paramCount
                    Else
                        qry2 += ", @uname" & paramCount
                    End If

                    ' The parameter name is rebuilt from the same counter used in the SQL text, so
                    ' each placeholder and its value stay paired.
                    .Parameters.AddWithValue("@uname" & paramCount, extractJsonValueWithDefault(o("uname"), 0, False))
                Next

                .CommandText = qry2 & ")"
            End With

            response = db.nativeInsertUpdateDelete("", False, cmd, False, recDeleted)
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        Dim msg As String = addImportStatus("passwords", 0, totalRec, recDeleted, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - deleteFromPasswords()", False, False)
        Return response
    End Function

    ''' <summary>
    ''' Inserts a single devices row from one JObject, including an explicit id taken from the JSON.
    ''' It has no loop or record counts, so instead of calling addImportStatus it logs only the
    ''' returned result.
    ''' </summary>
    Public Function importDevices(result As JObject, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importDevices()", False, False)

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            Dim rdr2 As SQLiteDataReader = Nothing
            Dim cmd As New SQLiteCommand

            Dim qry2 As String = "insert into devices (id,device_id,device_type,isAdmin,device_name) values (@id,@device_id,@device_type,@isAdmin,@device_name);"

            cmd = New SQLiteCommand
            With cmd
                .CommandText = qry2
                .Parameters.AddWithValue("@id", extractJsonValueWithDefault(result("id"), 0, False))
                .Parameters.AddWithValue("@device_id", extractJsonValueWithDefault(result("device_id"), 0, False))
                .Parameters.AddWithValue("@device_type", extractJsonValueWithDefault(result("device_type"), 0, False))
                ' isAdmin is the only devices field extracted with 1 as the second argument; the
                ' other four use 0.
                .Parameters.AddWithValue("@isAdmin", extractJsonValueWithDefault(result("isAdmin"), 1, False))
                .Parameters.AddWithValue("@device_name", extractJsonValueWithDefault(result("device_name"), 0, False))
            End With

            ' The result is the outcome of this one insert, or False if anything in the Try threw.
            response = db.nativeInsertUpdateDelete("", False, cmd, False, 0)
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        log.writetolog("returning retVal: " & response, False, False)
        log.writetolog("exiting - importDevices()", False, False)

        Return response
    End Function

    ''' <summary>
    ''' Inserts one groups row per JObject from the g_name, g_type and g_post fields. Stopping,
    ''' counting and connection handling are the same as in importSettings2, including a False
    ''' result for an empty list.
    ''' </summary>
    Public Function importGroups(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importGroups()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recImported As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            For Each o As JObject In arrResult
                Try
                    Dim rdr2 As SQLiteDataReader = Nothing
                    Dim cmd As New SQLiteCommand

                    Dim qry2 As String = "insert into groups (g_name,g_type,g_post) values (@g_name,@g_type,@g_post);"

                    cmd = New SQLiteCommand
                    With cmd
                        .CommandText = qry2
                        .Parameters.AddWithValue("@g_name", extractJsonValueWithDefault(o("g_name"), 0, False))
                        .Parameters.AddWithValue("@g_type", extractJsonValueWithDefault(o("g_type"), 0, False))
                        .Parameters.AddWithValue("@g_post", extractJsonValueWithDefault(o("g_post"), 0, False))
                    End With

                    response = db.nativeInsertUpdateDelete("", False, cmd, False, 0)

                    If (response) Then
                        recImported += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    response = False
                    log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    'hand over the exception so that we do not proceed any further to end of the foreach loop
                    Exit For
                End Try
            Next
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        Dim msg As String = addImportStatus("groups", 1, totalRec, recImported, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - importGroups()", False, False)

        Return response

    End Function

    ''' <summary>
    ''' Imports po_so_item records by handing each whole JObject to db.insertIntoPoSoItemTable, so
    ''' column mapping happens there rather than in a query here. It stops at the first False or
    ''' exception, like the other list imports.
    ''' </summary>
    Public Function importPOSOItem(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importPOSOItem()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recImported As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            For Each o As JObject In arrResult
                Try
                    ' The record goes to the same helper this method opened or received, so it is
                    ' handled by the helper whose connection this method manages.
                    response = db.insertIntoPoSoItemTable(o)

                    If (response) Then
                        recImported += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    response = False
                    log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    'hand over the exception so that we do not proceed any further to end of the foreach loop
                    Exit For
                End Try
            Next
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        Dim msg As String = addImportStatus("po_so_item", 1, totalRec, recImported, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - importPOSOItem()", False, False)

        Return response

    End Function

    ''' <summary>
    ''' Imports po_so_tax records through db.insertIntoPoSoTaxTable, passing v_id, scheme_name and
    ''' amount as typed arguments. Counting and stopping match the other list imports.
    ''' </summary>
    Public Function importPOSOTax(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim oTransStarted As Boolean = True

        If IsNothing(db) Then
            oTransStarted = False
            db = New AppDataHelper()
        End If

        Dim response As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importPOSOTax()", False, False)

        Dim totalRec As Integer = arrResult.Count
        Dim recImported As Integer = 0

        Try
            If (oTransStarted = False) Then
                db.openDatabase("")
            End If

            For Each o As JObject In arrResult
                Try
                    ' The CInt, CStr and CDec conversions run inside the inner Try. A value that
                    ' cannot be converted, such as a non-numeric amount, raises an exception that
                    ' is logged and stops the loop with a False result.
                    response = db.insertIntoPoSoTaxTable(CInt(extractJsonValueWithDefault(o("v_id"), 0, False)), CStr(extractJsonValueWithDefault(o("scheme_name"), 0, False)), CDec(extractJsonValueWithDefault(o("amount"), 2, False)))

                    If (response) Then
                        recImported += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    response = False
                    log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    'hand over the exception so that we do not proceed any further to end of the foreach loop
                    Exit For
                End Try
            Next
        Catch ex As Exception
            response = False
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            If (oTransStarted = False) Then
                db.closeDatabase()
            End If
        End Try

        ' The status uses the table name po_so_tax with the same counts and outcome that the loop
        ' left behind.
        Dim msg As String = addImportStatus("po_so_tax", 1, totalRec, recImported, response)
        log.writetolog(msg, False, False)

        log.writetolog("exiting - importPOSOTax()", False, False)

        Return response

    End Function

#End Region

End Module
