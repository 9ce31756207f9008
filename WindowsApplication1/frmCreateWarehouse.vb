' Provides a dialog that creates a new warehouse or edits an existing one, chosen by oldWId, which
' callers set before the form loads: -1 means create, and any other value is the w_id to edit.
' Load checks the user's permission first and, in edit mode, fills the name and address from the
' warehouse table, keeping the loaded name in oldW_name. Save validates the name and then does the
' insert or update inside one SQLite transaction. It then writes the export entry and, when web
' mode is on, sends the JSON to the server. The transaction commits and the form closes only if
' every step reports success.
Imports System.Data.SQLite

Public Class frmCreateWarehouse

    ''' <summary>
    ''' Holds the w_id being edited, or -1 for a new warehouse; the Integer default of 0 is not -1,
    ''' so Load and save treat an unset field as edit mode.
    ''' </summary>
    Public oldWId As Integer
    ''' <summary>
    ''' Passed to getErrorCode with each message id to build the ERRCODE text shown in failure
    ''' message boxes.
    ''' </summary>
    Public Const CreateWarehouse_FormCode As Integer = 1010
    ''' <summary>
    ''' Holds the warehouse name as loaded from the database; it stays Nothing in create mode, and
    ''' on update it is used to find the users-table and export entries that still carry the old
    ''' name.
    ''' </summary>
    Dim oldW_name As String

    ''' <summary>
    ''' Shared by the Cancel button and the Exit menu item; setting Cancel before closing lets a
    ''' ShowDialog caller tell this apart from a successful save.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub txtWarehouseAddress_KeyDown(sender As Object, e As KeyEventArgs) Handles txtWarehouseAddress.KeyDown
        ' Shift+Enter moves back to the name box, and plain Enter moves to the save button; both
        ' suppress the key so no newline reaches the box.
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            txtWarehouseName.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf (e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control) Then 'clear the selected text
            Me.txtWarehouseAddress.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSaveWarehouse.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtWarehouseAddress_TextChanged(sender As Object, e As EventArgs) Handles txtWarehouseAddress.TextChanged
    End Sub
    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtWarehouseAddress.GotFocus, txtWarehouseName.GotFocus
        ' The direct cast of sender relies on these handlers being wired only to TextBox controls.
        Dim txt As TextBox = sender
        GlobalDefines.txtGotFocus(txt)
        txt.SelectAll()
    End Sub
    Private Sub txtWarehouseName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtWarehouseName.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            cmdCancel.Focus()
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf (e.KeyCode = Keys.Enter) Then
            ' Enter on a blank or whitespace-only name is left unhandled, so focus stays in the
            ' name box until something is typed.
            If Trim(txtWarehouseName.Text) = "" Then
                Exit Sub
            Else
                txtWarehouseAddress.Focus()
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    Private Sub txt_LostFocus(sender As Object, e As EventArgs) Handles txtWarehouseName.LostFocus, txtWarehouseAddress.LostFocus
        Dim txt As TextBox = sender
        GlobalDefines.txtLostFocus(txt)
        txt.SelectAll()
    End Sub

    Private Sub txtWarehouseName_TextChanged(sender As Object, e As EventArgs) Handles txtWarehouseName.TextChanged
    End Sub

    Private Sub frmCreateWarehouse_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim ss As String = ""
        ' The permission check gets the id as text in edit mode and an empty string in create
        ' mode.
        If oldWId <> -1 Then
            ss = oldWId
        End If
        ' If permission is denied, the form closes itself during Load. Exit Sub stops the rest
        ' of Load from touching the closed form.
        Dim r As Boolean = AppUserPermissions.checkPermisions(Me.Name, ss, "", "", True)
        If r = False Then
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke rather than called directly, so it runs from the
            ' message loop after this Load handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        If oldWId <> "-1" Then
            Dim dbaseHelper As New AppDataHelper
            Dim rdr As SQLiteDataReader = Nothing
            Try
                dbaseHelper.openDatabase("")
                Dim sqlGetCategoryDetail As String
                ' The id is bound as a parameter rather than concatenated into the SQL text.
                sqlGetCategoryDetail = "SELECT * FROM warehouse WHERE w_id=@oldWId;"
                Dim cmd As New SQLiteCommand
                With cmd
                    .CommandText = sqlGetCategoryDetail
                    .Parameters.AddWithValue("@oldWId", oldWId)
                End With
                dbaseHelper.selectFromDatabase("", rdr, cmd)
                ' If no row matches, both boxes stay empty and oldW_name stays Nothing.
                If (rdr.Read()) Then
                    txtWarehouseName.Text = rdr("w_name").ToString()
                    txtWarehouseAddress.Text = rdr("w_address").ToString()

                    oldW_name = txtWarehouseName.Text
                End If
            Catch ex As Exception
                ' A load failure is only logged, and the form still opens with whatever fields
                ' were filled.
                Dim myLogFile As New LogFile
                myLogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ' Runs on both the success and failure paths, so the connection opened above is
                ' closed before the form is shown.
                dbaseHelper.closeDatabase()
            End Try
        End If

        txtWarehouseName.Focus()
        loadControlsLanguage(Me)
        Me.Text = My.MySettings.Default.ItemTable_Warehouse
        ' The configurable warehouse term fills the title and labels; for example, a setting of
        ' "Store" makes the title "Store".
        Me.lblServiceName.Text = String.Format(convertToSecondryLanguage("{0}_name"), My.MySettings.Default.ItemTable_Warehouse)
        Me.lblServiceDescription.Text = String.Format(convertToSecondryLanguage("{0}_address_other_details"), My.MySettings.Default.ItemTable_Warehouse)
    End Sub

    Private Sub frmCreateWarehouse_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub cmdSaveWarehouse_Click(sender As Object, e As EventArgs) Handles cmdSaveWarehouse.Click, SaveToolStripMenuItem.Click
        ' Without a company file nothing can be saved, so the form closes as if cancelled.
        If (Not checkCompanyFileExists()) Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Hide()
            Close()
            Dispose()
            Exit Sub
        End If
        ' The trimmed values are written back into the boxes, so the user sees exactly what is
        ' saved, and a name of only spaces counts as empty.
        txtWarehouseName.Text = Trim(txtWarehouseName.Text)
        txtWarehouseAddress.Text = Trim(txtWarehouseAddress.Text)
        If txtWarehouseName.Text = "" Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), My.MySettings.Default.ItemTable_Warehouse) + vbCrLf + vbCrLf + "ERRCODE: " & getErrorCode("1126", CreateWarehouse_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtWarehouseName.Focus() : Exit Sub
        End If

        Dim uniqueServerid As String = ""
        If isBKWebModeEnabled Then
            uniqueServerid = getUniqueServerID()
        End If

        If isBKWebModeEnabled Then
            Me.Cursor = Cursors.WaitCursor
            ' In web mode the company database is regenerated with the latest data before the
            ' local transaction starts.
            generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
            Me.Cursor = Cursors.Default
        End If

        Dim success As Boolean = False
        Dim dbaseHelper As New AppDataHelper
        Try
            dbaseHelper.openDatabase("")


            ' The local insert or update and the users-table rename all run in this transaction
            ' and stay uncommitted until the export step and any server call have also succeeded.
            Using myTrans As SQLiteTransaction = dbaseHelper.con.BeginTransaction

                Dim jsonString As String = ""
                Dim webUniqueServerId As String = ""
                Dim server As New AppServerAPIs
                Dim otherOlderWarehouses As New ArrayList

                If (oldWId = -1) Then  'we are going to insert data
                    Dim oldWarehouseDetail As String = ""
                    ' Duplicate names are checked only on insert; the early Exit Sub leaves the
                    ' Using block uncommitted, and Finally still closes the database.
                    If dbaseHelper.getWarehouseDetail(txtWarehouseName.Text, oldWarehouseDetail) Then
                        MsgBox(String.Format(convertToSecondryLanguage("1127"), My.MySettings.Default.ItemTable_Warehouse) + vbCrLf + vbCrLf + "ERRCODE: " & getErrorCode("1127", CreateWarehouse_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        txtWarehouseName.Focus() : Exit Sub
                    Else
                        success = dbaseHelper.insertWarehouse(txtWarehouseName.Text, txtWarehouseAddress.Text, uniqueServerid)
                    End If
                Else 'we are going to update data
                    If isBKWebModeEnabled Then
                        ' On update in web mode, the fresh id from getUniqueServerID is replaced
                        ' by the id already stored for this warehouse.
                        uniqueServerid = dbaseHelper.getUniqueServerIdForGivenOperation(oldWId, "WareHouse", "")
                    End If
                    success = dbaseHelper.updateWarehouse(oldWId, txtWarehouseName.Text, txtWarehouseAddress.Text)
                    If success Then
                        ' Users assigned to the old name are moved to the new one, and the
                        ' returned list is passed to the export step below.
                        otherOlderWarehouses = dbaseHelper.updatePasswordTableWithNewWarehouse(oldW_name, txtWarehouseName.Text) 'update warehouse name present in users table
                    End If
                End If

                If success Then 'save data in export file and update company database

                    If oldWId = -1 Then 'insert this warehouse details to export file
                        'export file
                        AppExportImport.insertWareHouse(txtWarehouseName.Text, txtWarehouseAddress.Text, dbaseHelper.getw_idOfWarehouse(txtWarehouseName.Text), "", jsonString, uniqueServerid, Nothing)
                        If isBKWebModeEnabled Then ' insert into company database
                            Dim url As String = urlAPIforCreateUpdateAndDeleteWareHouse
                            webUniqueServerId = server.sendCallToCreateUpdateAndDeleteOperations(jsonString, url, "Post", "", "", False, "", Nothing, Nothing)
                            ' Only a response equal to the exact literal "sucess" counts as
                            ' success; any other reply leads to a rollback below.
                            If webUniqueServerId = "sucess" Then
                                success = True
                            Else
                                success = False
                            End If
                        End If
                    Else  'update this warehouse details (and also id any older warehouses were updated accordingly)
                        'export file                                                                                        'w_id of old warehouse whose details should be changed
                        AppExportImport.insertWareHouse(txtWarehouseName.Text, txtWarehouseAddress.Text, oldWId, oldW_name, jsonString, uniqueServerid, otherOlderWarehouses)
                        If isBKWebModeEnabled Then
                            Dim url As String = urlAPIforCreateUpdateAndDeleteWareHouse
                            webUniqueServerId = server.sendCallToCreateUpdateAndDeleteOperations(jsonString, url, "Put", "", "", False, "", Nothing, Nothing)
                            If webUniqueServerId = "sucess" Then
                                success = True
                            Else
                                success = False
                            End If
                        End If
                    End If
                Else
                    MsgBox(String.Format(convertToSecondryLanguage("1130"), My.MySettings.Default.ItemTable_Warehouse) + vbCrLf + vbCrLf + "ERRCODE: " & getErrorCode("1130", CreateWarehouse_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtWarehouseName.Focus()
                End If

                If success Then
                    ' Commit happens only when the local write, and in web mode the server call,
                    ' all succeeded; MAX_WAREHOUSE is counted up only for a newly created
                    ' warehouse.
                    myTrans.Commit()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    If oldWId = -1 Then
                        MAX_WAREHOUSE = MAX_WAREHOUSE + 1
                        MsgBox(String.Format(convertToSecondryLanguage("1128"), My.MySettings.Default.ItemTable_Warehouse), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                    Else
                        MsgBox(String.Format(convertToSecondryLanguage("1129"), My.MySettings.Default.ItemTable_Warehouse), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                    End If
                Else
                    ' In web mode the thrown exception is caught by the outer Catch and logged, so
                    ' the user sees the log message; otherwise DialogResult None keeps the dialog
                    ' open.
                    myTrans.Rollback()
                    If isBKWebModeEnabled Then
                        Throw New Exception("Cannot create/alter this warehouse, try fetching this DB first.")
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Exit Sub
                    End If

                End If
            End Using

        Catch ex As Exception
            Dim myLogFile As New LogFile
            myLogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbaseHelper.closeDatabase()
        End Try

        ' Any failure, including a logged exception, leaves success False, so the form stays open
        ' with the entered values for another try.
        If success Then
            Hide()
            Close()
            Dispose()
        End If
    End Sub


End Class
