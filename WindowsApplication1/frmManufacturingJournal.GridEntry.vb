' Handles keyboard-driven entry of items into two grids on the manufacturing journal form, a
' source grid of components and a grid of manufactured output, and recomputes costs across them.
' Enter in an item textbox can create an unknown item and then appends a prefilled row to the
' matching grid. Enter and Shift+Enter inside a grid move the cursor forward or backward over
' visible cells through gridEnterPressFunc, and open a batch dialog on batch columns when batch
' tracking is on. adjustValuesAutomatically spreads total component cost plus manufacturing
' expense over the output rows by the percentage each row holds in its discount column.
' Output-grid column names carry a "mfg" prefix, and each database lookup opens its own
' AppDataHelper and closes it in Finally.
Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a "Units Left" label and passes the stock as of now back through unitsLeft. Both
    ''' outputs are reset before the Try, so on a failure the error is logged and the label stays
    ''' empty, while unitsLeft stays 0 unless the stock lookup had already succeeded.
    ''' </summary>
    Private Function returnUnitsLeft(ByVal itemName As String, ByRef unitsLeft As Decimal) As String
        returnUnitsLeft = ""
        unitsLeft = 0
        Dim tmpDataHelper As New AppDataHelper
        Try
            tmpDataHelper.openDatabase("")
            unitsLeft = tmpDataHelper.getItemUnitsLeft(itemName, tmpDataHelper.convertDateFromDisplayToSqliteFormat(Now), False, "")
            returnUnitsLeft = "Units Left: " & tmpDataHelper.convertDecimalUnitsToHyphen(itemName, unitsLeft, True, "", "", False, False)
        Catch ex As Exception
            Dim errLogger As New LogFile
            errLogger.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            tmpDataHelper.closeDatabase()
        End Try
    End Function

    ''' <summary>
    ''' Appends one row for itemName to either grid and prefills it. dgType is the column-name
    ''' prefix, so the manufactured grid uses "mfgqty" and "mfgrate", while the source grid uses
    ''' "qty" and "rate".
    ''' </summary>
    Private Sub addItemToGrid(ByRef dg As DataGridView, ByVal itemName As String)
        Dim dgType = ""       'this will be either "mfg" or "" for manufactured grid or source grid respectively
        If dg.Name = dgManufacturedItems.Name Then dgType = "mfg"

        Dim n As Integer = dg.Rows.Add()
        dg.Rows(n).Cells(dgType & "item").Value = itemName

        If enableWarehouse Then
            Dim cboWarehouse As DataGridViewComboBoxCell = dg.Rows(n).Cells(dgType & "warehouse")
            Dim tmpStr As String = ""
            ' An empty or "ALL" warehouse permission falls back to the user's default warehouse
            ' setting. Any other value is the single warehouse the user is restricted to.
            If permittedWarehouse = "" OrElse permittedWarehouse.ToUpper = "ALL" Then
                tmpStr = My.MySettings.Default.TransactionSettings_DefaultWarehouseForCreatingInvoice
            Else
                tmpStr = permittedWarehouse
            End If
            ' The chosen warehouse is used only if the combo cell lists it, and otherwise the row
            ' gets "Main Location". A combo cell whose value is not among its Items reports a data
            ' error.
            If tmpStr <> "" AndAlso cboWarehouse.Items.Contains(tmpStr) Then
                dg.Rows(n).Cells(dgType & "warehouse").Value = tmpStr
            Else
                dg.Rows(n).Cells(dgType & "warehouse").Value = "Main Location"
            End If
        End If

        ' Quantity starts at "0", and the display quantity below is derived from that cell rather
        ' than from a literal.
        dg.Rows(n).Cells(dgType & "qty").Value = "0"

        Dim tmpDataHelper As New AppDataHelper
        Try
            tmpDataHelper.openDatabase("")
            dg.Rows(n).Cells(dgType & "displayQty").Value = tmpDataHelper.convertDecimalUnitsToHyphen(itemName, dg.Rows(n).Cells(dgType & "qty").Value, False, "", "", False, False)
            ' Source rows get a starting rate. With the rate-preference setting on and positive
            ' stock, the rate is average inventory cost, so a value of 500 over 20 units gives 25.
            ' With stock at zero or below, or with the setting off, the previous purchase price is
            ' used, which also keeps the division away from zero stock.
            If dg.Name.Contains("dgSourceItems") Then
                If My.MySettings.Default.TransactionSetting_MfgJurnalRatePreference Then
                    Dim currentIStock As Decimal = tmpDataHelper.getItemUnitsLeft(itemName, tmpDataHelper.convertDateFromDisplayToSqliteFormat(Now), False, "")     'this will be used to determine rate of items. If present stock>0 then use stock balance otherwise use previous purchase rate.
                    If currentIStock <= 0 Then
                        dg.Rows(n).Cells(dgType & "rate").Value = Format(tmpDataHelper.getPreviousPurchasePriceGivenItemName(itemName, "", True), decimalFormat)
                    Else
                        Dim currentIValue As Decimal = tmpDataHelper.getItemInvValue(itemName, tmpDataHelper.convertDateFromDisplayToSqliteFormat(Now), False)
                        dg.Rows(n).Cells(dgType & "rate").Value = Format(currentIValue / currentIStock, decimalFormat)
                    End If
                Else
                    dg.Rows(n).Cells(dgType & "rate").Value = Format(tmpDataHelper.getPreviousPurchasePriceGivenItemName(itemName, "", True), decimalFormat)
                End If
            Else
                dg.Rows(n).Cells(dgType & "rate").Value = "0"
            End If
            If dg.Name.Contains("dgManufacturedItems") Then
                ' The first output row takes the whole 100 percent share and later rows take 0.
                ' This keeps the total at 100, which adjustValuesAutomatically requires unless it
                ' runs silently.
                If n = 0 Then dg.Rows(n).Cells(dgType & "discount").Value = "100" Else dg.Rows(n).Cells(dgType & "discount").Value = "0"
                dg.Rows(n).Cells(dgType & "value").Value = "0"
            End If
        Catch ex As Exception
            Dim logger As New LogFile
            logger.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            tmpDataHelper.closeDatabase()
        End Try

        ' Moves the cursor on the last row to the first cell needing input: batch when batch
        ' expiry is on, else warehouse when warehouses are enabled, else display quantity. A
        ' failure here is only logged, so the row already added stays.
        Try
            If My.MySettingsProperty.Settings.ItemTable_EnableBatchExpiry Then
                dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(dgType & "batch")
            Else
                If enableWarehouse Then dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(dgType & "warehouse") Else dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(dgType & "displayQty")
            End If
        Catch ex As Exception
            Dim errorLogger As New LogFile
            errorLogger.writeExceptionToLogFile(ex)
        End Try

        dg.Focus()

    End Sub

    ''' <summary>
    ''' Asks before creating an item, and on No only returns focus. On OK it reloads the item list
    ''' and restores the name, so the caller's second membership test can find the new item.
    ''' </summary>
    Private Sub createNewItem(ByVal itemName As String, ByVal cmb As clsCustomAutoCompleteTextbox)
        If MsgBox(convertToSecondryLanguage("1259"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("Query")) = MsgBoxResult.No Then
            cmb.Focus()
            Exit Sub
        End If
        sendAnalytics("Transactions", "AddItem", "")
        frmCreateInventoryItem.txtItemName.Text = itemName
        frmCreateInventoryItem.txtQuantity.Text = CStr(0)
        If frmCreateInventoryItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            fillItemListBox()
            cmb.Text = itemName
            cmb.Focus()
        Else
            cmb.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Routes keys from either item textbox. Escape, or Enter on an empty box, moves forward to
    ''' narration for the output box or to manufacturing expense for the source box. Shift+Enter
    ''' moves backward instead.
    ''' </summary>
    Private Sub cmbKeyDown(ByVal dg As DataGridView, ByRef e As KeyEventArgs, ByVal cmb As clsCustomAutoCompleteTextbox)
        If e.KeyCode = Keys.Escape Then
            If cmb.Name = cmbManufacturedItems1.Name Then
                txtNarration.Focus()
            ElseIf cmb.Name = cmbSourceItems1.Name Then
                txtManufacturingExpense.Focus()
            End If
        ElseIf e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            'shift enter pressed 
            If cmb.Name = cmbManufacturedItems1.Name Then
                txtManufacturingExpense.Focus()
            ElseIf cmb.Name = cmbSourceItems1.Name Then
                calVoucherDate.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            cmb.Text = Trim(cmb.Text)
            If cmb.Text = "" Then
                If cmb.Name = cmbManufacturedItems1.Name Then
                    txtNarration.Focus()
                ElseIf cmb.Name = cmbSourceItems1.Name Then
                    txtManufacturingExpense.Focus()
                End If
                Exit Sub
            End If

            ' Both item boxes check the same sourceItemName list. An unknown name goes through
            ' createNewItem first, and the second test below adds a row only if the name is now
            ' known, so declining creation adds nothing.
            If Not sourceItemName.Contains(cmb.Text) Then
                createNewItem(cmb.Text, cmb)
            End If

            If sourceItemName.Contains(cmb.Text) Then
                addItemToGrid(dg, cmb.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles navigation, row deletion and the warehouse quantity popup inside either grid. It
    ''' does nothing when the grid has no current row.
    ''' </summary>
    Private Sub dgKeyDown(ByVal dg As DataGridView, ByRef e As KeyEventArgs, ByVal cmb As clsCustomAutoCompleteTextbox)
        If IsNothing(dg.CurrentRow) Then Exit Sub
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Try
                Dim cellCurrentRow As Integer = dg.CurrentCell.RowIndex
                Dim cellCurrentCol As Integer = dg.CurrentCell.ColumnIndex
                ' gridEnterPressFunc moves the ByRef column on every call, so repeated calls step
                ' backward past hidden cells. The counter stops the loop after eleven failed
                ' calls, so a run of hidden or failing cells cannot spin forever.
                Dim i As Integer = 0
                While Not gridEnterPressFunc(cellCurrentRow, cellCurrentCol, False, dg, cmb)
                    'do nothing while cell is not an editable cell
                    i = i + 1
                    If i > 10 Then Exit While
                End While
            Catch ex As Exception
                Dim logger As New LogFile
                logger.writeExceptionToLogFile(ex)
            End Try
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on the output grid's share or value cell, or on the source grid's rate or
            ' value cell, is taken as the end of a row. The user is asked whether to add another
            ' item: Yes returns to the item box, and No moves on to the next field.
            Dim doConfirm As Boolean = False
            If dg.Name = dgManufacturedItems.Name Then
                If dg.CurrentRow.Cells("mfgdiscount").Selected OrElse dg.CurrentRow.Cells("mfgvalue").Selected Then doConfirm = True
            ElseIf dg.Name = dgSourceItems.Name Then
                If dg.CurrentRow.Cells("value").Selected OrElse dg.CurrentRow.Cells("rate").Selected Then doConfirm = True
            End If
            If doConfirm Then
                If MsgBox(convertToSecondryLanguage("1260"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("continue")) = MsgBoxResult.Yes Then
                    cmb.Focus()
                Else
                    If dg.Name.Contains(dgSourceItems.Name) Then txtManufacturingExpense.Focus() Else If dg.Name.Contains(dgManufacturedItems.Name) Then txtNarration.Focus()
                End If
            Else
                Try
                    Dim cellCurrentRow As Integer = dg.CurrentCell.RowIndex
                    Dim cellCurrentCol As Integer = dg.CurrentCell.ColumnIndex
                    ' With batch tracking on, Enter on a batch column opens frmBatchDetail for
                    ' that row's item and voucher, with isManufacturing marking which grid it came
                    ' from. Cancel keeps the cursor in place. OK adds one to the column before the
                    ' loop adds another, so from a batch column at 2 the cursor lands on column 4
                    ' if it is visible.
                    If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                        If dg.Columns(cellCurrentCol).Name = "batch" Then
                            'prompt for batch
                            frmBatchDetail.allowAddingNewBatch = True
                            frmBatchDetail.baseGridRowIndex = cellCurrentRow
                            frmBatchDetail.itemName = dg.Rows(cellCurrentRow).Cells("item").Value
                            frmBatchDetail.v_id = edit_voucher_no
                            frmBatchDetail.isManufacturing = False
                            If frmBatchDetail.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                cellCurrentCol += 1 'Proceed towards next cell only if dialog result was OK
                            Else
                                Exit Sub
                            End If
                        ElseIf dg.Columns(cellCurrentCol).Name = "mfgbatch" Then
                            frmBatchDetail.allowAddingNewBatch = True
                            frmBatchDetail.baseGridRowIndex = cellCurrentRow
                            frmBatchDetail.itemName = dg.Rows(cellCurrentRow).Cells("mfgitem").Value
                            frmBatchDetail.v_id = edit_voucher_no
                            frmBatchDetail.isManufacturing = True
                            If frmBatchDetail.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                cellCurrentCol += 1 'Proceed towards next cell only if dialog result was OK
                            Else
                                Exit Sub
                            End If
                        End If
                    End If

                    Dim i As Integer = 0
                    While Not gridEnterPressFunc(cellCurrentRow, cellCurrentCol, True, dg, cmb)
                        'do nothing while cell is not an editable cell
                        i = i + 1
                        If i > 10 Then Exit While
                    End While
                Catch ex As Exception
                    Dim logger As New LogFile
                    logger.writeExceptionToLogFile(ex)
                End Try
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            ' Delete removes the current row unless it is the new-row placeholder, then recomputes
            ' both grids non-silently. Because of that, the share-total message can appear after a
            ' deletion. Handled stays False so the grid still sees the key.
            If dg.CurrentRow.Index = -1 Then Exit Sub
            If Not dg.CurrentRow.IsNewRow Then
                dg.Rows.RemoveAt(dg.CurrentRow.Index)
                adjustValuesAutomatically(dgSourceItems, dgManufacturedItems)
                e.Handled = False
            End If
        ElseIf e.Modifiers = Keys.Alt AndAlso e.KeyCode = Keys.F1 Then
            ' Alt+F1 reads the item name from column 0 of the current row, which is the item
            ' column in both grids.
            Dim itemName As String = dg.Rows(dg.CurrentCell.RowIndex).Cells(0).Value
            displayWarehouseWiseQuantity(itemName, dg)
        End If
    End Sub

    Private Function gridEnterPressFunc(ByRef currentCellRow As Integer, ByRef currentCellCol As Integer, ByVal isEnterOnly As Boolean, ByVal dg As DataGridView, ByVal cmb As clsCustomAutoCompleteTextbox) As Boolean
        'returns TRUE or FALSE depending on if the cell is editable or not.
        'if false, the dg cell was not changed. in this case recall this function unless return value is true .... 
        'if function recalled, update row and col values accordingly. 
        'this function takes cursor to next editable cell (while pressing enter) or previous editable cell (while pressing shift+enter)
        Try
            ' Forward movement stays within the current row. At the last column the condition
            ' fails and the function falls through to return True without moving, which ends the
            ' caller's loop. For example, from column 3 with column 4 hidden, the first call fails
            ' at 4 and the next one lands on 5.
            If isEnterOnly Then
                If currentCellRow < dg.Rows.Count AndAlso currentCellCol + 1 < dg.ColumnCount Then
                    'move to following cells
                    currentCellCol = currentCellCol + 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                'implement shift+enter
                'move to previous cell
                If currentCellRow >= 0 AndAlso currentCellCol > 0 Then
                    currentCellCol = currentCellCol - 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow > 0 AndAlso currentCellCol = 0 Then
                    currentCellRow = currentCellRow - 1
                    currentCellCol = dg.ColumnCount - 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow = 0 AndAlso currentCellCol = 0 Then
                    cmb.Focus()
                    Return True
                End If
            End If
            Return True
        Catch ex As Exception
            Dim logger As New LogFile
            logger.writeExceptionToLogFile(ex)
            ' An exception returns False, so the caller retries from the updated position until
            ' its counter runs out.
            Return False
        End Try
    End Function

    Private Function adjustValuesAutomatically(ByRef dgSource As DataGridView, ByRef dgMfg As DataGridView, Optional silent As Boolean = False) As Boolean
        'This function adjusts rate in dgSource (based on its values) as well as value, rate, discount in dgMfg. It will ask user to change any irregular discount values.
        Try
            ' The first pass writes back each share as its absolute value, so -30 becomes 30, and
            ' then sums the shares. The balance percentage shows what remains of 100.
            Dim totalDiscount As Decimal = 0
            For i As Integer = 0 To dgMfg.RowCount - 1
                Dim discount As Decimal = 0
                Decimal.TryParse(dgMfg.Rows(i).Cells("mfgdiscount").Value, discount)
                If discount < 0 Then discount = discount * -1
                dgMfg.Rows(i).Cells("mfgdiscount").Value = discount
                If discount > 0 Then totalDiscount += discount
            Next
            txtBalancePercentage.Text = Format(100 - totalDiscount, decimalFormat)

            ' When not silent, a share total other than 100 shows a message and returns False
            ' before any value or rate is recalculated. Silent calls carry on with whatever total
            ' there is.
            If silent = False Then
                If totalDiscount <> 100 Then
                    MsgBox(convertToSecondryLanguage("1261") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1261", ManufacturingJournal_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    Return False
                End If
            End If

            Dim totalValueOfParts As Decimal = 0
            ' Each source row's value is quantity times rate. A non-numeric cell makes CType
            ' throw, which goes to the Catch, and rows already recalculated keep their new values.
            For i As Integer = 0 To dgSource.RowCount - 1
                dgSource.Rows(i).Cells("value").Value = Format(CType(dgSource.Rows(i).Cells("qty").Value, Decimal) * CType(dgSource.Rows(i).Cells("rate").Value, Decimal), decimalFormat)
                totalValueOfParts += CType(dgSource.Rows(i).Cells("value").Value, Decimal)
            Next
            txtCostOfComponents.Text = totalValueOfParts.ToString("c", cur)

            Dim mfgExpense As Decimal = 0
            ' Text that does not parse as a manufacturing expense counts as 0. The expense is
            ' added to component cost to give the total to distribute.
            Decimal.TryParse(txtManufacturingExpense.Text, mfgExpense)
            totalValueOfParts = totalValueOfParts + mfgExpense

            txtTotalValue.Text = totalValueOfParts.ToString("c", cur)

            Dim totalValueAdded As Decimal = 0

            ' Each output row gets its share percent of the total as its value, and rate is that
            ' value divided by quantity. For example, components 900 plus expense 100 give 1000,
            ' and a 60 percent share on quantity 4 gives value 600 and rate 150. A zero quantity
            ' or zero share sets both to 0, which avoids dividing by zero.
            For i As Integer = 0 To dgMfg.RowCount - 1
                'update value and discount 
                If dgMfg.Rows(i).Cells("mfgqty").Value = 0 OrElse dgMfg.Rows(i).Cells("mfgdiscount").Value = 0 Then
                    dgMfg.Rows(i).Cells("mfgrate").Value = 0
                    dgMfg.Rows(i).Cells("mfgvalue").Value = 0
                Else
                    dgMfg.Rows(i).Cells("mfgrate").Value = Format((totalValueOfParts * CType(dgMfg.Rows(i).Cells("mfgdiscount").Value, Decimal) / 100) / dgMfg.Rows(i).Cells("mfgqty").Value, decimalFormat)
                    Dim x As Decimal = totalValueOfParts * CType(dgMfg.Rows(i).Cells("mfgdiscount").Value, Decimal) / 100
                    dgMfg.Rows(i).Cells("mfgvalue").Value = Format(x, decimalFormat)
                    totalValueAdded += x
                End If
            Next
            ' The balance amount is the total minus what was allocated, so shares of 60 and 40
            ' leave 0.
            txtBalanceAmount.Text = Format(totalValueOfParts - totalValueAdded, decimalFormat)
            Return True
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1262") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1262", ManufacturingJournal_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Aligns columns by position, so it depends on the first three columns after index 0 being
    ''' numeric.
    ''' </summary>
    Private Sub setupRightAlign(ByVal dg As DataGridView)
        dg.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Hides both autocomplete popups when the form loses activation, so they do not stay over
    ''' other windows.
    ''' </summary>
    Private Sub frmManufacturingJournal_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        cmbSourceItems1.DoHideAuto()
        cmbManufacturedItems1.DoHideAuto()
    End Sub

    Private Sub frmManufacturingJournal_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Manufacturing_Journal_help.htm")
    End Sub
End Class
