' Saves the voucher being created or altered on this form. It validates the input, asks for
' confirmations, then writes the voucher with its inventory, tax, charge, discount, bill and
' reference rows inside one SQLite transaction, and after that runs follow-up actions. Control
' passes through stages. Quick form checks return at once. Database-backed checks mostly set
' error_flag, so several prompts can appear before the save is dropped. Modal dialogs collect cash
' tender, cheque, buyer and export details. The transactional write commits only when every step
' succeeds and, in web mode, the server call succeeds too. Many form-level fields are read and
' rewritten along the way, so the order of the stages matters, among them edit_voucher_no_string,
' itemMode, paid_amount, paymentMode, portCode and the buyer details. After a successful save it
' may show or print the invoice, send a message and offer cheque printing, then it closes the form
' and queues the next screen on the main menu.
Imports System.Text.RegularExpressions
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form
#Region "Important functions"

    ''' <summary>
    ''' buttonName picks the follow-up after a successful save: "SaveAndReceipt", "SaveAndView" or
    ''' "save". The method can switch it to "save" itself, after the quick receipt dialog or when
    ''' the party is not a debtor or creditor, so later branches test the rewritten value, not the
    ''' button that was pressed.
    ''' </summary>
    Private Sub saveButtonCode(ByVal buttonName As String)
        ' When checkCompanyFileExists returns False, the form ends with DialogResult Cancel and is
        ' disposed before any field is read, so nothing is validated or written.
        If checkCompanyFileExists() = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        Dim roundOffAmountExists As Boolean = False
        Dim roundOffAmount As Decimal
        ' TryParse leaves roundOffAmount at 0 for blank or non-numeric text, so such text counts
        ' as no round off. Any nonzero value sets the flag, including a negative one such as
        ' -0.40. The flag then makes the total come from txtTotalAmount and posts a Round Off
        ' line.
        Decimal.TryParse(txtRoundOff.Text, roundOffAmount)
        If roundOffAmount <> 0 Then
            roundOffAmountExists = True
        End If

        ' Filled only in edit mode with web mode on. For receipts, payments and returns it holds
        ' the bills linked to the old voucher, the voucher id and the company key; for other types
        ' it holds only the voucher id. It goes to AppExportImport.insertVoucher when an
        ' alteration is exported.
        Dim hash As New Hashtable 'this hash will store new v_id, v_id of all the deleted bill when altering a sales/purchase entry
        ' invoiceVid is set again only on the SaveAndReceipt path near the end, so any other
        ' outcome leaves it empty.
        invoiceVid = "" 'clear the global invoice vid as we are creating a new invoice
        'code to check if error message is shown or not
        cmbSearchByDebit1.Text = Trim(cmbSearchByDebit1.Text)
        cmbSearchToCredit1.Text = Trim(cmbSearchToCredit1.Text)
        ' The names are trimmed first, so stray spaces typed around a valid account name do not
        ' fail this exact-match lookup against the two name lists. createVoucherResult is cleared
        ' here so a result from an earlier attempt does not survive a failed save; it is set True
        ' only after the voucher row is written.
        If Not debitNameList.Contains(cmbSearchByDebit1.Text) OrElse Not creditNameList.Contains(cmbSearchToCredit1.Text) Then
            MsgBox(convertToSecondryLanguage("1013") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1013", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbSearchByDebit1.Focus()
            Exit Sub
        Else
            createVoucherResult = False
        End If
        ' With other charges ticked but a zero or unparsable amount, the box is unticked and the
        ' method returns with no message, so the user has to press save again to go on without the
        ' charge.
        If chkOtherCharge.Checked Then
            Dim tmpFlag As Decimal = 0
            Decimal.TryParse(txtOtherCharges.Text, tmpFlag)
            If tmpFlag = 0 Then
                chkOtherCharge.Checked = False
                Exit Sub
            End If
        End If


        ' itemMode is changed only while the item mode panel is visible; otherwise it keeps the
        ' value the form set earlier. The tax split and the discount posting below both branch on
        ' 1 (common) and 0 (separate).
        If (panelItemMode.Visible = True) Then
            If (optCommonDiscount.Checked) Then
                itemMode = 1
            End If

            If (optSeparateDiscount.Checked) Then
                itemMode = 0
            End If
        End If

        txtInvoiceNo.Text = Trim(txtInvoiceNo.Text)
        ' Any run of 17 consecutive digits anywhere in the trimmed invoice number blocks the save.
        ' For example "INV12345678901234567" matches, while a 16-digit run does not.
        Dim rg As New Regex("([0-9]{17})")
        If rg.Match(txtInvoiceNo.Text).Success Then
            MsgBox(convertToSecondryLanguage("1014") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1014", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtInvoiceNo.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Place of supply is enforced only when the main menu option is ticked, GST is on, the
        ' panel is shown and the nature of transaction text does not contain "EXPORT". The typed
        ' text must then be one of the combo's own items.
        If (frmNewMainMenu.mandatePalceOfSupplyToolStripMenuItem.Checked) Then
            If isGSTIndiaOn = True Then
                If (panelPlaceOfSupply.Visible = True) AndAlso Not cmbNatureOfTransaction.Text.Contains("EXPORT") Then
                    If (cmbPlaceOfSupply.Items.Contains(cmbPlaceOfSupply.Text)) Then

                    Else
                        MsgBox(convertToSecondryLanguage("1015") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1015", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        cmbPlaceOfSupply.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If
        End If
        Dim cashSelected As Boolean = False
        Dim bankSelected As Boolean = False
        Dim buyerAccType As String = ""
        ' The wait cursor is turned on before the database work; each later early exit sets it
        ' back to Default itself.
        Me.Cursor = Cursors.WaitCursor
        Dim ap As New LogFile
        Dim ds As New AppDataHelper
        Try
            ' This block only gathers data. Any exception is logged and the method goes on with
            ' the defaults, so cashSelected, bankSelected and buyerAccType stay False or empty if
            ' the lookups fail.
            ds.openDatabase("")
            ' New sales invoices with single-series invoicing skip the duplicate number check,
            ' because their number is replaced with one from the server just before the insert.
            If (cmbVoucherType.Text = "Sales") AndAlso edit_voucher_no_string = "" AndAlso isDeliveryChallan = False AndAlso (My.Settings.Enable_SingleSeries_For_Invoicing = True) Then
                'In single series the invoice number is taken from the server while saving
            Else
                ' A duplicate number only asks. vbDefaultButton2 makes No the default, so pressing
                ' Enter keeps the user on the invoice number field.
                If (ds.checkDuplicateVoucherNumber(txtInvoiceNo.Text, edit_voucher_no_string, True, voucherTypeForCreateVoucher) = True) Then
                    If (MsgBox(String.Format(convertToSecondryLanguage("1023"), txtInvoiceNo.Text) & convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbDefaultButton2, "Query") = MsgBoxResult.No) Then
                        txtInvoiceNo.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If
            txtRefNo.Text = Trim(txtRefNo.Text)
            ' The reference number check works the same way as the invoice number check: Yes
            ' accepts the duplicate, and No returns with focus on the reference field.
            If (ds.checkDuplicateRefNumber(txtRefNo.Text, edit_voucher_no_string, True, voucherTypeForCreateVoucher, False) = True) Then
                If (MsgBox(String.Format(convertToSecondryLanguage("1025"), txtRefNo.Text) & vbNewLine & convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbDefaultButton2, "Query") = MsgBoxResult.No) Then
                    txtRefNo.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            ' A sale to a cash or bank account is a direct sale, which takes the buyer's own details
            ' (see the message party at the end of the save).
            If cmbVoucherType.Text = "Sales" Then buyerAccType = ds.getAccountType(cmbSearchByDebit1.Text)
            ' cashSelected and bankSelected are set only when the POS cash tender setting is on,
            ' and they decide whether the tender and cheque dialogs open later. buyerAccType is
            ' looked up for every sale, whatever the setting.
            If My.Settings.TransactionSettings_DisplayPOSCashTender Then
                If (cmbVoucherType.Text = "Sales") Then
                    Dim accType As String = ""
                    accType = ds.getAccountType(cmbSearchByDebit1.Text)
                    If (accType = "Cash-in-hand") Then
                        cashSelected = True
                    ElseIf (accType = "Bank A/Cs") Then
                        bankSelected = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' The logged message wraps the exception text between two localized strings; the save
            ' is not stopped here.
            ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                    & ex.Message & vbNewLine _
                                    & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ds.closeDatabase()
        End Try

        If (Me.calVoucherDueDate.Visible = True) Then
            ' The due date may equal the voucher date, which gives 0, but may not fall before it.
            ' A voucher dated the 10th with a due date of the 5th gives -5 and is rejected.
            If (DateDiff(DateInterval.Day, Me.calVoucherDate.Value.Date, calVoucherDueDate.Value.Date) < 0) Then
                MsgBox(convertToSecondryLanguage("1016") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1016", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Me.calVoucherDueDate.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ap.writetolog("entering - cmdSaveCreateVoucher_Click()", False, False)

        ' From here on, most checks set error_flag instead of returning, so several warnings can
        ' be shown in one attempt. The save is abandoned in one place, after the last dialog and
        ' the edit-mode file check.
        Dim error_flag As Boolean = False
        Dim create_voucher_type As String = Me.cmbVoucherType.Text
        Dim create_voucher_acname_by As String = Me.cmbSearchByDebit1.Text
        Dim create_voucher_acname_to As String = Me.cmbSearchToCredit1.Text
        ' The amount is kept as text and only checked for being blank here; the numeric total used
        ' for saving is worked out later from either txtAmount or txtTotalAmount.
        Dim create_voucher_amount As String = Me.txtAmount.Text

        ' The three checks run in order and only the first failure is reported. The whole rest of
        ' the save sits in the final Else, so any of these failures ends the method without
        ' writing or logging the exit line.
        If (create_voucher_acname_to = create_voucher_acname_by) Then
            MsgBox(convertToSecondryLanguage("1017") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1017", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.cmbSearchByDebit1.Focus()
            error_flag = True
            Me.Cursor = Cursors.Default
        ElseIf Trim(create_voucher_amount) = "" OrElse Trim(create_voucher_acname_to) = "" OrElse Trim(create_voucher_acname_by) = "" OrElse Trim(create_voucher_type) = "" Then
            MsgBox(convertToSecondryLanguage("1018") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1018", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.cmbSearchByDebit1.Focus()
            error_flag = True
            Me.Cursor = Cursors.Default
        ElseIf Not checkTaxFields() Then
            Me.chkTax.Focus()
            error_flag = True
            Me.Cursor = Cursors.Default
        Else
            ' Collects, as a comma-separated list, the bill voucher ids that the edited receipt,
            ' payment or return was set off against. It is split again inside the transaction to
            ' rebuild those bill rows for the web payload.
            Dim existingInvoicesAsString As String = ""
            If (isBKWebModeEnabled = True) Then
                Me.Cursor = Cursors.WaitCursor
                ' In web mode the local company database is regenerated from the latest data
                ' before anything is checked against it, so the existence test below sees the
                ' current server state.
                generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
                Me.Cursor = Cursors.Default
                If (edit_voucher_no_string <> "") Then
                    ' Any exception while reading is swallowed by the empty Catch, which leaves
                    ' existingInvoicesAsString with only the ids read before the failure; Finally
                    ' still closes the database.
                    Try
                        ds.openDatabase("")
                        ' If the edited voucher is no longer in the refreshed vouchers table, the
                        ' method returns at once; the Finally block still runs and closes the
                        ' database.
                        If (ds.vIdExistsInTable(edit_voucher_no_string, "vouchers") = False) Then
                            MsgBox("Either voucher does not exist or it has been modified" & vbNewLine & "Plese close this form and open again", MsgBoxStyle.OkOnly, error_flag)
                            Return
                        ElseIf (voucherTypeForCreateVoucher = "Receipt" OrElse voucherTypeForCreateVoucher = "Payment" OrElse voucherTypeForCreateVoucher = "Sales Return") OrElse voucherTypeForCreateVoucher = "Purchases Return" Then
                            Dim billIdsCmd As New SQLiteCommand
                            billIdsCmd.CommandText = "SELECT b_v_id FROM bill_receipt_payment WHERE r_p_v_id = @r_p_v_id;"
                            billIdsCmd.Parameters.AddWithValue("@r_p_v_id", edit_voucher_no_string)

                            Dim reader As SQLiteDataReader = Nothing
                            ds.selectFromDatabase("", reader, billIdsCmd)
                            Dim i As Integer = 0
                            While (reader.Read())
                                ' Rows whose b_v_id is "-1" or "-2" are skipped and the rest are
                                ' joined with commas. For example the rows 15, -1 and 22 give
                                ' "15,22".
                                If reader("b_v_id") <> "-1" AndAlso reader("b_v_id") <> "-2" Then
                                    If i = 0 Then
                                        existingInvoicesAsString = reader("b_v_id")
                                    Else
                                        existingInvoicesAsString += "," & reader("b_v_id")
                                    End If
                                    i += 1
                                End If
                            End While
                        End If
                    Catch ex As Exception

                    Finally
                        ds.closeDatabase()
                    End Try

                End If
            End If

            Dim totalVoucherAmount As Decimal = 0
            Dim create_voucher_eff_date As Integer = 0
            Dim create_v_eff_date_sqlite As String = ""
            Dim create_voucher_tax_bool As Boolean = Me.chkTax.Checked
            Dim create_voucher_discount_bool As Boolean = Me.chkDiscount.Checked
            Dim create_voucher_other_charge_bool As Boolean = Me.chkOtherCharge.Checked
            Dim create_voucher_tds_bool As Boolean = Me.chkTDS.Checked
            ' The narration goes through convertWritableString once. That converted text is what
            ' is stored, what fills %%narration%% in messages and what the cheque printing test
            ' searches.
            Dim create_voucher_narration As String = convertWritableString(txtNarration.Text)
            Dim comparisonResult As NSComparisonResult = NSComparisonResult.NSOrderedSame

            Dim portCode As String = ""
            Dim shippingBillNo As String = ""
            ' shippingBillDate starts as the current date and keeps it unless an edited export
            ' voucher had a stored date or the export dialog returns one. It is converted and
            ' passed to insertVoucher for every voucher type.
            Dim shippingBillDate As DateTime = Now

            If (voucherTypeForCreateVoucher = "Sales") Then
                ' The credit limit check runs only for sales and only when creditLimit is above 0.
                ' It adds the party's balance for the current period to the new total and blocks
                ' the save when the sum is above the limit; a sum exactly at the limit passes.
                ' With a limit of 50,000, an outstanding of 42,000 and a total of 10,000, the sum
                ' is 52,000 and the message reports an excess of 2,000.
                If creditLimit > 0 Then
                    Dim checkLimit As Boolean = True
                    Try
                        ds.openDatabase("")
                        'calcualte all the oustanding in debtor account
                        Dim outstandingAmount As Decimal = ds.getOpeningOrClosingBalanceGivenDate(cmbSearchByDebit1.Text, bgnDateString, endDateString, False, ds.includeOpeningBalanceOfExpenseAccounts(cmbSearchByDebit1.Text, ""))
                        ' For an account of type Sundry Creditors the balance is negated before
                        ' the comparison, so its sign is reversed relative to other accounts.
                        If ds.getAccountType(cmbSearchByDebit1.Text) = "Sundry Creditors" Then
                            outstandingAmount = -outstandingAmount
                        End If
                        ' When the edited voucher already belonged to this account, its old amount
                        ' is subtracted so it is not counted twice. If 42,000 includes an old
                        ' amount of 8,000 and the new total is 10,000, the check uses 34,000 +
                        ' 10,000 = 44,000.
                        If (edit_voucher_no_string <> "") AndAlso (cmbSearchByDebit1.Text = editAccNameForCreditLimit) Then
                            outstandingAmount -= editVchAmountForCreditLimit
                        End If
                        Dim tempTotalAmount As Decimal
                        tempTotalAmount = 0
                        ' The limit is compared with txtTotalAmount even when no tax, discount or
                        ' charge is applied; blank or invalid text counts as 0.
                        Decimal.TryParse(txtTotalAmount.Text, tempTotalAmount)
                        If (tempTotalAmount + outstandingAmount > creditLimit) Then
                            checkLimit = False

                            MsgBox(String.Format(convertToSecondryLanguage("1026"), CDec((tempTotalAmount + outstandingAmount) - creditLimit).ToString("c", cur)) & vbNewLine & _
                                  String.Format(convertToSecondryLanguage("1027"), cmbSearchByDebit1.Text) & vbNewLine & _
                                  String.Format(convertToSecondryLanguage("1028"), creditLimit.ToString("c", cur)) & vbNewLine & _
                                  String.Format(convertToSecondryLanguage("1029"), outstandingAmount.ToString("c", cur)) & vbNewLine & _
                                  String.Format(convertToSecondryLanguage("1030"), tempTotalAmount.ToString("c", cur)) & vbNewLine & vbNewLine _
                                  & "ERRCODE: " & getErrorCode("1026", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        End If

                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                & ex.Message & vbNewLine _
                                                & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try

                    ' checkLimit starts True and only the limit test clears it, so an exception in
                    ' the lookup is logged and does not block the save.
                    If checkLimit = False Then
                        Me.txtTotalAmount.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If

            Try
                ds.openDatabase("")
                ' This SQLite-format voucher date is reused by every later insert, the cheque date
                ' and the audit log. If the database open fails before this line it stays empty.
                create_v_eff_date_sqlite = ds.convertDateFromDisplayToSqliteFormat(Me.calVoucherDate.Value)
                If edit_voucher_no_string <> "" Then
                    ' When an export or deemed export voucher is edited, its stored port code and
                    ' shipping bill details are read so the export dialog opens filled in. ifnull
                    ' turns NULL columns into empty strings, and an empty shipping_date leaves
                    ' shippingBillDate at its default.
                    If isGSTIndiaOn Then
                        If (AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text) = NatureOfTransaction.Exports _
                            OrElse AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text) = NatureOfTransaction.DeemedExports) Then
                            Dim exportDetailsCmd As New SQLiteCommand
                            exportDetailsCmd.CommandText = "SELECT ifnull(port_code,'') as port_code, ifnull(shipping_no,'') as shipping_no, ifnull(shipping_date,'') as shipping_date FROM vouchers WHERE v_id=@v_id"
                            exportDetailsCmd.Parameters.AddWithValue("@v_id", edit_voucher_no_string)
                            Dim reader As SQLiteDataReader = Nothing
                            ds.selectFromDatabase("", reader, exportDetailsCmd)
                            If reader.Read() Then
                                portCode = reader("port_code").ToString()
                                shippingBillNo = reader("shipping_no").ToString()
                                If (reader("shipping_date").ToString() <> "") Then
                                    shippingBillDate = ds.convertDateFromSqliteToDisplayFormat(reader("shipping_date").ToString())
                                End If

                            End If
                        End If
                    End If
                End If

                'check if any item is added before its purchase date or not
                If (DataGridView1.RowCount > 0) Then
                    ' Each grid row is checked in turn: that it is not dated too early for the
                    ' item's stored date, that its rate or quantity is not zero, and, for sales,
                    ' that its rate is not below the purchase cost. A No answer in the last two
                    ' stops the loop on that row.
                    Dim i As Integer = 0
                    Dim readerItemDetails As SQLiteDataReader = Nothing
                    For i = 0 To DataGridView1.RowCount - 1
                        Dim itemName As String = DataGridView1.Rows(i).Cells("item").Value.ToString()
                        Dim itemRateInVoucher As Decimal = 0
                        Dim itemsQtyInVoucher As Decimal = 0
                        Decimal.TryParse(DataGridView1.Rows(i).Cells("rate").Value, itemRateInVoucher)
                        Decimal.TryParse(DataGridView1.Rows(i).Cells("qty").Value, itemsQtyInVoucher)

                        ' The first column read back is a date for the item. The voucher is
                        ' rejected when that date plus one day lies at least one whole day after
                        ' the voucher date and time. error_flag is set but the loop goes on, so
                        ' each such item gets its own message.
                        ds.getItemDetailsFromPurchasesForCreationDate(itemName, readerItemDetails)

                        If readerItemDetails.Read() Then
                            If DateDiff(DateInterval.Day, calVoucherDate.Value, ds.convertDateFromSqliteToDisplayFormat(ds.addADay(readerItemDetails(0)))) > 0 Then

                                MsgBox(String.Format(convertToSecondryLanguage("1019"), itemName) & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1019", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                                error_flag = True
                            End If
                        End If
                        ' The reader is closed on every pass because the same variable is filled
                        ' again for the next row.
                        readerItemDetails.Close()

                        'check for low rate and qty subs
                        If My.Settings.TransactionSettings_DisplayZeroRateZeroQtyWarning Then
                            ' A zero rate is asked about first; a zero quantity is asked about
                            ' only when the rate is nonzero. No puts the current cell on the
                            ' matching display column and stops the loop; Yes moves on.
                            If itemRateInVoucher = 0 Then
                                'rate 0
                                If MsgBox(String.Format(convertToSecondryLanguage("1031"), itemName) & vbNewLine & convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                                    error_flag = True
                                    DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("displayRate")
                                    DataGridView1.Focus()
                                    Exit For
                                End If
                            ElseIf itemsQtyInVoucher = 0 Then
                                'qty 0
                                If MsgBox(String.Format(convertToSecondryLanguage("1032"), itemName) & vbNewLine & convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                                    error_flag = True
                                    DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("displayQty")
                                    DataGridView1.Focus()
                                    Exit For
                                End If
                            End If
                        End If

                        'check for lower then purchase sale rate
                        If voucherTypeForCreateVoucher = "Sales" Then
                            ' With the rate preference setting on and stock above zero, the
                            ' comparison price is the current inventory value divided by the units
                            ' left. For example 1,200 over 40 units gives 30, so a rate of 28 asks
                            ' for confirmation. With no stock, or with the setting off, the
                            ' previous purchase price is used instead.
                            If My.Settings.TransactionSettings_DisplayLowSalePriceWarning Then
                                Dim lastPurchasePrice As Decimal = 0
                                If My.Settings.TransactionSetting_MfgJurnalRatePreference Then

                                    Dim availableUnitsInStock As Decimal = ds.getItemUnitsLeft(itemName, ds.convertDateFromDisplayToSqliteFormat(Now), False, "")
                                    If availableUnitsInStock <= 0 Then
                                        Decimal.TryParse(ds.getPreviousPurchasePriceGivenItemName(itemName, "", True), lastPurchasePrice)
                                    Else
                                        Dim itemCurrentInvValue As Decimal = ds.getItemInvValue(itemName, ds.convertDateFromDisplayToSqliteFormat(Now), False)
                                        Decimal.TryParse(itemCurrentInvValue / availableUnitsInStock, lastPurchasePrice)
                                    End If

                                Else
                                    Decimal.TryParse(ds.getPreviousPurchasePriceGivenItemName(itemName, "", True), lastPurchasePrice)

                                End If

                                If itemRateInVoucher < lastPurchasePrice Then
                                    If MsgBox(String.Format("Sale price for item: {0} is less than purchase price.", itemName) _
                                              & vbNewLine & convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                                        error_flag = True
                                        DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("displayRate")
                                        DataGridView1.Focus()
                                        Exit For
                                    End If
                                End If
                            End If
                        End If

                    Next

                End If

                ' For sales, purchases and their returns, the chosen GST type is checked against
                ' the states. The party is the debit account for Sales and Purchases Return and
                ' the credit account for Purchase and Sales Return.
                If isGSTIndiaOn Then
                    If (voucherTypeForCreateVoucher = "Sales") OrElse (voucherTypeForCreateVoucher = "Sales Return") OrElse (voucherTypeForCreateVoucher = "Purchase") OrElse (voucherTypeForCreateVoucher = "Purchases Return") Then
                        Dim accountToCheck As String = create_voucher_acname_by
                        If (cmbVoucherType.Text = "Purchase") Or (cmbVoucherType.Text = "Sales Return") Then
                            accountToCheck = create_voucher_acname_to
                        End If

                        Dim tmpCompanyState As String = ds.findCompanyState()
                        Dim tmpPartyState As String = ""


                        ' Both replacements change the combo text itself before returnStateCode
                        ' looks it up. The rewritten text is also what gets stored as the place of
                        ' supply if the combo's items contain it.
                        If (cmbPlaceOfSupply.Text = "Telengana") Then
                            cmbPlaceOfSupply.Text = "Telangana"
                        End If

                        If (cmbPlaceOfSupply.Text = "Dadra & Nagar Haveli") Then
                            cmbPlaceOfSupply.Text = "Dadra & Nagar Haveli & Daman & Diu"
                        End If

                        ' With no place of supply chosen, the party's state comes from its account
                        ' instead of from the combo.
                        If cmbPlaceOfSupply.Text = "" Then
                            tmpPartyState = ds.findPartyState(accountToCheck)
                        Else
                            tmpPartyState = returnStateCode(cmbPlaceOfSupply.Text)
                        End If

                        Select Case AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text)
                            ' These natures expect interstate GST. If local (CGST and SGST) is
                            ' chosen, the user is asked, and No blocks the save.
                            Case NatureOfTransaction.DeemedExports, NatureOfTransaction.Exports, NatureOfTransaction.SEZExport, NatureOfTransaction.SEZSupplies, NatureOfTransaction.InterStateCompositionDealerSupply, NatureOfTransaction.InterStateSupplies

                                If optGSTTaxTypeLocal.Checked = True Then
                                    If (MsgBox(convertToSecondryLanguage("1033") & vbNewLine & convertToSecondryLanguage("1034"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No) Then
                                        optGSTTaxTypeLocal.Focus()
                                        error_flag = True
                                    End If
                                End If
                            ' For other natures the two states are compared. If either is empty,
                            ' nothing is asked. If they match and interstate is chosen, the user
                            ' is asked. If they differ and local is chosen, the user is asked. In
                            ' both prompting cases a No blocks the save.
                            Case Else

                                If tmpCompanyState = "" OrElse tmpPartyState = "" Then
                                    'do not display the warning as state of the company and the party/ place of supply is empty
                                ElseIf (tmpCompanyState = tmpPartyState) Then
                                    'check gst type selected by user is inter state or not
                                    If optGSTTaxTypeInterstate.Checked = True Then
                                        If (MsgBox(convertToSecondryLanguage("1035") & vbNewLine & convertToSecondryLanguage("1034"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No) Then
                                            optGSTTaxTypeInterstate.Focus()
                                            error_flag = True
                                        End If
                                    End If
                                Else
                                    ' state are not same see if the gst type selected is local or not
                                    If optGSTTaxTypeLocal.Checked = True Then
                                        If (MsgBox(convertToSecondryLanguage("1024") & vbNewLine & convertToSecondryLanguage("1034"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No) Then
                                            optGSTTaxTypeLocal.Focus()
                                            error_flag = True
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            Catch ex As Exception
                ' An exception anywhere in the date, item or GST checks is logged and the save
                ' goes on with whatever error_flag holds so far.
                ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                 & ex.Message & vbNewLine _
                                 & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ds.closeDatabase()
            End Try

            Dim reference_doc_as_string As String = ""

            Dim cmd1_success As Boolean = True
            Dim lastVoucherId As Integer = -1

            totalVoucherAmount = 0
            ' Any adjustment (tax, discount, other charges, TDS or round off) makes the saved
            ' amount come from txtTotalAmount; otherwise txtAmount is used. For example, an amount
            ' of 1,000 with tax ticked and a total of 1,180 saves 1,180.
            If create_voucher_tax_bool = True OrElse create_voucher_discount_bool = True OrElse _
              create_voucher_other_charge_bool = True OrElse create_voucher_tds_bool = True OrElse roundOffAmountExists Then
                Decimal.TryParse(txtTotalAmount.Text, totalVoucherAmount)
            Else
                Decimal.TryParse(txtAmount.Text, totalVoucherAmount)
            End If

            ' The cash tender dialog opens only for a cash sale with no earlier error and a
            ' nonzero total. It starts from the previous paid_amount and writes back the paid and
            ' returned amounts; Cancel blocks the save. In every other case both fields are reset
            ' to Nothing before the insert.
            If error_flag = False AndAlso (cashSelected = True) AndAlso (totalVoucherAmount <> 0) Then
                Dim obj As New frmPOSCashTender
                obj.invoiceAmount = totalVoucherAmount
                obj.paid_amount = paid_amount

                If (obj.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel) Then
                    error_flag = True
                Else
                    paid_amount = obj.paid_amount
                    return_amount = obj.return_amount
                End If
            Else
                paid_amount = Nothing
                return_amount = Nothing
            End If

            If error_flag = False Then
                ' For a bank sale the cheque dialog is filled from the payment fields when a
                ' payment mode was already chosen. OK writes the four values back into the form
                ' fields passed to insertVoucher, and any other result blocks the save.
                If (bankSelected = True) AndAlso (totalVoucherAmount <> 0) Then
                    Dim obj As New frmChequeDetails

                    If (paymentMode <> "") Then
                        obj.paymentMode = paymentMode
                        obj.bankName = bankName
                        obj.chequeNo = cardAccNumber
                        obj.remarks = BankTransactionRemarks
                    End If

                    If (obj.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                        paymentMode = obj.paymentMode
                        bankName = obj.bankName
                        cardAccNumber = obj.chequeNo
                        BankTransactionRemarks = obj.remarks
                    Else
                        error_flag = True
                    End If
                End If
            End If

            ' The buyer details screen takes the direct sale's buyer and shipping details, its rate type
            ' and the payment link choice, and writes them back here; Cancel blocks the save.
            If error_flag = False AndAlso (buyerAccType = "Cash-in-hand" OrElse buyerAccType = "Bank A/Cs") Then
                frmBuyerDetails.accType = buyerAccType
                frmBuyerDetails.aname = cmbSearchByDebit1.Text
                frmBuyerDetails.rateTypeForMultiplePricing = rateTypeForMultiplePricing
                frmBuyerDetails.txtBuyerName.Text = buyerName
                frmBuyerDetails.txtBuyerPhno.Text = buyerPhno
                frmBuyerDetails.txtBuyerAddress.Text = buyerAddress
                frmBuyerDetails.txtBuyerTaxRegnNo.Text = buyerTaxRegNo
                frmBuyerDetails.txtShippingName.Text = shippingName
                frmBuyerDetails.txtShippingPhno.Text = shippingPhno
                frmBuyerDetails.txtShippingAddress.Text = shippingAddress
                frmBuyerDetails.showPaymentLinkChoice()
                If frmBuyerDetails.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then error_flag = True
            End If

            ' Exports and deemed exports need the port and shipping bill details. In edit mode the
            ' dialog starts with the values read from the stored voucher; Cancel blocks the save,
            ' and OK replaces the three local values.
            If error_flag = False Then
                If isGSTIndiaOn Then
                    If (AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text) = NatureOfTransaction.Exports _
                        OrElse AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text) = NatureOfTransaction.DeemedExports) Then
                        Dim portDetailsForm As New frmExportInvoiceDetails()
                        If edit_voucher_no_string <> "" Then
                            portDetailsForm.PortCode = portCode
                            portDetailsForm.ShippingBillNo = shippingBillNo
                            portDetailsForm.ShippingBillDate = shippingBillDate
                            portDetailsForm.isSetValues = True
                        End If

                        If portDetailsForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            error_flag = True
                        Else
                            portCode = portDetailsForm.PortCode
                            shippingBillNo = portDetailsForm.ShippingBillNo
                            shippingBillDate = portDetailsForm.ShippingBillDate
                        End If

                    End If


                End If

            End If


            Dim reason As String = ""
            ' With the audit trail on, an alteration needs a reason; an empty or all-space reason
            ' blocks the save. New vouchers are never asked.
            If (error_flag = False) Then
                If (edit_voucher_no_string <> "") Then
                    If (My.Settings.enableAuditTrail = True) Then
                        reason = reasonForAlterVoucher()
                        If reason.Trim() = "" Then
                            error_flag = True
                        End If
                    End If
                End If
            End If


            Try
                ' The connection test runs only when both the web module and web mode are on. An
                ' exception from it is logged but does not set error_flag.
                If isBKWebModuleEnabled AndAlso isBKWebModeEnabled Then
                    If AppAPIs.ConnectServerAPIs.CheckForInternetConnection Then

                    Else
                        MsgBox("Voucher cannot be created" & vbNewLine & "Please check your Internet connection.", MsgBoxStyle.Critical, "No Internet access.")
                        error_flag = True
                    End If
                End If
            Catch ex As Exception
                ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                         & ex.Message & vbNewLine _
                                         & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try


            ' deleteFile runs only after all the checks above have passed. If it returns False the
            ' save is blocked.
            If Not edit_voucher_no_string = "" AndAlso error_flag = False Then 'Edit mode
                Dim check As Boolean = AppExportImport.deleteFile(voucherTypeForCreateVoucher, edit_voucher_no_string, True)

                If Not check Then
                    MsgBox(convertToSecondryLanguage("1022") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1022", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    error_flag = True
                End If
            End If

            ' All the flagged checks and cancelled dialogs above end here, before the transaction
            ' is opened.
            If error_flag = True Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'all validation are done,

            Dim serverVoucherId As String = ""
            Dim auditTrailVchId As String = ""
            Dim auditTrailInvoiceNo As String = ""
            Dim vchType As String = ""
            ' Stays True unless the all-vouchers insert takes its non-GSTR branch. The outstanding
            ' amount in the automatic message is then divided by 1.18.
            Dim storeGSTR1_After_EwayBill_Transition As Boolean = True
            Dim paymentLink As String = ""
            Dim paymentLinkVoucherId As String = ""

            Dim serverCalls As New AppServerAPIs

            ' Maps each linked order id to the change table returned when that order is
            ' re-exported in web mode, and is handed to the voucher export so the server payload
            ' carries them.
            Dim bKWebStoredPayload As New Hashtable(New Dictionary(Of String, Hashtable)())

            Try
                ds.openDatabase("")
                ' Everything up to Commit runs in this transaction. Each Throw inside it leaves
                ' the Using block without committing, and disposing an uncommitted SQLite
                ' transaction rolls it back, so a failed step leaves no partial voucher behind.
                Using trnsctn As SQLiteTransaction = ds.con.BeginTransaction
                    Dim billNumber As String = ""
                    Dim editVoucherId As Integer = 0

                    ''---taxes name and percentage
                    Dim taxSchemeNameAppliedOnVoucher As String = ""
                    Dim taxSchemePercentageAppliedOnVoucher As String = ""

                    'txt1 is the name of the text box of tax column, the text has tax name (example abc:5%)
                    If create_voucher_tax_bool = True Then
                        ' The voucher-level tax scheme name and percentage are taken from the form
                        ' globals only when tax is ticked; otherwise both stay empty.
                        taxSchemeNameAppliedOnVoucher = Trim(globalTaxSchemeName)
                        taxSchemePercentageAppliedOnVoucher = Trim(globalTaxSchemePercentage)
                    End If

                    'only for receipt/ payment voucher with advance payment flag enabled
                    Dim advancePaymentFlagEnabled As Boolean = False
                    If ((Me.cmbVoucherType.Text = "Receipt") AndAlso (voucherSubTypeForCreateVoucher = 2)) OrElse ((Me.cmbVoucherType.Text = "Payment") AndAlso (voucherSubTypeForCreateVoucher = 5)) Then
                        advancePaymentFlagEnabled = True
                    End If

                    ' For cheque receipts and payments, portCode is set to "New". In edit mode it
                    ' keeps the stored port_code instead, but only when the stored amount, payment
                    ' mode, bank name and card number all match the current ones.
                    If ((Me.cmbVoucherType.Text = "Receipt") OrElse (Me.cmbVoucherType.Text = "Payment")) Then
                        If paymentMode = "Cheque" Then
                            portCode = "New"
                            If (edit_voucher_no_string <> "") Then
                                Dim reader As SQLiteDataReader = Nothing
                                ds.getVoucherDetails(edit_voucher_no_string, reader, Nothing)
                                If (reader.Read()) Then
                                    Dim amt As Decimal = 0
                                    Decimal.TryParse(reader("amount"), amt)

                                    If amt = create_voucher_amount AndAlso reader("payment_mode") = paymentMode AndAlso reader("bank_name") = bankName _
                                        AndAlso reader("card_number").ToString() = cardAccNumber Then
                                        portCode = reader("port_code").ToString()
                                    End If

                                End If
                            End If
                        End If
                    End If

                    ' In edit mode the old voucher is deleted inside the transaction and the
                    ' voucher is inserted again. lastVoucherId is then read after the insert,
                    ' while editVoucherId keeps the original id for updateVoucherNumberAfterEdit.
                    If edit_voucher_no_string <> "" Then 'Edit mode
                        ' This assigns the string id to an Integer through implicit conversion;
                        ' text that is not a number raises an exception that ends in the outer
                        ' Catch and rolls back.
                        editVoucherId = edit_voucher_no_string

                        cmd1_success = ds.deleteVoucher(editVoucherId, False, False)
                        If isBKWebModeEnabled Then
                            If (voucherTypeForCreateVoucher = "Receipt" OrElse voucherTypeForCreateVoucher = "Payment" OrElse voucherTypeForCreateVoucher = "Sales Return") OrElse voucherTypeForCreateVoucher = "Purchases Return" Then
                                Dim billReader As SQLiteDataReader = Nothing
                                Dim billCmd As New SQLiteCommand
                                Dim billParamNames As New List(Of String)
                                ' Each id from the earlier list becomes its own parameter. The
                                ' list "15,22" gives the query "Select * from bill where v_id
                                ' in(@b0,@b1);" with the two values bound.
                                Dim billIds As String() = existingInvoicesAsString.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                                For p As Integer = 0 To billIds.Length - 1
                                    billParamNames.Add("@b" & p)
                                    billCmd.Parameters.AddWithValue("@b" & p, billIds(p))
                                Next
                                Dim selectQueryBill As String = "Select * from bill where v_id in(" & String.Join(",", billParamNames) & ");"
                                billCmd.CommandText = selectQueryBill
                                ds.selectFromDatabase("", billReader, billCmd)

                                ' Each bill becomes a hashtable of v_id, amount and due date. CInt
                                ' rounds the amount to a whole number, halves going to the even
                                ' neighbour, so 150.5 becomes 150 and 151.5 becomes 152.
                                Dim billArray As New ArrayList()
                                While (billReader.Read)
                                    Dim billHash As New Hashtable()
                                    billHash.Add("v_id", billReader("v_id"))
                                    billHash.Add("amount", CInt(billReader("amount")))
                                    billHash.Add("due_date", billReader("due_date"))
                                    billArray.Add(billHash)
                                End While
                                hash.Add("bill", billArray)
                                hash.Add("v_id", editVoucherId)
                                hash.Add("company_key", companyKeyForBKWeb)
                            Else
                                hash.Add("v_id", editVoucherId)
                            End If
                        End If
                    ElseIf (convertDeliveryChallanToSales = True) Then
                        If (deliveryChallanNumber <> -1) Then
                            Dim deletedInvoiceIdArray As New ArrayList()
                            If convertDeliveryChallanToSalesVoucherList.Count() > 1 Then
                                deletedInvoiceIdArray = convertDeliveryChallanToSalesVoucherList

                            Else
                                deletedInvoiceIdArray.Add(deliveryChallanNumber)
                            End If
                            cmd1_success = ds.setOffDeliveryChallanAgainstInvoice(deletedInvoiceIdArray)
                        End If
                    End If

                    ' A failed delete or set-off aborts the save here, before the new voucher row
                    ' is written.
                    If Not cmd1_success Then
                        Throw New Exception("Error while saving values")
                    End If

                    ' gstType stays -1 when GST is off or neither option is ticked.
                    Dim gstType As Integer = -1
                    If isGSTIndiaOn Then
                        If optGSTTaxTypeLocal.Checked Then
                            gstType = Sales_Purchase_Debit_Credit_Note.GSTType.cgstAndSgst
                        ElseIf optGSTTaxTypeInterstate.Checked Then
                            gstType = Sales_Purchase_Debit_Credit_Note.GSTType.igst
                        End If
                    End If

                    Dim salesperson As String = ""
                    If panelSalesperson.Visible Then
                        salesperson = Trim(cmbSalesperson.Text)
                    End If

                    Dim placeOfSupply As String = ""
                    If panelPlaceOfSupply.Visible Then
                        ' Only a place of supply that is one of the combo's own items is stored;
                        ' free text that is not in the list saves as an empty string.
                        If cmbPlaceOfSupply.Items.Contains(cmbPlaceOfSupply.Text) Then
                            placeOfSupply = Trim(cmbPlaceOfSupply.Text)
                        End If
                    End If

                    Dim natureOfTransactionValue As Integer = 0
                    natureOfTransactionValue = AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text)

                    Dim shippingBillDateSqlFormat As String = ""
                    shippingBillDateSqlFormat = ds.convertDateFromDisplayToSqliteFormat(shippingBillDate)

                    ' The voucher timestamp is refreshed to the current UTC time only when
                    ' setCurrentTimeStamp is set; otherwise the value already held by v_time_stamp
                    ' is saved.
                    If setCurrentTimeStamp = True Then
                        Dim unixTimeObject As New AppAPIs.UnixTimeStamp()
                        v_time_stamp = unixTimeObject.convertDateTimeToUnixTimestamp(DateTime.UtcNow)
                    End If

                    ' Single-series numbering asks the server for the invoice number inside the
                    ' transaction, after every check has passed, and writes it into txtInvoiceNo
                    ' before the insert. With no connection or an empty reply, the exception rolls
                    ' everything back and its message is logged. This path is skipped in web mode.
                    If (create_voucher_type = "Sales") AndAlso edit_voucher_no_string = "" AndAlso isDeliveryChallan = False Then
                        If (My.Settings.Enable_SingleSeries_For_Invoicing = True) AndAlso isBKWebModeEnabled = False Then
                            'When Single Series is enabled, generate the latest invoice no from server
                            Dim InvoiceNumberFieldInServer As Boolean = False
                            Dim errMsgFromInvoiceNumberFieldInServer As String = ""
                            If AppAPIs.ConnectServerAPIs.CheckForInternetConnection Then
                                Dim invoiceNumberFromServer As String = getInvoiceNoForSingleSeries()
                                If invoiceNumberFromServer = "" Then
                                    InvoiceNumberFieldInServer = True
                                    errMsgFromInvoiceNumberFieldInServer = convertToSecondryLanguage("1566")
                                Else
                                    txtInvoiceNo.Text = invoiceNumberFromServer
                                End If
                            Else
                                InvoiceNumberFieldInServer = True
                                errMsgFromInvoiceNumberFieldInServer = convertToSecondryLanguage("1334")
                            End If

                            If InvoiceNumberFieldInServer = True Then
                                Throw New Exception(errMsgFromInvoiceNumberFieldInServer & vbNewLine & convertToSecondryLanguage("1568"))
                            End If

                        End If
                    End If

                    ' Creating the payment link is best effort: any exception is swallowed, and
                    ' paymentLink and paymentLinkVoucherId then stay empty. The account email is
                    ' kept only when isValidEmailId accepts it, and only the two listed payment
                    ' modes create a link.
                    If onlinePaymentModule Then 'This is separate module
                        If createOnlinePaymentLink Then
                            Try
                                Dim thisAccountEmail As String = ""
                                Dim cmdGetEmail As New SQLiteCommand
                                cmdGetEmail.CommandText = "SELECT ifnull(email_id,'') as email_id FROM account_detail WHERE aname=@aname ;"
                                cmdGetEmail.Parameters.AddWithValue("@aname", convertWritableString(cmbSearchByDebit1.Text))
                                Dim readerEmail As SQLiteDataReader = Nothing
                                ds.selectFromDatabase("", readerEmail, cmdGetEmail)
                                If readerEmail.Read Then
                                    thisAccountEmail = readerEmail("email_id").ToString()
                                    If isValidEmailId(thisAccountEmail) = False Then
                                        thisAccountEmail = ""
                                    End If
                                End If

                                Dim linkObj As New appPaymentLink()
                                Dim resObj As New JObject

                                If (My.Settings.onlinePaymentMode = "Book Keeper") OrElse (My.Settings.onlinePaymentMode = "Cashfree") Then
                                    linkObj.generatePaymentLink(buyerName, thisAccountEmail, buyerPhno, totalVoucherAmount, "INR", "Testing", txtInvoiceNo.Text, ds.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value), resObj, paymentLink, paymentLinkVoucherId)
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    End If

                    ' When insertVoucher returns False, the error is shown and error_flag is set.
                    ' lastVoucherId then stays -1, so the commit block below is skipped and the
                    ' transaction is rolled back when it is disposed.
                    If (ds.insertVoucher(cmbInvoiceType.SelectedIndex, cmbSearchByDebit1.Text, cmbSearchToCredit1.Text, totalVoucherAmount, create_v_eff_date_sqlite, create_voucher_narration, create_voucher_type, True, txtInvoiceNo.Text, itemMode, convertWritableString(txtRefNo.Text), buyerName, buyerPhno, buyerAddress, gstType, salesperson, placeOfSupply, ewayBill, natureOfTransactionValue, portCode, shippingBillNo, shippingBillDateSqlFormat, latitude, longitude, v_time_stamp, buyerTaxRegNo, paymentMode, bankName, cardAccNumber, BankTransactionRemarks, paid_amount, return_amount, shippingName, shippingPhno, shippingAddress, 0, paymentLinkVoucherId, paymentLinkVoucherId, paymentLink, eInvoiceDetails.e_invoice_ack_no, eInvoiceDetails.e_invoice_ack_date, eInvoiceDetails.e_invoice_irn, eInvoiceDetails.e_invoice_signed_invoice, eInvoiceDetails.e_invoice_signed_qrcode, buyer_city, buyer_pincode, ship_city, ship_pincode, AppUserPermissions.currentUserName, Nothing, unique_server_id)) Then

                        ' Stock lines are written by voucher type: Purchase and Sales Return go
                        ' through the purchases routine, and Sales and Purchases Return through
                        ' the sales routine. hashBatch is passed only when batch expiry is on.
                        If create_voucher_type = "Purchase" OrElse create_voucher_type = "Sales Return" Then
                            'code for purchase for v.2 tables
                            cmd1_success = ds.inventoryPurchasesAddMultipleDisc(DataGridView1, create_v_eff_date_sqlite, False, "", True, If(My.Settings.ItemTable_EnableBatchExpiry = True, hashBatch, Nothing))
                        ElseIf create_voucher_type = "Sales" OrElse create_voucher_type = "Purchases Return" Then
                            'code for sales from v.2 tables
                            cmd1_success = ds.inventorySalesAddMultipleDisc(DataGridView1, create_v_eff_date_sqlite, False, True, If(My.Settings.ItemTable_EnableBatchExpiry, hashBatch, Nothing))
                        End If


                        If cmd1_success = False Then
                            Throw New Exception("Error while saving values")
                        End If

                        ' The new voucher's id is taken as the highest id read back inside this
                        ' transaction, right after the insert, and every later row in the
                        ' transaction is keyed to it.
                        lastVoucherId = ds.getMaxVoucherID()

                        Dim totalTaxAmount As Decimal = 0
                        Dim totalAmountForAllTaxes As Decimal = 0
                        Dim addDiffForAllVouchersTable As Boolean = False

                        Dim totalDiscountAmount As Decimal = 0

                        'make 2 list, one taxcomponent which is the list of percentages,
                        'one ist which is the accounts of these percentaes for inserting into functions
                        Dim dict As New Dictionary(Of String, Decimal)
                        Dim taxNameWithComponentPercentage As New Hashtable(dict)
                        Dim orderOfTaxComponentName As New ArrayList


                        ' In common mode a single tax amount from txtTaxAmount is spread over the
                        ' group's components in proportion to their percentages. With a 12% group,
                        ' a 5% component and a tax of 120, the component gets 120 × 5 / 12 = 50. A
                        ' group percentage of 0 gives the component 0.
                        If (itemMode = 1) Then
                            If (create_voucher_tax_bool = True) Then
                                Dim taxApplicableOn As String = "ex"

                                If optIncTax.Checked Then taxApplicableOn = "inc"

                                Decimal.TryParse(txtTaxAmount.Text, totalTaxAmount)
                                totalAmountForAllTaxes = totalTaxAmount

                                If ds.isTaxSchemeNameIsAGroup(taxSchemeNameAppliedOnVoucher) Then
                                    Dim groupComponentReader As SQLiteDataReader = Nothing
                                    ds.getTaxGroupComponents(taxSchemeNameAppliedOnVoucher, groupComponentReader)
                                    While (groupComponentReader.Read())
                                        Dim realVal As Decimal = 0
                                        Dim sche_name As String = ""
                                        Decimal.TryParse(groupComponentReader("percentage"), realVal)
                                        sche_name = groupComponentReader("scheme_name")

                                        'finding original tax value of the component tax scheme (example 5% of group GST(=12) will be 0.60)
                                        Dim numeratorPercentage As Decimal = realVal
                                        Dim denominatorPercentage As Decimal = ds.getTaxPercentage(taxSchemeNameAppliedOnVoucher)

                                        Dim numerator As Decimal = 0
                                        If denominatorPercentage = 0 Then
                                            numerator = 0
                                        Else
                                            ' Format rounds to the configured decimals and returns
                                            ' text, which the implicit conversion turns back into
                                            ' a Decimal.
                                            numerator = Format((totalTaxAmount * numeratorPercentage) / denominatorPercentage, decimalFormat)
                                        End If

                                        taxNameWithComponentPercentage.Add(sche_name, numerator)
                                        orderOfTaxComponentName.Add(sche_name)
                                    End While
                                Else
                                    taxNameWithComponentPercentage.Add(taxSchemeNameAppliedOnVoucher, totalTaxAmount)
                                    orderOfTaxComponentName.Add(taxSchemeNameAppliedOnVoucher)
                                End If


                                ' One voucher tax row records the scheme, whether it is inclusive
                                ' ("inc") or exclusive ("ex"), and the full tax amount, whether or
                                ' not the scheme is a group.
                                ds.insertIntoVoucherTaxTable(lastVoucherId, taxSchemeNameAppliedOnVoucher, taxApplicableOn, totalTaxAmount)
                            End If

                        ElseIf (itemMode = 0) Then
                            If (DataGridView1.Rows.Count > 0) Then
                                ' In separate mode each row's discount column is a percentage. For
                                ' example, qty 4 at rate 250 gives 1,000; a 10 discount gives 100;
                                ' 18% tax on the remaining 900 gives 162; and 100 is added to
                                ' totalDiscountAmount. A row with zero qty or rate adds neither
                                ' tax nor discount.
                                If (optSeparateDiscount.Checked) Then
                                    For i As Integer = 0 To DataGridView1.Rows.Count - 1
                                        Dim discountAmountForItem As Decimal = 0
                                        Dim taxAmountForItem As Decimal = 0
                                        Dim taxPercentageForItem As Decimal = 0
                                        Dim taxBasisForItem As Decimal = 0
                                        Dim qty As Decimal = 0
                                        Dim rate As Decimal = 0
                                        Dim taxSchemeNameAppleidOnItems As String = ""
                                        Dim itemName As String = DataGridView1.Rows(i).Cells("item").Value
                                        Dim isService As Boolean = ds.itemIsService(itemName)
                                        Dim additionalCessForItem As Decimal = 0
                                        ' Additional cess is looked up only for items that are not
                                        ' services; a service contributes none.
                                        If (isService = False) Then
                                            additionalCessForItem = ds.returnAdditionalCessForItem(itemName)
                                        End If

                                        Decimal.TryParse(DataGridView1.Rows(i).Cells("qty").Value, qty)
                                        Decimal.TryParse(DataGridView1.Rows(i).Cells("rate").Value, rate)
                                        Decimal.TryParse(DataGridView1.Rows(i).Cells("discount").Value, discountAmountForItem)
                                        taxSchemeNameAppleidOnItems = DataGridView1.Rows(i).Cells("tax").Value

                                        If (taxSchemeNameAppleidOnItems = "") Then
                                            taxPercentageForItem = 0
                                        Else
                                            taxSchemeNameAppleidOnItems = ds.getTaxSchemeNameOnly(taxSchemeNameAppleidOnItems)
                                            taxPercentageForItem = ds.getTaxPercentage(taxSchemeNameAppleidOnItems)
                                        End If

                                        If qty = 0 OrElse rate = 0 Then
                                            taxAmountForItem = 0
                                        Else
                                            Dim discountedAmount As Decimal = 0

                                            discountedAmount = qty * rate

                                            discountAmountForItem = (discountAmountForItem / 100) * discountedAmount

                                            taxAmountForItem = (taxPercentageForItem / 100) * (discountedAmount - discountAmountForItem)
                                            totalDiscountAmount += discountAmountForItem
                                        End If

                                        ' A group scheme is split over its components as in common
                                        ' mode, but per row, and the amounts are added across rows
                                        ' under the same component name. A component whose name
                                        ' contains "cess@" also gets qty × additional cess: 4
                                        ' units with a cess of 2 add 8.
                                        If taxAmountForItem <> 0 Then
                                            'don't add anything if the tax is 0
                                            If ds.isTaxSchemeNameIsAGroup(taxSchemeNameAppleidOnItems) = True Then
                                                Dim groupComponentReader As SQLiteDataReader = Nothing
                                                ds.getTaxGroupComponents(taxSchemeNameAppleidOnItems, groupComponentReader)
                                                While (groupComponentReader.Read())
                                                    Dim realVal As Decimal = 0
                                                    Dim sche_name As String = ""
                                                    Decimal.TryParse(groupComponentReader("percentage"), realVal)
                                                    sche_name = groupComponentReader("scheme_name")


                                                    'finding original tax value of the component tax scheme (example 5% of group GST(=12) will be 0.60)
                                                    Dim numeratorPercentage As Decimal = realVal
                                                    Dim denominatorPercentage As Decimal = taxPercentageForItem

                                                    Dim numerator As Decimal = 0
                                                    If denominatorPercentage = 0 Then
                                                        numerator = 0
                                                    Else

                                                        numerator = Format((taxAmountForItem * numeratorPercentage) / denominatorPercentage, decimalFormat)
                                                    End If


                                                    If taxNameWithComponentPercentage.ContainsKey(sche_name) Then
                                                        taxNameWithComponentPercentage(sche_name) += CDec(numerator)
                                                    Else
                                                        taxNameWithComponentPercentage.Add(sche_name, numerator)
                                                        orderOfTaxComponentName.Add(sche_name)
                                                    End If
                                                    totalAmountForAllTaxes += numerator
                                                    If sche_name.ToLower().Contains("cess@") Then
                                                        Dim numerator2 As Decimal = 0
                                                        Decimal.TryParse(qty * additionalCessForItem, numerator2)
                                                        taxNameWithComponentPercentage(sche_name) += CDec(numerator2)
                                                        totalAmountForAllTaxes += numerator2
                                                    End If
                                                End While
                                            Else
                                                ' A single-scheme row amount is rounded with
                                                ' decimalFormat unless the scheme name contains
                                                ' "IGST", in which case it is added unrounded.
                                                ' totalAmountForAllTaxes, which starts at 0 in this
                                                ' mode, collects every row's amount.
                                                If Not taxSchemeNameAppleidOnItems.ToUpper.Contains("IGST") Then
                                                    taxAmountForItem = Format(taxAmountForItem, decimalFormat)
                                                End If

                                                totalAmountForAllTaxes += taxAmountForItem

                                                If taxNameWithComponentPercentage.ContainsKey(taxSchemeNameAppleidOnItems) Then
                                                    taxNameWithComponentPercentage(taxSchemeNameAppleidOnItems) += CDec(taxAmountForItem)
                                                Else
                                                    taxNameWithComponentPercentage.Add(taxSchemeNameAppleidOnItems, taxAmountForItem)
                                                    orderOfTaxComponentName.Add(taxSchemeNameAppleidOnItems)
                                                End If
                                            End If
                                        End If
                                    Next

                                End If
                            End If
                        End If

                        ' arrListAccountNames and arrListOtherAmount are read as parallel lists by
                        ' index. For Sales and Purchases Return the charge is posted against the
                        ' debit party with the flag True; for Purchase and Sales Return against
                        ' the credit party with the flag False.
                        If create_voucher_other_charge_bool = True Then
                            For i As Integer = 0 To arrListAccountNames.Count - 1

                                If create_voucher_type = "Sales" OrElse create_voucher_type = "Purchases Return" Then
                                    cmd1_success = ds.handleOtherChargeAmount(lastVoucherId, arrListOtherAmount(i), cmbSearchByDebit1.Text, arrListAccountNames(i), True) 'to update main and bill
                                ElseIf create_voucher_type = "Purchase" OrElse create_voucher_type = "Sales Return" Then
                                    cmd1_success = ds.handleOtherChargeAmount(lastVoucherId, arrListOtherAmount(i), cmbSearchToCredit1.Text, arrListAccountNames(i), False) 'to update main and bill
                                End If
                                If Not cmd1_success Then
                                    Throw New Exception("Error while saving values")
                                End If


                            Next

                        End If

                        'if round off is true
                        If roundOffAmountExists Then
                            'update round off table
                            If create_voucher_type = "Sales" OrElse create_voucher_type = "Purchases Return" Then
                                cmd1_success = ds.handleOtherChargeAmount(lastVoucherId, CDec(txtRoundOff.Text), cmbSearchByDebit1.Text, "Round Off", True)
                            ElseIf create_voucher_type = "Purchase" OrElse create_voucher_type = "Sales Return" Then
                                cmd1_success = ds.handleOtherChargeAmount(lastVoucherId, CDec(txtRoundOff.Text), cmbSearchToCredit1.Text, "Round Off", False)
                            End If
                        End If

                        If Not (cmd1_success) Then
                            Throw New Exception("Error while saving values")
                        End If

                        'handle discount part
                        If Not ds.accountExists("Discount On Sale") Then
                            ds.createAccount("Discount On Sale", "Direct Expenses", 0, "")
                        End If
                        If Not ds.accountExists("Discount On Purchase") Then
                            ds.createAccount("Discount On Purchase", "Direct Income", 0, "")
                        End If
                        ' Common mode posts the discount typed in txtDiscountAmount; separate mode
                        ' posts the total built from the rows. Sales and Purchases Return pass
                        ' Discount On Sale first and the credit account second; Purchase and Sales
                        ' Return pass the debit account first and Discount On Purchase second.
                        If itemMode = 1 Then
                            If (create_voucher_discount_bool = True) Then
                                Dim totalDisount As Decimal = 0
                                Decimal.TryParse(txtDiscountAmount.Text, totalDisount)

                                If create_voucher_type = "Sales" OrElse create_voucher_type = "Purchases Return" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDisount, "Discount On Sale", cmbSearchToCredit1.Text)
                                ElseIf create_voucher_type = "Purchase" OrElse create_voucher_type = "Sales Return" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDisount, cmbSearchByDebit1.Text, "Discount On Purchase")
                                End If
                            End If
                        ElseIf itemMode = 0 Then
                            If totalDiscountAmount <> 0 Then
                                If create_voucher_type = "Sales" OrElse create_voucher_type = "Purchases Return" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDiscountAmount, "Discount On Sale", cmbSearchToCredit1.Text)
                                ElseIf create_voucher_type = "Purchase" OrElse create_voucher_type = "Sales Return" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDiscountAmount, cmbSearchByDebit1.Text, "Discount On Purchase")
                                End If
                            End If
                        End If

                        If Not cmd1_success Then
                            Throw New Exception("Error while saving values")
                        End If
                        ' A bill with the voucher total and the picked due date is written only
                        ' when the debit account is a Sundry Debtor or the credit account a Sundry
                        ' Creditor, and never for a delivery challan.
                        If (ds.getAccountType(cmbSearchByDebit1.Text) = "Sundry Debtors" OrElse ds.getAccountType(cmbSearchToCredit1.Text) = "Sundry Creditors") AndAlso Not isDeliveryChallan Then
                            'due date is always present in sundry debtor or sundry acccount only
                            cmd1_success = ds.insertBillDetails(lastVoucherId, totalVoucherAmount, ds.convertDateFromDisplayToSqliteFormat(calVoucherDueDate.Value))
                        End If

                        If Not cmd1_success Then
                            Throw New Exception("Error while saving values")
                        End If


                        'This code is common with purchases also, so no need to make 2 pieces of code for
                        '1. purchase
                        '2. sales
                        If Not IsNothing(arrListVchID) Then
                            If (voucherTypeForCreateVoucher = "Receipt" AndAlso voucherSubTypeForCreateVoucher = 2) OrElse (voucherTypeForCreateVoucher = "Payment" AndAlso voucherSubTypeForCreateVoucher = 5) OrElse
                            (voucherTypeForCreateVoucher = "Purchases Return" OrElse voucherTypeForCreateVoucher = "Sales Return" OrElse voucherTypeForCreateVoucher = "Sales") _
                            OrElse voucherTypeForCreateVoucher = "Purchase" Then
                                ds.setOffPaymentAgainstUnpaidPurchaseOrSale(arrListVchID, arrListVchOutstandingAmount, lastVoucherId)
                            End If
                        End If

                        ' For the advance receipt and payment subtypes, discount and TDS both go
                        ' through handleDiscountAmount with the chosen account. A Receipt passes
                        ' the chosen account first and the credit party second; a Payment passes
                        ' the debit party first and the chosen account second.
                        If (voucherTypeForCreateVoucher = "Receipt" AndAlso voucherSubTypeForCreateVoucher = 2) OrElse (voucherTypeForCreateVoucher = "Payment" AndAlso voucherSubTypeForCreateVoucher = 5) Then

                            If (create_voucher_discount_bool = True) Then
                                Dim totalDisount As Decimal = 0
                                Decimal.TryParse(txtDiscountAmount.Text, totalDisount)

                                If voucherTypeForCreateVoucher = "Receipt" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDisount, cmbDiscountAccounts.Text, cmbSearchToCredit1.Text)

                                ElseIf voucherTypeForCreateVoucher = "Payment" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalDisount, cmbSearchByDebit1.Text, cmbDiscountAccounts.Text)
                                End If
                            End If

                            'code for TDS
                            If create_voucher_tds_bool = True Then
                                Dim totalTDSAmount As Decimal = 0
                                Decimal.TryParse(txtTDSAmount.Text, totalTDSAmount)

                                If voucherTypeForCreateVoucher = "Receipt" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalTDSAmount, cmbTDSAccounts.Text, cmbSearchToCredit1.Text)

                                ElseIf voucherTypeForCreateVoucher = "Payment" Then
                                    cmd1_success = ds.handleDiscountAmount(lastVoucherId, totalTDSAmount, cmbSearchByDebit1.Text, cmbTDSAccounts.Text)
                                End If

                            End If

                        End If

                        If Not cmd1_success Then
                            Throw New Exception("Error while saving values")

                        End If

                        'code start for GST report stores data while going
                        Dim gst As New AppGSTPortal
                        ' Dispatch details are keyed by the original id in edit mode and by the
                        ' new id otherwise. They are always deleted first and added back only when
                        ' the box is ticked, so unticking it removes the stored details.
                        Dim voucherDetailReferenceForGSTPart As String = edit_voucher_no_string
                        If edit_voucher_no_string = "" Then
                            voucherDetailReferenceForGSTPart = lastVoucherId
                        End If
                        ds.deleteDispatchDetails(voucherDetailReferenceForGSTPart)
                        If chkDispatchDetails.Checked Then
                            cmd1_success = ds.addDispatchDetails(voucherDetailReferenceForGSTPart, txtDispatchDocumentNo.Text, txtDispatchThrough.Text, txtDispatchDestination.Text)
                        End If

                        If Not cmd1_success Then
                            Throw New Exception("Error while saving values")
                        End If

                        ' The all-vouchers row is written in one of two ways depending on whether
                        ' fetchAccountBal returns "GSTR"; only the other branch clears
                        ' storeGSTR1_After_EwayBill_Transition. The extra flag is True only for
                        ' sales with invoice type index 2.
                        If gst.fetchAccountBal(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value) = "GSTR" Then
                            ds.insertIntoAllVouchersTable(lastVoucherId, True, totalAmountForAllTaxes, If(create_voucher_type = "Sales" AndAlso cmbInvoiceType.SelectedIndex = 2, True, False))
                        Else
                            ds.insertIntoAllVoucherTable(lastVoucherId, False, totalAmountForAllTaxes)
                            storeGSTR1_After_EwayBill_Transition = False
                        End If
                        ' One ledger line is posted per tax component, in first-seen order. Sales
                        ' and Purchases Return debit the party and credit the tax account;
                        ' Purchase and Sales Return debit the tax account and credit the party.
                        ' These postings are skipped for sales with invoice type index 2.
                        If Not (create_voucher_type = "Sales" AndAlso cmbInvoiceType.SelectedIndex = 2) Then
                            For Each v As String In orderOfTaxComponentName
                                Dim newAmount As Decimal = taxNameWithComponentPercentage.Item(v)
                                Dim debitAcc As String = ""
                                Dim creditAcc As String = ""
                                If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchases Return" Then
                                    debitAcc = create_voucher_acname_by
                                    creditAcc = v
                                ElseIf voucherTypeForCreateVoucher = "Purchase" OrElse voucherTypeForCreateVoucher = "Sales Return" Then
                                    debitAcc = v
                                    creditAcc = create_voucher_acname_to
                                End If
                                addDiffForAllVouchersTable = True

                                cmd1_success = ds.insert_vouchers_all(lastVoucherId, debitAcc, creditAcc, newAmount, create_v_eff_date_sqlite)
                                If Not cmd1_success Then
                                    Throw New Exception("Error while saving values")
                                End If
                            Next
                        End If

                        ' These success values are set before the commit; a failed server call,
                        ' rollback or exception afterwards resets them to False and None.
                        createVoucherResult = True
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                        If edit_voucher_no_string <> "" Then 'Edit mode
                            ds.updateVoucherNumberAfterEdit(editVoucherId)
                        ElseIf edit_voucher_no_string = "" Then
                            ' For new, non-recurring vouchers, each linked order id is marked
                            ' closed. In web mode each one is also re-exported, and any changes it
                            ' returns are kept under the order's id for the voucher export.
                            If Not makeRecurringVoucher Then
                                'code for purchase order generation
                                If Not IsNothing(edit_order_no_string) AndAlso edit_order_no_string.Count > 0 Then
                                    For Each v_i As Object In edit_order_no_string
                                        If v_i.ToString() <> "" Then
                                            Dim hashChangeInV_ID As Hashtable = Nothing
                                            ds.markOpenClosed(v_i.ToString(), 1)
                                            If isBKWebModeEnabled Then
                                                AppExportImport.insertPOSO(v_i, "", "", ds, hashChangeInV_ID)
                                            End If

                                            If isBKWebModeEnabled AndAlso hashChangeInV_ID IsNot Nothing AndAlso hashChangeInV_ID.Count > 0 Then
                                                bKWebStoredPayload.Add(v_i.ToString(), hashChangeInV_ID)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Else
                        MsgBox(convertToSecondryLanguage("1012") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1012", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        error_flag = True
                    End If

                    ' The reference document is rewritten only when the typed text differs from
                    ' the stored one or the stored mode is 3. The string returned by
                    ' addReferenceDoc goes into the export below; otherwise it stays empty.
                    If error_flag = False Then
                        Dim refVoucherId As String = edit_voucher_no_string
                        If edit_voucher_no_string = "" Then
                            refVoucherId = lastVoucherId
                        End If
                        Dim referenceDocDetails As Object() = ds.fetchReferenceDoc(refVoucherId, True)
                        Dim referenceDocumentInDB As String = referenceDocDetails(0)
                        Dim modeReferenceInDB As Integer = referenceDocDetails(1)
                        Dim referenceDocumentType As String = txtReferenceDoc.Text
                        Dim voucherId As String = refVoucherId

                        If referenceDocumentInDB <> referenceDocumentType OrElse modeReferenceInDB = 3 Then
                            ds.deleteReferenceDoc(voucherId, referenceDocumentInDB, modeReferenceInDB)
                            reference_doc_as_string = ds.addReferenceDoc(voucherId, referenceDocumentType, False)
                        End If
                    End If

                    Dim lastVoucherId2 As Integer = lastVoucherId
                    If (makeRecurringVoucher AndAlso createVoucherResult = True) Then
                        ds.updateRecurringTransactionsAfterEntry(tmpVoucherNo, lastVoucherId2)
                    End If

                    ' Rebuilt the same way as the set-off list earlier, so the export knows which
                    ' delivery challans were turned into this sale.
                    Dim deletedDeliveryChallan As New ArrayList()
                    If (convertDeliveryChallanToSales = True) Then
                        If (deliveryChallanNumber <> -1) Then
                            If convertDeliveryChallanToSalesVoucherList.Count() > 1 Then
                                deletedDeliveryChallan = convertDeliveryChallanToSalesVoucherList
                            Else
                                deletedDeliveryChallan.Add(deliveryChallanNumber)
                            End If
                        End If
                    End If
                    ' Export runs only when a voucher id was obtained and every step succeeded. A
                    ' new voucher is exported by its new id; an alteration by its original id
                    ' together with the hash of removed bills. The returned id feeds both the
                    ' server call and the audit log.
                    If (lastVoucherId <> -1) AndAlso cmd1_success Then
                        vchType = create_voucher_type

                        If edit_voucher_no_string = "" Then 'new
                            auditTrailVchId = AppExportImport.insertVoucher(lastVoucherId, reference_doc_as_string, deletedDeliveryChallan, ds, Nothing, Nothing, bKWebStoredPayload)
                            auditTrailInvoiceNo = lastVoucherId
                        Else 'alter
                            auditTrailVchId = AppExportImport.insertVoucher(edit_voucher_no_string, reference_doc_as_string, deletedDeliveryChallan, ds, hash, Nothing, bKWebStoredPayload)
                            auditTrailInvoiceNo = edit_voucher_no_string
                        End If


                        Dim serverVchReturnValue As String = "" ' will store success or fail depending on the json value

                        ' In web mode the server has to accept the voucher before the local
                        ' commit. On success, the server ids replace the local ones for this
                        ' voucher, for the bills and for the orders. Each old-to-new pair is kept
                        ' in updatedVidFromBkWebForDgView, using the key "New v_id" for a new
                        ' voucher, which SaveAndView reads later.
                        If isBKWebModeEnabled Then

                            updatedVidFromBkWebForDgView = New Hashtable(New Dictionary(Of String, String)())
                            Dim web_v_idNew As String = ""
                            Dim webVidHashOldReplace As New Hashtable(New Dictionary(Of String, String)())
                            Dim webVidHashPOSOReplace As New Hashtable(New Dictionary(Of String, String)())


                            serverVchReturnValue = serverCalls.sendCallToCreateUpdateAndDeleteOperations(auditTrailVchId, urlAPIforCreateUpdateAndDeleteVoucher, "Post", "", serverVoucherId, False, web_v_idNew, webVidHashOldReplace, webVidHashPOSOReplace)
                            ' Any return value other than the exact string "sucess" sets
                            ' cmd1_success to False, which leads to the rollback below.
                            If serverVchReturnValue = "sucess" Then
                                If serverVoucherId <> "" Then 'replace the server voucher id for client
                                    Try
                                        ds.updateServerV_IdforVoucher(serverVoucherId, auditTrailInvoiceNo, create_voucher_type, web_v_idNew)
                                        ' After the server assigns its own number, the invoice
                                        ' number box shows it, so messages and the audit log use
                                        ' that number.
                                        txtInvoiceNo.Text = web_v_idNew
                                        updatedVidFromBkWebForDgView = New Hashtable(New Dictionary(Of String, String)())

                                        If Not (IsNothing(webVidHashOldReplace)) AndAlso webVidHashOldReplace.Count > 0 Then
                                            For Each key In webVidHashOldReplace.Keys
                                                ds.updateServerV_IdforVoucher(webVidHashOldReplace(key), key, "", "")

                                                updatedVidFromBkWebForDgView.Add(key, webVidHashOldReplace(key))
                                            Next
                                        End If

                                        If Not (IsNothing(webVidHashPOSOReplace)) AndAlso webVidHashPOSOReplace.Count > 0 Then
                                            For Each key In webVidHashPOSOReplace.Keys
                                                ds.updateServerV_IdforPOSOVoucher(webVidHashPOSOReplace(key), key, "")
                                                updatedVidFromBkWebForDgView.Add(key, webVidHashPOSOReplace(key))
                                            Next
                                        End If

                                        If edit_voucher_no_string <> "" Then
                                            updatedVidFromBkWebForDgView.Add(edit_voucher_no_string, serverVoucherId)
                                            ' In edit mode edit_voucher_no_string becomes the
                                            ' server id, so every later step that reads it uses
                                            ' the new id.
                                            edit_voucher_no_string = serverVoucherId
                                        Else
                                            updatedVidFromBkWebForDgView.Add("New v_id", serverVoucherId)
                                        End If

                                    Catch ex As Exception
                                        ' A failure while swapping in the server ids is logged and
                                        ' turns the whole save into a rollback.
                                        ap.writeExceptionToLogFile(ex)
                                        cmd1_success = False
                                    End Try
                                End If

                            Else
                                cmd1_success = False
                            End If
                        End If
                        ' The success message is skipped for new recurring vouchers. On rollback
                        ' in web mode, an exception carries the message to the outer Catch.
                        ' Otherwise the method resets the result and returns; the Finally still
                        ' closes the database, and no follow-up actions run.
                        If cmd1_success = True Then
                            trnsctn.Commit()
                            If edit_voucher_no_string <> "" Then 'Edit mode
                                MsgBox(convertToSecondryLanguage("1020"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                            ElseIf edit_voucher_no_string = "" Then
                                If Not makeRecurringVoucher Then
                                    MsgBox(convertToSecondryLanguage("1021"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                                End If
                            End If
                        Else
                            trnsctn.Rollback()
                            If isBKWebModeEnabled Then
                                If edit_voucher_no_string <> "" Then
                                    Throw New Exception("Cannot alter this voucher, try fetching this DB first.")
                                ElseIf edit_voucher_no_string = "" Then
                                    Throw New Exception("Cannot create this voucher, try fetching this DB first.")
                                End If
                            End If

                            error_flag = True
                            createVoucherResult = False
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Return
                        End If


                    End If

                End Using
            Catch ex As Exception
                ' Each exception raised in the transactional block ends here after the Using block
                ' has rolled back. DialogResult None keeps the form open so the user can try
                ' again.
                error_flag = True
                createVoucherResult = False
                Me.DialogResult = Windows.Forms.DialogResult.None
                ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                 & ex.Message & vbNewLine _
                 & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ds.closeDatabase()
            End Try

            'code for audit trail
            If lastVoucherId <> -1 AndAlso cmd1_success AndAlso error_flag = False Then
                If (create_voucher_type = "Sales" AndAlso cmbInvoiceType.SelectedIndex = Sales_Purchase_Debit_Credit_Note.invoice_type.deliveryChallan) Then
                    vchType = "Delivery Challan"
                End If
                Try
                    ds.openDatabase("")
                    ds.writeToAuditLog(auditTrailVchId, auditTrailInvoiceNo, txtInvoiceNo.Text, AppUserPermissions.currentUserName, reason, If(edit_voucher_no_string = "", "created", "altered"), vchType, create_v_eff_date_sqlite, 0)
                Catch ex As Exception
                    ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                 & ex.Message & vbNewLine _
                                 & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    ds.closeDatabase()
                End Try
            End If

            'call print invoice now
            Dim itemNames As String = ""

            If error_flag = False Then

                ' Quick receipt runs only for sales, with the setting on and web mode off. It
                ' takes the new voucher as the highest id or takes the edited id. buttonName
                ' becomes "save" before the dialog so the invoice view block below still runs. OK
                ' stores the id in localTempInvoiceVid, which later lookups use and which stops
                ' the next screen from opening.
                If (buttonName = "SaveAndReceipt") AndAlso (My.Settings.TransactionSettings_enableQuickReceipt = True) AndAlso (isBKWebModeEnabled = False) Then
                    If create_voucher_type = "Sales" Then
                        Dim tempVid As Integer = -1
                        Try
                            ds.openDatabase("")
                            If (edit_voucher_no_string = "") Then
                                Dim tempVid1 As Integer = ds.getMaxVoucherID()
                                tempVid = tempVid1
                            Else
                                tempVid = CInt(edit_voucher_no_string)
                            End If
                        Catch ex As Exception
                            ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                    & ex.Message & vbNewLine _
                                    & convertToSecondryLanguage("1144"), "Operation Failed")
                        Finally
                            ds.closeDatabase()
                        End Try


                        'After saving, automatically call quick Receipt form
                        Try
                            Dim obj As New frmQuickReceipt()
                            obj.invoice_v_id = tempVid

                            buttonName = "save"
                            If obj.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                localTempInvoiceVid = tempVid
                            End If

                        Catch ex As Exception
                            ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                             & ex.Message & vbNewLine _
                             & convertToSecondryLanguage("1144"), "Operation Failed")
                        End Try

                    End If

                End If
                'code for view invoice after saving
                If buttonName = "save" AndAlso (edit_voucher_no_string = "") AndAlso (frmNewMainMenu.ViewInvoiceAfterVoucherEntryToolStripMenuItem.Checked OrElse frmNewMainMenu.PrintInvoiceAfterVoucherEntryToolStripMenuItem.Checked) Then
                    Dim invoiceHtml As String = ""
                    Dim tempCreateVoucherType2 As String = ""
                    Dim tempVchId As Integer = -1
                    Try
                        ds.openDatabase("")
                        tempVchId = ds.getMaxVoucherID()
                        tempCreateVoucherType2 = ds.getVoucherType(tempVchId)

                        If tempCreateVoucherType2 = "Sales" OrElse tempCreateVoucherType2 = "Purchase" OrElse tempCreateVoucherType2 = "Sales Return" OrElse tempCreateVoucherType2 = "Purchases Return" Then

                        ElseIf (tempCreateVoucherType2 = "Receipt") OrElse (tempCreateVoucherType2 = "Payment") Then
                            'code to get v_id in case of sale and direct sale with receipt
                            If (localTempInvoiceVid <> "") Then
                                tempVchId = 0
                                Integer.TryParse(localTempInvoiceVid, tempVchId)

                                If (tempVchId <> 0) Then
                                    tempCreateVoucherType2 = ds.getVoucherType(tempVchId)
                                End If
                            End If
                        End If

                        If tempCreateVoucherType2 = "Sales" Then
                            invoiceHtml = ds.generateSalesInvoice(tempVchId, True, -1, itemNames)
                            ds.fetchAndFillEmailDetails("debit", tempVchId, False)
                        ElseIf tempCreateVoucherType2 = "Purchase" Then
                            invoiceHtml = ds.generateSalesInvoice(tempVchId, False, -1, itemNames)
                            ds.fetchAndFillEmailDetails("credit", tempVchId, False)
                        ElseIf tempCreateVoucherType2 = "Sales Return" Then
                            invoiceHtml = ds.generateSalesInvoice(tempVchId, False, 1, "")
                            ds.fetchAndFillEmailDetails("credit", tempVchId, False)
                        ElseIf tempCreateVoucherType2 = "Purchases Return" Then
                            invoiceHtml = ds.generateSalesInvoice(tempVchId, False, 0, "")
                            ds.fetchAndFillEmailDetails("debit", tempVchId, False)
                        End If

                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                        & ex.Message & vbNewLine _
                        & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try

                    ' The invoice is shown modally; printDirectly is set only when the print
                    ' option is ticked and is cleared afterwards so the next opening of that form
                    ' does not print on its own.
                    If tempCreateVoucherType2 = "Sales" OrElse tempCreateVoucherType2 = "Purchase" OrElse tempCreateVoucherType2 = "Sales Return" OrElse tempCreateVoucherType2 = "Purchases Return" Then
                        Dim ar As New AppReports
                        ar.displayReport(invoiceHtml, frmSalesInvoice.webSalesInvoice)

                        If (frmNewMainMenu.PrintInvoiceAfterVoucherEntryToolStripMenuItem.Checked) Then
                            frmSalesInvoice.printDirectly = True
                        End If

                        frmSalesInvoice.ShowDialog(Me)

                        frmSalesInvoice.printDirectly = False

                    End If
                End If
            End If

            If error_flag = False Then

                ' Automatic SMS or WhatsApp messages cover sales, purchases, receipts and
                ' payments. Each type has its own template and takes the party from the side shown
                ' in the Select: the debit account for Sales and Payment, the credit account for
                ' Purchase and Receipt.
                If ((frmNewMainMenu.AutomaticMessageToolStripMenuItem.Checked) OrElse (frmNewMainMenu.AutomaticWhatsAppToolStripMenuItem.Checked)) AndAlso ((voucherTypeForCreateVoucher = "Sales") OrElse (voucherTypeForCreateVoucher = "Purchase") OrElse (voucherTypeForCreateVoucher = "Receipt") OrElse (voucherTypeForCreateVoucher = "Payment")) Then
                    Dim msg As String = ""
                    Dim phoneNumberToSendMessage As String = ""
                    Dim partyName As String = ""

                    Dim totalOutstanding As Decimal = 0
                    Dim accName As String = ""
                    Dim companyName As String = ""
                    Dim amnt As String = ""
                    Dim outstanding As String = ""
                    Dim dateStringNew As String = ""
                    Dim dateStringDueDate As String = ""

                    Try
                        Select Case voucherTypeForCreateVoucher
                            Case "Sales"
                                msg = My.Settings.MessageInvoiceTemplate
                                accName = cmbSearchByDebit1.Text

                            Case "Purchase"
                                msg = My.Settings.MessagePurchaseTemplate
                                accName = cmbSearchToCredit1.Text

                            Case "Receipt"
                                msg = My.Settings.MessageReceiptTemplate
                                accName = cmbSearchToCredit1.Text

                            Case "Payment"
                                msg = My.Settings.MessagePaymentTemplate
                                accName = cmbSearchByDebit1.Text

                        End Select

                        ds.openDatabase("")
                        companyName = ds.getCompanyName(False)

                        phoneNumberToSendMessage = ds.getPhoneNumberGivenAccName(accName)
                        partyName = ds.getAccountDisplayName(accName)
                        ' The outstanding is the party's balance up to the voucher date, so it
                        ' already includes this voucher.
                        totalOutstanding = ds.getOpeningOrClosingBalanceGivenDate(accName, "", create_v_eff_date_sqlite, False, True)

                        If partyName = "" Then
                            partyName = accName
                        End If

                        ' For a direct sale to a cash or bank account, the message goes to the
                        ' buyer: the buyer's name always replaces the party name, and the buyer's
                        ' phone number is used only when one was entered.
                        If voucherTypeForCreateVoucher = "Sales" Then
                            Dim accType As String = ds.getAccountType(accName)
                            If accType = "Cash-in-hand" OrElse accType = "Bank A/Cs" Then
                                'as direct sales use buyer name and phone no
                                If buyerPhno <> "" Then
                                    phoneNumberToSendMessage = buyerPhno
                                End If

                                partyName = buyerName
                            End If
                        End If
                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                                            & ex.Message & vbNewLine _
                                                                            & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try

                    'code to handle gst before 2017, at that era we did not include taxes in item rate
                    'this will not affect items with gst, this is written to handle before 2017 storage scheme
                    If Not storeGSTR1_After_EwayBill_Transition Then
                        ' Runs only when the all-vouchers insert took the non-GSTR branch; an
                        ' outstanding of 1,180 becomes 1,000.
                        Dim result As String = totalOutstanding / 1.18

                        Decimal.TryParse(result, totalOutstanding)
                    End If

                    'code to use phone no to send sms
                    If phoneNumberToSendMessage <> "" AndAlso phoneNumberToSendMessage <> "0" Then
                        ' When the template uses %%item%% and no item names were collected yet,
                        ' the invoice is generated again only to fill itemNames; its HTML is not
                        ' used.
                        If msg.Contains("%%item%%") AndAlso (itemNames = "") Then
                            Try
                                Dim tempCreateVoucherType As String = ""
                                Dim tempVoucherId As Integer = -1
                                ds.openDatabase("")
                                If edit_voucher_no_string = "" Then
                                    tempVoucherId = ds.getMaxVoucherID()
                                Else
                                    Integer.TryParse(edit_voucher_no_string, tempVoucherId)
                                End If

                                tempCreateVoucherType = ds.getVoucherType(tempVoucherId)

                                If tempCreateVoucherType = "Sales" OrElse tempCreateVoucherType = "Purchase" OrElse tempCreateVoucherType = "Sales Return" OrElse tempCreateVoucherType = "Purchases Return" Then

                                ElseIf (tempCreateVoucherType = "Receipt") OrElse (tempCreateVoucherType = "Payment") Then
                                    'code to get v_id in case of sale and direct sale with receipt
                                    If (localTempInvoiceVid <> "") Then
                                        tempVoucherId = 0
                                        Integer.TryParse(localTempInvoiceVid, tempVoucherId)

                                        If (tempVoucherId <> 0) Then
                                            tempCreateVoucherType = ds.getVoucherType(tempVoucherId)
                                        End If
                                    End If
                                End If
                                If tempCreateVoucherType = "Sales" Then
                                    ds.generateSalesInvoice(tempVoucherId, True, -1, itemNames)
                                ElseIf tempCreateVoucherType = "Purchase" Then
                                    ds.generateSalesInvoice(tempVoucherId, False, -1, itemNames)
                                End If
                            Catch ex As Exception
                                ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                       & ex.Message & vbNewLine _
                                                       & convertToSecondryLanguage("1144"), "Operation Failed")
                            Finally
                                ds.closeDatabase()
                            End Try

                        End If
                        ' The currency symbol is set only while the amount and the outstanding are
                        ' formatted, then cleared again.
                        cur.NumberFormat.CurrencySymbol = frmNewMainMenu.txtCurrencySymbol.Text
                        amnt = CDec(totalVoucherAmount).ToString("c", cur)
                        outstanding = totalOutstanding.ToString("c", cur)
                        cur.NumberFormat.CurrencySymbol = ""
                        dateStringNew = calVoucherDate.Value.Date.ToString(frmNewMainMenu.cmbDateFormat.Text)
                        dateStringDueDate = calVoucherDueDate.Value.Date.ToString(frmNewMainMenu.cmbDateFormat.Text)
                        ' Each placeholder is replaced with a plain string. For example "Dear
                        ' %%name%%, bill %%number%% for %%amount%%" becomes the party name, the
                        ' invoice number and the formatted total.
                        msg = msg.Replace("%%outstanding%%", outstanding).Replace("%%name%%", partyName).Replace("%%amount%%", amnt).Replace("%%date%%", dateStringNew).Replace("%%number%%", txtInvoiceNo.Text).Replace("%%company%%", companyName).Replace("%%narration%%", create_voucher_narration).Replace("%%due%%", dateStringDueDate).Replace("%%invoices%%", lblSelectedVouchers.Text.Trim()).Replace("%%item%%", itemNames).Replace("%%paymentlink%%", paymentLink)
                        ' WhatsApp and SMS are independent. With both ticked, the WhatsApp window
                        ' opens modally first and the SMS is then queued on the main menu's
                        ' background worker.
                        If (frmNewMainMenu.AutomaticWhatsAppToolStripMenuItem.Checked) Then
                            'whatsapp flow

                            frmWebBrowser.phno = phoneNumberToSendMessage
                            frmWebBrowser.messageToSend = msg
                            frmWebBrowser.isSendWhatsApp = True
                            frmWebBrowser.ShowDialog()

                        End If
                        If (frmNewMainMenu.AutomaticMessageToolStripMenuItem.Checked) Then
                            Dim sms As New SMSAlert(phoneNumberToSendMessage, msg, My.Settings.MessageAPIKey, My.Settings.MessageSenderID)
                            Try
                                ' Starting the worker while it is still busy throws; the exception
                                ' is logged and that SMS is not sent.
                                frmNewMainMenu.sendSMSThread.RunWorkerAsync(sms)
                            Catch ex As Exception
                                ap.writeExceptionToLogFile(ex)
                            End Try
                            'this will start the thread that sends sms
                        End If
                    End If


                End If

                Dim chequePartyName As String = ""
                Dim printCheque As Boolean = False
                ' Cheque printing is offered only for payments out of a bank account whose
                ' narration contains "cheque" (any case) or "check", or whose payment mode
                ' contains "cheque". The party name falls back to the account name when no display
                ' name is set.
                If voucherTypeForCreateVoucher = "Payment" Then
                    Try
                        ds.openDatabase("")
                        If ds.getAccountType(create_voucher_acname_to) = "Bank A/Cs" Then
                            printCheque = True
                        End If
                        chequePartyName = ds.getAccountDisplayName(create_voucher_acname_by)
                        If chequePartyName = "" Then
                            chequePartyName = create_voucher_acname_by
                        End If
                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                             & ex.Message & vbNewLine _
                                             & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try

                    If printCheque Then
                        If Not (create_voucher_narration.ToLower().Contains("cheque") OrElse create_voucher_narration.Contains("check") OrElse (Not IsNothing(paymentMode) AndAlso paymentMode.ToLower().Contains("cheque"))) Then
                            printCheque = False
                        End If
                    End If

                    If printCheque AndAlso MsgBox(convertToSecondryLanguage("1036"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("1037")) = MsgBoxResult.Yes Then
                        ' The cheque date is set only for a voucher dated after today; otherwise
                        ' the cheque form keeps whatever date it already holds.
                        If DateDiff(DateInterval.Day, Now.Date, calVoucherDate.Value.Date) > 0 Then
                            frmChequePrinting.chequeDate = create_v_eff_date_sqlite
                        End If
                        frmChequePrinting.partyName = chequePartyName
                        frmChequePrinting.amount = totalVoucherAmount
                        frmChequePrinting.ShowDialog(Me)
                    End If
                End If

                ' SaveAndReceipt becomes a plain save unless a sale was made to a Sundry Debtor or
                ' a purchase to a Sundry Creditor, since only those go on to a receipt or payment
                ' screen.
                If buttonName = "SaveAndReceipt" Then
                    Dim accountTypeForReceipt As String = ""
                    Try
                        ds.openDatabase("")
                        If voucherTypeForCreateVoucher = "Sales" Then
                            accountTypeForReceipt = ds.getAccountType(cmbSearchByDebit1.Text)
                            If accountTypeForReceipt <> "Sundry Debtors" Then
                                buttonName = "save"
                            End If
                        ElseIf voucherTypeForCreateVoucher = "Purchase" Then
                            accountTypeForReceipt = ds.getAccountType(cmbSearchToCredit1.Text)
                            If accountTypeForReceipt <> "Sundry Creditors" Then
                                buttonName = "save"
                            End If
                        End If
                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                             & ex.Message & vbNewLine _
                                             & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try
                ElseIf buttonName = "SaveAndView" Then
                    Dim viewInvoiceHtml As String = ""
                    Dim viewVoucherType As String = ""
                    Try
                        ds.openDatabase("")
                        Dim viewVoucherId As Integer = 0
                        If edit_voucher_no_string <> "" Then
                            viewVoucherId = CInt(edit_voucher_no_string)
                        ElseIf edit_voucher_no_string = "" Then
                            If Not (isBKWebModeEnabled AndAlso Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.Count > 0 AndAlso updatedVidFromBkWebForDgView.ContainsKey("New v_id") AndAlso Integer.TryParse(updatedVidFromBkWebForDgView("New v_id"), viewVoucherId)) Then
                                viewVoucherId = ds.getMaxVoucherID()
                            End If
                        End If
                        viewVoucherType = ds.getVoucherType(viewVoucherId)
                        If viewVoucherType = "Sales" Then
                            viewInvoiceHtml = ds.generateSalesInvoice(viewVoucherId, True, -1, "")
                            ds.fetchAndFillEmailDetails("debit", viewVoucherId, False)
                        ElseIf viewVoucherType = "Purchase" Then
                            viewInvoiceHtml = ds.generateSalesInvoice(viewVoucherId, False, -1, "")
                            ds.fetchAndFillEmailDetails("credit", viewVoucherId, False)
                        End If
                        Dim viewReport As New AppReports
                        viewReport.displayReport(viewInvoiceHtml, frmSalesInvoice.webSalesInvoice)
                        frmSalesInvoice.printDirectly = False
                        frmSalesInvoice.ShowDialog(Me)
                    Catch ex As Exception
                        ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                             & ex.Message & vbNewLine _
                                             & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ds.closeDatabase()
                    End Try
                End If

                ' The next screen code: 1 reopens a blank create voucher after a plain new save, 2
                ' opens a customer receipt after a sale, 3 opens a supplier payment after a
                ' purchase, and 0 opens nothing.
                Dim msgBoxAfterVoucherCompleted As Integer = 0
                If (buttonName = "save") Then
                    ' Code 1 is given only to a new voucher that has no linked order, is not a
                    ' duplicate and is not recurring; for example, altering a voucher leaves the
                    ' code at 0.
                    If (edit_voucher_no_string = "") AndAlso (IsNothing(edit_order_no_string) OrElse edit_order_no_string(0).ToString() = "") AndAlso (createDuplicate = False) AndAlso (makeRecurringVoucher = False) Then
                        msgBoxAfterVoucherCompleted = 1
                    End If
                ElseIf buttonName = "SaveAndReceipt" Then

                    'after creating a sale jump to create receipt, after a purchase jump to create payment
                    If edit_voucher_no_string <> "" Then
                        ' invoiceVid tells the receipt or payment screen which invoice to settle:
                        ' the edited id, or else the highest voucher id.
                        invoiceVid = edit_voucher_no_string
                    Else
                        Try
                            ds.openDatabase("")
                            Dim max_invoice_voucher_id As Integer
                            max_invoice_voucher_id = ds.getMaxVoucherID()
                            invoiceVid = max_invoice_voucher_id
                        Catch ex As Exception
                            ap.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                 & ex.Message & vbNewLine _
                                                 & convertToSecondryLanguage("1144"), "Operation Failed")
                        Finally
                            ds.closeDatabase()
                        End Try
                    End If

                    If (voucherTypeForCreateVoucher = "Sales") Then
                        msgBoxAfterVoucherCompleted = 2
                    ElseIf (voucherTypeForCreateVoucher = "Purchase") Then
                        msgBoxAfterVoucherCompleted = 3
                    End If
                End If
                ' The form is closed and disposed before the next form opens (once this form's dialog
                ' has ended); the code after this still reads its fields.
                Me.Hide()
                Me.Close()
                Me.Dispose()

                ' A non-empty localTempInvoiceVid means a quick receipt was already made, so no
                ' next screen is queued. BeginInvoke runs the lambda on the main menu after this
                ' handler returns; the lambda reads msgBoxAfterVoucherCompleted and
                ' isDeliveryChallan then.
                If (localTempInvoiceVid = "") Then  ''in case if voucher is redirected to receipt screen then don't open create sales or create purchase screen
                    frmNewMainMenu.BeginInvoke(New MethodInvoker(Sub()
                    Select Case msgBoxAfterVoucherCompleted
                        Case 1
                            If isDeliveryChallan AndAlso voucherTypeForCreateVoucher = "Sales" Then
                                frmNewMainMenu.callCreateVoucher(isDeliveryChallan)
                            Else
                                frmNewMainMenu.callCreateVoucher(False)
                            End If

                        Case 2
                            frmTransactionTypeMenu.createReceiptFromCustomer(Nothing, Nothing)

                        Case 3
                            frmTransactionTypeMenu.createPaymentToSupplier(Nothing, Nothing)
                    End Select
                    End Sub))
                End If

            End If

            ' Cleared so the next save on any path does not inherit a quick receipt id from this
            ' one.
            localTempInvoiceVid = ""

            ' Reached only when the initial account, amount and tax checks passed, whether or not
            ' the save itself succeeded.
            ap.writetolog("exiting - cmdSaveCreateVoucher_Click()", False, False)
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region
End Class
