' Lists either purchase orders or estimates for one financial year in a grid and routes row
' actions (edit, view, convert, duplicate, mark open or closed, delete) to other forms and to
' AppDataHelper. The public orderTypePurchase flag, set by the caller before the form is shown,
' picks the mode for the whole form. The Load handler checks permission, fills the year dropdown
' and calls loadTransaction. That method stores each order's v_id in hidden cell 5 and English
' action labels in cells 6 and 7, and the context-menu handlers read these back to call
' processDGTransactionClickEvent with a numeric column code. After any action that changes data,
' the Load handler is rerun to rebuild the grid, and every data access opens and closes its own
' AppDataHelper connection.
Imports System.ComponentModel
Imports System.Data.SQLite

Public Class frmPOSOList
    ''' <summary>
    ''' Stays True while Load fills the year dropdown, so cmbFinancialYear_SelectedIndexChanged does
    ''' not reload the grid a second time; loadTransaction sets it back to False when it finishes.
    ''' </summary>
    Dim isFirstTimeLoad As Boolean = True
    ''' <summary>
    ''' True lists purchase orders and False lists estimates. It decides the help topic, the
    ''' permission name, the title, the file type deleted, which account type is kept and the labels
    ''' written into cells 6 and 7.
    ''' </summary>
    Public orderTypePurchase As Boolean = False
    Public accountName As String
    Public voucherType As String
    Public itemName As String
    Public voucherTypeForCreateVoucher As String
    ''' <summary>
    ''' Last mouse-down position in grid coordinates, set in dgTransactions_MouseDown and used by
    ''' dgTransactions_CellClick to open the context menu where the user clicked.
    ''' </summary>
    Private clickLoc As Point

    ''' <summary>
    ''' Opens a different topic of the same help file depending on whether the form lists purchase
    ''' orders or estimates.
    ''' </summary>
    Private Sub frmPOSOList_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If orderTypePurchase Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195785") 'purchase order
        Else
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Estimate.htm") 'estimate
        End If
    End Sub

    Private Sub frmPOSOList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim permission As String = ""
        If orderTypePurchase Then
            permission = "Purchase"
        Else
            permission = "Sales"
        End If
        ' Without Purchase or Sales permission the form closes. Dispose is queued through
        ' BeginInvoke so it runs after this Load handler has returned, not in the middle of it.
        If AppUserPermissions.checkPermisions(Me.Name, "", permission, "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            ' Set again because this handler is also called directly to refresh the grid after
            ' edits, deletes and status changes.
            isFirstTimeLoad = True

            dgTransactions.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgTransactions.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgTransactions.RowTemplate.Height = 50

            Me.Cursor = Cursors.WaitCursor
            ' The dropdown must be filled before loadTransaction, which reads its text to pick the
            ' date range.
            fillFinancialYearDopdown()
            If orderTypePurchase Then
                Me.Text = convertToSecondryLanguage("purchase_order")
            Else
                Me.Text = convertToSecondryLanguage("estimate")
            End If

            loadTransaction()

            ' Applies the current search box text to the freshly loaded rows, so a reload started
            ' from a search keeps the filter.
            If frmSearch.searchInAccounts Then
                txtSearchTransactions_TextChanged(sender, e)
            End If
            Me.Cursor = Cursors.Default
            loadControlsLanguage(Me)
            convertForContextMenuItems(transactionsContextMenu)
            updateShortcutStrings(Me)
        End If
    End Sub

    ''' <summary>
    ''' Deletes one order after a per-voucher permission check, a license check and a Yes/No
    ''' confirmation, then removes its export file and its database record. The grid is reloaded
    ''' only when the database delete succeeded.
    ''' </summary>
    Public Sub processDGTransactionDeleteEvent(ByVal voucherNo As String, ByVal column As Integer)
        If AppUserPermissions.checkPermisions("deletePOSO", voucherNo, "", "", True) = False Then
            Return
        End If

        If LicenseVerified Then
            Cursor = Cursors.WaitCursor

            If MsgBox(convertToSecondryLanguage("1339"), vbYesNo + vbQuestion, convertToSecondryLanguage("query")) = vbNo Then
                'Yes button was not clicked. Exit.
                Cursor = Cursors.Default
                Return
            End If
            Dim log As New LogFile
            log.writetolog("entering - cmdDeletePOSO_Click()", False, False)
            Dim retVal As Boolean
            If orderTypePurchase Then
                retVal = AppExportImport.deleteFile("PO", voucherNo, True)
            Else
                retVal = AppExportImport.deleteFile("Estimate", voucherNo, True)
            End If
            ' When the export file cannot be deleted, an admin2 user sees a dialog and the delete
            ' still goes on to the database; any other user gets an error message and nothing more
            ' is deleted.
            If retVal = False Then
                If AppUserPermissions.isAdmin2 Then
                    frmAdmin2Message.ShowDialog(Me)
                Else
                    MsgBox(convertToSecondryLanguage("1474") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1474", 1062), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    Cursor = Cursors.Default
                    Return
                End If

            End If
            Dim deleteSuccessful As Boolean = False
            Dim objAppContext As AppDataHelper = New AppDataHelper
            Try
                objAppContext.openDatabase("")

                deleteSuccessful = objAppContext.deletePurchaseSaleOrder(voucherNo)

                ' The web call is made after the local delete only when it reported success;
                ' an exception from either is only logged.
                If deleteSuccessful AndAlso isBKWebModeEnabled Then
                    Dim objAPI As New AppServerAPIs
                    Dim strJason As String = objAPI.createJasonToDeleteOperations(voucherNo, "DeletePOSOAndVoucher", "", Nothing)
                    objAPI.sendCallToCreateUpdateAndDeleteOperations(strJason, urlAPIforCreateUpdateAndDeletePOSOVoucher, "DELETE", "", "", False, "", Nothing, Nothing)
                End If
            Catch ex As Exception
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                objAppContext.closeDatabase()
            End Try

            If deleteSuccessful Then
                frmPOSOList_Load(vbNull, EventArgs.Empty)
            End If

            log.writetolog("exiting - cmdDeletePOSO_Click()", False, False)
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Dispatches a row action by column code: 6 view, 7 convert, 8 duplicate, 9 mark open, 10 mark
    ''' closed, and any other code (the Edit menu passes 0) opens the order editor. Only column 7
    ''' uses the whole voucherNo list; the other codes use just its first element, which is the
    ''' row's v_id from cell 5.
    ''' </summary>
    Public Sub processDGTransactionClickEvent(ByVal voucherNo As ArrayList, ByVal column As Integer, ByVal buttonText As String)

        If LicenseVerified Then

            Select Case column
                ' Codes 6 to 10 do nothing in this Select and are handled by the If/ElseIf chain
                ' below; the editor opens only for other codes.
                Case 6, 7, 8, 9, 10
                Case Else
                    'edit only valid for cells other than buttons
                    '6 = view button
                    '7 = convert button for sale / delivery challan button
                    '8 = create duplicate button
                    '9 = mark open
                    '10 = mark closed
                    frmPurchaseSaleOrder.orderTypePurchase = orderTypePurchase
                    frmPurchaseSaleOrder.edit_poso_number = voucherNo(0)
                    ' The grid is refreshed and the search cleared only when the editor closes
                    ' with OK.
                    If frmPurchaseSaleOrder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtSearchTransactions.Text = ""
                        frmPOSOList_Load(vbNull, EventArgs.Empty)
                    End If
            End Select

            If column = 6 Then
                ' buttonText is compared with the English labels that loadTransaction stores in
                ' cell 6, not with the translated menu text, so these strings must match the ones
                ' written there.
                If buttonText = "View Purchase Order" OrElse buttonText = "View Estimate" Then
                    Dim html_str As String = ""

                    Dim objAppContext As AppDataHelper = New AppDataHelper
                    Try
                        objAppContext.openDatabase("")
                        ' If either call throws, the exception is only logged, html_str stays
                        ' empty and the viewer below still opens.
                        html_str = objAppContext.generatePOSOOrderHTML(voucherNo(0), orderTypePurchase)
                        objAppContext.fetchAndFillEmailDetails("", voucherNo(0), False)
                    Catch ex As Exception
                        Dim log As New LogFile
                        log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        objAppContext.closeDatabase()
                    End Try
                    Dim objAppReports As New AppReports
                    ' The order is shown in the sales invoice form's browser control, with its
                    ' title set to match the mode and direct printing turned off.
                    objAppReports.displayReport(html_str, frmSalesInvoice.webSalesInvoice)
                    If orderTypePurchase Then
                        frmSalesInvoice.Text = convertToSecondryLanguage("purchase_order")
                    Else
                        frmSalesInvoice.Text = convertToSecondryLanguage("estimate")
                    End If
                    frmSalesInvoice.printDirectly = False
                    frmSalesInvoice.ShowDialog(Me)
                End If

            ElseIf column = 7 Then
                ' As in the view branch, these are the untranslated labels stored in cell 7; "Make
                ' Purchase" belongs to purchase orders and "Make Invoice" to estimates.
                If buttonText = "Make Purchase" OrElse buttonText = "Make Invoice" Then
                    ' The voucher form gets every selected order id. The value it receives in
                    ' edit_voucher_no_string is cleared before the dialog is shown.
                    frmCreateVoucher.edit_order_no_string = voucherNo
                    frmCreateVoucher.edit_voucher_no_string = ""
                    If buttonText = "Make Purchase" Then
                        ' Sets the global GlobalDefines value, not this form's field of the same
                        ' name.
                        GlobalDefines.voucherTypeForCreateVoucher = "Purchase"
                    ElseIf buttonText = "Make Invoice" Then
                        GlobalDefines.voucherTypeForCreateVoucher = "Sales"
                    End If
                    If frmCreateVoucher.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtSearchTransactions.Text = ""
                        frmPOSOList_Load(vbNull, EventArgs.Empty)
                    End If
                End If

            ElseIf column = 8 Then
                frmPurchaseSaleOrder.orderTypePurchase = orderTypePurchase
                frmPurchaseSaleOrder.edit_poso_number = voucherNo(0)
                ' Opens the editor on an existing order, with createDuplicate set.
                frmPurchaseSaleOrder.createDuplicate = True
                If frmPurchaseSaleOrder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    txtSearchTransactions.Text = ""
                    frmPOSOList_Load(vbNull, EventArgs.Empty)
                End If

            ElseIf column = 9 Then
                Dim objAppContext As AppDataHelper = New AppDataHelper
                Try
                    objAppContext.openDatabase("")
                    ' Status 0 is the value loadTransaction shows as OPEN. The grid is rebuilt
                    ' whether or not the update succeeded, since a failure is only logged.
                    objAppContext.markOpenClosed(voucherNo(0), 0)
                Catch ex As Exception
                    Dim log As New LogFile
                    log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    objAppContext.closeDatabase()
                End Try
                txtSearchTransactions.Text = ""
                frmPOSOList_Load(vbNull, EventArgs.Empty)

            ElseIf column = 10 Then
                Dim objAppContext As AppDataHelper = New AppDataHelper
                Try
                    objAppContext.openDatabase("")
                    ' Status 1 is the value loadTransaction shows as CLOSED.
                    objAppContext.markOpenClosed(voucherNo(0), 1)
                Catch ex As Exception
                    Dim log As New LogFile
                    log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    objAppContext.closeDatabase()
                End Try
                txtSearchTransactions.Text = ""
                frmPOSOList_Load(vbNull, EventArgs.Empty)


            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch for the financial year in the dropdown, falling back to the
    ''' main menu's year when the dropdown is empty. Each kept order becomes one row: cell 0 date, 1
    ''' account, 2 heading with number, items and terms, 3 amount, 4 narration, 5 hidden v_id, 6 and
    ''' 7 action labels, 8 status.
    ''' </summary>
    Public Sub loadTransaction()
        dgTransactions.Rows.Clear()

        Dim filterString As String = cmbFinancialYear.Text.ToString()
        If filterString = "" Then
            filterString = frmNewMainMenu.cmbFinancialYear.Text.ToString()
        End If
        ' The year text is split by position: the first four characters give the start year and
        ' everything from the sixth character gives the end year, so "2014-2015" yields "2014" and
        ' "2015".
        Dim filterStartDate As String = Mid(filterString, 1, 4)
        Dim filterEndDate As String = Mid(filterString, 6)

        Dim objAppContext As AppDataHelper = New AppDataHelper
        Try
            objAppContext.openDatabase("")
            Dim dbrowData As String = objAppContext.getFinYr()
            ' The rest of the stored financial-year value from its fifth character on is appended
            ' to both years. If getFinYr returned "2014-04-01", the range becomes "2014-04-01" to
            ' "2015-04-01".
            filterStartDate = filterStartDate + Mid(dbrowData, 5)
            filterEndDate = filterEndDate + Mid(dbrowData, 5)
            ' The end date is moved back one day through the display-format conversion, so in that
            ' example the range ends on "2015-03-31", the day before the next year starts.
            filterEndDate = objAppContext.convertDateFromDisplayToSqliteFormat(objAppContext.convertDateFromSqliteToDisplayFormat(filterEndDate).AddDays(-1))
            '---------------------
            Dim readerPOSO As SQLiteDataReader = Nothing
            Dim POSO_Index As Integer = 0
            objAppContext.getAllPurchaseSalesOrderForDateRange(filterStartDate, filterEndDate, readerPOSO)

            Dim item_name As String
            Dim price, amount As Decimal

            Dim item_detail_confined_to_column_str As String = ""
            Dim _Date As String = ""
            Dim _account_name As String = ""
            Dim _gross_amount As Decimal = 0.0
            Dim _vID As Integer = 0
            Dim _narration As String = ""
            Dim _terms As String = ""
            Dim _v_id As Integer = 0
            Dim _accountType As String = ""


            Dim _readerItems As SQLiteDataReader = Nothing

            While readerPOSO.Read
                _v_id = Convert.ToInt32(readerPOSO("v_id"))
                ' Unlike vch_no, status, narration and terms, these fields are assigned without a
                ' DBNull check; a null here throws, the Catch below logs it and the grid keeps only
                ' the rows added before it.
                _Date = readerPOSO("date")
                _account_name = readerPOSO("aname")
                _gross_amount = Convert.ToDecimal(readerPOSO("amount"))
                _narration = readerPOSO("narration").ToString()
                _terms = readerPOSO("terms").ToString()
                _vID = Convert.ToInt32(readerPOSO("v_id"))
                _accountType = objAppContext.getAccountType(_account_name)

                'for data consistency take out all the records which should not be in this list. 
                If (orderTypePurchase = True AndAlso _accountType = "Sundry Creditors") OrElse (orderTypePurchase = False AndAlso _accountType = "Sundry Debtors") Then

                Else
                    'skip this record by doing continue
                    Continue While
                End If

                item_detail_confined_to_column_str = ""
                ' Item lines are built only when the main menu option to show item details is
                ' ticked. Each line reads "item: quantity symbol X price" with a line break after
                ' it.
                If frmNewMainMenu.DisplayItemServiceDetailsInTransactionsToolStripMenuItem.Checked = True Then
                    _readerItems = Nothing
                    objAppContext.getDetailsFromPoSoItemTable(_v_id, _readerItems, Nothing)
                    While _readerItems.Read
                        item_name = _readerItems("item")
                        price = CDec(_readerItems("rate_per_unit"))
                        ' Despite its name, amount holds the item's unit count, not a money value.
                        amount = CDec(_readerItems("units"))
                        ' Services use decimalFormat and the service symbol; other items use
                        ' decimalFormatQty and the item symbol from getSymbol.
                        If objAppContext.itemIsService(item_name) = True Then
                            item_detail_confined_to_column_str += item_name + ": " + Format(amount, decimalFormat) + " " + objAppContext.getSymbolOfService(item_name) + " X " + price.ToString("c", cur) + vbCrLf
                        Else
                            item_detail_confined_to_column_str += item_name + ": " + Format(amount, decimalFormatQty) + " " + objAppContext.getSymbol(item_name, False) + " X " + price.ToString("c", cur) + vbCrLf
                        End If
                    End While
                End If
                '********************************************************

                item_detail_confined_to_column_str += _terms

                'adding row in grid
                POSO_Index = dgTransactions.Rows.Add()
                'start filling values in cells
                dgTransactions.Rows(POSO_Index).Cells(0).Value = objAppContext.convertDateFromSqliteToDisplayFormat(_Date).ToString(frmNewMainMenu.cmbDateFormat.Text)
                dgTransactions.Rows(POSO_Index).Cells(1).Value = _account_name

                Dim _vchnum As String = ""
                ' A null vch_no leaves the number blank instead of throwing.
                If Not (IsDBNull(readerPOSO("vch_no"))) Then
                    _vchnum = readerPOSO("vch_no")
                End If

                If orderTypePurchase Then
                    dgTransactions.Rows(POSO_Index).Cells(2).Value = "Purchase Order No: " + _vchnum + vbCrLf + item_detail_confined_to_column_str
                Else
                    Dim heading As String = frmNewMainMenu.txtSalesOrderHeading.Text
                    ' A heading that contains an image tag or is over 40 characters long is
                    ' replaced with a plain label: "Sales Order" when it mentions "sales" in any
                    ' case, otherwise "Estimate". For example "<img ...> Sales Order" becomes
                    ' "Sales Order".
                    If heading.ToLower.Contains("<img") OrElse heading.Count > 40 Then
                        If heading.ToLower.Contains("sales") Then
                            heading = "Sales Order"
                        Else
                            heading = "Estimate"
                        End If
                    End If
                    dgTransactions.Rows(POSO_Index).Cells(2).Value = heading + " No: " + _vchnum + vbCrLf + item_detail_confined_to_column_str
                End If

                dgTransactions.Rows(POSO_Index).Cells(3).Value = _gross_amount.ToString("c", cur)
                dgTransactions.Rows(POSO_Index).Cells(4).Value = convertWritableString(_narration)
                ' Every action handler reads the order id from this cell, so the column order must
                ' not change.
                dgTransactions.Rows(POSO_Index).Cells(5).Value = _v_id 'never make this cell visible
                '------------adding button in grid
                If orderTypePurchase Then
                    ' These English labels are what processDGTransactionClickEvent and the context
                    ' menu compare against, so they are stored untranslated.
                    dgTransactions.Rows(POSO_Index).Cells(6).Value = "View Purchase Order"
                    dgTransactions.Rows(POSO_Index).Cells(7).Value = "Make Purchase"
                Else
                    dgTransactions.Rows(POSO_Index).Cells(6).Value = "View Estimate"
                    dgTransactions.Rows(POSO_Index).Cells(7).Value = "Make Invoice"
                End If

                Dim _status As String = ""
                If Not (IsDBNull(readerPOSO("status"))) Then
                    _status = readerPOSO("status")
                End If
                ' Status "0" shows OPEN on red and "1" shows CLOSED on green. Any other value,
                ' including null, leaves cell 8 empty, and the context menu then offers both mark
                ' options.
                If _status = "0" Then
                    dgTransactions.Rows(POSO_Index).Cells(8).Value = "OPEN" 'open
                    dgTransactions(8, POSO_Index).Style.BackColor = Color.FromArgb(219, 83, 87)
                ElseIf _status = "1" Then
                    dgTransactions.Rows(POSO_Index).Cells(8).Value = "CLOSED" 'closed
                    dgTransactions(8, POSO_Index).Style.BackColor = Color.FromArgb(140, 199, 33)
                End If
            End While
            '-----------------end
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            objAppContext.closeDatabase()
        End Try

        ' Runs after the Try block, so later year changes reload the grid even when this load
        ' failed.
        isFirstTimeLoad = False
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Hides, closes and disposes the form in that order.
    ''' </summary>
    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearchTransactions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchTransactions.GotFocus
        txtSearchTransactions.BackColor = Color.Yellow
    End Sub

    Private Sub cmbFinancialYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFinancialYear.GotFocus
        cmbFinancialYear.BackColor = Color.Yellow
    End Sub

    Private Sub txtSearchTransactions_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchTransactions.KeyDown
        ' Enter moves focus from the search box to the grid without changing the filter.
        If e.KeyCode = Keys.Enter Then
            dgTransactions.Focus()
        End If
    End Sub

    Private Sub txtSearchTransactions_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchTransactions.LostFocus
        txtSearchTransactions.BackColor = Color.White
    End Sub

    Private Sub cmbFinancialYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFinancialYear.LostFocus
        cmbFinancialYear.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Hides each row in which none of cells 0 to 4 contains the search text, ignoring case.
    ''' Because every row is visited again, rows hidden by an earlier search reappear once they
    ''' match.
    ''' </summary>
    Private Sub txtSearchTransactions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchTransactions.TextChanged
        '------------------
        Dim NumberOfRows As Integer
        Dim CurrentDGRow As Integer
        Dim vFInstring As Integer
        NumberOfRows = dgTransactions.Rows.Count - 1
        CurrentDGRow = 0

        'Serch user entered string in the entire datagrid
        While (CurrentDGRow <= NumberOfRows)
            ' InStr returns a 1-based position or 0. With an empty search text it returns 1 for
            ' any non-empty cell, so clearing the box shows every row.
            vFInstring = InStr(dgTransactions.Rows(CurrentDGRow).Cells(0).Value.ToString().ToLower(), txtSearchTransactions.Text.ToLower())
            ' A bitwise Or of positions is nonzero exactly when at least one of them is nonzero,
            ' e.g. 0 Or 3 = 3, so the row stays visible when any one column matches.
            vFInstring = vFInstring Or InStr(dgTransactions.Rows(CurrentDGRow).Cells(1).Value.ToString().ToLower(), txtSearchTransactions.Text.ToLower())
            vFInstring = vFInstring Or InStr(dgTransactions.Rows(CurrentDGRow).Cells(2).Value.ToString().ToLower(), txtSearchTransactions.Text.ToLower())
            vFInstring = vFInstring Or InStr(dgTransactions.Rows(CurrentDGRow).Cells(3).Value.ToString().ToLower(), txtSearchTransactions.Text.ToLower())
            vFInstring = vFInstring Or InStr(dgTransactions.Rows(CurrentDGRow).Cells(4).Value.ToString().ToLower(), txtSearchTransactions.Text.ToLower())

            If vFInstring Then 'If atleast one column in a row has the searched string thn dont hide the row
                dgTransactions.Rows(CurrentDGRow).Visible = True
            Else
                'hide the row
                dgTransactions.Rows(CurrentDGRow).Visible = False
            End If
            CurrentDGRow = CurrentDGRow + 1
        End While
    End Sub

    Private Sub CreateAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCreateAccount.alterAccount = False
        frmCreateAccount.ShowDialog(Me)
    End Sub

    Private Sub CreateInventoryItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCreateInventoryItem.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Creates a new estimate whatever the list's mode; the grid is reloaded only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub SalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesToolStripMenuItem.Click
        frmPurchaseSaleOrder.orderTypePurchase = False
        If frmPurchaseSaleOrder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            frmPOSOList_Load(vbNull, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Creates a new purchase order whatever the list's mode.
    ''' </summary>
    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem.Click
        frmPurchaseSaleOrder.orderTypePurchase = True
        If frmPurchaseSaleOrder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            frmPOSOList_Load(vbNull, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Opens the row context menu at the point saved by the last mouse-down, so a left click
    ''' anywhere on a row brings up its actions.
    ''' </summary>
    Private Sub dgTransactions_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTransactions.CellClick
        If dgTransactions.RowCount > 0 Then
            transactionsContextMenu.Show(dgTransactions, clickLoc)
        End If
    End Sub

    Private Sub dgTransactions_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgTransactions.KeyDown
        If e.KeyCode = Keys.Enter Then
            If dgTransactions.RowCount > 0 Then
                ' Suppressing the key press stops the grid's default Enter behaviour of moving to
                ' the next row before the menu opens at the grid's top-left corner.
                e.SuppressKeyPress = True
                transactionsContextMenu.Show(dgTransactions, 0, 0)
            End If
        End If
    End Sub

    Private Sub dgTransactions_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTransactions.CellContentClick

    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        txtSearchTransactions.Focus()
    End Sub

    Private Sub txtSearchTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        showSearchDialog()
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        SalesToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        PurchaseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateAccountToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateInventoryItemToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Column code 0 sends the call to the editor branch of processDGTransactionClickEvent; the
    ''' label passed from cell 6 is not looked at there.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Dim arr As New ArrayList
        arr.Add(dgTransactions.SelectedRows(0).Cells(5).Value)
        processDGTransactionClickEvent(arr, 0, dgTransactions.SelectedRows(0).Cells(6).Value)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Removes only the first selected row's order, even when several rows are selected.
        processDGTransactionDeleteEvent(dgTransactions.SelectedRows(0).Cells(5).Value, 0)
    End Sub

    ''' <summary>
    ''' Sets the menu texts from the first selected row. The English labels stored in cells 6 and 7
    ''' are replaced by their translation keys and passed through convertToSecondryLanguage again
    ''' when assigned.
    ''' </summary>
    Private Sub transactionsContextMenu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles transactionsContextMenu.Opening
        If dgTransactions.SelectedRows.Count > 0 Then
            Dim viewText, convertText As String
            viewText = "" + dgTransactions.SelectedRows(0).Cells(6).Value
            convertText = "" + dgTransactions.SelectedRows(0).Cells(7).Value
            If viewText = "View Purchase Order" Then
                viewText = convertToSecondryLanguage("view_purchase_order")
            End If
            If viewText = "View Estimate" Then
                viewText = convertToSecondryLanguage("view_estimate")
            End If
            If convertText = "Make Purchase" Then
                convertText = convertToSecondryLanguage("make_purchase")
            End If
            If convertText = "Make Invoice" Then
                convertText = convertToSecondryLanguage("make_invoice")
            End If
            ViewInvoiceToolStripMenuItem.Text = convertToSecondryLanguage(viewText)
            ConvertToSaleToolStripMenuItem.Text = convertToSecondryLanguage(convertText)
            ' Both mark options start hidden. In web mode they stay hidden; otherwise only the
            ' option that changes the current status is shown, and both are shown when the status
            ' cell is empty.
            MarkOpenToolStripMenuItem.Visible = False
            MarkClosedToolStripMenuItem.Visible = False
            If Not isBKWebModeEnabled Then

                If dgTransactions.SelectedRows(0).Cells(8).Value = "OPEN" Then
                    MarkClosedToolStripMenuItem.Visible = True
                ElseIf dgTransactions.SelectedRows(0).Cells(8).Value = "CLOSED" Then
                    MarkOpenToolStripMenuItem.Visible = True
                Else
                    MarkOpenToolStripMenuItem.Visible = True
                    MarkClosedToolStripMenuItem.Visible = True
                End If
            End If

        End If

    End Sub

    Private Sub ViewInvoiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInvoiceToolStripMenuItem.Click
        Dim arr As New ArrayList
        arr.Add(dgTransactions.SelectedRows(0).Cells(5).Value)
        processDGTransactionClickEvent(arr, 6, dgTransactions.SelectedRows(0).Cells(6).Value)
    End Sub

    ''' <summary>
    ''' Gathers the order ids of every selected row, walking the selection from last to first. The
    ''' label in the first selected row decides whether a purchase or a sales voucher is made.
    ''' </summary>
    Private Sub ConvertToSaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertToSaleToolStripMenuItem.Click
        Dim arr As New ArrayList
        For cnt As Integer = (dgTransactions.SelectedRows.Count - 1) To 0 Step -1
            arr.Add(dgTransactions.SelectedRows(cnt).Cells(5).Value)
        Next
        processDGTransactionClickEvent(arr, 7, dgTransactions.SelectedRows(0).Cells(7).Value)
    End Sub

    Private Sub dgTransactions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTransactions.GotFocus
        dgGotFocus(dgTransactions)
    End Sub

    Private Sub dgTransactions_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTransactions.LostFocus
        dgLostFocus(dgTransactions)
    End Sub


    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        cmdHide_Click(sender, e)
    End Sub

    Private Sub dgTransactions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgTransactions.MouseDown
        ' The position is stored only when the grid has rows, matching the row-count check in the
        ' CellClick handler.
        If dgTransactions.RowCount > 0 Then
            clickLoc = e.Location
        End If
    End Sub

    Private Sub CreateDuplicateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateDuplicateToolStripMenuItem.Click
        Dim arr As New ArrayList
        arr.Add(dgTransactions.SelectedRows(0).Cells(5).Value)
        processDGTransactionClickEvent(arr, 8, "")
    End Sub

    Private Sub MarkOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkOpenToolStripMenuItem.Click
        Dim arr As New ArrayList
        arr.Add(dgTransactions.SelectedRows(0).Cells(5).Value)
        ' Column code 9 stores status 0, which loadTransaction shows as OPEN.
        processDGTransactionClickEvent(arr, 9, "")
    End Sub

    Private Sub MarkClosedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkClosedToolStripMenuItem.Click

        Dim arr As New ArrayList
        arr.Add(dgTransactions.SelectedRows(0).Cells(5).Value)
        ' Column code 10 stores status 1, which loadTransaction shows as CLOSED.
        processDGTransactionClickEvent(arr, 10, "")
    End Sub
    Private Sub frmPOSOList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub
    ''' <summary>
    ''' Copies the year list and current selection from the main menu's year box. Setting Text here
    ''' can raise SelectedIndexChanged, which is why Load sets isFirstTimeLoad before calling this.
    ''' </summary>
    Private Sub fillFinancialYearDopdown()
        If cmbFinancialYear.Items.Count > 0 Then
            cmbFinancialYear.Items.Clear()
        End If
        For Each yrs As String In frmNewMainMenu.cmbFinancialYear.Items
            cmbFinancialYear.Items.Add(yrs)
        Next
        cmbFinancialYear.Text = frmNewMainMenu.cmbFinancialYear.Text
    End Sub

    Private Sub cmbFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinancialYear.SelectedIndexChanged
        ' The check skips the extra reload while Load is still filling the dropdown, since Load
        ' calls loadTransaction itself.
        If Not isFirstTimeLoad Then
            loadTransaction()
        End If
    End Sub
End Class
