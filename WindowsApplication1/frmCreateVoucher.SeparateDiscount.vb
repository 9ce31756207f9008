' Rebuilds the voucher item grid for the separate (per-item) discount mode and handles related
' invoice-type and focus behaviour on the voucher form. When the separate-discount option becomes
' checked, the current rows are copied aside, DataGridView1 is emptied, and its columns are
' recreated in a fixed order. Which optional columns appear depends on settings, the database's
' warehouse flag, main-menu toggles and the user's rate permission. The saved rows are then
' replayed into the new layout by modeChangeForDridView, which ends by refreshing txtAmount. The
' menu handler flips the two discount options, which also triggers the rebuild, and the
' invoice-type handler picks the next invoice number for Sales vouchers.
Imports System.Data.SQLite

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on both check and uncheck, but only the checked transition does any work here;
    ''' unchecking leaves the grid untouched.
    ''' </summary>
    Private Sub optSeparateDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles optSeparateDiscount.CheckedChanged
        If optSeparateDiscount.Checked = True Then
            ' The snapshot grid is a new, unattached control. It stays empty when DataGridView1
            ' has no rows, so the replay at the end is skipped.
            Dim oldDataGridView As New DataGridView
            If Not DataGridView1.Rows.Count = 0 Then
                copyDataGridView(DataGridView1, oldDataGridView)
            End If
            ' Records the separate-discount layout in the shared itemMode field before the columns
            ' change.
            itemMode = 0

            ' DataSource is detached before rows and columns are cleared, because the rows of a
            ' data-bound grid cannot be cleared directly.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' coloumNo always holds the index of the column being added, so each Columns(coloumNo)
            ' styling call after an Add targets that column. Every Add, including the conditional
            ' ones, must be followed by an increment, or later styles land on the wrong column.
            ' For example, with warehouse and batch off, item is index 1 and displayQty is index
            ' 2.
            Dim coloumNo As Integer = 0
            Dim appDB = New AppDataHelper
            Dim newColumn0 = New DataGridViewTextBoxColumn
            ' The hidden isItem column is always at index 0 and carries a per-row flag that
            ' modeChangeForDridView copies across.
            newColumn0.Name = "isItem"
            newColumn0.HeaderText = "Is Item"
            newColumn0.MinimumWidth = 100
            newColumn0.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn0)
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Columns(coloumNo).Visible = False
            coloumNo = coloumNo + 1


            Dim newColumn1 = New DataGridViewTextBoxColumn
            newColumn1.Name = "item"
            newColumn1.HeaderText = GlobalDefines.convertToSecondryLanguage("item")
            newColumn1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            newColumn1.ReadOnly = True

            newColumn1.MinimumWidth = 200
            DataGridView1.Columns.Add(newColumn1)
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            coloumNo = coloumNo + 1

            Try
                ' The database is opened only to ask whether warehouses are in use and to list
                ' them. The Finally below closes it whether or not that succeeds.
                appDB.openDatabase("")

                If appDB.isWarehouse Then
                    Dim newColumnWarehouse = New DataGridViewComboBoxColumn
                    newColumnWarehouse.Items.Clear()
                    Dim rd As SQLiteDataReader = Nothing
                    Try
                        ' Combo choices come from the w_name field of each row. The inner Finally
                        ' closes the reader even when reading fails, before the outer Finally
                        ' closes the database.
                        appDB.getWarehouseTable(rd, True)
                        While rd.Read()
                            newColumnWarehouse.Items.Add(rd("w_name").ToString)
                        End While
                    Finally
                        If rd IsNot Nothing Then rd.Close()
                    End Try
                    newColumnWarehouse.Name = "warehouse"
                    newColumnWarehouse.HeaderText = My.Settings.ItemTable_Warehouse

                    newColumnWarehouse.MaxDropDownItems = 10
                    newColumnWarehouse.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    DataGridView1.Columns.Add(newColumnWarehouse)
                    newColumnWarehouse.MinimumWidth = 130
                    newColumnWarehouse.FlatStyle = FlatStyle.Flat
                    ' An empty permittedWarehouse, or ALL in any letter case, leaves the column
                    ' editable; any other value locks it. For example, a permittedWarehouse of
                    ' main makes the column read-only.
                    If GlobalDefines.permittedWarehouse = "" OrElse GlobalDefines.permittedWarehouse.ToUpper = "ALL" Then

                    Else
                        newColumnWarehouse.ReadOnly = True
                    End If
                    DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    coloumNo = coloumNo + 1
                End If

            Catch ex As Exception
                ' A database failure is logged and the rebuild carries on without a warehouse
                ' column, so the grid still gets every later column.
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                appDB.closeDatabase()
            End Try

            ' Batch/expiry columns are added as one block of eight. Only batch is visible; the
            ' others are hidden carriers of batch details that the replay copies across.
            If My.Settings.ItemTable_EnableBatchExpiry Then
                Dim newColumnBatchKey = New DataGridViewTextBoxColumn
                newColumnBatchKey.Name = "batchHashKey"
                newColumnBatchKey.HeaderText = "Batch Hash Key"
                newColumnBatchKey.ReadOnly = True
                newColumnBatchKey.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumnBatchKey.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumnBatchKey)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn8 = New DataGridViewTextBoxColumn
                newColumn8.Name = "batch"
                newColumn8.HeaderText = My.Settings.ItemTable_BatchLabel
                newColumn8.ReadOnly = True
                newColumn8.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn8.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn8)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                coloumNo = coloumNo + 1

                Dim newColumn9 = New DataGridViewTextBoxColumn
                newColumn9.Name = "brand"
                newColumn9.HeaderText = My.Settings.ItemTable_BrandLabel
                newColumn9.ReadOnly = True
                newColumn9.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn9.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn9)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn10 = New DataGridViewTextBoxColumn
                newColumn10.Name = "mfgDate"
                newColumn10.HeaderText = My.Settings.ItemTable_MfgDateLabel
                newColumn10.ReadOnly = True
                newColumn10.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn10.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn10)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn11 = New DataGridViewTextBoxColumn
                newColumn11.Name = "expDate"
                newColumn11.HeaderText = My.Settings.ItemTable_ExpDateLabel
                newColumn11.ReadOnly = True
                newColumn11.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn11.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn11)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn12 = New DataGridViewTextBoxColumn
                newColumn12.Name = "weight"
                newColumn12.HeaderText = My.Settings.ItemTable_WeightLabel
                newColumn12.ReadOnly = True
                newColumn12.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn12.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn12)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn13 = New DataGridViewTextBoxColumn
                newColumn13.Name = "height"
                newColumn13.HeaderText = My.Settings.ItemTable_HeightLabel
                newColumn13.ReadOnly = True
                newColumn13.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn13.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn13)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1

                Dim newColumn14 = New DataGridViewTextBoxColumn
                newColumn14.Name = "count"
                newColumn14.HeaderText = My.Settings.ItemTable_CountLabel
                newColumn14.ReadOnly = True
                newColumn14.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumn14.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumn14)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = False
                coloumNo = coloumNo + 1
            End If

            ' displayQty is the visible quantity and qty the hidden actual quantity. Both become
            ' read-only when batch/expiry tracking is on.
            Dim newColumn15 = New DataGridViewTextBoxColumn
            newColumn15.Name = "displayQty"
            newColumn15.HeaderText = My.Settings.ItemTable_QTY
            newColumn15.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn15)
            newColumn15.MinimumWidth = 40
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(coloumNo).ReadOnly = My.Settings.ItemTable_EnableBatchExpiry
            coloumNo = coloumNo + 1

            Dim newColumn16 = New DataGridViewTextBoxColumn
            newColumn16.Name = "qty"
            newColumn16.HeaderText = String.Format(GlobalDefines.convertToSecondryLanguage("actual_{0}"), My.Settings.ItemTable_QTY)
            newColumn16.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn16)
            newColumn16.MinimumWidth = 40
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(coloumNo).ReadOnly = My.Settings.ItemTable_EnableBatchExpiry
            DataGridView1.Columns(coloumNo).Visible = False
            coloumNo = coloumNo + 1

            Dim newColumn17 = New DataGridViewTextBoxColumn
            newColumn17.Name = "unit"
            newColumn17.HeaderText = My.Settings.ItemTable_Units
            newColumn17.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            newColumn17.ReadOnly = True
            newColumn17.MinimumWidth = 10
            DataGridView1.Columns.Add(newColumn17)
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            coloumNo = coloumNo + 1

            ' The MRP column exists only when the setting is on, which shifts every later column
            ' index by one.
            If My.Settings.ItemTable_DisplayMRP Then
                Dim newColumnMrp = New DataGridViewTextBoxColumn
                newColumnMrp.Name = "mrp"
                newColumnMrp.HeaderText = My.Settings.ItemTable_MRP
                newColumnMrp.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                newColumnMrp.MinimumWidth = 50
                DataGridView1.Columns.Add(newColumnMrp)
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                coloumNo = coloumNo + 1
            End If


            ' This reads the check state of a menu item on frmNewMainMenu at rebuild time, so
            ' toggling that menu item later has no effect until the grid is rebuilt.
            If frmNewMainMenu.DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem.Checked Then
                Dim newColumnRateIncTax = New DataGridViewTextBoxColumn
                newColumnRateIncTax.Name = "rateIncTax"
                newColumnRateIncTax.HeaderText = My.Settings.ItemTable_RateIncTax
                newColumnRateIncTax.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                ' Every rate column is editable only when the user holds the modifyRate
                ' permission.
                newColumnRateIncTax.ReadOnly = Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False)
                DataGridView1.Columns.Add(newColumnRateIncTax)
                newColumnRateIncTax.MinimumWidth = 40
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                coloumNo = coloumNo + 1
            End If

            Dim newColumn2a = New DataGridViewTextBoxColumn
            newColumn2a.Name = "displayRate"
            newColumn2a.HeaderText = My.Settings.ItemTable_Rate
            newColumn2a.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            newColumn2a.ReadOnly = Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False)
            DataGridView1.Columns.Add(newColumn2a)
            newColumn2a.MinimumWidth = 50
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            coloumNo = coloumNo + 1

            ' The hidden actual rate sits next to the visible displayRate, and the replay copies
            ' both.
            Dim newColumn2 = New DataGridViewTextBoxColumn
            newColumn2.Name = "rate"
            newColumn2.HeaderText = String.Format(GlobalDefines.convertToSecondryLanguage("actual_{0}"), My.Settings.ItemTable_Rate)
            newColumn2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            newColumn2.ReadOnly = Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False)
            DataGridView1.Columns.Add(newColumn2)
            newColumn2.MinimumWidth = 40
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(coloumNo).Visible = False
            coloumNo = coloumNo + 1

            ' The ratePer combo is created with no items; its choices are filled per row through
            ' loadRatePerItems during the replay.
            Dim newColumn3 = New DataGridViewComboBoxColumn
            newColumn3.Name = "ratePer"
            newColumn3.HeaderText = GlobalDefines.convertToSecondryLanguage("per")

            newColumn3.MaxDropDownItems = 2
            newColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn3)
            newColumn3.MinimumWidth = 130
            newColumn3.FlatStyle = FlatStyle.Flat
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            coloumNo = coloumNo + 1

            ' The multiDiscount column is visible but read-only, so its value is set by code
            ' rather than typed.
            If My.Settings.ItemTable_enableMultiDiscount Then
                Dim newColumn9c = New DataGridViewTextBoxColumn
                newColumn9c.Name = "multiDiscount"
                newColumn9c.HeaderText = GlobalDefines.convertToSecondryLanguage("multi_discount")
                newColumn9c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DataGridView1.Columns.Add(newColumn9c)
                newColumn9c.MinimumWidth = 50
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(coloumNo).Visible = True
                DataGridView1.Columns(coloumNo).ReadOnly = True
                coloumNo = coloumNo + 1
            End If

            Dim newColumn4 = New DataGridViewTextBoxColumn
            newColumn4.Name = "discount"
            newColumn4.HeaderText = GlobalDefines.convertToSecondryLanguage("discount(%)")
            newColumn4.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn4)
            newColumn4.MinimumWidth = 50
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' With multi-discount enabled, the percentage column is hidden and locked and the
            ' discount shows through multiDiscount. With it disabled, the percentage column is
            ' visible and editable.
            DataGridView1.Columns(coloumNo).ReadOnly = My.Settings.ItemTable_enableMultiDiscount
            DataGridView1.Columns(coloumNo).Visible = Not My.Settings.ItemTable_enableMultiDiscount
            coloumNo = coloumNo + 1

            If frmNewMainMenu.DisplayColumnOfDiscountAmountToolStripMenuItem.Checked Then
                Dim newColumn4a = New DataGridViewTextBoxColumn
                newColumn4a.Name = "discountAmt"
                newColumn4a.HeaderText = GlobalDefines.convertToSecondryLanguage("discount(amt)")
                newColumn4a.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DataGridView1.Columns.Add(newColumn4a)
                newColumn4a.MinimumWidth = 50
                DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The optional discount amount follows the same lock as the percentage column when
                ' multi-discount is on.
                DataGridView1.Columns(coloumNo).ReadOnly = My.Settings.ItemTable_enableMultiDiscount
                coloumNo = coloumNo + 1
            End If


            Dim newColumn5 = New DataGridViewComboBoxColumn
            newColumn5.Items.Clear()
            ' A leading empty entry lets a row carry no tax. The remaining entries mirror
            ' cmbSelectTaxAccount at rebuild time, so tax accounts added later appear only after
            ' another rebuild.
            newColumn5.Items.Add("")
            For Each i As String In cmbSelectTaxAccount.Items
                newColumn5.Items.Add(i)
            Next
            newColumn5.Name = "tax"
            newColumn5.HeaderText = GlobalDefines.convertToSecondryLanguage("tax")

            newColumn5.MaxDropDownItems = 10
            newColumn5.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn5)
            newColumn5.MinimumWidth = 130
            newColumn5.FlatStyle = FlatStyle.Flat
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            coloumNo = coloumNo + 1

            Dim newColumn6 = New DataGridViewTextBoxColumn
            newColumn6.Name = "value"
            newColumn6.HeaderText = GlobalDefines.convertToSecondryLanguage("value")
            newColumn6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn6)
            ' Value is read-only, so users cannot type into it.
            newColumn6.ReadOnly = True
            newColumn6.MinimumWidth = 50
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            coloumNo = coloumNo + 1

            Dim newColumn7 = New DataGridViewTextBoxColumn
            newColumn7.Name = "desc"
            newColumn7.HeaderText = GlobalDefines.convertToSecondryLanguage("description")
            newColumn7.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(newColumn7)
            newColumn7.MinimumWidth = 150
            DataGridView1.Columns(coloumNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            coloumNo = coloumNo + 1

            chkDiscount.Checked = False 'if user select single mode to common mode and check the follow checkboxes then again user select Common to Single mode values of checkboxes reset
            chkTax.Checked = False
            ' The checkboxes are also hidden while this mode is active; nothing here makes them
            ' visible again.
            chkDiscount.Visible = False
            chkTax.Visible = False


            ' The replay runs only after every column exists, because it checks each target column
            ' by name.
            If oldDataGridView.Rows.Count > 0 Then
                modeChangeForDridView(oldDataGridView)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies each saved row into the newly built DataGridView1 by column name, and only when the
    ''' new layout has that column, so optional columns missing from the new layout are dropped.
    ''' Each column copied must also exist under the same name in the source grid.
    ''' </summary>
    Private Sub modeChangeForDridView(ByVal sourceDataGrid As DataGridView)
        ' The loop stops at Count - 2, so the source's last row is never copied; in a grid that
        ' allows user-added rows, that last row is the empty new-row entry. For example, 4 source
        ' rows copy indices 0 to 2.
        For rowIndex As Integer = 0 To sourceDataGrid.Rows.Count - 2

            Dim singleRow As DataGridViewRow
            singleRow = sourceDataGrid.Rows(rowIndex)


            DataGridView1.Rows.Add()
            Dim rowCount As Integer = DataGridView1.Rows.Count - 1
            If DataGridView1.Columns.Contains("isItem") Then
                DataGridView1.Rows(rowCount).Cells("isItem").Value = singleRow.Cells("isItem").Value
            End If

            If DataGridView1.Columns.Contains("item") Then
                DataGridView1.Rows(rowCount).Cells("item").Value = singleRow.Cells("item").Value
            End If
            If DataGridView1.Columns.Contains("warehouse") Then
                DataGridView1.Rows(rowCount).Cells("warehouse").Value = singleRow.Cells("warehouse").Value
            End If
            If DataGridView1.Columns.Contains("batchHashKey") Then
                DataGridView1.Rows(rowCount).Cells("batchHashKey").Value = singleRow.Cells("batchHashKey").Value
            End If

            If DataGridView1.Columns.Contains("batch") Then
                DataGridView1.Rows(rowCount).Cells("batch").Value = singleRow.Cells("batch").Value
            End If

            If DataGridView1.Columns.Contains("brand") Then
                DataGridView1.Rows(rowCount).Cells("brand").Value = singleRow.Cells("brand").Value
            End If

            If DataGridView1.Columns.Contains("mfgDate") Then
                DataGridView1.Rows(rowCount).Cells("mfgDate").Value = singleRow.Cells("mfgDate").Value
            End If

            If DataGridView1.Columns.Contains("expDate") Then
                DataGridView1.Rows(rowCount).Cells("expDate").Value = singleRow.Cells("expDate").Value
            End If

            If DataGridView1.Columns.Contains("weight") Then
                DataGridView1.Rows(rowCount).Cells("weight").Value = singleRow.Cells("weight").Value
            End If

            If DataGridView1.Columns.Contains("height") Then
                DataGridView1.Rows(rowCount).Cells("height").Value = singleRow.Cells("height").Value
            End If

            If DataGridView1.Columns.Contains("count") Then
                DataGridView1.Rows(rowCount).Cells("count").Value = singleRow.Cells("count").Value
            End If

            If DataGridView1.Columns.Contains("displayQty") Then
                DataGridView1.Rows(rowCount).Cells("displayQty").Value = singleRow.Cells("displayQty").Value
            End If

            If DataGridView1.Columns.Contains("qty") Then
                DataGridView1.Rows(rowCount).Cells("qty").Value = singleRow.Cells("qty").Value
            End If

            If DataGridView1.Columns.Contains("unit") Then
                DataGridView1.Rows(rowCount).Cells("unit").Value = singleRow.Cells("unit").Value
            End If

            If DataGridView1.Columns.Contains("mrp") Then
                DataGridView1.Rows(rowCount).Cells("mrp").Value = singleRow.Cells("mrp").Value
            End If

            If DataGridView1.Columns.Contains("rate") Then
                DataGridView1.Rows(rowCount).Cells("rate").Value = singleRow.Cells("rate").Value
            End If

            If DataGridView1.Columns.Contains("displayRate") Then
                DataGridView1.Rows(rowCount).Cells("displayRate").Value = singleRow.Cells("displayRate").Value
            End If
            If DataGridView1.Columns.Contains("ratePer") Then
                ' ratePer is not copied as a value. Instead, loadRatePerItems receives the item
                ' text, the target row index and the previous choice.
                loadRatePerItems(singleRow.Cells("item").Value.ToString, rowCount, singleRow.Cells("ratePer").Value.ToString, False)
            End If


            If DataGridView1.Columns.Contains("desc") Then
                DataGridView1.Rows(rowCount).Cells("desc").Value = singleRow.Cells("desc").Value
            End If

            If DataGridView1.Columns.Contains("discount") Then
                ' Every replayed row starts with a 0 percent discount. Tax, discount amount and
                ' multi-discount cells are not carried over, and value is not copied either.
                DataGridView1.Rows(rowCount).Cells("discount").Value = "0"
            End If

            ' This is called once per row, after all of that row's cells are set, with -1 passed
            ' as the column index instead of a real column.
            DataGridView1_CellEndEdit(rowCount, -1)
        Next


        ' Runs once after all rows, so txtAmount reflects the whole replayed grid instead of being
        ' updated row by row.
        fetchBalanceFromDataGridAndUpdateInTextField(DataGridView1, 3, txtAmount)


    End Sub
    ''' <summary>
    ''' Toggles between the two discount options. Setting optSeparateDiscount.Checked to True raises
    ''' its CheckedChanged handler, which rebuilds the grid. Nothing happens when that option is
    ''' disabled, the mode panel is hidden, or neither option is checked.
    ''' </summary>
    Private Sub ChangeItemModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeItemModeToolStripMenuItem.Click
        If optSeparateDiscount.Enabled Then
            If panelItemMode.Visible Then
                If optCommonDiscount.Checked Then
                    optCommonDiscount.Checked = False
                    optSeparateDiscount.Checked = True
                ElseIf optSeparateDiscount.Checked Then
                    optCommonDiscount.Checked = True
                    optSeparateDiscount.Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Four radio buttons share focus styling from GlobalDefines, each passing False.
    ''' </summary>
    Private Sub opt_GotFocus(sender As Object, e As EventArgs) Handles _
        optIncTax.GotFocus, _
        optExTax.GotFocus, _
        optSeparateDiscount.GotFocus, optCommonDiscount.GotFocus
        GlobalDefines.optGotFocus(sender, False)
    End Sub
    ''' <summary>
    ''' The lost-focus counterpart for the same four radio buttons, also passing False.
    ''' </summary>
    Private Sub opt_LostFocus(sender As Object, e As EventArgs) Handles _
        optIncTax.LostFocus, _
        optExTax.LostFocus, _
        optSeparateDiscount.LostFocus, optCommonDiscount.LostFocus
        GlobalDefines.optLostFocus(sender, False)
    End Sub
    ''' <summary>
    ''' Recomputes the invoice number when the invoice type changes on a Sales voucher. For other
    ''' voucher types, only the final focus call runs.
    ''' </summary>
    Private Sub cmbInvoiceType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbInvoiceType.SelectedIndexChanged
        ' The guard admits a visible invoice-type panel, or a Sales delivery challan even when
        ' that panel is hidden.
        If panelInvoiceType.Visible OrElse (GlobalDefines.voucherTypeForCreateVoucher = "Sales" AndAlso isDeliveryChallan = True) Then
            If GlobalDefines.voucherTypeForCreateVoucher = "Sales" Then
                ' Editing an existing voucher keeps its number. When the voucher is being
                ' duplicated or converted from a delivery challan, a fresh number is computed
                ' instead.
                If edit_voucher_no_string <> "" AndAlso Not createDuplicate AndAlso Not convertDeliveryChallanToSales Then 'only for sales we have createduplicate flag

                Else
                    Dim appDB As New AppDataHelper()
                    Try
                        ' Invoice type index 2 hides the service panel and the save-and-receipt
                        ' button; any other index shows them. This happens before the database
                        ' opens, so it takes effect even if the number lookup fails.
                        If cmbInvoiceType.SelectedIndex = 2 Then
                            panelService.Visible = False
                            cmdSaveAndReceipt.Visible = False
                        Else
                            panelService.Visible = True
                            cmdSaveAndReceipt.Visible = True
                        End If
                        appDB.openDatabase("")

                        ' The highest existing Sales number for this invoice type is tried first.
                        ' When that returns empty, the next number is derived from the voucher
                        ' prefix, chosen with the index-2 flag, followed by 0.
                        txtInvoiceNo.Text = appDB.getMaxSerialVchNoGivenVchType("Sales", cmbInvoiceType.SelectedIndex, "")
                        If txtInvoiceNo.Text = "" Then
                            txtInvoiceNo.Text = appDB.getNextSerialVchNo(GlobalDefines.getVoucherPrefix(cmbVoucherType.Text, IIf(cmbInvoiceType.SelectedIndex = 2, True, False)) & "0", "")
                        End If

                        ' With single-series invoicing on, a new non-challan voucher that is a
                        ' Sales voucher, or any voucher in web mode, shows Auto Generated and
                        ' cannot be typed over. An edited non-challan Sales voucher keeps its
                        ' number but is also locked.
                        If My.Settings.Enable_SingleSeries_For_Invoicing Then
                            If (cmbVoucherType.Text = "Sales" OrElse GlobalDefines.isBKWebModeEnabled) AndAlso (edit_voucher_no_string = "" AndAlso Not isDeliveryChallan) Then
                                txtInvoiceNo.ReadOnly = True
                                txtInvoiceNo.Text = "Auto Generated"
                            ElseIf (cmbVoucherType.Text = "Sales" AndAlso edit_voucher_no_string <> "") AndAlso (Not isDeliveryChallan) Then
                                txtInvoiceNo.ReadOnly = True
                            End If
                        End If

                    Catch ex As Exception
                        Dim log As New LogFile
                        ' Lookup failures are logged rather than raised, leaving whatever number
                        ' text was already set.
                        log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        appDB.closeDatabase()
                    End Try
                End If
            End If
        End If
        ' Focus moves to the invoice number field on every call, including the cases where nothing
        ' else ran.
        txtInvoiceNo.Focus()
    End Sub
End Class
