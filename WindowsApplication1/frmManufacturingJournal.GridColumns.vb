' Builds the column layout of a journal DataGridView from scratch, choosing which columns to add
' based on which grid is passed in, whether the database reports warehouse mode, and whether
' batch/expiry tracking is enabled in settings. Columns are added in a fixed order, and a running
' counter tracks the index of each new column so its default cell style can be set right after it
' is added. Warehouse names are read from the database inside a Try block; a failure there is
' logged and the database is closed either way, and the remaining columns are still built.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.ComponentModel
Imports System.Net.Mail
Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every column of dg. For dgManufacturedItems, column names get the "mfg" prefix, a
    ''' percentage column is added and the amount column is editable. Any other grid gets unprefixed
    ''' names, no percentage column and a read-only amount column.
    ''' </summary>
    Private Sub createDataGrids(ByRef dg As DataGridView)

        ' The data source is detached before rows are cleared because clearing rows on a
        ' data-bound grid raises an exception. Clearing columns as well lets the method run again
        ' on the same grid without duplicating columns.
        dg.DataSource = Nothing
        dg.Rows.Clear()
        dg.Columns.Clear()

        dg.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Dim _AppHelper As New AppDataHelper
        ' Each Add is followed by an increment, so ColCount always equals the index of the next
        ' column. For example, with warehouse mode on and batch tracking off, item is 0, warehouse
        ' is 1, qty is 2 and displayQty is 3.
        Dim ColCount As Integer = 0
        Dim Prefix = ""


        ' The prefix is matched by control name, giving column names such as "mfgitem" and
        ' "mfgqty". Any other grid keeps plain names such as "item" and "qty".
        If dg.Name = dgManufacturedItems.Name Then Prefix = "mfg"
        Dim _txt As New DataGridViewTextBoxColumn
        _txt.Name = Prefix & "item"
        _txt.HeaderText = "item"
        _txt.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        _txt.ReadOnly = True
        _txt.MinimumWidth = 50
        dg.Columns.Add(_txt)
        ' Text columns such as item are left-aligned, while batch and numeric columns below are
        ' right-aligned through the same index-based lookup.
        dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColCount += 1

        Try
            _AppHelper.openDatabase("")

            ' The warehouse combo column exists only when the opened database reports warehouse
            ' mode. If opening or reading throws before the Add, the column is skipped and
            ' ColCount is not advanced, so later indexes stay correct.
            If _AppHelper.isWarehouse Then
                Dim cbCol As New DataGridViewComboBoxColumn

                ' populate combobox
                cbCol.Items.Clear()
                ' The reader is filled through getWarehouseTable and read forward once. Each row's
                ' w_name becomes one dropdown choice, in the order the reader returns them.
                Dim _SQLiteDr As SQLite.SQLiteDataReader = Nothing
                _AppHelper.getWarehouseTable(_SQLiteDr, True)
                While _SQLiteDr.Read
                    cbCol.Items.Add((_SQLiteDr("w_name")).ToString)
                End While

                cbCol.Name = Prefix & "warehouse"
                cbCol.HeaderText = "warehouse"
                cbCol.MaxDropDownItems = 10
                cbCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                cbCol.MinimumWidth = 70
                cbCol.FlatStyle = FlatStyle.Flat

                ' An empty permittedWarehouse or "ALL" (in any case) leaves the warehouse cell
                ' selectable. Any other value makes the column read-only.
                If permittedWarehouse = "" OrElse permittedWarehouse.ToUpper = "ALL" Then
                    ' all warehouse
                Else
                    ' permitted warehouse
                    cbCol.ReadOnly = True
                End If

                dg.Columns.Add(cbCol)
                dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ColCount += 1
            End If


        Catch ex As Exception
            Dim _LogFile As New LogFile
            _LogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The database is closed whether the warehouse read succeeded, failed or was skipped.
            _AppHelper.closeDatabase()
        End Try

        ' The batch-related columns are added only when the setting is on, and their headers come
        ' from settings labels. Only batch is visible; brand, dates, weight, height and count are
        ' present but hidden.
        If My.Settings.ItemTable_EnableBatchExpiry Then

            Dim _txtBat As New DataGridViewTextBoxColumn
            _txtBat.Name = Prefix & "batch"
            _txtBat.HeaderText = My.Settings.ItemTable_BatchLabel
            _txtBat.ReadOnly = True
            _txtBat.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtBat.MinimumWidth = 50
            dg.Columns.Add(_txtBat)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColCount += 1

            Dim _txtBrand As New DataGridViewTextBoxColumn
            _txtBrand.Name = Prefix & "brand"
            _txtBrand.HeaderText = My.Settings.ItemTable_BrandLabel
            _txtBrand.ReadOnly = True
            _txtBrand.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtBrand.MinimumWidth = 50
            dg.Columns.Add(_txtBrand)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

            Dim _txtMfgD As New DataGridViewTextBoxColumn
            _txtMfgD.Name = Prefix & "mfgDate"
            _txtMfgD.HeaderText = My.Settings.ItemTable_MfgDateLabel
            _txtMfgD.ReadOnly = True
            _txtMfgD.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtMfgD.MinimumWidth = 50
            dg.Columns.Add(_txtMfgD)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

            Dim _txtExpD As New DataGridViewTextBoxColumn
            _txtExpD.Name = Prefix & "expDate"
            _txtExpD.HeaderText = My.Settings.ItemTable_ExpDateLabel
            _txtExpD.ReadOnly = True
            _txtExpD.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtExpD.MinimumWidth = 50
            dg.Columns.Add(_txtExpD)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

            Dim _txtWeight As New DataGridViewTextBoxColumn
            _txtWeight.Name = Prefix & "weight"
            _txtWeight.HeaderText = My.Settings.ItemTable_WeightLabel
            _txtWeight.ReadOnly = True
            _txtWeight.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtWeight.MinimumWidth = 50
            dg.Columns.Add(_txtWeight)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

            Dim _txtHeight As New DataGridViewTextBoxColumn
            _txtHeight.Name = Prefix & "height"
            _txtHeight.HeaderText = My.Settings.ItemTable_HeightLabel
            _txtHeight.ReadOnly = True
            _txtHeight.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtHeight.MinimumWidth = 50
            dg.Columns.Add(_txtHeight)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

            Dim _txtCount As New DataGridViewTextBoxColumn
            _txtCount.Name = Prefix & "count"
            _txtCount.HeaderText = My.Settings.ItemTable_CountLabel
            _txtCount.ReadOnly = True
            _txtCount.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtCount.MinimumWidth = 50
            dg.Columns.Add(_txtCount)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dg.Columns(ColCount).Visible = False
            ColCount += 1

        End If

        ' qty is hidden while displayQty, with the same "quantity" header, is the one shown. Both
        ' always exist on every grid.
        Dim _txtQty As New DataGridViewTextBoxColumn
        _txtQty.Name = Prefix & "qty"
        _txtQty.HeaderText = "quantity"
        _txtQty.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        _txtQty.MinimumWidth = 50
        _txtQty.Visible = False
        dg.Columns.Add(_txtQty)
        dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColCount += 1

        Dim _txtDisplayQty As New DataGridViewTextBoxColumn
        _txtDisplayQty.Name = Prefix & "displayQty"
        _txtDisplayQty.HeaderText = "quantity"
        _txtDisplayQty.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        _txtDisplayQty.MinimumWidth = 50
        dg.Columns.Add(_txtDisplayQty)
        dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColCount += 1

        Dim _txtRate As New DataGridViewTextBoxColumn
        _txtRate.Name = Prefix & "rate"
        _txtRate.HeaderText = "rate_unit"
        _txtRate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        _txtRate.MinimumWidth = 50
        dg.Columns.Add(_txtRate)
        dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColCount += 1


        ' Prefix is non-empty only for dgManufacturedItems, so only that grid gets the
        ' "%_of_total_value" column. This shifts the amount column's index by one.
        If Prefix <> "" Then
            Dim _txtDisc As New DataGridViewTextBoxColumn
            _txtDisc.Name = Prefix & "discount"
            _txtDisc.HeaderText = "%_of_total_value"
            _txtDisc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            _txtDisc.MinimumWidth = 50
            dg.Columns.Add(_txtDisc)
            dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColCount += 1
        End If

        Dim _txtValue As New DataGridViewTextBoxColumn
        _txtValue.Name = Prefix & "value"
        _txtValue.HeaderText = "amount"
        _txtValue.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        _txtValue.MinimumWidth = 50
        ' IIf returns Object, which is converted to Boolean here. The result is True (read-only)
        ' for the unprefixed grid and False for the manufactured-items grid.
        _txtValue.ReadOnly = IIf(Prefix = "", True, False)
        dg.Columns.Add(_txtValue)
        dg.Columns(ColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColCount += 1

    End Sub

End Class
