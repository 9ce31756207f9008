''' <summary>
''' Lists inward and outward cheques in two grids with the same layout, lets the user pick a new
''' status on each row, and saves the rows whose status changed. Load checks permission, builds both
''' grids' columns, then sets the filter combo to "ALL"; that raises SelectedIndexChanged, which
''' fills both grids through loadData. Every column name carries an "in_" or "out_" prefix, and
''' loadData and saveDataGridChanges rebuild the same names, so the three methods must stay in step.
''' Saving reports success and failure counts and then closes the form. Enter and Shift+Enter move
''' through grid cells and on to the next or previous control.
''' </summary>
Public Class frmChequeManager

    Private Sub frmChequeStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the permission check fails, the form is hidden and closed, and Dispose is queued with
        ' BeginInvoke so it runs after Load returns; Exit Sub skips building the grids.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' The columns must exist before the combo selection below, because that selection loads
        ' data into cells looked up by column name.
        loadGridLayout(dgInwardChequeDetails)
        loadGridLayout(dgOutwardChequeDetails)
        cmbChequeType.Items.Add("ALL")
        cmbChequeType.Items.Add("New")
        cmbChequeType.Items.Add("Deposited")
        cmbChequeType.Items.Add("Cleared")
        cmbChequeType.Items.Add("Bounced")
        ' Setting the selection here raises cmbChequeType_SelectedIndexChanged, which loads both
        ' grids with "ALL" as the filter text before the controls' language is applied.
        cmbChequeType.SelectedItem = "ALL"

        loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's columns from scratch; every column except the status combo is read-only,
    ''' so the combo is the only thing the user can edit.
    ''' </summary>
    Private Sub loadGridLayout(ByRef dg As DataGridView)
        Dim obj As DataGridView = New DataGridView()
        Dim prefix As String = ""
        Dim combo_box_statusEdit As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()

        'fill combo box
        combo_box_statusEdit.Items.Clear()
        combo_box_statusEdit.Items.Add("New")
        combo_box_statusEdit.Items.Add("Deposited")
        combo_box_statusEdit.Items.Add("Cleared")
        combo_box_statusEdit.Items.Add("Bounced")

        ' The prefix keeps column names distinct between the two grids, for example "in_amount"
        ' and "out_amount"; loadData and saveDataGridChanges look cells up with the same names.
        If (dg.Name = dgInwardChequeDetails.Name) Then
            prefix = "in_"
        ElseIf (dg.Name = dgOutwardChequeDetails.Name) Then
            prefix = "out_"
        End If

        ' The data source is cleared before Rows.Clear, because a data-bound grid does not allow
        ' its rows to be cleared directly.
        dg.DataSource = Nothing
        dg.Rows.Clear()
        dg.Columns.Clear()

        dg.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Holds the index of the column just added so its alignment can be set; this works only
        ' because each column is appended to a collection that was emptied above.
        Dim columnIndexId As Integer = 0
        Dim db As AppDataHelper = New AppDataHelper()

        Dim col_currentStatus As New DataGridViewTextBoxColumn
        col_currentStatus.Name = prefix & "currentStatus"
        col_currentStatus.HeaderText = convertToSecondryLanguage("current_status")
        col_currentStatus.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_currentStatus.ReadOnly = True
        col_currentStatus.MinimumWidth = 50
        dg.Columns.Add(col_currentStatus)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

        Dim col_paymentDate As New DataGridViewTextBoxColumn
        col_paymentDate.Name = prefix & "paymentDate"
        col_paymentDate.HeaderText = convertToSecondryLanguage("payment_date")
        col_paymentDate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_paymentDate.ReadOnly = True
        col_paymentDate.MinimumWidth = 50
        dg.Columns.Add(col_paymentDate)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

        Dim col_voucherNumber As New DataGridViewTextBoxColumn
        col_voucherNumber.Name = prefix & "voucherNumber"
        col_voucherNumber.HeaderText = convertToSecondryLanguage("voucher_number")
        col_voucherNumber.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_voucherNumber.ReadOnly = True
        col_voucherNumber.MinimumWidth = 50
        dg.Columns.Add(col_voucherNumber)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

        Dim col_partyName As New DataGridViewTextBoxColumn
        col_partyName.Name = prefix & "partyName"
        col_partyName.HeaderText = convertToSecondryLanguage("party_name")
        col_partyName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_partyName.ReadOnly = True
        col_partyName.MinimumWidth = 120
        dg.Columns.Add(col_partyName)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

        Dim col_bank_name As New DataGridViewTextBoxColumn
        col_bank_name.Name = prefix & "bank_name"
        col_bank_name.HeaderText = convertToSecondryLanguage("bank_name")
        col_bank_name.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_bank_name.ReadOnly = True
        col_bank_name.MinimumWidth = 120
        dg.Columns.Add(col_bank_name)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

        Dim col_chequeNumber As New DataGridViewTextBoxColumn
        col_chequeNumber.Name = prefix & "chequeNumber"
        col_chequeNumber.HeaderText = convertToSecondryLanguage("cheque_number")
        col_chequeNumber.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_chequeNumber.ReadOnly = True
        col_chequeNumber.MinimumWidth = 50
        dg.Columns.Add(col_chequeNumber)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        columnIndexId += 1

        Dim col_amount As New DataGridViewTextBoxColumn
        col_amount.Name = prefix & "amount"
        col_amount.HeaderText = convertToSecondryLanguage("amount")
        col_amount.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_amount.ReadOnly = True
        col_amount.MinimumWidth = 50
        dg.Columns.Add(col_amount)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        columnIndexId += 1

        ' This hidden column carries the record id that saveDataGridChanges passes to the update;
        ' keyboard navigation skips it because its cells are not visible.
        Dim col_vid As New DataGridViewTextBoxColumn
        col_vid.Name = prefix & "v_id"
        col_vid.HeaderText = "v_id"
        col_vid.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        col_vid.ReadOnly = True
        col_vid.MinimumWidth = 50
        col_vid.Visible = False
        dg.Columns.Add(col_vid)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        columnIndexId += 1

        ' Its four items are the filter values without "ALL"; loadData sets each cell to the row's
        ' current status.
        combo_box_statusEdit.Name = prefix & "selectNewStatus"
        combo_box_statusEdit.HeaderText = convertToSecondryLanguage("select_new_status")
        ' Four entries are exactly the number of statuses, so the list opens without scrolling.
        combo_box_statusEdit.MaxDropDownItems = 4
        combo_box_statusEdit.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        combo_box_statusEdit.MinimumWidth = 50
        combo_box_statusEdit.FlatStyle = FlatStyle.Flat
        dg.Columns.Add(combo_box_statusEdit)
        dg.Columns(columnIndexId).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        columnIndexId += 1

    End Sub

    ''' <summary>
    ''' Opens one connection per call and closes it in Finally, even when reading fails.
    ''' </summary>
    Private Sub loadData(ByRef dg As DataGridView)
        Dim db As AppDataHelper = New AppDataHelper()
        Try
            db.openDatabase("")
            Dim rd As SQLite.SQLiteDataReader = Nothing

            ' Defaults to inward; only the outward grid switches to the "out_" prefix and
            ' isInwardData = False.
            Dim isInwardData As Boolean = True
            Dim prefix As String = "in_"

            If (dg.Name = dgOutwardChequeDetails.Name) Then
                isInwardData = False
                prefix = "out_"
            End If

            ' Existing rows are removed so that a new filter replaces the list instead of adding
            ' to it.
            dg.Rows.Clear()

            ' The reader is passed in as Nothing and read afterwards, so getChequeStatus must
            ' assign it; otherwise rd.Read throws and the Catch logs the error. The filter is the
            ' combo text, for example "Deposited" or "ALL".
            db.getChequeStatus(isInwardData, rd, cmbChequeType.Text)

            While rd.Read
                Dim rowIndex As Integer = dg.Rows.Add()

                dg.Rows(rowIndex).Cells(prefix & "currentStatus").Value = (rd("cheque_status")).ToString
                Dim paymentDateString As String = ""
                ' The cell holds a display string, not a date. With the Nepali setting on, the
                ' date is converted by ToBS; otherwise it is formatted with the main menu's
                ' date-format combo text, such as "dd/MM/yyyy".
                If My.Settings.DisplayNepaliDate = True Then
                    Dim nepaliDateConvertor As New AppNepaliDateConvertor()
                    paymentDateString = nepaliDateConvertor.ToBS(db.convertDateFromSqliteToDisplayFormat(rd("date").ToString))
                Else
                    paymentDateString = db.convertDateFromSqliteToDisplayFormat(rd("date").ToString).ToString(frmNewMainMenu.cmbDateFormat.Text)
                End If
                dg.Rows(rowIndex).Cells(prefix & "paymentDate").Value = paymentDateString
                dg.Rows(rowIndex).Cells(prefix & "voucherNumber").Value = rd("vch_no").ToString
                dg.Rows(rowIndex).Cells(prefix & "partyName").Value = rd("party_name").ToString
                dg.Rows(rowIndex).Cells(prefix & "bank_name").Value = rd("bank_name").ToString
                dg.Rows(rowIndex).Cells(prefix & "chequeNumber").Value = rd("cheque_number").ToString
                dg.Rows(rowIndex).Cells(prefix & "amount").Value = rd("amount").ToString()
                dg.Rows(rowIndex).Cells(prefix & "v_id").Value = rd("v_id").ToString()
                ' The new-status cell starts equal to the current status, so saving treats a row
                ' as changed only after the user picks a different value.
                dg.Rows(rowIndex).Cells(prefix & "selectNewStatus").Value = rd("cheque_status").ToString

                ' Cleared and Bounced rows are locked, so only New and Deposited cheques can be
                ' given a new status.
                If ((rd("cheque_status")).ToString = "Cleared") OrElse ((rd("cheque_status")).ToString = "Bounced") Then
                    dg.Rows(rowIndex).Cells(prefix & "selectNewStatus").ReadOnly = True
                End If
            End While
        Catch ex As Exception
            ' If an error occurs partway through, the rows already added stay in the grid; the
            ' error is logged with localized message text.
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Both grids share these focus handlers, which pass the sender grid on to dgGotFocus and
    ''' dgLostFocus.
    ''' </summary>
    Private Sub DataGridView1_GotFocus(sender As Object, e As System.EventArgs) Handles dgInwardChequeDetails.GotFocus, dgOutwardChequeDetails.GotFocus
        dgGotFocus(sender)
    End Sub

    Private Sub DataGridView1_LostFocus(sender As Object, e As System.EventArgs) Handles dgInwardChequeDetails.LostFocus, dgOutwardChequeDetails.LostFocus
        dgLostFocus(sender)
    End Sub

    Private Sub cmdSaveCreateVoucher_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click
        ' The counters are passed ByRef, so saveDataGridChanges adds to them directly.
        Dim inwardSuccessfulUpdateCount As Integer = 0
        Dim inwardfailedUpdateCount As Integer = 0
        Dim outwardSuccessfulUpdateCount As Integer = 0
        Dim outwardfailedUpdateCount As Integer = 0

        saveDataGridChanges(dgInwardChequeDetails, inwardSuccessfulUpdateCount, inwardfailedUpdateCount)
        saveDataGridChanges(dgOutwardChequeDetails, outwardSuccessfulUpdateCount, outwardfailedUpdateCount)

        Dim msg As String = ""
        ' A section is added only for a grid with at least one update attempt; for example, 2
        ' inward successes and 1 failure with no outward changes gives only the inward block. The
        ' format keys are shown as they are, without passing through convertToSecondryLanguage.
        If (inwardSuccessfulUpdateCount > 0 OrElse inwardfailedUpdateCount > 0) Then
            msg = msg & String.Format("inward_cheque_status_update" + vbNewLine + "success__{0}" + vbNewLine + "failed___{1}", inwardSuccessfulUpdateCount, inwardfailedUpdateCount)
        End If
        If (outwardSuccessfulUpdateCount > 0 OrElse outwardfailedUpdateCount > 0) Then
            If msg <> "" Then
                msg = msg & vbNewLine & vbNewLine
            End If
            msg = msg & String.Format("outward_cheque_status_update" + vbNewLine + "success__{0}" + vbNewLine + "failed___{1}", outwardSuccessfulUpdateCount, outwardfailedUpdateCount)
        End If

        If msg <> "" Then
            MsgBox(msg)
        End If

        ' The form closes after every save, whether or not any row changed.
        cmdCancel_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Updates only the rows whose chosen status differs from the loaded one. An exception ends the
    ''' loop, but the counts already made are kept, and the connection is still closed in Finally.
    ''' </summary>
    Private Sub saveDataGridChanges(ByRef dg As DataGridView, ByRef successfulCount As Integer, ByRef failedCount As Integer)
        Dim db As AppDataHelper = New AppDataHelper()
        Dim isInwardData As Boolean
        Dim prefix As String

        Try
            db.openDatabase("")

            isInwardData = True
            prefix = "in_"

            If (dg.Name = dgOutwardChequeDetails.Name) Then
                isInwardData = False
                prefix = "out_"
            End If

            'If new value is different than old value then update status
            For Each gridRow As DataGridViewRow In dg.Rows
                ' The comparison is done on strings, so each cell must hold a value; a cell whose
                ' Value is Nothing throws here and ends the loop through the Catch.
                If gridRow.Cells(prefix & "currentStatus").Value.ToString <> gridRow.Cells(prefix & "selectNewStatus").Value.ToString Then
                    Dim vId As Integer = 0
                    ' If the id is blank or not numeric, TryParse leaves vId at 0, and the row is
                    ' skipped without being counted as either a success or a failure.
                    Integer.TryParse(gridRow.Cells(prefix & "v_id").Value, vId)
                    If vId <> 0 Then
                        ' A False result from the update is counted as a failure rather than
                        ' raising an error.
                        If db.checkAndUpdateChequeStatus(vId, gridRow.Cells(prefix & "selectNewStatus").Value.ToString) Then
                            successfulCount = successfulCount + 1
                        Else
                            failedCount = failedCount + 1
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub frmChequeStatus_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize, including the first layout.
        adjustForm(Me, False, True)
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        ' The save handler also calls this method, passing Nothing for both arguments, to close
        ' the form after reporting.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmbChequeType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbChequeType.SelectedIndexChanged
        ' Every filter change reloads both grids, and each reload opens and closes its own
        ' connection.
        loadData(dgInwardChequeDetails)
        loadData(dgOutwardChequeDetails)
    End Sub

    Private Sub dgOutwardChequeDetails_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgOutwardChequeDetails.KeyDown, dgInwardChequeDetails.KeyDown
        ' With no current row there is no cell to move from, so the key is left to the grid.
        If IsNothing(CType(sender, DataGridView).CurrentRow) Then
            Exit Sub
        End If

        Dim colCount As Integer = dgOutwardChequeDetails.ColumnCount - 1

        If e.KeyCode = Keys.Enter Then
            Try
                Dim currentCellRow As Integer = CType(sender, DataGridView).CurrentCell.RowIndex
                Dim currentCellCol As Integer = CType(sender, DataGridView).CurrentCell.ColumnIndex
                Dim retries As Integer = 0
                ' Shift+Enter passes False to move backward, and plain Enter passes True to move
                ' forward. gridEnterPressFunc returns False when it lands on a hidden cell, after
                ' already updating the ByRef position, so the next call continues from there. For
                ' example, Enter on amount (column 6) reaches the hidden v_id (column 7) and
                ' returns False; the retry reaches selectNewStatus (column 8).
                While Not gridEnterPressFunc(CType(sender, DataGridView), currentCellRow, currentCellCol, IIf(e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter, False, True))
                    retries += 1
                    ' The retry count caps the loop, so repeated False results, including those
                    ' from exceptions, cannot spin forever.
                    If retries > 10 Then
                        Exit While
                    End If

                End While
            Catch ex As Exception
                Dim log As LogFile = New LogFile
                log.writeExceptionToLogFile(ex)
            End Try
            ' Marking the key handled keeps the grid from also applying its own Enter navigation.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the current cell one step, forward or backward, wrapping between rows, and updates the
    ''' ByRef row and column to the cell it reached. It returns False only for a hidden target cell
    ''' or an exception; any case not matched falls through to True.
    ''' </summary>
    Private Function gridEnterPressFunc(ByRef dg As DataGridView, ByRef currentCellRow As Integer, ByRef currentCellCol As Integer, isEnterOnly As Boolean) As Boolean
        Try
            If isEnterOnly = True Then
                ' This branch is not at the last column, so the cursor moves one column right in
                ' the same row.
                If currentCellRow < dg.Rows.Count AndAlso currentCellCol < dg.ColumnCount - 1 Then
                    currentCellCol = currentCellCol + 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible = True Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow < dg.Rows.Count - 1 AndAlso currentCellCol = dg.ColumnCount - 1 Then
                    currentCellRow = currentCellRow + 1
                    currentCellCol = 0
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible = True Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow = dg.Rows.Count - 1 AndAlso currentCellCol = dg.ColumnCount - 1 Then
                    'focus on next control of this control
                    If (dg.Name = dgInwardChequeDetails.Name) Then
                        dgOutwardChequeDetails.Focus()
                    Else
                        cmdSaveCreateVoucher.Focus()
                    End If
                    Return True
                End If
            Else
                ' Backward movement mirrors the forward case: one column left, then a wrap to the
                ' last column of the previous row.
                If currentCellRow >= 0 AndAlso currentCellCol > 0 Then
                    currentCellCol = currentCellCol - 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible = True Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow > 0 AndAlso currentCellCol = 0 Then
                    currentCellRow = currentCellRow - 1
                    currentCellCol = dg.ColumnCount - 1
                    If dg.Rows(currentCellRow).Cells(currentCellCol).Visible = True Then
                        dg.CurrentCell = dg.Rows(currentCellRow).Cells(currentCellCol)
                        Return True
                    Else
                        Return False
                    End If
                ElseIf currentCellRow = 0 AndAlso currentCellCol = 0 Then
                    ' Before the first cell, the inward grid hands focus back to the filter combo,
                    ' and the outward grid hands it back to the inward grid.
                    If (dg.Name = dgInwardChequeDetails.Name) Then
                        cmbChequeType.Focus()
                    Else
                        dgInwardChequeDetails.Focus()
                    End If
                    Return True
                End If
            End If
            Return True
        Catch ex As Exception
            Dim log As LogFile = New LogFile
            log.writeExceptionToLogFile(ex)
            ' Returning False makes the KeyDown loop retry with the positions already updated, up
            ' to its cap.
            Return False
        End Try
    End Function

    Private Sub cmbChequeType_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbChequeType.KeyDown
        ' Shift+Enter is left alone here because the combo has no earlier control in this chain;
        ' plain Enter enters the inward grid, closing the keyboard cycle with the backward path in
        ' gridEnterPressFunc.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Enter Then
            dgInwardChequeDetails.Focus()
        End If
    End Sub

    Private Sub cmbChequeType_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmbChequeType.LostFocus
        cmbChequeType.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub cmbChequeType_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmbChequeType.GotFocus
        ' A yellow background marks the combo while it has focus, and the LostFocus handler sets
        ' it back to white.
        cmbChequeType.BackColor = System.Drawing.Color.Yellow
    End Sub
End Class
