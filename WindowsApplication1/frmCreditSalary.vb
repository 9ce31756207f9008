Imports System.Data.SQLite

''' <summary>
''' Credits an employee's salary, head by head from the salary structure frmCreateEmployee keeps,
''' or with IsAdvanceSalaryGiven an advance, as a journal voucher paid from a cash or bank account.
''' The heads paid are kept in salaryTransaction against the voucher. Set edit_s_v_id to alter a
''' salary voucher, and createDuplicate as well to save a copy.
''' </summary>
Public Class frmCreditSalary

    ''' <summary>
    ''' When True, the form pays a single Advance Salary head and debits the advance account instead
    ''' of the salary account.
    ''' </summary>
    Public IsAdvanceSalaryGiven As Boolean = False
    ''' <summary>
    ''' A value of zero means no employee is known, and saving is refused.
    ''' </summary>
    Public empId As Integer = 0
    ''' <summary>
    ''' Zero means a new voucher. Any other value loads that voucher, which is then replaced when
    ''' saved unless createDuplicate is set.
    ''' </summary>
    Public edit_s_v_id As Integer = 0
    Public createDuplicate As Boolean = False
    ''' <summary>
    ''' This code is passed to getErrorCode to build the ERRCODE part of the error messages.
    ''' </summary>
    Public Const CreditSalary_FormCode As Integer = 1017
    ''' <summary>
    ''' This name is used for the debit account, and as the form title when the form is not giving
    ''' an advance.
    ''' </summary>
    Const SALARY_ACCOUNT As String = "Salary"
    ''' <summary>
    ''' This name is used for the advance head row, the debit account and the form title when an
    ''' advance is given.
    ''' </summary>
    Const ADVANCE_SALARY_ACCOUNT As String = "Advance Salary"

    Private Sub frmCreditSalary_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The permission check gets the voucher id only when an existing voucher is altered in
        ' place; a new voucher or a duplicate is checked with an empty id. If the check fails,
        ' Dispose is queued with BeginInvoke so it runs after this Load handler has returned.
        If AppUserPermissions.checkPermisions(Me.Name, If(createDuplicate OrElse edit_s_v_id = 0, "", CStr(edit_s_v_id)), _v_type_journal, "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The grid columns are built here in code. The head column is read-only and new rows are
        ' turned off, so the user can change amounts but not the set of heads.
        dgSalary.Columns.Add("salaryHead", convertToSecondryLanguage("salary_head"))
        dgSalary.Columns.Add("amount", My.Settings.ItemTable_Amount)
        dgSalary.Columns("salaryHead").ReadOnly = True
        dgSalary.AllowUserToAddRows = False
        dgSalary.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Only accounts in the cash and bank groups can pay the salary, and empty names are
            ' removed from the list before it is filled.
            cmbCashBank.Items.AddRange(CType(db.getGroupList({_group_cash, _group_bank, ""}), String()).Where(Function(a) a <> "").ToArray())
            Dim rdr As SQLiteDataReader = Nothing
            ' The rows come from one of three places: the heads stored for the voucher being
            ' altered, a single Advance Salary row starting at zero, or the employee's salary
            ' structure.
            If edit_s_v_id <> 0 Then
                db.getVoucherDetails(edit_s_v_id, rdr, Nothing)
                If rdr.Read() Then
                    txtVoucherNo.Text = rdr("vch_no").ToString
                    calVoucherDate.Value = db.convertDateFromSqliteToDisplayFormat(rdr("date").ToString)
                    txtNarration.Text = rdr("narration").ToString
                    ' The voucher's credit side is the cash or bank account that paid, because
                    ' saving writes the chosen account there.
                    cmbCashBank.Text = rdr("credit").ToString
                End If
                rdr.Close()
                Dim cmd As New SQLiteCommand("SELECT empId, salaryHead, amount FROM salaryTransaction WHERE s_v_id=@v_id;")
                cmd.Parameters.AddWithValue("@v_id", edit_s_v_id)
                db.selectFromDatabase("", rdr, cmd)
                Do While rdr.Read()
                    ' The employee is taken from the stored rows, so an alteration opened without
                    ' empId still knows whose salary it is. If several rows are read, the last one
                    ' sets it.
                    empId = CInt(rdr("empId"))
                    dgSalary.Rows.Add(rdr("salaryHead").ToString, rdr("amount"))
                Loop
            ElseIf IsAdvanceSalaryGiven Then
                dgSalary.Rows.Add(ADVANCE_SALARY_ACCOUNT, 0)
            Else
                rdr = db.getEmpSalaryDetails(empId, -1)
                Do While rdr.Read()
                    dgSalary.Rows.Add(rdr("salaryHead").ToString, rdr("amount"))
                Loop
            End If
            ' A single Close covers the reader from whichever branch ran above.
            rdr.Close()
            ' The name is looked up only after the branches, so an empId read from a stored
            ' voucher is the one used.
            Dim empCmd As New SQLiteCommand("SELECT empName FROM employee WHERE empId=@empId;")
            empCmd.Parameters.AddWithValue("@empId", empId)
            db.selectFromDatabase("", rdr, empCmd)
            If rdr.Read() Then lblEmployeeName.Text = rdr(0).ToString
            rdr.Close()
            ' New vouchers and duplicates get a fresh journal number, while an alteration keeps
            ' the number it loaded. If no serial number comes back, the next one is built from the
            ' journal prefix followed by "0".
            If edit_s_v_id = 0 OrElse createDuplicate Then
                txtVoucherNo.Text = db.getMaxSerialVchNoGivenVchType(_v_type_journal, 0, "")
                If txtVoucherNo.Text = "" Then txtVoucherNo.Text = db.getNextSerialVchNo(getVoucherPrefix(_v_type_journal, False) & "0", "")
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The title is set outside the Try, so it is set even when loading fails. The save
        ' messages also put it into their text through Me.Text.
        Me.Text = If(IsAdvanceSalaryGiven, ADVANCE_SALARY_ACCOUNT, SALARY_ACCOUNT)
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdSaveSalary_Click(sender As Object, e As EventArgs) Handles cmdSaveSalary.Click
        If Not checkCompanyFileExists() Then Exit Sub
        ' EndEdit commits a cell that is still being edited, so the last amount typed is included
        ' in the total.
        dgSalary.EndEdit()
        ' Val turns an empty cell into 0 and reads only the leading number of its text. For
        ' example, rows of "1500", "250.50" and an empty cell give a total of 1750.50.
        Dim total As Decimal = dgSalary.Rows.Cast(Of DataGridViewRow)().Sum(Function(r) CDec(Val(r.Cells("amount").Value & "")))
        ' Only the total has to be positive, so a single negative row is accepted. For example,
        ' rows of 500 and -100 give 400, and the save goes ahead.
        If empId = 0 OrElse cmbCashBank.Text = "" OrElse total <= 0 OrElse Trim(txtVoucherNo.Text) = "" Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreditSalary_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        Dim debitAccount As String = If(IsAdvanceSalaryGiven, ADVANCE_SALARY_ACCOUNT, SALARY_ACCOUNT)
        ' A duplicate is saved as a new voucher, so the id it was loaded from is dropped.
        Dim editId As Integer = If(createDuplicate, 0, edit_s_v_id)
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' When an existing voucher is altered, its id is passed so that its own number does
            ' not count as a duplicate. Leaving through Exit Sub still runs Finally, which closes
            ' the database.
            If db.checkDuplicateVoucherNumber(Trim(txtVoucherNo.Text), If(editId = 0, "", CStr(editId)), True, _v_type_journal) Then
                MsgBox(String.Format(convertToSecondryLanguage("1023"), txtVoucherNo.Text), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            Dim v_date As String = db.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value)
            Dim timeStamp As Long = New AppAPIs.UnixTimeStamp().convertDateTimeToUnixTimestamp(DateTime.UtcNow)
            ' Every write below is part of this transaction. If Commit is never reached, disposing
            ' the transaction at End Using rolls everything back.
            Using tran As SQLiteTransaction = db.con.BeginTransaction
                ' The salary (an expense) and the advance (an asset) accounts are made on first use.
                success = db.accountExists(debitAccount) OrElse db.createAccount(debitAccount, If(IsAdvanceSalaryGiven, _group_loans_advances, _group_indirect_expenses), 0, "")
                ' One journal voucher debits the salary or advance account and credits the chosen
                ' cash or bank account with the total of all the heads.
                success = success AndAlso db.insertVoucher(0, debitAccount, cmbCashBank.Text, total, v_date, Trim(txtNarration.Text), _v_type_journal, True, Trim(txtVoucherNo.Text), -1,
                    "", "", "", "", -1, "", "", "", 0, "", "", "", 0, 0, timeStamp, "", "", "", "", "", 0, 0, "", "", "",
                    0, "", "", "", "", "", "", "", "", "", "", "", "", AppUserPermissions.currentUserName, Nothing, "")
                ' The highest voucher id, read straight after the insert, is taken as the id of
                ' the voucher just written.
                Dim v_id As Integer = db.getMaxVoucherID()
                success = success AndAlso db.insert_vouchers_all(v_id, debitAccount, cmbCashBank.Text, total, v_date)
                ' An alteration is saved as the newest voucher, which then takes the old id.
                If success AndAlso editId <> 0 Then
                    Dim del As New SQLiteCommand("DELETE FROM vouchers WHERE v_id=@v_id; DELETE FROM salaryTransaction WHERE s_v_id=@v_id;")
                    del.Parameters.AddWithValue("@v_id", editId)
                    ' The old voucher and its heads are deleted only after the new voucher has
                    ' been written. The new heads are then stored under the old id.
                    success = db.nativeInsertUpdateDelete("", False, del) AndAlso db.updateVoucherNumberAfterEdit(editId)
                    v_id = editId
                End If
                ' Each grid row is stored, including rows with a zero amount. Once success turns
                ' False, AndAlso skips the remaining inserts.
                For Each row As DataGridViewRow In dgSalary.Rows
                    Dim cmd As New SQLiteCommand("INSERT INTO salaryTransaction (s_v_id, empId, salaryHead, amount) VALUES (@v_id, @empId, @head, @amount);")
                    cmd.Parameters.AddWithValue("@v_id", v_id)
                    cmd.Parameters.AddWithValue("@empId", empId)
                    cmd.Parameters.AddWithValue("@head", row.Cells("salaryHead").Value)
                    cmd.Parameters.AddWithValue("@amount", CDec(Val(row.Cells("amount").Value & "")))
                    success = success AndAlso db.nativeInsertUpdateDelete("", False, cmd)
                Next
                ' The audit entry records the exported voucher and is marked "altered" or
                ' "created", depending on whether an existing id was replaced.
                If success Then success = db.writeToAuditLog(AppExportImport.insertVoucher(v_id, "", Nothing, db), v_id, Trim(txtVoucherNo.Text), AppUserPermissions.currentUserName, "", If(editId <> 0, "altered", "created"), _v_type_journal, v_date, 0)
                If success Then tran.Commit()
            End Using
        Catch ex As Exception
            ' An exception counts as a failure; the transaction was never committed, so nothing
            ' written is kept.
            success = False
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If Not success Then
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreditSalary_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' A different message is shown for an alteration and for a new voucher or duplicate.
        MsgBox(convertToSecondryLanguage(If(editId <> 0, "1020", "1021")), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        ' A DialogResult of OK tells the caller that a voucher was saved.
        DialogResult = Windows.Forms.DialogResult.OK
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel is returned so the caller knows nothing was saved.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
