Imports System.Data.SQLite

Partial Public Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the lists; for an item being altered or duplicated also its details, opening stock,
    ''' rates and picture.
    ''' </summary>
    Private Sub frmCreateInventoryItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the category and unit lists first, so the saved category and unit text set further
        ' down can match list entries.
        adjustForm(Me, False, True)
        loadControlsLanguage(Me)
        loadItemCategories()
        loadUOM()
        ' The four rate panels are shown only when multi-rate pricing is enabled; the rate boxes
        ' are still filled from the item either way.
        For Each pnlRate In {pnlRate1, pnlRate2, pnlRate3, pnlRate4}
            pnlRate.Visible = My.Settings.TransactionSettings_enableMultiRate
        Next
        ' One connection serves all lookups below and is closed in the Finally block, even if a
        ' lookup throws.
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' enableWarehouse is read once here and later decides the warehouse button, the
            ' quantity dialog and the save-time checks.
            enableWarehouse = db.isWarehouse
            isGSTIndiaOn = db.isGSTIndiaOn
            fillStrInCombo(cmbDefaultTaxAccount, db.getTaxAccountDetailGivenTaxCategory(True, False))
            ' Starts the opening-stock date at the financial year; an existing item's stock date
            ' may replace it further down.
            calBeginningInventoryAsOn.Value = db.convertDateFromSqliteToDisplayFormat(db.getFinYr())
            ' An empty oldUnitName makes the save skip its unit-change check, which is right for a
            ' new item.
            oldUnitName = ""
            ' A non-empty oldItemName means the form is altering or duplicating that item, so its
            ' stored details are loaded.
            If oldItemName <> "" Then
                ' The LEFT JOINs still return the item when it has no subcategory row, and ifnull
                ' turns the missing names into empty strings.
                Dim cmd As New SQLiteCommand("SELECT i.*, ifnull(c.category_name,'') AS category_name, ifnull(s.subcategory_name,'') AS subcategory_name FROM item_measure i LEFT JOIN item_subcategory s ON s.subcategory_id = i.item_subcategory_id LEFT JOIN item_category c ON c.category_id = s.category_id WHERE i.item = @item;")
                cmd.Parameters.AddWithValue("@item", oldItemName)
                Dim reader As SQLiteDataReader = Nothing
                db.selectFromDatabase("", reader, cmd)
                If reader.Read() Then
                    txtItemName.Text = oldItemName
                    cmbUOM.Text = reader("units_name").ToString
                    ' Keeps the stored unit so the save can refuse a change between simple and
                    ' compound units.
                    oldUnitName = cmbUOM.Text
                    cmbItemCategory.Text = reader("category_name").ToString
                    ' Rebuilds the subcategory list for the category just set, so it must run
                    ' before the subcategory text is assigned.
                    loadItemSubCategories()
                    cmbItemSubCategory.Text = reader("subcategory_name").ToString
                    ' Maps each item_measure column to its box; a column missing from the query
                    ' result makes the reader throw, which lands in the Catch below.
                    For Each kv In New Dictionary(Of String, TextBox) From {{"item_desc", txtItemDescription}, {"remarks", txtRemarks}, {"barcode", txtItemBarCode}, {"sku", txtItemCode}, {"defaultsellingprice", txtDefaultSalePrice},
                            {"defaultpurchaseprice", txtDefaultPurchasePrice}, {"defaultdiscountpercent", txtDefaultDiscount}, {"mrp", txtMRP}, {"additional_cess", txtAdditionalCess}, {"reorder_qty", txtReOrderLevel},
                            {"rate1", txtRate1}, {"rate2", txtRate2}, {"rate3", txtRate3}, {"rate4", txtRate4}}
                        kv.Value.Text = reader(kv.Key).ToString
                    Next
                    ' The row stores a scheme name, which getTaxDetails turns into the text shown
                    ' in the tax account list.
                    If reader("scheme_name").ToString <> "" Then cmbDefaultTaxAccount.Text = db.getTaxDetails(reader("scheme_name").ToString)
                End If
                ' Opening stock is the purchase rows with v_id -1. Units are summed across them;
                ' for example, warehouse rows of 4 and 6 load as 10, while the cost is the highest
                ' per-unit cost.
                cmd = New SQLiteCommand("SELECT ifnull(SUM(units),0) AS units, ifnull(MAX(cost_per_unit),0) AS cost, MAX(date) AS date FROM purchases WHERE item = @item AND v_id = -1;")
                cmd.Parameters.AddWithValue("@item", oldItemName)
                ' Reuses the same reader variable for the second query.
                db.selectFromDatabase("", reader, cmd)
                If reader.Read() Then
                    txtQuantity.Text = reader("units").ToString
                    txtCostUnit.Text = reader("cost").ToString
                    ' Adds back the day that the save removes with substractADay, so the picker
                    ' shows the date the user entered.
                    If reader("date").ToString <> "" Then calBeginningInventoryAsOn.Value = CDate(db.convertDateFromSqliteToDisplayFormat(reader("date").ToString)).AddDays(1)
                End If
                txtItemImagePath.Text = db.fetchReferenceDoc(oldItemName, False)
                ' A duplicate keeps every copied field but blanks the name, so the user has to
                ' enter a new one.
                If createDuplicate Then txtItemName.Text = ""
            End If
            ' Snapshots the loaded quantity and cost; for a new item these are the boxes' starting
            ' text.
            oldUnits = txtQuantity.Text
            oldCost = txtCostUnit.Text
        Catch ex As Exception
            ' Any load failure is only logged, and the form still opens with whatever had been
            ' filled so far.
            Dim myLogFile As New LogFile
            myLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Runs after the Finally block, so the button follows enableWarehouse even when loading
        ' failed.
        cmdWarehouseQty.Visible = enableWarehouse
        ' Recomputes the tax-inclusive boxes from the loaded tax-exclusive prices and the loaded
        ' tax account.
        cmbDefaultTaxAccount_SelectedIndexChanged(sender, e)
        showItemImage()
        txtItemName.Focus()
    End Sub

    Private Sub showItemImage()
        imgItemImage.Image = Nothing
        ' A blank or missing path leaves the picture empty without raising an error.
        If txtItemImagePath.Text = "" OrElse Not IO.File.Exists(txtItemImagePath.Text) Then Exit Sub
        Using fs As New IO.FileStream(txtItemImagePath.Text, IO.FileMode.Open, IO.FileAccess.Read)
            Using img As Image = Image.FromStream(fs)
                ' The picture is copied into a new Bitmap so the file stream can close and the
                ' file stays unlocked.
                imgItemImage.Image = New Bitmap(img)
            End Using
        End Using
    End Sub

    Private Sub cmdBrowseImage_Click(sender As Object, e As EventArgs) Handles cmdBrowseImage.Click
        OpenFileDialog1.Filter = "Images|*.jpg;*.jpeg;*.png;*.gif;*.bmp"
        ' Cancelling the dialog keeps the current path and picture.
        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        txtItemImagePath.Text = OpenFileDialog1.FileName
        showItemImage()
    End Sub

    Private Sub cmdDeleteImage_Click(sender As Object, e As EventArgs) Handles cmdDeleteImage.Click
        ' Clearing the path makes it differ from the stored one, so the save deletes the existing
        ' image reference.
        txtItemImagePath.Text = ""
        showItemImage()
    End Sub

    Private Sub cmbItemCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemCategory.SelectedIndexChanged
        loadItemSubCategories()
    End Sub

    Private Sub CategorySubcategoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategorySubcategoryToolStripMenuItem.Click, ToolStripButton1.Click
        ' Remembers the selection because reloading the lists after the dialog clears it; the
        ' selection is restored only if that category still exists.
        Dim category As String = cmbItemCategory.Text
        frmItemCategorySubcategory.ShowDialog(Me)
        loadItemCategories()
        If cmbItemCategory.Items.Contains(category) Then cmbItemCategory.Text = category
    End Sub

    Private Sub NewUnitOfMeasureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewUnitOfMeasureToolStripMenuItem.Click, ToolStripButton2.Click
        frmCreateUnitsOfMeasure.oldUOM = ""
        ' The unit list is reloaded only when the dialog returns OK.
        If frmCreateUnitsOfMeasure.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then loadUOM()
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        showSearchDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The opening value follows the quantity and the cost per unit.
    ''' </summary>
    Private Sub openingStock_TextChanged(sender As Object, e As EventArgs) Handles txtCostUnit.TextChanged, txtQuantity.TextChanged
        ' Val reads the leading number and ignores anything after it; for example, "3" units at
        ' "2.5" gives 7.5, formatted with decimalFormat.
        txtValue.Text = Format(CDec(Val(txtQuantity.Text)) * CDec(Val(txtCostUnit.Text)), decimalFormat)
    End Sub

    Private Sub field_GotFocus(sender As Object, e As EventArgs) Handles calBeginningInventoryAsOn.GotFocus, cmbDefaultTaxAccount.GotFocus, cmbItemCategory.GotFocus, cmbItemSubCategory.GotFocus, cmbUOM.GotFocus,
            txtAdditionalCess.GotFocus, txtCostUnit.GotFocus, txtDefaultDiscount.GotFocus, txtDefaultPurchasePrice.GotFocus,
            txtDefaultPurchasePriceIncTax.GotFocus, txtDefaultSalePrice.GotFocus, txtDefaultSalePriceIncTax.GotFocus,
            txtItemBarCode.GotFocus, txtItemCode.GotFocus, txtItemDescription.GotFocus, txtItemName.GotFocus, txtMRP.GotFocus,
            txtQuantity.GotFocus, txtRate1.GotFocus, txtRate1IncTax.GotFocus, txtRate2.GotFocus, txtRate2IncTax.GotFocus, txtRate3.GotFocus,
            txtRate3IncTax.GotFocus, txtRate4.GotFocus, txtRate4IncTax.GotFocus, txtReOrderLevel.GotFocus, txtRemarks.GotFocus,
            txtValue.GotFocus
        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Leaving a price box brings its tax-inclusive (or tax-exclusive) counterpart up to date.
    ''' </summary>
    Private Sub field_LostFocus(sender As Object, e As EventArgs) Handles cmbDefaultTaxAccount.LostFocus, cmbItemCategory.LostFocus, cmbItemSubCategory.LostFocus, cmbUOM.LostFocus, txtAdditionalCess.LostFocus,
            txtCostUnit.LostFocus, txtDefaultDiscount.LostFocus, txtDefaultPurchasePrice.LostFocus, txtDefaultPurchasePriceIncTax.LostFocus,
            txtDefaultSalePrice.LostFocus, txtDefaultSalePriceIncTax.LostFocus, txtItemBarCode.LostFocus, txtItemCode.LostFocus,
            txtItemDescription.LostFocus, txtItemName.LostFocus, txtMRP.LostFocus, txtQuantity.LostFocus, txtRate1.LostFocus,
            txtRate1IncTax.LostFocus, txtRate2.LostFocus, txtRate2IncTax.LostFocus, txtRate3.LostFocus, txtRate3IncTax.LostFocus,
            txtRate4.LostFocus, txtRate4IncTax.LostFocus, txtReOrderLevel.LostFocus, txtRemarks.LostFocus, txtValue.LostFocus
        controlLostFocus(sender)
        ' Only the twelve price boxes refresh their paired box; other fields just run the shared
        ' focus handling.
        If New Object() {txtDefaultPurchasePrice, txtDefaultSalePrice, txtDefaultPurchasePriceIncTax, txtDefaultSalePriceIncTax, txtRate1, txtRate2, txtRate3, txtRate4, txtRate1IncTax, txtRate2IncTax, txtRate3IncTax, txtRate4IncTax}.Contains(sender) Then
            findExIncPurchaseSalePrice(CType(sender, TextBox))
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the next field, Shift+Enter to the previous one.
    ''' </summary>
    Private Sub field_KeyDown(sender As Object, e As KeyEventArgs) Handles calBeginningInventoryAsOn.KeyDown, cmbItemCategory.KeyDown, cmbItemSubCategory.KeyDown, txtAdditionalCess.KeyDown, txtCostUnit.KeyDown,
            txtDefaultDiscount.KeyDown, txtItemBarCode.KeyDown, txtItemCode.KeyDown, txtItemName.KeyDown, txtMRP.KeyDown,
            txtReOrderLevel.KeyDown, txtRemarks.KeyDown, txtValue.KeyDown
        ' Every key other than Enter passes through untouched.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Focus moves forward unless the modifier is exactly Shift, so Ctrl+Enter also moves
        ' forward.
        SelectNextControl(CType(sender, Control), e.Modifiers <> Keys.Shift, True, True, True)
        ' Suppressing the key press keeps Enter from reaching the control after focus has moved.
        e.SuppressKeyPress = True
    End Sub

End Class
