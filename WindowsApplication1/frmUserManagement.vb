Imports System.Data.SQLite

''' <summary>
''' The company's users (passwords table): add, rename, remove, set a new password, and the rights
''' of each. A role is "admin" or the "-"-separated fields setPermissions reads: 0 none, 1 create,
''' 2 view, 3 both for the voucher kinds; 0 or 1 for the yes/no rights; the warehouse by name.
''' </summary>
Public Class frmUserManagement
    ''' <summary>
    ''' Used with getErrorCode to build this form's error codes.
    ''' </summary>
    Public Const UserManagement_FormCode As Integer = 1104

    ''' <summary>
    ''' The role fields in the order setPermissions reads them, with the values each may take
    ''' (Nothing: free text, the warehouse).
    ''' </summary>
    Private ReadOnly roleFields As String()() = {
        New String() {"Accounts", "0", "1", "2", "3"}, New String() {"Sales", "0", "1", "2", "3"}, New String() {"Purchase", "0", "1", "2", "3"},
        New String() {"Inventory", "0", "1", "2", "3"}, New String() {"Contra", "0", "1", "2", "3"}, New String() {"Expense Income", "0", "1", "2", "3"},
        New String() {"Journal", "0", "1", "2", "3"}, New String() {"Reports", "0", "2"}, New String() {"Back Date Vouchers", "0", "1"},
        New String() {"Edit Voucher No", "0", "1"}, New String() {"Delete Edit Vouchers", "0", "1", "2", "3"}, New String() {"Modify Rate", "0", "1"},
        New String() {"Warehouse"}, New String() {"Dashboard", "0", "2"}}

    ''' <summary>
    ''' Stored names of rows removed since the last Save. They are deleted from the table on the
    ''' next Save.
    ''' </summary>
    Private deletedUsers As New List(Of String)

    Private Sub frmUserManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The close and dispose are queued with BeginInvoke, so they run after Load returns;
        ' Return skips building the grid.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If
        loadControlsLanguage(Me)

        dgUsers.Columns.Add("uname", _name)
        dgUsers.Columns.Add("password", "Password")
        dgUsers.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "admin", .HeaderText = "Admin"})
        ' Role column i is named "role" & i, so its position must match roleFields(i). For
        ' example, role7 is Reports, with choices 0 and 2. A field with no choices (Warehouse)
        ' gets a text column.
        For i As Integer = 0 To roleFields.Length - 1
            If roleFields(i).Length = 1 Then
                dgUsers.Columns.Add("role" & i, roleFields(i)(0))
            Else
                Dim column As New DataGridViewComboBoxColumn With {.Name = "role" & i, .HeaderText = roleFields(i)(0)}
                column.Items.AddRange(roleFields(i).Skip(1).ToArray())
                dgUsers.Columns.Add(column)
            End If
        Next
        dgUsers.Columns.Add("remarks", _remarks)
        ' The hidden oldName column holds the name as stored, or is empty for a row not yet saved.
        ' Save uses it to choose between INSERT and UPDATE and to find the row to update.
        dgUsers.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "oldName", .Visible = False})

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            If db.selectFromDatabase("SELECT uname, IFNULL(role,''), IFNULL(remarks,'') FROM passwords ORDER BY uname;", reader, Nothing) Then
                While reader.Read()
                    Dim row As DataGridViewRow = dgUsers.Rows(dgUsers.Rows.Add())
                    row.Cells("uname").Value = reader(0).ToString
                    row.Cells("oldName").Value = reader(0).ToString
                    row.Cells("remarks").Value = reader(2).ToString
                    row.Cells("admin").Value = (reader(1).ToString = "admin")
                    ' A role such as "3-1-2-…" splits into one field per roleFields entry. "admin"
                    ' yields a single field that the check below skips.
                    Dim fields() As String = reader(1).ToString.Split("-"c)
                    ' Min keeps short or long role strings in range: missing fields leave their
                    ' cells empty, and extra fields are ignored.
                    For i As Integer = 0 To Math.Min(fields.Length, roleFields.Length) - 1
                        ' A combo cell gets only a value listed in its choices, since a
                        ' DataGridViewComboBoxCell value outside its items raises DataError. The
                        ' Warehouse text cell takes any value.
                        If reader(1).ToString <> "admin" AndAlso (roleFields(i).Length = 1 OrElse roleFields(i).Contains(fields(i))) Then
                            row.Cells("role" & i).Value = fields(i)
                        End If
                    Next
                End While
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' The admin user stays; a removed user is deleted from the table on Save.
    ''' </summary>
    Private Sub dgUsers_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgUsers.UserDeletingRow
        ' Removing a row that was never saved records nothing, because its oldName is empty.
        If CStr(e.Row.Cells("oldName").Value) = "admin" Then
            e.Cancel = True
        ElseIf CStr(e.Row.Cells("oldName").Value) <> "" Then
            deletedUsers.Add(CStr(e.Row.Cells("oldName").Value))
        End If
    End Sub

    ''' <summary>
    ''' Every user needs a name of its own; a new user also needs a password. A blank password
    ''' keeps the stored one. Passwords are stored as encryptPassword gives them.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The grid's blank new-entry row is left out.
        Dim users As New List(Of DataGridViewRow)(dgUsers.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow))
        Dim names As List(Of String) = users.Select(Function(r) Trim(CStr(r.Cells("uname").Value))).ToList()
        ' Names are compared after trimming, so "ram" and "ram " count as duplicates. A row with
        ' no stored name must have a password.
        If names.Contains("") OrElse names.Distinct().Count <> names.Count OrElse users.Any(Function(r) CStr(r.Cells("oldName").Value) = "" AndAlso CStr(r.Cells("password").Value) = "") Then
            MsgBox(convertToSecondryLanguage("1361") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1361", UserManagement_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Deletes run first, so a user renamed or added under a removed name in this same Save
            ' is not deleted with it.
            For Each userName As String In deletedUsers
                Dim deleteCmd As New SQLiteCommand("DELETE FROM passwords WHERE uname=@uname;")
                deleteCmd.Parameters.AddWithValue("@uname", userName)
                db.nativeInsertUpdateDelete("", False, deleteCmd)
            Next
            ' Cleared so a later Save does not delete a user re-added under one of these names.
            deletedUsers.Clear()

            For Each row As DataGridViewRow In users
                Dim role As String = "admin"
                ' An unchecked or empty admin box builds a role string from the role cells.
                If row.Cells("admin").Value <> True Then
                    ' Fields are joined in roleFields order, and a blank Warehouse becomes "ALL".
                    ' For Accounts 3, Sales 1, Purchase 2, Reports 2, Dashboard 2 and all others
                    ' 0, the role is "3-1-2-0-0-0-0-2-0-0-0-0-ALL-2".
                    role = String.Join("-", Enumerable.Range(0, roleFields.Length).Select(Function(i) IIf(roleFields(i).Length = 1 AndAlso CStr(row.Cells("role" & i).Value) = "", "ALL", CStr(row.Cells("role" & i).Value))))
                End If
                ' UPDATE finds the row by oldName, so a rename keeps the same record. IFNULL keeps
                ' the stored password when @pwd is DBNull.
                Dim cmd As New SQLiteCommand(If(CStr(row.Cells("oldName").Value) = "", "INSERT INTO passwords (uname, pwd, role, remarks) VALUES (@uname, @pwd, @role, @remarks);",
                                                 "UPDATE passwords SET uname=@uname, pwd=IFNULL(@pwd, pwd), role=@role, remarks=@remarks WHERE uname=@oldName;"))
                cmd.Parameters.AddWithValue("@uname", Trim(CStr(row.Cells("uname").Value)))
                Dim password As String = CStr(row.Cells("password").Value)
                ' A blank password is sent as DBNull. Validation already requires one for new
                ' users.
                cmd.Parameters.AddWithValue("@pwd", If(password = "", CObj(DBNull.Value), encryptPassword(password)))
                cmd.Parameters.AddWithValue("@role", role)
                cmd.Parameters.AddWithValue("@remarks", CStr(row.Cells("remarks").Value))
                ' Only the UPDATE uses @oldName.
                cmd.Parameters.AddWithValue("@oldName", CStr(row.Cells("oldName").Value))
                db.nativeInsertUpdateDelete("", False, cmd)
                ' The row now counts as saved under its new name, so the next Save updates it. The
                ' password cell is cleared, so the stored password is kept unless a new one is
                ' typed.
                row.Cells("oldName").Value = Trim(CStr(row.Cells("uname").Value))
                row.Cells("password").Value = ""
            Next
            MsgBox(_msgBoxOperationSuccess, MsgBoxStyle.Information, _msgBoxOperationSuccess)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Private Sub frmUserManagement_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmUserManagement_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
