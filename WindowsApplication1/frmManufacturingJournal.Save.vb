Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the voucher. The order is: optional web refresh, duplicate-number check, audit
    ''' reason, removal of the old export file, value adjustment, then one transaction for all inserts.
    ''' If any check fails, the method exits before the transaction opens.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim fetchLatestDatabaseForBKWeb As Boolean = True

        If checkCompanyFileExists() = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If


        Dim obj As New AppDataHelper

        If isBKWebModeEnabled = True Then

            'get latest db from BK Web
            Cursor = Cursors.WaitCursor
            generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
            Cursor = Cursors.Default
            ' The database was just replaced with the server copy. An edited voucher missing from
            ' it means it was deleted or changed elsewhere, so the save is refused.
            If edit_voucher_no <> "" Then
                Try
                    obj.openDatabase("")
                    If obj.vIdExistsInTable(edit_voucher_no, "vouchers") = False Then
                        MsgBox("Either voucher does not exist or it has been modified" & vbNewLine & _
                                    "Plese close this form and open again", , _msgBoxOperationFailed)
                        Exit Sub
                    End If
                Catch ex As Exception
                Finally
                    obj.closeDatabase()
                End Try
            End If

        End If


        Dim typeOfVoucher As String
        typeOfVoucher = ""
        typeOfVoucher = voucherTypeForCreateVoucher


        obj = New AppDataHelper
        Try
            '''''check for duplicate voucher number
            obj.openDatabase("")
            txtInvoiceNo.Text = Trim(txtInvoiceNo.Text)

            ' For a new voucher in web mode with single-series invoicing, the local
            ' duplicate-number check is skipped.
            If isBKWebModeEnabled = True AndAlso edit_voucher_no = "" AndAlso My.MySettings.Default.Enable_SingleSeries_For_Invoicing = True Then

            Else
                If obj.checkDuplicateVoucherNumber(txtInvoiceNo.Text, edit_voucher_no, True, "Manufacturing") = True Then
                    ' No is the default button. Answering Yes saves with the duplicate number
                    ' anyway.
                    If MsgBox(String.Format(convertToSecondryLanguage("1132"), txtInvoiceNo.Text), MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.No Then
                        txtInvoiceNo.Focus()
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Dim dr As New LogFile
            dr.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & _
            vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            obj.closeDatabase()
        End Try

        Dim dontCheckForErrors As Boolean
        dontCheckForErrors = False

        Dim reasonForAlterVoucherText As String = ""
        If edit_voucher_no <> "" Then
            If My.MySettings.Default.enableAuditTrail = True Then
                reasonForAlterVoucherText = reasonForAlterVoucher()
                ' With audit trail on, a blank reason cancels the whole save.
                If reasonForAlterVoucherText.Trim = "" Then
                    dontCheckForErrors = True
                End If
            End If
        End If


        If edit_voucher_no <> "" AndAlso dontCheckForErrors = False Then
            Dim res As Boolean = False
            ' This runs outside the transaction. If removing the old export file fails, the save
            ' stops before anything is deleted.
            res = AppExportImport.deleteFile(voucherTypeForCreateVoucher, edit_voucher_no, True)

            If res = False Then
                MsgBox(convertToSecondryLanguage("1022") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1022", ManufacturingJournal_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)

                dontCheckForErrors = True
            End If
        End If


        If dontCheckForErrors = True Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Passing False returns False when the values cannot be balanced. The save stops before
        ' the transaction opens.
        If adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, False) = False Then
            Exit Sub
        End If


        Dim v_id_new As Integer = -1
        Dim isRowInserted As Boolean = False
        obj = New AppDataHelper
        Dim v_date As String
        v_date = ""
        Dim appApi As New AppServerAPIs
        Dim exportString As String = ""
        Dim newVid As String = ""
        Dim newServerVID As String = ""

        Dim dr1 As New LogFile
        Dim updateParams As New Hashtable

        Try
            obj.openDatabase("")
            Using objTran As SQLite.SQLiteTransaction = obj.con.BeginTransaction
                If (edit_voucher_no <> "") Then
                    ' The old voucher is deleted inside the transaction, so a rollback restores
                    ' it. It is never lost if the new rows fail.
                    obj.deleteVoucher(edit_voucher_no, False, False)
                    If isBKWebModeEnabled = True Then
                        updateParams.Add("v_id", edit_voucher_no)
                    End If
                End If

                v_date = obj.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value)


                Dim v_total As Decimal
                v_total = 0

                ' The voucher total is the consumed value plus expenses. For example, source
                ' values 300 and 200 with an expense of 50 give 550.
                For i = 0 To dgSourceItems.RowCount - 1
                    v_total = v_total + CDec(dgSourceItems.Rows(i).Cells("value").Value)

                Next

                Dim expenses As Decimal
                expenses = 0
                ' Expense text that does not parse counts as 0.
                Decimal.TryParse(txtManufacturingExpense.Text, expenses)

                v_total = v_total + expenses

                '''create time stamp 
                If setCurrentTimeStamp = True Then
                    Dim tmpObj As New AppAPIs.UnixTimeStamp
                    v_time_stamp = tmpObj.convertDateTimeToUnixTimestamp(DateTime.UtcNow)
                End If

                isRowInserted = obj.insertVoucher(0, "", "", v_total, v_date, txtNarration.Text, "Manufacturing", True, txtInvoiceNo.Text, -1, _
                    "", "", "", "", -1, "", "", "", 0, _
                    "", "", "", latitude, longitude, v_time_stamp, "", "", "", "", "", 0, 0, "", "", "", _
                    0, "", "", "", "", "", "", "", "", "", "", "", "", AppUserPermissions.currentUserName, Nothing, unique_server_id)
                'insert into DB
                If isRowInserted = True Then
                    ' This relies on the voucher just inserted holding the highest id on this
                    ' connection. It must be read right after insertVoucher and before any other
                    ' voucher row is inserted.
                    v_id_new = obj.getMaxVoucherID

                    obj.inventoryPurchasesAddMultipleDisc(dgManufacturedItems, v_date, True, "", True, Nothing)
                    obj.inventorySalesAddMultipleDisc(dgSourceItems, v_date, True, True, Nothing)

                    ' VB's And does not short-circuit, so insert_vouchers_all and
                    ' insertIntoCombinedVouchersTable both run even after an earlier step returns
                    ' False. Only the combined result decides commit or rollback.
                    isRowInserted = isRowInserted And obj.insert_vouchers_all(v_id_new, "", "", v_total, v_date)
                    isRowInserted = isRowInserted And obj.insertIntoCombinedVouchersTable(v_id_new, "", "", expenses)
                    If edit_voucher_no <> "" Then
                        obj.updateVoucherNumberAfterEdit(edit_voucher_no)
                    End If
                End If


                ''''update recurring
                If makeRecurringVoucher = True Then
                    If isRowInserted = True Then
                        obj.updateRecurringTransactionsAfterEntry(tmpVoucherNo, v_id_new)
                        createVoucherResult = isRowInserted
                    End If
                End If

                ' A new voucher exports under its new local id. An edit exports under the old id,
                ' with updateParams carrying that id as v_id.
                If edit_voucher_no = "" Then
                    exportString = AppExportImport.insertMfgJournal(v_id_new, obj, Nothing)
                    newVid = v_id_new
                Else
                    exportString = AppExportImport.insertMfgJournal(edit_voucher_no, obj, updateParams)
                    newVid = edit_voucher_no
                End If

                Dim res As String = ""
                If isBKWebModeEnabled = True Then
                    ' The map is replaced on every web save, so it holds only this save's id
                    ' change.
                    updatedVidFromBkWebForDgView = New Hashtable(New Dictionary(Of String, String))
                    Dim server_v_id As String = ""
                    res = appApi.sendCallToCreateUpdateAndDeleteOperations(exportString, urlAPIforCreateUpdateAndDeleteVoucher, "Post", "", newServerVID, False, server_v_id, Nothing, Nothing)
                    ' Only this exact result string counts as success. Any other reply rolls the
                    ' local transaction back.
                    If res = "sucess" Then
                        If newServerVID <> "" Then
                            Try
                                obj.updateServerV_IdforVoucher(newServerVID, newVid, typeOfVoucher, server_v_id)
                                If edit_voucher_no <> "" Then
                                    updatedVidFromBkWebForDgView.Add(edit_voucher_no, newServerVID)
                                    ' After a web edit, edit_voucher_no takes the server id. The
                                    ' code that follows still sees it as non-empty and treats the
                                    ' save as an alteration. newVid still holds the local id used
                                    ' for the audit entry.
                                    edit_voucher_no = newServerVID
                                Else
                                    updatedVidFromBkWebForDgView.Add("New v_id", newServerVID)
                                End If
                            Catch ex As Exception
                                dr1.writeExceptionToLogFile(ex)
                                isRowInserted = False
                            End Try
                        End If
                        isRowInserted = isRowInserted And fetchLatestDatabaseForBKWeb

                    Else
                        isRowInserted = False
                    End If
                End If

                If isRowInserted = True Then
                    objTran.Commit()
                    If edit_voucher_no <> "" Then
                        MsgBox(convertToSecondryLanguage("1020"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _msgBoxOperationSuccess)
                    ElseIf edit_voucher_no = "" Then
                        ' Recurring vouchers get no success message here.
                        If makeRecurringVoucher = True Then
                        Else
                            MsgBox(convertToSecondryLanguage("1021"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        End If
                    End If
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    objTran.Rollback()
                    ' In web mode the exception jumps straight to the outer Catch and is logged
                    ' there. DialogResult is never set to OK, so the form stays open.
                    If isBKWebModeEnabled = True Then
                        If edit_voucher_no <> "" Then
                            Throw New Exception("Cannot alter this voucher, try fetching this DB first.")
                        ElseIf edit_voucher_no = "" Then
                            Throw New Exception("Cannot create this voucher, try fetching this DB first.")
                        End If
                    End If
                    dontCheckForErrors = True

                    createVoucherResult = False

                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
            End Using
        Catch ex As Exception
            dr1.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & _
            vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            obj.closeDatabase()
        End Try


        ' The audit entry uses its own connection after the commit. It is written only when the
        ' save succeeded. A failure here is logged but does not undo the saved voucher.
        If v_id_new <> -1 Then
            If isRowInserted = True Then
                Try
                    obj.openDatabase("")
                    obj.writeToAuditLog(exportString, newVid, txtInvoiceNo.Text, AppUserPermissions.currentUserName, reasonForAlterVoucherText, IIf(edit_voucher_no = "", "created", "altered"), typeOfVoucher, v_date, 0)
                Catch ex As Exception
                    dr1.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & _
                    vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    obj.closeDatabase()
                End Try
            End If
        End If

        ' Once the voucher is saved, the form closes. Only a new voucher that is neither a
        ' duplicate nor recurring opens a fresh form for the next entry, once this form's dialog
        ' has ended.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Hide()
            Me.Close()
            Me.Dispose()
            If edit_voucher_no = "" Then
                If createDuplicate = False Then
                    If makeRecurringVoucher = True Then

                    Else
                        frmNewMainMenu.BeginInvoke(New MethodInvoker(AddressOf frmNewMainMenu.callCreateManufacturingJournal))
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        QuitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub cmdSaveCreateVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveCreateVoucher.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Recomputes one edited row. Quantity text goes to a decimal and back to display form. In the
    ''' manufactured grid, rate, value and discount are kept consistent with each other.
    ''' </summary>
    Private Sub dg_cellEndEdit(ByRef dg As DataGridView, ByVal isMfgDataGrid As Boolean)
        Dim tmp As Point
        tmp = dg.CurrentCellAddress
        Dim rowNum As Integer
        rowNum = tmp.Y
        Dim obj As New AppDataHelper
        Dim prefix As String
        Try
            obj.openDatabase("")
            prefix = ""
            ' Columns in the manufactured grid share the same names with an "mfg" prefix.
            If isMfgDataGrid = True Then
                prefix = "mfg"
            End If
            Dim qty As Decimal
            ' Parses hyphenated unit text into a plain quantity. The next lines rewrite the
            ' display in its normalized form.
            qty = obj.convertHyphenUnitsToDecimal(dg.Rows(rowNum).Cells(prefix & "item").Value, dg.Rows(rowNum).Cells(prefix & "displayQty").Value)
            dg.Rows(rowNum).Cells(prefix & "qty").Value = qty
            dg.Rows(rowNum).Cells(prefix & "displayQty").Value = obj.convertDecimalUnitsToHyphen(dg.Rows(rowNum).Cells(prefix & "item").Value, qty, False, "", "", False, False)


            If isMfgDataGrid = True Then
                Dim unitRate As Decimal
                unitRate = 0
                If dg.Columns(tmp.X).Name = "mfgvalue" Then
                    Dim value As Decimal
                    value = 0
                    Decimal.TryParse(dg.Rows(rowNum).Cells(prefix & "value").Value.ToString, value)
                    unitRate = value / qty
                    dg.Rows(rowNum).Cells(prefix & "rate").Value = Format(unitRate, decimalFormat)
                End If
                If dg.Columns(tmp.X).Name = "mfgrate" Then
                    Decimal.TryParse(dg.Rows(rowNum).Cells(prefix & "rate").Value.ToString, unitRate)
                    dg.Rows(rowNum).Cells(prefix & "rate").Value = Format(unitRate, decimalFormat)
                End If
                If dg.Columns(tmp.X).Name = "mfgrate" OrElse dg.Columns(tmp.X).Name = "mfgvalue" OrElse dg.Columns(tmp.X).Name = "mfgdisplayQty" Then
                    Dim gt As Decimal
                    gt = getTotalInputValue()
                    ' With no input value, no percentage can be computed, so the discount is left
                    ' as it was.
                    If gt > 0 Then
                        Decimal.TryParse(dg.Rows(rowNum).Cells(prefix & "rate").Value.ToString, unitRate)
                        If unitRate <> 0 Then
                            ''unit rate=(100*discount)/(qty*total)
                            Dim discount As Decimal
                            discount = 0
                            ' The discount column holds this row's value as a percentage of total
                            ' input value. For example, rate 50, qty 4 and total 1000 give 20.
                            discount = (unitRate * qty * 100) / gt
                            dg.Rows(rowNum).Cells("mfgdiscount").Value = discount
                        End If
                    End If
                ElseIf dg.Columns(tmp.X).Name = "mfgdiscount" Then
                    Dim gt As Decimal
                    gt = getTotalInputValue()
                    If gt > 0 Then
                        Dim discount As Decimal
                        discount = 0
                        Decimal.TryParse(dg.Rows(rowNum).Cells("mfgdiscount").Value.ToString, discount)
                        ' A negative percentage is taken as positive.
                        If discount < 0 Then
                            discount = discount * (-1)
                        End If
                        ' Value is rebuilt from the percentage. For example, total 1000 at 20
                        ' gives 200.
                        dg.Rows(rowNum).Cells("mfgvalue").Value = Format((gt * discount) / 100, decimalFormat)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim dr As New LogFile
            dr.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & _
            vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            obj.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Any cell edit in either grid reruns the automatic adjustment across both grids.
    ''' </summary>
    Private Sub dgManufacturedItems_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgManufacturedItems.CellEndEdit
        dg_cellEndEdit(dgManufacturedItems, True)
        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)
    End Sub

    Private Sub dgSourceItems_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSourceItems.CellEndEdit
        dg_cellEndEdit(dgSourceItems, False)
        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)
    End Sub

    Private Sub dgSourceItems_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSourceItems.CellContentClick

    End Sub

    Private Sub txtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            calVoucherDate.Focus()
        End If
    End Sub
    Private Sub txtNarration_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.GotFocus
        Try
            txtNarration.SelectionStart = txtNarration.TextLength
        Catch ex As Exception

        End Try

        txtNarration.BackColor = Color.Yellow

    End Sub

    Private Sub txtNarration_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        ' Shift+Enter moves back to the manufactured items. Ctrl+Enter replaces the selected text
        ' with nothing. Plain Enter moves to the save button, so no line break is typed.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            cmbManufacturedItems1.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            txtNarration.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSaveCreateVoucher.Focus()
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub calVoucherDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calVoucherDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            txtInvoiceNo.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If displayNepaliDate = True Then
                txtNepaliDate.Focus()
            Else
                cmbSourceItems1.Focus()
            End If
        End If
    End Sub

    Private Sub calVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calVoucherDate.ValueChanged
        If displayNepaliDate = True Then
            Dim obj As New AppNepaliDateConvertor
            ' Keeps the Nepali date box in step whenever the AD date changes.
            txtNepaliDate.Text = obj.ToBS(calVoucherDate.Value)
        End If
    End Sub
    Private Sub ConsumedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsumedItemsToolStripMenuItem.Click
        cmbSourceItems1.Focus()
    End Sub
    Private Sub ManufacturedItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManufacturedItemsToolStripMenuItem.Click
        cmbManufacturedItems1.Focus()
    End Sub
    Private Sub dgSourceItems_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSourceItems.LostFocus
        dgLostFocus(dgSourceItems)
    End Sub

    Private Sub dgManufacturedItems_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgManufacturedItems.LostFocus

        dgLostFocus(dgManufacturedItems)
    End Sub

    ''' <summary>
    ''' Filters the item list for the typed text. Name, description and SKU match on a substring,
    ''' case-insensitively. Barcode must match exactly.
    ''' </summary>
    Private Sub cmbSourceItem1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbSourceItems1.BeforeDisplayingAutoComplete
        Dim enteredText As String = cmbSourceItems1.Text.ToLower

        Dim tmpFilteredItems As New List(Of String)
        ' The name, description, barcode and SKU lists are parallel and must stay the same length
        ' and order.
        For i = 0 To sourceItemName.Count - 1
            If sourceItemName(i).ToLower.Contains(enteredText) = True OrElse _
                sourceItemDesc(i).ToLower.Contains(enteredText) = True OrElse _
                sourceItemBarcode(i).ToLower = enteredText OrElse _
                sourceItemSKU(i).ToLower.Contains(enteredText) = True Then

                tmpFilteredItems.Add(sourceItemName(i))
            End If
        Next

        e.AutoCompleteList = tmpFilteredItems
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Tells the textbox whether the selected item still matches the typed text. The other lists
    ''' are looked up by the selected name's index. That name must be in sourceItemName, since
    ''' IndexOf gives -1 otherwise and the lookup throws.
    ''' </summary>
    Private Sub sourceItemExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbSourceItems1.itemExists
        '''''''''''response has to be initialised false
        response = False


        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        ElseIf sourceItemDesc(sourceItemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        ElseIf sourceItemBarcode(sourceItemName.IndexOf(selectedItemName)).ToLower = searchItemName.ToLower Then
            response = True
            Exit Sub
        ElseIf sourceItemSKU(sourceItemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        End If

    End Sub


    Private Sub cmbManufacturedItems1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbManufacturedItems1.BeforeDisplayingAutoComplete
        Dim enteredText As String = cmbManufacturedItems1.Text.ToLower

        Dim tmpFilteredItems As New List(Of String)
        For i = 0 To manufacturedItemName.Count - 1
            If manufacturedItemName(i).ToLower.Contains(enteredText) = True OrElse _
                manufacturedItemDesc(i).ToLower.Contains(enteredText) = True OrElse _
                manufacturedItemBarcode(i).ToLower = enteredText OrElse _
                manufacturedItemSKU(i).ToLower.Contains(enteredText) = True Then

                tmpFilteredItems.Add(manufacturedItemName(i))
            End If
        Next

        e.AutoCompleteList = tmpFilteredItems
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same matching rule as the source-item check. selectedItemName must be in
    ''' manufacturedItemName.
    ''' </summary>
    Private Sub manufacturedItemExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbManufacturedItems1.itemExists
        '''''''''''response has to be initialised false
        response = False

        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        ElseIf manufacturedItemDesc(manufacturedItemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        ElseIf manufacturedItemBarcode(manufacturedItemName.IndexOf(selectedItemName)).ToLower = searchItemName.ToLower Then
            response = True
            Exit Sub
        ElseIf manufacturedItemSKU(manufacturedItemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Exit Sub
        End If

    End Sub

    Private Sub txtManufacturingExpense_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtManufacturingExpense.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            cmbSourceItems1.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim value As Decimal
            value = 0
            Decimal.TryParse(txtManufacturingExpense.Text, value)
            ' Writes the parsed number back, so text that does not parse becomes 0.
            txtManufacturingExpense.Text = value
            cmbManufacturedItems1.Focus()
        End If

    End Sub

    Private Sub txtManufacturingExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtManufacturingExpense.TextChanged
        Dim expense As Decimal
        expense = 0
        Decimal.TryParse(txtManufacturingExpense.Text, expense)

        ' Any change to the expense reruns the automatic adjustment.
        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)

    End Sub

    Private Sub cmbSourceItems1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSourceItems1.TextChanged

    End Sub

    Private Sub displayWarehouseWiseQuantity(ByVal itemName As String, ByVal dg As DataGridView)
        frmWarehouseItemAllocation.userFormForWarehouseItemAllocation = False
        frmWarehouseItemAllocation.itemName = itemName
        ' Modal dialog. Focus returns to the grid the request came from.
        frmWarehouseItemAllocation.ShowDialog(Me)
        dg.Focus()
    End Sub

    Private Sub lblWarehouseWiseQty_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWarehouseWiseQty.LinkClicked
        ' The trimmed text must equal a known item name exactly, with case sensitivity, before the
        ' allocation dialog opens.
        If sourceItemName.Contains(Trim(cmbSourceItems1.Text)) Then
            displayWarehouseWiseQuantity(Trim(cmbSourceItems1.Text), dgSourceItems)
        End If
    End Sub

    Private Sub lblWarehouseWiseQty1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWarehouseWiseQty1.LinkClicked
        If manufacturedItemName.Contains(Trim(cmbManufacturedItems1.Text)) Then
            displayWarehouseWiseQuantity(Trim(cmbManufacturedItems1.Text), dgManufacturedItems)
        End If
    End Sub

    Private Sub cmbManufacturedItems1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbManufacturedItems1.TextChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim obj As New AppReports
        obj.displayInIE("https://www.youtube.com/watch?v=CDMsrxewTHU")
    End Sub

    Private Sub txtNepaliDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            calVoucherDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim dateIsInvalid As Boolean
            dateIsInvalid = False
            Dim obj As New AppNepaliDateConvertor
            ' Setting the date fires ValueChanged, which rewrites the Nepali box from the
            ' converted date.
            calVoucherDate.Value = obj.ToAD(txtNepaliDate.Text, dateIsInvalid)
            If dateIsInvalid = True Then
                txtNepaliDate.Focus()
            Else
                cmbSourceItems1.Focus()
            End If

        End If
    End Sub

End Class
