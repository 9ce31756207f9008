' Imports JSON records, delivered as JObject items in an ArrayList, into three local tables:
' warehouses, account details and item subcategories. The updateDB flag chooses between insert and
' update calls on AppDataHelper. Each function either uses the caller's AppDataHelper as is, or
' creates, opens and finally closes its own. It then walks the records, pulling fields through
' extractJsonValueWithDefault and counting successes. Afterwards it logs a summary built by
' addImportStatus and returns a Boolean. Warehouse import carries on past a failed record, while
' account and subcategory imports stop at the first failure.
Imports Newtonsoft.Json.Linq
Imports System

Partial Module AppExportImport

    ''' <summary>
    ''' Imports warehouse rows, counting each record whose insert or update returns True; a failing
    ''' record is logged and skipped rather than ending the run.
    ''' </summary>
    Public Function importWareHouse(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' isDBAvailable records who owns the helper. When db arrives as Nothing, this function
        ' creates the helper and must open and close it. Because db is ByRef, a caller variable
        ' that held Nothing receives the new helper, but that helper is already closed on return.
        Dim isDBAvailable As Boolean = True
        If IsNothing(db) Then
            isDBAvailable = False
            db = New AppDataHelper
        End If

        ' Starts False, so an empty ArrayList skips the loop and the function returns False with
        ' zero processed.
        Dim rtnStatus As Boolean = False
        Dim appLogFile As New LogFile

        appLogFile.writetolog("entering " & "- " & "importWareHouse()", False, False)

        ' Captured before the loop so the summary can compare total against processed_cnt.
        Dim total_records As Integer = arrResult.Count
        Dim processed_cnt As Integer = 0

        Dim logMessage As String
        Try
            If isDBAvailable = False Then
                ' Only a helper created here is opened; a caller-supplied helper is used as it
                ' stands, so the caller must have opened it.
                db.openDatabase("")
            End If

            ' The For Each casts each element to JObject. A non-JObject element throws during
            ' enumeration, outside the inner Try, so the outer Catch ends the whole loop.
            For Each jobj As JObject In arrResult
                ' Reset for every record, so the returned value reflects only the last record.
                ' With five records where the third fails, processed_cnt ends at 4 and the
                ' function still returns True.
                rtnStatus = False
                Try
                    Dim warehouse_name As String
                    Dim warehouse_addr As String
                    Dim warehouse_unique_svr_id As String

                    ' Both branches extract the same three fields the same way; only the database
                    ' call differs.
                    If updateDB Then
                        warehouse_name = extractJsonValueWithDefault(jobj("w_name"), 0, False)
                        warehouse_addr = extractJsonValueWithDefault(jobj("w_address"), 0, False)
                        warehouse_unique_svr_id = extractJsonValueWithDefault(jobj("unique_server_id"), 0, False)

                        rtnStatus = db.updateWarehouse(warehouse_name, warehouse_addr, warehouse_unique_svr_id)
                    Else
                        warehouse_name = extractJsonValueWithDefault(jobj("w_name"), 0, False)
                        warehouse_addr = extractJsonValueWithDefault(jobj("w_address"), 0, False)
                        warehouse_unique_svr_id = extractJsonValueWithDefault(jobj("unique_server_id"), 0, False)

                        rtnStatus = db.insertWarehouse(warehouse_name, warehouse_addr, warehouse_unique_svr_id)
                    End If

                    If rtnStatus Then
                        processed_cnt = processed_cnt + 1
                    End If

                Catch ex As Exception
                    ' The record is logged with a user-facing message and the loop moves on to the
                    ' next record.
                    rtnStatus = False
                    appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                End Try
            Next

        Catch ex As Exception
            rtnStatus = False
            ' Reached for failures outside the per-record Try, such as opening the database or the
            ' JObject cast; processing stops there.
            appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        Finally
            ' Runs on success and on exception alike, and closes only a helper this function
            ' opened.
            If isDBAvailable = False Then
                db.closeDatabase()
            End If
        End Try

        ' Runs after the Try, so a summary is written even when the outer Catch fired. IIf maps
        ' updateDB to the UPDATE or INSERT task type.
        logMessage = addImportStatus("warehouse", IIf(updateDB, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), total_records, processed_cnt, rtnStatus)
        appLogFile.writetolog(logMessage, False, False)

        appLogFile.writetolog("exiting " & "- " & "importWareHouse()", False, False)
        Return rtnStatus
    End Function

    ''' <summary>
    ''' Imports account details. The first record that fails, whether by a False result or an
    ''' exception, stops the import of all remaining records.
    ''' </summary>
    Public Function importAccount(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim isDBAvailable As Boolean = True
        If IsNothing(db) Then
            isDBAvailable = False
            db = New AppDataHelper
        End If

        Dim rtnStatus As Boolean = False
        Dim appLogFile As New LogFile

        appLogFile.writetolog("entering " & "- " & "importAccount()", False, False)

        Dim total_records As Integer = arrResult.Count
        Dim processed_cnt As Integer = 0

        Dim logMessage As String
        ' rtnStatus is not reset per record, but every path through the loop body assigns it
        ' before it is tested.
        Try
            If isDBAvailable = False Then
                db.openDatabase("")
            End If

            For Each jobj As JObject In arrResult
                Try
                    If updateDB Then
                        ' Thirty values are passed by position, so their order must match the
                        ' parameters of updateAccountDetail. The insert branch passes the same
                        ' fields in the same order, so a change to one list must be mirrored in
                        ' the other.
                        rtnStatus = db.updateAccountDetail(extractJsonValueWithDefault(jobj("aname"), 0, False),
                               extractJsonValueWithDefault(jobj("address"), 0, False),
                                extractJsonValueWithDefault(jobj("phone"), 0, False),
                               extractJsonValueWithDefault(jobj("a_type"), 0, False),
                              extractJsonValueWithDefault(jobj("date_created"), 0, False),
                               extractJsonValueWithDefault(jobj("address2"), 0, False),
                               extractJsonValueWithDefault(jobj("email_id"), 0, False),
                               extractJsonValueWithDefault(jobj("tax_regn"), 0, False),
                               extractJsonValueWithDefault(jobj("tax_regn2"), 0, False),
                              extractJsonValueWithDefault(jobj("op_bal"), 2, False),
                               extractJsonValueWithDefault(jobj("type"), 0, False),
                              extractJsonValueWithDefault(jobj("credit_period"), 1, False),
                               extractJsonValueWithDefault(jobj("ship_addr_1"), 0, False),
                               extractJsonValueWithDefault(jobj("ship_addr_2"), 0, False),
                               extractJsonValueWithDefault(jobj("status"), 0, False),
                               extractJsonValueWithDefault(jobj("detail1"), 0, False),
                              extractJsonValueWithDefault(jobj("detail2"), 0, False),
                               extractJsonValueWithDefault(jobj("detail3"), 0, False),
                              extractJsonValueWithDefault(jobj("remarks"), 0, False),
                              extractJsonValueWithDefault(jobj("display_name"), 0, False),
                              extractJsonValueWithDefault(jobj("country"), 0, False),
                              extractJsonValueWithDefault(jobj("state"), 0, False),
                              extractJsonValueWithDefault(jobj("pincode"), 0, False),
                              extractJsonValueWithDefault(jobj("tax_regn3"), 0, False),
                              extractJsonValueWithDefault(jobj("account_group"), 0, False),
                              extractJsonValueWithDefault(jobj("credit_limit"), 2, False),
                              extractJsonValueWithDefault(jobj("remarks1"), 0, False),
                              extractJsonValueWithDefault(jobj("remarks2"), 0, False),
                              extractJsonValueWithDefault(jobj("remarks3"), 0, False),
                              extractJsonValueWithDefault(jobj("unique_server_id"), 0, False))
                    Else
                        ' Same field list and extraction flags as the update branch. op_bal and
                        ' credit_limit pass 2, credit_period passes 1, and the rest pass 0.
                        rtnStatus = db.insertAccountDetail(extractJsonValueWithDefault(jobj("aname"), 0, False),
                                   extractJsonValueWithDefault(jobj("address"), 0, False),
                                    extractJsonValueWithDefault(jobj("phone"), 0, False),
                                   extractJsonValueWithDefault(jobj("a_type"), 0, False),
                                  extractJsonValueWithDefault(jobj("date_created"), 0, False),
                                   extractJsonValueWithDefault(jobj("address2"), 0, False),
                                   extractJsonValueWithDefault(jobj("email_id"), 0, False),
                                   extractJsonValueWithDefault(jobj("tax_regn"), 0, False),
                                   extractJsonValueWithDefault(jobj("tax_regn2"), 0, False),
                                  extractJsonValueWithDefault(jobj("op_bal"), 2, False),
                                   extractJsonValueWithDefault(jobj("type"), 0, False),
                                  extractJsonValueWithDefault(jobj("credit_period"), 1, False),
                                   extractJsonValueWithDefault(jobj("ship_addr_1"), 0, False),
                                   extractJsonValueWithDefault(jobj("ship_addr_2"), 0, False),
                                   extractJsonValueWithDefault(jobj("status"), 0, False),
                                   extractJsonValueWithDefault(jobj("detail1"), 0, False),
                                  extractJsonValueWithDefault(jobj("detail2"), 0, False),
                                   extractJsonValueWithDefault(jobj("detail3"), 0, False),
                                  extractJsonValueWithDefault(jobj("remarks"), 0, False),
                                  extractJsonValueWithDefault(jobj("display_name"), 0, False),
                                  extractJsonValueWithDefault(jobj("country"), 0, False),
                                  extractJsonValueWithDefault(jobj("state"), 0, False),
                                  extractJsonValueWithDefault(jobj("pincode"), 0, False),
                                  extractJsonValueWithDefault(jobj("tax_regn3"), 0, False),
                                  extractJsonValueWithDefault(jobj("account_group"), 0, False),
                                  extractJsonValueWithDefault(jobj("credit_limit"), 2, False),
                                  extractJsonValueWithDefault(jobj("remarks1"), 0, False),
                                  extractJsonValueWithDefault(jobj("remarks2"), 0, False),
                                  extractJsonValueWithDefault(jobj("remarks3"), 0, False),
                                  extractJsonValueWithDefault(jobj("unique_server_id"), 0, False))
                    End If


                    ' With five records where the third returns False, processed_cnt stays at 2
                    ' and the loop exits. Records four and five are never attempted, and the
                    ' function returns False.
                    If rtnStatus Then
                        processed_cnt = processed_cnt + 1
                    Else
                        Exit For
                    End If

                Catch ex As Exception
                    rtnStatus = False
                    appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                    ' Leaves the loop after logging, so an exception ends the import just as a
                    ' False result does.
                    Exit For
                End Try
            Next

        Catch ex As Exception
            rtnStatus = False
            appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        Finally
            If isDBAvailable = False Then
                db.closeDatabase()
            End If
        End Try

        ' The summary reports total_records against the count reached before any early exit, so a
        ' stopped run shows fewer processed than total.
        logMessage = addImportStatus("account_detail", IIf(updateDB, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), total_records, processed_cnt, rtnStatus)
        appLogFile.writetolog(logMessage, False, False)

        appLogFile.writetolog("exiting " & "- " & "importAccount()", False, False)
        ' True only if the last attempted record succeeded, which here means every record
        ' succeeded. The exception is an empty list, which returns False.
        Return rtnStatus
    End Function

    ''' <summary>
    ''' Imports item subcategories. Like importAccount, it counts successes and stops at the first
    ''' failed or throwing record.
    ''' </summary>
    Public Function importSubCat(arrResult As ArrayList, Optional updateDB As Boolean = False, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim isDBAvailable As Boolean = True
        If IsNothing(db) Then
            isDBAvailable = False
            db = New AppDataHelper
        End If

        Dim rtnStatus As Boolean = False
        Dim appLogFile As New LogFile

        appLogFile.writetolog("entering " & "- " & "importSubCat()", False, False)

        Dim total_records As Integer = arrResult.Count
        Dim processed_cnt As Integer = 0

        Dim logMessage As String
        Try
            If isDBAvailable = False Then
                db.openDatabase("")
            End If

            For Each jobj As JObject In arrResult
                Try
                    If updateDB Then
                        ' The record's own id is passed along with category_id; both use
                        ' extraction flag 1, while the name and unique_server_id use 0.
                        rtnStatus = db.updateItemSubcategory(extractJsonValueWithDefault(jobj("id"), 1, False),
                            extractJsonValueWithDefault(jobj("subcategory_name"), 0, False),
                            extractJsonValueWithDefault(jobj("category_id"), 1, False),
                        extractJsonValueWithDefault(jobj("unique_server_id"), 0, False))
                    Else
                        ' The create branch receives the same four values in the same order as the
                        ' update branch.
                        rtnStatus = db.createItemSubCategory(extractJsonValueWithDefault(jobj("id"), 1, False),
                            extractJsonValueWithDefault(jobj("subcategory_name"), 0, False),
                            extractJsonValueWithDefault(jobj("category_id"), 1, False),
                        extractJsonValueWithDefault(jobj("unique_server_id"), 0, False))
                    End If

                    ' A False result ends the loop, leaving later subcategories unimported.
                    If rtnStatus Then
                        processed_cnt = processed_cnt + 1
                    Else
                        Exit For
                    End If

                Catch ex As Exception
                    rtnStatus = False
                    appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
                    ' An exception is logged and also stops the loop, keeping processed_cnt at the
                    ' number of rows already written.
                    Exit For
                End Try
            Next

        Catch ex As Exception
            rtnStatus = False
            appLogFile.writeExceptionToLogFile(ex, "Some error occurred." + vbNewLine + ex.Message + vbNewLine + "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        Finally
            ' The helper is closed only if this call created it; a caller-supplied helper stays
            ' open for the caller's later imports.
            If isDBAvailable = False Then
                db.closeDatabase()
            End If
        End Try

        ' Logged under the item_subcategory table name with the chosen task type, the totals and
        ' the final status.
        logMessage = addImportStatus("item_subcategory", IIf(updateDB, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), total_records, processed_cnt, rtnStatus)
        appLogFile.writetolog(logMessage, False, False)

        appLogFile.writetolog("exiting " & "- " & "importSubCat()", False, False)
        Return rtnStatus
    End Function

End Module
