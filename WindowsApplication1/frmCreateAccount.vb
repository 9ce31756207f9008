Imports System.Data.SQLite

''' <summary>
''' Creates an account in account_detail under the group chosen from the groups table. With
''' alterAccount set, the account named in txtAccountName when the form loads is altered instead,
''' and a rename is carried into the vouchers that name it.
''' </summary>
Public Class frmCreateAccount

    ''' <summary>
    ''' Group preselected on load (for example "Sundry Debtors"); callers clear it afterwards.
    ''' </summary>
    Public selectAccountType As String = ""
    Public alterAccount As Boolean = False
    Public Const CreateAccount_FormCode As Integer = 1003
    Dim oldAccountName As String = ""

    Private Sub frmCreateAccount_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The name being altered is whatever the caller typed into txtAccountName before showing
        ' the form, and it stays the key for the UPDATE and the rename even if the user edits the
        ' box. When creating, it is empty.
        oldAccountName = If(alterAccount, Trim(txtAccountName.Text), "")
        ' When permission is refused the form hides and closes at once, but disposal is queued
        ' with BeginInvoke so it runs only after this Load handler has returned. Exit Sub then
        ' skips filling the lists.
        If AppUserPermissions.checkPermisions(Me.Name, oldAccountName, "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        cmbDrCr.Items.AddRange(New String() {"Dr", "Cr"})
        cmbDrCr.SelectedIndex = 0
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim rdr As SQLiteDataReader = Nothing
            db.getGroups(rdr)
            Do While rdr.Read()
                cmbAccountGroup.Items.Add(rdr(0).ToString)
            Loop
            rdr.Close()
            If alterAccount Then
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "SELECT * FROM account_detail WHERE aname=@aname;"
                cmd.Parameters.AddWithValue("@aname", oldAccountName)
                db.selectFromDatabase("", rdr, cmd)
                If rdr.Read() Then
                    selectAccountType = rdr("a_type").ToString
                    ' The opening balance is kept in the direction of the account's type.
                    txtOpeningBalance.Text = rdr("op_bal").ToString
                    ' Stored type "c" selects "Cr" (index 1); any other value shows "Dr", matching
                    ' the reverse mapping when saving.
                    cmbDrCr.SelectedIndex = If(rdr("type").ToString = "c", 1, 0)
                    txtAddress1.Text = rdr("address").ToString
                    txtAddress2.Text = rdr("address2").ToString
                    txtPhone.Text = rdr("phone").ToString
                    txtEmail.Text = rdr("email_id").ToString
                    txtTaxRegn.Text = rdr("tax_regn").ToString
                    txtCreditPeriod.Text = rdr("credit_period").ToString
                End If
                rdr.Close()
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Assigning Text selects the matching group; a name not in the list is kept as typed text.
        If selectAccountType <> "" Then cmbAccountGroup.Text = selectAccountType
        loadControlsLanguage(Me)
        txtAccountName.Focus()
    End Sub

    Private Sub cmdSaveAccount_Click(sender As Object, e As EventArgs) Handles cmdSaveAccount.Click
        ' Without an open company file the form cancels rather than writing anywhere.
        If Not checkCompanyFileExists() Then
            cmdCancel_Click(sender, e)
            Exit Sub
        End If
        txtAccountName.Text = Trim(txtAccountName.Text)
        If txtAccountName.Text = "" OrElse cmbAccountGroup.Text = "" Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreateAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtAccountName.Focus() : Exit Sub
        End If
        Dim opBal As Decimal = 0
        ' A blank or non-numeric balance saves as 0, because TryParse leaves 0 on failure; the
        ' same holds for the credit period below.
        Decimal.TryParse(txtOpeningBalance.Text, opBal)
        Dim creditPeriod As Integer = 0
        Integer.TryParse(txtCreditPeriod.Text, creditPeriod)
        ' Anything other than "Dr" is saved as credit "c".
        Dim accType As String = If(cmbDrCr.Text = "Dr", "d", "c")

        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The duplicate check is skipped only when altering without changing the name.
            ' Renaming "A" to an existing "B" is refused, but saving "A" as "A" is not. Exit Sub
            ' inside the Try still runs Finally, so the database closes, and the failure message
            ' at the end is not shown.
            If (Not alterAccount OrElse txtAccountName.Text <> oldAccountName) AndAlso db.accountExists(txtAccountName.Text) Then
                MsgBox(String.Format(convertToSecondryLanguage("1127"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1127", CreateAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtAccountName.Focus() : Exit Sub
            End If
            If alterAccount Then
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE account_detail SET aname=@aname, a_type=@a_type, op_bal=@op_bal, type=@type, address=@address, address2=@address2, phone=@phone, email_id=@email_id, tax_regn=@tax_regn, credit_period=@credit_period WHERE aname=@oldName;"
                cmd.Parameters.AddWithValue("@aname", txtAccountName.Text)
                cmd.Parameters.AddWithValue("@a_type", cmbAccountGroup.Text)
                cmd.Parameters.AddWithValue("@op_bal", opBal)
                cmd.Parameters.AddWithValue("@type", accType)
                cmd.Parameters.AddWithValue("@address", txtAddress1.Text)
                cmd.Parameters.AddWithValue("@address2", txtAddress2.Text)
                cmd.Parameters.AddWithValue("@phone", txtPhone.Text)
                cmd.Parameters.AddWithValue("@email_id", txtEmail.Text)
                cmd.Parameters.AddWithValue("@tax_regn", txtTaxRegn.Text)
                cmd.Parameters.AddWithValue("@credit_period", creditPeriod)
                ' @oldName picks the row, so the name itself can change in the same UPDATE.
                cmd.Parameters.AddWithValue("@oldName", oldAccountName)
                success = db.nativeInsertUpdateDelete("", False, cmd)
                ' Vouchers and tax tables are rewritten only after the account row was updated and
                ' only when the name really changed. Otherwise they would point at a name that no
                ' longer exists, or be rewritten for nothing.
                If success AndAlso txtAccountName.Text <> oldAccountName Then
                    db.updateAllVouchersTableWithNewAccountName(txtAccountName.Text, oldAccountName)
                    db.updateAllTaxTablesWithNewSchemeName(txtAccountName.Text, oldAccountName)
                End If
            Else
                success = db.insertAccountDetail(txtAccountName.Text, Trim(txtAddress1.Text), Trim(txtPhone.Text), cmbAccountGroup.Text, db.getFinYr(), Trim(txtAddress2.Text), Trim(txtEmail.Text), Trim(txtTaxRegn.Text), "", opBal, accType, creditPeriod, "", "", "", "", "", "", "")
                ' New accounts also go to the export file, as new warehouses do.
                If success Then AppExportImport.insertAccountDetail(txtAccountName.Text, Trim(txtAddress1.Text), Trim(txtPhone.Text), cmbAccountGroup.Text, db.getFinYr(), Trim(txtAddress2.Text), Trim(txtEmail.Text), Trim(txtTaxRegn.Text), "", opBal, accType, creditPeriod, "", "", "", "", "", "", "", "", "", "", "")
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        ' success stays False when any step above threw, since the exception is only logged. The
        ' user then sees the generic failure message 1130.
        If success Then
            MsgBox(String.Format(convertToSecondryLanguage(If(alterAccount, "1129", "1128")), Me.Text), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        Else
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
