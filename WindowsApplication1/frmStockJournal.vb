Imports System.Data.SQLite

''' <summary>
''' Stock journal and stock adjustment vouchers (v_type): items taken out of stock and items put
''' into stock, each line with its warehouse, quantity and rate. Set edit_voucher_no to alter a
''' voucher, and createDuplicate as well to save its copy as a new voucher.
''' </summary>
Public Class frmStockJournal

    ''' <summary>
    ''' The voucher type sets the form title and the number series, and it is checked in permissions
    ''' and for duplicate numbers.
    ''' </summary>
    Public v_type As String = _stock_journal
    Public edit_voucher_no As String = ""
    Public createDuplicate As Boolean = False
    ''' <summary>
    ''' This code is combined with message numbers in getErrorCode to give this form's error codes.
    ''' </summary>
    Public Const StockJournal_FormCode As Integer = 1013

    Private Sub frmStockJournal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The voucher number is checked only when an existing voucher is altered. A duplicate is
        ' checked like a new voucher.
        If AppUserPermissions.checkPermisions(Me.Name, If(createDuplicate, "", edit_voucher_no), v_type, "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The title is the voucher type itself, and it also names the voucher in the save
        ' messages.
        Me.Text = v_type
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' "Main Location" is always the first warehouse, and the same name from the warehouse
            ' table is skipped so it is not listed twice.
            Dim items As New List(Of String), warehouses As New List(Of String) From {"Main Location"}
            Dim rdr As SQLiteDataReader = Nothing
            db.selectFromDatabase("SELECT item FROM item_measure ORDER BY item;", rdr, Nothing)
            Do While rdr.Read() : items.Add(rdr(0).ToString) : Loop
            rdr.Close()
            db.getWarehouseTable(rdr, False)
            Do While rdr.Read()
                If rdr("w_name").ToString <> "Main Location" Then warehouses.Add(rdr("w_name").ToString)
            Loop
            rdr.Close()
            ' Both grids get the same item and warehouse lists. The warehouse column is visible
            ' only when db.isWarehouse() is True.
            setupGrid(dgItemsOut, items, warehouses, db.isWarehouse())
            setupGrid(dgItemsIn, items, warehouses, db.isWarehouse())
            If edit_voucher_no <> "" Then
                ' Number, date and narration come from the voucher row. The item lines are read
                ' after it.
                db.getVoucherDetails(edit_voucher_no, rdr, Nothing)
                If rdr.Read() Then
                    txtVoucherNo.Text = rdr("vch_no").ToString
                    calVoucherDate.Value = db.convertDateFromSqliteToDisplayFormat(rdr("date").ToString)
                    txtNarration.Text = rdr("narration").ToString
                End If
                rdr.Close()
                db.getVoucherDetailsFromSales(edit_voucher_no, rdr, False, Nothing)
                ' Items out are read from the sales lines, with sp_per_unit as the rate. The value
                ' is units × rate, and a NULL warehouse leaves the combo blank.
                Do While rdr.Read() : dgItemsOut.Rows.Add(rdr("item").ToString, If(IsDBNull(rdr("w_name")), Nothing, rdr("w_name")), rdr("units"), rdr("sp_per_unit"), rdr("units") * rdr("sp_per_unit")) : Loop
                rdr.Close()
                db.getDetailsFromPurchasesGivenVoucherID(edit_voucher_no, rdr, False)
                ' Items in are read from the purchase lines, with cost_per_unit as the rate.
                Do While rdr.Read() : dgItemsIn.Rows.Add(rdr("item").ToString, If(IsDBNull(rdr("w_name")), Nothing, rdr("w_name")), rdr("units"), rdr("cost_per_unit"), rdr("units") * rdr("cost_per_unit")) : Loop
                rdr.Close()
            End If
            ' A new voucher, or a duplicate, gets a fresh number even though a duplicate keeps the
            ' loaded lines.
            If edit_voucher_no = "" OrElse createDuplicate Then
                ' The next number follows the highest serial of this voucher type. When there is
                ' none, it is built by getNextSerialVchNo from the type's prefix followed by "0".
                txtVoucherNo.Text = db.getMaxSerialVchNoGivenVchType(v_type, 0, "")
                If txtVoucherNo.Text = "" Then txtVoucherNo.Text = db.getNextSerialVchNo(getVoucherPrefix(v_type, False) & "0", "")
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Column names are those the voucher helper reads item lines by (item, warehouse, qty, rate).
    ''' </summary>
    Private Sub setupGrid(dg As DataGridView, items As List(Of String), warehouses As List(Of String), showWarehouse As Boolean)
        ' The item column lists every item from item_measure, in name order.
        Dim itemCol As New DataGridViewComboBoxColumn With {.Name = "item", .HeaderText = convertToSecondryLanguage("item"), .FlatStyle = FlatStyle.Flat}
        itemCol.Items.AddRange(items.ToArray())
        Dim wCol As New DataGridViewComboBoxColumn With {.Name = "warehouse", .HeaderText = My.Settings.ItemTable_Warehouse, .FlatStyle = FlatStyle.Flat, .Visible = showWarehouse}
        wCol.Items.AddRange(warehouses.ToArray())
        dg.Columns.AddRange(itemCol, wCol)
        dg.Columns.Add("qty", My.Settings.ItemTable_QTY)
        dg.Columns.Add("rate", My.Settings.ItemTable_Rate)
        dg.Columns.Add("value", My.Settings.ItemTable_Amount)
        ' Value is worked out from quantity and rate, so it cannot be typed.
        dg.Columns("value").ReadOnly = True
        dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub dg_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgItemsOut.CellValueChanged, dgItemsIn.CellValueChanged
        Dim dg As DataGridView = sender
        ' Header rows are skipped, and so are edits to the value cell itself. Writing value below
        ' would otherwise run this handler again.
        If e.RowIndex < 0 OrElse dg.Columns(e.ColumnIndex).Name = "value" Then Exit Sub
        Dim row As DataGridViewRow = dg.Rows(e.RowIndex)
        ' When warehouses are in use and an item is picked with no warehouse, the warehouse
        ' becomes "Main Location". That write raises this handler again, but the cell is then
        ' filled, so it does not repeat.
        If dg.Columns("warehouse").Visible AndAlso CStr(row.Cells("warehouse").Value & "") = "" AndAlso CStr(row.Cells("item").Value & "") <> "" Then row.Cells("warehouse").Value = "Main Location"
        ' Val turns blank or non-numeric text into 0, e.g. qty "3" and rate "12.5" give 37.5, and
        ' a missing rate gives 0.
        row.Cells("value").Value = Val(row.Cells("qty").Value & "") * Val(row.Cells("rate").Value & "")
    End Sub

    Private Function gridTotal(dg As DataGridView) As Decimal
        ' The grid's new-entry row is left out. A blank value counts as 0.
        Return dg.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Sum(Function(r) CDec(Val(r.Cells("value").Value & "")))
    End Function

    Private Sub cmdSaveStockJournal_Click(sender As Object, e As EventArgs) Handles cmdSaveStockJournal.Click
        If Not checkCompanyFileExists() Then Exit Sub
        ' Pending cell edits are committed first, so the totals and saved lines include the cell
        ' being typed in.
        dgItemsOut.EndEdit() : dgItemsIn.EndEdit()
        ' The voucher amount is the larger side, e.g. 500 out and 480 in save 500.
        Dim total As Decimal = Math.Max(gridTotal(dgItemsOut), gridTotal(dgItemsIn))
        ' Rows.Count includes the grids' new-entry rows, so a count of 2 or less is taken as no
        ' item line in either grid, and the save stops before the database is opened.
        If Trim(txtVoucherNo.Text) = "" OrElse dgItemsOut.Rows.Count + dgItemsIn.Rows.Count <= 2 Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", StockJournal_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' A duplicate is saved as a new voucher, so no voucher id is excluded from the duplicate
        ' check and nothing old is deleted.
        Dim editId As String = If(createDuplicate, "", edit_voucher_no)
        Dim v_date As String = ""
        Dim v_id As Integer = -1
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The number must be unique within this voucher type. When altering, the voucher being
            ' replaced is excluded from the check.
            If db.checkDuplicateVoucherNumber(Trim(txtVoucherNo.Text), editId, True, v_type) Then
                MsgBox(String.Format(convertToSecondryLanguage("1023"), txtVoucherNo.Text), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            v_date = db.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value)
            ' The Unix timestamp is taken from UTC time and is passed into the voucher row.
            Dim timeStamp As Long = New AppAPIs.UnixTimeStamp().convertDateTimeToUnixTimestamp(DateTime.UtcNow)
            ' All writes share one transaction and are committed only when every step has
            ' succeeded. Disposing an uncommitted transaction rolls it back, so a failure, or an
            ' exception in any step, leaves no partial voucher.
            Using tran As SQLiteTransaction = db.con.BeginTransaction
                ' Only the amount, date, narration, type, number and current user are filled.
                ' Party and tax fields are left blank or -1.
                success = db.insertVoucher(0, "", "", total, v_date, Trim(txtNarration.Text), v_type, True, Trim(txtVoucherNo.Text), -1,
                    "", "", "", "", -1, "", "", "", 0, "", "", "", 0, 0, timeStamp, "", "", "", "", "", 0, 0, "", "", "",
                    0, "", "", "", "", "", "", "", "", "", "", "", "", AppUserPermissions.currentUserName, Nothing, "")
                If success Then
                    ' The highest voucher id is taken as the id of the voucher just inserted. The
                    ' stock lines and vouchers_all are written with it.
                    v_id = db.getMaxVoucherID()
                    ' Out lines are written through the sales routine and in lines through the
                    ' purchase routine. And, not AndAlso, is used, so all three calls run and
                    ' success needs all three.
                    success = db.inventorySalesAddMultipleDisc(dgItemsOut, v_date, False, False, Nothing) And
                        db.inventoryPurchasesAddMultipleDisc(dgItemsIn, v_date, False, "", False, Nothing) And
                        db.insert_vouchers_all(v_id, "", "", total, v_date)
                    ' An alteration is saved as the newest voucher, which then takes the old id.
                    If success AndAlso editId <> "" Then
                        Dim del As New SQLiteCommand("DELETE FROM vouchers WHERE v_id=@v_id;")
                        del.Parameters.AddWithValue("@v_id", CInt(editId))
                        success = db.nativeInsertUpdateDelete("", False, del) AndAlso db.updateVoucherNumberAfterEdit(CInt(editId))
                        ' From here on the voucher is referred to by its old id, so the audit
                        ' entry records the alteration under that id.
                        v_id = CInt(editId)
                    End If
                End If
                ' The voucher goes to the export file and the audit trail, as other vouchers do.
                If success Then success = db.writeToAuditLog(AppExportImport.insertVoucher(v_id, "", Nothing, db), v_id, Trim(txtVoucherNo.Text), AppUserPermissions.currentUserName, "", If(editId <> "", "altered", "created"), v_type, v_date, 0)
                If success Then tran.Commit()
            End Using
        Catch ex As Exception
            ' An exception also counts as a failed save, so the failure message below is shown.
            success = False
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' On failure the form stays open with its entries, so the user can correct and save again.
        If Not success Then
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", StockJournal_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' Message 1020 reports an alteration and 1021 a new voucher.
        MsgBox(convertToSecondryLanguage(If(editId <> "", "1020", "1021")), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        ' The OK result tells the caller the voucher was saved before the form is disposed.
        DialogResult = Windows.Forms.DialogResult.OK
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancelling closes without saving and returns a Cancel result.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
