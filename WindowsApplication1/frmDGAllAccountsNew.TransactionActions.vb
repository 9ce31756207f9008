' Handles the actions taken on rows of the transactions grid: setting a voucher's recurrence,
' marking it paid or unpaid, recording a receipt or payment against it, opening a duplicate in the
' matching entry form, and deleting several vouchers at once. Each database step opens an
' AppDataHelper connection inside Try, logs any exception through LogFile without rethrowing, and
' closes the connection in Finally. Entry forms are set up through fields on their default
' My.Forms instances and shared GlobalDefines values before ShowDialog. A confirmed dialog or a
' deletion sets varDialogResult and updates the grid afterwards.
Imports System.Data.SQLite
Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to GlobalDefines.getErrorCode so the error codes shown with messages 1175 and 1176
    ''' identify this form.
    ''' </summary>
    Public Const DGAllAccountsNew_FormCode As Integer = 1016

    ''' <summary>
    ''' recurringType 0 removes the recurrence. Values 1 to 10 pick the step used to find the next
    ''' date: 1 today or tomorrow, 2 seven days, 3 one month, 4 three months, 5 six months, 6 one
    ''' year, 7 fourteen days, 8 twenty-eight days, 9 forty-two days, 10 two months. Any other value
    ''' matches no Case, so the voucher date itself is saved as the next date.
    ''' </summary>
    Public Sub processDGTransactionMarkRecurringEvent(ByVal voucherNo As String, ByVal column As Integer, ByVal recurringType As Integer)
        Dim voucherDate As String = ""
        Dim nextDate As String = ""
        Dim todayDate As String = ""
        Dim dbHelper As New AppDataHelper()
        Try
            dbHelper.openDatabase("")
            If recurringType = 0 Then
                dbHelper.removeRecurringTransactionsDetails(CInt(voucherNo))
            Else
                voucherDate = dbHelper.getVoucherDate(CInt(voucherNo))
                nextDate = voucherDate
                ' Every date comparison below is a plain String.Compare, so it holds only while
                ' this format sorts the same way as the dates it stands for.
                todayDate = dbHelper.convertDateFromDisplayToSqliteFormat(Now)
                ' A voucher dated today is moved one step on. For a weekly voucher dated today,
                ' the loop then runs once and gives today plus seven days; without the shift it
                ' would not run, and the next date would equal the voucher date.
                If voucherDate = todayDate Then todayDate = dbHelper.addAPeriod(todayDate, "date", 1)
                ' A voucher dated after today is refused with message 1175. recurringType is
                ' forced to 0, which skips the save below without reaching the removal branch, so
                ' any stored recurrence stays unchanged.
                If String.Compare(todayDate, voucherDate) < 0 Then
                    MsgBox(GlobalDefines.convertToSecondryLanguage("1175") & vbCrLf & vbCrLf & "ERRCODE: " & GlobalDefines.getErrorCode("1175", CStr(DGAllAccountsNew_FormCode)), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
                    recurringType = 0
                End If
                Select Case recurringType
                    Case 1
                        ' Daily recurrence needs no loop: the next date is today, or tomorrow when
                        ' the voucher is dated today.
                        nextDate = todayDate
                    Case 2
                        ' Steps forward from the voucher date until the result is no longer before
                        ' today. For a voucher dated ten days ago, the first step of seven days
                        ' still falls before today, and the second gives four days from now.
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "date", 7)
                        End While
                    Case 3
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "month", 1)
                        End While
                    Case 4
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "month", 3)
                        End While
                    Case 5
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "month", 6)
                        End While
                    Case 6
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "year", 1)
                        End While
                    Case 7
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "date", 14)
                        End While
                    Case 8
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "date", 28)
                        End While
                    Case 9
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "date", 42)
                        End While
                    Case 10
                        While String.Compare(nextDate, todayDate) < 0
                            nextDate = dbHelper.addAPeriod(nextDate, "month", 2)
                        End While
                End Select
                ' Reached with type 0 only after a future-date refusal; in that case nothing is
                ' written.
                If recurringType <> 0 Then dbHelper.updateRecurringTransactionsDetails(CInt(voucherNo), nextDate, recurringType)
            End If
        Catch ex As Exception
            ' Errors are only logged, with the connection still closed in Finally, and the caller
            ' is not told that the update failed.
            Dim objLog As New LogFile()
            objLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' The grid row is refreshed after the connection closes, whether or not markVoucherAsUnpaid
    ''' succeeded. rowIndex must be a valid index into dgTransactions.
    ''' </summary>
    Public Sub processDGTransactionMarkUnpaidEvent(ByVal voucherNo As String, ByVal rowIndex As Integer)
        Dim dbHelper As New AppDataHelper()
        Try
            dbHelper.openDatabase("")
            dbHelper.markVoucherAsUnpaid(CInt(voucherNo))
        Catch ex As Exception
            Dim objLog As New LogFile()
            objLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        updateSingleDGRow(dgTransactions.Rows(rowIndex), CInt(voucherNo))
    End Sub

    ''' <summary>
    ''' Same sequence as the unpaid action: update inside Try, close in Finally, then refresh the
    ''' single row.
    ''' </summary>
    Public Sub processDGTransactionMarkPaidEvent(ByVal voucherNo As String, ByVal rowIndex As Integer)
        Dim dbHelper As New AppDataHelper()
        Try
            dbHelper.openDatabase("")
            dbHelper.markVoucherAsPaid(CInt(voucherNo))
        Catch ex As Exception
            Dim objLog As New LogFile()
            objLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        updateSingleDGRow(dgTransactions.Rows(rowIndex), CInt(voucherNo))
    End Sub

    ''' <summary>
    ''' The voucher number, type and subtype are left in shared GlobalDefines values for the voucher
    ''' dialog opened below. ReceiptPayment True selects "Receipt" with subtype "2"; False selects
    ''' "Payment" with subtype "5".
    ''' </summary>
    Public Sub processDGTransactionReceiptPayment(ByVal voucherNo As String, ByVal ReceiptPayment As Boolean, ByVal row_index As Integer)
        GlobalDefines.invoiceVid = voucherNo
        If ReceiptPayment Then
            GlobalDefines.voucherTypeForCreateVoucher = "Receipt"
            GlobalDefines.voucherSubTypeForCreateVoucher = CStr(2)
        Else
            GlobalDefines.voucherTypeForCreateVoucher = "Payment"
            GlobalDefines.voucherSubTypeForCreateVoucher = CStr(5)
        End If
        ' A fresh empty table in web mode keeps an entry from an earlier dialog from being reused.
        ' After OK, an entry keyed by this voucher number replaces the id used to refresh the row.
        If GlobalDefines.isBKWebModeEnabled Then GlobalDefines.updatedVidFromBkWebForDgView = New Hashtable(New Dictionary(Of String, String)())
        If My.Forms.frmCreateVoucher.ShowDialog(Me) = DialogResult.OK Then
            varDialogResult = True
            If GlobalDefines.isBKWebModeEnabled Then
                If Not IsNothing(GlobalDefines.updatedVidFromBkWebForDgView) AndAlso GlobalDefines.updatedVidFromBkWebForDgView.ContainsKey(voucherNo) Then
                    updateSingleDGRow(dgTransactions.Rows(row_index), CInt(GlobalDefines.updatedVidFromBkWebForDgView(voucherNo)))
                Else
                    updateSingleDGRow(dgTransactions.Rows(row_index), CInt(voucherNo))
                End If
            Else
                updateSingleDGRow(dgTransactions.Rows(row_index), CInt(voucherNo))
            End If
            ' Runs only when the dialog returns OK. Cancelling leaves both the row and
            ' varDialogResult untouched.
            updateLastTransactionInDG(-1)
        End If
        ' Cleared on every path, so a later dialog does not see this voucher number.
        GlobalDefines.invoiceVid = ""
    End Sub

    ''' <summary>
    ''' Default form instances keep their field values between openings. The edit number and
    ''' duplicate flag on three forms are therefore cleared before one of them is chosen and set.
    ''' Forms are tried in this order: manufacturing, stock journal or adjustment, payroll journal,
    ''' multiple-expense, then the plain voucher form.
    ''' </summary>
    Public Sub processDGTransactionCreateDuplicateEvent(ByVal voucherNo As String, ByVal column As Integer)
        My.Forms.frmCreateVoucher.edit_voucher_no_string = ""
        My.Forms.frmCreateVoucher.createDuplicate = False
        My.Forms.frmCreateVoucherMultipleExpense.edit_voucher_no_string = ""
        My.Forms.frmCreateVoucherMultipleExpense.createDuplicate = False
        My.Forms.frmManufacturingJournal.edit_voucher_no = ""
        My.Forms.frmManufacturingJournal.createDuplicate = False
        Dim dialogOk As Boolean = False
        Dim isMultipleExpense As Boolean = False
        Dim voucherType As String = ""
        Dim isPayRoll As Boolean = False
        Dim debitValue As String = ""
        Dim dbHelper As New AppDataHelper()
        Try
            dbHelper.openDatabase("")
            ' The helper's result, converted to Boolean, decides between the multiple-expense form
            ' and the plain voucher form in the last branch.
            isMultipleExpense = CBool(dbHelper.setValuesForCreateVoucherGivenVoucherNo(voucherNo))
            voucherType = dbHelper.getVoucherType(CInt(voucherNo))
            If voucherType = "Journal" Then
                ' Payroll is checked only for Journal vouchers, so every other type leaves
                ' isPayRoll False.
                isPayRoll = dbHelper.isVoucherPayRoll(voucherNo)
                If isPayRoll Then
                    Dim reader As SQLiteDataReader = Nothing
                    ' Only the first detail row's debit column is read. Its value "Advance Salary"
                    ' later turns on the advance-salary mode of the salary form.
                    dbHelper.getVoucherDetails(CInt(voucherNo), reader, Nothing)
                    If reader.Read() Then debitValue = reader("debit").ToString()
                    reader.Close()
                End If
            End If
        Catch ex As Exception
            Dim objLog As New LogFile()
            objLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        ' If the database step threw, voucherType stays empty and both flags stay False. The plain
        ' voucher form then opens with this voucher number.
        If voucherType = "Manufacturing" Then
            My.Forms.frmManufacturingJournal.edit_voucher_no = voucherNo
            My.Forms.frmManufacturingJournal.createDuplicate = True
            If My.Forms.frmManufacturingJournal.ShowDialog(Me) = DialogResult.OK Then dialogOk = True
        ElseIf voucherType = "Stock Journal" OrElse voucherType = "Stock Adjustment" Then
            ' The stock form serves both voucher types, so v_type tells it which one it is
            ' duplicating.
            My.Forms.frmStockJournal.v_type = voucherType
            My.Forms.frmStockJournal.edit_voucher_no = voucherNo
            My.Forms.frmStockJournal.createDuplicate = True
            If My.Forms.frmStockJournal.ShowDialog(Me) = DialogResult.OK Then dialogOk = True
        ElseIf isPayRoll Then
            My.Forms.frmCreditSalary.edit_s_v_id = CInt(voucherNo)
            My.Forms.frmCreditSalary.createDuplicate = True
            If debitValue = "Advance Salary" Then My.Forms.frmCreditSalary.IsAdvanceSalaryGiven = True
            If My.Forms.frmCreditSalary.ShowDialog(Me) = DialogResult.OK Then dialogOk = True
        Else
            If isMultipleExpense Then
                My.Forms.frmCreateVoucherMultipleExpense.edit_voucher_no_string = voucherNo
                My.Forms.frmCreateVoucherMultipleExpense.createDuplicate = True
                If My.Forms.frmCreateVoucherMultipleExpense.ShowDialog(Me) = DialogResult.OK Then dialogOk = True
            Else
                My.Forms.frmCreateVoucher.edit_voucher_no_string = voucherNo
                ' A return or a purchase-to-sale conversion is a new voucher of its own type and series, not a duplicate.
                My.Forms.frmCreateVoucher.createDuplicate = Not (My.Forms.frmCreateVoucher.createSaleReturnFromSale OrElse My.Forms.frmCreateVoucher.createPurchaseReturnFromPurchase OrElse My.Forms.frmCreateVoucher.convertPurchaseToSale)
                If My.Forms.frmCreateVoucher.ShowDialog(Me) = DialogResult.OK Then dialogOk = True
            End If
        End If
        ' The last-transaction display is updated only when the chosen form returned OK.
        If dialogOk Then
            varDialogResult = True
            updateLastTransactionInDG(-1)
        End If
    End Sub

    ''' <summary>
    ''' -1 stands for no row and is ignored. Any other value must be a current row index.
    ''' </summary>
    Public Sub deleteRowFromDG(ByVal rowIndex As Integer)
        If rowIndex = -1 Then Return
        dgTransactions.Rows.RemoveAt(rowIndex)
    End Sub

    ''' <summary>
    ''' Checks the delete permission, asks for confirmation, and asks for an audit reason when the
    ''' audit trail is on; an empty reason cancels. Each listed row is then deleted separately. Rows
    ''' are removed from the grid only after the loop, and one message sums up what was deleted and
    ''' what failed.
    ''' </summary>
    Public Sub processDGTransactionDeleteEventForMultiple(ByVal arrRowIndex As ArrayList)
        If Not AppUserPermissions.checkPermisions("deleteVoucher", CStr(1), "", "", True) Then Return
        Dim objLog As New LogFile()
        objLog.writetolog("entering - cmdDeleteVoucher_Click()", False, False)
        If GlobalDefines.confirmDeleteVoucher() Then
            Dim reason As String = ""
            If My.Settings.enableAuditTrail Then
                reason = GlobalDefines.reasonForDeleteVoucher()
                If reason = "" Then Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim deletedRows As New ArrayList()
            Dim failedVouchers As New ArrayList()
            ' In web mode this takes the server's answer to the bulk delete below.
            Dim serverResult As String = "sucess"
            Dim dbHelper As New AppDataHelper()
            Try
                dbHelper.openDatabase("")
                ' Keyed "1", "2" and so on by the running count of deleted vouchers, one entry per
                ' voucher, for the bulk request.
                Dim deletedData As New Hashtable(New Dictionary(Of String, Hashtable)())
                Dim deleteCount As Integer = 0
                For Each rowIdx As Object In arrRowIndex
                    ' rowIdx is an Object, so this compare and the CInt conversions rely on late
                    ' binding.
                    If rowIdx = -1 Then Continue For
                    ' Column 5 of the grid holds the voucher id that every lookup below uses.
                    Dim voucherId As Integer = CInt(dgTransactions.Rows(CInt(rowIdx)).Cells(5).Value)
                    Dim reader As SQLiteDataReader = Nothing
                    dbHelper.getVoucherDetails(voucherId, reader, Nothing)
                    Dim vType As String = ""
                    Dim vchNo As String = ""
                    Dim vDate As String = ""
                    If reader.Read() Then
                        vchNo = CStr(reader("vch_no"))
                        vType = CStr(reader("v_type"))
                        vDate = CStr(reader("date"))
                    End If
                    reader.Close()
                    Dim isDeleted As Boolean = False
                    ' A sales voucher of a GCC VAT company that shows e-invoice QR codes is never
                    ' deleted here. It is reported as failed, by its serial number.
                    If GlobalDefines.display_GCC_eInvoice_QRcode AndAlso GlobalDefines.is_VAT_GCC_Company AndAlso vType = "Sales" Then
                        isDeleted = False
                    Else
                        Dim billIds As String = ""
                        Dim billReader As SQLiteDataReader = Nothing
                        Dim query As String = ""
                        If GlobalDefines.isBKWebModeEnabled Then
                            ' Bill links are collected before callDeleteVoucher runs. The markers
                            ' -1 and -2 are skipped, so linked ids 12, -1 and 15 give "12,15".
                            query = "SELECT b_v_id FROM bill_receipt_payment WHERE r_p_v_id = " & CStr(voucherId) & ";"
                            dbHelper.selectFromDatabase(query, billReader, Nothing)
                            Dim billCount As Integer = 0
                            While billReader.Read()
                                If billReader("b_v_id") <> "-1" AndAlso billReader("b_v_id") <> "-2" Then
                                    If billCount = 0 Then
                                        billIds = CStr(billReader("b_v_id"))
                                    Else
                                        billIds += "," & billReader("b_v_id")
                                    End If
                                    billCount += 1
                                End If
                            End While
                            billReader.Close()
                        End If
                        isDeleted = dbHelper.callDeleteVoucher(voucherId, False)
                        If GlobalDefines.isBKWebModeEnabled AndAlso isDeleted Then
                            Dim deleteData As New Hashtable()
                            ' The bill rows read here are packed with the voucher id, company key,
                            ' user and device id into one entry for the server.
                            query = "Select * from bill where v_id in(" & billIds & ");"
                            dbHelper.selectFromDatabase(query, billReader, Nothing)
                            Dim bills As New ArrayList()
                            While billReader.Read()
                                Dim bill As New Hashtable()
                                bill.Add("v_id", billReader("v_id"))
                                bill.Add("amount", billReader("amount"))
                                bill.Add("due_date", billReader("due_date"))
                                bills.Add(bill)
                            End While
                            billReader.Close()
                            deleteData.Add("bill", bills)
                            deleteData.Add("v_id", voucherId)
                            deleteData.Add("company_key", GlobalDefines.companyKeyForBKWeb)
                            deleteData.Add("deleted_by", AppUserPermissions.currentUserName)
                            deleteData.Add("del_device_id", GlobalDefines.deviceId)
                            deleteCount += 1
                            deletedData.Add(deleteCount.ToString(), deleteData)
                        End If
                    End If
                    If isDeleted Then
                        ' The first two elements of the fetched reference-document array are
                        ' passed back to remove it. An audit log entry follows, recording the
                        ' reason given above.
                        Dim refDoc As Object() = CType(dbHelper.fetchReferenceDoc(CStr(voucherId), True), Object())
                        dbHelper.deleteReferenceDoc(CStr(voucherId), CStr(refDoc(0)), CInt(refDoc(1)))
                        deletedRows.Add(rowIdx)
                        dbHelper.writeToAuditLog("", CStr(voucherId), vchNo, AppUserPermissions.currentUserName, reason, "deleted", vType, vDate, 0L)
                    Else
                        ' Failures are listed by serial voucher number rather than by internal id,
                        ' for the message after the loop.
                        Dim serialNo As String = dbHelper.getSerialVoucherNo(CStr(voucherId))
                        failedVouchers.Add(serialNo)
                    End If
                Next
                ' One bulk call after the loop carries every collected deletion. Its return value
                ' replaces the initial success literal.
                If GlobalDefines.isBKWebModeEnabled Then
                    Dim json As String = AppExportImport.createJson(deletedData)
                    Dim serverApi As New AppServerAPIs()
                    Dim response As String = ""
                    Dim errorMessage As String = ""
                    Dim statusCode As String = ""
                    Dim responseData As Hashtable = Nothing
                    Dim responseHeaders As Hashtable = Nothing
                    serverResult = serverApi.sendCallToCreateUpdateAndDeleteOperations(json, GlobalDefines.urlAPIforBulkDeleteVoucher, "DELETE", response, errorMessage, False, statusCode, responseData, responseHeaders)
                End If
            Catch ex As Exception
                objLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                dbHelper.closeDatabase()
            End Try
            ' Indexes are sorted and removed from the highest down, so a removal never shifts a
            ' row still to be removed. For rows 2 and 5, row 5 goes first; removing row 2 first
            ' would move the other row to index 4.
            deletedRows.Sort()
            For i As Integer = deletedRows.Count - 1 To 0 Step -1
                varDialogResult = True
                deleteRowFromDG(CInt(deletedRows(i)))
            Next
            dgTransactions.Refresh()
            Dim failedList As String = ""
            If failedVouchers.Count > 0 Then failedList = String.Join(vbCrLf, failedVouchers.ToArray())
            ' Nothing is shown when no row was deleted or failed, for example when every index was
            ' -1 or an exception came before the first voucher. A server failure takes precedence,
            ' so any local failures are not listed in that case.
            If deletedRows.Count = 0 AndAlso failedVouchers.Count = 0 Then
            ElseIf deletedRows.Count > 0 AndAlso serverResult <> "sucess" Then
                ' The vouchers are gone from the company file but the server refused or did not
                ' answer, so they are still on the web.
                MsgBox(GlobalDefines.convertToSecondryLanguage("1143") & vbCrLf & serverResult & vbCrLf & GlobalDefines.convertToSecondryLanguage("1144"), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
            ElseIf deletedRows.Count = 0 AndAlso failedVouchers.Count > 0 Then
                ' Every voucher failed: shows the count and the serial numbers, one per line.
                MsgBox(String.Format(GlobalDefines.convertToSecondryLanguage("1176"), failedVouchers.Count, failedList) & vbCrLf & vbCrLf & "ERRCODE: " & GlobalDefines.getErrorCode("1176", CStr(DGAllAccountsNew_FormCode)), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
            ElseIf deletedRows.Count > 0 AndAlso failedVouchers.Count = 0 Then
                ' Every voucher was deleted: shows the count only.
                MsgBox(String.Format(GlobalDefines.convertToSecondryLanguage("1177"), deletedRows.Count), MsgBoxStyle.Information, GlobalDefines._msgBoxOperationSuccess)
            ElseIf deletedRows.Count > 0 AndAlso failedVouchers.Count > 0 Then
                ' Mixed result: shows both counts, the failed serial numbers, and a failure title.
                MsgBox(String.Format(GlobalDefines.convertToSecondryLanguage("1177"), deletedRows.Count) & vbCrLf & vbCrLf & String.Format(GlobalDefines.convertToSecondryLanguage("1176"), failedVouchers.Count, failedList), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
            End If
            Me.Cursor = Cursors.Default
        End If
        ' Written whether or not the deletion was confirmed. The permission Return and the
        ' empty-reason Return both leave without it.
        objLog.writetolog("exiting - cmdDeleteVoucher_Click()", False, False)
    End Sub

End Class
