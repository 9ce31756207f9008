''' <summary>
''' Maintains tax groups, which are named sets of tax accounts whose percentages add up to one rate
''' stored in the tax table. The left grid lists existing groups with their members. The combo box
''' and the second grid build a new group in memory, and arrListSelectedAccounts mirrors that grid's
''' account names so duplicates can be refused. Saving, renaming in the grid and deleting each open
''' the database and work inside one SQLite transaction. Only after a commit do they pass the change
''' to AppExportImport and, when isBKWebModeEnabled is set, to the server API. init reloads both
''' lists from the database after a successful save and after every rename attempt.
''' </summary>
Public Class frmTaxGroup
    Public Const TaxGroup_FormCode As Integer = 1056
    ''' <summary>
    ''' Names of the accounts already added to dgAccounts, kept in step with the grid's column 0.
    ''' The Enter handler checks it to refuse duplicates, Delete removes from it, and
    ''' loadTaxAccounts recreates it empty.
    ''' </summary>
    Private arrListSelectedAccounts As ArrayList
    ''' <summary>
    ''' Shared by the Exit menu item and the toolbar quit button.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fills dgTaxGroups with every tax row whose name is not also an account name, which is how
    ''' groups are told apart from the single tax accounts that loadTaxAccounts picks. Column 0
    ''' holds the editable name and column 3 a copy of the stored name, which rename and delete use
    ''' as the key. Column 1 holds the percentage with a "%" suffix and column 2 the member list.
    ''' </summary>
    Private Sub loadTaxGroups()
        dgTaxGroups.Rows.Clear()

        Dim _AppDataHelper As New AppDataHelper
        Try
            _AppDataHelper.openDatabase("")
            ' Called before any query here reads tax_group.
            _AppDataHelper.createTaxGroupTable()
            Dim reader As SQLite.SQLiteDataReader = Nothing
            _AppDataHelper.selectFromDatabase("SELECT scheme_name AS group_name, percentage FROM tax WHERE scheme_name not in (SELECT aname FROM account_detail);", reader, Nothing)
            While reader.Read()
                Dim group_name As String = reader("group_name").ToString
                Dim percentage As Decimal = 0D
                ' A percentage that does not parse is shown as 0.
                Decimal.TryParse(reader("percentage"), percentage)

                Dim _rowIndex As Integer = 0
                _rowIndex = dgTaxGroups.Rows.Add()
                dgTaxGroups.Rows(_rowIndex).Cells(0).Value = group_name
                dgTaxGroups.Rows(_rowIndex).Cells(3).Value = group_name
                dgTaxGroups.Rows(_rowIndex).Cells(1).Value = percentage & "%"
                Dim reader1 As SQLite.SQLiteDataReader = Nothing
                ' For each group, this joins tax_group to tax and concatenates the members as
                ' name(percent%) separated by '+'. For example, members VAT at 5 and CESS at 1
                ' give "VAT(5%)+CESS(1%)". Single quotes are doubled so a name containing an
                ' apostrophe stays inside the SQL literal.
                _AppDataHelper.selectFromDatabase(String.Format("SELECT group_concat(x.scheme_name || '(' || x.percentage || '%)','+') from tax_group t join tax x on t.scheme_name=x.scheme_name WHERE t.group_name='{0}';", group_name.Replace("'", "''")), reader1, Nothing)
                ' An aggregate query returns one row even when the group has no members; a NULL
                ' then becomes an empty string through ToString.
                If reader1.Read Then
                    dgTaxGroups.Rows(_rowIndex).Cells(2).Value = reader1(0).ToString
                End If
                reader1.Close()

            End While
        Catch ex As Exception
            ' Failures are logged rather than raised, so the grid keeps whatever rows were added
            ' before the error.
            Dim _LogFile As New LogFile
            _LogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on both the success and the failure path, so the connection is closed after
            ' every load.
            _AppDataHelper.closeDatabase()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the group under construction (its grid, the duplicate list and the total) and fills
    ''' the combo with tax rows whose name matches an account name. Each item has the form "name -
    ''' percent%", and the combo's Enter handler parses this exact format back, so the two must
    ''' change together.
    ''' </summary>
    Private Sub loadTaxAccounts()
        dgAccounts.Rows.Clear()
        arrListSelectedAccounts = New ArrayList()
        txtTotalAmount.Text = "0"
        cmbSelectTaxAccount.Items.Clear()

        Dim _AppDataHelper As New AppDataHelper
        Try
            _AppDataHelper.openDatabase("")
            Dim reader As SQLite.SQLiteDataReader = Nothing
            ' This is the complement of the filter in loadTaxGroups: a tax row appears in exactly
            ' one of the two lists.
            _AppDataHelper.selectFromDatabase("SELECT scheme_name, percentage FROM tax WHERE scheme_name IN (SELECT aname FROM account_detail);", reader, Nothing)
            While reader.Read()
                Dim group_name As String = reader("scheme_name").ToString
                Dim percentage As Decimal = 0D
                Decimal.TryParse(reader("percentage"), percentage)
                Dim _TaxPercentage As String = Format(percentage, decimalFormat)
                cmbSelectTaxAccount.Items.Add(group_name & " - " & _TaxPercentage & "%")
            End While
            selectFirstItemInCombo(cmbSelectTaxAccount)
        Catch ex As Exception
            Dim _LogFile As New LogFile
            _LogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            _AppDataHelper.closeDatabase()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the name box and rebuilds both lists. It runs on load, after a successful save and
    ''' after every rename attempt, so the screen reflects the database.
    ''' </summary>
    Private Sub init()
        txtGroupName.Text = ""
        dgAccounts.Rows.Clear()
        txtTotalAmount.Text = "0"

        loadTaxGroups()
        loadTaxAccounts()
    End Sub
    Private Sub frmTaxGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the permission check fails, the form closes. Dispose is queued with BeginInvoke so
        ' it runs after this Load handler returns, not inside it.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            init()
            ' Language is applied after init, so the freshly loaded controls are included.
            loadControlsLanguage(Me)
        End If
    End Sub
    Private Sub frmTaxGroup_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub dg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles dgTaxGroups.GotFocus, dgAccounts.GotFocus
        dgGotFocus(sender)
    End Sub

    Private Sub dg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles dgTaxGroups.LostFocus, dgAccounts.LostFocus
        dgLostFocus(sender)
    End Sub

    Private Sub txtUserName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupName.GotFocus
        txtGotFocus(txtGroupName)
    End Sub

    Private Sub txtUserName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupName.LostFocus
        txtLostFocus(txtGroupName)
    End Sub
    Private Sub cmbSelectTaxAccount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSelectTaxAccount.GotFocus
        controlGotFocus(cmbSelectTaxAccount)
    End Sub

    Private Sub cmbSelectTaxAccount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSelectTaxAccount.LostFocus
        controlLostFocus(cmbSelectTaxAccount)
    End Sub
    ''' <summary>
    ''' Escape jumps to the Add button and Shift+Enter goes back to the name box. Plain Enter adds
    ''' the entry to the new group, but only if the trimmed text exactly matches a combo item; free
    ''' text is ignored.
    ''' </summary>
    Private Sub cmbSelectTaxAccount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSelectTaxAccount.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdAddTaxGroup.Focus()
        ElseIf e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            txtGroupName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbSelectTaxAccount.Text = Trim(cmbSelectTaxAccount.Text)
            If cmbSelectTaxAccount.Items.Contains(cmbSelectTaxAccount.Text) Then
                Dim _selectedValue As String = cmbSelectTaxAccount.Text
                Dim _tax_percentage As String = ""
                Dim _TaxPercentage As Decimal = 0D
                ' The text is split at the first dash. Take "GST - 12.5%": its length is 11 and
                ' the dash is at position 5. Mid from position 7 for 11-5-2=4 characters gives
                ' "12.5", which skips the space after the dash and drops the trailing "%". The
                ' name is Mid(1, 4) = "GST ", trimmed to "GST".
                Dim _PlaceOfDash As Integer = InStr(_selectedValue, "-")
                Dim _TotalLen As Integer = Len(_selectedValue)
                _tax_percentage = Mid(_selectedValue, _PlaceOfDash + 2, _TotalLen - _PlaceOfDash - 2)
                Decimal.TryParse(_tax_percentage, _TaxPercentage)
                Dim _tax_account As String = Trim(Mid(_selectedValue, 1, _PlaceOfDash - 1))
                ' Refuses an account that is already in the group, with message 1136, and leaves
                ' the grid unchanged.
                If arrListSelectedAccounts.Contains(_tax_account) Then
                    MsgBox(GlobalDefines.convertToSecondryLanguage("1136") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1136", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    Exit Sub
                End If
                arrListSelectedAccounts.Add(_tax_account)

                Dim rowIndex As Integer = 0
                rowIndex = dgAccounts.Rows.Add()
                dgAccounts.Rows(rowIndex).Cells(0).Value = _tax_account
                ' The percentage is stored as a Decimal; findTotalTaxPercentage parses it back
                ' from the cell.
                dgAccounts.Rows(rowIndex).Cells(1).Value = _TaxPercentage
                findTotalTaxPercentage()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sums column 1 over all rows of dgAccounts and shows the result with a "%" suffix. A cell
    ''' that does not parse counts as zero. For example, rows of 5 and 1.5 show "6.5%". The save
    ''' handler recomputes the total itself and does not read this text box.
    ''' </summary>
    Private Sub findTotalTaxPercentage()
        Dim tot_percentage As Decimal = 0D
        For i As Integer = 0 To dgAccounts.Rows.Count - 1
            Dim _TaxPercentage As Decimal = 0D
            Decimal.TryParse(dgAccounts.Rows(i).Cells(1).Value, _TaxPercentage)
            tot_percentage += _TaxPercentage
        Next
        txtTotalAmount.Text = tot_percentage & "%"
    End Sub
    ''' <summary>
    ''' Shift+Enter returns to the combo. Delete removes the current row and its name from
    ''' arrListSelectedAccounts, so the account can be added again, then recomputes the total. The
    ''' guards skip an empty selection and the grid's uncommitted new-row placeholder.
    ''' </summary>
    Private Sub dgAccounts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgAccounts.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            cmbSelectTaxAccount.Focus()
        ElseIf e.KeyCode = Keys.Delete Then
            If dgAccounts.CurrentRow IsNot Nothing AndAlso Not dgAccounts.CurrentRow.Index = -1 Then
                If Not dgAccounts.CurrentRow.IsNewRow Then
                    arrListSelectedAccounts.Remove(dgAccounts.CurrentRow.Cells(0).Value)
                    dgAccounts.Rows.RemoveAt(dgAccounts.CurrentRow.Index)
                    findTotalTaxPercentage()
                    ' Marks the key as handled so the grid does not also apply its own Delete
                    ' behaviour.
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by the Add button and the Save menu item. Validation runs in this order: empty name
    ''' (1380), a dash, single quote or double quote in the name (1381), then fewer than two
    ''' accounts (1382). Each failure shows a message, moves focus to the field at fault and writes
    ''' nothing.
    ''' </summary>
    Private Sub cmdAddTaxGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddTaxGroup.Click, SaveToolStripMenuItem.Click
        txtGroupName.Text = Trim(txtGroupName.Text)
        Dim group_name As String = txtGroupName.Text
        If group_name = "" Then
            MsgBox(GlobalDefines.convertToSecondryLanguage("1380") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1380", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtGroupName.Focus()
            Exit Sub
        End If
        If group_name.Contains("-") OrElse group_name.Contains("'") Or group_name.Contains(Chr(34)) Then
            MsgBox(GlobalDefines.convertToSecondryLanguage("1381") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1381", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtGroupName.Focus()
            Exit Sub
        End If
        If dgAccounts.Rows.Count < 2 Then
            MsgBox(GlobalDefines.convertToSecondryLanguage("1382") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1382", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbSelectTaxAccount.Focus()
            Exit Sub
        End If
        Dim _uniqueServerId As String = ""
        ' The server id is only fetched in web mode; otherwise it stays an empty string. That
        ' empty string is written into tax_group, while the tax row gets NULL below.
        If isBKWebModeEnabled Then _uniqueServerId = getUniqueServerID()
        Dim _continue As Boolean = True

        Dim _AppDataHelper As New AppDataHelper
        Try
            _AppDataHelper.openDatabase("")
            Using DBtransaction As SQLite.SQLiteTransaction = _AppDataHelper.con.BeginTransaction()
                ' A name already used by a group or by any account is refused. The loaders
                ' classify rows only by whether the name appears in account_detail, so a clash
                ' would misplace the new row.
                If _AppDataHelper.taxGroupExists(group_name) OrElse _AppDataHelper.accountExists(group_name) Then
                    _continue = False
                    MsgBox(GlobalDefines.convertToSecondryLanguage("1383") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1383", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtGroupName.Focus()
                End If
                Dim total_percentage As Decimal = 0D
                Dim group_list As ArrayList = New ArrayList
                If _continue Then
                    ' Inserts one tax_group row per member while summing the percentages. The
                    ' first failed insert leaves _continue False and ends the loop, so nothing is
                    ' committed.
                    For i As Integer = 0 To dgAccounts.Rows.Count - 1
                        Dim _tax_account As String = dgAccounts.Rows(i).Cells(0).Value.ToString
                        Dim _tax_percentage As Decimal = 0D
                        Decimal.TryParse(dgAccounts.Rows(i).Cells(1).Value.ToString, _tax_percentage)

                        total_percentage += _tax_percentage
                        group_list.Add(_tax_account)
                        _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}','{2}');", _
                                                                            group_name.Replace("'", "''"), _
                                                                            _tax_account.Replace("'", "''"), _
                                                                            _uniqueServerId.Replace("'", "''")), False, Nothing, False)
                        If _continue = False Then Exit For
                    Next
                End If

                If _continue Then
                    ' The group itself becomes a tax row with input credit "yes", category "sale"
                    ' and the member total as its percentage. For example, members of 5 and 1
                    ' store 6. This insert uses parameters instead of string formatting.
                    Dim _InsertQuery As String = "INSERT INTO tax(scheme_name, input_credit, tax_category, percentage, unique_server_id) VALUES " & _
                                                          "(@taxGroupName,@setOff,@tax_category,@totalPercentage,@unique_server_id);"
                    Dim InsertCmd As New SQLite.SQLiteCommand
                    With InsertCmd
                        .CommandText = _InsertQuery
                        .Parameters.AddWithValue("@taxGroupName", group_name)
                        .Parameters.AddWithValue("@setOff", "yes")
                        .Parameters.AddWithValue("@tax_category", "sale")
                        .Parameters.AddWithValue("@totalPercentage", total_percentage)
                        If isBKWebModeEnabled Then
                            .Parameters.AddWithValue("@unique_server_id", _uniqueServerId)
                        Else
                            .Parameters.AddWithValue("@unique_server_id", DBNull.Value)
                        End If
                    End With
                    _continue = _AppDataHelper.nativeInsertUpdateDelete("", False, InsertCmd, False)
                End If
                Dim _jsonString As String = ""
                Dim _AppServerAPIs As New AppServerAPIs
                ' Commit happens only when every insert succeeded. Leaving the Using block without
                ' Commit disposes the transaction, which rolls it back. The export record and the
                ' server call are made only after the commit.
                If _continue Then
                    DBtransaction.Commit()
                    AppExportImport.insertTaxGroup(group_list, group_name, total_percentage, _jsonString, _uniqueServerId)
                    If isBKWebModeEnabled Then _AppServerAPIs.sendCallToCreateUpdateAndDeleteOperations(_jsonString, urlAPIforCreateTaxGroup, "Post", "", "", False, "", Nothing, Nothing)
                End If
            End Using
        Catch ex As Exception
            ' On an exception the form is not reset, so the user's entered name and accounts
            ' remain for another try.
            _continue = False
            Dim _LogFile As New LogFile
            _LogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            _AppDataHelper.closeDatabase()
        End Try


        ' A successful save reloads everything, clearing the builder and showing the new group in
        ' the list.
        If _continue Then
            init()
            dgTaxGroups.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the account combo only when the trimmed name is non-empty and free of the
    ''' forbidden characters. Otherwise focus stays put with no message; the messages come from the
    ''' save handler. Shift+Enter does nothing here.
    ''' </summary>
    Private Sub txtGroupName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGroupName.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then

        ElseIf e.KeyCode = Keys.Enter Then
            txtGroupName.Text = Trim(txtGroupName.Text)
            Dim group_name As String = txtGroupName.Text
            If group_name = "" Then
            ElseIf group_name.Contains("-") OrElse group_name.Contains("'") Or group_name.Contains(Chr(34)) Then
            Else
                cmbSelectTaxAccount.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renames a group after its name cell is edited. An empty name or one with a dash or quote
    ''' reverts to the stored name in column 3. If the resulting name equals the stored one, nothing
    ''' is written.
    ''' </summary>
    Private Sub dgTaxGroups_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTaxGroups.CellEndEdit
        Dim _selectedCell As Point = dgTaxGroups.CurrentCellAddress
        Dim newName As String = dgTaxGroups.Rows(_selectedCell.Y).Cells(0).Value.ToString
        Dim oldName As String = dgTaxGroups.Rows(_selectedCell.Y).Cells(3).Value.ToString
        If newName = "" Then
            dgTaxGroups.Rows(_selectedCell.Y).Cells(0).Value = oldName
        End If
        If newName.Contains("-") OrElse newName.Contains("'") Or newName.Contains(Chr(34)) Then
            dgTaxGroups.Rows(_selectedCell.Y).Cells(0).Value = oldName
        End If
        ' Reread after a possible revert, so a rejected edit exits at the equality check below.
        newName = dgTaxGroups.Rows(_selectedCell.Y).Cells(0).Value.ToString

        If oldName = newName Then
            Exit Sub
        End If

        Dim newNameSql As String = newName.Replace("'", "''")
        Dim oldNameSql As String = oldName.Replace("'", "''")
        Dim _uniqueServerId As String = ""
        Dim _continue As Boolean = True
        Dim _AppDataHelper As New AppDataHelper
        Try
            _AppDataHelper.openDatabase("")

            Using DBtransaction As SQLite.SQLiteTransaction = _AppDataHelper.con.BeginTransaction()
                ' Applies the same uniqueness rule as saving: the new name must not match any
                ' group or account.
                If _AppDataHelper.taxGroupExists(newName) OrElse _AppDataHelper.accountExists(newName) Then
                    _continue = False
                    MsgBox(GlobalDefines.convertToSecondryLanguage("1383") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1383", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                End If
                ' In web mode, the server id is looked up by the old name before the rename
                ' changes it.
                If isBKWebModeEnabled Then _uniqueServerId = _AppDataHelper.getUniqueServerIdForGivenOperation(Trim(oldName), "TaxGroup", "")
                ' The name is rewritten in tax_group, tax and every table listed here that stores
                ' the scheme name, all inside one transaction. Each step runs only if the previous
                ' one succeeded, and nothing commits unless all of them do.
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE tax_group SET group_name='{0}' WHERE group_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE tax SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE purchases SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE sales SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE service_sales SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE voucher_tax SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE po_so_tax SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE po_so_tax SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE po_so_item SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE item_measure SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)
                If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("UPDATE service SET scheme_name='{0}' WHERE scheme_name='{1}';", newNameSql, oldNameSql), False, Nothing, False)

                Dim _jsonString As String = ""
                If _continue Then
                    DBtransaction.Commit()
                    ' The export record receives both the old and the new name, and only after the
                    ' commit.
                    AppExportImport.updateTaxGroup(oldName, newName, _jsonString, _uniqueServerId)
                    If isBKWebModeEnabled Then
                        Dim _AppServerAPIs As New AppServerAPIs
                        _AppServerAPIs.sendCallToCreateUpdateAndDeleteOperations(_jsonString, urlAPIforCreateUpdateAndDeleteAccount, "Put", "", "", False, "", Nothing, Nothing)
                    End If
                End If
            End Using
        Catch ex As Exception
            Dim _LogFile As New LogFile
            _LogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            _AppDataHelper.closeDatabase()
        End Try
        ' Runs whatever the outcome. After a refusal or failure, the reload puts the stored name
        ' back into the grid.
        init()
    End Sub
    ''' <summary>
    ''' Escape returns to the name box. Delete removes the current group unless taxGroupBeingUsed
    ''' reports it as in use (1384). The key is column 3, the stored name, not the editable column
    ''' 0.
    ''' </summary>
    Private Sub dgTaxGroups_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgTaxGroups.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtGroupName.Focus()
        ElseIf e.KeyCode = Keys.Delete Then
            If dgTaxGroups.CurrentRow IsNot Nothing AndAlso Not dgTaxGroups.CurrentRow.Index = -1 Then
                If Not dgTaxGroups.CurrentRow.IsNewRow Then
                    Dim group_name As String = dgTaxGroups.CurrentRow.Cells(3).Value.ToString
                    Dim _continue As Boolean = True
                    Dim _AppDataHelper As New AppDataHelper
                    Try
                        _AppDataHelper.openDatabase("")

                        Using DBtransaction As SQLite.SQLiteTransaction = _AppDataHelper.con.BeginTransaction()
                            If _AppDataHelper.taxGroupBeingUsed(group_name) Then
                                _continue = False
                                MsgBox(String.Format(GlobalDefines.convertToSecondryLanguage("1384"), group_name) & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1384", TaxGroup_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                            End If

                            ' Member rows go first, then the group's own tax row, both in the same
                            ' transaction.
                            If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("DELETE FROM tax_group WHERE group_name='{0}';", group_name.Replace("'", "''")), False, Nothing, False)
                            If _continue Then _continue = _AppDataHelper.nativeInsertUpdateDelete(String.Format("DELETE FROM tax WHERE scheme_name='{0}';", group_name.Replace("'", "''")), False, Nothing, False)

                            If _continue Then
                                ' In web mode, the server call is made here, before the local
                                ' commit that follows.
                                If isBKWebModeEnabled Then
                                    Dim _AppServerAPIs As New AppServerAPIs
                                    Dim _jsonStructure As String = _AppServerAPIs.createJasonToDeleteOperations(group_name, "DeleteTaxGroup", "", Nothing)
                                    _AppServerAPIs.sendCallToCreateUpdateAndDeleteOperations(_jsonStructure, urlAPIforCreateUpdateAndDeleteAccount, "DELETE", "", "", False, "", Nothing, Nothing)
                                End If
                                DBtransaction.Commit()
                            End If
                        End Using

                    Catch ex As Exception
                        _continue = False
                        Dim _LogFile As New LogFile
                        _LogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        _AppDataHelper.closeDatabase()
                    End Try
                    ' On success, only this row is removed from the grid; no full reload happens.
                    If _continue Then
                        dgTaxGroups.Rows.RemoveAt(dgTaxGroups.CurrentRow.Index)
                    End If
                    ' Set whether or not the delete succeeded, so the grid never applies its own
                    ' Delete to this row.
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens a fixed web page through AppReports.displayInIE.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim _AppReports As New AppReports
        _AppReports.displayInIE("https://www.youtube.com/watch?v=8K16S0wF2h4")
    End Sub
End Class
