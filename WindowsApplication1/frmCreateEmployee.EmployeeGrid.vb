' Lets the user browse, edit and delete employee records and their salary breakdown in the form's
' employee grid. Clicking a cell or pressing Enter opens a context menu whose items either load
' the selected employee into the editor panel (fillEmpDetails), delete selected employees inside
' one SQLite transaction, or open salary forms for that employee. SplitContainer1 switches between
' grid mode (Panel1) and editor mode (Panel2), so each handler collapses one panel and shows the
' other. The grid's MouseDown stores clickLoc, which CellClick then uses to place the menu. AD
' calendar controls and Nepali date text boxes are kept in step in both directions.
Imports System.Data.SQLite

Partial Public Class frmCreateEmployee
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One non-basic salary head as read from the database and held in arrSalaryBreakUp; percent is
    ''' forced to 0 when isFixed is True, otherwise it is parsed from the stored percentage.
    ''' </summary>
    Public Structure salaryStructure
        Dim salaryHeadName As String
        Dim isFixed As Boolean
        Dim percent As Decimal
        Dim amount As Decimal
    End Structure

    Private Sub dgEmployee_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEmployee.CellClick
        ' RowIndex -1 is the header row, so header clicks never open the menu.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ' Column 0 is excluded, so clicks there open no menu; clickLoc was recorded by
        ' dgEmployee_MouseDown, which fires before CellClick.
        If e.ColumnIndex <> 0 Then
            If dgEmployee.RowCount > 0 Then
                employeeContextMenu.Show(dgEmployee, clickLoc)
            End If
        End If
    End Sub

    Private Sub empToolStripMenuEdit_Click(sender As System.Object, e As System.EventArgs) Handles empToolStripMenuEdit.Click
        If dgEmployee.SelectedRows.Count > 0 Then
            ' Editing needs exactly one row; a multi-row selection shows the localized message
            ' with its error code and stops.
            If dgEmployee.SelectedRows.Count <> 1 Then
                MsgBox(convertToSecondryLanguage("1091") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1091", CreateEmployee_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            Dim empId As Integer = 0
            Integer.TryParse(dgEmployee.SelectedRows(0).Cells("empId").Value, empId)
            ' For an Integer, Nothing compares as 0, so this skips a row whose empId cell held 0
            ' or failed to parse.
            If empId <> Nothing Then
                Me.fillEmpDetails(empId)
                ' The button label and the read-only code box together put the editor into update
                ' mode; NewToolStripMenuItem_Click reverses both.
                cmdSave.Text = "F12: Update"
                txtEmpCode.ReadOnly = True
                SplitContainer1.Panel2Collapsed = False
                SplitContainer1.Panel1Collapsed = True
                txtEmpCode.Focus()
            End If
        End If
    End Sub

    Private Sub fillEmpDetails(ByVal empId As Integer)
        Dim log As LogFile = New LogFile
        log.writetolog("entering - loadEmpDataGrid()", False, False)
        Dim commonData As New AppDataHelper
        Try
            ' Cleared first so that loading a second employee does not append to the previous
            ' employee's salary heads.
            arrSalaryBreakUp.Clear()
            commonData.openDatabase("")
            Dim dr As SQLiteDataReader = Nothing

            dr = commonData.getEmployeeDetails(empId)

            ' Only the first row is used; if no row is found, the form keeps whatever values it
            ' already held, including editEmpId.
            If dr.Read Then
                editEmpId = CType(dr("empId").ToString, Integer)
                txtEmpCode.Text = dr("empCode").ToString
                txtEmpName.Text = dr("empName").ToString
                ' Gender is matched case-insensitively; any value other than male or female,
                ' including an empty one, selects rdoOther.
                If dr("gender").ToString.ToLower = "male" Then
                    rdoMale.Checked = True
                ElseIf dr("gender").ToString.ToLower = "female" Then
                    rdoFemale.Checked = True
                Else
                    rdoOther.Checked = True
                End If
                cmbCountry.Text = dr("country").ToString
                cmbStateName.Text = dr("state").ToString
                txtPincode.Text = dr("pincode").ToString
                txtCAdd1.Text = dr("cAdd1").ToString
                txtCAdd2.Text = dr("cAdd2").ToString
                txtCAdd3.Text = dr("cAdd3").ToString
                txtPAdd1.Text = dr("pAdd1").ToString
                txtPAdd2.Text = dr("pAdd2").ToString
                txtPAdd3.Text = dr("pAdd3").ToString
                txtPhoneNumber.Text = dr("phone").ToString
                txtEmailId.Text = dr("email").ToString

                ' A null or empty DOB falls back to the current date, so the calendar always
                ' receives a value.
                Dim dobInDateTime As DateTime = Date.Now
                If IsDBNull(dr("DOB")) = False AndAlso dr("DOB").ToString <> "" Then
                    dobInDateTime = commonData.convertDateFromSqliteToDisplayFormat(dr("DOB").ToString)
                End If
                Me.calDOB.Value = dobInDateTime

                Dim dojInDateTime As DateTime = Date.Now
                If IsDBNull(dr("DOJ")) = False AndAlso dr("DOJ").ToString <> "" Then
                    dojInDateTime = commonData.convertDateFromSqliteToDisplayFormat(dr("DOJ").ToString)
                End If
                Me.calDOJ.Value = dojInDateTime

                cmbDepartment.Text = dr("department").ToString
                cmbDesignation.Text = dr("designation").ToString
                txtFatherName.Text = dr("fatherName").ToString
                txtMotherName.Text = dr("motherName").ToString
                txtSpouceName.Text = dr("spouceName").ToString
                txtPAN.Text = dr("PAN").ToString
                txtAadhaar.Text = dr("aadhaar").ToString
                ' Any marital status other than "married", including empty, selects rdoSingle.
                If dr("maritalStatus").ToString.ToLower = "married" Then
                    rdoMarried.Checked = True
                Else
                    rdoSingle.Checked = True
                End If
                cmbBankName.Text = dr("bankName").ToString
                txtAccountNumber.Text = dr("accNumber").ToString
                txtIfscCode.Text = dr("ifscCode").ToString
                txtBranch.Text = dr("branchName").ToString
            End If
            dr.Close()
            dr = Nothing
            ' The same AppDataHelper connection is reused for the salary query, which is why the
            ' first reader is closed before this call.
            dr = commonData.getEmpSalaryDetails(empId, -1)
            While dr.Read
                ' The "Basic Salary" head goes to its own text box and is kept out of
                ' arrSalaryBreakUp; every other head becomes a salaryStructure entry.
                If dr("salaryHead").ToString = "Basic Salary" Then
                    txtBasicSalary.Text = dr("amount").ToString
                Else
                    Dim s As salaryStructure

                    s = New salaryStructure
                    s.salaryHeadName = dr("salaryHead").ToString
                    ' isFixed is compared as the string "True"; any other text, such as "1" or
                    ' "true", is treated as percentage-based.
                    If dr("isFixed").ToString = "True" Then
                        s.isFixed = True
                        s.percent = 0
                    Else
                        s.isFixed = False
                        Decimal.TryParse(dr("percentage").ToString, s.percent)
                    End If
                    Decimal.TryParse(dr("amount"), s.amount)
                    arrSalaryBreakUp.Add(s)
                End If
            End While
            dr.Close()
            ' The salary grid is rebuilt only after all heads are in arrSalaryBreakUp.
            loadSalaryGridFromArray()

            ' The image path is keyed by editEmpId, so it depends on the employee row having been
            ' read above.
            txtEmpImagePath.Text = commonData.fetchReferenceDoc("empId_" & editEmpId, False)
            ' The extension test uses Contains, so ".jpg", ".jpeg" and ".png" match.
            If txtEmpImagePath.Text <> "" AndAlso IO.File.Exists(txtEmpImagePath.Text) Then
                If IO.Path.GetExtension(txtEmpImagePath.Text).ToLower.Contains("jpg") OrElse
                    IO.Path.GetExtension(txtEmpImagePath.Text).ToLower.Contains("jpeg") OrElse
                    IO.Path.GetExtension(txtEmpImagePath.Text).ToLower.Contains("png") Then
                    ' The image is copied into a new Bitmap before the stream is disposed, because
                    ' an Image from FromStream needs its stream to stay open; the copy releases
                    ' the file.
                    Using fs As New System.IO.FileStream(txtEmpImagePath.Text, IO.FileMode.Open, IO.FileAccess.Read)
                        Using img As Image = Image.FromStream(fs)
                            imgEmployeeImage.Image = New Bitmap(img)
                        End Using
                    End Using
                End If
            End If

        Catch ex As Exception
            ' Any failure while loading is logged rather than rethrown, leaving the form partly
            ' filled.
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on success and on failure so the connection opened above is always closed.
            commonData.closeDatabase()
        End Try
    End Sub

    Private Sub empToolStripMenuDelete_Click(sender As System.Object, e As System.EventArgs) Handles empToolStripMenuDelete.Click
        Dim log As LogFile = New LogFile
        log.writetolog("entering - loadEmpDataGrid()", False, False)
        Dim arylistEmpIdtoDelete As New ArrayList
        For j As Integer = 0 To dgEmployee.SelectedRows.Count - 1 Step 1
            Dim employeeId As Integer = 0
            ' Every selected row contributes an id; a cell that fails to parse adds 0 to the list.
            Integer.TryParse(dgEmployee.SelectedRows(j).Cells("empId").Value.ToString, employeeId)
            arylistEmpIdtoDelete.Add(employeeId)
        Next
        ' Nothing is deleted unless at least one row is selected and the user answers Yes.
        If arylistEmpIdtoDelete.Count > 0 AndAlso MsgBox(convertToSecondryLanguage("1101") & " ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("query")) = MsgBoxResult.Yes Then
            Dim commonData As AppDataHelper = New AppDataHelper
            Try
                commonData.openDatabase("")
                ' All deletions share one transaction and are committed together; if any delete
                ' throws, control leaves the Using before Commit, and disposing the SQLite
                ' transaction rolls back every delete.
                Using myTran As SQLiteTransaction = commonData.con.BeginTransaction
                    Dim mustCommit As Boolean = True
                    For Each empId As Integer In arylistEmpIdtoDelete
                        If mustCommit = True Then
                            commonData.deleteEmployeeWithSalary(empId, False)
                        Else
                            Exit For
                        End If
                    Next
                    If mustCommit Then
                        myTran.Commit()
                    End If
                End Using
            Catch ex As Exception
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                commonData.closeDatabase()
            End Try
            ' The form is cleared and reloaded after the attempt whether the commit happened or
            ' not, so the grid reflects the database.
            Me.clear(True, True, True)
            Me.reloadAll()
        End If
    End Sub

    Private Sub dgEmployee_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgEmployee.MouseDown
        If dgEmployee.RowCount > 0 Then
            ' Saved only while the grid has rows; dgEmployee_CellClick reads it to place the
            ' context menu.
            clickLoc = e.Location
        End If
    End Sub

    Private Sub dgEmployee_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgEmployee.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtSearch.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If dgEmployee.RowCount > 0 Then
                ' Suppressing Enter stops the grid from moving to the next row before the menu
                ' opens at its top-left corner.
                e.SuppressKeyPress = True
                employeeContextMenu.Show(dgEmployee, 0, 0)
            End If
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Alt Then
            e.SuppressKeyPress = True
            empToolStripMenuDelete_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Alt Then
            e.SuppressKeyPress = True
            CreditSalaryToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Also bound to ToolStripButton3; it resets the editor to save mode with an editable employee
    ''' code and shows the editor panel.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripMenuItem.Click, ToolStripButton3.Click
        clear(True, True, True)
        reloadAll()
        cmdSave.Text = "F12: Save"
        txtEmpCode.ReadOnly = False
        SplitContainer1.Panel2Collapsed = False
        SplitContainer1.Panel1Collapsed = True
        txtEmpCode.Focus()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Columns start at 1, so column 0 is never searched; a row becomes visible on its first
        ' non-empty cell that contains the text, and each non-matching non-empty cell before that
        ' hides it. Example: searching "ra" in a row holding "Ravi" matches column 1, so the row
        ' shows and the loop exits. Empty cells are skipped, so a row whose searched cells are all
        ' empty keeps its previous visibility.
        For k As Integer = 0 To dgEmployee.Rows.Count - 1 Step 1
            For j As Integer = 1 To dgEmployee.Columns.Count - 1 Step 1
                If dgEmployee.Rows(k).Cells(j).Value <> "" Then
                    ' InStr returns the 1-based position, or 0 when not found, and that number is
                    ' used as the Boolean; an empty search text returns 1 for any non-empty cell,
                    ' so all such rows reappear.
                    If InStr(dgEmployee.Rows(k).Cells(j).Value.ToString.ToLower, txtSearch.Text.ToLower) Then
                        dgEmployee.Rows(k).Visible = True
                        Exit For
                    Else
                        dgEmployee.Rows(k).Visible = False
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub txtBasicSalary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBasicSalary.KeyDown, cmbSalaryHead.KeyDown
        ' Shift+Enter is tested first because the plain Enter test below would also match it; it
        ' moves focus backwards.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub cmdBrowseImage_Click(sender As Object, e As System.EventArgs) Handles cmdBrowseImage.Click
        Try
            OpenFileDialog1.Filter = "Item Image | *.jpg;*.png;*.jpeg"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim fileName As String = OpenFileDialog1.FileName
            txtEmpImagePath.Text = fileName
            ' The same copy-then-dispose pattern as fillEmpDetails keeps the chosen file unlocked
            ' after the preview loads.
            Using fs As New System.IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                Using img As Image = Image.FromStream(fs)
                    imgEmployeeImage.Image = New Bitmap(img)
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdDeleteImage_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteImage.Click
        txtEmpImagePath.Text = ""
        Try
            imgEmployeeImage.Image = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = False
        SplitContainer1.Panel2Collapsed = True
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Also handles the current-address text boxes, so while the box is checked every edit is
    ''' mirrored into the permanent address; unchecking keeps the copied text but makes it editable
    ''' again.
    ''' </summary>
    Private Sub chkSameAddress_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAddress.CheckedChanged, txtCAdd1.TextChanged, txtCAdd2.TextChanged, txtCAdd3.TextChanged
        If chkSameAddress.Checked = True Then
            txtPAdd1.ReadOnly = True
            txtPAdd2.ReadOnly = True
            txtPAdd3.ReadOnly = True
            txtPAdd1.Text = txtCAdd1.Text
            txtPAdd2.Text = txtCAdd2.Text
            txtPAdd3.Text = txtCAdd3.Text
            txtPAdd1.BackColor = Color.White
            txtPAdd2.BackColor = Color.White
            txtPAdd3.BackColor = Color.White
        Else
            txtPAdd1.ReadOnly = False
            txtPAdd2.ReadOnly = False
            txtPAdd3.ReadOnly = False
        End If
    End Sub

    Private Sub rdoSingle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSingle.CheckedChanged
        ' Runs whenever rdoSingle gains or loses its check, and reads rdoMarried to decide whether
        ' the spouse name field is shown.
        lblSpouceName.Visible = rdoMarried.Checked
        txtSpouceName.Visible = rdoMarried.Checked
    End Sub

    Private Sub CreditSalaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreditSalaryToolStripMenuItem.Click
        If dgEmployee.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim empId As Integer = 0
        Integer.TryParse(dgEmployee.SelectedRows(0).Cells("empId").Value, empId)
        ' The target form's employee and advance flag are set only for a non-zero id; otherwise it
        ' opens with whatever values it already held.
        If empId <> Nothing Then
            frmCreditSalary.empId = empId
            frmCreditSalary.IsAdvanceSalaryGiven = False
        End If
        frmCreditSalary.ShowDialog(Me)
    End Sub

    Private Sub CreditAdvanceSalaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreditAdvanceSalaryToolStripMenuItem.Click
        Dim empId As Integer = 0
        Integer.TryParse(dgEmployee.SelectedRows(0).Cells("empId").Value, empId)
        ' Same as the credit salary handler, but with IsAdvanceSalaryGiven set to True.
        If empId <> Nothing Then
            frmCreditSalary.empId = empId
            frmCreditSalary.IsAdvanceSalaryGiven = True
        End If
        frmCreditSalary.ShowDialog(Me)
    End Sub

    Private Sub SplitContainer1_Panel_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.ClientSizeChanged
        ' Only the panel that is currently shown takes part in tab navigation.
        SplitContainer1.Panel1.TabStop = Not SplitContainer1.Panel1Collapsed
        SplitContainer1.Panel2.TabStop = Not SplitContainer1.Panel2Collapsed
    End Sub

    Private Sub ViewAllSalaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewAllSalaryToolStripMenuItem.Click
        Dim empId As Integer = 0
        ' The other form's Panel1 is collapsed before it opens, and givenEmpIdToLoad tells it
        ' which employee's accounts to load.
        frmDGAllAccountsNew.SplitContainer5.Panel1Collapsed = True
        Integer.TryParse(dgEmployee.SelectedRows(0).Cells("empId").Value, empId)
        frmDGAllAccountsNew.givenEmpIdToLoad = empId
        frmDGAllAccountsNew.ShowDialog(Me)
    End Sub

    Private Sub calDOJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calDOJ.ValueChanged
        ' The Nepali date text is updated only while the main menu's Nepali date option is
        ' checked.
        If frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked Then
            Dim nepaliDateConvertor As New AppNepaliDateConvertor
            txtNepaliDOJ.Text = nepaliDateConvertor.ToBS(Me.calDOJ.Value)
        End If
    End Sub

    Private Sub calDOB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calDOB.ValueChanged
        If frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked Then
            Dim nepaliDateConvertor As New AppNepaliDateConvertor
            txtNepaliDOB.Text = nepaliDateConvertor.ToBS(Me.calDOB.Value)
        End If
    End Sub

    Private Sub txtNepaliDOJ_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDOJ.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Dim dateIsInvalid As Boolean = False
            Dim nepaliDateConvertor As New AppNepaliDateConvertor
            Dim adDate As Date = Date.Now
            ' ToAD reports an unparsable entry through dateIsInvalid; the calendar is still set
            ' from what it returns.
            adDate = nepaliDateConvertor.ToAD(txtNepaliDOJ.Text, dateIsInvalid)
            ' Dates after MaxDate are clamped, and the text is rewritten to the clamped date.
            ' Example: with MaxDate at today, a future entry becomes today. Setting calDOJ.Value
            ' also raises calDOJ_ValueChanged, which can rewrite this text again.
            If calDOJ.MaxDate >= adDate Then
                calDOJ.Value = adDate
            Else
                calDOJ.Value = calDOJ.MaxDate
                txtNepaliDOJ.Text = nepaliDateConvertor.ToBS(Me.calDOJ.Value)
            End If
            ' An invalid entry keeps focus here so it can be corrected; a valid one moves focus
            ' forward.
            If dateIsInvalid = True Then
                txtNepaliDOJ.Focus()
                Exit Sub
            End If

            SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub txtNepaliDOB_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDOB.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Dim dateIsInvalid As Boolean = False
            Dim nepaliDateConvertor As New AppNepaliDateConvertor
            Dim adDate As Date = Date.Now
            ' Same conversion, clamping and focus rules as txtNepaliDOJ_KeyDown, applied to the
            ' date of birth.
            adDate = nepaliDateConvertor.ToAD(txtNepaliDOB.Text, dateIsInvalid)
            If calDOB.MaxDate >= adDate Then
                calDOB.Value = adDate
            Else
                calDOB.Value = calDOB.MaxDate
                txtNepaliDOB.Text = nepaliDateConvertor.ToBS(Me.calDOB.Value)
            End If
            If dateIsInvalid = True Then
                txtNepaliDOB.Focus()
                Exit Sub
            End If

            SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub


End Class
