''' <summary>
''' Lets the user rename a unit of measure and change its symbol, or delete it, working against the
''' units_measure table through AppDataHelper. On load the combo is filled from the database and set
''' to the unit in the first selected row of the main menu grid. Picking a combo entry looks up that
''' unit's name and symbol and copies them into the two text boxes. Save updates the unit and then
''' the item records, and delete removes the unit. Each handler opens its own AppDataHelper
''' connection and closes it before returning, and the form reports its outcome to the caller
''' through DialogResult.
''' </summary>
Public Class frmAlterUnitsOfMeasure

    ''' <summary>
    ''' The Cancel button, the Exit menu item and the empty-combo path in Load all close the form
    ''' here, and in each case the result left for the caller is Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim oLogFile As New LogFile
        oLogFile.writetolog("entering - cmdCancel_Click()")

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()

        oLogFile.writetolog("exiting - cmdCancel_Click()")
    End Sub

    ''' <summary>
    ''' The checks run in order: no selected unit, then a blank name, then a blank symbol. Only the
    ''' last two show a message and put focus on the box at fault.
    ''' </summary>
    Private Sub cmdSaveAlterUnitsOfMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAlterUnitsOfMeasure.Click
        Dim oLogFile As New LogFile
        oLogFile.writetolog("entering - cmdSaveAlterUnitsOfMeasure_Click()")

        oLogFile.writetolog("Selected Unit Of Measure : " & cmbUnitsOfMeasure.Text)

        ' The combo text is the key used to find the record to change, so without it there is
        ' nothing to update and the handler leaves silently.
        If cmbUnitsOfMeasure.Text = "" Then
            oLogFile.writetolog("Nothing to alter")
            oLogFile.writetolog("exiting - cmdSaveAlterUnitsOfMeasure_Click()")
            Exit Sub
        End If

        ' Trim makes a name of only spaces count as blank, and the same trimmed text is what gets
        ' saved.
        If Trim(txtUnitsName.Text) = "" Then
            oLogFile.writetolog("Unit Name cannot be blank")
            MsgBox("Unit name cannot be blank", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
            txtUnitsName.Focus()
            oLogFile.writetolog("exiting - cmdSaveAlterUnitsOfMeasure_Click()")
            Exit Sub
        End If


        If Trim(txtSymbol.Text) = "" Then
            oLogFile.writetolog("Symbol cannot be blank")
            MsgBox("Symbol cannot be blank", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
            txtSymbol.Focus()
            oLogFile.writetolog("exiting - cmdSaveAlterUnitsOfMeasure_Click()")
            Exit Sub
        End If

        Dim flag As Boolean = False
        Dim flag2 As Boolean = False

        Dim oAppDbHelper As New AppDataHelper
        oAppDbHelper.openDatabase("")
        Try
            ' The old name from the combo identifies the row to change. The item records are
            ' touched only when this first update returns True.
            flag = oAppDbHelper.alterUnitsInUnitMeasure(cmbUnitsOfMeasure.Text, Trim(txtUnitsName.Text), Trim(txtSymbol.Text))
            If flag = True Then


                ' Only the new name is passed here, so the item records receive the renamed unit
                ' but not the symbol.
                flag2 = oAppDbHelper.alterUnitsInItemMeasure(cmbUnitsOfMeasure.Text, Trim(txtUnitsName.Text))

                If flag2 = True Then
                    oLogFile.writetolog("Units of measure updated")
                    ' OK is both the result the caller sees and the signal checked below to close
                    ' the form. After a failure or a caught exception it keeps its earlier value,
                    ' so the form stays open for another attempt.
                    DialogResult = Windows.Forms.DialogResult.OK
                    MsgBox("Units of Measure updated", MsgBoxStyle.Information, "Operation Successful")
                Else
                    oLogFile.writetolog("Failed to update units of measure")
                    MsgBox("Failed to update Units of Measure", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
                End If

            Else
                MsgBox("Failed to update Units of Measure", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
            End If
        Catch ex As Exception
            oLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@ledger-help.example", "Operation Failed")
        End Try
        ' The Catch swallows the exception, so the connection is always closed here once the Try
        ' ends.
        oAppDbHelper.closeDatabase()


        If DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If


        oLogFile.writetolog("exiting - cmdSaveAlterUnitsOfMeasure_Click()")
    End Sub

    Private Sub frmAlterUnitsOfMeasure_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, _
                                            "BookKeeperHelp.chm", _
                                            HelpNavigator.Topic, _
                                            "BookKeeperUserManual.htm#_Toc414195807")
    End Sub

    Private Sub frmAlterUnitsOfMeasure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oLogFile As New LogFile
        oLogFile.writetolog("entering - frmAlterUnitsOfMeasure_Load()")

        ' If getUnitsOfMeasure throws, this preallocated array of 1001 unset entries is what gets
        ' passed to fillStrInCombo.
        Dim arrUnits(1000) As String
        Dim oAppDbHelper As New AppDataHelper
        oAppDbHelper.openDatabase("")

        Try
            arrUnits = oAppDbHelper.getUnitsOfMeasure()
        Catch ex As Exception
            oLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@ledger-help.example", "Operation Failed")
        End Try
        oAppDbHelper.closeDatabase()

        fillStrInCombo(cmbUnitsOfMeasure, arrUnits)
        selectFirstItemInCombo(cmbUnitsOfMeasure)

        oLogFile.writetolog("exiting - frmAlterUnitsOfMeasure_Load()")

        ' With no units to show there is nothing to edit, so the form sets Abort, warns the user
        ' and closes through cmdCancel_Click.
        If cmbUnitsOfMeasure.Items.Count = 0 Then
            oLogFile.writetolog("No units of measure - exiting")
            DialogResult = Windows.Forms.DialogResult.Abort
            MsgBox("No Units of Measure", MsgBoxStyle.Exclamation, "Exiting")
            cmdCancel_Click(sender, e)
        Else
            ' Setting the combo text to a value that matches an item can raise
            ' SelectedIndexChanged, which fills the name and symbol boxes for that unit.
            cmbUnitsOfMeasure.Text = frmNewMainMenu.dgUnitOfMeasure.SelectedRows(0).Cells(0).Value
            txtUnitsName.Focus()
        End If

        updateShortcutStrings(Me)
    End Sub

    Private Sub cmbUnitsOfMeasure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnitsOfMeasure.SelectedIndexChanged
        Dim oLogFile As New LogFile
        oLogFile.writetolog("entering - cmbUnitsOfMeasure_SelectedIndexChanged()")

        If cmbUnitsOfMeasure.Text = "" Then
            oLogFile.writetolog("Nothing to search")
            oLogFile.writetolog("exiting - cmbUnitsOfMeasure_SelectedIndexChanged()")
            Exit Sub
        End If

        oLogFile.writetolog("Searching for : " & cmbUnitsOfMeasure.Text)

        Dim oAppDbHelper As New AppDataHelper
        oAppDbHelper.openDatabase("")
        Try

            ' Every row is read, and the first column is compared in code rather than filtered in
            ' SQL. The first match fills both boxes and stops the loop, and no match leaves them
            ' unchanged.
            Dim rdr As SQLite.SQLiteDataReader = Nothing
            oAppDbHelper.selectFromDatabase("SELECT units_name, symbol FROM units_measure;", rdr, Nothing)
            While rdr.Read
                If rdr(0) = cmbUnitsOfMeasure.Text Then
                    txtUnitsName.Text = rdr(0)
                    txtSymbol.Text = rdr(1)
                    Exit While
                End If
            End While
        Catch ex As Exception
            oLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@ledger-help.example", "Operation Failed")
        End Try
        oAppDbHelper.closeDatabase()

        oLogFile.writetolog("exiting - cmbUnitsOfMeasure_SelectedIndexChanged()")
    End Sub

    Private Sub frmAlterUnitsOfMeasure_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me)
    End Sub

    ''' <summary>
    ''' An empty selection exits before the confirmation prompt. Once the user confirms, the form
    ''' closes whatever the result, with OK set only when the delete succeeded.
    ''' </summary>
    Private Sub cmdDeleteUnitsOfMeasureDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteUnitsOfMeasureDelete.Click
        Dim oLogFile As New LogFile
        oLogFile.writetolog("entering - cmdDeleteUnitsOfMeasureDelete_Click()")

        oLogFile.writetolog("selected unit: " & cmbUnitsOfMeasure.Text)

        If cmbUnitsOfMeasure.Text = "" Then
            oLogFile.writetolog("Nothing to delete")
            Exit Sub
        End If

        If MsgBox("Sure to delete : " & cmbUnitsOfMeasure.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Continue") = MsgBoxResult.No Then
            oLogFile.writetolog("User cancelled the operation")
            oLogFile.writetolog("exiting - cmdDeleteUnitsOfMeasureDelete_Click()")
            Exit Sub
        End If


        ' flag starts as False and stays False if deleteUnitsOfMeasure throws, so an exception
        ' ends in the "cannot be deleted" message.
        Dim flag As Boolean
        Dim oAppDbHelper As New AppDataHelper
        oAppDbHelper.openDatabase("")
        Try
            flag = oAppDbHelper.deleteUnitsOfMeasure(cmbUnitsOfMeasure.Text)
        Catch ex As Exception
            oLogFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message & vbCrLf & "Kindly contact us at support@ledger-help.example", "Operation Failed")
        End Try
        oAppDbHelper.closeDatabase()

        If flag = True Then 'deleted
            DialogResult = Windows.Forms.DialogResult.OK
            oLogFile.writetolog("Units of Measure deleted")
            MsgBox("Units of measure deleted", MsgBoxStyle.Information, rm.GetString("_operation_success"))
        Else
            oLogFile.writetolog("Units of Measure cannot be deleted")
            MsgBox("Units of Measure cannot be deleted", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
        End If

        ' Closing here runs after both success and failure, so the caller tells them apart only by
        ' DialogResult.
        Me.Hide()
        Me.Close()
        Me.Dispose()


        oLogFile.writetolog("exiting - cmdDeleteUnitsOfMeasureDelete_Click()")
    End Sub

    ''' <summary>
    ''' Together with the LostFocus handler, this highlights the name box in yellow while it has
    ''' focus and resets it to white on leaving.
    ''' </summary>
    Private Sub txtUnitsName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitsName.GotFocus
        txtUnitsName.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter moves on to the symbol box, following the form's entry order.
    ''' </summary>
    Private Sub txtUnitsName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnitsName.KeyDown
        If e.KeyCode = Keys.Enter Then
            'now set focus to appropriate control
            txtSymbol.Focus()
        End If
    End Sub

    Private Sub txtUnitsName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitsName.LostFocus
        txtUnitsName.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Together with the LostFocus handler, this highlights the symbol box in yellow while it has
    ''' focus and resets it to white on leaving.
    ''' </summary>
    Private Sub txtSymbol_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSymbol.GotFocus
        txtSymbol.BackColor = Color.Yellow
    End Sub

    Private Sub txtSymbol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        ' Shift+Enter is tested first, since KeyCode is Enter in both branches. Modifiers must
        ' equal Shift exactly, so Ctrl+Shift+Enter falls through to the plain Enter branch and
        ' moves to the save button.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            'now set focus to appropriate control
            txtUnitsName.Focus()

        ElseIf e.KeyCode = Keys.Enter Then
            'now set focus to appropriate control
            cmdSaveAlterUnitsOfMeasure.Focus()
        End If
    End Sub

    Private Sub txtSymbol_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSymbol.LostFocus
        txtSymbol.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The Exit menu item shares the Cancel button's close path, so the same Cancel result and
    ''' logging apply.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        showSearchDialog()
    End Sub

    Private Sub txtUnitsName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtUnitsName.TextChanged

    End Sub
End Class
