''' <summary>
''' Lets the user edit or delete an existing inventory item: its name, opening date, unit of
''' measure, opening quantity and cost, description, category, subcategory and image path. Load
''' fills the item and unit combos and then selects the item highlighted in the main menu grid. That
''' selection fires cmbInventoryItems_SelectedIndexChanged, which copies the item's stored values
''' into the fields. It also records oldCost and oldUnits, which the save handler later compares
''' against to decide which update path to take. The database-backed methods each create their own
''' AppDataHelper, open it with an empty argument and close it before leaving. The keyboard handlers
''' highlight the focused field in yellow and let Enter and Shift+Enter step forward and back
''' through the fields.
''' </summary>
Public Class frmAlterInventoryItem


    ''' <summary>
    ''' Rebuilds the category combo from Data.getItemCategories and selects the first entry. Because
    ''' Items.Clear resets the selection to -1, selecting index 0 raises
    ''' cmbItemCategory_SelectedIndexChanged, which reloads the subcategory combo for that category.
    ''' If the list is empty, setting SelectedIndex to 0 throws, and the Catch logs the exception.
    ''' </summary>
    Public Sub loadItemCategories()


        'open db
        Dim Data As New AppDataHelper

        ' The database is closed after the Try block, and the Catch handles every Exception, so
        ' the connection is closed on both the success and the failure path.
        Data.openDatabase("")

        Try
            'set combo box to empty
            Me.cmbItemCategory.Items.Clear()

            'get list of item categories
            Dim itemCategories As ArrayList = Data.getItemCategories()
            ' Copies each category into the combo in the order returned; with a count of 0 the
            ' loop body never runs.
            For k = 0 To itemCategories.Count - 1 Step +1

                Me.cmbItemCategory.Items.Add(itemCategories(k))

            Next
            Me.cmbItemCategory.SelectedIndex = 0
        Catch ex As Exception
            Dim Log As LogFile

            Log = New LogFile()
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")

        End Try

        Data.closeDatabase()

    End Sub

    ''' <summary>
    ''' Rebuilds the subcategory combo for whatever text cmbItemCategory currently shows, so the
    ''' category must be set before this is called. When the category has no subcategories, a
    ''' warning is shown and the category selection jumps back to index 0.
    ''' </summary>
    Public Sub loadItemSubCategories()


        'open db
        Dim Data As New AppDataHelper

        Data.openDatabase("")

        Try
            'set combo box to empty
            Me.cmbItemSubCategory.Items.Clear()

            'get list of item subcategories
            Dim itemSubCategories As ArrayList = Data.getItemSubCategoriesForGivenItemCategory(Me.cmbItemCategory.Text)
            ' Each subcategory for the current category is added in the returned order.
            For k = 0 To itemSubCategories.Count - 1 Step +1

                Me.cmbItemSubCategory.Items.Add(itemSubCategories(k))

            Next

            ' Example: if the category at index 2 has no subcategories, the message appears and
            ' the selection moves to index 0, which fires the category handler and reloads
            ' subcategories for that first category. If index 0 is already selected, the
            ' assignment changes nothing, no event fires, and the recursion stops after one
            ' message.
            If itemSubCategories.Count = 0 Then
                MsgBox("No Subcategories exists", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))

                Me.cmbItemCategory.SelectedIndex = 0
            Else
                Me.cmbItemSubCategory.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dim Log As LogFile

            Log = New LogFile()
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")

        End Try

        Data.closeDatabase()

    End Sub

    ''' <summary>
    ''' F1 opens the compiled help file at a fixed topic anchor for this screen.
    ''' </summary>
    Private Sub frmAlterInventoryItem_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195803")

    End Sub

    ''' <summary>
    ''' Loads the form in two phases, first the items and then the units. If either combo ends up
    ''' empty, the form is cancelled and closed before the rest of the setup runs.
    ''' </summary>
    Private Sub frmAlterInventoryItem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'get log file
        Dim Log As New LogFile

        Log.writetolog("entering - frmAlterInventoryItem_Load()")

        'load inventory items
        Dim items(10000) As String
        Dim Data As New AppDataHelper
        Data.openDatabase("")

        Try
            ' The preallocated array is replaced by the array returned from the data layer, so its
            ' initial size plays no part in the result.
            items = Data.getInventoryItemsList()
            GlobalDefines.fillStrInCombo(Me.cmbInventoryItems, items)
        Catch ex As Exception
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")

        End Try

        Data.closeDatabase()

        ' This tests the combo itself, so both an empty item list and a failed fetch lead to the
        ' same cancel path.
        If Me.cmbInventoryItems.Items.Count = 0 Then
            Log.writetolog("No inventory items - exiting")
            MsgBox("No inventory items", MsgBoxStyle.Exclamation, "Exiting")

            ' cmdCancel_Click hides, closes and disposes the form, so Exit Sub keeps the remaining
            ' Load code from touching the disposed controls.
            Call cmdCancel_Click(sender, e)
            Exit Sub

        End If

        'load units of measure
        Data.openDatabase("")
        Dim units(1000) As String
        Try

            units = Data.getUnitsOfMeasure()
            GlobalDefines.fillStrInCombo(Me.cmbUnitsOfMeasure, units)
            ' The earliest selectable opening date is the value from Data.getFinYr converted to
            ' display format, which keeps the opening date from being set before it.
            Me.calBeginningInventoryAsOn.MinDate = Data.convertDateFromSqliteToDisplayFormat(Data.getFinYr())
        Catch ex As Exception
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")
        End Try
        Data.closeDatabase()

        ' This follows the same rule as the item check: without any unit of measure, the form
        ' cannot be used and is cancelled.
        If Me.cmbUnitsOfMeasure.Items.Count = 0 Then
            Log.writetolog("No units of measure - exiting")
            MsgBox("No Units of Measure", MsgBoxStyle.Exclamation, "Exiting")

            Call cmdCancel_Click(sender, e)
            Exit Sub

        End If

        ' Copies the first cell of the selected row in the main menu grid into the item combo.
        ' When the text matches a listed item, the selection changes and
        ' cmbInventoryItems_SelectedIndexChanged fills in the details. This requires at least one
        ' selected row in that grid.
        Me.cmbInventoryItems.Text = frmNewMainMenu.dgInventoryItems.SelectedRows(0).Cells(0).Value

        Me.txtItemName.Focus()
        Log.writetolog("exiting - frmAlterInventoryItem_Load()")
        GlobalDefines.updateShortcutStrings(Me)

    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order: commas, names that exist in the combos, blank fields, then
    ''' numeric fields. Only after all of them pass does it open the database and choose the update
    ''' path. It then compares the formatted cost and quantity against the values captured at
    ''' selection time: a change runs the fuller update, and otherwise only the date is moved.
    ''' </summary>
    Private Sub cmdSaveAlterInventoryItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveAlterInventoryItem.Click

        ' If either numeric box is reported as containing a comma, focus returns to the name box
        ' and nothing is saved.
        If GlobalDefines.checkCommaExists(Me.txtQuantity) OrElse GlobalDefines.checkCommaExists(Me.txtCostUnit) Then
            Me.txtItemName.Focus()
            Exit Sub
        End If

        ' All three combos must show text that exactly matches one of their entries, so a typed
        ' name that is not in a list is rejected.
        If Not Me.cmbInventoryItems.Items.Contains(Me.cmbInventoryItems.Text) OrElse Not Me.cmbItemCategory.Items.Contains(Me.cmbItemCategory.Text) OrElse Not Me.cmbItemSubCategory.Items.Contains(Me.cmbItemSubCategory.Text) Then
            MsgBox("Selected name doesnt exists", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
            Me.cmbInventoryItems.Focus()
            Exit Sub
        End If

        'get log file
        Dim Log As New LogFile
        Log.writetolog("entering - cmdSaveAlterInventoryItem_Click()")

        ' Trim makes a box that holds only spaces count as blank.
        If Trim(Me.txtItemName.Text) = "" OrElse Trim(Me.txtCostUnit.Text) = "" OrElse Trim(Me.txtQuantity.Text) = "" Then
            MsgBox("One or more fields are blank", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
            Log.writetolog("One or more fields are blank")
            Log.writetolog("exiting - cmdSaveAlterInventoryItem_Click()")
            Exit Sub
        End If

        If Not (IsNumeric(Me.txtQuantity.Text) AndAlso IsNumeric(Me.txtCostUnit.Text)) Then
            MsgBox("Quantity and cost per unit must be numeric", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
            Log.writetolog("Quantity and cost per unit must be numeric")
            Log.writetolog("exiting - cmdSaveAlterInventoryItem_Click()")

            Exit Sub
        End If

        ' txtValue is filled by the quantity and cost TextChanged handlers, which leave it empty
        ' when either input is not numeric.
        If Not IsNumeric(Me.txtValue.Text) Then
            MsgBox("Value must be numeric", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
            Log.writetolog("Value must be numeric")
            Log.writetolog("exiting - cmdSaveAlterInventoryItem_Click()")

            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        'add item to db
        Dim Data As New AppDataHelper

        Data.openDatabase("")

        Try
            Dim cost_unit As String = ""
            ' Cost and quantity are formatted with the same decimalFormat used when oldCost and
            ' oldUnits were recorded, so the comparison below is text against text in one format.
            ' For instance, with a two-decimal format, typing 12.5 gives 12.50, which matches a
            ' stored 12.50 and is not treated as a change.
            cost_unit = Format(Convert.ToDecimal(Me.txtCostUnit.Text), GlobalDefines.decimalFormat)
            Dim num_units As String = ""
            num_units = Format(Convert.ToDecimal(Me.txtQuantity.Text), GlobalDefines.decimalFormat)

            ' A changed cost or quantity takes the first branch, which must also pass the unit
            ' check and rewrite the purchase details. When neither changed, the else branch only
            ' moves the opening date.
            If Me.oldCost <> cost_unit.ToString OrElse Me.oldUnits <> num_units.ToString Then
                Dim dateOk As Boolean = True
                ' The date is converted to the database format before being passed with the item's
                ' current, pre-rename name.
                dateOk = Data.openDateCanBeChanged(Me.cmbInventoryItems.Text, Data.convertDateFromDisplayToSqliteFormat(Me.calBeginningInventoryAsOn.Value))

                If Not dateOk Then
                    Log.writetolog("Opening date cannot be changed")
                    MsgBox("Opening date cannot be changed", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
                    Data.closeDatabase()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Dim unitsOk As Boolean = True
                ' The unit check receives the raw quantity text rather than the formatted
                ' num_units value.
                unitsOk = Data.canUnitsBeChanged(Me.cmbInventoryItems.Text, Me.txtQuantity.Text)

                If Not unitsOk Then
                    Log.writetolog("Number of units can't be changed")
                    MsgBox("Number of units can't be changed", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
                    Data.closeDatabase()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Dim added As Boolean = False

                If dateOk = True AndAlso unitsOk = True Then

                    ' The update is keyed by the old name from the combo and writes the new name,
                    ' unit and description. A False result is reported to the user as a name that
                    ' already exists.
                    added = Data.alterInvInItemMeasure(Trim(Me.cmbInventoryItems.Text), Trim(Me.txtItemName.Text), Trim(Me.cmbUnitsOfMeasure.Text), Trim(Me.txtItemDescription.Text))

                    If added Then

                        ' The date stored is one day before the date shown. When the item is read
                        ' back, cmbInventoryItems_SelectedIndexChanged adds a day, so a stored day
                        ' D appears as D+1 and is saved back as D.
                        Data.changeItemDetailsInPurchases(Trim(Me.cmbInventoryItems.Text), Me.txtCostUnit.Text, Me.txtQuantity.Text, Data.substractADay(Data.convertDateFromDisplayToSqliteFormat(Me.calBeginningInventoryAsOn.Value)))
                        ' Purchases and sales are renamed from the old name to the new one after
                        ' the item_measure row has changed.
                        Data.alterInvInPurchasesAndSales(Trim(Me.cmbInventoryItems.Text), Trim(Me.txtItemName.Text))
                        ' The subcategory is looked up from the category and subcategory names and
                        ' then applied by the new item name, so this step must run after the
                        ' rename above.
                        added = Data.updateSubCategoryIdInItemMeasureGivenItemNameAndSubCategoryId(Trim(Me.txtItemName.Text), Data.getSubCategoryIdGivenCategoryNameAndSubCategoryName(Trim(Me.cmbItemCategory.Text), Trim(Me.cmbItemSubCategory.Text)))
                        Log.writetolog("Inventory item altered")
                        ' DialogResult OK is what the image step after the branches checks, so it
                        ' has to be set here when the alteration succeeds.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        MsgBox("Inventory Item altered", MsgBoxStyle.Information, "Operation Successful")

                    Else
                        Log.writetolog("Inventory Item already exists")
                        MsgBox("Inventory Item already exists", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))

                    End If

                End If

            Else

                ' Cost and units are unchanged, so the unit check is skipped and only the opening
                ' date of the purchase row is moved.
                Dim dateOk As Boolean = False

                dateOk = Data.openDateCanBeChanged(Me.cmbInventoryItems.Text, Data.convertDateFromDisplayToSqliteFormat(Me.calBeginningInventoryAsOn.Value))

                If Not dateOk Then
                    Log.writetolog("Opening date cannot be changed")
                    MsgBox("Opening date cannot be changed", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
                    Data.closeDatabase()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Dim added As Boolean = False

                ' In this branch, the combo text and the description are passed without Trim,
                ' unlike in the branch above.
                added = Data.alterInvInItemMeasure(Me.cmbInventoryItems.Text, Trim(Me.txtItemName.Text), Me.cmbUnitsOfMeasure.Text, Me.txtItemDescription.Text)


                If added Then


                    ' The opening date is again stored one day before the date picked, so it
                    ' round-trips with the added day on load.
                    Data.changeItemDateInPurchases(Me.cmbInventoryItems.Text, Data.substractADay(Data.convertDateFromDisplayToSqliteFormat(Me.calBeginningInventoryAsOn.Value)))
                    Data.alterInvInPurchasesAndSales(Me.cmbInventoryItems.Text, Trim(Me.txtItemName.Text))


                    added = Data.updateSubCategoryIdInItemMeasureGivenItemNameAndSubCategoryId(Trim(Me.txtItemName.Text), Data.getSubCategoryIdGivenCategoryNameAndSubCategoryName(Me.cmbItemCategory.Text, Me.cmbItemSubCategory.Text))

                    Log.writetolog("Inventory item altered")
                    MsgBox("Inventory Item altered", MsgBoxStyle.Information, "Operation Successful")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    ' DialogResult is not set to OK on this path, so the image reference step
                    ' below does not run.
                    MsgBox("Inventory Item already exists", MsgBoxStyle.Information, "Operation Successful")
                End If
            End If

            ' After a successful alter, any stored image reference is removed first and added
            ' again only when a path is present. Clearing the path with the Delete button
            ' therefore drops the item's image on save.
            If Me.DialogResult = Windows.Forms.DialogResult.OK Then
                ' The old reference is removed under the pre-rename name from the combo, and any
                ' new one is stored under the new item name, so renaming an item moves its image
                ' link with it.
                Data.deleteReferenceDoc(Me.cmbInventoryItems.Text)

                If Trim(Me.txtItemImagePath.Text) = "" Then

                Else
                    Dim strFilePath As String
                    strFilePath = Trim(Me.txtItemName.Text)
                    Data.addReferenceDoc(strFilePath, Me.txtItemImagePath.Text)
                End If
            End If

        Catch ex As Exception
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")
        End Try

        ' This point is reached after both branches and after any caught exception, so the form
        ' closes even when the alteration failed; only the validation exits and the date and unit
        ' check exits leave it open.
        Data.closeDatabase()

        Me.Hide()
        Me.Close()
        Me.Dispose()
        Log.writetolog("exiting - cmdSaveAlterInventoryItem_Click()")
        ' The cursor is reset after disposal because the early exits above reset it themselves
        ' before returning.
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Marks the dialog as Cancel, then hides, closes and disposes the form. Load calls this when a
    ''' list is empty, and the Exit menu item calls it as well.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        'get log file
        Dim Log As New LogFile
        Log.writetolog("entering - cmdCancel_Click()")
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()

        Log.writetolog("exiting - cmdCancel_Click()")
    End Sub

    Private Sub cmbInventoryItems_GotFocus(sender As Object, e As System.EventArgs) Handles cmbInventoryItems.GotFocus
        ' Every text box and combo on the form uses this pattern: yellow while focused and white
        ' once focus leaves.
        Me.cmbInventoryItems.BackColor = Color.Yellow

    End Sub

    Private Sub cmbInventoryItems_LostFocus(sender As Object, e As System.EventArgs) Handles cmbInventoryItems.LostFocus
        Me.cmbInventoryItems.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Fills every editable field for the chosen item and records the opening cost and quantity
    ''' that the save handler compares against.
    ''' </summary>
    Private Sub cmbInventoryItems_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbInventoryItems.SelectedIndexChanged
        'get log file
        Dim Log As New LogFile
        Log.writetolog("entering - cmbInventoryItems_SelectedIndexChanged()")


        ' An empty combo text means no item is chosen, so no lookup is done.
        If Me.cmbInventoryItems.Text = "" Then
            Log.writetolog("Nothing to search")
            Log.writetolog("exiting - cmbInventoryItems_SelectedIndexChanged()")

            Exit Sub
        End If
        Log.writetolog("Searching for : " & Me.cmbInventoryItems.Text)

        Dim Data As New AppDataHelper
        Data.openDatabase("")

        Dim rdr As SQLite.SQLiteDataReader

        Try

            rdr = Nothing
            ' Reads every item_measure row and matches the name in code. The loop stops early only
            ' when the matching row has a description. For a match with a null description, the
            ' name and unit are set, the description box keeps its previous text, and the scan
            ' continues through the remaining rows.
            Data.selectFromDatabase("SELECT item, units_name, item_desc FROM item_measure;", rdr)
            While rdr.Read()
                If rdr(0) = Me.cmbInventoryItems.Text Then
                    Me.txtItemName.Text = rdr(0)

                    Me.cmbUnitsOfMeasure.Text = rdr(1)

                    If Not IsDBNull(rdr(2)) Then
                        Me.txtItemDescription.Text = rdr(2)
                        Exit While
                    Else
                        'do nothing
                    End If
                End If
            End While

            ' The reader variable is cleared so that it can be reused for the purchase query
            ' below.
            rdr = Nothing

            'get remaining details
            Dim sqlStatement As String = ""
            ' The purchase row with v_id -1 is the one whose date, cost and units this form treats
            ' as the opening balance of the item.
            sqlStatement = "SELECT date,cost_per_unit,units FROM purchases WHERE v_id = -1 AND item=@itemName;"
            Dim cmd As New SQLite.SQLiteCommand
            With cmd

                'populate the command
                .CommandText = sqlStatement
                ' The item name is bound as a parameter after passing through
                ' convertWritableString, rather than being concatenated into the SQL text.
                .Parameters.AddWithValue("@itemName", GlobalDefines.convertWritableString(Me.cmbInventoryItems.Text))

            End With

            'execute the query
            If Data.selectFromDatabase("", rdr, cmd) Then rdr.Read()

            ' A day is added to the stored date for display, which reverses the day subtracted on
            ' save.
            Me.calBeginningInventoryAsOn.Value = Data.convertDateFromSqliteToDisplayFormat(Data.addADay(rdr(0)))
            ' Column 2 holds units and column 1 holds cost. Writing these boxes raises their
            ' TextChanged handlers, which recompute txtValue.
            Me.txtQuantity.Text = Format(rdr(2), GlobalDefines.decimalFormat)
            Me.txtCostUnit.Text = Format(rdr(1), GlobalDefines.decimalFormat)

            ' These are taken from the formatted text, so the save handler's formatted values
            ' compare equal when the user has not edited them.
            Me.oldCost = txtCostUnit.Text
            Me.oldUnits = txtQuantity.Text

            ' Reloading selects the first category, which the item's actual category then
            ' replaces.
            Me.loadItemCategories()

            Dim category As String = ""
            Dim subcategory As String = ""
            subcategory = Data.getSubcategoryNameGivenItemName(Me.cmbInventoryItems.Text)
            category = Data.getcategoryNameGivenSubCategoryId(Data.getSubcategoryIdGivenItemName(Me.cmbInventoryItems.Text))

            ' Setting Text to a listed category moves the selection, whose handler reloads the
            ' subcategories. The explicit call below covers the case where the category was
            ' already selected and no event fired.
            Me.cmbItemCategory.Text = category

            Me.loadItemSubCategories()
            Me.cmbItemSubCategory.Text = subcategory


            ' The stored image path is shown as is; the save handler deletes and re-adds it
            ' according to this box.
            Me.txtItemImagePath.Text = Data.fetchReferenceDoc(Me.cmbInventoryItems.Text)

        Catch ex As Exception
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")
        End Try

        Data.closeDatabase()

        Log.writetolog("exiting - cmbInventoryItems_SelectedIndexChanged()")

    End Sub

    ''' <summary>
    ''' Opening cost and quantity as formatted text at the moment the item was selected; the save
    ''' handler uses them to detect a change.
    ''' </summary>
    Dim oldUnits, oldCost As String

    Private Sub txtQuantity_GotFocus(sender As Object, e As System.EventArgs) Handles txtQuantity.GotFocus
        Me.txtQuantity.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter or Tab moves on to the cost box; either key with Shift moves back to the unit combo.
    ''' </summary>
    Private Sub txtQuantity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtQuantity.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab)) Then
            Me.cmbUnitsOfMeasure.Focus()

        ElseIf (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab) Then
            Me.txtCostUnit.Focus()
        End If
    End Sub

    Private Sub txtQuantity_LostFocus(sender As Object, e As System.EventArgs) Handles txtQuantity.LostFocus
        Me.txtQuantity.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Value is quantity times cost, formatted with decimalFormat, and it is cleared unless both
    ''' inputs are numeric. For example, a quantity of 4 and a cost of 2.5 give 10 in that format.
    ''' The cost handler applies the same rule, so editing either box keeps the value current.
    ''' </summary>
    Private Sub txtQuantity_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQuantity.TextChanged
        If Not (IsNumeric(Me.txtQuantity.Text) AndAlso IsNumeric(Me.txtCostUnit.Text)) Then
            Me.txtValue.Text = ""
        Else
            Me.txtValue.Text = Format(CDbl(Me.txtQuantity.Text) * CDbl(Me.txtCostUnit.Text), GlobalDefines.decimalFormat)
        End If
    End Sub

    Private Sub txtCostUnit_GotFocus(sender As Object, e As System.EventArgs) Handles txtCostUnit.GotFocus
        Me.txtCostUnit.BackColor = Color.Yellow
    End Sub

    Private Sub txtCostUnit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCostUnit.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            Me.txtQuantity.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Me.txtItemDescription.Focus()
        End If


    End Sub

    Private Sub txtCostUnit_LostFocus(sender As Object, e As System.EventArgs) Handles txtCostUnit.LostFocus
        Me.txtCostUnit.BackColor = Color.White

    End Sub

    Private Sub txtCostUnit_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCostUnit.TextChanged
        If Not (IsNumeric(Me.txtQuantity.Text) AndAlso IsNumeric(Me.txtCostUnit.Text)) Then
            Me.txtValue.Text = ""
        Else
            Me.txtValue.Text = Format(CDbl(Me.txtQuantity.Text) * CDbl(Me.txtCostUnit.Text), GlobalDefines.decimalFormat)
        End If

    End Sub

    Private Sub frmAlterInventoryItem_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        GlobalDefines.adjustForm(Me)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the item and its image reference, both by the combo
    ''' name. The form closes whether or not the delete succeeded.
    ''' </summary>
    Public Sub cmdDeleteInventoryItemDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteInventoryItemDelete.Click

        'get log file
        Dim Log As New LogFile

        Log.writetolog("entering - cmdDeleteInventoryItemDelete_Click()")
        Log.writetolog("selected unit: " & Me.cmbInventoryItems.Text)


        If Me.cmbInventoryItems.Text = "" Then
            Log.writetolog("nothing to delete")
            Log.writetolog("exiting - cmdDeleteInventoryItemDelete_Click()")

            Exit Sub
        End If


        Dim MyMessageboxResult As MsgBoxResult
        MyMessageboxResult = MsgBox("Sure to delete : " & Me.cmbInventoryItems.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Continue")
        ' Only a No answer stops the operation; Yes continues with the delete.
        If MyMessageboxResult = MsgBoxResult.No Then
            Log.writetolog("User cancelled the operation")
            Log.writetolog("exiting - cmdDeleteInventoryItemDelete_Click()")

            Exit Sub
        End If

        'delete from db
        Dim Data As New AppDataHelper
        Data.openDatabase("")

        ' deleted stays False if deleteInvItem throws, so an exception ends in the
        ' cannot-be-deleted message.
        Dim deleted As Boolean

        Try
            deleted = Data.deleteInvItem(Me.cmbInventoryItems.Text)
            ' The image reference is removed by the same combo text used for the delete.
            Data.deleteReferenceDoc(Me.cmbInventoryItems.Text)
        Catch ex As Exception
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")
        End Try

        Data.closeDatabase()

        If deleted = True Then
            Log.writetolog("Inventory Item deleted")
            MsgBox("Inventory item deleted", MsgBoxStyle.Information, GlobalDefines.rm.GetString("_operation_success"))
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Log.writetolog("Inventory Item cannot be deleted")
            MsgBox("Inventory Item cannot be deleted", MsgBoxStyle.Exclamation, GlobalDefines.rm.GetString("_operation_failed"))
        End If

        ' The form is closed after both the success and the failure message, so the user must
        ' reopen it to try again.
        Me.Hide()
        Me.Close()
        Me.Dispose()
        Log.writetolog("exiting - cmdDeleteInventoryItemDelete_Click()")
    End Sub
    ''' <summary>
    ''' After the category dialog closes, both combos are reloaded so that new entries appear. The
    ''' selection resets to the first category and its subcategories.
    ''' </summary>
    Private Sub CreateCategoryToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        frmItemCategorySubcategory.ShowDialog(Me)
        Me.loadItemCategories()
        Me.loadItemSubCategories()

    End Sub

    Private Sub CreateSubcategoryToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        frmItemCategorySubcategory.ShowDialog(Me)
        Me.loadItemCategories()
        Me.loadItemSubCategories()
    End Sub

    Private Sub txtItemName_GotFocus(sender As Object, e As System.EventArgs) Handles txtItemName.GotFocus
        Me.txtItemName.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter moves forward through name, date, unit, quantity, cost, description, category,
    ''' subcategory and finally the save button; Shift+Enter in those controls moves one step back.
    ''' </summary>
    Private Sub txtItemName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.calBeginningInventoryAsOn.Focus()
        End If
    End Sub

    Private Sub txtItemName_LostFocus(sender As Object, e As System.EventArgs) Handles txtItemName.LostFocus
        Me.txtItemName.BackColor = Color.White
    End Sub


    Private Sub cmbItemCategory_GotFocus(sender As Object, e As System.EventArgs) Handles cmbItemCategory.GotFocus
        Me.cmbItemCategory.BackColor = Color.Yellow
    End Sub

    Private Sub cmbItemCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbItemCategory.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then

            Me.txtItemDescription.Focus()

        ElseIf (e.KeyCode = Keys.Enter) Then

            Me.cmbItemSubCategory.Focus()
        End If
    End Sub

    Private Sub cmbItemCategory_LostFocus(sender As Object, e As System.EventArgs) Handles cmbItemCategory.LostFocus
        Me.cmbItemCategory.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Any change of category rebuilds the subcategory list, so the subcategory choice always
    ''' belongs to the shown category.
    ''' </summary>
    Private Sub cmbItemCategory_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbItemCategory.SelectedIndexChanged

        Me.loadItemSubCategories()
    End Sub

    Private Sub cmdBrowseItemImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseItemImage.Click
        ' Only the chosen path is placed in the text box; nothing reaches the database until save.
        If Not Me.OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
            Me.txtItemImagePath.Text = Me.OpenFileDialog1.FileName 'get name of file
        End If

    End Sub

    Private Sub cmdViewItemImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdViewItemImage.Click
        ' Nothing happens when no path is set; otherwise the path is passed to
        ' AppReports.selectFileNameInExplorer.
        If Me.txtItemImagePath.Text <> "" Then
            Dim reportsObj As AppReports

            reportsObj = New AppReports()

            reportsObj.selectFileNameInExplorer(Me.txtItemImagePath.Text)

        End If
    End Sub
    Private Sub cmdDeleteItemImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteItemImage.Click
        ' Only the text box changes here; the database is updated by the save handler.
        Me.txtItemImagePath.Text = "" ' set it empty
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e) 'simply behave like the cancel button
    End Sub

    Private Sub cmbItemSubCategory_GotFocus(sender As Object, e As System.EventArgs) Handles cmbItemSubCategory.GotFocus
        Me.cmbItemSubCategory.BackColor = Color.Yellow
    End Sub

    Private Sub cmbItemSubCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbItemSubCategory.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            Me.cmbItemCategory.Focus()
        ElseIf (e.KeyCode = Keys.Enter) Then
            Me.cmdSaveAlterInventoryItem.Focus()
        End If
    End Sub

    Private Sub cmbItemSubCategory_LostFocus(sender As Object, e As System.EventArgs) Handles cmbItemSubCategory.LostFocus
        Me.cmbItemSubCategory.BackColor = Color.White
    End Sub

    Private Sub calBeginningInventoryAsOn_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles calBeginningInventoryAsOn.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            Me.txtItemName.Focus()
        ElseIf (e.KeyCode = Keys.Enter) Then
            Me.cmbUnitsOfMeasure.Focus()
        End If
    End Sub

    Private Sub calBeginningInventoryAsOn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles calBeginningInventoryAsOn.ValueChanged

    End Sub
    Private Sub cmbUnitsOfMeasure_GotFocus(sender As Object, e As System.EventArgs) Handles cmbUnitsOfMeasure.GotFocus
        Me.cmbUnitsOfMeasure.BackColor = Color.Yellow
    End Sub

    Private Sub cmbUnitsOfMeasure_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbUnitsOfMeasure.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            Me.calBeginningInventoryAsOn.Focus()
        ElseIf (e.KeyCode = Keys.Enter) Then
            Me.txtQuantity.Focus()
        End If
    End Sub

    Private Sub cmbUnitsOfMeasure_LostFocus(sender As Object, e As System.EventArgs) Handles cmbUnitsOfMeasure.LostFocus
        Me.cmbUnitsOfMeasure.BackColor = Color.White
    End Sub

    Private Sub cmbUnitsOfMeasure_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUnitsOfMeasure.SelectedIndexChanged

    End Sub

    Private Sub txtItemDescription_GotFocus(sender As Object, e As System.EventArgs) Handles txtItemDescription.GotFocus
        Me.txtItemDescription.BackColor = Color.Yellow
    End Sub

    Private Sub txtItemDescription_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemDescription.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            Me.txtCostUnit.Focus()
        ElseIf (e.KeyCode = Keys.Enter) Then
            Me.cmbItemCategory.Focus()
        End If
    End Sub

    Private Sub txtItemDescription_LostFocus(sender As Object, e As System.EventArgs) Handles txtItemDescription.LostFocus
        Me.txtItemDescription.BackColor = Color.White
    End Sub

    Private Sub cmdSaveAlterInventoryItem_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmdSaveAlterInventoryItem.KeyDown

    End Sub

    Private Sub cmdSaveAlterInventoryItem_Resize(sender As Object, e As System.EventArgs) Handles cmdSaveAlterInventoryItem.Resize

    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        ' Opens the shared search dialog from GlobalDefines.
        Call GlobalDefines.showSearchDialog()
    End Sub

    Private Sub CategorySubcategoryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CategorySubcategoryToolStripMenuItem.Click
        ' The categories and subcategories are reloaded after the dialog, so the choices made on
        ' this form reset to the first entries.
        frmItemCategorySubcategory.ShowDialog(Me)
        Me.loadItemCategories()
        Me.loadItemSubCategories()
    End Sub

    Private Sub NewUnitOfMeasureToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewUnitOfMeasureToolStripMenuItem.Click
        ' After the unit dialog closes, the units are reloaded and the combo refilled. The
        ' database is closed in Finally, so it is closed even when the fetch throws.
        frmCreateUnitsOfMeasure.ShowDialog(Me)

        Dim units(1000) As String
        Dim Data As New AppDataHelper
        Try
            Data.openDatabase("")
            units = Data.getUnitsOfMeasure()
        Catch ex As Exception
            Dim Log As LogFile

            Log = New LogFile()
            Log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@ledgerhelp.example", "Operation Failed")

        Finally
            Data.closeDatabase()
        End Try

        GlobalDefines.fillStrInCombo(Me.cmbUnitsOfMeasure, units)
        GlobalDefines.selectFirstItemInCombo(Me.cmbUnitsOfMeasure)
    End Sub


    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' This toolbar button runs the same code as the category and subcategory menu item.
        Call CategorySubcategoryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        ' This toolbar button runs the same code as the new unit of measure menu item.
        Call NewUnitOfMeasureToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub txtItemDescription_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemDescription.TextChanged

    End Sub

    Private Sub cmbItemSubCategory_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbItemSubCategory.SelectedIndexChanged

    End Sub


    Private Sub txtItemName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemName.TextChanged

    End Sub
End Class
