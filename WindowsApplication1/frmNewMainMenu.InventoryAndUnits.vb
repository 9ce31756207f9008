' Manages the main menu's unit-of-measure and inventory-item grids, closing of the open company,
' the log file and report menu items, and a few option toggles. The grid key handlers open an edit
' dialog on Enter and delete the selected entry on Delete, after a permission check and a
' confirmation. Each database step opens its own AppDataHelper connection and closes it in a
' Finally block. When isBKWebModeEnabled is set, a successful local change is followed by a
' matching create, update or delete call through AppServerAPIs. closeCompany clears the shared
' fname, isBKWebModeEnabled and companyKeyForBKWeb fields, and fname being empty is what the
' double-click handler here takes to mean that no company is open. Exceptions are written to the
' log file rather than shown, apart from failed deletes, which show a message with an error code.
Imports System.Data.SQLite

Partial Public Class frmNewMainMenu
    Inherits Form

    ''' <summary>
    ''' Enter edits the selected unit and Delete removes it. Any other key only reaches the
    ''' escape-key check at the end.
    ''' </summary>
    Private Sub dgUnitOfMeasure_KeyDown(sender As Object, e As KeyEventArgs) Handles dgUnitOfMeasure.KeyDown

        ' With no current row there is nothing to edit or delete, so the handler returns before it
        ' touches SelectedRows(0).
        If IsNothing(dgUnitOfMeasure.CurrentRow) Then
            Exit Sub
        End If

        Try
            If e.KeyCode = Keys.Enter Then

                ' Cell 0 holds the unit name, which is handed to the dialog through its oldUOM
                ' field before the dialog is shown. An OK result reloads the whole unit panel
                ' through processMainMenuClickEvent.
                frmCreateUnitsOfMeasure.oldUOM = CStr(dgUnitOfMeasure.SelectedRows(0).Cells(0).Value)

                If frmCreateUnitsOfMeasure.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    processMainMenuClickEvent("Unit of measure")
                End If

                ' Setting SuppressKeyPress stops the grid's own Enter handling, which would
                ' otherwise move the selection to the next row.
                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Delete Then

                ' Without the deleteUOM permission the handler returns here, so the escape-key
                ' check at the end is skipped as well.
                If AppUserPermissions.checkPermisions("deleteUOM") = False Then
                    Exit Sub
                End If

                Dim uomNameToDelete As String = Trim(CStr(dgUnitOfMeasure.SelectedRows(0).Cells(0).Value))
                ' Resource 1183 is used as a format string with the unit name as its {0} argument.
                ' The same prompt is reused for item deletion below.
                Dim message As String = String.Format(convertToSecondryLanguage("1183"), uomNameToDelete)
                Dim ans = MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue"))
                If ans = MsgBoxResult.Yes Then

                    Dim dbCon As New AppDataHelper
                    Dim operationDone As Boolean = False
                    Try
                        dbCon.openDatabase()

                        ' The server is only told about the delete after the local delete reports
                        ' success. Only the local result decides which message the user sees.
                        operationDone = dbCon.deleteUnitsOfMeasure(uomNameToDelete)

                        If operationDone AndAlso isBKWebModeEnabled Then
                            Dim appServerApi As New AppServerAPIs
                            Dim response = appServerApi.sendCallToCreateUpdateAndDeleteOperations(appServerApi.createJasonToDeleteOperations(uomNameToDelete, "DeleteUOM"), urlAPIforCreateUpdateAndDeleteUOM, "DELETE")
                        End If


                    Catch ex As Exception
                        Dim lf As New LogFile
                        lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
                    Finally
                        ' The connection is closed even after an exception, before any message box
                        ' is shown.
                        dbCon.closeDatabase()
                    End Try
                    ' operationDone stays False when an exception is thrown, so every failure path
                    ' ends in the failure box with the code from getErrorCode.
                    If operationDone Then
                        MsgBox(convertToSecondryLanguage("1279"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        ' The row is removed from the grid directly instead of reloading the
                        ' panel.
                        dgUnitOfMeasure.Rows.RemoveAt(dgUnitOfMeasure.SelectedRows(0).Index)
                        dgUnitOfMeasure.Refresh()
                    Else
                        MsgBox(convertToSecondryLanguage("1280") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1280", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        End Try

        ' Reached for every key, except when the missing current row or the permission check has
        ' already ended the handler.
        checkIfEscapeKeyPressed(e.KeyCode)

    End Sub

    ''' <summary>
    ''' Settings are always saved and the settings2 row written first. justToSaveSetting stops after
    ''' that. Otherwise, when forced is False and a company is open, the user is asked to confirm,
    ''' and a Yes turns forced on. Only a forced close resets the UI and the company state.
    ''' </summary>
    Private Sub closeCompany(forced As Boolean, Optional justToSaveSetting As Boolean = False)
        saveMySettings(True)

        Dim dbCon As New AppDataHelper
        Try
            dbCon.openDatabase()
            dbCon.updateSettings2Table(False, Me.Name, True)

        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            dbCon.closeDatabase()
        End Try

        If justToSaveSetting = True Then
            Exit Sub
        End If

        ' Example: forced False with fname "" asks nothing and leaves forced False, so nothing
        ' below runs and the method only saves settings.
        If forced = False Then
            If fname <> "" Then
                Dim ans = MsgBox(convertToSecondryLanguage("1281"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("1548"))
                If ans = MsgBoxResult.Yes Then
                    forced = True
                End If

            End If
        End If

        If forced Then
            BusinessToolStripMenuItem.ToolTipText = "Click Company menu to create new company/open existing company"

            updateSyncIcon(-1, mnuSyncIcon)
            ' The sync timer is stopped so no sync runs once the company state is cleared.
            syncTimer.Enabled = False
            mnuSyncIcon.Image = Nothing
            mnuSyncIcon.Text = ""
            cmdSyncTime.Visible = False
            cmdSyncTime.ToolTipText = ""
            imgUserLoggedIn.Visible = False
            imgUserLoggedIn.Text = ""
            toolbarRefreshCompanyNew.Visible = False
            toolStripBookKeeperWebFetch.Visible = False
            hideAllPanels()
            showNewDialogForOpenCompany = True
            currentPanelName = "opencompany"
            cmdNewCompanyFromPanel.Focus()

            ' backup() is called while fname still names the company. fname is cleared only
            ' further down.
            backup()
            company_Logo = ""
            company_Signature = ""
            ' In web mode, a .bk file lying under myDocumentBackupPath is deleted on close. Any
            ' error from the delete is swallowed so the close still completes.
            If isBKWebModeEnabled Then
                If fname.Contains(myDocumentBackupPath) Then
                    If System.IO.Path.GetExtension(fname) = ".bk" Then
                        Try
                            System.IO.File.Delete(fname)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            fname = ""
            ' With no company open, the permission state is reset to admin.
            AppUserPermissions.isAdmin = True
            BusinessToolStripMenuItem.Text = "Company"
            BusinessToolStripMenuItem.Image = Nothing
            ReportsToolStripMenuItem.Visible = False
            ToolsToolStripMenuItem.Visible = False
            BackupCompanyOnEmailToolStripMenuItem.Visible = False
            SplitCompanyDataToolStripMenuItem.Visible = False
            CreateDuplicateToolStripMenuItem.Visible = False
            AdvanceToolStripMenuItem1.Visible = False
            NewToolStripMenuItem.Visible = True
            OpenToolStripMenuItem.Visible = False
            OpenCompanyFromDropboxToolStripMenuItem.Visible = True
            BookKeeperWebToolStripMenuItem.Visible = False
            split1.Visible = True
            split2.Visible = True
            split3.Visible = False

            ' The logout log is sent only when the module and the mode are both on and a company
            ' key exists. It must run before the key and the mode are cleared just below.
            If isBKWebModuleEnabled Then
                If isBKWebModeEnabled Then
                    If companyKeyForBKWeb <> "" Then
                        Dim apiCallObject As New AppServerAPIs
                        apiCallObject.sendLoginLogoutLogToBKWeb(False)
                    End If
                End If
            End If
            isBKWebModeEnabled = False
            companyKeyForBKWeb = ""

        End If

    End Sub

    ''' <summary>
    ''' The open dialog runs after closeCompany whether or not the user confirmed the close.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click, ToolStripDropDownButton1.Click
        closeCompany(False)
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdRefreshUnitOfMeasure_Click(sender As Object, e As EventArgs) Handles cmdRefreshUnitOfMeasure.Click
        processMainMenuClickEvent("Unit of measure")
    End Sub

    Public Sub cmdAddInventoryItems_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        sendAnalytics("InventoryPanel", "AddItem")
        ' An empty oldItemName makes the dialog create a new item, not edit one.
        frmCreateInventoryItem.oldItemName = ""
        If frmCreateInventoryItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            processMainMenuClickEvent("Inventory Item")
        End If
    End Sub

    Private Sub frmNewMainMenu_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

        ' Double-clicking the form hides the panels, keeping the menu only when a company is open,
        ' and then shows the open dialog.
        If fname = "" Then
            hideAllPanels()
        Else
            hideAllPanelsExceptMenu()
        End If
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Column 4 is the Active/Inactive cell: a click there flips the item's status inside a
    ''' transaction. A click in any other column opens the item context menu.
    ''' </summary>
    Private Sub dgInventoryItems_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgInventoryItems.CellClick
        ' RowIndex -1 is the header row.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        If e.ColumnIndex = 4 Then
            Dim dbCon As New AppDataHelper
            Try
                ' The cell still holds the old status. isInvItemActive is the new one. Example: a
                ' cell showing True writes False to the database.
                Dim itemStatusAsBoolean As Boolean = CBool(dgInventoryItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                Dim isInvItemActive = Not itemStatusAsBoolean
                Dim invItemName As String = Trim(CStr(dgInventoryItems.Rows(e.RowIndex).Cells(0).Value))
                Dim noIssuesInMarkingItem = True

                dbCon.openDatabase()
                ' The grid cell is set before the commit decision, and a rollback puts the old
                ' value back in the cell.
                Using sqlTrans = dbCon.con.BeginTransaction
                    dbCon.markActiveInactiveItem(invItemName, isInvItemActive)
                    ' The grid cell is updated before the server reply is known. A rollback puts
                    ' the old value back below.
                    dgInventoryItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = isInvItemActive

                    If isBKWebModeEnabled Then
                        Dim dr As SQLiteDataReader = Nothing
                        Dim createdJason As String = ""
                        ' In web mode the full stored item is read back and passed to insertItem
                        ' together with createdJason, which is then sent as the PUT body. When the
                        ' item is not found, noIssuesInMarkingItem stays True and the change
                        ' commits.
                        If dbCon.isItemExist(invItemName, dr) Then
                            Dim message As String = ""
                            AppExportImport.insertItem(dr("item"), dr("units_name"), dr("item_subcategory_id"), dr("item_desc"), "", "", "", "", "", dr("remarks"), dr("barcode"), dr("sku"), dr("defaultsellingprice"), dr("defaultpurchaseprice"), "", dr("defaultdiscountpercent"), dr("scheme_name"), dr("mrp"), dr("additional_cess"), dr("reorder_qty"), dr("rate1"), dr("rate2"), dr("rate3"), dr("rate4"), invItemName, createdJason, dr("unique_server_id"), dbCon, dr("status"))
                            Dim appServerApi As New AppServerAPIs
                            message = appServerApi.sendCallToCreateUpdateAndDeleteOperations(createdJason, urlAPIforCreateUpdateAndDeleteItem, "Put")
                            ' Only the exact reply "sucess" counts as success. Any other reply
                            ' rolls the status change back.
                            If message = "sucess" Then
                                noIssuesInMarkingItem = True
                            Else
                                noIssuesInMarkingItem = False
                            End If
                        End If

                    End If

                    If noIssuesInMarkingItem = True Then
                        sqlTrans.Commit()
                    Else
                        sqlTrans.Rollback()
                        dgInventoryItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = itemStatusAsBoolean
                        If isBKWebModeEnabled Then
                            ' The exception thrown here is caught by the outer Catch and written
                            ' to the log, not shown. The Finally block still closes the
                            ' connection.
                            Throw New Exception("Cannot alter status of this item, try fetching this DB first.")
                        End If
                        Exit Sub
                    End If
                End Using
            Catch ex As Exception
                Dim lf As New LogFile
                lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
            Finally
                dbCon.closeDatabase()
            End Try
        Else
            Dim itemName As String = Trim(CStr(dgInventoryItems.Rows(e.RowIndex).Cells(0).Value))
            If itemName <> "" Then
                ' The row index is kept in itemRowIndex for the context menu's actions, and the
                ' menu is shown at clickLocItem.
                itemRowIndex = e.RowIndex
                itemContextMenu.Show(dgInventoryItems, clickLocItem)
            End If
        End If
    End Sub

    Private Sub dgInventoryItems_GotFocus(sender As Object, e As EventArgs) Handles dgInventoryItems.GotFocus
        dgGotFocus(dgInventoryItems)
    End Sub

    ''' <summary>
    ''' Refreshes one grid row from item_measure. An empty itemName reads the row with the highest
    ''' rowid, the most recently inserted item, and takes its name. Units left are then computed as
    ''' of today's date and written in two forms.
    ''' </summary>
    Private Sub updateSingleDGInventoryItemRow(ByRef dgRow As DataGridViewRow, itemName As String)

        Dim dbCon As New AppDataHelper
        Try
            dbCon.openDatabase()
            Dim dr As SQLiteDataReader = Nothing
            Dim sql As String = ""
            Dim sqlComm As New SQLiteCommand

            If itemName = "" Then
                sql = "SELECT item, ifnull(item_desc,'') as desc, ifnull(status,'') as status, ifnull(sku,'') as sku, ifnull(barcode,'') as barcode FROM item_measure order by rowid desc limit 1;"
            Else
                sql = "SELECT ifnull(item_desc,'') as desc, ifnull(status,'') as status, ifnull(sku,'') as sku, ifnull(barcode,'') as barcode FROM item_measure WHERE item=@itemName;"
            End If
            With sqlComm
                .CommandText = sql
                ' The parameter is added in both cases. The empty-name query does not reference
                ' it.
                .Parameters.AddWithValue("@itemName", itemName)
            End With
            dbCon.selectFromDatabase(, dr, sqlComm)
            ' The column width and the hidden balQty column are reset on every row refresh.
            dgInventoryItems.Columns("Units Left").Width = 150
            dgInventoryItems.Columns("balQty").Visible = False

            If dr.Read() Then
                If itemName = "" Then
                    itemName = dr("item").ToString ' incase the user manually edits the name field in the datagrid row
                End If
                dgRow.Cells("Item Name").Value = itemName

                If IsDBNull(dr("desc")) Then
                    dgRow.Cells("Item Description").Value = ""
                Else
                    ' A stored description of "0" is shown as empty.
                    If dr("desc") = "0" Then
                        dgRow.Cells("Item Description").Value = ""
                    Else
                        dgRow.Cells("Item Description").Value = dr("desc")
                    End If
                End If

                If IsDBNull(dr("status")) Then
                    dgRow.Cells("Active/Inactive").Value = True
                Else
                    ' A status of 0 shows the item as inactive. Any other value, or NULL, shows it
                    ' as active.
                    If dr("status") = 0 Then
                        dgRow.Cells("Active/Inactive").Value = False
                    Else
                        dgRow.Cells("Active/Inactive").Value = True
                    End If
                End If

                dgRow.Cells("SKU").Value = dr("sku").ToString
                dgRow.Cells("Barcode").Value = dr("barcode").ToString

            End If
            ' Runs even when no row was read, using whatever name was passed in.
            Dim balQty As Decimal = dbCon.getItemUnitsLeft(itemName, dbCon.convertDateFromDisplayToSqliteFormat(Now.Date))
            dgRow.Cells("balQty").Value = balQty
            ' balQty keeps the raw decimal in a hidden column, while Units Left holds the text
            ' produced by convertDecimalUnitsToHyphen.
            dgRow.Cells("Units Left").Value = dbCon.convertDecimalUnitsToHyphen(itemName, balQty, True)
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            dbCon.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Enter opens the item editor and Delete removes the item along with its reference document.
    ''' An edit that is not a duplicate refreshes only the selected row, using alteredItemName,
    ''' instead of reloading the panel.
    ''' </summary>
    Private Sub dgInventoryItems_KeyDown(sender As Object, e As KeyEventArgs) Handles dgInventoryItems.KeyDown

        If IsNothing(dgInventoryItems.CurrentRow) Then
            Exit Sub
        End If

        Try
            If e.KeyCode = Keys.Enter Then

                ' createDuplicate is read before the dialog opens, so the value at that moment
                ' decides whether the row is refreshed afterwards.
                Dim isDuplicate As Boolean = frmCreateInventoryItem.createDuplicate
                frmCreateInventoryItem.oldItemName = Trim(CStr(dgInventoryItems.SelectedRows(0).Cells(0).Value))
                ' Cell 4 is the Active/Inactive checkbox, passed in as the item's current status.
                frmCreateInventoryItem.oldItemActiveStatus = CBool(dgInventoryItems.SelectedRows(0).Cells(4).Value)
                If frmCreateInventoryItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    If isDuplicate = True Then
                    Else
                        updateSingleDGInventoryItemRow(dgInventoryItems.SelectedRows(0), alteredItemName)
                    End If
                End If

                ' Setting SuppressKeyPress keeps the grid from moving to the next row on Enter.
                e.SuppressKeyPress = True

            ElseIf e.KeyCode = Keys.Delete Then

                If AppUserPermissions.checkPermisions("deleteItem") = False Then
                    Exit Sub
                End If

                Dim itemNameToDelete As String = Trim(CStr(dgInventoryItems.SelectedRows(0).Cells(0).Value))
                Dim message As String = String.Format(convertToSecondryLanguage("1183"), itemNameToDelete)
                Dim ans = MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue"))
                If ans = MsgBoxResult.Yes Then

                    Dim dbCon As New AppDataHelper
                    Dim operationDone As Boolean = False
                    Try
                        dbCon.openDatabase()
                        operationDone = dbCon.deleteInvItem(itemNameToDelete)

                        If operationDone = True Then
                            ' The reference document is removed only after the item itself was
                            ' deleted. The first two values fetched for it are passed straight to
                            ' deleteReferenceDoc.
                            Dim rowOfData() As Object = dbCon.fetchReferenceDoc(itemNameToDelete, True)
                            dbCon.deleteReferenceDoc(itemNameToDelete, rowOfData(0), rowOfData(1))

                            If isBKWebModeEnabled Then
                                Dim appServerApi As New AppServerAPIs
                                Dim response = appServerApi.sendCallToCreateUpdateAndDeleteOperations(appServerApi.createJasonToDeleteOperations(itemNameToDelete, "DeleteItem"), urlAPIforCreateUpdateAndDeleteItem, "DELETE")
                            End If

                        End If


                    Catch ex As Exception
                        Dim lf As New LogFile
                        lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
                    Finally
                        dbCon.closeDatabase()
                    End Try
                    If operationDone Then
                        MsgBox(convertToSecondryLanguage("1282"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                        ' The row is removed through its bound DataRowView. A row not bound to a
                        ' DataRowView makes CType throw, and the outer Catch logs that exception.
                        CType(dgInventoryItems.SelectedRows(0).DataBoundItem, DataRowView).Delete()
                        dgInventoryItems.Refresh()
                    Else
                        MsgBox(convertToSecondryLanguage("1283") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1283", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        End Try

        checkIfEscapeKeyPressed(e.KeyCode)
    End Sub

    Private Sub DisplayLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisplayLogFileToolStripMenuItem1.Click
        Dim lf As New LogFile
        lf.displayLogFile()
    End Sub

    ''' <summary>
    ''' The log file is deleted between the entry and exit messages, so those two lines are written
    ''' around the deletion.
    ''' </summary>
    Private Sub DeleteLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteLogFileToolStripMenuItem1.Click
        Dim lf As New LogFile
        lf.writetolog("entering - cmdDeleteLogFile_Click()")
        lf.deleteLogFile()
        lf.writetolog("Logfile deleted")
        lf.writetolog("exiting - cmdDeleteLogFile_Click()")
    End Sub

    Public Sub AboutBookKeeperToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutBookKeeperToolStripMenuItem.Click
        sendAnalytics("Help", "AboutBookKeeper")
        frmAboutNew.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Each report menu item passes its displayed text to processReportClickEvent as the report
    ''' name.
    ''' </summary>
    Public Sub BalanceSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceSheetToolStripMenuItem.Click
        processReportClickEvent(BalanceSheetToolStripMenuItem.Text)
    End Sub

    Public Sub DayBookToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DayBookToolStripMenuItem.Click
        processReportClickEvent(DayBookToolStripMenuItem.Text)
    End Sub

    Public Sub InventoryItemDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventoryItemDetailsToolStripMenuItem.Click
        processReportClickEvent(InventoryItemDetailsToolStripMenuItem.Text)
    End Sub

    Public Sub InventorySummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventorySummaryToolStripMenuItem.Click
        processReportClickEvent(InventorySummaryToolStripMenuItem.Text)
    End Sub

    Public Sub LedgerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LedgerToolStripMenuItem.Click
        processReportClickEvent(LedgerToolStripMenuItem.Text)
    End Sub

    Public Sub TaxComputationReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaxComputationReportToolStripMenuItem.Click
        processReportClickEvent(TaxComputationReportToolStripMenuItem.Text)
    End Sub

    Public Sub TradingPLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TradingPLToolStripMenuItem.Click
        processReportClickEvent(TradingPLToolStripMenuItem.Text)
    End Sub

    Public Sub TrialBalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrialBalanceToolStripMenuItem.Click
        processReportClickEvent(TrialBalanceToolStripMenuItem.Text)
    End Sub

    Public Sub cmdDisplayReport_Click(sender As Object, e As EventArgs) Handles cmdDisplayReport.Click


        ' DateDiff is negative when the To date is before the From date. Example: From the 10th
        ' and To the 9th gives -1, which shows error 1171 and returns focus to the From date.
        If DateDiff(DateInterval.Day, calFromDate.Value.Date, calToDate.Value.Date) < 0 Then
            MsgBox(convertToSecondryLanguage("1171") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1171", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            calFromDate.Focus()
            Exit Sub
        End If

        ' Text typed into the combo must exactly match one of its items, or no report is
        ' displayed.
        If cmbReports.Items.Contains(cmbReports.Text) Then
            toolStripBookKeeperWebFetch_Click(Nothing, Nothing)
            toolStripBookKeeperWebFetch_Click(Nothing, Nothing)
            Me.Cursor = Cursors.WaitCursor
            processCmbReportsDisplayReportEvent(cmbReports.Text, sender, e)
            Me.Cursor = Cursors.Default

        End If
        cmbReports.Focus()
    End Sub

    Private Sub cmbReports_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbReports.KeyDown
        ' Enter in the report combo does the same as clicking the display button.
        If (e.KeyCode = Keys.Enter) Then
            cmdDisplayReport_Click(sender, e)
        End If
    End Sub

    Private Sub cmbReports_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReports.SelectedIndexChanged
    End Sub

    Private Sub CompanySignatureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompanySignatureToolStripMenuItem.Click
        ' These option items only flip their checked state here.
        CompanySignatureToolStripMenuItem.Checked = Not CompanySignatureToolStripMenuItem.Checked
    End Sub

    Private Sub CompanyLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompanyLogoToolStripMenuItem.Click
        CompanyLogoToolStripMenuItem.Checked = Not CompanyLogoToolStripMenuItem.Checked
    End Sub

    Private Sub NarrationInSalesInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NarrationInSalesInvoiceToolStripMenuItem.Click
        NarrationInSalesInvoiceToolStripMenuItem.Checked = Not NarrationInSalesInvoiceToolStripMenuItem.Checked
    End Sub

    Private Sub DisplayZeroBalanceAccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisplayZeroBalanceAccountsToolStripMenuItem.Click
        DisplayZeroBalanceAccountsToolStripMenuItem.Checked = Not DisplayZeroBalanceAccountsToolStripMenuItem.Checked
    End Sub

    Private Sub txtSearchUnitOfMeasure_GotFocus(sender As Object, e As EventArgs) Handles txtSearchUnitOfMeasure.GotFocus
        ' The search box is yellow while it has focus and turns white again on LostFocus.
        txtSearchUnitOfMeasure.BackColor = Color.Yellow
    End Sub

    Private Sub txtSearchUnitOfMeasure_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchUnitOfMeasure.KeyDown
        ' Enter moves focus to the unit grid, so the next Enter or Delete is handled by
        ' dgUnitOfMeasure_KeyDown.
        If e.KeyCode = Keys.Enter Then
            dgUnitOfMeasure.Focus()
        End If
    End Sub

    Private Sub txtSearchUnitOfMeasure_LostFocus(sender As Object, e As EventArgs) Handles txtSearchUnitOfMeasure.LostFocus
        txtSearchUnitOfMeasure.BackColor = Color.White
    End Sub

End Class
