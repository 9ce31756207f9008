' Saves the inventory item form, creating a new item or altering the one named by oldItemName,
' from one handler shared by the save button and the Save menu item. The handler is a chain of
' guards that each show a coded message, focus a field and return: company file, batch and
' warehouse totals, name, unit, tax account, discount, and a unit-kind change check. Missing
' categories are then created and synced. The item and its opening stock are written in one SQLite
' transaction on newdb1.con, with a server reply deciding commit in web mode. Image, export and
' unit cache updates follow, and only a DialogResult of OK closes the form.
Imports WindowsApplication1.LocalizedContextMenu
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq
Partial Public Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub leaves DialogResult untouched, so the form stays open for correction.
    ''' Only the success paths set OK, and that value is the single test at the end that hides,
    ''' closes and disposes the form.
    ''' </summary>
    Private Sub cmdSaveCreateInventoryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveCreateInventoryItem.Click, SaveToolStripMenuItem.Click
        ' Without a company file nothing can be saved, so the form is cancelled and torn down at
        ' once rather than shown a validation message.
        If checkCompanyFileExists() = False Then
            DialogResult = DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        ' With batch tracking on, the batch quantities must add up exactly to the entered
        ' quantity. Example: batches "5" and "3" sum to 8, so a quantity of 8 passes and 10 shows
        ' message 1102.
        If My.Settings.ItemTable_EnableBatchExpiry = True Then
            Try
                Dim batchSum As Decimal = 0
                Dim batchCount As Decimal = 0
                ' If no batch list exists the sum stays 0, so only a quantity of 0 (or unparsable
                ' text) passes this check.
                If Not IsNothing(arrBatchQty) Then
                    For Each b In arrBatchQty
                        ' An entry that does not parse adds 0, because TryParse writes 0 to
                        ' batchCount on failure; batchCount is reused as scratch for every
                        ' element.
                        Decimal.TryParse(b, batchCount)
                        batchSum = batchSum + batchCount
                    Next
                End If
                ' batchCount is reset and reused to hold the parsed form quantity, so an
                ' unparsable quantity compares as 0.
                batchCount = 0
                Decimal.TryParse(txtQuantity.Text.Trim, batchCount)
                If batchSum <> batchCount Then
                    MsgBox(convertToSecondryLanguage("1102") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1102", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtQuantity.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any exception raised while summing batches is reported as message 1103 and stops
                ' the save.
                MsgBox(convertToSecondryLanguage("1103") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1103", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtQuantity.Focus()
                Exit Sub
            End Try
        End If
        ' A duplicate is saved as a new item: clearing oldItemName sends the save down the create
        ' branch and skips the rename steps.
        If createDuplicate = True Then
            oldItemName = ""
        End If
        If Trim(txtItemName.Text) = "" Then
            MsgBox(convertToSecondryLanguage("1104") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1104", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtItemName.Focus()
            Exit Sub
        End If
        ' The unit must match an existing list entry exactly after trimming; free text is cleared
        ' and rejected.
        If cmbUOM.Items.Contains(Trim(cmbUOM.Text)) = True Then

        Else
            cmbUOM.Text = ""
            MsgBox(convertToSecondryLanguage("1105") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1105", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbUOM.Focus()
            Exit Sub
        End If
        'check default tax account
        If cmbDefaultTaxAccount.Items.Contains(Trim(cmbDefaultTaxAccount.Text)) = True Then

        Else
            cmbDefaultTaxAccount.Text = ""
        End If
        ' With isGSTIndiaOn, a missing tax account needs confirmation: Yes continues with an empty
        ' scheme, No returns to the tax field.
        If isGSTIndiaOn = True Then
            If cmbDefaultTaxAccount.Text = "" Then
                If MsgBox(convertToSecondryLanguage("1106"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("1090")) = MsgBoxResult.Yes Then
                Else
                    cmbDefaultTaxAccount.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Text fields are written back trimmed so that the saved values and the values shown
        ' match.
        txtItemCode.Text = Trim(txtItemCode.Text)
        txtItemBarCode.Text = Trim(txtItemBarCode.Text)
        txtItemDescription.Text = Trim(txtItemDescription.Text)
        txtRemarks.Text = Trim(txtRemarks.Text)
        Dim qty As Decimal = 0
        ' Each numeric field is parsed and the parsed value written back, so unparsable text is
        ' saved and shown as 0. Example: "abc" in quantity becomes 0 in both the box and qty.
        Decimal.TryParse(txtQuantity.Text, qty)
        txtQuantity.Text = qty
        Dim cost As Decimal = 0
        Decimal.TryParse(txtCostUnit.Text, cost)
        txtCostUnit.Text = cost
        Dim purchUnitPrice As Decimal = 0
        Decimal.TryParse(txtDefaultPurchasePrice.Text, purchUnitPrice)
        txtDefaultPurchasePrice.Text = purchUnitPrice
        Dim saleUnitPrice As Decimal = 0
        Decimal.TryParse(txtDefaultSalePrice.Text, saleUnitPrice)
        txtDefaultSalePrice.Text = saleUnitPrice
        Dim disc As Decimal = 0
        Decimal.TryParse(txtDefaultDiscount.Text, disc)
        txtDefaultDiscount.Text = disc
        ' Discount must lie in 0 to 100 inclusive; outside that range the save stops silently with
        ' focus on the discount box.
        If disc < 0 Or disc > 100 Then
            txtDefaultDiscount.Focus()
            Exit Sub
        End If
        ' schemeName is the tax account text; it is turned into a sales scheme name inside the
        ' main save block.
        Dim schemeName As String = ""
        If cmbDefaultTaxAccount.Text = "" Then
            schemeName = ""
        Else
            schemeName = cmbDefaultTaxAccount.Text
        End If
        Dim mrp As Decimal = 0
        Decimal.TryParse(txtMRP.Text, mrp)
        txtMRP.Text = mrp
        Dim reOrderLvl As Decimal = 50
        Decimal.TryParse(txtReOrderLevel.Text, reOrderLvl)
        txtReOrderLevel.Text = reOrderLvl

        Dim additionalCess As Decimal = 0
        Decimal.TryParse(txtAdditionalCess.Text, additionalCess)
        txtAdditionalCess.Text = additionalCess
        'Check if the item quantity and warehouse quantity match
        If enableWarehouse = True Then
            ' No warehouse split is accepted only for a zero quantity, in which case a single
            ' "Main Location" entry of 0 is created so that the opening-stock insert below always
            ' has a list.
            If IsNothing(arrWarehouseName) = True Then
                If qty = 0 Then
                    arrWarehouseName = New ArrayList
                    arrWarehouseQty = New ArrayList
                    arrWarehouseName.Add("Main Location")
                    arrWarehouseQty.Add(qty)
                Else
                    MsgBox(convertToSecondryLanguage("1107") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1107", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtQuantity.Focus()
                    Exit Sub
                End If
            End If
            Dim warehouseSum As Decimal = 0
            ' Cast(Of Decimal) expects every entry of arrWarehouseQty to already be a Decimal.
            ' Example: 4 and 6 sum to 10 and pass only when qty is 10.
            warehouseSum = arrWarehouseQty.Cast(Of Decimal).Sum()
            If warehouseSum <> qty Then
                MsgBox(convertToSecondryLanguage("1108") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1108", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtQuantity.Focus()
                Exit Sub
            End If

        ElseIf My.Settings.ItemTable_EnableBatchExpiry = True Then
            ' When no batch data was entered and the quantity is 0, one blank batch row of
            ' quantity 0 is built. Every list gets exactly one element so they stay index-aligned
            ' for insertItemIntoPurchasesWithWarehouseOrBatchExpiry.
            If IsNothing(arrBatch) = True And IsNothing(arrBrand) = True And IsNothing(arrBatchQty) = True And IsNothing(arrWeight) = True And IsNothing(arrHeight) = True And IsNothing(arrCount) = True Then
                If qty = 0 Then
                    arrBatch = New ArrayList
                    arrBrand = New ArrayList
                    arrMfgDate = New ArrayList
                    arrExpDate = New ArrayList
                    arrBatchQty = New ArrayList
                    arrWeight = New ArrayList
                    arrHeight = New ArrayList
                    arrCount = New ArrayList
                    arrBatch.Add("")
                    arrBrand.Add("")
                    arrMfgDate.Add("")
                    arrExpDate.Add("")
                    arrWeight.Add("")
                    arrHeight.Add("")
                    arrCount.Add("")
                    arrBatchQty.Add(qty)
                Else
                    MsgBox(convertToSecondryLanguage("1109") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1109", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtQuantity.Focus()
                    Exit Sub
                End If
            End If
        End If
        cmbItemCategory.Text = Trim(cmbItemCategory.Text)
        cmbItemSubCategory.Text = Trim(cmbItemSubCategory.Text)
        ' If either level is blank, both are set to "default", so a subcategory is never paired
        ' with a blank category.
        If cmbItemCategory.Text = "" Or cmbItemSubCategory.Text = "" Then
            cmbItemCategory.Text = "default"
            cmbItemSubCategory.Text = "default"
        End If
        ' In web mode the local company database is regenerated before any reads or writes below,
        ' under a wait cursor.
        If isBKWebModeEnabled = True Then
            Me.Cursor = Cursors.WaitCursor
            generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
            Me.Cursor = Cursors.Default
        End If
        Dim db As New LogFile
        db.writetolog("entering - cmdSaveCreateInventoryItem_Click()", False, False)
        Dim newdb1 As New AppDataHelper
        'validation - if item is changing from simple to compound unit and vice-versa
        If oldUnitName <> "" Then
            If oldUnitName <> cmbUOM.Text Then
                Dim unitChangeAllowed As Boolean = False
                ' unitChangeAllowed starts False, so a failed query or an empty read also blocks
                ' the change.
                Try
                    newdb1.openDatabase("")
                    Dim rd21 As Data.SQLite.SQLiteDataReader = Nothing
                    newdb1.selectFromDatabase("SELECT SUM(IFNULL(isSimpleUnit,0))isSimpleUnit FROM units_measure WHERE units_name = '" + Replace(cmbUOM.Text, "'", "''") + "' OR units_name = '" + Replace(oldUnitName, "'", "''") + "'", rd21, Nothing)
                    If rd21.Read = True Then
                        Dim simpleUnitCount As Integer = 0
                        Integer.TryParse(rd21.Item("isSimpleUnit"), simpleUnitCount)
                        If simpleUnitCount = 0 Then
                            unitChangeAllowed = True
                        Else
                            unitChangeAllowed = False
                        End If
                    End If
                    ' Exit Try still runs the Finally, so the database is closed on every path.
                    Exit Try
                Catch ex As Exception
                    db.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & ControlChars.NewLine & ex.Message & ControlChars.NewLine & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    newdb1.closeDatabase()
                End Try
                If unitChangeAllowed = False Then
                    MsgBox(convertToSecondryLanguage("1110") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1110", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    cmbUOM.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' A category typed but not in the list is created only after the user agrees. In web mode
        ' it is never created from here, and the save stops.
        If cmbItemCategory.Items.Contains(cmbItemCategory.Text) = False Then
            If isBKWebModeEnabled = True OrElse MsgBox(convertToSecondryLanguage(1111), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.No Then
                MsgBox("Item category doesnt exists", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                db.writetolog("Item category doesnt exists", False, False)
                db.writetolog("exiting - cmdSaveCreateInventoryItem_Click()", False, False)
                Exit Sub
            End If
            Dim oper1Status As Boolean = False
            Try
                newdb1.openDatabase("")
                ' The category is created locally first; the server sync and list reload run only
                ' if that returned True.
                oper1Status = newdb1.createItemCategory(Trim(cmbItemCategory.Text), "")
                Exit Try
            Catch ex As Exception
                db.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & ControlChars.NewLine & ex.Message & ControlChars.NewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                newdb1.closeDatabase()
            End Try
            If oper1Status = False Then
                MsgBox(convertToSecondryLanguage("1112") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1112", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                db.writetolog("Item category doesnt exists", False, False)
                db.writetolog("exiting - cmdSaveCreateInventoryItem_Click()", False, False)
                Exit Sub
            End If
            'sync function for inserting categories into the server
            Call AppExportImport.createItemCategory(Trim(cmbItemCategory.Text), "", "", "", "")
            'reload categories
            Call loadItemCategories()

        End If
        ' Same flow as for categories; the new subcategory is created under the current category
        ' text.
        If cmbItemSubCategory.Items.Contains(cmbItemSubCategory.Text) = False Then
            If isBKWebModeEnabled = True OrElse MsgBox(convertToSecondryLanguage("1113"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("Query")) = MsgBoxResult.No Then
                MsgBox("Item subcategory doesnt exists", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                db.writetolog("Item subcategory doesnt exists", False, False)
                db.writetolog("exiting - cmdSaveCreateInventoryItem_Click()", False, False)
                Exit Sub
            End If
            Dim oper1Status As Boolean = False
            Try
                newdb1.openDatabase("")
                oper1Status = newdb1.createItemSubCategory(Trim(cmbItemSubCategory.Text), cmbItemCategory.Text, "")
                Exit Try
            Catch ex As Exception
                db.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & ControlChars.NewLine & ex.Message & ControlChars.NewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                newdb1.closeDatabase()
            End Try
            If oper1Status = False Then
                MsgBox(convertToSecondryLanguage("1114") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1114", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                db.writetolog("Item subcategory doesnt exists", False, False)
                db.writetolog("exiting - cmdSaveCreateInventoryItem_Click()", False, False)
                Exit Sub
            End If
            'sync function for inserting categories into the server
            Call AppExportImport.createItemSubCategory(Trim(cmbItemSubCategory.Text), cmbItemCategory.Text, "", "", "", "", "")
            'reload categories
            Call loadItemCategories()
        End If
        ' serverDbItemStr is passed to AppExportImport.insertItem and then to
        ' sendCallToCreateUpdateAndDeleteOperations; operSuccess decides commit or rollback.
        Dim serverDbItemStr As String = ""
        Dim operSuccess As Boolean = False
        Try
            newdb1.openDatabase("")
            Dim uniqueId As String = ""

            ' The tax account is mapped to a sales scheme name; the percentage returned alongside
            ' it is not used here. With no tax account the scheme stays empty.
            Dim salesSchemeName As String = ""
            If schemeName <> "" Then
                Dim cstpercentage As Decimal = 0
                salesSchemeName = newdb1.returnSchemeNameFromTax(schemeName, cstpercentage)
            End If
            ' ratesList.rate1 to rate4 are passed on both paths; they are reloaded only when
            ' multi-rate is enabled.
            If My.Settings.TransactionSettings_enableMultiRate = True Then
                Call loadRatesListStructure()
            End If
            If oldItemName = "" Then
                'create new item 
                Dim tr As SQLiteTransaction = newdb1.con.BeginTransaction
                Try
                    If isBKWebModeEnabled = True Then
                        ' A server id is generated only in web mode; locally uniqueId stays empty.
                        uniqueId = getUniqueServerID()
                    End If
                    ' A False result from the insert is treated as a duplicate name and raised as
                    ' an exception, which the outer Catch logs while the form stays open.
                    If newdb1.insertItemIntoItemMeasure(Trim(txtItemName.Text), cmbUOM.Text, newdb1.getSubCategoryIdGivenCategoryNameAndSubCategoryName(cmbItemCategory.Text, cmbItemSubCategory.Text), txtItemDescription.Text, True,
                                                     txtRemarks.Text, txtItemBarCode.Text, txtItemCode.Text, saleUnitPrice, purchUnitPrice, disc, salesSchemeName, mrp, additionalCess, reOrderLvl, ratesList.rate1, ratesList.rate2, ratesList.rate3, ratesList.rate4, 1, uniqueId) = True Then
                        ' MAX_INV_LIST counts items created, and is raised only after a successful
                        ' insert.
                        MAX_INV_LIST = MAX_INV_LIST + 1
                        operSuccess = True
                        If enableWarehouse = True Then
                            ' Opening stock is stored as a purchase dated one day before the
                            ' beginning-inventory date, split over the warehouse lists.
                            newdb1.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, arrWarehouseName, arrWarehouseQty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, False, False)
                            'for each warehouse
                            Dim itemPurchaseArray() As itemPurchaseTag
                            For i As Integer = 0 To arrWarehouseName.Count - 1
                                ReDim Preserve itemPurchaseArray(i)
                                itemPurchaseArray(i).costPerItem = convertWritableNumber(cost)
                                itemPurchaseArray(i).units = arrWarehouseQty(i)
                                itemPurchaseArray(i).w_name = arrWarehouseName(i)
                            Next
                        Else
                            If My.Settings.ItemTable_EnableBatchExpiry = True Then
                                ' In batch mode the opening stock is split per batch, with
                                ' parallel lists for brand, dates, weight, height and count.
                                newdb1.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, Nothing, arrBatchQty, arrBatch, arrBrand, arrMfgDate, arrExpDate, arrWeight, arrHeight, arrCount, Nothing, False, False)
                            Else
                                ' Without warehouses or batches, the whole quantity is a single
                                ' opening purchase.
                                newdb1.insertItemIntoPurchases(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, qty, False)
                            End If

                        End If
                        'sync function for inserting items into server
                        If isBKWebModeEnabled = True Then
                            ' In web mode insertItem fills serverDbItemStr for the item, which is
                            ' then POSTed. Only the exact reply "sucess" counts as success, and
                            ' any other reply rolls back the local insert.
                            AppExportImport.insertItem(Trim(txtItemName.Text), cmbUOM.Text, newdb1.getSubCategoryIdGivenCategoryNameAndSubCategoryName(cmbItemCategory.Text, cmbItemSubCategory.Text),
                                                         txtItemDescription.Text, newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), cost, qty, cmbItemCategory.Text, cmbItemSubCategory.Text,
                                                         txtRemarks.Text, txtItemBarCode.Text, txtItemCode.Text, saleUnitPrice, purchUnitPrice, "", disc, salesSchemeName, mrp, additionalCess, reOrderLvl, ratesList.rate1, ratesList.rate2, ratesList.rate3, ratesList.rate4, oldItemName,
                                                         serverDbItemStr, uniqueId, newdb1, 1)
                            Dim trackUploadItems As New AppServerAPIs
                            Dim isSucess As String = trackUploadItems.sendCallToCreateUpdateAndDeleteOperations(serverDbItemStr, GlobalDefines.urlAPIforCreateUpdateAndDeleteItem, "Post", "", "", False, "", Nothing, Nothing)
                            If isSucess = "sucess" Then
                                operSuccess = True
                            Else
                                operSuccess = False
                            End If
                        End If
                        If operSuccess = True Then
                            ' Commit happens only here. A web failure after rollback throws, so
                            ' the outer Catch logs it. Locally it returns with DialogResult None,
                            ' keeping the form open.
                            tr.Commit()
                        Else
                            'roll back transaction
                            tr.Rollback()
                            If isBKWebModeEnabled = True Then
                                Throw New System.Exception("Cannot create this item, try fetching this DB first.")
                            Else
                                DialogResult = Windows.Forms.DialogResult.None
                                Exit Sub
                            End If
                        End If
                        ' OK is set after commit and is what later closes the form, even if the
                        ' image or cache steps below fail.
                        DialogResult = Windows.Forms.DialogResult.OK
                        MsgBox(convertToSecondryLanguage("1115"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        db.writetolog("Inventory Item created : " & txtItemName.Text, False, False)
                    Else
                        Throw New System.Exception("Inventory item already exists")
                    End If
                Finally
                    If tr IsNot Nothing Then
                        tr.Dispose()
                    End If
                End Try
            ElseIf oldItemName <> "" Then
                'alter existing item
                Using tr As SQLiteTransaction = newdb1.con.BeginTransaction
                    Dim openingStockDateCanBechanged As Boolean = True
                    If isBKWebModeEnabled = True Then
                        ' An edit reuses the server id stored for the old name rather than
                        ' generating a new one.
                        uniqueId = newdb1.getUniqueServerIdForGivenOperation(Trim(oldItemName), "Item", "")
                    End If
                    ' The opening-stock date check is made against the old item name before
                    ' anything is changed.
                    openingStockDateCanBechanged = newdb1.openDateCanBeChanged(oldItemName, newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value))
                    If openingStockDateCanBechanged = False Then
                        db.writetolog("Opening date cannot be changed", False, False)
                        MsgBox(convertToSecondryLanguage("1116") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1116", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        newdb1.closeDatabase()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    Dim warehouseCheckOk As Boolean = True
                    If openingStockDateCanBechanged = True And warehouseCheckOk = True Then
                        ' A False result is treated as a name clash with another item and reported
                        ' as message 1118.
                        operSuccess = newdb1.alterInvInItemMeasure(Trim(oldItemName), Trim(txtItemName.Text), cmbUOM.Text, txtItemDescription.Text,
                                                        txtRemarks.Text, txtItemBarCode.Text, txtItemCode.Text, saleUnitPrice, purchUnitPrice, disc, salesSchemeName, mrp, additionalCess,
                                                                   reOrderLvl, ratesList.rate1, ratesList.rate2, ratesList.rate3, ratesList.rate4)
                        If operSuccess = True Then
                            ' Opening stock is replaced, not merged: old purchase rows for the old
                            ' name go, then rows are inserted under the new name from the current
                            ' quantities and lists.
                            newdb1.deleteOldItemFromPurchases(Trim(oldItemName))
                            If enableWarehouse = True Then
                                newdb1.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, arrWarehouseName, arrWarehouseQty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, False, False)
                            Else
                                If My.Settings.ItemTable_EnableBatchExpiry = True Then
                                    newdb1.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, Nothing, arrBatchQty, arrBatch, arrBrand, arrMfgDate, arrExpDate, arrWeight, arrHeight, arrCount, Nothing, False, False)
                                Else
                                    newdb1.insertItemIntoPurchases(newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), Trim(txtItemName.Text), cost, qty, False)
                                End If
                            End If
                            ' The rename is carried into purchases and sales, and into reference
                            ' docs two lines below.
                            newdb1.alterInvInPurchasesAndSales(Trim(oldItemName), Trim(txtItemName.Text))
                            ' operSuccess is overwritten by the subcategory update, so a failure
                            ' there skips the commit even though the earlier writes succeeded.
                            operSuccess = newdb1.updateSubCategoryIdInItemMeasureGivenItemNameAndSubCategoryId(Trim(txtItemName.Text), newdb1.getSubCategoryIdGivenCategoryNameAndSubCategoryName(Trim(cmbItemCategory.Text), Trim(cmbItemSubCategory.Text)))
                            newdb1.updateReferenceDocTable(Trim(oldItemName), Trim(txtItemName.Text))
                            db.writetolog("Inventory item altered", False, False)
                            'sync function for inserting updating items in the server
                            If isBKWebModeEnabled = True Then
                                Dim strsuccess As String = ""
                                Dim enabledVal As Integer = 1
                                ' The server copy keeps the item's active flag: an inactive item
                                ' is sent with enabledVal 0, otherwise 1.
                                If oldItemActiveStatus = False Then
                                    enabledVal = 0
                                End If
                                AppExportImport.insertItem(Trim(txtItemName.Text), cmbUOM.Text, newdb1.getSubCategoryIdGivenCategoryNameAndSubCategoryName(cmbItemCategory.Text, cmbItemSubCategory.Text),
                                                             txtItemDescription.Text, newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), cost, qty, cmbItemCategory.Text, cmbItemSubCategory.Text,
                                                             txtRemarks.Text, txtItemBarCode.Text, txtItemCode.Text, saleUnitPrice, purchUnitPrice, "", disc, salesSchemeName, mrp, additionalCess,
                                                             reOrderLvl, ratesList.rate1, ratesList.rate2, ratesList.rate3, ratesList.rate4, oldItemName, serverDbItemStr, uniqueId, newdb1, enabledVal)
                                Dim singleItemSyncObj As New AppServerAPIs
                                ' Updates use "Put" where creation used "Post", and again only
                                ' "sucess" counts as success.
                                strsuccess = singleItemSyncObj.sendCallToCreateUpdateAndDeleteOperations(serverDbItemStr, GlobalDefines.urlAPIforCreateUpdateAndDeleteItem, "Put", "", "", False, "", Nothing, Nothing)
                                If strsuccess = "sucess" Then
                                    operSuccess = True
                                Else
                                    operSuccess = False
                                End If
                            End If
                            If operSuccess = True Then
                                tr.Commit()
                            Else
                                tr.Rollback()
                                If isBKWebModeEnabled = True Then
                                    Throw New System.Exception("Cannot alter this item, try fetching this DB first.")
                                Else
                                    DialogResult = Windows.Forms.DialogResult.None
                                    Exit Sub
                                End If
                            End If
                            DialogResult = Windows.Forms.DialogResult.OK
                            MsgBox(convertToSecondryLanguage("1117"), MsgBoxStyle.OkOnly + MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        Else
                            db.writetolog("Inventory Item already exists", False, False)
                            MsgBox(convertToSecondryLanguage("1118") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1118", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                            Exit Sub
                        End If
                    End If
                    ' Reached only after a commit, giving the main menu the item's new name.
                    frmNewMainMenu.alteredItemName = Trim(txtItemName.Text)

                End Using
            End If
            'delete image first then insert
            Dim imgPath As String = ""
            ' fetchReferenceDoc returns a path at index 0 and a content type at index 1 for the
            ' item's current image. It runs after the transaction, on both the create and alter
            ' paths.
            Dim imgDeleteReturnValues As Object() = newdb1.fetchReferenceDoc(txtItemName.Text, True)
            Dim existingImgPath As String = imgDeleteReturnValues(0)
            Dim existingImgContentType As Integer = imgDeleteReturnValues(1)
            Dim imgPathNew As String = txtItemImagePath.Text
            Dim operationTargetName As String = txtItemName.Text
            ' The image is re-stored when the path changed or the stored content type is 3;
            ' otherwise the existing reference is kept and imgPath stays empty.
            If existingImgPath <> imgPathNew Or existingImgContentType = 3 Then
                'deletes previous record if any do nothing if no previous record exists
                newdb1.deleteReferenceDoc(operationTargetName, existingImgPath, existingImgContentType)
                imgPath = newdb1.addReferenceDoc(operationTargetName, imgPathNew, False)
            End If
            ' Outside web mode insertItem is still called, now with the stored image path and no
            ' database helper, and nothing is sent to a server here.
            If isBKWebModeEnabled = False Then
                Call AppExportImport.insertItem(Trim(txtItemName.Text), cmbUOM.Text, newdb1.getSubCategoryIdGivenCategoryNameAndSubCategoryName(cmbItemCategory.Text, cmbItemSubCategory.Text),
                                            txtItemDescription.Text, newdb1.substractADay(newdb1.convertDateFromDisplayToSqliteFormat(calBeginningInventoryAsOn.Value)), cost, qty, cmbItemCategory.Text, cmbItemSubCategory.Text,
                                            txtRemarks.Text, txtItemBarCode.Text, txtItemCode.Text, saleUnitPrice, purchUnitPrice, imgPath, disc, salesSchemeName, mrp, additionalCess,
                                            reOrderLvl, ratesList.rate1, ratesList.rate2, ratesList.rate3, ratesList.rate4, oldItemName,
                                            serverDbItemStr, uniqueId, Nothing, 1)
            End If
            'enter the code of item name , unit name, description, to global hash map
            Try
                ' The unit cache is loaded whole on first use. Afterwards only this item's entry
                ' is dropped and rebuilt through convertDecimalUnitsToHyphen.
                If IsNothing(itemCompoundUnitHashMap) = True Then
                    itemCompoundUnitHashMap = newdb1.getItemAndServiceUomHashMap()
                Else
                    If itemCompoundUnitHashMap.ContainsKey(operationTargetName) = True Then
                        itemCompoundUnitHashMap.Remove(operationTargetName)
                    End If
                    ' The returned status is not checked, and errors in this cache block are
                    ' swallowed so they cannot undo a save that is already committed.
                    Dim status As String = newdb1.convertDecimalUnitsToHyphen(operationTargetName, 1, False, "", "", False, False)
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Duplicate names, web sync failures and database errors all end here. They are logged
            ' and the name box gets focus, with DialogResult left unchanged.
            db.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & ControlChars.NewLine & ex.Message & ControlChars.NewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            txtItemName.Focus()
        Finally
            ' The connection opened for the main save is closed on every path, including the Exit
            ' Sub returns inside the Try.
            newdb1.closeDatabase()
        End Try

        If DialogResult = Windows.Forms.DialogResult.OK Then
            ' The owner's name is read before Dispose, because the form and its Owner link are
            ' gone afterwards.
            Dim tempOwnerName As String = Me.Owner.Name
            Me.Hide()
            Me.Close()
            Me.Dispose()
            ' After creating an item from the main menu, the add-item action is queued again so
            ' the next item can be entered. BeginInvoke defers it until this handler and the
            ' disposed form are finished.
            If oldItemName = "" Then
                If tempOwnerName = frmNewMainMenu.Name Then
                    frmNewMainMenu.BeginInvoke(New MethodInvoker(Sub() frmNewMainMenu.cmdAddInventoryItems_Click(Nothing, Nothing)))
                End If
            End If

        End If
        ' This exit line is written only on paths that reach the end of the handler, not on the
        ' earlier returns.
        db.writetolog("exiting - cmdSaveCreateInventoryItem_Click()", False, False)
    End Sub

End Class
