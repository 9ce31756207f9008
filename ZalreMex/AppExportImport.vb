' Imports records received as JSON objects into the local database, one function per entity type:
' units of measure and services. Each function walks its list in order and either inserts new rows
' or updates existing rows matched by unique_server_id. It stops at the first record that fails or
' throws. A caller may pass an already open AppDataHelper so that several imports share one
' connection; otherwise the function creates, opens and closes its own. Both functions finish by
' logging a status line that addImportStatus builds from the attempted and successful counts.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.SQLite
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module AppExportImport
    Public Const AppExportImport_FormCode As Integer = 1065
    ''' <summary>
    ''' Returns the result of the last record attempted, so it is True only when every record
    ''' succeeded; an empty list never enters the loop and returns False. When db is Nothing a new
    ''' helper is created and, because db is ByRef, assigned back to the caller's variable.
    ''' </summary>
    Function importUOM(ByVal arrResult As ArrayList, Optional ByVal updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' True means the caller supplied db and owns opening and closing it; False means this
        ' function opens the connection and must close it in Finally.
        Dim confirmSingleTransaction As Boolean = True
        If IsNothing(db) = True Then
            confirmSingleTransaction = False
            db = New AppDataHelper()
        End If

        Dim result As Boolean = False
        Dim lg As LogFile = New LogFile()
        lg.writetolog("entering - importUOM()")

        ' Counted before the loop so the status shows how far the import got; for example, 5
        ' records with a failure on the third gives 5 attempted and 2 successful.
        Dim totalObjectsToInsert As Integer = arrResult.Count()
        Dim totalSuccessfullyInserted As Integer = 0
        Try
            If confirmSingleTransaction = False Then
                db.openDatabase()
            End If

            ' Each element is cast to JObject as the loop advances, so a non-JObject element
            ' throws outside the inner Try and lands in the outer Catch, which also ends the
            ' import.
            For Each oneUOM As JObject In arrResult
                Try
                    Dim isSimpleUnit As Integer = 0
                    If IsNothing(oneUOM("isSimpleUnit")) = True Then
                    Else
                        ' TryParse leaves isSimpleUnit at 0 when the key is present but not an
                        ' integer.
                        Integer.TryParse(oneUOM("isSimpleUnit").ToString, isSimpleUnit)
                    End If

                    Dim serverIdUom As String = ""
                    serverIdUom = extractJsonValueWithDefault(oneUOM("unique_server_id"))

                    Dim oldUnitName As String = ""

                    If updateDB = True Then
                        ' Read before alterUnitsInUnitMeasure runs, so the name held before the
                        ' update is captured.
                        oldUnitName = db.getUOMNameFromUniqueServerId(serverIdUom)
                        result = db.alterUnitsInUnitMeasure(serverIdUom, extractJsonValueWithDefault(oneUOM("units_name")),
                                                         extractJsonValueWithDefault(oneUOM("symbol")), extractJsonValueWithDefault(oneUOM("uqc")), extractJsonValueWithDefault(oneUOM("isSimpleUnit"), 1),
                                                         extractJsonValueWithDefault(oneUOM("second_unit")), extractJsonValueWithDefault(oneUOM("conversion"), 1))
                    Else
                        result = db.insertUnitsOfMeasure(extractJsonValueWithDefault(oneUOM("units_name")),
                                                     extractJsonValueWithDefault(oneUOM("symbol")), False, extractJsonValueWithDefault(oneUOM("uqc")),
                                                     extractJsonValueWithDefault(oneUOM("isSimpleUnit"), 1), extractJsonValueWithDefault(oneUOM("second_unit")),
                                                      extractJsonValueWithDefault(oneUOM("conversion"), 1), serverIdUom)
                    End If

                    If result = True Then
                        totalSuccessfullyInserted += 1
                    Else
                        ' Later records are not attempted once one fails, so the successful count
                        ' always covers a leading run of the list.
                        Exit For
                    End If
                Catch ex As Exception
                    ' Set explicitly so that a record that threw is reported as failed even when
                    ' the previous record had left result True.
                    result = False
                    lg.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@vendor.example")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            lg.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@vendor.example")
        Finally
            ' Closing only a connection this function opened keeps a caller's shared connection
            ' usable for later imports.
            If confirmSingleTransaction = False Then
                db.closeDatabase()
            End If
        End Try

        ' IIf picks UPDATE or INSERT as the task type recorded in the status message.
        Dim lmsg = addImportStatus("units_measure", IIf(updateDB = True, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), totalObjectsToInsert, totalSuccessfullyInserted, result)
        lg.writetolog(lmsg)
        lg.writetolog("exiting - importUOM()")
        Return result
    End Function

    ''' <summary>
    ''' Follows the same control flow and connection ownership as importUOM; on update it also
    ''' renames references to the service in sales tables when the service name changes.
    ''' </summary>
    Function importService(ByVal arrResult As ArrayList, Optional ByVal updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim confirmSingleTransaction As Boolean = True
        If IsNothing(db) = True Then
            confirmSingleTransaction = False
            db = New AppDataHelper()
        End If

        Dim result As Boolean = False
        Dim lg As LogFile = New LogFile()
        lg.writetolog("entering - importService()")

        Dim totalObjectsToInsert As Integer = arrResult.Count()
        Dim totalSuccessfullyInserted As Integer = 0

        Try
            If confirmSingleTransaction = False Then
                db.openDatabase()
            End If

            For Each oneService As JObject In arrResult
                Try
                    If updateDB = True Then
                        Dim strCmd As String, localServiceName As String
                        Dim newuniqueServerId As String, oldUniqueServerId As String
                        Dim cmd = New SQLiteCommand
                        ' The incoming service_name is the value written into the service rows,
                        ' while unique_server_id identifies which existing row to change.
                        newuniqueServerId = extractJsonValueWithDefault(oneService("service_name"))
                        oldUniqueServerId = extractJsonValueWithDefault(oneService("unique_server_id"))
                        ' Fetched before updateService runs, because this local name is the key
                        ' that still appears in service_sales and po_so_item until those tables
                        ' are rewritten below.
                        localServiceName = db.getServiceNameFromUniqueServerId(oldUniqueServerId)

                        result = db.updateService(newuniqueServerId, extractJsonValueWithDefault(oneService("service_desc")), extractJsonValueWithDefault(oneService("units_name")),
                                                 extractJsonValueWithDefault(oneService("remarks")), extractJsonValueWithDefault(oneService("sku")),
                                                  extractJsonValueWithDefault(oneService("scheme_name")), False, oldUniqueServerId)

                        'From <= 1.0.9 version, service name is modified to be "unique server id"
                        'This change is breaking from previous versions ahead; thus need of this piece of code
                        If result = True Then
                            ' Renaming happens only when the names differ; for example, a local
                            ' name "Repair" with an incoming name "Repair" skips both UPDATE
                            ' statements.
                            If localServiceName <> newuniqueServerId Then
                                'Update local service name with saved service name from server
                                strCmd = "UPDATE service_sales SET service=@newService WHERE service=@oldService;"
                                cmd = New SQLiteCommand
                                With cmd
                                    .CommandText = strCmd
                                    .Parameters.AddWithValue("@newService", newuniqueServerId)
                                    .Parameters.AddWithValue("@oldService", localServiceName)
                                End With
                                ' This result replaces the updateService result, so a failed
                                ' rename counts the whole record as failed and stops the loop.
                                result = db.nativeInsertUpdateDelete("", False, cmd, False)

                                'As in sales section
                                If result = True Then
                                    strCmd = "UPDATE po_so_item SET item=@newService WHERE item=@oldService;"
                                    cmd = New SQLiteCommand
                                    With cmd
                                        .CommandText = strCmd
                                        .Parameters.AddWithValue("@newService", newuniqueServerId)
                                        .Parameters.AddWithValue("@oldService", localServiceName)
                                    End With
                                    result = db.nativeInsertUpdateDelete("", False, cmd, False)
                                End If
                            End If
                        End If
                    Else
                        ' New services are stored with their unique_server_id so the update path
                        ' can later locate them by it.
                        result = db.insertService(extractJsonValueWithDefault(oneService("service_name")),
                                                 extractJsonValueWithDefault(oneService("service_desc")), extractJsonValueWithDefault(oneService("units_name")),
                                                 extractJsonValueWithDefault(oneService("remarks")), extractJsonValueWithDefault(oneService("sku")),
                                                  extractJsonValueWithDefault(oneService("scheme_name")), False, extractJsonValueWithDefault(oneService("unique_server_id")))
                    End If


                    If result = True Then
                        totalSuccessfullyInserted += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    result = False
                    lg.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@vendor.example")
                    Exit For
                End Try
            Next
        Catch ex As Exception
            result = False
            lg.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@vendor.example")
        Finally
            If confirmSingleTransaction = False Then
                db.closeDatabase()
            End If
        End Try

        Dim lmsg = addImportStatus("service", IIf(updateDB = True, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), totalObjectsToInsert, totalSuccessfullyInserted, result)
        lg.writetolog(lmsg)
        lg.writetolog("exiting - importService()")
        Return result
    End Function

End Module
