Public Class frmInventoryDetails
    ''' <summary>
    ''' Only editVoucher sets this to True, after navigateToForms reports success. cmdHide_Click
    ''' turns it into DialogResult.OK, and leaves Cancel otherwise, so the opener can tell whether a
    ''' voucher was changed from this report.
    ''' </summary>
    Dim varDialogResult As Boolean
    ''' <summary>
    ''' itemName, itemDesc, itemBarcode and itemSKU are index-aligned. Load adds exactly one entry
    ''' to each per database row, using "" for null columns, and then a final "ALL" row with blanks.
    ''' itemExistsOrNot reads the other three through itemName.IndexOf, so any change to one list
    ''' must be mirrored in all four.
    ''' </summary>
    Dim itemName As New List(Of String)
    Dim itemDesc As New List(Of String)
    Dim itemBarcode As New List(Of String)
    Dim itemSKU As New List(Of String)
    ''' <summary>
    ''' serviceName and serviceDesc follow the same pairing rule for service reports: one entry each
    ''' per row, plus a trailing "ALL" with a blank description.
    ''' </summary>
    Dim serviceName As New List(Of String)
    Dim serviceDesc As New List(Of String)
    ''' <summary>
    ''' Holds the account names shown by cmbAccountsName1, plus "ALL". It is filled only outside
    ''' tracking mode. generateReport runs a non-tracking report only when the account text exactly
    ''' equals one of these entries.
    ''' </summary>
    Dim accNameList As New List(Of String)
    ''' <summary>
    ''' Both maps start empty. In tracking mode Load replaces them with maps from the database. Each
    ''' key is cast to String and each value to an ArrayList of strings, and those values fill the
    ''' batch and brand combos.
    ''' </summary>
    Dim itemBatchHashMap As Hashtable = New Hashtable(New Generic.Dictionary(Of String, ArrayList))
    Dim itemBrandHashMap As Hashtable = New Hashtable(New Generic.Dictionary(Of String, ArrayList))

    ''' <summary>
    ''' Load reads these public fields, so the caller must set them before the form is shown.
    ''' givenItemName is applied after showAllItems near the end of Load, so a non-empty name
    ''' overrides "ALL".
    ''' </summary>
    Public givenItemName As String  'item name given by other forms
    Public showAllItems As Boolean 'true if report has to be generated for all inventory items
    Public isServiceReport As Boolean 'true if this form is being opened by service form
    ''' <summary>
    ''' Selects the batch and brand layout and generateInvTrackingReport. It also lets
    ''' generateReport skip the account-name check, because the account combo is hidden and
    ''' accNameList stays empty in this mode.
    ''' </summary>
    Public isInvTrackingReport As Boolean
    ''' <summary>
    ''' Set to True in Load only for item reports on a database with warehouses. The layout branch
    ''' and cmbVoucherType_SelectedIndexChanged read it to decide whether the warehouse controls may
    ''' be shown.
    ''' </summary>
    Private isWarehouseEnabled As Boolean = False

    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog result is decided before anything else runs, so the opener gets OK only after
        ' a successful voucher edit through editVoucher.
        If Not varDialogResult Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ElseIf varDialogResult Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        ' From here on, any runtime error in logging or closing is skipped, and execution
        ' continues with the next statement.
        On Error Resume Next

        Dim writtentolog As New LogFile
        writtentolog.writetolog("cmdHide_Click()")
        writtentolog.writetolog("me.hide()")

        ' The form is hidden, then closed, then disposed, so the instance cannot be shown again
        ' after this handler.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub cmdPreviewInIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When reportUrl yields Nothing, there is no report document to hand to AppReports, and
        ' the handler returns without doing anything. The Word, Excel, PDF and dot-matrix paths
        ' use the same guard.
        If IsNothing(reportUrl(webInventoryItemDetails)) Then
            Exit Sub
        End If

        Dim report As New AppReports
        report.displayInIE(reportUrl(webInventoryItemDetails).AbsolutePath)
    End Sub

    Private Sub cmdFetchInventoryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFetchInventoryItem.Click
        ' generateReport logs its own database errors instead of throwing, so the default cursor
        ' is normally restored after the wait cursor.
        Me.Cursor = Cursors.WaitCursor
        Call generateReport()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmInventoryDetails_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        cmbInventoryItemsNew.DoHideAuto()
        cmbAccountsName1.DoHideAuto()
    End Sub

    Private Sub frmInventoryDetails_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens a fixed topic of the compiled help file, whichever control has focus.
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "FIFO_AVCO_help.htm")
    End Sub

    Private Sub frmInventoryDetails_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Delegates layout to the shared adjustForm helper on every resize.
        adjustForm(Me, True, True)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' The dot-matrix path is chosen when the InvoicePageType setting contains "Dot Matrix". It
        ' prints from the report's file path through AppReports. Any other page type uses the
        ' browser's own print preview. The analytics event is sent before the null check, so it is
        ' recorded even when no report exists.
        If My.MySettings.Default.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "InventoryItemDetailsReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webInventoryItemDetails)) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim report As New AppReports
            report.printOnDotMatrix(reportUrl(webInventoryItemDetails).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "InventoryItemDetailsReport", "Print")

            webInventoryItemDetails.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "InventoryItemDetailsReport", "Print")

        webInventoryItemDetails.ShowPrintDialog()
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webInventoryItemDetails)) Then
            Exit Sub
        End If
        Dim report As New AppReports
        ' The PDF file name comes from the main menu's report combo text plus ".pdf", not from
        ' this form's filters.
        report.convertToPDF(reportUrl(webInventoryItemDetails).AbsolutePath, frmNewMainMenu.cmbReports.Text & ".pdf")
    End Sub

    Private Sub cmbInventoryItems_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbInventoryItemsNew.KeyDown
        ' Shift+Enter steps back to the category option. Plain Enter moves forward, along the
        ' paths chosen below.
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            optItemCategorySubcategory.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If Me.isServiceReport Then
                'return focus to account text box only if user has pressed enter to select name
                'not to return focus to account name box if item name typed does not match any name in the combo from the first alphabet itself
                If serviceName.Contains(cmbInventoryItemsNew.Text) Then
                    If chkShowProfitPercentage.Visible Then
                        chkShowProfitPercentage.Focus()
                    Else
                        cmbAccountsName1.Focus()
                    End If

                End If
            Else
                ' In tracking mode, Enter always moves to the batch combo, whether or not the
                ' typed text matches an item.
                If isInvTrackingReport Then
                    cmbBatchName.Focus()
                Else
                    ' List.Contains is an exact, case-sensitive match. For example, "cable" does
                    ' not match a loaded "Cable", so focus stays in the box until a full listed
                    ' name is chosen. The target is the profit checkbox when it is visible,
                    ' otherwise the account box.
                    If itemName.Contains(cmbInventoryItemsNew.Text) Then

                        If isInvTrackingReport Then
                            cmdFetchInventoryItem.Focus()
                        Else
                            If chkShowProfitPercentage.Visible Then
                                chkShowProfitPercentage.Focus()
                            Else
                                cmbAccountsName1.Focus()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeToolStripMenuItem.Click
        cmbInventoryItemsNew.Focus()
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webInventoryItemDetails)) Then
            Exit Sub
        End If

        Dim report As New AppReports
        report.openInWord(reportUrl(webInventoryItemDetails).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webInventoryItemDetails)) Then
            Exit Sub
        End If
        Dim report As New AppReports
        report.openInExcel(reportUrl(webInventoryItemDetails).AbsolutePath)
    End Sub

    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles htmlToolbarButton.Click
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmInventoryDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If permission is refused, the form is hidden and closed. Dispose is posted through
        ' BeginInvoke, so it runs from the message queue after Load has returned rather than
        ' inside it. Exit Sub skips all database loading.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' "ALL" is first, so setting SelectedIndex to 0 below selects it. The last three names are
        ' the estimate and order types that other handlers treat specially.
        Dim voucherList() As String = {"ALL", "Journal", "Expense", "Income", "Receipt From Customer", _
                                       "Payment To Supplier", "Purchase", "Sales", "Contra", "Purchases Return", _
                                       "Sales Return", "Manufacturing", "Stock Journal", "Stock Adjustment", _
                                       "Delivery Challan", "Estimate", "Purchase Order", "Estimate And Purchase Order"}
        Dim i As Integer
        For i = 0 To voucherList.Length - 1
            Dim item As String
            item = voucherList(i)
            ' Service reports drop the three estimate and order types, leaving 15 of the 18
            ' entries. Item and tracking reports get all 18.
            If isServiceReport Then
                If item.ToUpper = "Estimate".ToUpper Then
                Else
                    If item.ToUpper = "PURCHASE ORDER" Then
                    Else
                        If item.ToUpper = "ESTIMATE AND PURCHASE ORDER" Then
                        Else
                            cmbVoucherType.Items.Add(item)
                        End If
                    End If
                End If

            Else
                cmbVoucherType.Items.Add(item)
            End If
        Next

        ' Setting the index raises cmbVoucherType_SelectedIndexChanged now, while
        ' isWarehouseEnabled is still False. The database block below then decides whether the
        ' warehouse controls are shown.
        cmbVoucherType.SelectedIndex = 0
        'show item image option as false if we are in web mode
        'item images are not shown in web mode
        If isBKWebModeEnabled Then
            chkShowItemImage.Visible = False
            chkShowItemImage.Checked = False
        End If

        ' This is the first of two database sessions. Each Try opens the database, and its Finally
        ' closes it. An exception is logged, and Load carries on with whatever lists were filled
        ' before the failure.
        Dim databse As New AppDataHelper()
        itemName.Clear()
        itemDesc.Clear()
        itemBarcode.Clear()
        itemSKU.Clear()
        serviceName.Clear()
        serviceDesc.Clear()

        Try
            'relevant if warehouse is enabled
            lblWarehouseLabel.Visible = False
            cmbWarehouseName.Visible = False
            chkWarehouseWiseOpnCloBal.Visible = False

            databse.openDatabase("")
            ' The reader starts as Nothing and is filled by the helper call for the mode.
            Dim db As SQLite.SQLiteDataReader = Nothing

            If isServiceReport Then
                databse.getServiceTable(db)


                ' Reads the name from column 0 and the description from column 1. A null
                ' description becomes "", so the two service lists stay the same length.
                While (db.Read())
                    serviceName.Add(CStr(db.Item(0))) 'loading all item names present in the service table
                    If Not IsDBNull(db.Item(1)) AndAlso Not IsNothing(db.Item(1)) Then
                        serviceDesc.Add(CStr(db.Item(1)))
                    Else
                        serviceDesc.Add("")
                    End If

                End While
                ' "ALL" is appended after all real names, with a blank description to keep the
                ' lists aligned, and so it appears last in the autocomplete list.
                serviceName.Add("ALL")
                serviceDesc.Add("")
                cmbInventoryItemsNew.AutoCompleteList = serviceName

            Else
                Dim itemCategories As ArrayList = databse.getItemCategories()
                ' "ALL" is inserted at position 0 of the category list, so selectFirstItemInCombo
                ' leaves "ALL" selected.
                itemCategories.Insert(0, "ALL")

                Dim combo As ComboBox = cmbItemCategory
                fillStrInCombo(combo, itemCategories)
                cmbItemCategory = combo

                combo = cmbItemCategory
                selectFirstItemInCombo(combo)
                cmbItemCategory = combo

                databse.getInventoryItemsListWithItemDescBarcodeSKU(db, False)

                ' Each row adds to all four item lists: name from column 0, description from
                ' column 1, and barcode and SKU by column name. A null in any column becomes "",
                ' which also keeps the later ToLower calls in the search code off Nothing.
                While (db.Read())
                    itemName.Add(CStr(db.Item(0))) 'loading all item names present in the stock item table
                    If Not IsDBNull(db.Item(1)) AndAlso Not IsNothing(db.Item(1)) Then
                        itemDesc.Add(CStr(db.Item(1)))
                    Else
                        itemDesc.Add("")
                    End If
                    If Not IsDBNull(db.Item("barcode")) AndAlso Not IsNothing(db.Item("barcode")) Then
                        itemBarcode.Add(CStr(db.Item("barcode")))
                    Else
                        itemBarcode.Add("")
                    End If
                    If Not IsDBNull(db.Item("sku")) AndAlso Not IsNothing(db.Item("sku")) Then
                        itemSKU.Add(CStr(db.Item("sku")))
                    Else
                        itemSKU.Add("")
                    End If
                End While
                itemName.Add("ALL")
                itemDesc.Add("")
                itemBarcode.Add("")
                itemSKU.Add("")
                cmbInventoryItemsNew.AutoCompleteList = itemName

                ' Warehouse options are offered only for item reports, never for services. The
                ' reader is reset before it is reused for the warehouse query.
                If databse.isWarehouse Then
                    isWarehouseEnabled = True
                    lblWarehouseLabel.Visible = True
                    cmbWarehouseName.Visible = True
                    chkWarehouseWiseOpnCloBal.Visible = True

                    db = Nothing

                    databse.getWarehouseTable(db, True)
                    cmbWarehouseName.Items.Add("ALL")
                    While (db.Read())
                        cmbWarehouseName.Items.Add(db.Item("w_name").ToString())
                    End While

                    'select the first name in the combo
                    'that by default comes out to be ALL
                    cmbWarehouseName.SelectedIndex = 0

                    ' An empty or "ALL" permission leaves the combo free to choose. Any other
                    ' value disables the combo and selects that warehouse.
                    If permittedWarehouse = "" OrElse permittedWarehouse.ToUpper = "ALL" Then
                    Else
                        cmbWarehouseName.Enabled = False
                        cmbWarehouseName.SelectedItem = permittedWarehouse
                    End If
                End If

            End If
        Catch ex As Exception
            Dim writetolog As New LogFile
            writetolog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            databse.closeDatabase()
        End Try

        Try
            databse.openDatabase("")

            ' The service layout hides stock, profit, image and category controls, and renames the
            ' item option for services.
            If isServiceReport Then
                chkShowZeroStockItem.Visible = False
                chkShowProfitPercentage.Visible = False

                optItemCategorySubcategory.Visible = False
                cmbItemCategory.Visible = False
                cmbItemSubcategory.Visible = False
                chkShowItemImage.Visible = False
                optInventoryItem.Text = convertToSecondryLanguage("f9_service")
            Else
                'show the options as Item Category, Item Subcategory only if this is an item report and not a service report
                If isInvTrackingReport Then
                    chkShowZeroStockItem.Visible = False
                    chkShowProfitPercentage.Visible = False
                    chkShowItemImage.Visible = False
                    lblAccountName.Visible = False
                    cmbAccountsName1.Visible = False
                    Label1.Visible = False
                    cmbVoucherType.Visible = False
                    chkSalesPerson.Visible = False
                    cmbSalesPerson.Visible = False
                    lblWarehouseLabel.Visible = False
                    cmbWarehouseName.Visible = False
                    chkWarehouseWiseOpnCloBal.Visible = False

                    panelBatchBranch.Visible = True
                    lblBatchLabel.Text = My.MySettings.Default.ItemTable_BatchLabel & ": "
                    lblBrandLabel.Text = My.MySettings.Default.ItemTable_BrandLabel & ": "
                    chkExpiryDate.Visible = My.MySettings.Default.ItemTable_DisplayExpDate
                    calExpDate.Visible = My.MySettings.Default.ItemTable_DisplayExpDate


                    itemBatchHashMap = databse.getItemBatchHashMap()
                    itemBrandHashMap = databse.getItemBrandHashMap()

                    cmbBatchName.Items.Clear()
                    cmbBrandName.Items.Clear()

                    cmbBatchName.Items.Add("ALL")
                    cmbBrandName.Items.Add("ALL")

                    ' Each batch and brand value is listed once across all items, after "ALL".
                    ' Batches and brands are each read from the keys of their own map.
                    For Each itemNameKey As String In itemBatchHashMap.Keys
                        ' A key whose value is Nothing is skipped. The duplicate check compares
                        ' exact strings, so "A1" and "a1" would both be listed.
                        Dim itemNameBatchList As ArrayList = Nothing
                        itemNameBatchList = CType(itemBatchHashMap(itemNameKey), ArrayList)
                        If itemNameBatchList IsNot Nothing Then
                            For Each batch As String In itemNameBatchList
                                If Not cmbBatchName.Items.Contains(batch) Then
                                    cmbBatchName.Items.Add(batch)
                                End If
                            Next
                        End If
                    Next

                    For Each itemNameKey As String In itemBrandHashMap.Keys
                        Dim itemNameBrandList As ArrayList = Nothing
                        itemNameBrandList = CType(itemBrandHashMap(itemNameKey), ArrayList)
                        If itemNameBrandList IsNot Nothing Then
                            For Each brand As String In itemNameBrandList
                                If Not cmbBrandName.Items.Contains(brand) Then
                                    cmbBrandName.Items.Add(brand)
                                End If
                            Next
                        End If
                    Next
                Else
                    ' The plain item-report layout restores the controls a tracking layout hides.
                    ' Warehouse controls follow the isWarehouseEnabled value set in the first
                    ' database block.
                    chkShowZeroStockItem.Visible = True
                    chkShowProfitPercentage.Visible = True
                    chkShowItemImage.Visible = True
                    lblAccountName.Visible = True
                    cmbAccountsName1.Visible = True
                    Label1.Visible = True
                    cmbVoucherType.Visible = True
                    chkSalesPerson.Visible = True
                    cmbSalesPerson.Visible = True
                    lblWarehouseLabel.Visible = isWarehouseEnabled
                    cmbWarehouseName.Visible = isWarehouseEnabled
                    chkWarehouseWiseOpnCloBal.Visible = isWarehouseEnabled

                    panelBatchBranch.Visible = False
                End If

                optItemCategorySubcategory.Visible = True
                cmbItemCategory.Visible = True
                cmbItemSubcategory.Visible = True
                optInventoryItem.Text = convertToSecondryLanguage("f9_inventory_item")
            End If

            ' This runs before givenItemName is applied near the end of Load, so a given name
            ' replaces "ALL".
            If showAllItems Then cmbInventoryItemsNew.Text = "ALL" 'if showallitems is true
            'so report for all inventory items will be generated

            If isInvTrackingReport Then
            Else
                ' Visual Basic array bounds are upper indexes, so each array has MAX plus one
                ' slots. getGroupList's result replaces dealerNames entirely.
                Dim dealerTypes(GlobalDefines.MAX_ACCOUNT_TYPE) As String
                Dim dealerNames(GlobalDefines.MAX_ACCOUNT_NAMES) As String

                dealerTypes(0) = "Cash-in-hand" ' isCashGroupChecked
                dealerTypes(1) = "Bank A/Cs" 'isBankAccountsGroupChecked
                dealerTypes(2) = "Bank OD A/C" 'isBankODAccountEnabled
                dealerTypes(3) = "Sundry Debtors" 'isSundryDebtorsGroupChecked
                dealerTypes(4) = "Sundry Creditors" 'isSundryCreditorsGroupChecked
                dealerTypes(5) = ""

                dealerNames = databse.getGroupList(dealerTypes)

                accNameList.Clear()

                ' Copying stops at the first empty name, so any names after a blank slot are
                ' ignored. "ALL" is appended and shown, so the first generateReport call passes
                ' the account check.
                For Each dealerName As String In dealerNames
                    If dealerName = "" Then
                        Exit For
                    End If
                    accNameList.Add(dealerName)
                Next

                accNameList.Add("ALL")
                cmbAccountsName1.AutoCompleteList = accNameList
                cmbAccountsName1.Text = "ALL"
            End If

            ' Sales person controls are hidden first, overriding the layout above. They are shown
            ' again only for non-tracking reports when the main menu's sales person option is
            ' checked.
            cmbSalesPerson.Visible = False
            chkSalesPerson.Visible = False
            If Not isInvTrackingReport AndAlso frmNewMainMenu.EnableSalespersonInInvoiceToolStripMenuItem.Checked = True Then

                chkSalesPerson.Text = My.MySettings.Default.Header_SalesPerson & ":"

                cmbSalesPerson.Visible = True
                chkSalesPerson.Visible = True
                cmbSalesPerson.Items.Clear()

                cmbSalesPerson.Items.Add("ALL")
                Dim db As SQLite.SQLiteDataReader = Nothing

                databse.findListOfSalesPerson(db)

                While (db.Read())
                    ' Rows with a blank detail4 are skipped, so the combo holds only "ALL" and
                    ' non-empty names.
                    If CStr(db.Item("detail4").ToString) = "" Then
                        Continue While
                    End If
                    cmbSalesPerson.Items.Add(CStr(db.Item("detail4").ToString))
                End While
                cmbSalesPerson.SelectedIndex = 0
            End If


        Catch ex As Exception
            Dim writetolog As New LogFile
            writetolog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            databse.closeDatabase()

        End Try
        ' givenItemName is set after the showAllItems default. The initial report is generated
        ' before loadControlsLanguage runs on the form's controls.
        cmbInventoryItemsNew.Focus()
        If givenItemName <> "" Then cmbInventoryItemsNew.Text = givenItemName 'if an item name has been passed to this form, set it in the textbox
        lblWarehouseLabel.Text = My.MySettings.Default.ItemTable_Warehouse & ":"
        generateReport() 'finally show report for item being shown in combo
        loadControlsLanguage(Me)
        updateShortcutStrings(Me)
    End Sub

    Private Sub cmbAccountName1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbAccountsName1.BeforeDisplayingAutoComplete
        ' Filters the full account list with a case-insensitive substring match. For example,
        ' typing "al" keeps "ALL" and any name containing "al". The first match is preselected.
        Dim accountName As String = cmbAccountsName1.Text.ToLower
        Dim tempSearchList As New List(Of String)
        Dim i As Int32

        For i = 0 To accNameList.Count - 1
            If accNameList(i).ToLower.Contains(accountName) Then
                tempSearchList.Add(accNameList(i))
            End If
        Next

        e.AutoCompleteList = tempSearchList
        e.SelectedIndex = 0
    End Sub

    Private Sub accExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbAccountsName1.itemExists
        response = False
        ' Uses the same case-insensitive substring rule as the filter above. For example, "cash"
        ' matches "Cash-in-hand".
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then response = True
    End Sub

    Private Sub cmbInventoryItemNew_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbInventoryItemsNew.BeforeDisplayingAutoComplete
        ' This local itemName shadows the field, so Me.itemName refers to the list. Services match
        ' on name or description. Items match on name, description or SKU by substring, but on
        ' barcode only by whole value: typing "123" finds SKU "X1234" but not barcode "12345".
        Dim itemName As String = cmbInventoryItemsNew.Text.ToLower
        Dim tempSearchList As New List(Of String)
        Dim i As Int32
        If isServiceReport Then
            For i = 0 To serviceName.Count - 1
                If serviceName.Item(i).ToLower.Contains(itemName) OrElse serviceDesc.Item(i).ToLower.Contains(itemName) Then
                    tempSearchList.Add(serviceName.Item(i))
                End If
            Next
        Else
            For i = 0 To Me.itemName.Count - 1
                If Me.itemName.Item(i).ToLower.Contains(itemName) OrElse itemDesc.Item(i).ToLower.Contains(itemName) OrElse itemBarcode(i).ToLower = itemName OrElse itemSKU.Item(i).ToLower.Contains(itemName) Then
                    tempSearchList.Add(Me.itemName.Item(i))
                End If
            Next
        End If

        e.AutoCompleteList = tempSearchList
        e.SelectedIndex = 0
    End Sub

    Private Sub generateReport()
        ' Non-tracking reports run only when the trimmed account text is exactly in accNameList.
        ' Otherwise nothing is generated and the browser keeps its current page.
        cmbAccountsName1.Text = Trim(cmbAccountsName1.Text)
        If (accNameList.Contains(cmbAccountsName1.Text)) OrElse isInvTrackingReport Then
            Dim databse As New AppDataHelper()
            Try
                databse.openDatabase("")

                Dim report As String = ""
                Dim voucherType As String = Trim(cmbVoucherType.Text)

                Dim typeEstimateSelected As Boolean = False
                ' The estimate flag is taken from the trimmed text before the fallback check
                ' below, and only the single-item branch reads it.
                If voucherType = "Estimate" Or voucherType = "Purchase Order" Or voucherType = "Estimate And Purchase Order" Then
                    typeEstimateSelected = True
                End If

                ' Each filter combo whose text is not one of its listed items is reset to "ALL",
                ' so free text never reaches the report routines. For example, "Tools " is trimmed
                ' to "Tools", and if that is not listed it becomes "ALL".
                If cmbVoucherType.Items.Contains(voucherType) = False Then
                    cmbVoucherType.Text = "ALL"
                    voucherType = "ALL"
                End If

                Dim warehouseName As String = Trim(cmbWarehouseName.Text)

                If cmbWarehouseName.Items.Contains(cmbWarehouseName.Text) = False Then
                    cmbWarehouseName.Text = "ALL"
                    warehouseName = "ALL"
                End If

                cmbItemCategory.Text = Trim(cmbItemCategory.Text)

                If cmbItemCategory.Items.Contains(cmbItemCategory.Text) = False Then
                    cmbItemCategory.Text = "ALL"
                End If

                cmbItemSubcategory.Text = Trim(cmbItemSubcategory.Text)
                If cmbItemSubcategory.Items.Contains(cmbItemSubcategory.Text) = False Then
                    cmbItemSubcategory.Text = "ALL"
                End If

                cmbBrandName.Text = Trim(cmbBrandName.Text)
                If cmbBrandName.Items.Contains(cmbBrandName.Text) = False Then
                    cmbBrandName.Text = "ALL"
                End If

                cmbBatchName.Text = Trim(cmbBatchName.Text)
                If cmbBatchName.Items.Contains(cmbBatchName.Text) = False Then
                    cmbBatchName.Text = "ALL"
                End If

                Dim accName As String = ""

                ' A sales person filter is applied only when the checkbox is ticked, the text is a
                ' listed name, and the selection is not "ALL". In every other case the combo is
                ' reset to "ALL" and an empty name is passed on.
                If chkSalesPerson.Checked AndAlso cmbSalesPerson.Items.Contains(cmbSalesPerson.Text) AndAlso cmbSalesPerson.SelectedItem <> "ALL" Then
                    accName = cmbSalesPerson.Text
                Else
                    cmbSalesPerson.Text = "ALL"
                    accName = ""
                End If

                If isInvTrackingReport Then
                    ' IIf passes either the item name or the category and subcategory, depending
                    ' on which option is checked, and "" for the other. Batch, brand and the
                    ' optional expiry date go through unchanged.
                    report = databse.generateInvTrackingReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, IIf(optInventoryItem.Checked, cmbInventoryItemsNew.Text, ""), IIf(optItemCategorySubcategory.Checked, cmbItemCategory.Text, ""), IIf(optItemCategorySubcategory.Checked, cmbItemSubcategory.Text, ""), cmbBatchName.Text, cmbBrandName.Text, chkExpiryDate.Checked, calExpDate.Value.Date)
                Else
                    ' Routing: item text "all", in any case, goes to the all-items routine with
                    ' blank category arguments. A single item goes to
                    ' generatePoSoInvItemDetailsReport for estimate and order types, and to
                    ' generateInvItemDetailsReport otherwise. Category mode goes to the all-items
                    ' routine with the chosen category and subcategory.
                    If optInventoryItem.Checked Then
                        'if item name code is all then a report for all inventory items is required
                        If cmbInventoryItemsNew.Text.ToLower = "all" Then
                            report = databse.generateAllItemDetailsReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, chkShowProfitPercentage.Checked, cmbAccountsName1.Text, isServiceReport, chkShowItemImage.Checked, cmbVoucherType.Text, warehouseName, "", "", chkShowZeroStockItem.Checked, chkWarehouseWiseOpnCloBal.Checked, accName, chkSalesPerson.Checked)
                        Else

                            If typeEstimateSelected Then
                                report = databse.generatePoSoInvItemDetailsReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, cmbInventoryItemsNew.Text, chkShowProfitPercentage.Checked, cmbAccountsName1.Text, chkShowItemImage.Checked, cmbVoucherType.Text, warehouseName, chkShowZeroStockItem.Checked, chkWarehouseWiseOpnCloBal.Checked, accName, chkSalesPerson.Checked)
                            Else
                                report = databse.generateInvItemDetailsReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, cmbInventoryItemsNew.Text, chkShowProfitPercentage.Checked, cmbAccountsName1.Text, chkShowItemImage.Checked, cmbVoucherType.Text, warehouseName, chkShowZeroStockItem.Checked, chkWarehouseWiseOpnCloBal.Checked, accName, chkSalesPerson.Checked)
                            End If
                        End If
                    ElseIf optItemCategorySubcategory.Checked Then
                        'generate item details report for the given item category and subcategory (only for items in that subcategory
                        report = databse.generateAllItemDetailsReport(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, chkShowProfitPercentage.Checked, cmbAccountsName1.Text, isServiceReport, chkShowItemImage.Checked, cmbVoucherType.Text, warehouseName, cmbItemCategory.Text, cmbItemSubcategory.Text, chkShowZeroStockItem.Checked, chkWarehouseWiseOpnCloBal.Checked, accName, chkSalesPerson.Checked)
                    End If
                End If

                Dim appReports As New AppReports
                ' The generated report string is handed to AppReports, which loads it into the
                ' browser. reportUrl for the export handlers comes from the browser's current
                ' document.
                appReports.displayReport(report, webInventoryItemDetails)
            Catch ex As Exception
                Dim writetolog As New LogFile
                writetolog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                databse.closeDatabase()
            End Try
            webInventoryItemDetails.Focus()
        End If
    End Sub

    Private Sub itemExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbInventoryItemsNew.itemExists
        response = False
        ' Checks run in order and stop at the first hit. IndexOf returns the first entry with
        ' exactly this name, so duplicate names share the first entry's description, barcode and
        ' SKU.
        If isServiceReport Then
            If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then response = True
            If response = True Then Exit Sub 'item name matches so set response as true 

            Dim serviceDesc As String = Me.serviceDesc(Me.serviceName.IndexOf(selectedItemName))
            If serviceDesc.ToLower.Contains(searchItemName.ToLower) Then response = True
        Else
            If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then response = True
            If response = True Then Exit Sub 'item name matches so set response as true 

            'search in description
            Dim itemDesc As String = Me.itemDesc(Me.itemName.IndexOf(selectedItemName))
            If itemDesc.ToLower.Contains(searchItemName.ToLower) Then response = True
            If response = True Then Exit Sub 'item description matches so set response as true

            'search in barcode
            Dim itemBarcode As String = Me.itemBarcode(Me.itemName.IndexOf(selectedItemName))
            ' Barcodes must match in full, ignoring case, unlike the substring checks on name,
            ' description and SKU.
            If itemBarcode.ToLower = searchItemName.ToLower Then response = True
            If response = True Then Exit Sub

            Dim itemSKU As String = Me.itemSKU.Item(Me.itemName.IndexOf(selectedItemName))
            If itemSKU.ToLower.Contains(searchItemName.ToLower) Then response = True
        End If
    End Sub

    Private Sub webInventoryItemDetails_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webInventoryItemDetails.Navigating
        Dim url As String = e.Url.ToString
        If url.Contains("bk://") Then
            e.Cancel = True
            editVoucher(url)
        End If
    End Sub

    Private Sub editVoucher(ByVal url As String)
        Dim db As New AppDataHelper()

        Dim i As Integer = 0

        Try
            db.openDatabase("")
            Dim voucherType As String = ""
            ' If navigateBKURL throws, i keeps its initial 0, and navigateToForms is still called
            ' with that value after the database is closed.
            i = db.navigateBKURL(url, voucherType)
        Catch ex As Exception
            Dim writetolog As New LogFile
            writetolog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' After a successful navigation, the form is marked to return OK on close, and the report
        ' is regenerated to show the changes.
        If navigateToForms(i, Me, "") Then
            varDialogResult = True
            cmdFetchInventoryItem_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub cmbItemCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemCategory.SelectedIndexChanged
        Dim databse As New AppDataHelper()

        Try
            databse.openDatabase("")
            Dim itemSubcategory As ArrayList
            cmbItemCategory.Text = Trim(cmbItemCategory.Text)
            ' Unlisted category text is reset to "ALL" with an empty subcategory list. "ALL" is
            ' inserted at position 0 in both cases, so the subcategory combo always starts with
            ' "ALL" selected.
            If cmbItemCategory.Items.Contains(cmbItemCategory.Text) Then
                itemSubcategory = databse.getItemSubCategoriesForGivenItemCategory(cmbItemCategory.Text)
            Else
                cmbItemCategory.Text = "ALL"
                itemSubcategory = New ArrayList
            End If

            itemSubcategory.Insert(0, "ALL")
            Dim combo As ComboBox = cmbItemSubcategory
            fillStrInCombo(combo, itemSubcategory)
            cmbItemSubcategory = combo


            combo = cmbItemSubcategory
            selectFirstItemInCombo(combo)
            cmbItemSubcategory = combo

        Catch ex As Exception
            Dim writetolog As New LogFile
            writetolog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            databse.closeDatabase()
        End Try
    End Sub

    Private Sub optItemCategorySubcategory_CheckedChanged(sender As Object, e As EventArgs) Handles optItemCategorySubcategory.CheckedChanged
        ' The two options mirror each other. When the second handler runs, it assigns the first
        ' option the value it already has, so no further change event fires and the toggling stops
        ' after one round.
        optInventoryItem.Checked = Not optItemCategorySubcategory.Checked
    End Sub

    Private Sub optInventoryItem_CheckedChanged(sender As Object, e As EventArgs) Handles optInventoryItem.CheckedChanged
        optItemCategorySubcategory.Checked = Not optInventoryItem.Checked
    End Sub

    Private Sub optItemCategorySubcategory_KeyDown(sender As Object, e As KeyEventArgs) Handles optItemCategorySubcategory.KeyDown
        ' Shift+Enter and Tab go to the item option. Enter opens the category combo when this
        ' option is checked, otherwise it returns to the item option.
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            optInventoryItem.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If optItemCategorySubcategory.Checked Then
                cmbItemCategory.Focus()
            Else
                optInventoryItem.Focus()
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            optInventoryItem.Focus()
        End If
    End Sub

    Private Sub cmb_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbItemCategory.KeyDown, cmbVoucherType.KeyDown, cmbItemSubcategory.KeyDown
        Dim com As ComboBox = CType(sender, ComboBox)
        ' The SelectNextControl arguments mean: direction, tab stops only, nested containers, and
        ' wrap around. Shift+Enter moves backward.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves forward only when the combo has no items or its text exactly matches
            ' one. A half-typed value keeps focus.
            If com.Items.Count = 0 OrElse com.Items.Contains(com.Text) Then Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub cmbAccountsName1_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbAccountsName1.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Dim conA = accNameList.Contains(cmbAccountsName1.Text)
            ' Applies the same exact-match rule against accNameList. An empty list lets Enter move
            ' on unconditionally.
            If accNameList.Count = 0 OrElse accNameList.Contains(cmbAccountsName1.Text) Then Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub optInventoryItem_KeyDown(sender As Object, e As KeyEventArgs) Handles optInventoryItem.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            optItemCategorySubcategory.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbInventoryItemsNew.Focus()
        ElseIf e.KeyCode = Keys.Tab Then
            optItemCategorySubcategory.Focus()
        End If
    End Sub

    Private Sub webInventoryItemDetails_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles webInventoryItemDetails.PreviewKeyDown
        ' Marking the arrow keys as input keys delivers them to the browser for scrolling, instead
        ' of using them to move focus between controls.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        Else

        End If
    End Sub

    Private Sub ItemStockLevelEnquiryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemStockLevelEnquiryToolStripMenuItem.Click, toolStripItemStockLevel.Click
        ' Opens the stock level enquiry modally with this form as owner. Both the menu item and
        ' the toolbar button are wired here.
        frmItemStockLevel.ShowDialog(Me)
    End Sub

    Private Sub control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkShowProfitPercentage.KeyDown, chkShowItemImage.KeyDown,
        cmbWarehouseName.KeyDown, chkShowZeroStockItem.KeyDown, chkWarehouseWiseOpnCloBal.KeyDown, cmbBrandName.KeyDown,
        cmbBatchName.KeyDown, chkExpiryDate.KeyDown, calExpDate.KeyDown, cmbSalesPerson.KeyDown, chkSalesPerson.KeyDown

        ' Checkboxes, batch, brand, warehouse, sales person and expiry controls advance on Enter
        ' without any match check.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub cmbAccountsName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountsName1.GotFocus, cmbBatchName.GotFocus, cmbItemCategory.GotFocus, _
        cmbItemSubcategory.GotFocus, cmbVoucherType.GotFocus, cmbWarehouseName.GotFocus, cmbBrandName.GotFocus, cmbSalesPerson.GotFocus,
        cmbInventoryItemsNew.GotFocus

        ' The focus and lost-focus handlers only pass the sender to the shared highlight helpers
        ' for combos, checkboxes and options.
        controlGotFocus(sender)
    End Sub

    Private Sub chkShowItemImage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowProfitPercentage.GotFocus, chkShowItemImage.GotFocus, _
        chkShowZeroStockItem.GotFocus, chkWarehouseWiseOpnCloBal.GotFocus, chkExpiryDate.GotFocus, chkSalesPerson.GotFocus
        chkGotFocus(sender, True)
    End Sub

    Private Sub optInventoryItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInventoryItem.GotFocus, optItemCategorySubcategory.GotFocus
        optGotFocus(sender, True)
    End Sub


    Private Sub cmbAccountsName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountsName1.LostFocus, cmbBatchName.LostFocus, cmbItemCategory.LostFocus, _
        cmbItemSubcategory.LostFocus, cmbVoucherType.LostFocus, cmbWarehouseName.LostFocus, cmbBrandName.LostFocus, cmbSalesPerson.LostFocus,
        cmbInventoryItemsNew.LostFocus

        controlLostFocus(sender)
    End Sub

    Private Sub chkShowItemImage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowProfitPercentage.LostFocus, chkShowItemImage.LostFocus, _
        chkShowZeroStockItem.LostFocus, chkWarehouseWiseOpnCloBal.LostFocus, chkExpiryDate.LostFocus, chkSalesPerson.LostFocus
        chkLostFocus(sender, True)
    End Sub

    Private Sub optInventoryItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optInventoryItem.LostFocus, optItemCategorySubcategory.LostFocus
        optLostFocus(sender, True)
    End Sub

    Private Sub cmbVoucherType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVoucherType.SelectedIndexChanged
        ' The comparisons are made in uppercase, so they ignore case. The estimate and order types
        ' hide and clear the profit and warehouse options, and set the warehouse back to "ALL".
        ' Any other type shows profit for item reports only, and shows warehouse controls only
        ' when isWarehouseEnabled is True.
        If cmbVoucherType.Text.ToUpper = "Estimate".ToUpper OrElse cmbVoucherType.Text.ToUpper = "PURCHASE ORDER" OrElse cmbVoucherType.Text.ToUpper = "ESTIMATE AND PURCHASE ORDER" Then
            chkShowProfitPercentage.Checked = False
            chkShowProfitPercentage.Visible = False

            cmbWarehouseName.Text = "ALL"
            cmbWarehouseName.Visible = False
            chkWarehouseWiseOpnCloBal.Checked = False
            chkWarehouseWiseOpnCloBal.Visible = False
            lblWarehouseLabel.Visible = False
        Else
            'if the user selects voucher not as estimate then show profitpercentage (item reports only), warhouse options and branch options
            chkShowProfitPercentage.Visible = Not isServiceReport

            cmbWarehouseName.Visible = isWarehouseEnabled
            chkWarehouseWiseOpnCloBal.Visible = isWarehouseEnabled
            lblWarehouseLabel.Visible = isWarehouseEnabled
        End If
    End Sub
End Class
