''' <summary>
''' Shows how much stock of an inventory item is left as of now, with its unit, average rate and
''' total value, found either by item or by batch or brand text. On load the form checks permission,
''' builds the grid columns (adjustDG), then fills the parallel item lists and the batch and brand
''' maps (fillServiceAndItemListBox), which feed the autocomplete and the search.
''' cmdSearchInItems_Click sends control to fillGrid, either once for the typed item or once per
''' matching batch or brand key, and clearPreviousRows decides whether each call resets the grid.
''' From the grid, Enter opens a warehouse, batch detail or history dialog, depending on settings.
''' </summary>
Public Class frmItemStockLevel
    '*****************************************************************
    'Type: Form
    'Name: frmItemStockLevel
    'Use: To show stock level of  items and their current value using stock inout method.'
    '***************************************************************************************
    Public Const ItemStockLevel_FormCode As Integer = 1001

    ''' <summary>
    ''' These four lists run in parallel: index i in each of them describes the same item, in reader
    ''' order. fillServiceAndItemListBox must add to all four together, and the search code reads
    ''' them by shared index.
    ''' </summary>
    Private itemName As New List(Of String)
    Private itemDesc As New List(Of String)
    Private itemBarcode As New List(Of String)
    Private itemSKU As New List(Of String)

    'Warehouse on/off flag
    Private isWarehouseOn As Boolean = False

    'batch hashmap
    Private itemBatchHashMap As New Hashtable(New Dictionary(Of String, ArrayList))

    'Brand hashmap
    Private itemBrandHashMap As New Hashtable(New Dictionary(Of String, ArrayList))

    ''' <summary>
    ''' Holds the text of the last batch-mode search. It is reset on every search and on every mode
    ''' switch, and it is passed to the history and batch detail dialogs only while batch mode is
    ''' checked.
    ''' </summary>
    Private batchToSearch As String = ""

    ''' <summary>
    ''' Reloads the item lists and maps from the database. Null or DBNull description, barcode and
    ''' SKU values are stored as "", so the later ToLower calls never meet Nothing. Any error is
    ''' logged, and the Finally block closes the database even on failure.
    ''' </summary>
    Public Sub fillServiceAndItemListBox()
        Dim appDB As New AppDataHelper
        Try
            appDB.openDatabase("")
            ' All four lists are cleared at once so that their lengths and indices stay aligned.
            itemName.Clear()
            itemDesc.Clear()
            itemBarcode.Clear()
            itemSKU.Clear()

            Dim iReader As SQLite.SQLiteDataReader = Nothing
            appDB.getInventoryItemsListWithItemDescBarcodeSKU(iReader, False)
            ' Each reader row adds exactly one entry to each of the four lists.
            While iReader.Read()
                itemName.Add(iReader.Item("item"))
                If IsDBNull(iReader.Item("item_desc")) = False AndAlso IsNothing(iReader.Item("item_desc")) = False Then
                    itemDesc.Add(iReader.Item("item_desc"))
                Else
                    itemDesc.Add("")
                End If

                If IsDBNull(iReader.Item("barcode")) = False AndAlso IsNothing(iReader.Item("barcode")) = False Then
                    itemBarcode.Add(iReader.Item("barcode"))
                Else
                    itemBarcode.Add("")
                End If

                If IsDBNull(iReader.Item("sku")) = False AndAlso IsNothing(iReader.Item("sku")) = False Then
                    itemSKU.Add(iReader.Item("sku"))
                Else
                    itemSKU.Add("")
                End If
            End While
            ' The autocomplete starts from the full name list. BeforeDisplayingAutoComplete
            ' replaces it with a filtered list each time before it is shown.
            cmbInventoryItem1.AutoCompleteList = itemName

            ' fillGrid uses the keys of these maps as item names. Each value is an ArrayList of
            ' batch or brand strings.
            itemBatchHashMap = appDB.getItemBatchHashMap
            itemBrandHashMap = appDB.getItemBrandHashMap

        Catch ex As Exception
            Dim objWriter As New LogFile()
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDB.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the selected suggestion matches the typed text. Name, description and SKU
    ''' match by case-insensitive substring, but the barcode must match in full: for the text
    ''' "ab12", the barcode "AB12" matches and "AB123" does not. The other fields are found through
    ''' the position of selectedItemName in itemName, which depends on the lists staying aligned.
    ''' </summary>
    Private Sub itemExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbInventoryItem1.itemExists
        response = False

        ' The checks run in order, and the first one that matches sets response.
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf itemDesc(itemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf itemBarcode(itemName.IndexOf(selectedItemName)).ToLower = searchItemName.ToLower Then
            response = True
        ElseIf itemSKU(itemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub

    Private Sub cmbInventoryItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsItemSelectedEventArgs) Handles cmbInventoryItem1.ItemSelected

    End Sub
    ''' <summary>
    ''' Uses the same rules as itemExistsOrNot. For example, the text "mil" lists "Milk" by its name
    ''' and also "Oil" if Oil's description is "mild". Results keep the order of itemName. Empty
    ''' text matches every item, because Contains("") is True.
    ''' </summary>
    Private Sub cmbInventoryItem1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbInventoryItem1.BeforeDisplayingAutoComplete
        'search the given text in case insensitive way in item name, item desc, barcode and sku list
        Dim searchItemName = cmbInventoryItem1.Text.ToLower
        Dim lst As New List(Of String)
        Dim i As Integer = 0
        For i = 0 To itemName.Count - 1
            If (itemName(i).ToLower.Contains(searchItemName) = True OrElse itemDesc(i).ToLower.Contains(searchItemName) OrElse _
                itemBarcode(i).ToLower = searchItemName OrElse itemSKU(i).ToLower.Contains(searchItemName)) Then
                lst.Add(itemName.Item(i))
            End If
        Next
        e.AutoCompleteList = lst
        ' Preselects the first suggestion.
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shift+Enter moves focus back to the item radio button and suppresses the key. Plain Enter
    ''' runs the search as if the button were clicked, with Nothing passed for the event args.
    ''' </summary>
    Private Sub cmbInventoryItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbInventoryItem1.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            rdoSearchByItem.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSearchInItems_Click(sender, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Reached from cmdSearchInItems_Click in item mode. Only an exact, case-sensitive name found
    ''' in itemName fills the grid. It then selects the single row and focuses the grid, so Enter
    ''' opens the details for that item.
    ''' </summary>
    Private Sub cmdAddInventoryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim itm As String = Trim(cmbInventoryItem1.Text)
        If itm = "" Then
            Exit Sub
        End If
        If itemName.Contains(itm) Then
            fillGrid(itm, True)
            If DataGridView1.RowCount > 0 Then
                DataGridView1.Rows(0).Selected = True
            End If
            DataGridView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Adds one row for the item as of the current time. Quantity comes from getItemUnitsLeft, and
    ''' value from getItemInvValue, and rate is the average value per unit: quantity 4 and value 100
    ''' give a rate of 25. The itemName parameter hides the field list of the same name inside this
    ''' method.
    ''' </summary>
    Private Sub fillGrid(ByVal itemName As String, ByVal clearPreviousRows As Boolean)
        Dim appDB As AppDataHelper
        appDB = New AppDataHelper()
        '*************'
        Try
            ' Item search passes True, so the grid shows one row. Batch search passes True for its
            ' first match and False afterwards, so later rows accumulate.
            If clearPreviousRows = True Then 'I want to add data rows in one shot then give false
                DataGridView1.Rows.Clear()
            End If
            appDB.openDatabase("")

            Dim myNow As DateTime = Now
            ' The same SQLite-format cutoff is used for both the quantity query and the value
            ' query.
            Dim tillDate As String = appDB.convertDateFromDisplayToSqliteFormat(myNow)
            Dim qty As Decimal = appDB.getItemUnitsLeft(itemName, tillDate, False, "")
            Dim itemValue As Decimal = Decimal.Zero
            Dim itemRate As Decimal = Decimal.Zero
            ' With zero quantity, value and rate both stay zero, and the division is never
            ' reached.
            If qty <> 0 Then
                itemValue = appDB.getItemInvValue(itemName, tillDate, False)
                itemRate = itemValue / qty
            End If
            Dim newRow As Integer = DataGridView1.Rows.Add()

            DataGridView1.Rows(newRow).Cells.Item("item").Value = itemName
            ' Quantity text comes from convertDecimalUnitsToHyphen. Rate and value are formatted
            ' as currency in the GlobalDefines.cur culture.
            DataGridView1.Rows(newRow).Cells.Item("qty").Value = appDB.convertDecimalUnitsToHyphen(itemName, qty, False, "", "", False, False)
            DataGridView1.Rows(newRow).Cells.Item("unit").Value = appDB.getSymbol(itemName, True)
            DataGridView1.Rows(newRow).Cells.Item("rate").Value = itemRate.ToString("c", GlobalDefines.cur)
            DataGridView1.Rows(newRow).Cells.Item("value").Value = itemValue.ToString("c", GlobalDefines.cur)
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DataGridView1.Rows(newRow).ReadOnly = True
            ' The picture is refreshed only for the first row, so in a multi-row batch result it
            ' shows the top item until a cell is clicked.
            If newRow = 0 Then
                'fill the reference image if exists
                Dim iPath As String = ""
                iPath = appDB.fetchReferenceDoc(Trim(itemName), False)
                If iPath <> "" Then
                    If IO.File.Exists(iPath) = True Then
                        ' The extension check is a case-insensitive substring test, so ".JPG" and
                        ' ".png" pass. Any other file type clears the picture.
                        If IO.Path.GetExtension(iPath).ToLower.Contains("jpg") OrElse IO.Path.GetExtension(iPath).ToLower.Contains("png") Then
                            Using fileReader As New System.IO.FileStream(iPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                Using img As System.Drawing.Image = System.Drawing.Image.FromStream(fileReader)
                                    ' A new Bitmap is copied from the image because an image from
                                    ' Image.FromStream needs its stream kept open, and the Using
                                    ' blocks close the stream here.
                                    imgItemImage.Image = New System.Drawing.Bitmap(img)
                                End Using
                            End Using
                        Else
                            imgItemImage.Image = Nothing
                        End If
                    Else
                        imgItemImage.Image = Nothing
                    End If
                Else
                    imgItemImage.Image = Nothing
                End If
            End If
        Catch ex As Exception
            ' On error the message is logged. A row already added before the failure stays in the
            ' grid.
            Dim objWriter As New LogFile()
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDB.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from nothing with five text columns named item, qty, unit, rate and value.
    ''' fillGrid and the grid handlers address cells by these names, so renaming a column breaks
    ''' them. The counter i holds the index of the column just added, so that its alignment can be
    ''' set.
    ''' </summary>
    Private Sub adjustDG()
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        Dim i As Integer = 0
        Dim dGItem As New DataGridViewTextBoxColumn()
        dGItem.Name = "item"
        dGItem.HeaderText = convertToSecondryLanguage("item")
        dGItem.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dGItem.ReadOnly = True
        dGItem.MinimumWidth = 200
        DataGridView1.Columns.Add(dGItem)
        DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        i += 1

        Dim dGQty As New DataGridViewTextBoxColumn()
        dGQty.Name = "qty"
        dGQty.HeaderText = My.MySettings.Default.ItemTable_QTY
        dGQty.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dGQty.MinimumWidth = 50
        DataGridView1.Columns.Add(dGQty)
        DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        i += 1

        Dim dGUnit As New DataGridViewTextBoxColumn()
        dGUnit.Name = "unit"
        dGUnit.HeaderText = My.MySettings.Default.ItemTable_Units
        dGUnit.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dGUnit.ReadOnly = True
        dGUnit.MinimumWidth = 20
        DataGridView1.Columns.Add(dGUnit)
        DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        i += 1

        Dim dGrate As New DataGridViewTextBoxColumn()
        dGrate.Name = "rate"
        dGrate.HeaderText = My.MySettings.Default.ItemTable_Rate
        dGrate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' The rate and value columns are read-only at column level unless the user has the
        ' modifyRate permission.
        dGrate.ReadOnly = Not checkPermisions("modifyRate", "", "", "", False)
        DataGridView1.Columns.Add(dGrate)
        dGrate.MinimumWidth = 50
        DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        i += 1

        Dim dGvalue As New DataGridViewTextBoxColumn()
        dGvalue.Name = "value"
        dGvalue.HeaderText = convertToSecondryLanguage("value")
        dGvalue.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dGvalue.ReadOnly = Not checkPermisions("modifyRate", "", "", "", False)
        DataGridView1.Columns.Add(dGvalue)
        dGvalue.MinimumWidth = 50
        DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        i += 1

    End Sub

    ''' <summary>
    ''' Sets the properties of the default frmWarehouseItemAllocation instance before opening it
    ''' modally. Focus returns to the grid after it closes.
    ''' </summary>
    Private Sub displayWarehouseWiseQuantity(ByVal itemName As String)
        'show warehouse wise quantity using frmWarehouseItemAllocation form
        frmWarehouseItemAllocation.userFormForWarehouseItemAllocation = False
        frmWarehouseItemAllocation.itemName = itemName
        frmWarehouseItemAllocation.ShowDialog(Me)
        DataGridView1.Focus()
    End Sub
    ''' <summary>
    ''' Marking Tab as an input key lets Tab reach the autocomplete box's own key handling instead
    ''' of moving focus.
    ''' </summary>
    Private Sub cmbInventoryItem1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmbInventoryItem1.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Picks the item for the history dialog: the given name first, else the typed text if it
    ''' exactly matches a known item, else "". batchBrand is set only in batch mode with non-empty
    ''' search text.
    ''' </summary>
    Private Sub displayItemHistory(Optional ByVal givenItemName As String = "")
        frmItemHistory.partyName = ""
        If givenItemName <> "" Then
            frmItemHistory.itemName = givenItemName
        Else
            If itemName.Contains(Trim(cmbInventoryItem1.Text)) Then
                frmItemHistory.itemName = Trim(cmbInventoryItem1.Text)
            Else
                frmItemHistory.itemName = ""
            End If
        End If

        If rdoSearchByBatch.Checked = True Then
            If batchToSearch <> "" Then
                frmItemHistory.batchBrand = batchToSearch
            End If
        End If
        frmItemHistory.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' In batch mode the item box is hidden, so history needs a selected grid row. Without one, a
    ''' message shows with an error code built from the message key and ItemStockLevel_FormCode.
    ''' </summary>
    Private Sub lblItemHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblItemHistory.LinkClicked
        If rdoSearchByBatch.Checked Then
            If DataGridView1.SelectedRows.Count > 0 Then
                displayItemHistory(DataGridView1.SelectedRows(0).Cells.Item("item").Value.ToString)
            Else
                MsgBox(convertToSecondryLanguage("1245") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1245", ItemStockLevel_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
        Else
            displayItemHistory()
        End If
    End Sub

    ''' <summary>
    ''' If the permission check fails, the form hides and closes, and Dispose is queued with
    ''' BeginInvoke so it runs after Load returns. adjustDG must run before anything calls fillGrid,
    ''' because fillGrid writes cells by column name.
    ''' </summary>
    Private Sub frmItemStockLevel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'permission check
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        loadControlsLanguage(Me)

        Dim appDB As New AppDataHelper
        Try
            appDB.openDatabase("")
            ' The warehouse flag is read once here and decides what Enter does in the grid.
            isWarehouseOn = appDB.isWarehouse
        Catch ex As Exception
            Dim objWriter As New LogFile()
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDB.closeDatabase()
        End Try

        rdoSearchByItem.Checked = True 'on load Item is checked
        txtBatch.Visible = False
        cmbInventoryItem1.Visible = True

        ' When batch and expiry tracking is off, both radio buttons are hidden, so only item
        ' search can be used.
        If My.MySettings.Default.ItemTable_EnableBatchExpiry = False Then
            rdoSearchByItem.Visible = False
            rdoSearchByBatch.Visible = False
        End If

        adjustDG()
        fillServiceAndItemListBox()
        cmbInventoryItem1.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets Cancel as the dialog result, then closes and disposes the form. The Exit menu item
    ''' routes here.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The grid and item box focus events go to shared helper routines.
    ''' </summary>
    Private Sub dg_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.GotFocus
        dgGotFocus(sender)
    End Sub
    Private Sub dg_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.LostFocus
        dgLostFocus(sender)
    End Sub

    Private Sub txt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInventoryItem1.GotFocus
        txtGotFocus(sender)
    End Sub
    Private Sub txt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInventoryItem1.LostFocus
        txtLostFocus(sender)
    End Sub

    ''' <summary>
    ''' Needs a current row. Enter opens the warehouse split if warehouses are on; otherwise batch
    ''' detail if batch tracking is enabled, prefilled with the batch text in batch mode; otherwise
    ''' the history dialog. Alt+F2 always opens history, and Shift+Enter returns focus to the item
    ''' box.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If IsNothing(DataGridView1.CurrentRow) = True Then
            Exit Sub
        End If
        ' The item name is taken from the row of the current cell.
        Dim itemNameToDisplay As String = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells.Item("item").Value
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            cmbInventoryItem1.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If isWarehouseOn = True Then
                displayWarehouseWiseQuantity(itemNameToDisplay)
            ElseIf My.MySettings.Default.ItemTable_EnableBatchExpiry = True Then
                frmBatchDetail.itemName = itemNameToDisplay
                If rdoSearchByBatch.Checked = True Then
                    If batchToSearch <> "" Then
                        frmBatchDetail.txtSearchBatch.Text = batchToSearch
                    End If
                End If
                frmBatchDetail.ShowDialog(Me)
            Else
                displayItemHistory(itemNameToDisplay)
            End If
        ElseIf e.Modifiers = Keys.Alt AndAlso e.KeyCode = Keys.F2 Then
            displayItemHistory(itemNameToDisplay)
        End If
    End Sub

    ''' <summary>
    ''' Layout on resize is delegated to adjustForm.
    ''' </summary>
    Private Sub frmItemStockLevel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Sets OK as the dialog result, then closes and disposes the form. Nothing is written to the
    ''' database here. The Continue menu item routes here.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub ContinueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueToolStripMenuItem.Click
        cmdSave_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Works the same as Alt+F2 in the grid: it opens history for the current row.
    ''' </summary>
    Private Sub ItemHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemHistoryToolStripMenuItem.Click
        If IsNothing(DataGridView1.CurrentRow) = True Then
            Exit Sub
        End If
        Dim itemNameToDisplay As String = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells.Item("item").Value
        displayItemHistory(itemNameToDisplay)
    End Sub

    ''' <summary>
    ''' Shows the reference image of the first selected row. Because fillGrid sets full-row
    ''' selection, the picture follows the row that was clicked. Missing, unreadable or non-image
    ''' files clear the picture.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim appDB As AppDataHelper
        appDB = New AppDataHelper()
        Try
            appDB.openDatabase("")
            If DataGridView1.SelectedRows.Count > 0 Then
                'fill the reference image if exists
                Dim iPath As String = ""
                iPath = appDB.fetchReferenceDoc(Trim(DataGridView1.SelectedRows(0).Cells.Item("item").Value), False)
                If iPath <> "" Then
                    If IO.File.Exists(iPath) = True Then
                        If IO.Path.GetExtension(iPath).ToLower.Contains("jpg") OrElse IO.Path.GetExtension(iPath).ToLower.Contains("png") Then
                            Using fileReader As New System.IO.FileStream(iPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                Using img As System.Drawing.Image = System.Drawing.Image.FromStream(fileReader)
                                    imgItemImage.Image = New System.Drawing.Bitmap(img)
                                End Using
                            End Using
                        Else
                            imgItemImage.Image = Nothing
                        End If
                    Else
                        imgItemImage.Image = Nothing
                    End If
                Else
                    imgItemImage.Image = Nothing
                End If
            End If
        Catch ex As Exception
            Dim objWriter As New LogFile()
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDB.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' In item mode it trims the text and fills one row through cmdAddInventoryItem_Click. In batch
    ''' mode it scans the batch map, then the brand map. For example, the search "b1" and an item X
    ''' with batches "A7" and "B12" add X once. An item that matches in both passes gets one row
    ''' from each pass.
    ''' </summary>
    Private Sub cmdSearchInItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchInItems.Click
        ' Cleared first, so batch text from an earlier search does not reach the dialogs after an
        ' item-mode search.
        batchToSearch = ""
        If rdoSearchByItem.Checked = True Then 'searching item
            imgItemImage.Visible = True
            'search item
            cmbInventoryItem1.Text = Trim(cmbInventoryItem1.Text)
            If cmbInventoryItem1.Text <> "" Then
                cmdAddInventoryItem_Click(sender, e)
            Else
                cmbInventoryItem1.Focus()
            End If
        Else
            imgItemImage.Visible = False
            batchToSearch = txtBatch.Text.Trim

            ' Stays True until the first match. That first match resets the grid, and every later
            ' match appends a row.
            Dim clearPreviousRows As Boolean = True

            For Each batch As String In itemBatchHashMap.Keys
                Dim tempBatchArray As ArrayList = itemBatchHashMap.Item(batch)
                ' Keys whose value is Nothing are skipped.
                If tempBatchArray Is Nothing Then
                    Continue For
                End If

                For Each istrBatch As String In tempBatchArray
                    If istrBatch.ToLower().Contains(batchToSearch.ToLower) = True Then
                        fillGrid(batch, clearPreviousRows)
                        clearPreviousRows = False

                        ' Stops after the first matching batch, so each item gets at most one row
                        ' from this pass.
                        Exit For
                    End If
                Next

            Next

            'item brand filling
            If batchToSearch <> "" Then
                ' The brand pass runs only for non-empty text. Empty text already matches every
                ' key in the batch pass, because Contains("") is True.
                For Each brand As String In itemBrandHashMap.Keys
                    Dim tempBrandArray As ArrayList = itemBrandHashMap.Item(brand)
                    If tempBrandArray Is Nothing Then
                        Continue For
                    End If

                    For Each istrBrand As String In tempBrandArray
                        If istrBrand.ToLower.Contains(batchToSearch.ToLower) = True Then
                            fillGrid(brand, clearPreviousRows)
                            clearPreviousRows = False


                            Exit For
                        End If
                    Next
                Next
            End If

            ' Still True means nothing matched and fillGrid never ran. The old rows are cleared
            ' here, and focus goes back to the batch box.
            If clearPreviousRows = True Then
                DataGridView1.Rows.Clear()
                txtBatch.Focus()
            Else
                If DataGridView1.RowCount > 0 Then
                    DataGridView1.Rows(0).Selected = True
                End If
                DataGridView1.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only this radio button's event is handled, but the two radio buttons toggle together, so it
    ''' runs on a switch in either direction. It clears both inputs and the stored batch text.
    ''' </summary>
    Private Sub rdoSearchByBatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSearchByBatch.CheckedChanged
        If rdoSearchByItem.Checked Then
            txtBatch.Visible = False
            cmbInventoryItem1.Visible = True
        Else
            txtBatch.Visible = True
            cmbInventoryItem1.Visible = False
        End If
        txtBatch.Text = ""
        cmbInventoryItem1.Text = ""
        batchToSearch = ""
    End Sub

    ''' <summary>
    ''' Mirrors the item box: Shift+Enter goes back to the batch radio button, and Enter runs the
    ''' search.
    ''' </summary>
    Private Sub txtBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBatch.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            rdoSearchByBatch.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSearchInItems_Click(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Focus events of the batch box and the radio buttons go to shared helper routines.
    ''' </summary>
    Private Sub control_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatch.LostFocus, rdoSearchByBatch.LostFocus, rdoSearchByItem.LostFocus
        controlLostFocus(sender)
    End Sub

    Private Sub control_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatch.GotFocus, rdoSearchByBatch.GotFocus, rdoSearchByItem.GotFocus
        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Tab moves to the other radio button. Enter moves to the input used by this mode.
    ''' </summary>
    Private Sub rdoSearchByItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoSearchByItem.KeyDown
        If e.KeyCode = Keys.Tab Then
            rdoSearchByBatch.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbInventoryItem1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Tab moves back to the item radio button. Enter moves to the batch text box.
    ''' </summary>
    Private Sub rdoSearchByBatch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoSearchByBatch.KeyDown
        If e.KeyCode = Keys.Tab Then
            rdoSearchByItem.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            txtBatch.Focus()
        End If
    End Sub
End Class
