' Copies the open company database into a new file that starts as a copy of sample.db. The copy
' carries over master data, settings, employees and salaries, and can optionally carry balances
' forward as on a chosen date. Load fills in the source path from frmNewMainMenu.fname, proposes a
' desktop destination and limits the calendar to the span from the start of the financial year's
' first month up to today. The create handler checks flags and inputs, opens the source through
' AppDataHelper and attaches the destination as destDb. It then empties and refills each destDb
' table with INSERT ... SELECT. Finally it walks every account to write op_bal/cl_bal and every
' item to write opening purchase rows with v_id -1. The check boxes decide which account groups
' and items get balances, while the labels and progress bar report each stage.
Imports System.Data.SQLite
Public Class frmCreateDuplicateCompany
    ''' <summary>
    ''' Passed to getErrorCode with a message number so each message box shows an error code tied to
    ''' this form.
    ''' </summary>
    Public Const CreateDuplicateCompany_FormCode As Integer = 1006

    Private Sub chkSetOpeningBalances_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSetOpeningBalances.CheckedChanged
        ' The as-on panel is visible only while opening balances are requested.
        If chkSetOpeningBalances.Checked Then
            panelAsOn.Visible = True
        Else
            panelAsOn.Visible = False
        End If
    End Sub

    ''this event is redirected to the help htm file
    Private Sub frmCreateDuplicateCompany_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "duplicate_company_help.htm")
    End Sub

    Private Sub frmCreateDuplicateCompany_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When permission is refused, the form hides and closes, and Dispose is queued with
        ' BeginInvoke so it runs after Load has returned rather than inside it.
        If AppUserPermissions.checkPermisions(Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        adjustForm(Me, False, True)
        ' The source is whatever file the main menu currently holds as its company file.
        txtSourceDB.Text = frmNewMainMenu.fname

        ''set default location and name for duplicate file
        Dim sourceFileName As String = FileIO.FileSystem.GetName(txtSourceDB.Text)
        Dim sourceFileWithoutExtension As String = System.IO.Path.GetFileNameWithoutExtension(sourceFileName)
        ' GetName takes only the file name from the source path. For a source of C:\data\shop.db,
        ' the proposal is shop-duplicate.db_BookKeeper_Backup on the user's desktop.
        Dim destinationFileName As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), sourceFileWithoutExtension & "-duplicate.db_BookKeeper_Backup")
        txtDuplicateDB.Text = destinationFileName

        ''set minimum date for calendar control
        Dim date1 As Date = Now
        ' date1 starts as today, so if reading the financial year fails, the calendar minimum
        ' falls back to the first of the current month.
        Dim q As New AppDataHelper
        Dim ex As Exception
        Dim lf As LogFile
        Try
            q.openDatabase("")

            ' getFinYr returns the financial-year start in the database's text format, and it is
            ' converted here to a Date for the calendar.
            date1 = q.convertDateFromSqliteToDisplayFormat(q.getFinYr)
        Catch ex
            lf = New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' closeDatabase runs in Finally so the source connection is released whether or not
            ' the year could be read.
            q.closeDatabase()
        End Try
        ' The minimum is pinned to day 1 of the financial year's starting month, and the maximum
        ' is today, so no future as-on date can be picked.
        calAsOn.MinDate = New Date(date1.Year, date1.Month, 1)
        calAsOn.MaxDate = Now

        loadControlsLanguage(Me)

        chkSetOpeningBalances.Focus()

        ' Progress labels start empty and the bar stays hidden until a duplicate run begins.
        lblLog2.Text = ""
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0
        lblLog.Text = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel is hidden while copying. This guard makes both the button and the Exit menu,
        ' which routes here, do nothing until the run ends.
        If cmdCancel.Visible = False Then Exit Sub
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdBrowseSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseSave.Click
        ' The filter offers both the backup extension proposed on load and plain .db.
        SaveFileDialog1.Filter = "Book Keeper company database|*.db_BookKeeper_Backup;*.db"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtDuplicateDB.Text = SaveFileDialog1.FileName
            cmdCreateDuplicate.Focus()
        End If
    End Sub

    Private Sub cmdCreateDuplicate_Click(sender As System.Object, e As System.EventArgs) Handles cmdCreateDuplicate.Click
        ' The global allowDuplicateSplit flag must be true. Otherwise message 1081 is shown and
        ' nothing else happens.
        If Not allowDuplicateSplit Then
            MsgBox(convertToSecondryLanguage("1081") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1081", CreateDuplicateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        ' If checkCompanyFileExists reports false, the form closes with a Cancel result instead of
        ' copying.
        If Not checkCompanyFileExists() Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' Both paths must be non-empty. Each is a plain comparison, so the non-short-circuit Or
        ' has no side effects.
        If txtSourceDB.Text = "" Or txtDuplicateDB.Text = "" Then
            MsgBox(convertToSecondryLanguage("1082") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1082", CreateDuplicateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim abort As Boolean = False
        Dim finyr As String = ""
        Dim asOn As String = "'"
        Dim setOpeningBalances As Boolean = False
        Dim AllAreSansBom As Boolean = False

        ' Hiding Cancel matters because DoEvents is called inside the loops below. UI clicks can
        ' still arrive, and the hidden state makes cmdCancel_Click ignore them.
        cmdCancel.Visible = False

        lblLog2.Text = "Creating duplicate company file: (This may take up to 20 minutes)"
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        lblLog.Text = ""

        ''create the duplicate sqlite file from sample
        frmNewMainMenu.fname = txtSourceDB.Text ''change main door db file to point to source

        Dim q As New AppDataHelper

        q.openDatabase("")
        Try
            ' finyr and asOn are both year-month-day text of fixed width, so the ordinal
            ' String.Compare below orders them the same way as dates.
            finyr = q.getFinYr
            asOn = q.convertDateFromDisplayToSqliteFormat(calAsOn.Value)
            setOpeningBalances = chkSetOpeningBalances.Checked
            ''check that date chosen is not earlier than start of fin year
            If setOpeningBalances Then
                ' An as-on date earlier than the financial-year start is rejected with message
                ' 1083. abort then skips the copy while the Finally still cleans up.
                If String.Compare(asOn, finyr) < 0 Then
                    MsgBox(convertToSecondryLanguage("1083") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1083", CreateDuplicateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    abort = True
                End If
            End If

            If Not abort Then

                ' Mid(finyr, 5, 3) takes the "-MM" part of the source year start. With a start
                ' month of 04 and current year Y, this gives "Y-04-01". If today sorts before
                ' that, the current financial year began last calendar year, so a year is
                ' subtracted.
                Dim duplicateFinYr As String = Now.Year & Mid(finyr, 5, 3) & "-01"
                If String.Compare(q.convertDateFromDisplayToSqliteFormat(Now), duplicateFinYr) < 0 Then
                    ''meaning that current financial year extends into next calendar year
                    duplicateFinYr = q.substractAYear(duplicateFinYr)
                End If
                If setOpeningBalances Then
                    ' With opening balances, the new financial year instead starts on the first of
                    ' the as-on month: the value returned for calAsOn gets "-01" appended.
                    duplicateFinYr = q.convertDateFromDisplayToSqliteFormatAndReturnMonth(calAsOn.Value) & "-01"
                End If

                Dim destFname As String = txtDuplicateDB.Text

                ProgressBar1.Value = 10
                lblLog.Text = "Creating company: " & destFname
                ' The destination begins as a copy of sample.db from the document folder, so it
                ' already has the full schema. Tables are emptied and refilled below.
                FileCopy(frmNewMainMenu.myDocumentPath & "\" & "sample.db", destFname)

                Dim attachCmd As New SQLiteCommand
                With attachCmd
                    ' ATTACH exposes the destination file as destDb on the same connection. This
                    ' lets each INSERT ... SELECT copy across files in one statement, so it must
                    ' run before any destDb statement.
                    .CommandText = "ATTACH DATABASE @destFname AS destDb;"
                    .Parameters.AddWithValue("@destFname", destFname)
                End With
                q.nativeInsertUpdateDelete("", False, attachCmd, False)

                ProgressBar1.Value = 20
                lblLog.Text = "Copying items"
                'item_measure
                q.nativeInsertUpdateDelete("DELETE FROM destDb.item_measure;", False, Nothing, True)
                q.nativeInsertUpdateDelete("DELETE FROM destDb.item_category;", False, Nothing, True)
                q.nativeInsertUpdateDelete("DELETE FROM destDb.item_subcategory;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.item_measure SELECT * FROM item_measure;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.item_category SELECT * FROM item_category;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.item_subcategory SELECT * FROM item_subcategory;", False, Nothing, True)

                ProgressBar1.Value = 20
                lblLog.Text = "Copying units"
                q.nativeInsertUpdateDelete("DELETE FROM destDb.units_measure;", False, Nothing, True)
                ' Unlike the other copies, units use an explicit column list, so any destination
                ' column not named takes its default value.
                q.nativeInsertUpdateDelete("INSERT INTO destDb.units_measure (units_name, symbol, uqc, isSimpleUnit, second_unit, conversion) SELECT units_name, symbol, uqc, isSimpleUnit, second_unit, conversion FROM units_measure;", False, Nothing, True)

                ProgressBar1.Value = 30
                lblLog.Text = "Copying taxes"
                'tax
                q.nativeInsertUpdateDelete("DELETE FROM destDb.tax;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.tax SELECT * FROM tax;", False, Nothing, True)

                ProgressBar1.Value = 30
                lblLog.Text = "Copying services"
                q.nativeInsertUpdateDelete("DELETE FROM destDb.service;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.service SELECT * FROM service;", False, Nothing, True)

                q.nativeInsertUpdateDelete("DELETE FROM destDb.company;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.company SELECT * FROM company;", False, Nothing, True)
                ' The company row is copied as is, then its fin_yr is overwritten with the start
                ' computed above.
                q.nativeInsertUpdateDelete("UPDATE destDb.company SET fin_yr = '" & duplicateFinYr & "';", False, Nothing, True)

                ProgressBar1.Value = 40
                lblLog.Text = "Copying accounts"
                q.nativeInsertUpdateDelete("DELETE FROM destDb.account_detail;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.account_detail SELECT * FROM account_detail;", False, Nothing, True)

                ProgressBar1.Value = 50
                lblLog.Text = "Copying settings"
                q.nativeInsertUpdateDelete("DELETE FROM destDb.settings;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDb.settings SELECT * FROM settings;", False, Nothing, True)
                ' The copied settings get pdc_date reset to today in the database's date format.
                q.nativeInsertUpdateDelete("UPDATE destDb.settings SET pdc_date = '" & q.convertDateFromDisplayToSqliteFormat(Now) & "';", False, Nothing, True)

                ' passwords, and later tax_group, employee and salary, are appended without first
                ' deleting from destDb, so they add to whatever the sample already holds.
                q.nativeInsertUpdateDelete("INSERT INTO destDb.passwords SELECT * FROM passwords;", False, Nothing, True)

                ''set the date of account created according to the setOpeningBalances variable
                If setOpeningBalances Then
                    ' Every copied account gets the same creation date: the as-on date when
                    ' balances are carried, otherwise the new financial-year start.
                    q.nativeInsertUpdateDelete("UPDATE destDb.account_detail SET date_created = '" & asOn & "';", False, Nothing, True)
                Else
                    q.nativeInsertUpdateDelete("UPDATE destDb.account_detail SET date_created = '" & duplicateFinYr & "';", False, Nothing, True)
                End If

                ProgressBar1.Value = 60
                lblLog.Text = "Copying accounts"
                Dim allAccounts(MAX_ACCOUNT_NAMES) As String
                ' The fixed-size array is replaced by the list returned from getAccountList. The
                ' loop treats the first empty name as the end of that list.
                allAccounts = q.getAccountList()
                Dim currentMonth As String = q.getSqliteCurrentMonth()
                Dim balanceAsonDate As Decimal = 0
                For Each accName As String In allAccounts
                    If accName = "" Then
                        Exit For
                    End If
                    ' DoEvents keeps the form painting during long runs of per-account updates.
                    Application.DoEvents()

                    balanceAsonDate = 0

                    ' Without opening balances, every account is reset to a zero opening and
                    ' closing balance.
                    If Not setOpeningBalances Then
                        Dim accCmd As New SQLiteCommand
                        With accCmd
                            ' InvariantCulture keeps a '.' decimal separator in the SQL literal
                            ' whatever the user's locale, so 1234.5 is written as 1234.5 and not
                            ' 1234,5.
                            .CommandText = "UPDATE destDb.account_detail SET op_bal=" & balanceAsonDate.ToString(Globalization.CultureInfo.InvariantCulture) & ", cl_bal= " & balanceAsonDate.ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE aname=@aname;"
                            .Parameters.AddWithValue("@aname", accName)
                        End With
                        q.nativeInsertUpdateDelete("", False, accCmd, True)
                    Else
                        ''get balance as on date
                        Dim canCopyBalance As Boolean = False
                        Dim accType As String = q.getAccountType(accName)
                        ' Accounts fall into three groups by type: debtors/creditors, the
                        ' income/expense/purchase/sale types, and everything else. Each group
                        ' carries its balance only if its own check box is ticked; otherwise it
                        ' gets zero.
                        If accType = "Sundry Debtors" OrElse accType = "Sundry Creditors" Then
                            If chkCopyBalanceOfCustomerSupplier.Checked Then
                                canCopyBalance = True
                            End If
                        ElseIf accType = "Purchases A/C" _
                                        OrElse accType = "Purchases Return" _
                                        OrElse accType = "Sales A/C" _
                                        OrElse accType = "Sales Return" _
                                        OrElse accType = "Direct Expenses" _
                                        OrElse accType = "Indirect Expenses" _
                                        OrElse accType = "Misc. Expenses" _
                                        OrElse accType = "Direct Income" _
                                        OrElse accType = "Indirect Income" _
                                        OrElse accType = "Misc. Income" Then
                            If chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.Checked Then
                                canCopyBalance = True
                            End If
                        Else
                            If chkCopyBalancesOfOtherAccounts.Checked Then
                                canCopyBalance = True
                            End If
                        End If
                        If canCopyBalance Then
                            ''SET balance as on date ==> we will use op_balance because closing balance is calculated as credit - debit + op_balance
                            balanceAsonDate = q.getOpeningOrClosingBalanceGivenDate(accName, "", q.substractADay(asOn), False, True)
                        End If

                        Dim accCmd As New SQLiteCommand
                        With accCmd
                            ' op_bal and cl_bal get the same value because the new file has no
                            ' transactions yet for the account.
                            .CommandText = "UPDATE destDb.account_detail SET op_bal=" & balanceAsonDate.ToString(Globalization.CultureInfo.InvariantCulture) & ", cl_bal= " & balanceAsonDate.ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE aname=@aname;"
                            .Parameters.AddWithValue("@aname", accName)
                        End With
                        q.nativeInsertUpdateDelete("", False, accCmd, True)
                        lblLog.Text = "Copying account: " & accName
                    End If
                Next

                ProgressBar1.Value = 70
                lblLog.Text = "Copying items"
                ' Warehouses are copied before item stock so the w_name values written into
                ' purchases below exist in destDb.
                q.nativeInsertUpdateDelete("DELETE FROM destDb.warehouse;", False, Nothing, True) ''delete warehouses
                q.nativeInsertUpdateDelete("INSERT INTO destDb.warehouse SELECT * FROM warehouse;", False, Nothing, True) ''copy warehouses from source db

                Dim allItems(MAX_INV_LIST) As String
                allItems = q.getInventoryItemsList(False)
                Dim allItemsTable As New DataTable
                ' Batch-wise stock is loaded only for a non-warehouse company with batch/expiry
                ' enabled. Otherwise the table stays empty and the per-item Select finds no rows.
                If Not q.isWarehouse() And My.Settings.ItemTable_EnableBatchExpiry Then
                    allItemsTable.Load(q.getItemUnitsLeftBatchWise(asOn, False, "", "", "", ""))
                End If
                ' Case-sensitive matching makes the item filter below match only the exact item
                ' name.
                allItemsTable.CaseSensitive = True
                For Each itm As String In allItems
                    If itm = "" Then
                        Exit For
                    End If
                    lblLog.Text = "Copying item: " & itm
                    Application.DoEvents()
                    Dim costPerUnit As Decimal = 0
                    Dim unitsLeft As Decimal = 0
                    Dim amount As Decimal = 0
                    If chkCopyBalancesOfInventoryItems.Checked Then
                        ' Stock and value are read as on the as-on date, and cost per unit is
                        ' their average. For example, 40 units worth 1000 give 25 per unit. Zero
                        ' units gives a cost of 0 instead of a division by zero.
                        unitsLeft = q.getItemUnitsLeft(itm, asOn, True, "")
                        amount = q.getItemInvValue(itm, asOn, True)

                        If unitsLeft = 0 Then
                            costPerUnit = 0
                        Else
                            costPerUnit = amount / unitsLeft
                        End If
                    Else
                        unitsLeft = 0
                        costPerUnit = 0
                    End If

                    Dim purchaseDate As String = ""
                    ' The opening purchase is dated the day before the as-on date when stock is
                    ' carried, otherwise the day before the new financial-year start, so it comes
                    ' before any entry in the new year.
                    If chkCopyBalancesOfInventoryItems.Checked Then
                        purchaseDate = q.substractADay(asOn)
                    Else
                        purchaseDate = q.substractADay(duplicateFinYr)
                    End If
                    ' A warehouse company with non-zero stock gets one purchase per warehouse.
                    ' Every other case gets total-stock rows. Since unitsLeft is 0 when inventory
                    ' is unchecked, that case always takes this first branch.
                    If Not q.isWarehouse() OrElse unitsLeft = 0 Then
                        ''non warehouse company OR warehouse company which does not have this item in any warehouse must be shown with total stock
                        If My.Settings.ItemTable_EnableBatchExpiry AndAlso unitsLeft <> 0 Then
                            ''enable batch is on
                            Dim rows() As DataRow = allItemsTable.Select("item='" & itm.Replace("'", "''") & "'")
                            ' One purchase row is written per batch row, using that batch's
                            ' stockAvl units and the item's average cost. If no batch row matches,
                            ' no purchase row is written for the item.
                            For Each drow As DataRow In rows
                                Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units, batch, brand, mfg_date, exp_date, size, srno, weight, height, count) VALUES (-1,@_date,@item,@costPerUnit,@units,@batch,@brand,@mfg_date,@exp_date,@size,@srno,@weight,@height,@count);"
                                Dim sqlCmd As New SQLiteCommand
                                With sqlCmd
                                    .CommandText = sql
                                    .Parameters.AddWithValue("@_date", purchaseDate)
                                    .Parameters.AddWithValue("@item", convertWritableString(itm))
                                    .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                    .Parameters.AddWithValue("@units", convertWritableNumber(CDec(drow.Item("stockAvl"))))
                                    ' Each batch attribute is passed as NULL when the source cell
                                    ' is DBNull, and as its string form otherwise.
                                    .Parameters.AddWithValue("@batch", IIf(IsDBNull(drow.Item("batch")), DBNull.Value, drow.Item("batch").ToString))
                                    .Parameters.AddWithValue("@brand", IIf(IsDBNull(drow.Item("brand")), DBNull.Value, drow.Item("brand").ToString))
                                    .Parameters.AddWithValue("@mfg_date", IIf(IsDBNull(drow.Item("mfg_date")), DBNull.Value, drow.Item("mfg_date").ToString))
                                    .Parameters.AddWithValue("@exp_date", IIf(IsDBNull(drow.Item("exp_date")), DBNull.Value, drow.Item("exp_date").ToString))
                                    .Parameters.AddWithValue("@size", IIf(IsDBNull(drow.Item("size")), DBNull.Value, drow.Item("size").ToString))
                                    .Parameters.AddWithValue("@srno", IIf(IsDBNull(drow.Item("srno")), DBNull.Value, drow.Item("srno").ToString))
                                    .Parameters.AddWithValue("@weight", IIf(IsDBNull(drow.Item("weight")), DBNull.Value, drow.Item("weight").ToString))
                                    .Parameters.AddWithValue("@Height", IIf(IsDBNull(drow.Item("height")), DBNull.Value, drow.Item("height").ToString))
                                    .Parameters.AddWithValue("@count", IIf(IsDBNull(drow.Item("count")), DBNull.Value, drow.Item("count").ToString))
                                End With
                                q.nativeInsertUpdateDelete("", False, sqlCmd, True)
                            Next
                        Else
                            ' A single opening purchase holds the total units. It is also written
                            ' when units are zero, for example when inventory balances are not
                            ' copied.
                            Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units) VALUES (-1,@_date,@item,@costPerUnit,@units);"
                            Dim sqlCmd As New SQLiteCommand
                            With sqlCmd
                                .CommandText = sql
                                .Parameters.AddWithValue("@_date", purchaseDate)
                                .Parameters.AddWithValue("@item", convertWritableString(itm))
                                .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                .Parameters.AddWithValue("@units", convertWritableNumber(unitsLeft))
                            End With
                            q.nativeInsertUpdateDelete("", False, sqlCmd, True)
                        End If
                    Else
                        ''warehouse company
                        Dim warehouseReader As SQLiteDataReader = Nothing
                        ' A fresh warehouse reader is opened for each item. Each warehouse's stock
                        ' is read as of purchaseDate, and only non-zero warehouses get a purchase
                        ' row.
                        q.getWarehouseTable(warehouseReader, True)
                        While warehouseReader.Read
                            Dim unitsLeftInWarehouse As Decimal = 0
                            unitsLeftInWarehouse = q.getItemUnitsLeft(itm, purchaseDate, False, CStr(warehouseReader("w_name")))
                            If unitsLeftInWarehouse <> 0 Then
                                ''this item has a non zero stock in this warehouse, so insert a purchase into this warehouse
                                Dim sql As String = "INSERT INTO destDb.purchases(v_id, date, item, cost_per_unit, units, w_name) VALUES (-1,@_date,@item,@costPerUnit,@units,@w_name);"
                                Dim sqlCmd As New SQLiteCommand
                                With sqlCmd
                                    .CommandText = sql
                                    .Parameters.AddWithValue("@_date", purchaseDate)
                                    .Parameters.AddWithValue("@item", convertWritableString(itm))
                                    .Parameters.AddWithValue("@costPerUnit", convertWritableNumber(costPerUnit))
                                    .Parameters.AddWithValue("@units", unitsLeftInWarehouse)
                                    .Parameters.AddWithValue("@w_name", warehouseReader("w_name"))
                                End With
                                q.nativeInsertUpdateDelete("", False, sqlCmd, True)
                            End If
                        End While
                        ' The reader is closed before the next item opens another one.
                        warehouseReader.Close()
                    End If
                Next

                ProgressBar1.Value = 90
                lblLog.Text = "Copying tax groups"
                ''copy tax_groups
                q.nativeInsertUpdateDelete("INSERT INTO destDb.tax_group SELECT * FROM tax_group;", False, Nothing, True)

                ProgressBar1.Value = 95
                lblLog.Text = "Copying Employee"
                Dim sourcePath As String = frmNewMainMenu.myDocumentPath
                q.nativeInsertUpdateDelete("INSERT INTO destDB.employee SELECT * FROM employee ;", False, Nothing, True)
                q.nativeInsertUpdateDelete("INSERT INTO destDB.salary SELECT * FROM salary ;", False, Nothing, True)
                abort = False
            End If
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            abort = True
        Finally
            ' The Finally resets the progress display and closes the source connection after
            ' success, failure or a validation abort.
            lblLog2.Text = ""
            ProgressBar1.Value = 100
            ProgressBar1.Visible = False
            lblLog.Text = ""
            q.closeDatabase()
        End Try

        Me.Cursor = Cursors.Default
        ' Cancel must be visible again before the exit call below, because cmdCancel_Click returns
        ' at once while it is hidden.
        cmdCancel.Visible = True

        If Not abort Then
            ' On success, message 1084 is shown and the form is closed through the Exit menu
            ' handler.
            MsgBox(convertToSecondryLanguage("1084"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            ExitToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    Private Sub chk_GotFocus(sender As Object, e As System.EventArgs) Handles chkSetOpeningBalances.GotFocus, chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.GotFocus, chkCopyBalancesOfInventoryItems.GotFocus, chkCopyBalanceOfCustomerSupplier.GotFocus, chkCopyBalancesOfOtherAccounts.GotFocus
        chkGotFocus(sender, False)
    End Sub

    Private Sub chk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkSetOpeningBalances.KeyDown, chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.KeyDown, chkCopyBalancesOfInventoryItems.KeyDown, chkCopyBalanceOfCustomerSupplier.KeyDown, chkCopyBalancesOfOtherAccounts.KeyDown, calAsOn.KeyDown
        ' Shift+Enter moves focus to the previous control and Enter to the next, wrapping at the
        ' ends. The key is marked handled and suppressed so the control does not also process it.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub chk_LostFocus(sender As Object, e As System.EventArgs) Handles chkSetOpeningBalances.LostFocus, chkCopyBalancesOfExpenseIncomePurchaseSalePRSR.LostFocus, chkCopyBalancesOfInventoryItems.LostFocus, chkCopyBalanceOfCustomerSupplier.LostFocus, chkCopyBalancesOfOtherAccounts.LostFocus
        chkLostFocus(sender, False)
    End Sub
End Class
