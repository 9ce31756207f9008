Imports System.Data.SQLite

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

#Region "Voucher type and accounts"
    ''' <summary>
    ''' The button and the menu item share one save path, both calling saveButtonCode with "save".
    ''' </summary>
    Private Sub cmdSaveCreateVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateVoucher.Click, SaveVoucherToolStripMenuItem.Click
        saveButtonCode("save")
    End Sub

    ''' <summary>
    ''' Sets the form up for the chosen voucher type: the accounts offered on each side, the item
    ''' panels and, for a new voucher, the next voucher number.
    ''' </summary>
    Private Sub cmbVoucherType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVoucherType.SelectedIndexChanged
        Dim vType As String = cmbVoucherType.Text
        ' The window caption follows the chosen voucher type.
        Me.Text = vType
        loadAccountLists()
        ' Inventory and service panels are shown only for the four types listed. The other types
        ' hide them.
        Dim withItems As Boolean = {_v_type_sales, _v_type_purchase, _v_type_sr, _v_type_pr}.Contains(vType)
        panelInventory.Visible = withItems
        panelService.Visible = withItems
        ' An empty name only updates the set-off checkbox's visibility. It does not clear bills
        ' chosen earlier.
        showSetOffButton("")
        ' An edited voucher keeps its own number, so the number lookup below runs only for a new
        ' voucher.
        If edit_voucher_no_string <> "" Then Exit Sub

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The number comes from the highest serial for this type. When that gives nothing, it
            ' is built with getNextSerialVchNo from the type's prefix followed by "0".
            txtInvoiceNo.Text = db.getMaxSerialVchNoGivenVchType(vType, 0, "")
            If txtInvoiceNo.Text = "" Then txtInvoiceNo.Text = db.getNextSerialVchNo(GlobalDefines.getVoucherPrefix(vType, False) & "0", "")
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' A sales voucher starts on the first invoice type, when any exist.
        If vType = _v_type_sales AndAlso cmbInvoiceType.Items.Count > 0 Then cmbInvoiceType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills the debit and credit account lists with the groups the voucher type and sub type
    ''' allow on each side; Nothing allows every account.
    ''' </summary>
    Private Sub loadAccountLists()
        ' One cash/bank array serves both sides of a contra voucher and one side of receipts and
        ' payments.
        Dim cashBank As String() = {_group_cash, _group_bank}
        Dim drGroups As String() = Nothing, crGroups As String() = Nothing
        ' Each case limits a side to account groups. A side left as Nothing accepts every account.
        ' For receipts and payments, a sub type other than the two listed leaves the other side
        ' unrestricted. For example, a receipt of another sub type offers every account on the
        ' credit side.
        Select Case cmbVoucherType.Text
            Case _v_type_sales : drGroups = {_group_debtors, _group_cash, _group_bank} : crGroups = {_group_sales}
            Case _v_type_purchase : drGroups = {_group_purchases} : crGroups = {_group_creaditors, _group_cash, _group_bank}
            Case _v_type_sr : drGroups = {_group_sr} : crGroups = {_group_debtors, _group_cash, _group_bank}
            Case _v_type_pr : drGroups = {_group_creaditors, _group_cash, _group_bank} : crGroups = {_group_pr}
            Case _v_type_contra : drGroups = cashBank : crGroups = cashBank
            Case _v_type_receipt
                drGroups = cashBank
                If voucherSubTypeForCreateVoucher = CStr(RECEIPT_FROM_CUSTOMER) Then crGroups = {_group_debtors}
                If voucherSubTypeForCreateVoucher = CStr(RECEIPT_INCOMES) Then crGroups = {_group_direct_income, _group_indirect_income, _group_misc_income}
            Case _v_type_payment
                crGroups = cashBank
                If voucherSubTypeForCreateVoucher = CStr(PAYMENT_TO_SUPPLIER) Then drGroups = {_group_creaditors}
                If voucherSubTypeForCreateVoucher = CStr(PAYMENT_EXPENSES) Then drGroups = {_group_direct_expenses, _group_indirect_expenses, _group_misc_expenses}
        End Select

        ' The six lists are parallel: position i in a name list matches position i in its phone
        ' and email lists. The search and existence checks rely on this, so they are always
        ' cleared and filled together.
        For Each l In {debitNameList, debitPhoneList, debitEmailList, creditNameList, creditPhoneList, creditEmailList}
            l.Clear()
        Next
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            ' A single pass fills both sides, and one account can appear on both. In a contra
            ' voucher, for instance, every cash and bank account is offered on debit and credit
            ' alike.
            db.selectFromDatabase("SELECT aname, ifnull(phone,'') AS phone, ifnull(email_id,'') AS email_id, ifnull(a_type,'') AS a_type FROM account_detail ORDER BY aname;", reader, Nothing)
            While reader.Read()
                If drGroups Is Nothing OrElse drGroups.Contains(reader("a_type").ToString) Then
                    debitNameList.Add(reader("aname").ToString) : debitPhoneList.Add(reader("phone").ToString) : debitEmailList.Add(reader("email_id").ToString)
                End If
                If crGroups Is Nothing OrElse crGroups.Contains(reader("a_type").ToString) Then
                    creditNameList.Add(reader("aname").ToString) : creditPhoneList.Add(reader("phone").ToString) : creditEmailList.Add(reader("email_id").ToString)
                End If
            End While
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The search boxes get the refreshed lists.
        cmbSearchByDebit1.AutoCompleteList = debitNameList
        cmbSearchToCredit1.AutoCompleteList = creditNameList
    End Sub

    Private Sub cmbsearchbydebit1_SelectedIndexChanged(sender As Object, e As Object) Handles cmbSearchByDebit1.ItemSelected
        ' Called both on selection and, through the lost-focus handler, when the debit box is
        ' left.
        accountChanged(Trim(cmbSearchByDebit1.Text), lblDebitBalance)
    End Sub

    Private Sub cmbSearchToCredit1_SelectedIndexChanged(sender As Object, e As Object) Handles cmbSearchToCredit1.ItemSelected
        ' The credit side uses the same logic with its own balance label.
        accountChanged(Trim(cmbSearchToCredit1.Text), lblCreditBalance)
    End Sub

    ''' <summary>
    ''' Shows the account's balance; for a customer or supplier also takes its credit limit, its
    ''' state as place of supply and the due date its credit period gives.
    ''' </summary>
    Private Sub accountChanged(accountName As String, balanceLabel As Label)
        ' The label is cleared first, so a name that is not offered leaves it empty.
        balanceLabel.Text = ""
        ' Free text matching no offered account skips the database work entirely.
        If Not debitNameList.Contains(accountName) AndAlso Not creditNameList.Contains(accountName) Then Exit Sub
        Dim partyState As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Balance as of the voucher date, converted to the SQLite date format the helper
            ' takes.
            balanceLabel.Text = Format(db.getOpeningOrClosingBalanceGivenDate(accountName, "", db.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value.Date), False, True), decimalFormat)
            Dim accountType As String = db.getAccountType(accountName)
            ' Only customers and suppliers (debtors and creditors) load a credit limit, a party
            ' state and the set-off reset. For other accounts, creditLimit keeps whatever value it
            ' held before.
            If accountType = _group_debtors OrElse accountType = _group_creaditors Then
                Dim cmd As New SQLiteCommand("SELECT ifnull(credit_limit,0) FROM account_detail WHERE aname=@aname;")
                cmd.Parameters.AddWithValue("@aname", accountName)
                Dim reader As SQLiteDataReader = Nothing
                db.selectFromDatabase("", reader, cmd)
                If reader.Read() Then Decimal.TryParse(reader(0).ToString, creditLimit)
                partyState = db.findPartyState(accountName)
                ' A non-empty name drops bills chosen for the previous party.
                showSetOffButton(accountName)
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Runs after the database is closed. The place of supply follows the party only when that
        ' panel is shown and a state was found.
        If panelPlaceOfSupply.Visible AndAlso partyState <> "" Then
            cmbPlaceOfSupply.Text = returnOnlyStateGivenStateCode(partyState)
            selectLocalInterstateAutomatically(partyState, True)
        End If
        ' The due date is recomputed from the voucher date and the names now in both party boxes.
        If calVoucherDueDate.Visible Then calVoucherDueDate.Value = adjustDueDate(calVoucherDate.Value, Trim(cmbSearchByDebit1.Text), Trim(cmbSearchToCredit1.Text))
    End Sub

    ''' <summary>
    ''' Local GST when the place of supply is the company's own state, interstate otherwise.
    ''' isStateCode tells whether placeOfSupply is a state code or a state name.
    ''' </summary>
    Private Sub selectLocalInterstateAutomatically(placeOfSupply As String, isStateCode As Boolean)
        ' Nothing is chosen when GST is off, the local/interstate panel is hidden, or no place is
        ' given.
        If Not isGSTIndiaOn OrElse Not panelGSTTaxLocalInterstate.Visible OrElse placeOfSupply = "" Then Exit Sub
        ' A state name is turned into its code, so the comparison below works on codes either way.
        Dim stateCode As String = If(isStateCode, placeOfSupply, returnStateCode(placeOfSupply))
        Dim companyState As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            companyState = db.findCompanyState()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' If either state is unknown, the current local/interstate choice is left as it is.
        If stateCode = "" OrElse companyState = "" Then Exit Sub
        ' For example, a party state code "X" with company state "X" ticks local, and "Y" ticks
        ' interstate.
        If stateCode = companyState Then
            optGSTTaxTypeLocal.Checked = True
        Else
            optGSTTaxTypeInterstate.Checked = True
        End If
    End Sub

    Private Sub cmbSearchAccount_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbSearchByDebit1.BeforeDisplayingAutoComplete, cmbSearchToCredit1.BeforeDisplayingAutoComplete
        ' The sender decides which side's parallel lists are searched.
        Dim isDebit As Boolean = sender Is cmbSearchByDebit1
        Dim names As List(Of String) = If(isDebit, debitNameList, creditNameList)
        Dim phones As List(Of String) = If(isDebit, debitPhoneList, creditPhoneList)
        ' The search box is read as a TextBox, and its text is lowered for a case-insensitive name
        ' match.
        Dim searchStr As String = CType(sender, TextBox).Text.ToLower
        ' The filter works on indices so that name and phone stay aligned. An account shows when
        ' its name contains the text, or when its phone contains it (phone only for non-empty
        ' text). Empty text matches every name. For example, "98" lists an account whose phone
        ' holds "98" even when its name does not.
        e.AutoCompleteList = Enumerable.Range(0, names.Count).Where(Function(i) names(i).ToLower.Contains(searchStr) OrElse (searchStr <> "" AndAlso phones(i).Contains(searchStr))).Select(Function(i) names(i)).ToList
        ' The first suggestion is preselected.
        e.SelectedIndex = 0
    End Sub

    Private Sub accountExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbSearchByDebit1.itemExists, cmbSearchToCredit1.itemExists
        ' AndAlso binds tighter than OrElse, so an account counts when its name contains the typed
        ' text, or when it is on a side's list and that side's phone at the same index contains
        ' the text. The Contains check before each IndexOf keeps that index valid.
        response = selectedItemName.ToLower.Contains(searchItemName.ToLower) OrElse debitNameList.Contains(selectedItemName) AndAlso debitPhoneList(debitNameList.IndexOf(selectedItemName)).Contains(searchItemName) _
            OrElse creditNameList.Contains(selectedItemName) AndAlso creditPhoneList(creditNameList.IndexOf(selectedItemName)).Contains(searchItemName)
    End Sub

    ''' <summary>
    ''' The set-off button serves receipts from customers and payments to suppliers. A newly chosen
    ''' party drops the bills chosen for the previous one.
    ''' </summary>
    Private Sub showSetOffButton(accountName As String)
        ' The set-off checkbox is shown only for a receipt from a customer or a payment to a
        ' supplier.
        chkReceiptOrPayment.Visible = (cmbVoucherType.Text = _v_type_receipt AndAlso voucherSubTypeForCreateVoucher = CStr(RECEIPT_FROM_CUSTOMER)) OrElse (cmbVoucherType.Text = _v_type_payment AndAlso voucherSubTypeForCreateVoucher = CStr(PAYMENT_TO_SUPPLIER))
        ' Only a real party name resets the bill selection. An empty name keeps it.
        If accountName <> "" Then
            arrListVchID = Nothing
            arrListVchOutstandingAmount = Nothing
            lblSelectedVouchers.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets the amount off against the party's unpaid bills, oldest first; an amount of 0 settles
    ''' them all. What is left over is kept as an advance. showChosenBills moves focus to the
    ''' amount afterwards.
    ''' </summary>
    Private Sub chkReceiptOrPayment_CheckedChanged(showChosenBills As Boolean)
        ' The party is the credit account on a receipt and the debit account otherwise.
        Dim party As String = Trim(If(cmbVoucherType.Text = _v_type_receipt, cmbSearchToCredit1.Text, cmbSearchByDebit1.Text))
        If party = "" Then Exit Sub
        Dim remaining As Decimal = 0
        ' An empty or unreadable amount parses as 0, which means settle every open bill.
        Decimal.TryParse(txtAmount.Text, remaining)
        Dim settleAll As Boolean = (remaining = 0)
        ' New lists replace the previous selection, so bills are never chosen twice.
        arrListVchID = New ArrayList
        arrListVchOutstandingAmount = New ArrayList
        lblSelectedVouchers.Text = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Outstanding is the bill amount minus everything already received or paid against it.
            ' The voucher being edited is left out, so its own earlier set-off does not hide its
            ' bills. Bills are ordered by date, then id, so the oldest come first.
            Dim cmd As New SQLiteCommand("SELECT b.v_id, v.vch_no, b.amount - ifnull((SELECT SUM(r.amount) FROM bill_receipt_payment r WHERE r.b_v_id = b.v_id),0) AS outstanding FROM bill b JOIN vouchers v ON v.v_id = b.v_id WHERE (v.debit=@party OR v.credit=@party) AND v.v_id <> @editId ORDER BY v.date, v.v_id;")
            cmd.Parameters.AddWithValue("@party", party)
            cmd.Parameters.AddWithValue("@editId", edit_voucher_no_string)
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            ' Unless settling all, the loop stops once the amount is used up.
            While reader.Read() AndAlso (settleAll OrElse remaining > 0)
                Dim outstanding As Decimal = CDec(reader("outstanding"))
                ' Bills already fully settled are skipped.
                If outstanding <= 0 Then Continue While
                ' For example, with an amount of 1500 and bills outstanding 1000 and 800: the
                ' first bill takes 1000, the second takes 500, and the loop stops at 0.
                Dim taken As Decimal = If(settleAll, outstanding, Math.Min(outstanding, remaining))
                arrListVchID.Add(CInt(reader("v_id")))
                arrListVchOutstandingAmount.Add(taken)
                lblSelectedVouchers.Text &= reader("vch_no").ToString & ", "
                remaining -= taken
            End While
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If settleAll Then
            ' When settling all, the amount becomes the total outstanding. Bills of 1000 and 800
            ' set it to 1800.
            txtAmount.Text = Format(arrListVchOutstandingAmount.Cast(Of Decimal).Sum(), decimalFormat)
        ElseIf remaining > 0 Then
            ' A leftover is recorded under id -1 as an advance. With an amount of 2000 and the
            ' same bills, the entries are 1000, 800 and then -1 with 200.
            arrListVchID.Add(-1)
            arrListVchOutstandingAmount.Add(remaining)
            lblSelectedVouchers.Text &= "Advance Payment, "
        End If
        ' Focus returns to the amount only when the caller asks for it.
        If showChosenBills Then txtAmount.Focus()
    End Sub

    Private Sub CreateAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateAccountToolStripMenuItem.Click
        ' Analytics event sent before the dialog opens.
        sendAnalytics("Transactions", "AddAccount", "")
        ' alterAccount False opens the account form in create mode.
        frmCreateAccount.alterAccount = False
        If frmCreateAccount.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim newAccount As String = Trim(frmCreateAccount.txtAccountName.Text)
        ' The lists are reloaded so the new account is offered on whichever sides its group
        ' allows.
        loadAccountLists()
        ' The new account goes to the debit box only when it fits debit alone. Otherwise it goes
        ' to the credit box if that side allows it. An account neither side offers is placed
        ' nowhere.
        If debitNameList.Contains(newAccount) AndAlso Not creditNameList.Contains(newAccount) Then
            cmbSearchByDebit1.Text = newAccount
        ElseIf creditNameList.Contains(newAccount) Then
            cmbSearchToCredit1.Text = newAccount
        End If
    End Sub
