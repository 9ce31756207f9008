Imports System.Data.SQLite

''' <summary>
''' One voucher spread over several accounts, by the voucher type set in
''' voucherTypeForCreateVoucher: a payment from one cash or bank account to several expense
''' accounts, a receipt from several income accounts, or a journal of several debit and credit
''' pairs. Each line is a ledger leg kept in combined_vouchers and vouchers_all. Set
''' edit_voucher_no_string to alter a voucher, and createDuplicate as well to save a copy.
''' </summary>
Public Class frmCreateVoucherMultipleExpense

    ''' <summary>
    ''' Holds the v_id of the voucher to alter, or stays empty for a new voucher. It must parse as
    ''' an integer, because saving an alteration converts it with CInt.
    ''' </summary>
    Public edit_voucher_no_string As String = ""
    ''' <summary>
    ''' Order the voucher is made from; callers clear it, as they do on the voucher form.
    ''' </summary>
    Public edit_order_no_string As String = ""
    ''' <summary>
    ''' Only has an effect together with edit_voucher_no_string. The old voucher's lines are loaded,
    ''' but the voucher gets a fresh number and is saved as a new one, with no edit id.
    ''' </summary>
    Public createDuplicate As Boolean = False
    ''' <summary>
    ''' Passed to getErrorCode, so error codes shown by this form can be traced back to it.
    ''' </summary>
    Public Const CreateVoucherMultipleExpense_FormCode As Integer = 1015
    Dim vType As String = _v_type_payment

    Private Sub frmCreateVoucherMultipleExpense_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any other global voucher type leaves vType as payment, so the form always runs as one of
        ' these three types.
        If {_v_type_payment, _v_type_receipt, _v_type_journal}.Contains(voucherTypeForCreateVoucher) Then vType = voucherTypeForCreateVoucher
        ' A duplicate is checked with an empty id, so the user needs the right to create a
        ' voucher, not to alter one.
        If AppUserPermissions.checkPermisions(Me.Name, If(createDuplicate, "", edit_voucher_no_string), vType, voucherSubTypeForCreateVoucher, True) = False Then
            Me.Hide()
            Me.Close()
            ' The form is still inside its own Load event, so Dispose is queued to run after the
            ' handler returns instead of being called here.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        Me.Text = vType
        Dim isJournal As Boolean = (vType = _v_type_journal)
        lblCashBank.Visible = Not isJournal
        cmbCashBank.Visible = Not isJournal
        ' Journals fill their lines from account_detail further down, so only payments and
        ' receipts pick accounts from these groups.
        Dim lineGroups As String() = If(vType = _v_type_payment, {_group_direct_expenses, _group_indirect_expenses, _group_misc_expenses, ""},
                                        {_group_direct_income, _group_indirect_income, _group_misc_income, ""})
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The group lists end with an empty name, and so may the account lists returned.
            cmbCashBank.Items.AddRange(CType(db.getGroupList({_group_cash, _group_bank, ""}), String()).Where(Function(a) a <> "").ToArray())
            Dim accounts As New List(Of String)
            If isJournal Then
                Dim rdr As SQLiteDataReader = Nothing
                db.selectFromDatabase("SELECT aname FROM account_detail ORDER BY aname;", rdr, Nothing)
                Do While rdr.Read() : accounts.Add(rdr(0).ToString) : Loop
                rdr.Close()
            Else
                accounts.AddRange(CType(db.getGroupList(lineGroups), String()).Where(Function(a) a <> ""))
            End If
            For Each colName As String In {"account", "account2"}
                ' Payments and receipts get one column headed "account". A journal has two columns
                ' headed "debit" and "credit", and both hold the same account list.
                Dim col As New DataGridViewComboBoxColumn With {.Name = colName, .HeaderText = convertToSecondryLanguage(If(colName = "account" AndAlso Not isJournal, "account", If(colName = "account", "debit", "credit"))), .FlatStyle = FlatStyle.Flat}
                col.Items.AddRange(accounts.ToArray())
                dgAccounts.Columns.Add(col)
            Next
            dgAccounts.Columns("account2").Visible = isJournal
            ' The amount column is a plain text column, so the save step parses it with Val.
            dgAccounts.Columns.Add("amount", My.Settings.ItemTable_Amount)
            dgAccounts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            If edit_voucher_no_string <> "" Then
                Dim rdr As SQLiteDataReader = Nothing
                db.getVoucherDetails(edit_voucher_no_string, rdr, Nothing)
                If rdr.Read() Then
                    txtVoucherNo.Text = rdr("vch_no").ToString
                    calVoucherDate.Value = db.convertDateFromSqliteToDisplayFormat(rdr("date").ToString)
                    txtNarration.Text = rdr("narration").ToString
                End If
                rdr.Close()
                ' Each stored leg is mapped back to a grid row. A receipt has cash or bank on the
                ' debit side, and a payment has it on the credit side. cmbCashBank takes the value
                ' from each leg in turn, so the last leg read decides what it shows.
                rdr = db.getDetailsFromCombinedVoucherTableGivenVoucherId(edit_voucher_no_string, False, Nothing)
                Do While rdr.Read()
                    Dim dr As String = rdr("debit").ToString, cr As String = rdr("credit").ToString
                    If vType = _v_type_receipt Then
                        cmbCashBank.Text = dr
                        dgAccounts.Rows.Add(cr, Nothing, rdr("amount"))
                    Else
                        If vType = _v_type_payment Then cmbCashBank.Text = cr
                        dgAccounts.Rows.Add(dr, If(isJournal, cr, Nothing), rdr("amount"))
                    End If
                Loop
                rdr.Close()
            End If
            ' A duplicate replaces the number loaded above with the next free number for the type.
            ' If that lookup returns an empty string, a number is built from the type's prefix
            ' followed by "0".
            If edit_voucher_no_string = "" OrElse createDuplicate Then
                txtVoucherNo.Text = db.getMaxSerialVchNoGivenVchType(vType, 0, "")
                If txtVoucherNo.Text = "" Then txtVoucherNo.Text = db.getNextSerialVchNo(getVoucherPrefix(vType, False) & "0", "")
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdSaveVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveVoucher.Click
        If Not checkCompanyFileExists() Then Exit Sub
        ' Commits any cell still being edited, so its value is read below.
        dgAccounts.EndEdit()
        ' Each line as its debit account, credit account and amount.
        Dim legs As New List(Of Tuple(Of String, String, Decimal))
        For Each row As DataGridViewRow In dgAccounts.Rows
            ' Val turns a blank or non-numeric cell into 0, which skips the row. "12abc" gives 12,
            ' and negative amounts are kept.
            Dim acc As String = CStr(row.Cells("account").Value & ""), amt As Decimal = CDec(Val(row.Cells("amount").Value & ""))
            If row.IsNewRow OrElse acc = "" OrElse amt = 0 Then Continue For
            Select Case vType
                Case _v_type_payment : legs.Add(Tuple.Create(acc, cmbCashBank.Text, amt))
                Case _v_type_receipt : legs.Add(Tuple.Create(cmbCashBank.Text, acc, amt))
                Case Else : legs.Add(Tuple.Create(acc, CStr(row.Cells("account2").Value & ""), amt))
            End Select
        Next
        ' Every leg needs two different, non-empty accounts. A payment with no cash or bank
        ' account chosen fails here for every row. A journal row that debits and credits the same
        ' account also fails.
        If Trim(txtVoucherNo.Text) = "" OrElse legs.Count = 0 OrElse legs.Any(Function(l) l.Item1 = "" OrElse l.Item2 = "" OrElse l.Item1 = l.Item2) Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreateVoucherMultipleExpense_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' Lines of 100 and 50 give a header total of 150.
        Dim total As Decimal = legs.Sum(Function(l) l.Item3)
        Dim editId As String = If(createDuplicate, "", edit_voucher_no_string)
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The voucher being altered is excluded, so keeping its own number is not a clash.
            ' Exit Sub inside the Try still runs Finally, which closes the database.
            If db.checkDuplicateVoucherNumber(Trim(txtVoucherNo.Text), editId, True, vType) Then
                MsgBox(String.Format(convertToSecondryLanguage("1023"), txtVoucherNo.Text), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            Dim v_date As String = db.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value)
            Dim timeStamp As Long = New AppAPIs.UnixTimeStamp().convertDateTimeToUnixTimestamp(DateTime.UtcNow)
            Using tran As SQLiteTransaction = db.con.BeginTransaction
                ' The header row records the first leg's debit and credit accounts against the
                ' total of all legs. The legs themselves are written below.
                success = db.insertVoucher(0, legs(0).Item1, legs(0).Item2, total, v_date, Trim(txtNarration.Text), vType, True, Trim(txtVoucherNo.Text), -1,
                    "", "", "", "", -1, "", "", "", 0, "", "", "", 0, 0, timeStamp, "", "", "", "", "", 0, 0, "", "", "",
                    0, "", "", "", "", "", "", "", "", "", "", "", "", AppUserPermissions.currentUserName, Nothing, "")
                ' The header's id is read back as the highest id. This relies on no other insert
                ' happening between the two calls.
                Dim v_id As Integer = db.getMaxVoucherID()
                For Each leg In legs
                    ' AndAlso short-circuits, so after the first failed insert no further legs are
                    ' written and the transaction is not committed.
                    success = success AndAlso db.insertIntoCombinedVouchersTable(v_id, leg.Item1, leg.Item2, leg.Item3) AndAlso db.insert_vouchers_all(v_id, leg.Item1, leg.Item2, leg.Item3, v_date)
                Next
                ' An alteration is saved as the newest voucher, which then takes the old id.
                If success AndAlso editId <> "" Then
                    Dim del As New SQLiteCommand("DELETE FROM vouchers WHERE v_id=@v_id;")
                    del.Parameters.AddWithValue("@v_id", CInt(editId))
                    ' The old header row is deleted, and updateVoucherNumberAfterEdit is given the
                    ' old id. v_id then takes that old id, so the audit entry refers to the
                    ' voucher the user opened.
                    success = db.nativeInsertUpdateDelete("", False, del) AndAlso db.updateVoucherNumberAfterEdit(CInt(editId))
                    v_id = CInt(editId)
                End If
                If success Then success = db.writeToAuditLog(AppExportImport.insertVoucher(v_id, "", Nothing, db), v_id, Trim(txtVoucherNo.Text), AppUserPermissions.currentUserName, "", If(editId <> "", "altered", "created"), vType, v_date, 0)
                ' Without Commit, disposing the transaction at End Using rolls back every insert
                ' and delete made above.
                If success Then tran.Commit()
            End Using
        Catch ex As Exception
            ' An exception always ends in the failure message below, even if some statements had
            ' already succeeded before the rollback.
            success = False
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If Not success Then
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateVoucherMultipleExpense_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' Message 1020 is shown for an alteration and 1021 for a new voucher or a duplicate.
        MsgBox(convertToSecondryLanguage(If(editId <> "", "1020", "1021")), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        ' OK tells a caller that showed the form modally that the voucher was saved.
        DialogResult = Windows.Forms.DialogResult.OK
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel leaves the database untouched, because nothing is written before Save is clicked.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
