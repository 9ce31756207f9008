' Splits the open company's SQLite database into two new database files at a date the user picks.
' One file covers the financial-year start to the day before that date, and the other runs from
' that date to now. Each calendar change runs calculateSplitCompanyDBs, which reads the
' financial-year start, refills the two parallel date lists and previews the file names. The split
' button then walks those lists, copying a template database per period, attaching it as destDb
' and filling it with period-filtered transactions, master data and recalculated balances. The
' lists must be filled by a valid date pick before a split can run, and one index describes one
' period in both lists.
Imports System.IO
Imports System.Data.SQLite
Public Class frmSplitCompany

    ''' <summary>
    ''' Combined with message codes in getErrorCode calls to build the ERRCODE text shown in this
    ''' form's error boxes.
    ''' </summary>
    Public Const SplitCompany_FormCode = 1050
    ''' <summary>
    ''' Start date of each period, index-paired with endDateArrayList; index 0 is the earliest
    ''' period. Filled by calculateSplitCompanyDBs and read by the split loop.
    ''' </summary>
    Private startDateArrayList As New ArrayList
    ''' <summary>
    ''' End date of each period, at the same index as its start in startDateArrayList; items are
    ''' always added to both lists together.
    ''' </summary>
    Private endDateArrayList As New ArrayList
    ''' <summary>
    ''' Rebuilds both period lists and the preview text for the currently selected split date,
    ''' reading the financial-year start from the file in txtFileName. If anything fails, the lists
    ''' stay empty and the preview reports zero files, which later makes the split button refuse to
    ''' run.
    ''' </summary>
    Private Sub calculateSplitCompanyDBs()
        Dim i As Integer = 0
        ' Count is evaluated once when the loop starts and index 0 is removed each pass, so both
        ' lists end up empty regardless of their size.
        For i = 0 To startDateArrayList.Count - 1
            startDateArrayList.RemoveAt(0)
            endDateArrayList.RemoveAt(0)
        Next

        txtDBNames.Text = ""
        ' With no file name the lists stay empty, so a later split attempt is rejected by the
        ' at-least-two-periods check.
        If txtFileName.Text = "" Then Exit Sub
        ' The preview below takes its base name and extension from the dialog's FileName, so the
        ' path is copied there first.
        OpenFileDialog1.FileName = txtFileName.Text

        Dim _AppDataHelper As New AppDataHelper()
        Try
            _AppDataHelper.openDatabase(txtFileName.Text)
            Dim finStartDate As Date
            Dim originalFinStartDate As Date
            ' getFinYr returns the stored financial-year start, converted here to a Date so it can
            ' be compared with the calendar value.
            finStartDate = _AppDataHelper.convertDateFromSqliteToDisplayFormat(_AppDataHelper.getFinYr())
            originalFinStartDate = finStartDate
            ' A zero-day difference means the split date equals the year start, which would leave
            ' the first period empty; throwing skips both additions, so the lists remain empty and
            ' only a log entry is written.
            If DateDiff(DateInterval.Day, finStartDate, calSplitFrom.Value) = 0 Then
                Throw New Exception("Selected date should be greater than begining of financial year of original company.")
            End If
            ' First period: financial-year start up to the day before the split date. Example:
            ' year start 1 April, split 1 October gives 1 April to 30 September.
            startDateArrayList.Add(finStartDate)
            endDateArrayList.Add(calSplitFrom.Value.AddDays(-1))


            ' Second period starts on the split date and ends at the current time, so the two
            ' periods meet without a gap or overlap.
            startDateArrayList.Add(calSplitFrom.Value)
            endDateArrayList.Add(Now)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on success and failure alike, so the database opened above is always closed
            ' before the preview is built.
            _AppDataHelper.closeDatabase()
        End Try

        ' The count comes from the end-date list; after a failure it is 0 and the loop below adds
        ' no names.
        txtDBNames.Text = "Total " & endDateArrayList.Count & " files will be created." & vbNewLine & ""
        Dim fileExt As String = ""
        Try
            ' If the extension cannot be read, a fixed backup extension is used instead so the
            ' preview still shows complete names.
            fileExt = Path.GetExtension(OpenFileDialog1.FileName)
        Catch
            fileExt = ".db_BookKeeper_Backup"
        End Try
        For i = 0 To endDateArrayList.Count - 1
            ' Each name is base name + "_from_" + start + "_to_" + end + extension, with dates in
            ' the SQLite text format. The split loop builds the same pattern from
            ' frmNewMainMenu.fname, so the preview matches the created files when txtFileName
            ' still holds that path, as Load sets it.
            txtDBNames.Text &= Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName) & "_" & _
                                "from_" & _AppDataHelper.convertDateFromDisplayToSqliteFormat(startDateArrayList(i)) & "_" & _
                                "to_" & _AppDataHelper.convertDateFromDisplayToSqliteFormat(endDateArrayList(i)) & _
                                fileExt & vbNewLine
        Next

    End Sub
    ''' <summary>
    ''' Ignored while the cancel button is hidden, which is how the split loop blocks closing during
    ''' its long run; the Exit menu item routes here too and is blocked the same way.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If cmdCancel.Visible = False Then Exit Sub
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the split after several guards, then creates one new database per period in index
    ''' order. Each pass reopens the source, copies the template file, attaches it as destDb and
    ''' fills it. Any exception stops further files from being made and suppresses the success
    ''' message, and the form closes either way.
    ''' </summary>
    Private Sub cmdSplitCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSplitCompany.Click
        ' allowDuplicateSplit is checked before anything else; when it is False the split is
        ' refused with an error box and nothing is touched.
        If allowDuplicateSplit = False Then
            MsgBox(convertToSecondryLanguage("1081") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1081", SplitCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' When checkCompanyFileExists returns False the form closes with a Cancel result instead
        ' of showing an error.
        If checkCompanyFileExists() = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        ' Answering No leaves before the cursor is changed, so no cursor reset is needed on this
        ' path.
        If MsgBox(convertToSecondryLanguage("1355"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then Exit Sub
        Dim isSuccess As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        ' At least two periods are required; fewer means calculateSplitCompanyDBs failed or never
        ' ran for a valid date.
        If startDateArrayList.Count <= 1 Then
            MsgBox(convertToSecondryLanguage("1356") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1356", SplitCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If txtFileName.Text = "" Then
            MsgBox(convertToSecondryLanguage("1357") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1357", SplitCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Hiding cancel makes cmdCancel_Click a no-op while the loop runs, because DoEvents in the
        ' loops below lets clicks be processed mid-split.
        cmdCancel.Visible = False
        Dim _AppDataHelper As New AppDataHelper()
        ' i counts periods from 1, so list entries are read at i - 1 and i = Count marks the last
        ' period.
        Dim i As Integer = 1
        Dim startDate As String = ""
        Dim endDate As String = ""
        Dim newCompanyFile As String = ""
        ' Cleared by any exception so the success box is not shown after a partial split.
        Dim showSuccessDlg As Boolean = True
        While i <= startDateArrayList.Count
            lblLog2.Text = "Creating " & i & " company file: (This may take up to 20 minutes)"
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            lblLog.Text = ""
            Try
                ' The source is reopened on each pass and closed in the Finally, so every period
                ' starts from a fresh open.
                _AppDataHelper.openDatabase(frmNewMainMenu.fname)
                OpenFileDialog1.FileName = frmNewMainMenu.fname
                Dim fileExt As String = ""
                Try
                    fileExt = Path.GetExtension(frmNewMainMenu.fname)
                Catch
                    fileExt = ".db_BookKeeper_Backup"
                End Try
                ' The new file goes in the source file's folder, named with the same from/to
                ' pattern as the preview.
                newCompanyFile = Path.Combine(Path.GetDirectoryName(OpenFileDialog1.FileName), _
                    Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName) & "_" & _
                                "from_" & _AppDataHelper.convertDateFromDisplayToSqliteFormat(startDateArrayList(i - 1)) & "_" & _
                                "to_" & _AppDataHelper.convertDateFromDisplayToSqliteFormat(endDateArrayList(i - 1)) & _
                    fileExt)
                ' Every new company starts as a copy of sample.db from myDocumentPath, so tables
                ' cleared below with DELETE are replacing rows that exist in that file.
                FileCopy(My.Forms.frmNewMainMenu.myDocumentPath + "\sample.db", newCompanyFile)

                startDate = _AppDataHelper.convertDateFromDisplayToSqliteFormat(startDateArrayList(i - 1))
                endDate = _AppDataHelper.convertDateFromDisplayToSqliteFormat(endDateArrayList(i - 1))

                ' Single quotes in the path are doubled so it stays a valid SQL string literal.
                ' From here on, destDb names write into the new file, while unqualified table
                ' names read from the source.
                _AppDataHelper.nativeInsertUpdateDelete("ATTACH DATABASE '" & newCompanyFile.Replace("'", "''") & "' AS destDb;", False, Nothing, False)
                ' BETWEEN is inclusive at both ends and compares the SQLite-format date text.
                ' Since the first period ends the day before the split, a voucher dated on the
                ' split day lands only in the second file.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.vouchers SELECT * FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)
                ProgressBar1.Value = 10
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.vouchers_all SELECT * FROM vouchers_all WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)
                ' salaryTransaction and audit_log have no date filter of their own here; they are
                ' chosen by voucher ids whose voucher falls in the period.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDB.salaryTransaction SELECT * FROM salaryTransaction WHERE s_v_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDB.audit_log SELECT * FROM audit_log WHERE v_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                ProgressBar1.Value = 20
                ' The template's company row is replaced by the source's, then fin_yr is moved to
                ' the period start so each new file's year begins with its own period.
                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.company;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.company SELECT * FROM company;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("UPDATE destDb.company SET fin_yr = '" & startDate & "';", False, Nothing, True)
                ' The full chart of accounts is copied; its balances are then overwritten per
                ' account in the loop below.
                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.account_detail", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.account_detail SELECT * FROM account_detail;", False, Nothing, True)
                ProgressBar1.Value = 30

                ' The sized array is replaced by the list returned from getAccountList; the loop
                ' treats the first empty name as the end of the list.
                Dim accList(MAX_ACCOUNT_NAMES) As String
                accList = _AppDataHelper.getAccountList()
                Dim opBal As Decimal = 0
                Dim clBal As Decimal = 0

                For Each accname In accList

                    ' Lets the form repaint the progress bar and labels during what can be a long
                    ' loop.
                    Application.DoEvents()
                    If accname = "" Then Exit For
                    ' Both balances are computed from the source database: the opening balance at
                    ' the period start and the closing balance at the period end.
                    opBal = _AppDataHelper.getOpeningOrClosingBalanceGivenDate(accname, startDate, "", True, True)
                    clBal = _AppDataHelper.getOpeningOrClosingBalanceGivenDate(accname, "", endDate, False, True)

                    ' Parameters keep account names containing quotes from breaking the statement.
                    Dim sql As String = "UPDATE destDb.account_detail SET " & _
                                    "op_bal=@opBal, " & _
                                    "cl_bal=@clBal " & _
                                    "WHERE aname=@accName;"
                    Dim cmd As New SQLiteCommand
                    With cmd
                        .CommandText = sql
                        .Parameters.AddWithValue("@opBal", opBal)
                        .Parameters.AddWithValue("@clBal", clBal)
                        .Parameters.AddWithValue("@accName", accname)
                    End With

                    Dim isSuccess1 As Boolean = _AppDataHelper.nativeInsertUpdateDelete("", False, cmd, True)
                    lblLog.Text = "copying: " & accname
                Next

                ProgressBar1.Value = 40
                ' Every account in the new file is stamped as created on the period start.
                _AppDataHelper.nativeInsertUpdateDelete("UPDATE destDb.account_detail SET date_created = '" & startDate & "';", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.item_measure SELECT * FROM item_measure;", False, Nothing, True)
                ' Category and subcategory rows with id '1' are not copied from the source.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.item_category SELECT * FROM item_category where category_id!='1';", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.item_subcategory SELECT * FROM item_subcategory where subcategory_id!='1';", False, Nothing, True)

                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.units_measure;", False, Nothing, True)
                ' Only the listed columns are copied, so any other units_measure column in destDb
                ' gets its default.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.units_measure (units_name, symbol, uqc, isSimpleUnit, second_unit, conversion) SELECT units_name, symbol, uqc, isSimpleUnit, second_unit, conversion FROM units_measure;", False, Nothing, True)

                ' Purchases and sales use explicit column lists so source rows map to the
                ' destination's columns by position, limited to the period's dates.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.purchases SELECT p_v_id, v_id, date, item, cost_per_unit, units,discount,scheme_name,desc,w_name, mrp, batch, brand, mfg_date, exp_date, size, srno, weight, height, count, qty1, qty_type, qty2, rate1, rate_type, rate_unit, rate2, rate_inc_tax, rate_int_currency, rate_local_currency FROM purchases WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.sales SELECT s_v_id, v_id, date, item, sp_per_unit, units,discount,scheme_name,desc,w_name, mrp, batch, brand, mfg_date, exp_date, size, srno, weight, height, count, qty1, qty_type, qty2, rate1, rate_type, rate_unit, rate2, rate_inc_tax, rate_int_currency, rate_local_currency FROM sales WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)

                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.warehouse;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.warehouse SELECT * FROM warehouse;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDB.employee SELECT * FROM employee ;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDB.salary SELECT * FROM salary ;", False, Nothing, True)

                ProgressBar1.Value = 50
                ' For later periods, stock held at the period start is carried in as opening
                ' purchase rows with v_id -1. The first period instead copies the source's
                ' existing opening rows in the Else branch.
                If i > 1 Then
                    Dim invList(MAX_INV_LIST) As String
                    invList = _AppDataHelper.getInventoryItemsList(False)

                    Dim dt As New DataTable
                    ' Batch-wise stock is loaded only for companies without warehouses that have
                    ' batch/expiry enabled; otherwise dt stays empty.
                    If _AppDataHelper.isWarehouse() = False And My.Settings.ItemTable_EnableBatchExpiry Then
                        Dim reader As SQLiteDataReader = Nothing
                        reader = _AppDataHelper.getItemUnitsLeftBatchWise(startDate, False, "", "", "", "")
                        dt.Load(reader)
                    End If
                    ' Makes the item filter in dt.Select match item names exactly, including
                    ' letter case.
                    dt.CaseSensitive = True

                    For Each item In invList

                        Application.DoEvents()
                        If item = "" Then Exit For
                        Dim invQty As Decimal = _AppDataHelper.getItemUnitsLeft(item, startDate, True, "")
                        Dim totalInvVal As Decimal = _AppDataHelper.getItemInvValue(item, startDate, True)
                        Dim costPerUnit As Decimal = 0
                        ' Average cost is total value divided by quantity, e.g. value 500 over 20
                        ' units gives 25; zero quantity sets cost to 0 instead of dividing by
                        ' zero.
                        If invQty = 0 Then costPerUnit = 0 Else costPerUnit = totalInvVal / invQty
                        ' Opening rows are dated the day before the period start, e.g. start 1
                        ' October gives 30 September, keeping them outside the period's BETWEEN
                        ' ranges.
                        Dim newDate As String = _AppDataHelper.substractADay(startDate)
                        ' Companies without warehouses, and items with no stock, take this branch;
                        ' warehouse companies with stock get one row per warehouse in the Else.
                        If _AppDataHelper.isWarehouse() = False Or invQty = 0 Then
                            ' With batch/expiry on and stock present, one opening row is written
                            ' per batch row from dt, each using the item's average cost and that
                            ' batch's stockAvl as units.
                            If My.Settings.ItemTable_EnableBatchExpiry And invQty <> 0 Then
                                Dim selectedRows() As DataRow = dt.Select("item='" & item.Replace("'", "''") & "'")
                                For Each dr As DataRow In selectedRows
                                    Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units, batch, brand, mfg_date, exp_date, size, srno, weight, height, count) VALUES (-1,@_date,@item,@costPerUnit,@units,@batch,@brand,@mfg_date,@exp_date,@size,@srno,@weight,@height,@count);"
                                    Dim cmd As New SQLiteCommand
                                    With cmd
                                        .CommandText = sql
                                        .Parameters.AddWithValue("@_date", newDate)
                                        .Parameters.AddWithValue("@item", convertWritableString(item))
                                        .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                        .Parameters.AddWithValue("@units", convertWritableNumber(dr("stockAvl")))
                                        ' IIf evaluates both branches, but ToString on a DBNull
                                        ' returns an empty string, so null columns pass through as
                                        ' DBNull without an exception.
                                        .Parameters.AddWithValue("@batch", IIf(IsDBNull(dr("batch")), DBNull.Value, dr("batch").ToString))
                                        .Parameters.AddWithValue("@brand", IIf(IsDBNull(dr("brand")), DBNull.Value, dr("brand").ToString))
                                        .Parameters.AddWithValue("@mfg_date", IIf(IsDBNull(dr("mfg_date")), DBNull.Value, dr("mfg_date").ToString))
                                        .Parameters.AddWithValue("@exp_date", IIf(IsDBNull(dr("exp_date")), DBNull.Value, dr("exp_date").ToString))
                                        .Parameters.AddWithValue("@size", IIf(IsDBNull(dr("size")), DBNull.Value, dr("size").ToString))
                                        .Parameters.AddWithValue("@srno", IIf(IsDBNull(dr("srno")), DBNull.Value, dr("srno").ToString))
                                        .Parameters.AddWithValue("@weight", IIf(IsDBNull(dr("weight")), DBNull.Value, dr("weight").ToString))
                                        .Parameters.AddWithValue("@Height", IIf(IsDBNull(dr("height")), DBNull.Value, dr("height").ToString))
                                        .Parameters.AddWithValue("@count", IIf(IsDBNull(dr("count")), DBNull.Value, dr("count").ToString))

                                    End With
                                    Dim isSuccess1 As Boolean = _AppDataHelper.nativeInsertUpdateDelete("", False, cmd, True)
                                Next
                            Else
                                ' Single opening row for the whole quantity; also reached when
                                ' invQty is 0, which writes a zero-unit row at cost 0.
                                Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units) VALUES (-1,@_date,@item,@costPerUnit,@units);"
                                Dim cmd As New SQLiteCommand
                                With cmd
                                    .CommandText = sql
                                    .Parameters.AddWithValue("@_date", newDate)
                                    .Parameters.AddWithValue("@item", convertWritableString(item))
                                    .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                    .Parameters.AddWithValue("@units", convertWritableNumber(invQty))
                                End With
                                Dim isSuccess1 As Boolean = _AppDataHelper.nativeInsertUpdateDelete("", False, cmd, True)

                            End If
                        Else
                            Dim reader As SQLiteDataReader = Nothing
                            ' One pass over all warehouses per item, asking the stock left in each
                            ' as of the day before the period start; warehouses with zero stock
                            ' get no row.
                            _AppDataHelper.getWarehouseTable(reader, True)
                            While reader.Read
                                Dim qty As Decimal = 0
                                qty = _AppDataHelper.getItemUnitsLeft(item, newDate, False, reader("w_name"))
                                If qty <> 0 Then
                                    Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units, w_name) VALUES (-1,@_date,@item,@costPerUnit,@units,@w_name);"
                                    Dim cmd As New SQLiteCommand
                                    With cmd
                                        .CommandText = sql
                                        .Parameters.AddWithValue("@_date", newDate)
                                        .Parameters.AddWithValue("@item", convertWritableString(item))
                                        .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                        .Parameters.AddWithValue("@units", qty)
                                        .Parameters.AddWithValue("@w_name", reader("w_name"))
                                    End With
                                    Dim isSuccess1 As Boolean = _AppDataHelper.nativeInsertUpdateDelete("", False, cmd, True)
                                End If
                            End While
                            ' The warehouse reader is opened and closed once per item.
                            reader.Close()

                        End If

                        lblLog.Text = "copying: " & item
                    Next
                Else
                    ' First period only: copies the source's opening-stock rows, which have v_id
                    ' -1 and are dated the day before the financial-year start.
                    Dim sql5 As String = "INSERT INTO destDb.purchases SELECT p_v_id, v_id, date, item, cost_per_unit, units,discount,scheme_name,desc,w_name, mrp, batch, brand, mfg_date, exp_date, size, srno, weight, height, count, qty1, qty_type, qty2, rate1, rate_type, rate_unit, rate2, rate_inc_tax, rate_int_currency, rate_local_currency FROM purchases WHERE v_id='-1' AND date = '" & _AppDataHelper.substractADay(startDate) & "';"
                    _AppDataHelper.nativeInsertUpdateDelete(sql5, False, Nothing, True)
                End If

                ProgressBar1.Value = 60
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.tax SELECT * FROM tax;", False, Nothing, True)
                ' Tax lines follow their vouchers, selected by voucher_id within the period.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.voucher_tax SELECT * FROM voucher_tax WHERE voucher_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)

                ' Bills and bill receipts/payments are copied whole, without a date filter.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.bill SELECT * FROM bill;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.bill_receipt_payment SELECT * FROM bill_receipt_payment;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.combined_vouchers SELECT * FROM combined_vouchers WHERE v_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.po_so_vouchers SELECT * FROM po_so_vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.po_so_item SELECT * FROM po_so_item WHERE v_id IN (SELECT v_id FROM po_so_vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.po_so_tax SELECT * FROM po_so_tax WHERE v_id IN (SELECT v_id FROM po_so_vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.service SELECT * FROM service;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.service_sales SELECT * FROM service_sales WHERE v_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.reference_docs SELECT * FROM reference_docs WHERE v_id IN (SELECT v_id FROM vouchers WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "');", False, Nothing, True)
                ' A second reference_docs copy takes rows whose v_id matches an item name in
                ' item_measure, unlike the voucher-filtered copy above.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.reference_docs SELECT * FROM reference_docs WHERE v_id IN (SELECT item FROM item_measure);", False, Nothing, True)

                ProgressBar1.Value = 70

                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.settings;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.settings SELECT * FROM settings;", False, Nothing, True)
                ' Settings come from the source, but pdc_date is set to today's date.
                _AppDataHelper.nativeInsertUpdateDelete("UPDATE destDb.settings SET pdc_date = '" & _AppDataHelper.convertDateFromDisplayToSqliteFormat(Now()) & "'", False, Nothing, True)

                ProgressBar1.Value = 80
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.passwords SELECT * FROM passwords;", False, Nothing, True)
                ' inventory_pref is set again from the source's settings row after the whole-table
                ' copy above.
                _AppDataHelper.nativeInsertUpdateDelete("UPDATE destDb.settings SET inventory_pref = (select inventory_pref from settings);", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.stock", False, Nothing, True)
                ' Only stock name, date and closing balance are copied, and only for dates inside
                ' the period.
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.stock (stock_name,date,cl_bal) SELECT stock_name,date,cl_bal FROM stock WHERE date BETWEEN '" & startDate & "' AND '" & endDate & "';", False, Nothing, True)
                ProgressBar1.Value = 90
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.tax_group SELECT * FROM tax_group;", False, Nothing, True)
                ' Recurring vouchers go only into the last file, then are trimmed to those whose
                ' voucher exists in that file.
                If i = startDateArrayList.Count Then
                    _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.recurring_vouchers SELECT * FROM recurring_vouchers;", False, Nothing, True)
                    _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.recurring_vouchers WHERE v_id NOT IN (SELECT v_id FROM destDb.vouchers);", False, Nothing, True)
                End If
                ' Replacing destDb's sqlite_sequence with the source's makes AUTOINCREMENT ids in
                ' the new file continue after the source's highest values.
                _AppDataHelper.nativeInsertUpdateDelete("DELETE FROM destDb.sqlite_sequence;", False, Nothing, True)
                _AppDataHelper.nativeInsertUpdateDelete("INSERT INTO destDb.sqlite_sequence SELECT * FROM sqlite_sequence;", False, Nothing, True)

                ' For later periods, opening balances are zeroed for accounts whose group (read
                ' from the source's groups table) has a g_post of pl_d, pl_c, t_d or t_c. The
                ' Profit & Loss A/c then gets the first period's net result as its opening
                ' balance.
                If i > 1 Then
                    _AppDataHelper.nativeInsertUpdateDelete("update destDb.account_detail set op_bal=0 where a_type in (select g_name from groups where g_post in('pl_d','pl_c','t_d','t_c'));", False, Nothing, True)

                    Dim finYr As String = _AppDataHelper.convertDateFromDisplayToSqliteFormat(CType(_AppDataHelper.getFinYr(), DateTime))
                    ' Index 1 holds the second period's start, so one day earlier is the first
                    ' period's end, e.g. split 1 October gives 30 September.
                    Dim firstPeriodEnd As Date = startDateArrayList(1)
                    firstPeriodEnd = firstPeriodEnd.AddDays(-1)
                    Dim day2 As String = _AppDataHelper.convertDateFromDisplayToSqliteFormat(firstPeriodEnd.Date)
                    ' Inventory values at the year start and at the first period's end are passed
                    ' to computeNetProfitOrLoss alongside that date range.
                    Dim totalInvVal1 As Decimal = _AppDataHelper.getInvValue(finYr, True)
                    Dim totalInvVal2 As Decimal = _AppDataHelper.getInvValue(day2, False)
                    Dim proftLoss As Decimal = _AppDataHelper.computeNetProfitOrLoss(finYr, _AppDataHelper.convertDateFromSqliteToDisplayFormat(day2), True, totalInvVal1, totalInvVal2)
                    Dim cmdProfitLoss As New SQLiteCommand
                    cmdProfitLoss.CommandText = "update destDb.account_detail set op_bal=@opBal where aname='Profit & Loss A/c';"
                    cmdProfitLoss.Parameters.AddWithValue("@opBal", proftLoss)
                    _AppDataHelper.nativeInsertUpdateDelete("", False, cmdProfitLoss, True)

                End If

                ProgressBar1.Value = 100

            Catch ex As Exception
                ' Stops the loop; files already written, including one partly filled on this pass,
                ' stay on disk.
                showSuccessDlg = False
                Dim log1 As New LogFile
                log1.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
                Exit While
            Finally
                _AppDataHelper.closeDatabase()
            End Try

            i = i + 1
        End While
        ' Resets the progress display after the loop ends, whether it finished or stopped on an
        ' error.
        ProgressBar1.Value = 100
        ProgressBar1.Visible = False
        lblLog.Text = ""
        lblLog2.Text = ""
        If showSuccessDlg Then
            MsgBox(convertToSecondryLanguage("1358"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        End If

        ' Cancel is shown again first, otherwise the following cmdCancel_Click call would return
        ' at once and the form would stay open.
        cmdCancel.Visible = True
        cmdCancel_Click(sender, e)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' F1 opens the split-company topic in the help file.
    ''' </summary>
    Private Sub frmSplitCompany_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "split_company_help.htm")
    End Sub

    ''' <summary>
    ''' Checks permissions, fills the file name from the main menu and limits the calendar to the
    ''' financial-year start through today.
    ''' </summary>
    Private Sub frmSplitCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke so it runs after the Load handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        txtFileName.Text = frmNewMainMenu.fname
        ' Stays at Now if reading the financial year fails, which limits the calendar to today
        ' only.
        Dim finStartDate As Date = Now

        Dim _AppDataHelper As New AppDataHelper()
        Try
            _AppDataHelper.openDatabase("")
            finStartDate = _AppDataHelper.convertDateFromSqliteToDisplayFormat(_AppDataHelper.getFinYr())
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            _AppDataHelper.closeDatabase()
        End Try
        loadControlsLanguage(Me)
        ' MinDate blocks dates before the year start in the picker; the year-start date itself is
        ' still allowed and is rejected later by calculateSplitCompanyDBs.
        calSplitFrom.MinDate = finStartDate
        calSplitFrom.MaxDate = Now.Date
    End Sub

    Private Sub frmSplitCompany_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, , True)
    End Sub

    Private Sub calSplitFrom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calSplitFrom.KeyDown
        ' Enter only moves focus to the split button; it does not start the split.
        If e.KeyCode = Keys.Enter Then
            cmdSplitCompany.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every date change rebuilds the period lists and preview, so a split always uses the periods
    ''' of the date currently shown.
    ''' </summary>
    Private Sub calSplitFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calSplitFrom.ValueChanged
        calculateSplitCompanyDBs()
    End Sub
End Class
