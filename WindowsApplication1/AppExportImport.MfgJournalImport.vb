' Imports one voucher from a parsed JSON object into the SQLite database and reports whether it
' was stored. The voucher header is written first, then its vouchers_all ledger lines, its sales
' rows, its purchases rows, any combined_vouchers rows, and finally an audit log entry, all inside
' one transaction on appData.con. Each stage after the header runs only while successfullyImported
' is still True, and the transaction is committed only if every stage succeeded. A thrown
' exception aborts the whole import, is written to the import summary, and makes the function
' return False. The database is opened at the start and closed in the Finally block on every path.
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Partial Module AppExportImport
    ''' <summary>
    ''' Returns True only when the transaction was committed. vch_no is set to the JSON voucher
    ''' number once the duplicate check has passed, so on a duplicate rejection the caller's value
    ''' is left unchanged; username is recorded in the audit log.
    ''' </summary>
    Private Function importMfgJournal(result As JObject, importDuplicateVchNo As Boolean, ByRef vch_no As String, username As String) As Boolean
        Dim appData As New AppDataHelper
        Dim successfullyImported As Boolean = False
        ' The JSON must carry vch_no, v_type and date. These three reads sit before the Try, so if
        ' a key is absent the resulting exception reaches the caller instead of being written to
        ' the import summary.
        Dim readVchNo As String = result("vch_no").ToString
        Dim readVoucherType As String = result("v_type").ToString
        Dim readDate As String = result("date").ToString
        Try
            ' Opened inside the Try so that the Finally always closes it, including on the early
            ' Return for a duplicate voucher number.
            appData.openDatabase("")
            ' When the caller allows duplicate numbers the check is skipped entirely. Otherwise a
            ' match is reported and the function returns False before anything is written.
            If (Not importDuplicateVchNo) Then
                If appData.checkDuplicateVoucherNumber(readVchNo, "", True, CStr(result("v_type"))) Then
                    writeImportSummary(readVchNo & " already exists")
                    successfullyImported = False
                    Return successfullyImported
                End If
            End If

            ' Latitude, longitude and timestamp default to 0. A missing key leaves them at 0, and
            ' so does text that TryParse rejects (for example "12.5x"), so bad values never raise
            ' an error here.
            Dim inventoryAdjustmentLatitude As Decimal = 0
            Dim inventoryAdjustmentLongitude As Decimal = 0
            Dim vTimeStamp As Long = 0
            If Not IsNothing(result("latitude")) Then
                Decimal.TryParse(CStr(result("latitude")), inventoryAdjustmentLatitude)
            End If
            If Not IsNothing(result("longitude")) Then
                Decimal.TryParse(CStr(result("longitude")), inventoryAdjustmentLongitude)
            End If
            If Not IsNothing(result("v_time_stamp")) Then
                Long.TryParse(CStr(result("v_time_stamp")), vTimeStamp)
            End If

            ' Remarks stay Nothing when the key is absent, and that Nothing is passed straight to
            ' insertVoucher.
            Dim importedRemarks As String = Nothing
            If Not IsNothing(result("remarks")) Then
                importedRemarks = CStr(result("remarks"))
            Else
                importedRemarks = Nothing
            End If

            ' vch_no is assigned only here, after the duplicate check.
            vch_no = readVchNo
            ' Defaults to an empty string when the JSON has no unique_server_id.
            Dim readuniqueServerId As String = ""
            If Not IsNothing(result("unique_server_id")) Then
                readuniqueServerId = CStr(result("unique_server_id"))
            End If
            ' All later writes happen while this transaction is open. Leaving the Using block
            ' without calling Commit, either because a stage failed or because an exception was
            ' thrown, disposes the transaction and rolls it back.
            Using t = appData.con.BeginTransaction()
                ' CInt throws if item_mode is missing or not numeric. The Catch below then reports
                ' the failure for this voucher.
                Dim readItemMode As Integer = CInt(result("item_mode"))
                ' Only the arguments read from the JSON vary between imports (debit, credit,
                ' amount, date, narration, v_type, vch_no, item mode, coordinates, timestamp,
                ' remarks and server id). The remaining positional arguments are fixed blanks,
                ' zeros, -1 and Nothing.
                successfullyImported = appData.insertVoucher(0, CStr(result("debit")), CStr(result("credit")), CDec(result("amount")), CStr(result("date")), CStr(result("narration")), CStr(result("v_type")), True, CStr(result("vch_no")), readItemMode, "", "", "", "", -1, "", "", "", 0, "", "", "", inventoryAdjustmentLatitude, inventoryAdjustmentLongitude, vTimeStamp, "", "", "", "", "", 0, 0, "", "", "", 0, "", "", "", "", "", "", "", "", "", "", "", "", importedRemarks, Nothing, readuniqueServerId)
                ' The new voucher's id is taken as the largest voucher id right after the insert.
                ' Every child row, the combined rows and the audit entry are keyed by this value.
                Dim newMaxVId As Integer = appData.getMaxVoucherID()
                'get all the other vouchers here
                If successfullyImported Then
                    ' vouchers_all must be present, because Count is called on it directly. Each
                    ' element is re-parsed from its string form: a Nothing parse ends the loop
                    ' without marking a failure, and an empty object is skipped. VB's And
                    ' evaluates both operands, so later lines are still inserted after one fails,
                    ' but the flag stays False.
                    For i As Integer = 0 To result("vouchers_all").Count() - 1
                        Dim resultOthers As JObject = readJson(result("vouchers_all")(i).ToString())
                        If IsNothing(resultOthers) Then
                            Exit For
                        End If
                        If resultOthers.HasValues Then
                            ' Ledger lines are stored with the header's date, not a date of their
                            ' own.
                            successfullyImported = successfullyImported And appData.insert_vouchers_all(newMaxVId, CStr(resultOthers("debit")), CStr(resultOthers("credit")), CDec(resultOthers("amount")), CStr(result("date")))
                        End If
                    Next
                End If

                If successfullyImported Then
                    ' Sales rows follow the same parsing rules as the ledger lines. Each row's
                    ' item must already exist in item_measure; if it does not, the exception
                    ' aborts the entire import instead of skipping the row.
                    For i As Integer = 0 To result("sales").Count() - 1
                        Dim resultSales As JObject = readJson(result("sales")(i).ToString())
                        If IsNothing(resultSales) Then
                            Exit For
                        End If
                        If resultSales.HasValues Then
                            Dim readItemName As String = (resultSales("item").ToString)
                            If Not appData.checkValueAlreadyExists(readItemName, "item_measure", "item") Then
                                Throw New Exception(readItemName & " doesn't exists")
                            End If


                            Dim query_inventory As String = "INSERT INTO sales (v_id , date,  item , sp_per_unit,  units,  w_name,  batch,  brand,  mfg_date,  exp_date,  weight,  height,  count,  srno) VALUES (@v_id, @date, @item, @sp_per_unit, @units, @w_name, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno)"

                            Dim command_inventory As New SQLiteCommand
                            With command_inventory
                                .CommandText = query_inventory
                                .Parameters.AddWithValue("@v_id", newMaxVId)
                                ' Like the ledger lines, each row takes its date from the voucher
                                ' header.
                                .Parameters.AddWithValue("@date", result("date"))
                                .Parameters.AddWithValue("@item", resultSales("item"))
                                .Parameters.AddWithValue("@sp_per_unit", resultSales("sp_per_unit"))
                                .Parameters.AddWithValue("@units", resultSales("units"))
                                ' A row without w_name is stored under "Main Location". A named
                                ' warehouse must already exist in the warehouse table, or the
                                ' import is aborted.
                                If Not IsNothing(resultSales("w_name")) Then

                                    Dim readWare As String = CStr(resultSales("w_name"))
                                    If Not appData.checkValueAlreadyExists(readWare, "warehouse", "w_name") Then
                                        Throw New Exception(resultSales("w_name").ToString & " doesn't exists")
                                    End If


                                    .Parameters.AddWithValue("@w_name", resultSales("w_name"))
                                Else
                                    .Parameters.AddWithValue("@w_name", "Main Location")
                                End If
                                ' This and the next five optional columns are stored only when the
                                ' key is present and the matching item-table setting is enabled.
                                ' Otherwise NULL is written. For example, a batch value with
                                ' batch/expiry disabled is stored as NULL.
                                If Not IsNothing(resultSales("batch")) AndAlso My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                                    .Parameters.AddWithValue("@batch", resultSales("batch"))
                                Else
                                    .Parameters.AddWithValue("@batch", DBNull.Value)
                                End If

                                If Not IsNothing(resultSales("brand")) AndAlso My.MySettings.Default.ItemTable_DisplayBrand Then
                                    .Parameters.AddWithValue("@brand", resultSales("brand"))
                                Else
                                    .Parameters.AddWithValue("@brand", DBNull.Value)
                                End If
                                If Not IsNothing(resultSales("mfg_date")) AndAlso My.MySettings.Default.ItemTable_DisplayMfgDate Then
                                    .Parameters.AddWithValue("@mfg_date", resultSales("mfg_date"))
                                Else
                                    .Parameters.AddWithValue("@mfg_date", DBNull.Value)
                                End If
                                If Not IsNothing(resultSales("exp_date")) AndAlso My.MySettings.Default.ItemTable_DisplayExpDate Then
                                    .Parameters.AddWithValue("@exp_date", resultSales("exp_date"))
                                Else
                                    .Parameters.AddWithValue("@exp_date", DBNull.Value)
                                End If
                                If Not IsNothing(resultSales("weight")) AndAlso My.MySettings.Default.ItemTable_DisplayWeight Then
                                    .Parameters.AddWithValue("@weight", resultSales("weight"))
                                Else
                                    .Parameters.AddWithValue("@weight", DBNull.Value)
                                End If

                                If Not IsNothing(resultSales("height")) AndAlso My.MySettings.Default.ItemTable_DisplayHeight Then
                                    .Parameters.AddWithValue("@height", resultSales("height"))
                                Else
                                    .Parameters.AddWithValue("@height", DBNull.Value)
                                End If
                                If Not IsNothing(resultSales("count")) AndAlso My.MySettings.Default.ItemTable_DisplayCount Then
                                    .Parameters.AddWithValue("@count", resultSales("count"))
                                Else
                                    .Parameters.AddWithValue("@count", DBNull.Value)
                                End If

                                ' srno does not depend on any setting. It is written whenever the
                                ' key is present.
                                If Not IsNothing(resultSales("srno")) Then
                                    .Parameters.AddWithValue("@srno", resultSales("srno"))
                                Else
                                    .Parameters.AddWithValue("@srno", DBNull.Value)
                                End If
                            End With
                            ' The command's outcome is folded into the running flag. A failed row
                            ' leaves the loop running, but it prevents the commit.
                            Dim successful As Boolean = appData.nativeInsertUpdateDelete("", False, command_inventory, False)
                            successfullyImported = successfullyImported And successful
                        End If
                    Next
                End If

                If successfullyImported Then
                    ' Purchases are handled like sales. They add cost_per_unit and discount, which
                    ' are taken from the row without presence checks. The item and warehouse
                    ' checks and the setting-gated columns work the same way as for sales rows.
                    For i As Integer = 0 To result("purchases").Count() - 1
                        Dim resultPurchase As JObject = readJson(result("purchases")(i).ToString())
                        If IsNothing(resultPurchase) Then
                            Exit For
                        End If
                        If resultPurchase.HasValues Then
                            Dim readItemName As String = (resultPurchase("item").ToString)
                            If Not appData.checkValueAlreadyExists(readItemName, "item_measure", "item") Then
                                Throw New Exception(readItemName & " doesn't exists")
                            End If

                            Dim query_inventory As String = "INSERT INTO purchases (v_id,  date,  item,  cost_per_unit,  units,  discount,  scheme_name,  w_name,  batch,  brand,  mfg_date,  exp_date,  weight,  height,  count,  srno)values (@v_id, @date, @item, @cost_per_unit, @units, @discount, @scheme_name, @w_name, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno);"

                            Dim command_inventory As New SQLiteCommand
                            With command_inventory
                                .CommandText = query_inventory
                                .Parameters.AddWithValue("@v_id", newMaxVId)
                                .Parameters.AddWithValue("@date", result("date"))
                                .Parameters.AddWithValue("@item", resultPurchase("item"))
                                .Parameters.AddWithValue("@cost_per_unit", resultPurchase("cost_per_unit"))
                                .Parameters.AddWithValue("@units", resultPurchase("units"))
                                .Parameters.AddWithValue("@discount", resultPurchase("discount"))
                                ' Imported purchase rows always get an empty scheme name.
                                .Parameters.AddWithValue("@scheme_name", "")
                                If Not IsNothing(resultPurchase("w_name")) Then
                                    Dim readWare As String = CStr(resultPurchase("w_name"))
                                    If Not appData.checkValueAlreadyExists(readWare, "warehouse", "w_name") Then
                                        Throw New Exception(resultPurchase("w_name").ToString & " doesn't exists")
                                    End If
                                    .Parameters.AddWithValue("@w_name", resultPurchase("w_name"))
                                Else
                                    .Parameters.AddWithValue("@w_name", "Main Location")
                                End If
                                If Not IsNothing(resultPurchase("batch")) AndAlso My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                                    .Parameters.AddWithValue("@batch", resultPurchase("batch"))
                                Else
                                    .Parameters.AddWithValue("@batch", DBNull.Value)
                                End If

                                If Not IsNothing(resultPurchase("brand")) AndAlso My.MySettings.Default.ItemTable_DisplayBrand Then
                                    .Parameters.AddWithValue("@brand", resultPurchase("brand"))
                                Else
                                    .Parameters.AddWithValue("@brand", DBNull.Value)
                                End If
                                If Not IsNothing(resultPurchase("mfg_date")) AndAlso My.MySettings.Default.ItemTable_DisplayMfgDate Then
                                    .Parameters.AddWithValue("@mfg_date", resultPurchase("mfg_date"))
                                Else
                                    .Parameters.AddWithValue("@mfg_date", DBNull.Value)
                                End If
                                If Not IsNothing(resultPurchase("exp_date")) AndAlso My.MySettings.Default.ItemTable_DisplayExpDate Then
                                    .Parameters.AddWithValue("@exp_date", resultPurchase("exp_date"))
                                Else
                                    .Parameters.AddWithValue("@exp_date", DBNull.Value)
                                End If
                                If Not IsNothing(resultPurchase("weight")) AndAlso My.MySettings.Default.ItemTable_DisplayWeight Then
                                    .Parameters.AddWithValue("@weight", resultPurchase("weight"))
                                Else
                                    .Parameters.AddWithValue("@weight", DBNull.Value)
                                End If

                                If Not IsNothing(resultPurchase("height")) AndAlso My.MySettings.Default.ItemTable_DisplayHeight Then
                                    .Parameters.AddWithValue("@height", resultPurchase("height"))
                                Else
                                    .Parameters.AddWithValue("@height", DBNull.Value)
                                End If
                                If Not IsNothing(resultPurchase("count")) AndAlso My.MySettings.Default.ItemTable_DisplayCount Then
                                    .Parameters.AddWithValue("@count", resultPurchase("count"))
                                Else
                                    .Parameters.AddWithValue("@count", DBNull.Value)
                                End If

                                If Not IsNothing(resultPurchase("srno")) Then
                                    .Parameters.AddWithValue("@srno", resultPurchase("srno"))
                                Else
                                    .Parameters.AddWithValue("@srno", DBNull.Value)
                                End If
                            End With
                            Dim successful As Boolean = appData.nativeInsertUpdateDelete("", False, command_inventory, False)
                            successfullyImported = successfullyImported And successful
                        End If
                    Next

                End If

                If successfullyImported Then
                    ' Unlike vouchers_all, sales and purchases, this array is optional. Its
                    ' absence simply skips the stage.
                    If Not IsNothing(result("combined_vouchers")) Then
                        'get all the other vouchers here
                        For i As Integer = 0 To result("combined_vouchers").Count() - 1
                            Dim resultOthers As JObject = readJson(result("combined_vouchers")(i).ToString())
                            If IsNothing(resultOthers) Then
                                Exit For
                            End If
                            If resultOthers.HasValues Then
                                ' Combined rows carry debit, credit and amount only, keyed by the
                                ' new voucher id.
                                successfullyImported = successfullyImported And appData.insertIntoCombinedVouchersTable(newMaxVId, CStr(resultOthers("debit")), CStr(resultOthers("credit")), CDec(resultOthers("amount")))
                            End If
                        Next
                    End If
                End If

                ' This call runs even when an earlier stage failed, since And evaluates both
                ' sides. It records the full JSON text, the new voucher id and a "created" action,
                ' and its result decides the commit as well.
                successfullyImported = successfullyImported And appData.writeToAuditLog(result.ToString, CStr(newMaxVId), readVchNo, username, "", "created", readVoucherType, readDate, vTimeStamp)

                ' Commit happens only if the header, every row and the audit write all returned
                ' success.
                If successfullyImported Then
                    t.Commit()
                End If
            End Using
        Catch ex As Exception
            ' Any exception, such as a missing item or warehouse or a failed conversion, lands
            ' here after the transaction has been disposed uncommitted. It is logged as a
            ' pipe-delimited summary row containing the voucher number and message.
            successfullyImported = False
            writeImportSummary("| " & readVchNo & " failed | " & ex.Message.ToString & " |")
        Finally
            ' Runs on every exit path, including the duplicate return and the failure path.
            appData.closeDatabase()
        End Try
        Return successfullyImported
    End Function


End Module
