' Imports lists of JSON sale rows into the sales and service_sales tables, with one parameterised
' INSERT per row. Both functions take the same path: they reuse the caller's AppDataHelper or
' create and open their own, then insert rows in order until one fails. Afterwards they close only
' a database they opened themselves and log a status line built from the total and imported
' counts. The Boolean result is the outcome of the last insert attempted, so a partial import
' returns False.
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq

Partial Module AppExportImport
    ''' <summary>
    ''' Returns True only when every row is inserted. An empty arrResult never enters the loop, so
    ''' bResult stays False and the call returns False with a 0-of-0 status. Because db is ByRef, a
    ''' caller that passes a variable holding Nothing gets that variable set to the helper created
    ''' here, and that helper is closed before the function returns.
    ''' </summary>
    Public Function importSales(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' True marks a caller-supplied helper, which this function neither opens nor closes. False
        ' means the helper is created and owned here.
        Dim pOpenDatabase As Boolean = True
        If IsNothing(db) Then
            pOpenDatabase = False
            db = New AppDataHelper()
        End If

        Dim bResult As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importSales()", False, False)

        ' This count runs before the Try, so a Nothing arrResult throws out of the function before
        ' any database is opened.
        Dim nTotalRecords As Integer = arrResult.Count
        Dim nImportedRecords As Integer = 0
        Dim str As String

        Try
            Try
                If pOpenDatabase = False Then db.openDatabase("")

                ' Each element is cast to JObject as the loop advances. A non-JObject element
                ' raises an exception outside the inner Try, which lands in the outer Catch and
                ' still ends the import.
                For Each jo As JObject In arrResult
                    Try
                        Dim qry_insert As String = ""
                        qry_insert = "INSERT INTO sales (v_id, date, item ,sp_per_unit, units, discount, scheme_name, desc, w_name, mrp, batch, brand, mfg_date, exp_date, size, srno, weight, height, count, qty1, qty_type, qty2, rate1, rate_type, rate_unit, rate2, rate_inc_tax, rate_int_currency, rate_local_currency) VALUES 
                                              (@v_id,@date,@item,@sp_per_unit,@units,@discount,@scheme_name,@desc,@w_name,@mrp,@batch,@brand,@mfg_date,@exp_date,@size,@srno,@weight,@height,@count,@qty1,@qty_type,@qty2,@rate1,@rate_type,@rate_unit,@rate2,@rate_inc_tax,@rate_int_currency,@rate_local_currency)"
                        ' The command is built without a connection and is handed to db, which
                        ' runs it.
                        Dim cmd_insert As SQLiteCommand = New SQLiteCommand
                        With cmd_insert
                            .CommandText = qry_insert
                            ' Every column value passes through the same helper with a per-column
                            ' second argument. Keep each parameter name matching its placeholder
                            ' in qry_insert, since AddWithValue binds by name.
                            .Parameters.AddWithValue("@v_id", extractJsonValueWithDBNull(jo("v_id"), 0, False))
                            .Parameters.AddWithValue("@date", extractJsonValueWithDBNull(jo("date"), 0, False))
                            .Parameters.AddWithValue("@item", extractJsonValueWithDBNull(jo("item"), 0, False))
                            .Parameters.AddWithValue("@sp_per_unit", extractJsonValueWithDBNull(jo("sp_per_unit"), 2, False))
                            .Parameters.AddWithValue("@units", extractJsonValueWithDBNull(jo("units"), 2, False))
                            .Parameters.AddWithValue("@discount", extractJsonValueWithDBNull(jo("discount"), 2, False))
                            .Parameters.AddWithValue("@scheme_name", extractJsonValueWithDBNull(jo("scheme_name"), 0, False))
                            .Parameters.AddWithValue("@desc", extractJsonValueWithDBNull(jo("desc"), 0, False))
                            .Parameters.AddWithValue("@w_name", extractJsonValueWithDBNull(jo("w_name"), 0, False))
                            .Parameters.AddWithValue("@mrp", extractJsonValueWithDBNull(jo("mrp"), 2, False))
                            .Parameters.AddWithValue("@batch", extractJsonValueWithDBNull(jo("batch"), 0, False))
                            .Parameters.AddWithValue("@brand", extractJsonValueWithDBNull(jo("brand"), 0, False))
                            .Parameters.AddWithValue("@mfg_date", extractJsonValueWithDBNull(jo("mfg_date"), 0, False))
                            .Parameters.AddWithValue("@exp_date", extractJsonValueWithDBNull(jo("exp_date"), 0, False))
                            .Parameters.AddWithValue("@size", extractJsonValueWithDBNull(jo("size"), 0, False))
                            .Parameters.AddWithValue("@srno", extractJsonValueWithDBNull(jo("srno"), 0, False))
                            .Parameters.AddWithValue("@weight", extractJsonValueWithDBNull(jo("weight"), 2, False))
                            .Parameters.AddWithValue("@height", extractJsonValueWithDBNull(jo("height"), 2, False))
                            .Parameters.AddWithValue("@count", extractJsonValueWithDBNull(jo("count"), 1, False))
                            .Parameters.AddWithValue("@qty1", extractJsonValueWithDBNull(jo("qty1"), 2, False))
                            .Parameters.AddWithValue("@qty_type", extractJsonValueWithDBNull(jo("qty_type"), 0, False))
                            .Parameters.AddWithValue("@qty2", extractJsonValueWithDBNull(jo("qty2"), 0, False))
                            .Parameters.AddWithValue("@rate1", extractJsonValueWithDBNull(jo("rate1"), 2, False))
                            .Parameters.AddWithValue("@rate_type", extractJsonValueWithDBNull(jo("rate_type"), 1, False))
                            .Parameters.AddWithValue("@rate_unit", extractJsonValueWithDBNull(jo("rate_unit"), 0, False))
                            .Parameters.AddWithValue("@rate2", extractJsonValueWithDBNull(jo("rate2"), 0, False))
                            .Parameters.AddWithValue("@rate_inc_tax", extractJsonValueWithDBNull(jo("rate_inc_tax"), 2, False))
                            .Parameters.AddWithValue("@rate_int_currency", extractJsonValueWithDBNull(jo("rate_int_currency"), 2, False))
                            .Parameters.AddWithValue("@rate_local_currency", extractJsonValueWithDBNull(jo("rate_local_currency"), 2, False))
                        End With
                        ' bResult is overwritten for each row, so after the loop it reflects only
                        ' the last attempt.
                        bResult = db.nativeInsertUpdateDelete("", False, cmd_insert, False, 0)
                        If bResult Then
                            nImportedRecords += 1
                        Else
                            ' The first failed insert stops the loop, and rows inserted before it
                            ' stay counted. For example, with 5 rows where the third fails,
                            ' nImportedRecords ends at 2 and the function returns False.
                            Exit For
                        End If
                    Catch ex As Exception
                        bResult = False
                        ' An exception from a single row is logged and ends the loop, the same as
                        ' an insert that returns False.
                        log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@softwarehouse.example", "Operation Failed")
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                bResult = False
                log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@softwarehouse.example", "Operation Failed")
            End Try
        Finally
            ' This runs even after an exception, so a connection owned here is not left open. The
            ' status line below is written afterwards in either case.
            If pOpenDatabase = False Then db.closeDatabase() 'close the database if it is openend in this function
        End Try

        ' The status records the attempted and imported counts together with the final flag. For
        ' example, 0 of 0 with False means the input was empty.
        str = addImportStatus("sales", 1, nTotalRecords, nImportedRecords, bResult)
        log.writetolog(str, False, False)

        log.writetolog("exiting - importSales()", False, False)

        Return bResult
    End Function

    ''' <summary>
    ''' Follows the same flow and ownership rules as importSales, writing eight columns to the
    ''' service_sales table.
    ''' </summary>
    Public Function importServiceSales(arrResult As ArrayList, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim pOpenDatabase As Boolean = True
        If IsNothing(db) Then
            pOpenDatabase = False
            db = New AppDataHelper()
        End If

        Dim bResult As Boolean = False

        Dim log As New LogFile
        log.writetolog("entering - importServiceSales()", False, False)

        Dim nTotalRecords As Integer = arrResult.Count
        Dim nImportedRecords As Integer = 0
        Dim str As String

        Try
            Try
                If pOpenDatabase = False Then db.openDatabase("")

                For Each jo As JObject In arrResult
                    Try
                        Dim qry_insert As String = "INSERT INTO service_sales (v_id, service, rate_per_unit, units, discount, scheme_name, desc, mrp) values 
                                                                    (@v_id,@service,@rate_per_unit,@units,@discount,@scheme_name,@desc,@mrp);"
                        Dim cmd_insert As SQLiteCommand = New SQLiteCommand
                        With cmd_insert
                            .CommandText = qry_insert
                            ' Five columns go through extractJsonValueWithDefault, and three
                            ' (discount, scheme_name, mrp) go through extractJsonValueWithDBNull.
                            ' This differs from importSales, where every column uses the DBNull
                            ' helper.
                            .Parameters.AddWithValue("@v_id", extractJsonValueWithDefault(jo("v_id"), 0, False))
                            .Parameters.AddWithValue("@service", extractJsonValueWithDefault(jo("service"), 0, False))
                            .Parameters.AddWithValue("@rate_per_unit", extractJsonValueWithDefault(jo("rate_per_unit"), 2, False))
                            .Parameters.AddWithValue("@units", extractJsonValueWithDefault(jo("units"), 2, False))
                            .Parameters.AddWithValue("@discount", extractJsonValueWithDBNull(jo("discount"), 2, False))
                            .Parameters.AddWithValue("@scheme_name", extractJsonValueWithDBNull(jo("scheme_name"), 0, False))
                            .Parameters.AddWithValue("@desc", extractJsonValueWithDefault(jo("desc"), 0, False))
                            .Parameters.AddWithValue("@mrp", extractJsonValueWithDBNull(jo("mrp"), 2, False))
                        End With
                        ' As in importSales, the first False result or exception ends the loop and
                        ' leaves bResult False. Rows already inserted remain in nImportedRecords.
                        bResult = db.nativeInsertUpdateDelete("", False, cmd_insert, False, 0)
                        If bResult Then
                            nImportedRecords += 1
                        Else
                            Exit For
                        End If
                    Catch ex As Exception
                        bResult = False
                        log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@softwarehouse.example", "Operation Failed")
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                bResult = False
                log.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@softwarehouse.example", "Operation Failed")
            End Try
        Finally
            ' Closes only the helper created at the top of this function. A caller-supplied db
            ' stays open for the caller's next import.
            If pOpenDatabase = False Then db.closeDatabase() 'close the database if it is openend in this function
        End Try

        ' The status is logged under service_sales, using the same counts and final flag as the
        ' sales status.
        str = addImportStatus("service_sales", 1, nTotalRecords, nImportedRecords, bResult)
        log.writetolog(str, False, False)

        log.writetolog("exiting - importServiceSales()", False, False)

        Return bResult
    End Function

End Module
