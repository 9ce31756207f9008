' Manages the salary-breakdown and save side of the employee form. Salary heads are built from the
' entry controls, then added to, replaced in or removed from the shared list arrSalaryBreakUp.
' Every such change calls loadSalaryGridFromArray, which rebuilds dgSalary and the monthly and
' yearly totals from that list. Saving runs checkAllFields and then, inside one SQLite
' transaction, deletes the old record when editing, inserts details, reads the new id, inserts
' salary, remaps the id, swaps the image, and commits only if every step returned True. editEmpId,
' gender and clickLoc are form state shared across these handlers.
Imports System.Data.SQLite

Partial Public Class frmCreateEmployee
    Inherits System.Windows.Forms.Form

#Region "Salary,Personal Info and CMD Bar"
    ''' <summary>
    ''' Adds the head typed in the entry controls to arrSalaryBreakUp. A blank head name aborts with
    ''' a message. If a head with the same name already exists, the user chooses: Yes replaces the
    ''' old entry, No leaves the list unchanged and exits.
    ''' </summary>
    Private Sub cmdAddHead_Click(sender As Object, e As EventArgs) Handles cmdAddHead.Click
        If cmbSalaryHead.Text.Trim = "" Then
            MsgBox(convertToSecondryLanguage("1086") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1086", CreateEmployee_FormCode), _
                   MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
            cmbSalaryHead.Focus()
            Exit Sub
        End If

        Dim salaryBreakUp As New salaryStructure
        Dim percent As New Decimal

        ' TryParse leaves 0 when the text is empty or not a number, so a head can be added with a
        ' zero percent or amount.
        Decimal.TryParse(txtPercentage.Text.Trim, percent)

        Dim amount As New Decimal
        Decimal.TryParse(txtNetHeadAmt.Text.Trim, amount)

        salaryBreakUp.salaryHeadName = cmbSalaryHead.Text.Trim
        salaryBreakUp.isFixed = rdoFixed.Checked
        salaryBreakUp.percent = percent
        salaryBreakUp.amount = amount

        Dim isFound As Boolean = False

        'Check if an entry already exist
        For Each dg As salaryStructure In arrSalaryBreakUp
            ' Names are compared after Trim but case-sensitively, so "HRA" and "hra" are kept as
            ' two separate heads.
            If dg.salaryHeadName = cmbSalaryHead.Text.Trim Then
                If MsgBox(convertToSecondryLanguage("1087") & vbNewLine & _
                          convertToSecondryLanguage("1088") & vbNewLine & _
                          convertToSecondryLanguage("1089"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                          convertToSecondryLanguage("1090")) = MsgBoxResult.Yes Then
                    ' Leaving the loop right after Remove keeps the For Each from continuing over
                    ' a list that has just changed.
                    arrSalaryBreakUp.Remove(dg)
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        'Add entry to the array
        arrSalaryBreakUp.Add(salaryBreakUp)

        loadSalaryGridFromArray()
        ' Only the third group (the head entry controls) is cleared, because the first two
        ' arguments are False; basic salary and the list are kept.
        clear(False, False)
        cmbSalaryHead.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds dgSalary from arrSalaryBreakUp and recalculates the totals. The monthly figure is
    ''' basic salary plus the sum of all head amounts, and yearly is monthly × 12. For example,
    ''' basic 10000 with heads of 4000 and 1500 gives 15500 monthly and 186000 yearly.
    ''' </summary>
    Private Sub loadSalaryGridFromArray()
        dgSalary.Rows.Clear()

        Dim cnt As Integer = 0
        Dim empNetAmt As New Decimal
        Decimal.TryParse(txtBasicSalary.Text.Trim, empNetAmt)

        For Each dg As salaryStructure In arrSalaryBreakUp
            ' Rows.Add returns the index of the new row, and that index is used to fill its cells.
            cnt = dgSalary.Rows.Add
            dgSalary.Rows(cnt).Cells("salaryHead").Value = dg.salaryHeadName.ToString
            ' Fixed heads show "N/A" here. The Delete and Edit handlers later read this text back
            ' to recover isFixed.
            dgSalary.Rows(cnt).Cells("headPercent").Value = IIf(dg.isFixed, "N/A", dg.percent.ToString)
            dgSalary.Rows(cnt).Cells("headAmt").Value = dg.amount.ToString

            'Add amount
            empNetAmt += dg.amount
        Next

        lblMonthlySalary.Text = empNetAmt.ToString("n", cur) & " " & frmNewMainMenu.txtCurrencySymbol.Text
        lblYearlySalary.Text = (empNetAmt * 12).ToString("n", cur) & " " & frmNewMainMenu.txtCurrencySymbol.Text

    End Sub
    ''' <summary>
    ''' For a variable head, fills the amount as percent of basic salary. For example, 40 and 10000
    ''' give 4000. Unparsable text counts as 0, so clearing the percent box writes "0" into the
    ''' amount.
    ''' </summary>
    Private Sub txtPercentage_TextChanged(sender As Object, e As EventArgs) Handles txtPercentage.TextChanged
        Dim headPercent As New Decimal
        Dim empNetAmt As New Decimal

        Decimal.TryParse(txtPercentage.Text.Trim, headPercent)
        Decimal.TryParse(txtBasicSalary.Text.Trim, empNetAmt)

        txtNetHeadAmt.Text = ((headPercent * empNetAmt) / 100).ToString

    End Sub
    ''' <summary>
    ''' Switches the entry controls between modes. In fixed mode the percent is hidden and the
    ''' amount is typed by hand. In variable mode the percent is shown and the amount is read-only,
    ''' computed by txtPercentage_TextChanged.
    ''' </summary>
    Private Sub rdoFixed_CheckedChanged(sender As Object, e As EventArgs) Handles rdoFixed.CheckedChanged
        txtPercentage.Visible = rdoVariable.Checked
        lblPercentage.Visible = rdoVariable.Checked
        txtNetHeadAmt.ReadOnly = rdoVariable.Checked
        If rdoVariable.Checked Then txtNetHeadAmt.BackColor = Color.White
        ' Clearing the percent also fires txtPercentage_TextChanged, which resets the amount box
        ' to 0 whenever the mode changes.
        txtPercentage.Text = ""
    End Sub
    ''' <summary>
    ''' Clears three independent groups of controls. All three default to True. The salary group and
    ''' the head group overlap on the head entry controls.
    ''' </summary>
    Private Sub clear(Optional ByVal clearEmpPersonalDetails As Boolean = True, Optional ByVal clearEmpSalary As Boolean = True, Optional ByVal clearEmpSalaryHead As Boolean = True)
        If clearEmpPersonalDetails = True Then
            txtEmpCode.Text = ""
            txtEmpName.Text = ""
            rdoMale.Checked = True
            cmbStateName.Text = ""
            txtPincode.Text = ""
            txtCAdd1.Text = ""
            txtCAdd2.Text = ""
            txtCAdd3.Text = ""
            txtPAdd1.Text = ""
            txtPAdd2.Text = ""
            txtPAdd3.Text = ""
            txtPhoneNumber.Text = ""
            txtEmailId.Text = ""
            cmbDepartment.Text = ""
            cmbDesignation.Text = ""
            calDOB.Value = Date.Today
            calDOJ.Value = Date.Today
            txtFatherName.Text = ""
            txtMotherName.Text = ""
            txtPAN.Text = ""
            txtAadhaar.Text = ""
            cmbBankName.Text = ""
            txtAccountNumber.Text = ""
            txtIfscCode.Text = ""
            txtBranch.Text = ""
            imgEmployeeImage.Image = Nothing
            chkSameAddress.Checked = False
            rdoSingle.Checked = True
            txtSpouceName.Text = ""

            ' editEmpId 0 puts the form back into new-employee mode. cmdSave_Click and
            ' checkEmpCodeExistance both branch on this value.
            editEmpId = 0
        End If

        If clearEmpSalary = True Then
            txtBasicSalary.Text = ""
            cmbSalaryHead.Text = ""
            ' Setting rdoVariable can fire rdoFixed_CheckedChanged, which restores variable-mode
            ' visibility for the entry controls.
            rdoVariable.Checked = True
            txtPercentage.Text = ""
            txtNetHeadAmt.Text = ""
            dgSalary.Rows.Clear()
            arrSalaryBreakUp.Clear()
            lblMonthlySalary.Text = 0.ToString("n", cur) & " " & frmNewMainMenu.txtCurrencySymbol.Text
            lblYearlySalary.Text = 0.ToString("n", cur) & " " & frmNewMainMenu.txtCurrencySymbol.Text
        End If
        If clearEmpSalaryHead = True Then
            cmbSalaryHead.Text = ""
            rdoVariable.Checked = True
            txtPercentage.Text = ""
            txtNetHeadAmt.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A header click has RowIndex -1 and is ignored. Otherwise the context menu opens at clickLoc,
    ''' the point saved by dgSalary_MouseDown, which runs before the click.
    ''' </summary>
    Private Sub dgSalary_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgSalary.CellClick
        If e.RowIndex = -1 Then Exit Sub
        If dgSalary.RowCount > 0 Then
            salaryContextMenu.Show(dgSalary, clickLoc)
        End If
    End Sub
    ''' <summary>
    ''' Escape moves focus to the Add button. Enter opens the row menu at the grid's top-left
    ''' corner. Alt+D is swallowed.
    ''' </summary>
    Private Sub dgSalary_KeyDown(sender As Object, e As KeyEventArgs) Handles dgSalary.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdAddHead.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If dgSalary.RowCount > 0 Then
                ' Suppressing the key press stops the grid from also handling Enter as a move to
                ' the next row.
                e.SuppressKeyPress = True
                salaryContextMenu.Show(dgSalary, 0, 0)
            End If
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Alt Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub dgSalary_MouseDown(sender As Object, e As MouseEventArgs) Handles dgSalary.MouseDown
        If dgSalary.RowCount > 0 Then
            ' Saves the mouse position so that dgSalary_CellClick can place the context menu where
            ' the user clicked.
            clickLoc = e.Location
        End If
    End Sub
    ''' <summary>
    ''' Deletes each selected head by rebuilding a salaryStructure from the row's cell text and
    ''' removing the matching item from arrSalaryBreakUp. Removal depends on the rebuilt item
    ''' comparing equal to the stored one, so all four fields must survive the trip through the grid
    ''' text. The grid is rebuilt only after the loop, so row indexes stay valid while it runs.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If dgSalary.SelectedRows.Count > 0 Then
            For i As Integer = 0 To dgSalary.SelectedRows.Count - 1
                Dim dg As New salaryStructure
                Dim rowIndex As Integer = dgSalary.SelectedRows(i).Index
                dg.salaryHeadName = dgSalary.Rows(rowIndex).Cells("salaryHead").Value.ToString
                dg.isFixed = IIf(dgSalary.Rows(rowIndex).Cells("headPercent").Value.ToString = "N/A", True, False)
                ' For a fixed head the cell holds "N/A", which fails to parse and leaves the
                ' percent at 0.
                Decimal.TryParse(dgSalary.Rows(rowIndex).Cells("headPercent").Value.ToString, dg.percent)
                Decimal.TryParse(dgSalary.Rows(rowIndex).Cells("headAmt").Value.ToString, dg.amount)
                arrSalaryBreakUp.Remove(dg)
            Next
            loadSalaryGridFromArray()
        End If
    End Sub
    ''' <summary>
    ''' Edit works on exactly one selected row; otherwise a message is shown. The head is copied
    ''' back into the entry controls and removed from the list. Pressing Add again re-inserts it, at
    ''' the end of the list.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        If dgSalary.SelectedRows.Count > 0 Then
            If dgSalary.SelectedRows.Count <> 1 Then
                MsgBox(convertToSecondryLanguage("1091") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1091", CreateEmployee_FormCode), _
                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                Exit Sub
            End If

            Dim dg As New salaryStructure
            Dim rowIndex As Integer = dgSalary.SelectedRows(0).Index
            dg.salaryHeadName = dgSalary.Rows(rowIndex).Cells("salaryHead").Value.ToString
            dg.isFixed = IIf(dgSalary.Rows(rowIndex).Cells("headPercent").Value.ToString = "N/A", True, False)
            Decimal.TryParse(dgSalary.Rows(rowIndex).Cells("headPercent").Value.ToString, dg.percent)
            Decimal.TryParse(dgSalary.Rows(rowIndex).Cells("headAmt").Value.ToString, dg.amount)

            cmbSalaryHead.Text = dg.salaryHeadName.ToString
            ' The mode is set before the percent text. This order matters because a mode change
            ' clears txtPercentage, which would otherwise erase the loaded value.
            rdoFixed.Checked = dg.isFixed
            txtPercentage.Text = dg.percent.ToString
            ' Setting the percent fired a recalculation of the amount. Writing the stored amount
            ' afterwards restores the saved figure.
            txtNetHeadAmt.Text = dg.amount.ToString

            arrSalaryBreakUp.Remove(dg)
            loadSalaryGridFromArray()

            cmbSalaryHead.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps variable heads in step with basic salary. Each one is recomputed as basic × percent /
    ''' 100; for example, a basic of 20000 with 40% gives 8000. Only heads whose amount actually
    ''' changes are replaced, and fixed heads are never touched. Blank text exits without refreshing
    ''' the grid or totals.
    ''' </summary>
    Private Sub txtBasicSalary_TextChanged(sender As Object, e As EventArgs) Handles txtBasicSalary.TextChanged
        If txtBasicSalary.Text.Trim = "" Then Exit Sub
        If arrSalaryBreakUp.Count <= 0 Then
            ' With no heads in the list, only the totals need refreshing, and they then equal the
            ' basic salary.
            loadSalaryGridFromArray()
            Exit Sub
        End If
        Dim basicSal As New Decimal
        Decimal.TryParse(txtBasicSalary.Text.Trim, basicSal)

        For i As Integer = 0 To arrSalaryBreakUp.Count - 1
            If arrSalaryBreakUp(i).isFixed = False Then
                Dim newAmount As Decimal = ((basicSal * arrSalaryBreakUp(i).percent) / 100)
                If arrSalaryBreakUp(i).amount <> newAmount Then
                    Dim sal As New salaryStructure
                    sal.amount = newAmount
                    sal.percent = arrSalaryBreakUp(i).percent
                    sal.isFixed = arrSalaryBreakUp(i).isFixed
                    sal.salaryHeadName = arrSalaryBreakUp(i).salaryHeadName
                    ' The element at index i is replaced by a newly built item carrying the new
                    ' amount. The name, percent and mode are copied over unchanged.
                    arrSalaryBreakUp(i) = sal
                End If
            End If
        Next
        loadSalaryGridFromArray()
    End Sub
    Private Sub rdoMale_CheckedChanged(sender As Object, e As EventArgs) Handles rdoMale.CheckedChanged
        ' gender is the value later passed to insertEmployeeDetails. Each radio button sets it
        ' only when it becomes checked.
        If rdoMale.Checked = True Then gender = "Male"
    End Sub
    Private Sub rdoFemale_CheckedChanged(sender As Object, e As EventArgs) Handles rdoFemale.CheckedChanged
        If rdoFemale.Checked = True Then gender = "Female"
    End Sub
    Private Sub rdoOther_CheckedChanged(sender As Object, e As EventArgs) Handles rdoOther.CheckedChanged
        If rdoOther.Checked = True Then gender = "Other"
    End Sub
    ''' <summary>
    ''' For any non-empty country other than India (compared case-insensitively), hides the state
    ''' field and moves the pin code into its place, relabelled "Zip-Code". Otherwise the saved
    ''' positions and size are restored. Nothing moves until isFormInitiallized is True.
    ''' </summary>
    Private Sub cmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountry.SelectedIndexChanged
        If cmbCountry.Text.Trim <> "" AndAlso cmbCountry.Text.Trim.ToLower <> "india" AndAlso isFormInitiallized = True Then
            lblState.Visible = False
            lblPincode.Location = lblState.Location
            lblPincode.Text = "Zip-Code"
            cmbStateName.Visible = False
            txtPincode.Location = cmbStateName.Location
            txtPincode.Size = txtEmpName.Size

        ElseIf isFormInitiallized = True Then
            lblState.Visible = True
            lblPincode.Location = pincodeLblLoc
            lblPincode.Text = "Pin Code"
            cmbStateName.Visible = True
            txtPincode.Location = pincodeTxtLoc
            txtPincode.Size = pincodetxtSize

        End If
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click, SaveToolStripMenuItem.Click
        ' Saving is ignored while the detail panel is collapsed, that is, while the employee list
        ' is showing.
        If SplitContainer1.Panel2Collapsed = True Then Exit Sub

        Dim objLogFile As New LogFile

        ' If the company file is missing, the form closes with a Cancel result and nothing is
        ' saved.
        If checkCompanyFileExists() = False Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        'check all fields
        Dim flgErrs As Boolean = checkAllFields()
        ' In edit mode, a successful validation still needs the user to confirm the overwrite.
        ' Answering No skips the save.
        If editEmpId <> 0 AndAlso flgErrs = True Then
            If MsgBox(convertToSecondryLanguage("1092"), _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.No Then
                flgErrs = False
            End If
        End If

        If flgErrs = True Then
            'use single sqlite instance
            Dim objOpenDatabase As New AppDataHelper
            Try
                objOpenDatabase.openDatabase("")
                ' All the helper calls below go through objOpenDatabase, whose connection owns
                ' this transaction. Each call's True/False result is chained through flgErrs, so
                ' the first False stops every later step.
                Using tran = objOpenDatabase.con.BeginTransaction
                    'Delete earlier salary structure if in edit mode
                    If editEmpId <> 0 AndAlso flgErrs = True Then flgErrs = objOpenDatabase.deleteEmployeeWithSalary(editEmpId, True)

                    If flgErrs = True Then
                        flgErrs = objOpenDatabase.insertEmployeeDetails(Trim(txtEmpCode.Text), Trim(txtEmpName.Text), gender, Trim(cmbCountry.Text), _
                                                                        Trim(cmbStateName.Text), Trim(txtPincode.Text), Trim(txtCAdd1.Text), Trim(txtCAdd2.Text), Trim(txtCAdd3.Text), _
                                                                        Trim(txtPhoneNumber.Text), Trim(txtEmailId.Text), Trim(cmbDepartment.Text), Trim(cmbDesignation.Text), _
                                                                        calDOB.Value, calDOJ.Value, Trim(txtFatherName.Text), Trim(txtAadhaar.Text), Trim(txtPAN.Text), _
                                                                        IIf(rdoMarried.Checked, "Married", "Single"), Trim(cmbBankName.Text), Trim(txtAccountNumber.Text), _
                                                                        Trim(txtIfscCode.Text), Trim(txtBranch.Text), Trim(txtPAdd1.Text), Trim(txtPAdd2.Text), Trim(txtPAdd3.Text), _
                                                                        Trim(txtMotherName.Text), Trim(txtSpouceName.Text))
                    End If

                    Dim empId As Integer = 0

                    'Add new
                    If flgErrs = True Then empId = objOpenDatabase.getMaxEmpID()

                    If flgErrs = True Then
                        Dim empNetAmt As New Decimal
                        Decimal.TryParse(txtBasicSalary.Text.Trim, empNetAmt)
                        flgErrs = objOpenDatabase.insertSalaryDetails(empId, empNetAmt, arrSalaryBreakUp)
                    End If


                    '2.Re-map the empId in database in case of edit empId remap too
                    If editEmpId <> 0 AndAlso flgErrs = True Then flgErrs = objOpenDatabase.updateEmpIdAfterEdit(editEmpId, empId)

                    '3. Image
                    If flgErrs = True Then
                        Dim cDocPath As String = ""
                        ' The image key follows the pattern "empId_" plus the id. In edit mode the
                        ' old id is used, because the record has just been remapped to it; editing
                        ' employee 7 gives "empId_7".
                        If editEmpId = 0 Then cDocPath = "empId_" & empId.ToString Else cDocPath = "empId_" & editEmpId.ToString
                        Dim imgPath As String = ""

                        Dim valuesToReturn As Object() = objOpenDatabase.fetchReferenceDoc(cDocPath, True)
                        Dim existingFilePath As String = CStr(valuesToReturn(0))
                        Dim isLink As Integer = CInt(valuesToReturn(1))
                        Dim newFilePath As String = txtEmpImagePath.Text

                        ' The stored image is replaced when its path differs from the one in the
                        ' form, or when isLink is 3. Otherwise the existing image is kept.
                        If CStr(existingFilePath) <> CStr(newFilePath) OrElse isLink = 3 Then
                            'Delete existing image
                            objOpenDatabase.deleteReferenceDoc(cDocPath, existingFilePath, isLink)
                            'add new image
                            imgPath = objOpenDatabase.addReferenceDoc(cDocPath, newFilePath, False)
                        End If

                    End If

                    '3. All success toast msg
                    If flgErrs = True Then
                        ' Commit happens only when every step above returned True. The bank-name
                        ' list and settings are updated afterwards, outside the transaction.
                        tran.Commit()

                        'Update bank name list
                        Dim bankNameNew As String = Trim(cmbBankName.Text)
                        ' A bank name typed that is not already in the combo is appended to the
                        ' saved list, so it is offered next time.
                        If cmbBankName.Items.Contains(bankNameNew) = False Then
                            bankNameListCollection.Add(bankNameNew)
                            My.Settings.BankNameList = bankNameListCollection
                            My.Settings.Save()
                        End If

                        If editEmpId <> 0 Then
                            MsgBox(convertToSecondryLanguage("1093"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _msgBoxOperationSuccess)
                        Else
                            MsgBox(convertToSecondryLanguage("1094"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _msgBoxOperationSuccess)
                        End If

                        ' After a successful save the form is reset to new-employee mode, data is
                        ' reloaded, and the employee list is shown again.
                        clear(True, True, True)
                        reloadAll()
                        SplitContainer1.Panel2Collapsed = True
                        SplitContainer1.Panel1Collapsed = False
                        txtSearch.Focus()
                    Else
                        ' Any step that returned False undoes every database change made in this
                        ' transaction.
                        tran.Rollback()
                    End If
                End Using

            Catch ex As Exception
                ' An exception skips both Commit and Rollback. It is only logged, and leaving the
                ' Using block disposes the uncommitted transaction.
                objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")

            Finally
                ' The connection is closed on every path, including after an exception.
                objOpenDatabase.closeDatabase()

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Checks the required fields in order and stops at the first empty one, with a message and
    ''' focus on that field. Only when code, name, country and phone are all filled does the
    ''' duplicate-code check run.
    ''' </summary>
    Private Function checkAllFields() As Boolean
        Dim flgSuccess As Boolean = True

        If Trim(txtEmpCode.Text) = "" Then
            MsgBox(convertToSecondryLanguage("1095") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1095", CreateEmployee_FormCode), _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
            txtEmpCode.Focus()
            flgSuccess = False
        ElseIf Trim(txtEmpName.Text) = "" Then
            MsgBox(convertToSecondryLanguage("1096") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1096", CreateEmployee_FormCode), _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
            txtEmpName.Focus()
            flgSuccess = False
        ElseIf Trim(cmbCountry.Text) = "" Then
            MsgBox(convertToSecondryLanguage("1097") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1097", CreateEmployee_FormCode), _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
            cmbCountry.Focus()
            flgSuccess = False
        ElseIf Trim(txtPhoneNumber.Text) = "" Then
            MsgBox(convertToSecondryLanguage("1098") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1098", CreateEmployee_FormCode), _
                  MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
            txtPhoneNumber.Focus()
            flgSuccess = False
        Else
            'check for existing empCode if different from earlier 
            flgSuccess = checkEmpCodeExistance()
        End If

        Return flgSuccess
    End Function
    ''' <summary>
    ''' Checks the entered code against the codes loaded in dgEmployee, not the database. The
    ''' comparison is trimmed and case-insensitive. A matching row is accepted only if its empId
    ''' equals editEmpId. For example, when editing id 7 with code "E01", row 7 passes, but row 9
    ''' holding "e01 " fails.
    ''' </summary>
    Private Function checkEmpCodeExistance()
        If dgEmployee.Rows.Count > 0 Then
            For Each dg As DataGridViewRow In dgEmployee.Rows
                If Trim(dg.Cells("empCode").Value.ToString.ToLower) = Trim(txtEmpCode.Text.ToString.ToLower) Then
                    Dim dgEmpId As Integer = 0
                    Integer.TryParse(dg.Cells("empId").Value.ToString, dgEmpId)
                    If dgEmpId <> editEmpId Then
                        MsgBox(convertToSecondryLanguage("1099") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1099", CreateEmployee_FormCode), _
                               MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                        txtEmpCode.Focus()
                        Return False
                    End If
                End If
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills dgEmployee with every row returned by getEmployeeDetails(0), copying each column as
    ''' text. This grid is the source checkEmpCodeExistance searches for duplicate codes.
    ''' </summary>
    Private Sub loadEmpDataGrid()
        Dim objLogFile As New LogFile
        objLogFile.writetolog("entering - loadEmpDataGrid()", False, False)

        Dim objOpenDatabase As New AppDataHelper
        Dim dr As SQLiteDataReader = Nothing
        Try
            objOpenDatabase.openDatabase("")
            dr = objOpenDatabase.getEmployeeDetails(0)
            dgEmployee.Rows.Clear()
            Dim rowIndex As Integer = 0
            While dr.Read
                rowIndex = dgEmployee.Rows.Add()
                dgEmployee.Rows(rowIndex).Cells("empId").Value = dr.Item("empId").ToString
                dgEmployee.Rows(rowIndex).Cells("empCode").Value = dr.Item("empCode").ToString
                dgEmployee.Rows(rowIndex).Cells("empName").Value = dr.Item("empName").ToString
                dgEmployee.Rows(rowIndex).Cells("designation").Value = dr.Item("Designation").ToString
                dgEmployee.Rows(rowIndex).Cells("dgGender").Value = dr.Item("gender").ToString
                dgEmployee.Rows(rowIndex).Cells("dgCountry").Value = dr.Item("country").ToString
                dgEmployee.Rows(rowIndex).Cells("dgState").Value = dr.Item("state").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPincode").Value = dr.Item("pincode").ToString
                dgEmployee.Rows(rowIndex).Cells("dgCAdd1").Value = dr.Item("cAdd1").ToString
                dgEmployee.Rows(rowIndex).Cells("dgCAdd2").Value = dr.Item("cAdd2").ToString
                dgEmployee.Rows(rowIndex).Cells("dgCAdd3").Value = dr.Item("cAdd3").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPhone").Value = dr.Item("phone").ToString
                dgEmployee.Rows(rowIndex).Cells("dgEmail").Value = dr.Item("email").ToString
                dgEmployee.Rows(rowIndex).Cells("dgDepartment").Value = dr.Item("department").ToString
                dgEmployee.Rows(rowIndex).Cells("dgDOB").Value = dr.Item("DOB").ToString
                dgEmployee.Rows(rowIndex).Cells("dgDOJ").Value = dr.Item("DOJ").ToString
                dgEmployee.Rows(rowIndex).Cells("dgFatherName").Value = dr.Item("fatherName").ToString
                dgEmployee.Rows(rowIndex).Cells("dgAadhaar").Value = dr.Item("aadhaar").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPAN").Value = dr.Item("PAN").ToString
                dgEmployee.Rows(rowIndex).Cells("dgMaritalStatus").Value = dr.Item("maritalStatus").ToString
                dgEmployee.Rows(rowIndex).Cells("dgBankName").Value = dr.Item("bankName").ToString
                dgEmployee.Rows(rowIndex).Cells("dgAccountNo").Value = dr.Item("accNumber").ToString
                dgEmployee.Rows(rowIndex).Cells("dgIfscCode").Value = dr.Item("ifscCode").ToString
                dgEmployee.Rows(rowIndex).Cells("dgBranch").Value = dr.Item("branchName").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPAdd1").Value = dr.Item("pAdd1").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPAdd2").Value = dr.Item("pAdd2").ToString
                dgEmployee.Rows(rowIndex).Cells("dgPAdd3").Value = dr.Item("pAdd3").ToString
                dgEmployee.Rows(rowIndex).Cells("dgMotherName").Value = dr.Item("motherName").ToString
                dgEmployee.Rows(rowIndex).Cells("dgSpouceName").Value = dr.Item("spouceName").ToString
            End While
        Catch ex As Exception
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            ' The reader is closed before its connection. The Nothing check covers a failure
            ' before the reader was created.
            If dr IsNot Nothing Then dr.Close()
            objOpenDatabase.closeDatabase()

        End Try

    End Sub
    ''' <summary>
    ''' When the detail panel is showing, Exit only switches back to the employee list. From the
    ''' list, it closes the form with a Cancel result.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, quitToolbarButton.Click
        If SplitContainer1.Panel1Collapsed = True Then
            SplitContainer1.Panel1Collapsed = False
            SplitContainer1.Panel2Collapsed = True
        Else
            Dim objLogFile As New LogFile
            objLogFile.writetolog("entering - cmdCancel_Click()", False, False)

            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()

            objLogFile.writetolog("exiting - cmdCancel_Click()", False, False)
        End If
    End Sub
#End Region

End Class