#End Region

#Region "Items and services"
    ''' <summary>
    ''' Loads the item and service names with the texts the search boxes also match on, and their
    ''' units.
    ''' </summary>
    Private Sub fillServiceAndItemListBox()
        ' Item lists are parallel by index, as are the service lists, and they are cleared
        ' together.
        For Each l In {itemName, itemDesc, itemBarcode, itemSKU, serviceName, serviceDesc}
            l.Clear()
        Next
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            ' Items with status 0 are left out. A NULL status counts as active.
            db.selectFromDatabase("SELECT item, ifnull(item_desc,'') AS item_desc, ifnull(barcode,'') AS barcode, ifnull(sku,'') AS sku FROM item_measure WHERE ifnull(status,1) <> 0 ORDER BY item;", reader, Nothing)
            While reader.Read()
                itemName.Add(reader("item").ToString) : itemDesc.Add(reader("item_desc").ToString) : itemBarcode.Add(reader("barcode").ToString) : itemSKU.Add(reader("sku").ToString)
            End While
            ' The reader variable is reset before selectFromDatabase fills it again for the
            ' service query.
            reader = Nothing
            db.selectFromDatabase("SELECT service_name, ifnull(service_desc,'') AS service_desc FROM service ORDER BY service_name;", reader, Nothing)
            While reader.Read()
                serviceName.Add(reader("service_name").ToString) : serviceDesc.Add(reader("service_desc").ToString)
            End While
            ' Batch and unit maps are refreshed together with the names, so a newly created item
            ' has both.
            itemBatchHashMap = db.getItemBatchHashMap()
            itemCompoundUnitHashMap = db.getItemAndServiceUomHashMap()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        cmbInventoryItem1.AutoCompleteList = itemName
        cmbServices1.AutoCompleteList = serviceName
    End Sub

    Private Sub cmdAddInventoryItem_Click(sender As Object, e As EventArgs) Handles cmdAddInventoryItem.Click, AddInventoryItemToolStripMenuItem.Click
        ' Only an exact item name is added. Any other text is dropped, and the box is cleared
        ' either way.
        If itemName.Contains(Trim(cmbInventoryItem1.Text)) Then addLineToGrid(Trim(cmbInventoryItem1.Text), True)
        cmbInventoryItem1.Text = ""
        cmbInventoryItem1.Focus()
    End Sub

    Private Sub cmdAddInventoryService_Click(sender As Object, e As EventArgs) Handles cmdAddInventoryService.Click
        ' Same rule as items: only an exact service name adds a line.
        If serviceName.Contains(Trim(cmbServices1.Text)) Then addLineToGrid(Trim(cmbServices1.Text), False)
        cmbServices1.Text = ""
        cmbServices1.Focus()
    End Sub

    ''' <summary>
    ''' Adds one unit of an item or service at its default price, discount, tax and description.
    ''' An item already in the grid gets one more unit when that option is on.
    ''' </summary>
    Private Sub addLineToGrid(lineName As String, isItem As Boolean)
        ' Sales and _v_type_sr count as the sale side. That choice decides whether the default
        ' sale or the default purchase price is used.
        Dim isSale As Boolean = (voucherTypeForCreateVoucher = _v_type_sales OrElse voucherTypeForCreateVoucher = _v_type_sr)
        ' With the same-item option on, the first row with this name gets one more unit, and its
        ' display quantity mirrors the new value. The row is then recomputed as if code had edited
        ' it.
        If My.Settings.IncreaseQuantityWhileAddingSameItemToolStripMenuItem Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                If CStr(row.Cells("item").Value) = lineName Then
                    row.Cells("qty").Value = CDec(Val(row.Cells("qty").Value)) + 1
                    row.Cells("displayQty").Value = row.Cells("qty").Value
                    DataGridView1_CellEndEdit(row.Index, -1)
                    Exit Sub
                End If
            Next
        End If
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Rows.Add returns the index of the new row, which is used to reach its cells.
            Dim index As Integer = DataGridView1.Rows.Add()
            Dim cells As DataGridViewCellCollection = DataGridView1.Rows(index).Cells
            ' isItem is stored as the text "True"/"False". The total-quantity and multi-discount
            ' code compare against "False".
            cells("isItem").Value = If(isItem, "True", "False")
            cells("item").Value = lineName
            cells("qty").Value = Format(1, decimalFormatQty)
            cells("displayQty").Value = cells("qty").Value
            Dim rate As Decimal
            If isItem Then
                cells("unit").Value = db.getSymbol(lineName, False)
                ' With multiple pricing, the customer's rate type wins when it is above 0.
                ' Otherwise the default price is used. For example, Rate2 at 0 falls back to the
                ' default sale price.
                rate = If(useMultiplePricing AndAlso itemRateForMultiplePricing(lineName) > 0, itemRateForMultiplePricing(lineName), db.getDefaultPurchaseSalePriceGivenItemName(lineName, Not isSale))
                cells("desc").Value = db.getItemDescription(lineName)
                ' MRP is filled only when the grid has that column and the item's MRP is not 0.
                If DataGridView1.Columns.Contains("mrp") AndAlso db.getItemMRP(lineName) <> 0 Then cells("mrp").Value = Format(db.getItemMRP(lineName), decimalFormat)
                ' A tax per line exists only in item mode 0.
                If itemMode = 0 Then cells("tax").Value = db.getTaxDetails(db.getDefaultTaxAccountGivenItemName(lineName, True))
            Else
                cells("unit").Value = db.getSymbolOfService(lineName)
                rate = db.getPreviousSalePriceGivenServiceName(lineName, "")
                cells("desc").Value = db.getServiceDescription(lineName)
            End If
            If itemMode = 0 Then
                cells("discount").Value = Format(0, decimalFormat)
                ' A default tax that is not in the tax account list is cleared rather than kept.
                ' If() turns a missing value into an empty string for the lookup.
                If Not cmbSelectTaxAccount.Items.Contains(If(cells("tax").Value, "")) Then cells("tax").Value = Nothing
            End If
            cells("rate").Value = Format(rate, decimalFormat)
            ' The shown rate is derived from the stored rate through convertRateToDisplayRate.
            cells("displayRate").Value = Format(convertRateToDisplayRate(rate, lineName, ""), decimalFormat)
            ' A user limited to one warehouse gets it filled in. "ALL" or empty leaves the cell
            ' alone.
            If DataGridView1.Columns.Contains("warehouse") AndAlso permittedWarehouse <> "" AndAlso permittedWarehouse.ToUpper <> "ALL" Then cells("warehouse").Value = permittedWarehouse
            ' The rate-per data is loaded before the recompute, which reads the row's ratePer when
            ' a display rate is edited.
            loadRatePerItems(lineName, index, "", False)
            DataGridView1_CellEndEdit(index, -1)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' The grid event forwards to the index-based overload that code also calls.
        DataGridView1_CellEndEdit(e.RowIndex, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Recomputes one row after an edit (columnIndex -1: after code filled it): the quantity and
    ''' rate from what is displayed, then the value after discount and, per item, tax.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(rowIndex As Integer, columnIndex As Integer)
        ' Out-of-range rows, such as header clicks with -1, are ignored.
        If rowIndex < 0 OrElse rowIndex >= DataGridView1.Rows.Count Then Exit Sub
        Dim cells As DataGridViewCellCollection = DataGridView1.Rows(rowIndex).Cells
        Dim lineName As String = CStr(cells("item").Value)
        ' Column index -1 gives an empty name, so rows filled by code skip the two display
        ' conversions below.
        Dim editedColumn As String = If(columnIndex >= 0, DataGridView1.Columns(columnIndex).Name, "")
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Only an edit of a display column rewrites the stored quantity or rate from what is
            ' shown.
            If editedColumn = "displayQty" Then cells("qty").Value = db.convertHyphenUnitsToDecimal(lineName, cells("displayQty").Value)
            If editedColumn = "displayRate" Then cells("rate").Value = Format(convertDisplayRateToRate(CDec(Val(cells("displayRate").Value)), lineName, CStr(cells("ratePer").Value)), decimalFormat)
            ' Val turns unreadable cells into 0. For example, qty 2 at rate 150 gives 300, and a
            ' 10 discount takes it to 270. In item mode 0, the helper then returns the value
            ' including the line's tax.
            Dim value As Decimal = CDec(Val(cells("qty").Value)) * CDec(Val(cells("rate").Value))
            If itemMode = 0 Then
                value -= value * CDec(Val(cells("discount").Value)) / 100
                Dim taxName As String = CStr(cells("tax").Value)
                If taxName <> "" Then value = db.returnTaxIncValueGivenTaxNameAndSubTotal("", value, db.getTaxSchemeNameOnly(taxName))
            End If
            ' The row value is stored formatted to decimalFormat.
            cells("value").Value = Format(value, decimalFormat)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The voucher amount is re-summed from all rows after every edit, even when the database
        ' step failed.
        fetchBalanceFromDataGridAndUpdateInTextField(DataGridView1, DataGridView1.Columns("value").Index, txtAmount)
    End Sub

    ''' <summary>
    ''' Puts the sum of a grid column (the "value" column when the grid has one) into the text box,
    ''' and the total quantity into its field.
    ''' </summary>
    Private Sub fetchBalanceFromDataGridAndUpdateInTextField(grid As DataGridView, columnIndex As Integer, target As TextBox)
        ' Any grid with a "value" column is summed on that column, whatever index is passed.
        Dim column As Integer = If(grid.Columns.Contains("value"), grid.Columns("value").Index, columnIndex)
        Dim total As Decimal = 0, quantity As Decimal = 0
        For Each row As DataGridViewRow In grid.Rows
            total += CDec(Val(row.Cells(column).Value))
            ' Quantity counts items and rows without an isItem value. Service rows ("False") count
            ' only when the setting includes service units. For example, 2 items and 3 service
            ' units give 2 with the setting off and 5 with it on.
            If grid.Columns.Contains("qty") AndAlso (My.Settings.ItemTable_IncludeServiceUnitsInTotalQuantity OrElse CStr(row.Cells("isItem").Value) <> "False") Then quantity += CDec(Val(row.Cells("qty").Value))
        Next
        txtTotalQuantity.Text = Format(quantity, decimalFormatQty)
        target.Text = Format(total, decimalFormat)
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Delete removes a row only when no cell is in edit mode, so inside a cell it still edits
        ' text. With the warning setting on, any answer but Yes keeps the row.
        If e.KeyCode = Keys.Delete AndAlso DataGridView1.CurrentRow IsNot Nothing AndAlso Not DataGridView1.IsCurrentCellInEditMode Then
            If My.Settings.DisplayWarningWhileDeletingItemInInvoice AndAlso MsgBox(String.Format(convertToSecondryLanguage("1183"), DataGridView1.CurrentRow.Cells("item").Value), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue")) <> MsgBoxResult.Yes Then Exit Sub
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
            fetchBalanceFromDataGridAndUpdateInTextField(DataGridView1, DataGridView1.Columns("value").Index, txtAmount)
            ' Handled keeps the grid from acting on the key again after the row is removed.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape leaves the grid for the amount box.
            txtAmount.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With multiple discounts on, a line's read-only multi-discount cell is set on the multi-discount
    ''' screen; the line's discount becomes what the discounts come to in percent of its value.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Only the multi-discount column reacts. Header rows and columns give -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "multiDiscount" Then Exit Sub
        Dim cells As DataGridViewCellCollection = DataGridView1.Rows(e.RowIndex).Cells
        ' The current encoding is passed in. After OK, the result is read back from
        ' tempMultiDiscountString.
        frmMultiDiscount.encodedDiscountString = CStr(cells("multiDiscount").Value)
        frmMultiDiscount.isService = (CStr(cells("isItem").Value) = "False")
        If frmMultiDiscount.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        cells("multiDiscount").Value = tempMultiDiscountString
        Dim percent As Decimal = 0, fixedAmount As Decimal = 0
        decodeMultiDiscount(tempMultiDiscountString, percent, fixedAmount)
        Dim lineValue As Decimal = CDec(Val(cells("qty").Value)) * CDec(Val(cells("rate").Value))
        ' A fixed amount is turned into percent of the line value. For example, qty 4 at rate 50
        ' gives 200, and 5% plus 20 fixed becomes 5 + 20*100/200 = 15%. At a line value of 0, the
        ' fixed part is dropped.
        If lineValue <> 0 Then percent += fixedAmount * 100 / lineValue
        cells("discount").Value = Format(percent, decimalFormat)
        ' The row is recomputed with the new discount.
        DataGridView1_CellEndEdit(e.RowIndex, -1)
    End Sub

    ''' <summary>
    ''' Reads the item's four rates and its default sale price for the customer's rate type.
    ''' </summary>
    Private Sub fillItemWithMultiplePricingRateList(itemNameToFill As String)
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' NULL rates read as 0.
            Dim cmd As New SQLiteCommand("SELECT ifnull(rate1,0), ifnull(rate2,0), ifnull(rate3,0), ifnull(rate4,0), ifnull(defaultsellingprice,0) FROM item_measure WHERE item=@item;")
            cmd.Parameters.AddWithValue("@item", itemNameToFill)
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            If reader.Read() Then
                Dim rates As New multiplePricingRateList With {.rate1 = CDec(reader(0)), .rate2 = CDec(reader(1)), .rate3 = CDec(reader(2)), .rate4 = CDec(reader(3)), .defaultRate = CDec(reader(4))}
                ' The rates are cached as a one-element array under the item name. Nothing is
                ' cached for an unknown item.
                itemWithMultiplePricingRateList(itemNameToFill) = New multiplePricingRateList() {rates}
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Function itemRateForMultiplePricing(itemNameToPrice As String) As Decimal
        ' Rates are loaded on first use and reused afterwards.
        If Not itemWithMultiplePricingRateList.ContainsKey(itemNameToPrice) Then fillItemWithMultiplePricingRateList(itemNameToPrice)
        ' An item still absent after the load prices at 0, which makes addLineToGrid fall back to
        ' the default price.
        If Not itemWithMultiplePricingRateList.ContainsKey(itemNameToPrice) Then Return 0
        Dim rates As multiplePricingRateList = CType(itemWithMultiplePricingRateList(itemNameToPrice), multiplePricingRateList())(0)
        ' Any rate type other than the four names gives the default selling price.
        Select Case rateTypeForMultiplePricing
            Case "Rate1" : Return rates.rate1
            Case "Rate2" : Return rates.rate2
            Case "Rate3" : Return rates.rate3
            Case "Rate4" : Return rates.rate4
            Case Else : Return rates.defaultRate
        End Select
    End Function

    Private Sub CreateInventoryItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateInventoryItemToolStripMenuItem.Click
        sendAnalytics("Transactions", "AddItem", "")
        ' An empty oldItemName opens the item form in create mode.
        frmCreateInventoryItem.oldItemName = ""
        If frmCreateInventoryItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Names and available quantities are reloaded, and the name the item form leaves in
            ' alteredItemName is placed in the item box.
            fillServiceAndItemListBox()
            fillInvAvailableQtyDetail()
            cmbInventoryItem1.Text = frmNewMainMenu.alteredItemName
            cmbInventoryItem1.Focus()
        End If
    End Sub

    Private Sub CreateServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateServiceToolStripMenuItem.Click
        ' An empty oldServiceName opens the service form in create mode.
        frmCreateService.oldServiceName = ""
        If frmCreateService.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            fillServiceAndItemListBox()
            cmbServices1.Focus()
        End If
    End Sub
#End Region

#Region "Amounts"
    Private Sub chkTax_CheckedChanged(sender As Object, e As EventArgs) Handles chkTax.CheckedChanged
        panelTax.Visible = chkTax.Checked
        ' Ticking tax works the tax out at once. Unticking sets it to 0, so the total drops it.
        If chkTax.Checked Then
            cmdCalculateTax_Click(sender, e)
            cmbSelectTaxAccount.Focus()
        Else
            txtTaxAmount.Text = Format(0, decimalFormat)
        End If
        ' Label visibility is updated before the total is recomputed.
        changeLabelAmountText(chkDiscount.Checked, chkTax.Checked, chkOtherCharge.Checked, chkTDS.Checked)
        computeTotalAmount(sender, e)
    End Sub

    Private Sub chkDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles chkDiscount.CheckedChanged
        panelDiscount.Visible = chkDiscount.Checked
        ' Unticking discount sets it to 0, so the total and tax base drop it.
        If chkDiscount.Checked Then
            txtDiscountAmount.Focus()
        Else
            txtDiscountAmount.Text = Format(0, decimalFormat)
        End If
        changeLabelAmountText(chkDiscount.Checked, chkTax.Checked, chkOtherCharge.Checked, chkTDS.Checked)
        computeTotalAmount(sender, e)
    End Sub

    Private Sub chkOtherCharge_CheckedChanged(sender As Object, e As EventArgs) Handles chkOtherCharge.CheckedChanged
        panelOtherCharges.Visible = chkOtherCharge.Checked
        ' Unticking clears the other-charge amounts and accounts. Ticking with no amount yet opens
        ' the picker.
        If Not chkOtherCharge.Checked Then
            txtOtherCharges.Text = Format(0, decimalFormat)
            arrListAccountNames = Nothing
            arrListOtherAmount = Nothing
        ElseIf CDec(Val(txtOtherCharges.Text)) = 0 Then
            cmdOtherCharges_Click(sender, e)
        End If
        changeLabelAmountText(chkDiscount.Checked, chkTax.Checked, chkOtherCharge.Checked, chkTDS.Checked)
        computeTotalAmount(sender, e)
    End Sub

    Private Sub AddRemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRemoveDiscountToolStripMenuItem.Click, AddRemoveTaxToolStripMenuItem.Click, AddRemoveOtherChargeToolStripMenuItem.Click
        ' The sender picks which adjustment box to toggle. Boxes that are hidden are not toggled.
        Dim box As CheckBox = If(sender Is AddRemoveDiscountToolStripMenuItem, chkDiscount, If(sender Is AddRemoveTaxToolStripMenuItem, chkTax, chkOtherCharge))
        If box.Visible Then box.Checked = Not box.Checked
    End Sub

    Private Sub AddRemoveNarrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRemoveNarrationToolStripMenuItem.Click
        txtNarration.Focus()
    End Sub

    ''' <summary>
    ''' The other charges are picked per account in their own window; their sum is charged here.
    ''' </summary>
    Private Sub cmdOtherCharges_Click(sender As Object, e As EventArgs) Handles cmdOtherCharges.Click
        ' The picker fills arrListOtherAmount and arrListAccountNames. If it leaves no amounts,
        ' the field is left as it was.
        frmOtherChargesExtendedCreateVoucher.ShowDialog(Me)
        If arrListOtherAmount Is Nothing OrElse arrListOtherAmount.Count = 0 Then Exit Sub
        ' The charges are summed through Val, so unreadable entries add 0.
        txtOtherCharges.Text = Format(arrListOtherAmount.Cast(Of Object).Sum(Function(a) CDec(Val(a))), decimalFormat)
        ' The button shows the first account with ",..." after it.
        cmdOtherCharges.Text = arrListAccountNames(0) & ",..."
    End Sub

    ''' <summary>
    ''' Tax of the chosen tax account (kept as the voucher's scheme for saving) on the amount after
    ''' discount; with tax-inclusive amounts the tax is the part already inside them.
    ''' </summary>
    Private Sub cmdCalculateTax_Click(sender As Object, e As EventArgs) Handles cmdCalculateTax.Click, cmbSelectTaxAccount.SelectedIndexChanged, optExTax.CheckedChanged, optIncTax.CheckedChanged, lblSelectTaxAccount.Click
        ' Nothing is computed without tax ticked and an account chosen.
        If Not chkTax.Checked OrElse cmbSelectTaxAccount.Text = "" Then Exit Sub
        Dim percentage As Decimal = 0
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The scheme name and percentage are also kept globally for the save path.
            globalTaxSchemeName = db.getTaxSchemeNameOnly(cmbSelectTaxAccount.Text)
            percentage = db.getTaxPercentage(globalTaxSchemeName)
            globalTaxSchemePercentage = percentage
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Tax is worked out on the amount after discount.
        Dim taxBase As Decimal = CDec(Val(txtAmount.Text)) - CDec(Val(txtDiscountAmount.Text))
        ' Inclusive example: a base of 1180 at 18% gives 1180 - 1180*100/118 = 180. Exclusive
        ' example: a base of 1000 at 18% gives 180.
        txtTaxAmount.Text = Format(If(optIncTax.Checked, taxBase - taxBase * 100 / (100 + percentage), taxBase * percentage / 100), decimalFormat)
    End Sub

    ''' <summary>
    ''' A ticked tax box needs a tax account from the list.
    ''' </summary>
    Private Function checkTaxFields() As Boolean
        ' The check applies only in item mode 1, where tax is chosen for the whole voucher.
        ' Per-line mode skips it.
        If chkTax.Checked AndAlso itemMode = 1 AndAlso Not cmbSelectTaxAccount.Items.Contains(cmbSelectTaxAccount.Text) Then
            MsgBox(String.Format(convertToSecondryLanguage("1044"), cmbSelectTaxAccount.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1044", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shows the intermediate amounts only for the adjustments in use.
    ''' </summary>
    Private Sub changeLabelAmountText(hasDiscount As Boolean, hasTax As Boolean, hasOtherCharges As Boolean, hasTDS As Boolean)
        txtAmountAfterDiscount.Visible = hasDiscount
        lblAmountAfterTax.Visible = hasTax
        txtAmountAfterTax.Visible = hasTax
        ' The total is also shown when round off is required, even with no adjustment in use.
        lblTotalAmount.Visible = hasDiscount OrElse hasTax OrElse hasOtherCharges OrElse hasTDS OrElse IsRoundOffRequired
        txtTotalAmount.Visible = lblTotalAmount.Visible
    End Sub

    ''' <summary>
    ''' Total = amount - discount + tax (when added on top) + other charges - TDS + round off, the
    ''' inverse of how a saved voucher's amount is read back.
    ''' </summary>
    Private Sub computeTotalAmount(sender As Object, e As EventArgs)
        Dim afterDiscount As Decimal = CDec(Val(txtAmount.Text)) - CDec(Val(txtDiscountAmount.Text))
        ' Inclusive tax is not added again, since it is already inside the amount.
        Dim afterTax As Decimal = afterDiscount + If(chkTax.Checked AndAlso Not optIncTax.Checked, CDec(Val(txtTaxAmount.Text)), 0)
        Dim total As Decimal = afterTax + CDec(Val(txtOtherCharges.Text)) - CDec(Val(txtTDSAmount.Text))
        ' Round off is set automatically only when required, enabled in the main menu, and not
        ' triggered by the round-off box itself, so a value typed there is kept. Math.Round on
        ' Decimal rounds halves to even: 1102.40 gives -0.40, and 1102.50 gives -0.50.
        If IsRoundOffRequired AndAlso frmNewMainMenu.EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem.Checked AndAlso sender IsNot txtRoundOff Then
            txtRoundOff.Text = Format(Math.Round(total, 0) - total, decimalFormat)
        End If
        txtAmountAfterDiscount.Text = Format(afterDiscount, decimalFormat)
        txtAmountAfterTax.Text = Format(afterTax, decimalFormat)
        ' For example, 1000 - 100 discount + 162 tax + 50 charges - 10 TDS = 1102. The round off
        ' is added last.
        txtTotalAmount.Text = Format(total + CDec(Val(txtRoundOff.Text)), decimalFormat)
    End Sub

    Private Sub amountField_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged, txtDiscountAmount.TextChanged
        ' Tax depends on the amount and discount, so it is recomputed before the total.
        If chkTax.Checked Then cmdCalculateTax_Click(sender, e)
        computeTotalAmount(sender, e)
    End Sub

    Private Sub totalField_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAmount.TextChanged, txtOtherCharges.TextChanged
        ' The total follows changes to the tax and charges fields.
        computeTotalAmount(sender, e)
    End Sub
#End Region

#Region "Form, focus and keys"
    Private Sub textField_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtDiscountAmount.GotFocus, txtInvoiceNo.GotFocus, txtNarration.GotFocus, txtOtherCharges.GotFocus, cmbInventoryItem1.GotFocus, cmbServices1.GotFocus, cmbSearchByDebit1.GotFocus, cmbSearchToCredit1.GotFocus
        ' Each of these controls is handled as a TextBox by the shared highlight helper.
        txtGotFocus(CType(sender, TextBox))
    End Sub

    Private Sub textField_LostFocus(sender As Object, e As EventArgs) Handles txtAmount.LostFocus, txtDiscountAmount.LostFocus, txtInvoiceNo.LostFocus, txtNarration.LostFocus, txtOtherCharges.LostFocus, cmbInventoryItem1.LostFocus, cmbServices1.LostFocus, cmbSearchByDebit1.LostFocus, cmbSearchToCredit1.LostFocus
        txtLostFocus(CType(sender, TextBox))
        ' Leaving an account box acts like a selection, so a typed name also updates the balance
        ' and party details.
        If sender Is cmbSearchByDebit1 Then cmbsearchbydebit1_SelectedIndexChanged(sender, e)
        If sender Is cmbSearchToCredit1 Then cmbSearchToCredit1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub otherField_GotFocus(sender As Object, e As EventArgs) Handles calVoucherDate.GotFocus, calVoucherDueDate.GotFocus, cmbSelectTaxAccount.GotFocus
        ' The matching helper overload is chosen by control type.
        If TypeOf sender Is ComboBox Then controlGotFocus(CType(sender, ComboBox)) Else controlGotFocus(CType(sender, DateTimePicker))
    End Sub

    Private Sub otherField_LostFocus(sender As Object, e As EventArgs) Handles calVoucherDate.LostFocus, calVoucherDueDate.LostFocus, cmbSelectTaxAccount.LostFocus
        If TypeOf sender Is ComboBox Then controlLostFocus(CType(sender, ComboBox)) Else controlLostFocus(CType(sender, DateTimePicker))
    End Sub

    ''' <summary>
    ''' Enter moves to the next field (Shift+Enter back); in the item and service boxes it adds the
    ''' line. Escape leaves the item boxes for the amount.
    ''' </summary>
    Private Sub field_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmount.KeyDown, txtDiscountAmount.KeyDown, txtInvoiceNo.KeyDown, txtNarration.KeyDown, txtOtherCharges.KeyDown, calVoucherDate.KeyDown, calVoucherDueDate.KeyDown,
            cmbSelectTaxAccount.KeyDown, cmbSearchByDebit1.KeyDown, cmbSearchToCredit1.KeyDown, cmbInventoryItem1.KeyDown, cmbServices1.KeyDown
        ' Escape leaves the item and service boxes. Enter without Shift there adds the line, while
        ' Shift+Enter there falls through and moves back. Any other Enter moves focus forward, or
        ' back with Shift, except Ctrl+Enter in the narration. Keys that reach Exit Sub are left
        ' to the control.
        If e.KeyCode = Keys.Escape AndAlso (sender Is cmbInventoryItem1 OrElse sender Is cmbServices1) Then
            txtAmount.Focus()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers <> Keys.Shift AndAlso sender Is cmbInventoryItem1 Then
            cmdAddInventoryItem_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers <> Keys.Shift AndAlso sender Is cmbServices1 Then
            cmdAddInventoryService_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter AndAlso Not (sender Is txtNarration AndAlso e.Modifiers = Keys.Control) Then
            SelectNextControl(CType(sender, Control), e.Modifiers <> Keys.Shift, True, True, True)
        Else
            Exit Sub
        End If
        ' Suppressing the key press stops a handled Enter or Escape from also reaching the
        ' control.
        e.SuppressKeyPress = True
    End Sub

    Private Sub calVoucherDate_ValueChanged(sender As Object, e As EventArgs) Handles calVoucherDate.ValueChanged, calVoucherDueDate.ValueChanged
        If sender Is calVoucherDate Then
            ' The due date cannot precede the voucher date. It is recomputed from the new date and
            ' the parties.
            calVoucherDueDate.MinDate = calVoucherDate.Value.Date
            If calVoucherDueDate.Visible Then calVoucherDueDate.Value = adjustDueDate(calVoucherDate.Value, Trim(cmbSearchByDebit1.Text), Trim(cmbSearchToCredit1.Text))
        End If
        ' With Nepali dates on, both dates are also shown converted with ToBS.
        If displayNepaliDate Then
            Dim converter As New AppNepaliDateConvertor
            txtNepaliDate.Text = converter.ToBS(calVoucherDate.Value)
            txtNepaliDueDate.Text = converter.ToBS(calVoucherDueDate.Value)
        End If
    End Sub

    Private Sub txtInvoiceNo_TextChanged(sender As Object, e As EventArgs) Handles txtInvoiceNo.TextChanged
        ' An empty number shows misty rose. Otherwise the box is yellow while focused and white
        ' when not.
        txtInvoiceNo.BackColor = If(txtInvoiceNo.Text.Trim = "", Color.MistyRose, If(txtInvoiceNo.Focused, Color.Yellow, Color.White))
    End Sub

    Private Sub cmbInventoryItem1_ItemSelected(sender As Object, e As Object) Handles cmbInventoryItem1.ItemSelected
        ' A picked item shows its details in the panel.
        displayItemDetailsInPanel(Trim(cmbInventoryItem1.Text))
    End Sub

    Private Sub frmCreateVoucher_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Open suggestion popups are hidden when the form loses activation, so none stays over
        ' another window.
        For Each box In {cmbInventoryItem1, cmbServices1, cmbSearchByDebit1, cmbSearchToCredit1}
            box.DoHideAuto()
        Next
    End Sub

    Private Sub frmCreateVoucher_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        ' Opens the voucher topic of the help file.
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Create_Voucher_help.htm")
    End Sub

    Private Sub frmCreateVoucher_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' adjustForm runs on every resize.
        adjustForm(Me, False, True)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Exit behaves exactly like Cancel.
        cmdCancel_Click(sender, e)
    End Sub

    Private Sub cmdBrowseItemImage_Click(sender As Object, e As EventArgs) Handles cmdBrowseItemImage.Click
        Using dialog As New OpenFileDialog
            ' Only the chosen path is kept in the box. Using disposes the dialog afterwards.
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtReferenceDoc.Text = dialog.FileName
        End Using
    End Sub

    Private Sub cmdDeleteItemImage_Click(sender As Object, e As EventArgs) Handles cmdDeleteItemImage.Click
        ' Clearing the box removes the reference.
        txtReferenceDoc.Text = ""
    End Sub

    Private Sub cmdViewItemImage_Click(sender As Object, e As EventArgs) Handles cmdViewItemImage.Click
        ' Nothing happens for an empty path or a file that no longer exists.
        If txtReferenceDoc.Text = "" OrElse Not IO.File.Exists(txtReferenceDoc.Text) Then Exit Sub
        Dim rep As New AppReports
        ' The path is handed to AppReports.selectFileNameInExplorer.
        rep.selectFileNameInExplorer(txtReferenceDoc.Text)
    End Sub
#End Region

End Class
