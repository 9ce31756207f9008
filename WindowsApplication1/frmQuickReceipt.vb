''' <summary>
''' Lets the user record up to three receipts against one existing invoice voucher, each paid into a
''' cash or bank account. On load it reads the invoice's amount and debit account. It also fills
''' three auto-complete account boxes from the cash and bank groups, whose name, phone and email
''' lists are kept parallel by index and shared by the filter handlers. Pressing Enter in an account
''' box may open a cheque details dialog, and its answers are kept in one of three bank-detail
''' structures. Saving validates every row first, then writes one receipt voucher per positive
''' amount, each in its own transaction, and sets it off against the invoice.
''' </summary>
Public Class frmQuickReceipt
    ''' <summary>
    ''' Voucher id of the invoice being settled; Load reads it, so it must be set before the form
    ''' loads, and -1 makes saving refuse with a message.
    ''' </summary>
    Public invoice_v_id As Integer = -1

    '################################################################### Local Variables start here #####################################################
    Private customerAccount As String = ""
    ''' <summary>
    ''' Today's date in SQLite format, set once on load and used both as the voucher date and in the
    ''' audit log of each receipt.
    ''' </summary>
    Private voucherDateSQLite As String = ""
    ''' <summary>
    ''' Cash and bank account names; debitPhoneList and debitEmailList hold the phone and email for
    ''' the account at the same index, so all three must keep the same length and order.
    ''' </summary>
    Private cashBankAccountList As New List(Of String)
    Private debitPhoneList As New List(Of String)
    Private debitEmailList As New List(Of String)
    ''' <summary>
    ''' Passed to getErrorCode to build the error code shown when an account is not in the list.
    ''' </summary>
    Private CashReceipt_FormCode As Integer = 1100
    ''' <summary>
    ''' Payment particulars for one receipt row; an empty paymentMode means none were entered, which
    ''' getBankParticulars uses to decide whether to prefill its dialog.
    ''' </summary>
    Private Structure strBankDetails
        Dim paymentMode As String
        Dim bankName As String
        Dim cardAccNumber As String
        Dim bankTransactionRemarks As String
    End Structure
    ''' <summary>
    ''' One structure per account box, matched by position: box 1 uses bankDetail_1, box 2 uses
    ''' bankDetail_2, box 3 uses bankDetail_3.
    ''' </summary>
    Private bankDetail_1 As New strBankDetails, bankDetail_2 As New strBankDetails, bankDetail_3 As New strBankDetails
    ''' <summary>
    ''' Invoice total; Nothing makes it zero, and it stays zero if the voucher cannot be read or its
    ''' amount does not parse.
    ''' </summary>
    Private totInvoiceAmt As Decimal = Nothing
    '################################################################### Local Variables end here #####################################################

    '################################################################### Form Events start here #####################################################
    Private Sub frmQuickReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Account lists are loaded first so the auto-complete boxes are ready before the invoice
        ' is read.
        Call fillListBoxes()

        ' Every field starts as an empty string rather than Nothing, so the paymentMode checks and
        ' the values passed to insertVoucher are empty strings for untouched rows.
        bankDetail_1.paymentMode = ""
        bankDetail_1.bankName = ""
        bankDetail_1.cardAccNumber = ""
        bankDetail_1.bankTransactionRemarks = ""
        bankDetail_2.paymentMode = ""
        bankDetail_2.bankName = ""
        bankDetail_2.cardAccNumber = ""
        bankDetail_2.bankTransactionRemarks = ""
        bankDetail_3.paymentMode = ""
        bankDetail_3.bankName = ""
        bankDetail_3.cardAccNumber = ""
        bankDetail_3.bankTransactionRemarks = ""

        Dim accType As String = ""

        Dim db As New AppDataHelper
        Dim log As New LogFile
        Dim datareader As SQLite.SQLiteDataReader

        Try
            db.openDatabase("")
            datareader = Nothing
            ' Reads the invoice voucher by id; only its first row is used, taking the amount and
            ' the debit account.
            db.getVoucherDetails(invoice_v_id, datareader, Nothing)
            If datareader.Read Then
                Decimal.TryParse(datareader("amount").ToString, totInvoiceAmt)
                customerAccount = datareader("debit").ToString
                accType = db.getAccountType(customerAccount)
            End If
            voucherDateSQLite = db.convertDateFromDisplayToSqliteFormat(Date.Now)
        Catch ex As Exception
            ' Failures are only logged; the form continues with a zero total, an empty customer
            ' and an empty account type, which falls to the Cancel branch below.
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Only debtor or creditor accounts can take a quick receipt; for any other type, including
        ' an empty one from a failed read, the dialog result is set to Cancel.
        If accType = "Sundry Debtors" OrElse accType = "Sundry Creditors" Then

        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        ' txtAmt_Leave later subtracts the received amounts from this same total to show the due
        ' amount.
        txtInvoiceAmount.Text = Format(totInvoiceAmt, decimalFormat)

        loadControlsLanguage(Me)
    End Sub

    Private Sub frmQuickReceipt_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub
    '################################################################### Form Events end here #####################################################

    '################################################################### private methods start here #####################################################
    ''' <summary>
    ''' fills the list boxes with data from database
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillListBoxes()
        Dim db As New AppDataHelper
        Dim forAccountsList(MAX_ACCOUNT_TYPE) As String
        Try
            db.openDatabase("")
            ' The groups requested are cash, bank and bank overdraft, so the boxes offer accounts
            ' from these groups.
            forAccountsList(0) = "Cash-in-hand"
            forAccountsList(1) = "Bank A/Cs"
            forAccountsList(2) = "Bank OD A/C"
            forAccountsList(3) = ""
            db.getGroupList(forAccountsList, cashBankAccountList, debitPhoneList, debitEmailList)

        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        ' The other handlers index the phone and email lists by an account's position, so they
        ' rely on getGroupList filling the three lists in step.
        cmbBankCashAccount1.AutoCompleteList = cashBankAccountList
        cmbBankCashAccount2.AutoCompleteList = cashBankAccountList
        cmbBankCashAccount3.AutoCompleteList = cashBankAccountList
        ' With a single cash or bank account there is nothing to choose, so every box is prefilled
        ' with it.
        If cashBankAccountList.Count = 1 Then
            cmbBankCashAccount1.Text = cashBankAccountList(0)
            cmbBankCashAccount2.Text = cashBankAccountList(0)
            cmbBankCashAccount3.Text = cashBankAccountList(0)
        End If
    End Sub

    ''' <summary>
    ''' Answers the box's itemExists query: response is True if the search text appears,
    ''' case-insensitively, in the item's name, or else in the phone or email stored at that item's
    ''' index. For example, search "98" matches an account whose phone contains "98" though its name
    ''' does not.
    ''' </summary>
    Private Sub cashBankAccExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbBankCashAccount1.itemExists, cmbBankCashAccount2.itemExists, cmbBankCashAccount3.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf debitPhoneList.Item(cashBankAccountList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf debitEmailList.Item(cashBankAccountList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub

    Private Sub cmbBankCashAccount_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbBankCashAccount1.BeforeDisplayingAutoComplete, cmbBankCashAccount2.BeforeDisplayingAutoComplete, cmbBankCashAccount3.BeforeDisplayingAutoComplete
        ' Lower-casing the typed text makes the match below case-insensitive.
        Dim input As String = DirectCast(sender, clsCustomAutoCompleteTextbox).Text.ToLower
        Dim tempList As New List(Of String)
        For i As Integer = 0 To cashBankAccountList.Count - 1
            ' An account is offered when the typed text occurs in its name, phone or email; one
            ' loop index serves all three lists because they are parallel. Empty text offers every
            ' account, since Contains("") is True.
            If cashBankAccountList(i).ToLower.Contains(input) OrElse debitPhoneList(i).ToLower.Contains(input) OrElse debitEmailList(i).ToLower.Contains(input) Then
                tempList.Add(cashBankAccountList(i))
            End If
        Next

        e.AutoCompleteList = tempList
        ' The first filtered entry is preselected.
        e.SelectedIndex = 0
    End Sub

    Private Sub cmbBankCashAccount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBankCashAccount1.KeyDown, cmbBankCashAccount2.KeyDown, cmbBankCashAccount3.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            Dim goToNext As Boolean = True
            Dim modeOfPayment As String = ""
            ' Text is trimmed and written back so the list lookup and the saved account name use
            ' the same value.
            modeOfPayment = Trim(DirectCast(sender, clsCustomAutoCompleteTextbox).Text)
            DirectCast(sender, clsCustomAutoCompleteTextbox).Text = modeOfPayment
            ' Enter is acted on only for a known account or an empty box; any other text leaves
            ' the key unhandled and focus stays put.
            If cashBankAccountList.Contains(modeOfPayment) OrElse modeOfPayment = "" Then
                Dim db As New AppDataHelper

                Try
                    db.openDatabase("")
                    Dim accType As String = db.getAccountType(modeOfPayment)
                    Dim isAccTypeBank As Boolean = False
                    ' Only the "Bank A/Cs" type opens the cheque details dialog; cash and
                    ' overdraft accounts clear the row's bank details instead.
                    If accType = "Bank A/Cs" Then
                        isAccTypeBank = True
                    End If
                    ' The sender's control Name picks which bankDetail field is filled; it is
                    ' passed ByRef, so the form's field itself changes.
                    If DirectCast(sender, clsCustomAutoCompleteTextbox).Name = cmbBankCashAccount1.Name Then
                        goToNext = getBankParticulars(modeOfPayment, bankDetail_1, isAccTypeBank)
                    ElseIf DirectCast(sender, clsCustomAutoCompleteTextbox).Name = cmbBankCashAccount2.Name Then
                        goToNext = getBankParticulars(modeOfPayment, bankDetail_2, isAccTypeBank)
                    ElseIf DirectCast(sender, clsCustomAutoCompleteTextbox).Name = cmbBankCashAccount3.Name Then
                        goToNext = getBankParticulars(modeOfPayment, bankDetail_3, isAccTypeBank)
                    End If
                Catch ex As Exception
                    Dim log As New LogFile
                    log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    db.closeDatabase()
                End Try
                ' Focus moves on unless the bank details dialog was cancelled, which leaves the
                ' user in the same box.
                If goToNext = True Then
                    Me.SelectNextControl(sender, True, True, True, True)
                End If
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            txtNarration.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Returns whether focus may advance. For a bank account it shows frmChequeDetails, prefilled
    ''' with earlier values when paymentMode is set, and copies the dialog's values back only on OK;
    ''' cancelling keeps the old values and returns False. For other accounts it clears all four
    ''' fields and returns True, so cheque details do not carry over when a row changes from a bank
    ''' to a cash account.
    ''' </summary>
    Private Function getBankParticulars(ByVal AccountName As String, ByRef bankDetails As strBankDetails, ByVal isAccTypeBank As Boolean) As Boolean
        If isAccTypeBank = True Then
            Dim bankDetailsForm As New frmChequeDetails
            If bankDetails.paymentMode <> "" Then
                bankDetailsForm.paymentMode = bankDetails.paymentMode
                bankDetailsForm.bankName = bankDetails.bankName
                bankDetailsForm.chequeNo = bankDetails.cardAccNumber
                bankDetailsForm.remarks = bankDetails.bankTransactionRemarks
            End If
            ' ShowDialog(Me) keeps the cheque dialog modal over this form.
            If bankDetailsForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim errMsg As String = ""
                bankDetails.paymentMode = bankDetailsForm.paymentMode
                bankDetails.bankName = bankDetailsForm.bankName
                bankDetails.cardAccNumber = bankDetailsForm.chequeNo
                bankDetails.bankTransactionRemarks = bankDetailsForm.remarks

                Return True
            Else
                Return False
            End If
        Else
            bankDetails.paymentMode = ""
            bankDetails.bankName = ""
            bankDetails.cardAccNumber = ""
            bankDetails.bankTransactionRemarks = ""
            Return True
        End If
    End Function

    Private Sub control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.LostFocus, cmbBankCashAccount1.LostFocus, cmbBankCashAccount2.LostFocus, cmbBankCashAccount3.LostFocus, txtAmt1.LostFocus, txtAmt2.LostFocus, txtAmt3.LostFocus, txtInvoiceAmount.LostFocus, txtInvoiceDueAmount.LostFocus, txtTotalReceivedAmount.LostFocus
        controlLostFocus(sender)
    End Sub

    Private Sub control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.GotFocus, cmbBankCashAccount1.GotFocus, cmbBankCashAccount2.GotFocus, cmbBankCashAccount3.GotFocus, txtAmt1.GotFocus, txtAmt2.GotFocus, txtAmt3.GotFocus, txtInvoiceAmount.GotFocus, txtInvoiceDueAmount.GotFocus, txtTotalReceivedAmount.GotFocus
        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Amount and total boxes: Shift+Enter moves back, Enter moves forward, Escape jumps to the
    ''' narration box.
    ''' </summary>
    Private Sub control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmt1.KeyDown, txtAmt2.KeyDown, txtAmt3.KeyDown, txtInvoiceAmount.KeyDown, txtInvoiceDueAmount.KeyDown, txtTotalReceivedAmount.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Escape Then
            txtNarration.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtNarration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.Enter Then
            txtNarration.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Cancel and Exit both end the dialog with Cancel, then hide, close and dispose the form at
    ''' once.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Reformats the box just left, then recomputes the totals from all three boxes. Text that does
    ''' not parse counts as zero: invoice 1000 with "250", "abc" and "" gives received 250 and due
    ''' 750, and "abc" is rewritten as a formatted zero. The due amount can go negative here; the
    ''' save button enforces the limit.
    ''' </summary>
    Private Sub txtAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmt1.Leave, txtAmt2.Leave, txtAmt3.Leave
        Dim amt As Decimal = Nothing
        Decimal.TryParse(DirectCast(sender, TextBox).Text.Trim, amt)
        DirectCast(sender, TextBox).Text = Format(amt, decimalFormat)

        Dim amt1 As Decimal = Nothing, amt2 As Decimal = Nothing, amt3 As Decimal = Nothing
        Decimal.TryParse(txtAmt1.Text.Trim, amt1)
        Decimal.TryParse(txtAmt2.Text.Trim, amt2)
        Decimal.TryParse(txtAmt3.Text.Trim, amt3)
        Dim totalReceivedAmt As Decimal = amt1 + amt2 + amt3
        txtTotalReceivedAmount.Text = Format(totalReceivedAmt, decimalFormat)
        txtInvoiceDueAmount.Text = Format(totInvoiceAmt - totalReceivedAmt, decimalFormat)
    End Sub
    ''' <summary>
    ''' Writes one receipt voucher from cashBankAccount for receiptAmt, sets it off against the
    ''' invoice and returns True only if that work was committed. The database writes share one
    ''' transaction that is committed only while returnValue is True; leaving the Using block any
    ''' other way disposes it uncommitted. The audit log is written afterwards on a fresh
    ''' connection. Every False result, including declining a duplicate number, shows the failure
    ''' message from the outer Finally.
    ''' </summary>
    Private Function saveReceipt(ByVal cashBankAccount As String, ByVal receiptAmt As Decimal, ByVal bankDetails As strBankDetails) As Boolean
        Dim returnValue As Boolean = True
        Dim log As New LogFile
        Try
            Dim voucher_id As Integer = -1
            Dim db As New AppDataHelper
            Dim myVno As String = ""
            Try
                db.openDatabase("")
                Using sqlTransactionObj As SQLite.SQLiteTransaction = db.con.BeginTransaction
                    Dim unixTimeObject As New AppAPIs.UnixTimeStamp
                    ' Creation time as a Unix timestamp, passed to insertVoucher.
                    Dim time As Long = unixTimeObject.convertDateTimeToUnixTimestamp(DateTime.Now)
                    ' In single-series web mode the number is the literal text "Auto Generated";
                    ' otherwise the next receipt number is worked out here.
                    If My.Settings.Enable_SingleSeries_For_Invoicing = True AndAlso isBKWebModeEnabled Then
                        myVno = "Auto Generated"
                    Else
                        Dim flagerror As Boolean = False
                        Dim userVno As String = ""
                        ' Uses the highest existing receipt number when there is one; with none,
                        ' getNextSerialVchNo is seeded from the receipt prefix followed by "0".
                        userVno = db.getMaxSerialVchNoGivenVchType("Receipt", 0, "")
                        If userVno = "" Then
                            myVno = db.getNextSerialVchNo(getVoucherPrefix("Receipt", False) + "0", "")
                        Else
                            myVno = userVno
                        End If
                        ' A clash asks the user, with No as the default button; answering No
                        ' returns False before any insert, so the uncommitted transaction is
                        ' discarded.
                        If db.checkDuplicateVoucherNumber(myVno, "", True, "Receipt") = True Then
                            If MsgBox(String.Format(convertToSecondryLanguage("1023"), myVno) + convertToSecondryLanguage("do_you_want_to_continue"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Query") = MsgBoxResult.No Then
                                returnValue = False
                                Return False
                            End If
                        End If
                    End If
                    Dim chequeType As String = ""
                    ' Cheque payments are stored with cheque type "New"; other payment modes pass
                    ' an empty type.
                    If bankDetails.paymentMode = "Cheque" Then
                        chequeType = "New"
                    End If

                    If db.insertVoucher(0, cashBankAccount, customerAccount, receiptAmt, voucherDateSQLite, txtNarration.Text, "Receipt", True, myVno, -1, "", Nothing, Nothing, Nothing, 0, "", "", Nothing, 0, chequeType, "", voucherDateSQLite, 0, 0, time, Nothing, bankDetails.paymentMode, bankDetails.bankName, bankDetails.cardAccNumber, bankDetails.bankTransactionRemarks, 0, 0, Nothing, Nothing, "", 0, "", "", "", "", "", "", "", "", "", "", "", "", AppUserPermissions.currentUserName, Nothing, "") Then
                        ' The new voucher id is taken as the maximum id right after the insert,
                        ' within the same open transaction.
                        voucher_id = db.getMaxVoucherID
                        Dim invoicingScheme As Integer = 0
                        Dim totTax As Decimal = 0
                        Dim totOutstanding As Decimal = 0
                        Dim areIGSTLedgersPresent As Boolean = False
                        Dim IGSTTotal As Decimal = 0
                        Dim handlingAmt As Dictionary(Of String, Decimal) = New Dictionary(Of String, Decimal)
                        Dim hs As New Hashtable(handlingAmt)
                        Dim orderIDList As New ArrayList
                        Dim originalVidList As New ArrayList
                        ' The set-off takes parallel lists of invoice ids and amounts; here each
                        ' holds one entry, this invoice and this receipt's amount.
                        originalVidList.Add(invoice_v_id)
                        Dim amt As New ArrayList
                        amt.Add(receiptAmt)
                        If IsNothing(originalVidList) = False Then
                            db.setOffPaymentAgainstUnpaidPurchaseOrSale(originalVidList, amt, voucher_id)
                        End If

                        db.insertIntoAllVouchersTable(voucher_id, True, totOutstanding, False)

                        ' Each successful receipt sets the shared createVoucherResult flag and
                        ' marks the dialog result OK.
                        createVoucherResult = True
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        returnValue = False
                    End If
                    If returnValue = True Then
                        ' Commit happens only on success; otherwise the Using block disposes the
                        ' transaction without committing.
                        sqlTransactionObj.Commit()
                    End If
                End Using
            Catch ex As Exception
                returnValue = False
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                db.closeDatabase()
            End Try
            ' Export and audit logging run only after a committed insert; db is opened again
            ' because the Finally above closed it.
            If voucher_id <> -1 AndAlso returnValue = True Then
                Dim xmlLogTagName As String = ""
                Dim xmlLogTagID As String = ""

                ' The tag name returned by AppExportImport.insertVoucher and the voucher id label
                ' the audit entry.
                xmlLogTagName = AppExportImport.insertVoucher(voucher_id, "", Nothing, Nothing, Nothing, Nothing, Nothing)
                xmlLogTagID = voucher_id

                Try
                    db.openDatabase("")
                    db.writeToAuditLog(xmlLogTagName, xmlLogTagID, myVno, AppUserPermissions.currentUserName, "", "created", "Receipt", voucherDateSQLite, 0)
                Catch ex As Exception
                    ' An audit failure is only logged and leaves returnValue True, so the receipt
                    ' still counts as saved.
                    log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    db.closeDatabase()
                End Try
            End If
        Catch ex As Exception
            returnValue = False
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            If returnValue = False Then
                ' One message covers every failure path, naming the account and the amount
                ' formatted as currency.
                MsgBox(String.Format(convertToSecondryLanguage("1549"), cashBankAccount, receiptAmt.ToString("c", cur)), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            End If
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Checks the whole form before saving anything: an invoice must be set, the customer account
    ''' known, and the three amounts together no larger than the invoice total (600+400+100 against
    ''' 1000 is refused; 600+400 passes). Each row with a positive amount must name a listed
    ''' account. Each positive row is then saved by its own saveReceipt call, so one row can fail
    ''' while others stay saved, and the form closes with OK.
    ''' </summary>
    Private Sub cmdSaveCreateVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveCreateVoucher.Click, ContinueToolStripMenuItem.Click
        Dim receiptAmt1 As Decimal = Nothing, receiptAmt2 As Decimal = Nothing, receiptAmt3 As Decimal = Nothing
        If invoice_v_id <> -1 Then
            ' Amounts that do not parse become zero, and a row whose amount is zero or negative is
            ' skipped.
            Decimal.TryParse(txtAmt1.Text.Trim, receiptAmt1)
            Decimal.TryParse(txtAmt2.Text.Trim, receiptAmt2)
            Decimal.TryParse(txtAmt3.Text.Trim, receiptAmt3)
        Else
            MsgBox(convertToSecondryLanguage("1550"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        If customerAccount = "" Then
            MsgBox(convertToSecondryLanguage("1551"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        If receiptAmt1 + receiptAmt2 + receiptAmt3 > totInvoiceAmt Then
            MsgBox(convertToSecondryLanguage("1552"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        Dim errMsg As String = ""
        Dim countSuccess As Integer = 0

        Dim log As New LogFile
        Try
            ' All rows are validated before the first save, so a bad account on row 3 keeps rows 1
            ' and 2 from being written. Returning here leaves the form open, and the Finally still
            ' resets the cursor.
            If receiptAmt1 > Decimal.Zero Then
                If validateAccount(cmbBankCashAccount1) = False Then
                    Return
                End If
            End If
            If receiptAmt2 > Decimal.Zero Then
                If validateAccount(cmbBankCashAccount2) = False Then
                    Return
                End If
            End If
            If receiptAmt3 > Decimal.Zero Then
                If validateAccount(cmbBankCashAccount3) = False Then
                    Return
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            If receiptAmt1 > Decimal.Zero Then
                ' countSuccess numbers only the saved rows in the summary, so a skipped or failed
                ' row leaves no gap.
                If saveReceipt(cmbBankCashAccount1.Text, receiptAmt1, bankDetail_1) Then
                    countSuccess += 1
                    errMsg += vbCrLf + String.Format(convertToSecondryLanguage("1554"), countSuccess.ToString, receiptAmt1.ToString("c", cur), cmbBankCashAccount1.Text)
                End If
            End If
            If receiptAmt2 > Decimal.Zero Then
                If saveReceipt(cmbBankCashAccount2.Text, receiptAmt2, bankDetail_2) Then
                    countSuccess += 1
                    errMsg += vbCrLf + String.Format(convertToSecondryLanguage("1554"), countSuccess.ToString, receiptAmt2.ToString("c", cur), cmbBankCashAccount2.Text)
                End If
            End If
            If receiptAmt3 > Decimal.Zero Then
                If saveReceipt(cmbBankCashAccount3.Text, receiptAmt3, bankDetail_3) Then
                    countSuccess += 1
                    errMsg += vbCrLf + String.Format(convertToSecondryLanguage("1554"), countSuccess.ToString, receiptAmt3.ToString("c", cur), cmbBankCashAccount3.Text)
                End If

            End If
            ' errMsg collects only success lines; when no row was saved it stays empty and no
            ' summary is shown.
            If errMsg <> "" Then

                MsgBox(convertToSecondryLanguage("1553") + vbCrLf + errMsg, MsgBoxStyle.Information, _msgBoxOperationSuccess)
            End If
        Catch ex As Exception
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' Reached after any save attempt, even when every saveReceipt failed, since each failure
        ' already showed its own message.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False, after a message and focusing the box, when the box is empty or its text is
    ''' not an exact entry of the cash and bank list; a difference in letter case therefore counts
    ''' as an unknown account.
    ''' </summary>
    Private Function validateAccount(ByRef cmbAcc As clsCustomAutoCompleteTextbox) As Boolean
        If cmbAcc.Text = "" Then
            MsgBox(convertToSecondryLanguage("1555"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbAcc.Focus()
            Return False
        End If
        If cashBankAccountList.Contains(cmbAcc.Text) = False Then
            MsgBox(convertToSecondryLanguage("1013") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1013", CashReceipt_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbAcc.Focus()
            Return False
        End If
        Return True
    End Function

    '################################################################### Private methods end here #####################################################
End Class
