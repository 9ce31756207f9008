' Inserts purchase rows from parsed JSON into the local SQLite purchases table, and deletes rows
' from a given table whose key values appear in a list of JSON objects. Both functions take an
' ArrayList of JObject rows and an optional AppDataHelper passed ByRef. When no helper is given,
' the function creates one, opens it before the work and closes it in Finally; a helper supplied
' by the caller is used as is and left open. importPurchase inserts one row at a time and stops at
' the first failure, while genericDelete builds and runs a single DELETE for the whole list. Each
' function logs entry and exit, logs a status line from addImportStatus, and returns the database
' outcome.
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq

Partial Module AppExportImport

    '=============================================================================================
    '=============================================================================================
    '=============================================================================================
    '=============================================================================================
    '======================= Code to handle IMPORT functionality  ================================
    '=============================================================================================
    '=============================================================================================
    '=============================================================================================
    '=============================================================================================

#Region "fUnctions to control import of data into local DB"
    '
    ' handle import of purchases
    '
    Public Function importPurchase(ByVal arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' importSuccess is False only when this call owns the helper, and that decides both the
        ' openDatabase call before the loop and the closeDatabase call in Finally. Because db is
        ' ByRef, a caller that passed a variable holding Nothing gets back the new helper, already
        ' closed.
        Dim importSuccess As Boolean = True
        If IsNothing(db) Then
            importSuccess = False
            db = New AppDataHelper()
        End If

        ' bResult holds the outcome of the last insert attempted. With an empty arrResult the loop
        ' never runs, so the function returns False.
        Dim bResult As Boolean = False
        Dim logFile = New LogFile()
        logFile.writetolog("entering - importPurchase()", False, False)
        ' ctotal and cDone feed the status line; with 10 rows and a failure on the fourth, ctotal
        ' is 10 and cDone is 3.
        Dim ctotal = arrResult.Count
        Dim cDone As Integer = 0
        Try
            If importSuccess = False Then db.openDatabase("")

            ' An element that is not a JObject makes the For Each cast throw outside the per-row
            ' Try, so the outer Catch logs it and bResult ends False.
            For Each row As JObject In arrResult
                Try


                    ' The column list and the parameter list match one to one, 29 of each. A new
                    ' column needs an entry in both lists and a matching AddWithValue below.
                    Dim insQry As String = "INSERT INTO purchases ( v_id, date, item, cost_per_unit, units, discount, scheme_name, desc, w_name, mrp, batch, brand, mfg_date, exp_date, size, srno, weight, height, count, qty1, qty_type, qty2, rate1, rate_type, rate_unit, rate2, rate_inc_tax, rate_int_currency, rate_local_currency) values (@v_id,@date,@item,@cost_per_unit,@units,@discount,@scheme_name,@desc,@w_name,@mrp,@batch,@brand,@mfg_date,@exp_date,@size,@srno,@weight,@height,@count,@qty1,@qty_type,@qty2,@rate1,@rate_type,@rate_unit,@rate2,@rate_inc_tax,@rate_int_currency,@rate_local_currency);"
                    ' A fresh command for each row means parameters never carry over from the
                    ' previous row.
                    Dim insCmd As SQLiteCommand = New SQLiteCommand()
                    With insCmd
                        .CommandText = insQry


                        ' The JObject indexer returns Nothing for a missing key, and that is
                        ' passed on like any other token. The second argument is 1 for count and
                        ' rate_type, 2 for the cost, rate, weight, height, mrp, discount, units
                        ' and qty1 columns, and 0 for the rest, so a new column should copy the
                        ' code of a similar existing one.
                        .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(row("v_id"), 0, False))
                        .Parameters.AddWithValue("@date", extractJsonValueWithDBNull(row("date"), 0, False))
                        .Parameters.AddWithValue("@item", extractJsonValueWithDBNull(row("item"), 0, False))
                        .Parameters.AddWithValue("@cost_per_unit", extractJsonValueWithDBNull(row("cost_per_unit"), 2, False))
                        .Parameters.AddWithValue("@units", extractJsonValueWithDBNull(row("units"), 2, False))
                        .Parameters.AddWithValue("@discount", extractJsonValueWithDBNull(row("discount"), 2, False))
                        .Parameters.AddWithValue("@scheme_name", extractJsonValueWithDBNull(row("scheme_name"), 0, False))
                        .Parameters.AddWithValue("@desc", extractJsonValueWithDBNull(row("desc"), 0, False))
                        .Parameters.AddWithValue("@w_name", extractJsonValueWithDBNull(row("w_name"), 0, False))
                        .Parameters.AddWithValue("@mrp", extractJsonValueWithDBNull(row("mrp"), 2, False))
                        .Parameters.AddWithValue("@batch", extractJsonValueWithDBNull(row("batch"), 0, False))
                        .Parameters.AddWithValue("@brand", extractJsonValueWithDBNull(row("brand"), 0, False))
                        .Parameters.AddWithValue("@mfg_date", extractJsonValueWithDBNull(row("mfg_date"), 0, False))
                        .Parameters.AddWithValue("@exp_date", extractJsonValueWithDBNull(row("exp_date"), 0, False))
                        .Parameters.AddWithValue("@size", extractJsonValueWithDBNull(row("size"), 0, False))
                        .Parameters.AddWithValue("@srno", extractJsonValueWithDBNull(row("srno"), 0, False))
                        .Parameters.AddWithValue("@weight", extractJsonValueWithDBNull(row("weight"), 2, False))
                        .Parameters.AddWithValue("@height", extractJsonValueWithDBNull(row("height"), 2, False))
                        .Parameters.AddWithValue("@count", extractJsonValueWithDBNull(row("count"), 1, False))
                        .Parameters.AddWithValue("@qty1", extractJsonValueWithDBNull(row("qty1"), 2, False))
                        .Parameters.AddWithValue("@qty_type", extractJsonValueWithDBNull(row("qty_type"), 0, False))
                        .Parameters.AddWithValue("@qty2", extractJsonValueWithDBNull(row("qty2"), 0, False))
                        .Parameters.AddWithValue("@rate1", extractJsonValueWithDBNull(row("rate1"), 2, False))
                        .Parameters.AddWithValue("@rate_type", extractJsonValueWithDBNull(row("rate_type"), 1, False))
                        .Parameters.AddWithValue("@rate_unit", extractJsonValueWithDBNull(row("rate_unit"), 0, False))
                        .Parameters.AddWithValue("@rate2", extractJsonValueWithDBNull(row("rate2"), 2, False))
                        .Parameters.AddWithValue("@rate_inc_tax", extractJsonValueWithDBNull(row("rate_inc_tax"), 2, False))
                        .Parameters.AddWithValue("@rate_int_currency", extractJsonValueWithDBNull(row("rate_int_currency"), 2, False))
                        .Parameters.AddWithValue("@rate_local_currency", extractJsonValueWithDBNull(row("rate_local_currency"), 2, False))

                    End With
                    ' A False result stops the loop, so rows already inserted stay in the table
                    ' and later rows are never tried. The last argument is a literal 0 here, while
                    ' genericDelete passes cDone.
                    bResult = db.nativeInsertUpdateDelete("", False, insCmd, False, 0)
                    If bResult = True Then
                        cDone += 1
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    ' An exception while building one row's parameters or inserting it is logged
                    ' and ends the whole import, the same as a False result.
                    bResult = False
                    logFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
                    Exit For
                End Try

                '
                ' capture result of insert and delta for updates
            Next
        Catch ex As Exception
            ' This is reached when something outside the per-row Try throws, such as openDatabase
            ' or the loop's cast to JObject.
            bResult = False

            logFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            ' Only a helper created by this call is closed; a helper passed in by the caller stays
            ' open for its next import.
            If importSuccess = False Then db.closeDatabase()
        End Try

        ' The status line combines the table name, code 1, ctotal, cDone and bResult;
        ' genericDelete makes the same call with code 0.
        Dim statusMsg As String = addImportStatus("purchases", 1, ctotal, cDone, bResult)
        logFile.writetolog(statusMsg, False, False)
        logFile.writetolog("exiting - importPurchase()", False, False)

        Return bResult
    End Function
    ''' <summary>
    ''' Deletes, in one statement, every row of tableName whose column value matches one of the
    ''' objects in arrResult, and optionally also requires a second column to match the same object.
    ''' The table name and both column names go into the SQL text as given, and only the values are
    ''' bound as parameters, so the names must be plain identifiers supplied by the calling code.
    ''' </summary>
    Public Function genericDelete(ByVal tableName As String, ByVal columnNameToCheckForDelete As String, ByVal arrResult As ArrayList, Optional secondColumnNameToCheckForDelete As String = "", Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim importSuccess As Boolean = True
        If IsNothing(db) Then
            importSuccess = False
            db = New AppDataHelper()
        End If

        Dim bResult As Boolean = False
        Dim logFile = New LogFile()
        logFile.writetolog("entering - genericDelete() - " & tableName, False, False)
        ' ctotal counts the objects supplied, not the rows the DELETE removes.
        Dim ctotal = arrResult.Count
        Dim cDone As Integer = 0
        Try

            If importSuccess = False Then db.openDatabase("")
            Dim rdr As SQLiteDataReader = Nothing
            Dim cmd As SQLiteCommand = New SQLiteCommand()
            ' With no second column and one object, the finished text is DELETE FROM t WHERE c IN
            ' (@dataToDelete1); the closing parenthesis is added only where CommandText is
            ' assigned.
            Dim sqlStr = "DELETE FROM " & tableName & " WHERE " & columnNameToCheckForDelete & " IN ("
            Dim secondSqlStrPart As String = ""
            If secondColumnNameToCheckForDelete <> "" Then
                secondSqlStrPart = " AND " & secondColumnNameToCheckForDelete & " IN ("
            End If
            ' The group opens with the constant 0, which SQLite treats as false. Each pair can
            ' then be appended with a leading OR, and the group is true only when some pair
            ' matches.
            Dim pairSqlStrPart As String = " AND (0"
            With cmd
                ' One counter numbers both parameter lists, so @dataToDelete2 and
                ' @secondDataToDelete2 come from the same JSON object. With two objects and a
                ' second column, the text starts "DELETE FROM t WHERE c IN (@dataToDelete1,
                ' @dataToDelete2) AND c2 IN (@secondDataToDelete1, @secondDataToDelete2)".
                Dim i As Integer = 0
                For Each rowResult As JObject In arrResult
                    i += 1
                    If i = 1 Then
                        sqlStr &= "@dataToDelete" & i
                    Else
                        sqlStr &= ", @dataToDelete" & i
                    End If
                    ' For bill_receipt_payment the value is read from the object's voucher_id key
                    ' whatever columnNameToCheckForDelete is. For that table, the caller's column
                    ' name appears only in the SQL text.
                    If tableName = "bill_receipt_payment" Then
                        .Parameters.AddWithValue("@dataToDelete" & i, extractJsonValueWithDefault(rowResult("voucher_id"), 0, False))
                    Else
                        .Parameters.AddWithValue("@dataToDelete" & i, extractJsonValueWithDefault(rowResult(columnNameToCheckForDelete), 0, False))
                    End If
                    If secondSqlStrPart <> "" Then
                        If i = 1 Then
                            secondSqlStrPart &= "@secondDataToDelete" & i
                        Else
                            secondSqlStrPart &= ", @secondDataToDelete" & i
                        End If
                        ' The second value uses the same helper and code 0 as the first, and is
                        ' read from the same object under the second column's name.
                        .Parameters.AddWithValue("@secondDataToDelete" & i, extractJsonValueWithDefault(rowResult(secondColumnNameToCheckForDelete), 0, False))
                        ' With two objects, after the loop the group reads AND (0 OR (c =
                        ' @dataToDelete1 AND c2 = @secondDataToDelete1) OR (c = @dataToDelete2 AND
                        ' c2 = @secondDataToDelete2), still missing its final parenthesis.
                        pairSqlStrPart &= " OR (" & columnNameToCheckForDelete & " = @dataToDelete" & i & " AND " & secondColumnNameToCheckForDelete & " = @secondDataToDelete" & i & ")"
                    End If
                Next
                ' This closes the first list before the second condition is added. The two IN
                ' lists are followed by a pair condition, so a row matches only when its first and
                ' second values come from the same object.
                If secondSqlStrPart <> "" Then
                    ' After this step sqlStr ends inside the pair group, so the single closing
                    ' parenthesis appended below closes that group instead of the first IN list.
                    sqlStr &= ")" & secondSqlStrPart & ")" & pairSqlStrPart

                End If
                ' This one closing parenthesis finishes whichever clause is still open: the first
                ' IN list when there is no second column, or the pair group when there is one.
                .CommandText = sqlStr & ")"
                ' A single call runs the whole delete, so bResult is one outcome for all objects
                ' rather than one per object.
                bResult = db.nativeInsertUpdateDelete("", False, cmd, False, cDone)
            End With

        Catch ex As Exception
            bResult = False
            logFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        Finally
            ' As in importPurchase, only a helper this call created is closed here.
            If importSuccess = False Then db.closeDatabase()
        End Try

        Dim statusMsg As String = addImportStatus(tableName, 0, ctotal, cDone, bResult)
        logFile.writetolog(statusMsg, False, False)
        logFile.writetolog("exiting - genericDelete() - " & tableName, False, False)

        Return bResult
    End Function

#End Region
End Module
