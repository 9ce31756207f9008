' Shows one of two grids of warehouse locations for an item, chosen by
' userFormForWarehouseItemAllocation, which must be set before Load. In allocation mode every
' location gets an editable quantity, prefilled from frmCreateInventoryItem's parallel
' arrWarehouseName and arrWarehouseQty lists, or with the whole quantity on Main Location when no
' allocation is saved. After each edit the balance is recomputed, and Continue writes the nonzero
' rows back into those lists, closing with OK only when they sum to quantity. In view mode it
' lists, read-only, how many units of itemName are left today at each location that has a nonzero
' balance, with a total underneath. itemName, quantity and unitOfMeasure are read during Load, so
' they must be set beforehand.
Partial Public Class frmWarehouseItemAllocation
    ''' <summary>
    ''' Passed with message key "1327" to getErrorCode when the allocated rows do not add up to
    ''' quantity.
    ''' </summary>
    Public Const WarehouseItemAllocation_FormCode As Integer = 1060

    ''' <summary>
    ''' True selects the editable allocation mode and False the read-only stock view; Load,
    ''' CellEndEdit, findRemainingQuantity and Continue all branch on it.
    ''' </summary>
    Public userFormForWarehouseItemAllocation As Boolean
    Public itemName As String
    ''' <summary>
    ''' Total units to allocate: Continue requires the grid rows to sum exactly to this, and
    ''' findRemainingQuantity shows it minus the grid total.
    ''' </summary>
    Public quantity As Decimal
    Public unitOfMeasure As String

    ''' <summary>
    ''' Fills the grid for view mode with one row per location whose units-left figure as of now is
    ''' nonzero, Main Location first and then each warehouse table row. wQuantity keeps the raw
    ''' decimal that findRemainingQuantity sums, while displayQty holds the formatted text that is
    ''' shown.
    ''' </summary>
    Private Sub loadWarehouseNamesAndRemainingQty()
        Dim MyDB As New AppDataHelper
        Try
            MyDB.openDatabase("")

            Dim myReader As SQLite.SQLiteDataReader = Nothing
            MyDB.getWarehouseTable(myReader, False)

            dgWarehouse.Rows.Clear()
            Dim newrowid As Integer = 0

            ' Today's date in the database format is the cut-off passed to getItemUnitsLeft.
            Dim itemDate As String = MyDB.convertDateFromDisplayToSqliteFormat(Now)
            Dim qtyLeft As Decimal = 0

            'Main Location
            qtyLeft = MyDB.getItemUnitsLeft(itemName, itemDate, False, "Main Location")
            ' Main Location is queried on its own so it comes first; the test is <> 0, so a
            ' negative balance still gets a row.
            If qtyLeft <> 0 Then
                newrowid = dgWarehouse.Rows.Add()
                dgWarehouse.Rows(newrowid).Cells("wName").Value = "Main Location"
                dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = qtyLeft
                dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, qtyLeft, True, "", "", False, False)
            End If

            Do While (myReader.Read())
                Dim wName As String
                wName = myReader("w_name")
                ' Main Location was already handled above, so skipping it here keeps it from
                ' appearing twice if the warehouse table contains it.
                If wName = "Main Location" Then Continue Do

                'Find qty left
                qtyLeft = MyDB.getItemUnitsLeft(itemName, itemDate, False, wName)
                If qtyLeft <> 0 Then
                    newrowid = dgWarehouse.Rows.Add()
                    dgWarehouse.Rows(newrowid).Cells("wName").Value = wName
                    dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = qtyLeft
                    dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, qtyLeft, True, "", "", False, False)
                End If
            Loop

        Catch ex As Exception
            ' Any failure is logged and the grid keeps the rows added before the error; Finally
            ' still closes the database.
            Dim objWriter As New LogFile
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            MyDB.closeDatabase()
        End Try

        ' Selecting column 1 of the first row gives the grid a starting cell; this is skipped when
        ' no location had stock.
        If dgWarehouse.Rows.Count > 0 Then
            dgWarehouse.CurrentCell = dgWarehouse.Rows(0).Cells(1)
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid for allocation mode with every location, Main Location first, using the
    ''' allocation saved in frmCreateInventoryItem as starting values. Example: with no saved lists
    ''' and quantity 10, Main Location gets 10 and every other warehouse 0. With saved names {"Store
    ''' A"} and quantities {4}, Main Location gets 0 and Store A gets 4.
    ''' </summary>
    Private Sub loadWarehouseNames()
        Dim IsArrayBlank As Boolean
        ' Nothing here means no allocation has been saved yet.
        IsArrayBlank = IsNothing(frmCreateInventoryItem.arrWarehouseName)

        Dim MyDB As New AppDataHelper
        Try
            MyDB.openDatabase("")

            Dim myReader As SQLite.SQLiteDataReader = Nothing
            MyDB.getWarehouseTable(myReader, False)

            dgWarehouse.Rows.Clear()
            Dim newrowid As Integer = 0

            'Do main location
            newrowid = dgWarehouse.Rows.Add()
            dgWarehouse.Rows(newrowid).Cells("wName").Value = "Main Location"
            ' With no saved allocation (Nothing or an empty list), the whole quantity defaults to
            ' Main Location, so the balance starts at zero.
            If IsArrayBlank Then
                dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = quantity
                dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, quantity, True, "", "", False, False)
            Else
                If frmCreateInventoryItem.arrWarehouseName.Count = 0 Then
                    dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = quantity
                    dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, quantity, True, "", "", False, False)
                Else
                    Dim mainLocationIndex As Integer = -1
                    If Not IsArrayBlank Then
                        mainLocationIndex = frmCreateInventoryItem.arrWarehouseName.IndexOf("Main Location")
                    End If
                    ' Main Location's amount is read from arrWarehouseQty at the same index as its
                    ' name; a value that fails to parse leaves qty at 0.
                    If Not mainLocationIndex = -1 Then
                        Dim qty As Decimal
                        qty = 0
                        Decimal.TryParse(frmCreateInventoryItem.arrWarehouseQty(mainLocationIndex), qty)
                        dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = qty
                        dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, qty, True, "", "", False, False)
                    Else
                        dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = 0
                        dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, 0, True, "", "", False, False)
                    End If
                End If
            End If

            'Do rest of locations
            Do While (myReader.Read())
                Dim wName As String
                wName = myReader("w_name")
                ' Skipped so Main Location stays only as the first row added above.
                If wName = "Main Location" Then Continue Do

                newrowid = dgWarehouse.Rows.Add()

                dgWarehouse.Rows(newrowid).Cells("wName").Value = wName

                ' IndexOf on the saved names pairs each warehouse with its saved quantity. Names
                ' not found, and all names when no list exists, get 0.
                Dim Index As Integer = -1
                If Not IsArrayBlank Then
                    Index = frmCreateInventoryItem.arrWarehouseName.IndexOf(wName)
                End If

                If Not Index = -1 Then
                    Dim qty As Decimal
                    qty = 0
                    Decimal.TryParse(frmCreateInventoryItem.arrWarehouseQty(Index), qty)
                    dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = qty
                    dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, qty, True, "", "", False, False)
                Else
                    dgWarehouse.Rows(newrowid).Cells("wQuantity").Value = 0
                    dgWarehouse.Rows(newrowid).Cells("displayQty").Value = MyDB.convertDecimalUnitsToHyphen(itemName, 0, True, "", "", False, False)
                End If
            Loop

        Catch ex As Exception
            Dim objWriter As New LogFile
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            MyDB.closeDatabase()
        End Try

        If dgWarehouse.Rows.Count > 0 Then
            dgWarehouse.CurrentCell = dgWarehouse.Rows(0).Cells(1)
        End If
    End Sub

    ''' <summary>
    ''' Cancel button and Exit menu both set Cancel as the dialog result, then hide, close and
    ''' dispose the form. frmCreateInventoryItem's lists are left as they were.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Control text is translated first, then the grid is loaded and its columns configured for the
    ''' mode. Allocation mode makes only wQuantity editable and hides displayQty; view mode hides
    ''' the raw wQuantity and shows the formatted displayQty.
    ''' </summary>
    Private Sub frmWarehouseItemAllocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        loadControlsLanguage(Me)

        dgWarehouse.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgWarehouse.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        If userFormForWarehouseItemAllocation Then
            loadWarehouseNames()
            lblAllocationNote.Text = String.Format(convertToSecondryLanguage("allocation_of_{0}"), itemName) & vbCrLf & String.Format(convertToSecondryLanguage("for_{0}_{1}"), quantity, unitOfMeasure)
            dgWarehouse.Columns("wQuantity").ReadOnly = False
            dgWarehouse.Columns("displayQty").Visible = False

        Else
            ' In view mode the total label is filled once here; in allocation mode the balance
            ' label first appears after a cell edit.
            loadWarehouseNamesAndRemainingQty()
            lblAllocationNote.Text = String.Format(convertToSecondryLanguage("selected_item_{0}"), itemName)
            dgWarehouse.Columns("wQuantity").ReadOnly = True
            dgWarehouse.Columns("wQuantity").Visible = False
            dgWarehouse.Columns("displayQty").Visible = True

            findRemainingQuantity()
        End If
        dgWarehouse.Columns("displayQty").ReadOnly = True
        ' The name column header is built from a label stored in the application settings.
        dgWarehouse.Columns("wName").HeaderText = String.Format(convertToSecondryLanguage("{0}_name"), My.MySettings.Default.ItemTable_Warehouse)

        dgWarehouse.Focus()
    End Sub

    ''' <summary>
    ''' Sums wQuantity over all rows, treating unparseable cells as 0. In allocation mode it shows
    ''' quantity minus that sum: quantity 10 with rows 6 and 3 gives a balance of 1, and a balance
    ''' of 0 clears the label. In view mode it shows the sum formatted through the database helper.
    ''' </summary>
    Private Sub findRemainingQuantity()
        Dim total As Decimal = 0
        Dim i As Integer
        For i = 0 To dgWarehouse.Rows.Count - 1

            Dim qty As Decimal = 0
            Decimal.TryParse(dgWarehouse.Rows(i).Cells("wQuantity").Value, qty)

            total = total + qty

        Next

        If userFormForWarehouseItemAllocation Then
            Dim balance As Decimal = quantity - total
            If balance <> 0 Then
                lblRemainingQuantity.Text = String.Format(convertToSecondryLanguage("balance_{0}"), balance)
            Else
                lblRemainingQuantity.Text = ""
            End If

        Else
            Dim MyDB As New AppDataHelper
            Try
                MyDB.openDatabase("")
                lblRemainingQuantity.Text = String.Format(convertToSecondryLanguage("total_{0}"), MyDB.convertDecimalUnitsToHyphen(itemName, total, True, "", "", False, False))
            Catch ex As Exception

            Finally
                ' A failure while formatting is swallowed and the label keeps its previous text;
                ' the database is still closed.
                MyDB.closeDatabase()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In allocation mode, cell text that is not a valid decimal is reset to 0 before the balance
    ''' is recomputed, so later sums never meet bad text. The row is taken from the current cell
    ''' address rather than from e.RowIndex.
    ''' </summary>
    Private Sub dgWarehouse_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgWarehouse.CellEndEdit

        If userFormForWarehouseItemAllocation Then
            Dim rIndex As Integer = dgWarehouse.CurrentCellAddress.Y

            Dim tmp As Decimal = 0
            If Not Decimal.TryParse(dgWarehouse.Rows(rIndex).Cells("wQuantity").Value, tmp) Then
                dgWarehouse.Rows(rIndex).Cells("wQuantity").Value = 0
            End If

            findRemainingQuantity()
        End If

    End Sub

    ''' <summary>
    ''' Focus changes are forwarded to the shared dgGotFocus and dgLostFocus helpers.
    ''' </summary>
    Private Sub dgWarehouse_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgWarehouse.GotFocus
        dgGotFocus(dgWarehouse)
    End Sub

    ''' <summary>
    ''' Shift+Enter moves up to the previous row's quantity cell, or from the first row to the
    ''' Cancel button, and marks the key handled. Plain Enter on the last row moves focus to
    ''' Continue; on other rows the grid handles Enter itself.
    ''' </summary>
    Private Sub dgWarehouse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgWarehouse.KeyDown
        If IsNothing(dgWarehouse.CurrentRow) Then
            Exit Sub
        End If

        ' Comparing Modifiers to Keys.Shift requires Shift alone, so Ctrl+Shift+Enter does not
        ' match.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Try
                Dim colIndex As Integer
                Dim rowIndex As Integer

                rowIndex = dgWarehouse.CurrentCell.RowIndex
                colIndex = dgWarehouse.CurrentCell.ColumnIndex

                If rowIndex > 0 Then
                    dgWarehouse.CurrentCell = dgWarehouse.Rows(rowIndex - 1).Cells("wQuantity")

                ElseIf rowIndex = 0 Then
                    cmdCancel.Focus()
                End If

            Catch ex As Exception
                Dim objWriter As New LogFile
                objWriter.writeExceptionToLogFile(ex)
            End Try

            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then
            If dgWarehouse.CurrentRow.Index = dgWarehouse.Rows.Count - 1 Then
                cmdContinue.Focus()
            End If

        End If

    End Sub

    Private Sub dgWarehouse_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgWarehouse.LostFocus
        dgLostFocus(dgWarehouse)
    End Sub

    ''' <summary>
    ''' In allocation mode, rebuilds frmCreateInventoryItem's two parallel lists from the grid,
    ''' keeping only nonzero rows so names and quantities stay index-aligned. It accepts only when
    ''' their sum equals quantity: quantity 10 with rows 6, 0 and 4 stores two entries and closes
    ''' with OK, while rows 6 and 3 show message 1327 and return focus to the grid. The lists are
    ''' replaced before the total check, so a rejected attempt still leaves them holding the grid's
    ''' current values.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click, ContinueToolStripMenuItem.Click
        If userFormForWarehouseItemAllocation Then
            Dim total As Decimal = 0
            With frmCreateInventoryItem
                .arrWarehouseName = Nothing
                .arrWarehouseQty = Nothing
                .arrWarehouseName = New ArrayList
                .arrWarehouseQty = New ArrayList

                Dim i As Integer
                For i = 0 To dgWarehouse.Rows.Count - 1
                    Dim qty As Decimal = 0
                    Decimal.TryParse(dgWarehouse.Rows(i).Cells("wQuantity").Value, qty)
                    If Not qty = 0 Then
                        .arrWarehouseName.Add(dgWarehouse.Rows(i).Cells("wName").Value)
                        .arrWarehouseQty.Add(qty)
                        total = total + qty
                    End If
                Next
            End With

            If total = quantity Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Hide()
                Me.Close()
                Me.Dispose()
            Else
                MsgBox(String.Format(convertToSecondryLanguage("1327"), quantity) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1327", WarehouseItemAllocation_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                dgWarehouse.Focus()
            End If

        Else
            ' View mode has nothing to save, so Continue just closes with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub frmWarehouseItemAllocation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing is handed to the shared adjustForm helper with the flags shown.
        adjustForm(Me, False, True)
    End Sub
End Class
