' Handles keyboard navigation for the reference and discount fields of the voucher form,
' calculates a discount amount from a percentage, and rebuilds DataGridView1 when the
' common-discount option is chosen. When optCommonDiscount becomes checked, the existing rows are
' cloned into a detached grid and DataGridView1 is emptied. Its columns are then rebuilt in a
' fixed order, and which columns appear depends on the database warehouse flag, the batch/expiry
' and MRP settings, and the modifyRate permission. The saved rows are finally passed to
' modeChangeForDridView. The running index ind must advance once per added column so that
' per-column styling always lands on the column just added.
Imports System.Data.SQLite

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    Private Sub txtRefNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRefNo.KeyDown
        ' The Shift+Enter test must come first because KeyCode is still Enter while Shift is held,
        ' so a plain Enter test placed first would also catch Shift+Enter and the backward move to
        ' the due date would never happen.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            calVoucherDueDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Plain Enter moves forward to the salesperson combo only when its panel is shown, and
            ' otherwise skips straight to the first debit account search.
            If panelSalesperson.Visible Then
                cmbSalesperson.Focus()
            Else
                cmbSearchByDebit1.Focus()
            End If
        End If

    End Sub

    Private Sub txtRefNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRefNo.LostFocus
        ' Uses the same txtLostFocus routine as txtDiscountPercentage, so both text boxes behave
        ' alike when leaving the field.
        txtLostFocus(txtRefNo)
    End Sub

    Private Sub cmbSearchByDebit1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchByDebit1.TextChanged
    End Sub

    Private Sub txtNarration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNarration.TextChanged
    End Sub

    Private Sub cmbInventoryItem1_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmbServices1.PreviewKeyDown, cmbInventoryItem1.PreviewKeyDown
        ' KeyData includes modifiers, so only an unmodified Tab is marked as an input key. This
        ' lets both combos receive Tab in their key handlers instead of the form moving focus,
        ' while Shift+Tab keeps normal navigation.
        If (e.KeyData = Keys.Tab) Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub lblUnitsLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUnitsLeft.Click
    End Sub

    Private Sub cmbInventoryItem1_TextChanged(sender As Object, e As System.EventArgs) Handles cmbInventoryItem1.TextChanged
    End Sub

    Private Sub displayWarehouseWiseQuantity(ByVal itemName As String)

        ' The dialog is used through its default form instance, so the mode flag and item name are
        ' assigned on that same instance before ShowDialog opens it.
        frmWarehouseItemAllocation.userFormForWarehouseItemAllocation = False
        frmWarehouseItemAllocation.itemName = itemName
        frmWarehouseItemAllocation.ShowDialog(Me)

        ' ShowDialog blocks until the dialog closes, so focus returns to the grid only after the
        ' user is done with the warehouse view.
        DataGridView1.Focus()

    End Sub

    Private Sub lblWarehouseWiseQty_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWarehouseWiseQty.LinkClicked
        ' The dialog opens only when the trimmed combo text is found in itemName; any other text
        ' makes the link click do nothing.
        If itemName.Contains(Trim(cmbInventoryItem1.Text)) Then displayWarehouseWiseQuantity(Trim(cmbInventoryItem1.Text))
    End Sub

    Private Sub txtDiscountPercentage_GotFocus(sender As Object, e As System.EventArgs) Handles txtDiscountPercentage.GotFocus
        ' Selecting the whole text means the first keystroke replaces the old percentage rather
        ' than appending to it.
        txtDiscountPercentage.Select(0, txtDiscountPercentage.Text.Length)
        txtDiscountPercentage.BackColor = Color.Yellow
    End Sub

    Private Sub txtDiscountPercentage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscountPercentage.KeyDown
        ' Shift is checked before plain Enter for the same reason as in txtRefNo_KeyDown. Enter
        ' runs the calculation handler directly with Nothing arguments, which is safe to do
        ' because that handler never reads sender or e.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            chkDiscount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmdCalculateDiscountPercentage_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Tab Then
            txtDiscountAmount.Focus()
        End If
    End Sub

    Private Sub txtDiscountPercentage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPercentage.LostFocus
        txtLostFocus(txtDiscountPercentage)
    End Sub

    Private Sub cmdCalculateDiscountPercentage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculateDiscountPercentage.Click
        Dim temp As Decimal
        temp = 0
        ' If parsing fails, TryParse leaves 0, so an empty or non-numeric percentage or amount
        ' produces a discount of zero instead of an error.
        Decimal.TryParse(txtDiscountPercentage.Text, temp)
        Dim amount As Decimal
        amount = 0
        Decimal.TryParse(txtAmount.Text, amount)

        ' For example, an amount of 2500 with 10 percent gives 2500 * 10 / 100 = 250, which is
        ' then formatted with decimalFormat.
        txtDiscountAmount.Text = Format(((amount * temp) / 100), decimalFormat)
        ' Moving focus to the discount amount field means that pressing Enter in the percentage
        ' box leaves the user on the computed result.
        txtDiscountAmount.Focus()

    End Sub

    ''' <summary>
    ''' Snapshots the data rows of sourceGrid into targetGrid, with targetGrid's columns replaced by
    ''' clones of the source columns. The source grid is only read. The target's columns must exist
    ''' before AddRange, and their count must match the cells of each cloned row, which holds
    ''' because both come from the same source.
    ''' </summary>
    Private Sub copyDataGridView(ByRef sourceGrid As DataGridView, ByRef targetGrid As DataGridView)

        Dim clonedRows As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In sourceGrid.Rows
            ' The placeholder new row has no data and is skipped, so a grid that holds only that
            ' row yields an empty target.
            If Not row.IsNewRow Then
                Dim clonedRow As DataGridViewRow = row.Clone
                For Each cell As DataGridViewCell In row.Cells
                    ' Values are copied cell by cell by column index, so each clone carries the
                    ' same data as its source row.
                    clonedRow.Cells(cell.ColumnIndex).Value = cell.Value
                Next
                clonedRows.Add(clonedRow)
            End If
        Next

        ' Old target columns are removed first so the added clones start at index 0 and line up
        ' with the cloned cells.
        targetGrid.Columns.Clear()
        For Each column As DataGridViewColumn In sourceGrid.Columns
            targetGrid.Columns.Add(column.Clone)
        Next

        targetGrid.Rows.AddRange(clonedRows.ToArray)
    End Sub

    Private Sub optCommonDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCommonDiscount.CheckedChanged

        ' Only the change to checked rebuilds the grid; unchecking leaves it as it is.
        If optCommonDiscount.Checked Then
            ' tempGrid is never shown on screen. If the grid holds no rows, or only the new-row
            ' placeholder, it stays empty and the restore step at the end is skipped.
            Dim tempGrid As New DataGridView
            If DataGridView1.Rows.Count > 0 Then
                copyDataGridView(DataGridView1, tempGrid)
            End If

            itemMode = 1
            ' The data source is cleared before Rows.Clear because rows cannot be cleared while
            ' the grid is bound. Columns are then removed so the layout below starts at index 0,
            ' matching ind.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Dim DB As New AppDataHelper()

            Dim n As DataGridViewTextBoxColumn
            ' ind holds the index of the next column to be added. Every block below adds one
            ' column and increments ind, so Columns(ind) styles the column just added even when
            ' optional columns are left out.
            Dim ind As Integer = 0



            'is item
            n = New DataGridViewTextBoxColumn
            n.Name = "isItem"
            n.HeaderText = "Is Item"
            n.MinimumWidth = 100
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' isItem is always the first column and is hidden from the user.
            DataGridView1.Columns(ind).Visible = False
            ind = ind + 1

            'input ITEM
            n = New DataGridViewTextBoxColumn
            n.Name = "item"
            n.HeaderText = GlobalDefines.convertToSecondryLanguage("item")
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.ReadOnly = True
            n.MinimumWidth = 200
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ind = ind + 1 'to increment column index

            'input ITEM ----WAREHOUSE-----
            Try
                ' The database is opened only to read the warehouse flag and warehouse names, and
                ' the Finally block closes it whether or not loading succeeds.
                DB.openDatabase("")
                If DB.isWarehouse Then
                    Dim n_warehouse As New DataGridViewComboBoxColumn
                    n_warehouse.Items.Clear()
                    Dim reader As SQLiteDataReader = Nothing
                    ' Each row's w_name becomes one dropdown choice, and the reader is closed once
                    ' all rows are read.
                    DB.getWarehouseTable(reader, True)
                    While reader.Read
                        n_warehouse.Items.Add(reader("w_name").ToString())
                    End While
                    reader.Close()
                    n_warehouse.Name = "warehouse"
                    n_warehouse.HeaderText = My.MySettings.Default.ItemTable_Warehouse
                    n_warehouse.MaxDropDownItems = 10
                    n_warehouse.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    DataGridView1.Columns.Add(n_warehouse)
                    n_warehouse.MinimumWidth = 130
                    n_warehouse.FlatStyle = FlatStyle.Flat
                    ' The warehouse column stays editable only when permittedWarehouse is empty or
                    ' ALL, compared without regard to case; any specific warehouse makes it
                    ' read-only.
                    If permittedWarehouse = "" OrElse permittedWarehouse.ToUpper() = "ALL" Then
                    Else
                        n_warehouse.ReadOnly = True
                    End If


                    DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ind = ind + 1 'to increment column index
                End If

            Catch ex As Exception
                Dim log As New LogFile()
                ' A failure while loading warehouses is written to the log file, and the rest of
                ' the column layout is still built.
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")

            Finally
                DB.closeDatabase()
            End Try


            'BATCH
            If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                Dim tmpBatchHashKey As New DataGridViewTextBoxColumn
                tmpBatchHashKey.Name = "batchHashKey"
                tmpBatchHashKey.HeaderText = "Batch Hash Key"
                tmpBatchHashKey.ReadOnly = True
                tmpBatchHashKey.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpBatchHashKey.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpBatchHashKey)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpBatchString As New DataGridViewTextBoxColumn
                tmpBatchString.Name = "batch"
                tmpBatchString.HeaderText = My.MySettings.Default.ItemTable_BatchLabel
                tmpBatchString.ReadOnly = True
                tmpBatchString.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpBatchString.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpBatchString)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ind = ind + 1 'to increment column index

                Dim tmpBrandString As New DataGridViewTextBoxColumn
                tmpBrandString.Name = "brand"
                tmpBrandString.HeaderText = My.MySettings.Default.ItemTable_BrandLabel
                tmpBrandString.ReadOnly = True
                tmpBrandString.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpBrandString.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpBrandString)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpMfgDate As New DataGridViewTextBoxColumn
                tmpMfgDate.Name = "mfgDate"
                tmpMfgDate.HeaderText = My.MySettings.Default.ItemTable_MfgDateLabel
                tmpMfgDate.ReadOnly = True
                tmpMfgDate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpMfgDate.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpMfgDate)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpExpDate As New DataGridViewTextBoxColumn
                tmpExpDate.Name = "expDate"
                tmpExpDate.HeaderText = My.MySettings.Default.ItemTable_ExpDateLabel
                tmpExpDate.ReadOnly = True
                tmpExpDate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpExpDate.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpExpDate)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpWeight As New DataGridViewTextBoxColumn
                tmpWeight.Name = "weight"
                tmpWeight.HeaderText = My.MySettings.Default.ItemTable_WeightLabel
                tmpWeight.ReadOnly = True
                tmpWeight.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpWeight.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpWeight)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpheight As New DataGridViewTextBoxColumn
                tmpheight.Name = "height"
                tmpheight.HeaderText = My.MySettings.Default.ItemTable_HeightLabel
                tmpheight.ReadOnly = True
                tmpheight.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpheight.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpheight)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

                Dim tmpcount As New DataGridViewTextBoxColumn
                tmpcount.Name = "count"
                tmpcount.HeaderText = My.MySettings.Default.ItemTable_CountLabel
                tmpcount.ReadOnly = True
                tmpcount.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                tmpcount.MinimumWidth = 50
                DataGridView1.Columns.Add(tmpcount)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DataGridView1.Columns(ind).Visible = False
                ind = ind + 1 'to increment column index

            End If

            'input QTY (DISPLAY)
            n = New DataGridViewTextBoxColumn
            n.Name = "displayQty"
            ' The displayed quantity holds multiples and units together, while the hidden qty
            ' column that follows holds units only.
            n.HeaderText = My.MySettings.Default.ItemTable_QTY 'it contains multiples and units both
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.MinimumWidth = 50
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' In batch/expiry mode both quantity columns are read-only, so quantities cannot be
            ' typed directly in the grid.
            DataGridView1.Columns(ind).ReadOnly = My.MySettings.Default.ItemTable_EnableBatchExpiry
            ind = ind + 1 'to increment column index

            'input QTY (ACTUAL)
            n = New DataGridViewTextBoxColumn
            n.Name = "qty"
            ' The header is built from the translated actual_{0} template filled with the
            ' configured QTY label. The rate header below is built the same way.
            n.HeaderText = String.Format(convertToSecondryLanguage("actual_{0}"), My.MySettings.Default.ItemTable_QTY) 'it contains only units
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.MinimumWidth = 50
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(ind).ReadOnly = My.MySettings.Default.ItemTable_EnableBatchExpiry
            DataGridView1.Columns(ind).Visible = False
            ind = ind + 1 'to increment column index

            'input UNITS
            n = New DataGridViewTextBoxColumn
            n.Name = "unit"
            n.HeaderText = My.MySettings.Default.ItemTable_Units
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.ReadOnly = True 'this is because we shall not allow users to enter unit value directly
            n.MinimumWidth = 20
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ind = ind + 1 'to increment column index

            ' The MRP column is added only when the MRP setting is on. Leaving it out shifts all
            ' later indexes by one, which ind absorbs.
            If My.MySettings.Default.ItemTable_DisplayMRP Then
                'MRP
                n = New DataGridViewTextBoxColumn
                n.Name = "mrp"
                n.HeaderText = My.MySettings.Default.ItemTable_MRP
                n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                n.MinimumWidth = 50
                DataGridView1.Columns.Add(n)
                DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ind = ind + 1 'to increment column index
            End If

            'rate (DISPLAY)
            n = New DataGridViewTextBoxColumn
            n.Name = "displayRate"
            n.HeaderText = My.MySettings.Default.ItemTable_Rate
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' The displayed rate, the hidden actual rate and the value column are each editable
            ' only when the user holds the modifyRate permission, which is checked separately for
            ' each column.
            n.ReadOnly = (Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False))
            DataGridView1.Columns.Add(n)
            n.MinimumWidth = 50
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ind = ind + 1 'to increment column index

            'rate (ACTUAL)
            n = New DataGridViewTextBoxColumn
            n.Name = "rate"
            n.HeaderText = String.Format(convertToSecondryLanguage("actual_{0}"), My.MySettings.Default.ItemTable_Rate)
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.ReadOnly = (Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False))
            DataGridView1.Columns.Add(n)
            n.MinimumWidth = 50
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(ind).Visible = False
            ind = ind + 1 'to increment column index

            'ratePer
            Dim nCombo As New DataGridViewComboBoxColumn
            ' The per combo is created here with no items, and its dropdown shows at most two
            ' entries.
            nCombo.Name = "ratePer"
            nCombo.HeaderText = convertToSecondryLanguage("per")
            nCombo.MaxDropDownItems = 2
            nCombo.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(nCombo)
            nCombo.MinimumWidth = 130
            nCombo.FlatStyle = FlatStyle.Flat
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ind = ind + 1 'to increment column index

            'rate VALUE
            n = New DataGridViewTextBoxColumn
            n.Name = "value"
            n.HeaderText = convertToSecondryLanguage("value")
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            n.ReadOnly = (Not AppUserPermissions.checkPermisions("modifyRate", "", "", "", False))
            DataGridView1.Columns.Add(n)
            n.MinimumWidth = 50
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ind = ind + 1 'to increment column index


            'input Description
            n = New DataGridViewTextBoxColumn
            n.Name = "desc"
            n.HeaderText = convertToSecondryLanguage("description")
            n.MinimumWidth = 150
            n.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns.Add(n)
            DataGridView1.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ind = ind + 1 'to increment column index

            ' Both check boxes are reset to unchecked and made visible. The discount check box is
            ' then hidden again for Purchases Return and Sales Return vouchers.
            chkDiscount.Checked = False
            chkTax.Checked = False
            chkDiscount.Visible = True
            chkTax.Visible = True
            If voucherTypeForCreateVoucher = "Purchases Return" OrElse voucherTypeForCreateVoucher = "Sales Return" Then
                chkDiscount.Visible = False
            End If

            ' The saved rows still carry the old column layout, and they are passed to
            ' modeChangeForDridView only when the snapshot holds at least one row.
            If tempGrid.Rows.Count > 0 Then
                modeChangeForDridView(tempGrid)
            End If


        End If
    End Sub

End Class
