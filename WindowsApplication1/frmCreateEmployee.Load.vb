' Prepares the employee-entry form when it opens and gives its input controls shared focus and
' Enter-key behaviour. The Load handler first checks permissions and tears the form down if access
' is refused. Otherwise it fills the country list, reads the GST flag, lays out the address fields
' for the configured country, and sets up the date pickers for the optional Nepali date display.
' It then runs reloadAll, clear and the language conversion. Each list loader opens and closes its
' own database connection in Try/Finally, and shows a localized error box instead of letting an
' exception escape.
Imports System.Data.SQLite
Imports System.Collections.Specialized

Partial Public Class frmCreateEmployee
    Inherits System.Windows.Forms.Form

    Private Sub frmCreateEmployee_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Every control in this list sends its focus loss to the shared controlLostFocus helper. A new
    ''' input control gets the same behaviour only if it is added to this Handles list.
    ''' </summary>
    Private Sub control_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpName.LostFocus, txtCAdd3.LostFocus, txtCAdd2.LostFocus, txtCAdd1.LostFocus, txtPincode.LostFocus, cmbCountry.LostFocus, cmbStateName.LostFocus, rdoOther.LostFocus, rdoMale.LostFocus, rdoFemale.LostFocus, txtEmailId.LostFocus, txtPhoneNumber.LostFocus, txtEmpCode.LostFocus, cmbDesignation.LostFocus, cmbDepartment.LostFocus, cmbSalaryHead.LostFocus, rdoFixed.LostFocus, rdoVariable.LostFocus, txtBasicSalary.LostFocus, txtNetHeadAmt.LostFocus, txtPercentage.LostFocus, txtSearch.LostFocus, cmbBankName.LostFocus, calDOB.LostFocus, calDOJ.LostFocus, rdoSingle.LostFocus, rdoMarried.LostFocus, txtFatherName.LostFocus, txtAadhaar.LostFocus, txtPAN.LostFocus, txtBranch.LostFocus, txtIfscCode.LostFocus, txtAccountNumber.LostFocus, chkSameAddress.LostFocus, txtPAdd3.LostFocus, txtPAdd2.LostFocus, txtPAdd1.LostFocus, txtSpouceName.LostFocus, txtMotherName.LostFocus, txtNepaliDOJ.LostFocus, txtNepaliDOB.LostFocus
        controlLostFocus(sender)
    End Sub

    ''' <summary>
    ''' Mirrors the LostFocus list above, so a control added to one list should normally be added to
    ''' the other.
    ''' </summary>
    Private Sub control_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpName.GotFocus, txtCAdd3.GotFocus, txtCAdd2.GotFocus, txtCAdd1.GotFocus, txtPincode.GotFocus, cmbCountry.GotFocus, cmbStateName.GotFocus, rdoOther.GotFocus, rdoMale.GotFocus, rdoFemale.GotFocus, txtEmailId.GotFocus, txtPhoneNumber.GotFocus, txtEmpCode.GotFocus, cmbDesignation.GotFocus, cmbDepartment.GotFocus, cmbSalaryHead.GotFocus, rdoFixed.GotFocus, rdoVariable.GotFocus, txtBasicSalary.GotFocus, txtNetHeadAmt.GotFocus, txtPercentage.GotFocus, txtSearch.GotFocus, cmbBankName.GotFocus, calDOB.GotFocus, calDOJ.GotFocus, rdoSingle.GotFocus, rdoMarried.GotFocus, txtFatherName.GotFocus, txtAadhaar.GotFocus, txtPAN.GotFocus, txtBranch.GotFocus, txtIfscCode.GotFocus, txtAccountNumber.GotFocus, chkSameAddress.GotFocus, txtPAdd3.GotFocus, txtPAdd2.GotFocus, txtPAdd1.GotFocus, txtSpouceName.GotFocus, txtMotherName.GotFocus, txtNepaliDOJ.GotFocus, txtNepaliDOB.GotFocus
        controlGotFocus(sender)
    End Sub

    'grid
    Private Sub dgSalary_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSalary.GotFocus
        ' While a grid has focus, its selected cells turn yellow with black text, so the active
        ' grid stands out from the other one.
        dgSalary.DefaultCellStyle.SelectionBackColor = Color.Yellow
        dgSalary.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub
    Private Sub dgEmployee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgEmployee.GotFocus
        dgEmployee.DefaultCellStyle.SelectionBackColor = Color.Yellow
        dgEmployee.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub

    Private Sub dgSalary_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSalary.LostFocus
        ' Restores the usual blue (51, 153, 255) selection with white text once focus leaves the
        ' grid.
        dgSalary.DefaultCellStyle.SelectionBackColor = Color.FromArgb(51, 153, 255)
        dgSalary.DefaultCellStyle.SelectionForeColor = Color.White
    End Sub
    Private Sub dgEmployee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgEmployee.LostFocus
        dgEmployee.DefaultCellStyle.SelectionBackColor = Color.FromArgb(51, 153, 255)
        dgEmployee.DefaultCellStyle.SelectionForeColor = Color.White
    End Sub
    ''' <summary>
    ''' cmbSalaryHead, txtBasicSalary, txtNepaliDOJ and txtNepaliDOB are absent from this list, so
    ''' Enter on them does not move focus through this handler.
    ''' </summary>
    Private Sub control_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmpName.KeyDown, txtCAdd3.KeyDown, txtCAdd2.KeyDown, txtCAdd1.KeyDown, txtPincode.KeyDown, cmbCountry.KeyDown, cmbStateName.KeyDown, rdoOther.KeyDown, rdoMale.KeyDown, rdoFemale.KeyDown, txtEmailId.KeyDown, txtPhoneNumber.KeyDown, txtEmpCode.KeyDown, cmbDesignation.KeyDown, cmbDepartment.KeyDown, rdoFixed.KeyDown, rdoVariable.KeyDown, txtNetHeadAmt.KeyDown, txtPercentage.KeyDown, txtSearch.KeyDown, cmbBankName.KeyDown, calDOB.KeyDown, calDOJ.KeyDown, rdoSingle.KeyDown, rdoMarried.KeyDown, txtFatherName.KeyDown, txtAadhaar.KeyDown, txtPAN.KeyDown, txtBranch.KeyDown, txtIfscCode.KeyDown, txtAccountNumber.KeyDown, chkSameAddress.KeyDown, txtPAdd3.KeyDown, txtPAdd2.KeyDown, txtPAdd1.KeyDown, txtSpouceName.KeyDown, txtMotherName.KeyDown
        ' Modifiers must equal exactly Shift to move backward. For Ctrl+Shift+Enter the modifiers
        ' are Shift or Control, which is not equal to Shift, so that case falls to the forward
        ' branch.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' The arguments are: move forward, tab stops only, search nested controls, and wrap
            ' from the last control back to the first.
            Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub frmCreateEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On refusal the rest of the setup is skipped. Dispose is queued with BeginInvoke so it
        ' runs after this Load handler has returned, not in the middle of it.
        If Not checkPermisions(Me.Name, "", "", "", True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else

            Dim objCmgr As New AppCountryDetails.CountryDetails
            Dim coUntriesArray As ArrayList = objCmgr.getCountryList()
            cmbCountry.DataSource = coUntriesArray
            ' Keeps the saved country only if the loaded list contains it. Otherwise the box is
            ' left blank.
            cmbCountry.Text = IIf(cmbCountry.Items.Contains(My.Settings.Country), My.Settings.Country, "")  'selected the company country as selected country

            Dim objDH As New AppDataHelper
            Try
                ' If opening the database or reading the flag fails, isGstIndiaOn keeps its
                ' previous value. closeDatabase still runs in Finally, even after a failed open.
                objDH.openDatabase("")
                isGstIndiaOn = objDH.isGSTIndiaOn()
            Catch ex As Exception
                MsgBox(convertToSecondryLanguage("1056") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1056", CreateEmployee_FormCode), MsgBoxStyle.Critical, _msgBoxOperationFailed)
            Finally
                objDH.closeDatabase()
            End Try


            'added pincode lables locations positions, for future use
            pincodeTxtLoc = txtPincode.Location
            ' These positions are captured before the country check below moves and resizes the
            ' pincode controls.
            pincodeLblLoc = lblPincode.Location
            pincodetxtSize = txtPincode.Size

            isFormInitiallized = True


            ' Any non-empty country other than India, compared case-insensitively, hides the state
            ' field and moves the pincode box into its place. For example, "INDIA" lowercases to
            ' "india" and keeps the state field, while "Nepal" hides it. An empty setting also
            ' keeps the India-style layout.
            If My.Settings.Country <> "" AndAlso My.Settings.Country.ToLower <> "india" Then
                lblState.Visible = False
                lblPincode.Location = lblState.Location
                lblPincode.Text = convertToSecondryLanguage("zip-code")

                cmbStateName.Visible = False
                txtPincode.Location = cmbStateName.Location
                txtPincode.Size = txtEmpName.Size
            End If

            ' Neither date can be set later than today.
            calDOJ.MaxDate = Date.Today
            calDOB.MaxDate = Date.Today

            'by default hididng the nepali date controll
            txtNepaliDOJ.Visible = False
            ' The default is a long-format picker 305 wide. The block below overrides this when
            ' the main menu's Nepali date option is checked.
            calDOJ.Format = DateTimePickerFormat.Long
            calDOJ.Width = 305

            'by default hididng the nepali date controll
            txtNepaliDOB.Visible = False
            calDOB.Format = DateTimePickerFormat.Long
            calDOB.Width = 305

            ' In Nepali mode the pickers shrink to 175 so the Nepali text box fits beside each
            ' one. The pickers use the date format chosen in the main menu.
            If frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked = True Then
                txtNepaliDOJ.Visible = True
                calDOJ.Format = DateTimePickerFormat.Custom
                calDOJ.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
                calDOJ.Width = 175

                txtNepaliDOB.Visible = True
                calDOB.Format = DateTimePickerFormat.Custom
                calDOB.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
                calDOB.Width = 175
            End If


            ' The lists are filled before clear resets the fields, and only panel 1 of the split
            ' container is left showing. Translation runs last, after all labels and menu items
            ' are in place.
            reloadAll()
            clear(True, True, True)
            SplitContainer1.Panel2Collapsed = True
            SplitContainer1.Panel1Collapsed = False

            loadControlsLanguage(Me)
            convertForContextMenuItems(salaryContextMenu)
            convertForContextMenuItems(employeeContextMenu)
        End If
    End Sub
    Private Sub reloadAll()
        loadEmpDataGrid()
        loadSalaryHeads()
        ' The salary break-up list starts empty on every reload.
        arrSalaryBreakUp = New ArrayList
        loadDepartment()
        loadDesignation()

        'load banks
        loadBanks()
    End Sub



    'load bank names global settings variable
    Private Sub loadBanks()

        'load banks
        bankNameListCollection = My.Settings.BankNameList
        ' The combo is cleared first so repeated calls do not duplicate banks. An empty saved
        ' collection leaves the combo empty.
        cmbBankName.Items.Clear()
        Dim bnk As StringEnumerator, s As String
        bnk = bankNameListCollection.GetEnumerator
        While bnk.MoveNext
            s = bnk.Current
            cmbBankName.Items.Add(s)
        End While
    End Sub

    'loading salary heads(string combox)
    Private Sub loadSalaryHeads()
        Dim objDH As New AppDataHelper
        Try
            Dim arrHeads As New ArrayList
            objDH.openDatabase("")
            Dim objRdr As SQLiteDataReader = Nothing

            ' Heads come from existing salary rows. Blank heads are skipped, and so is Basic
            ' Salary in any case or spacing: " Basic Salary " trims and lowercases to "basic
            ' salary" and is dropped. The text added to the list is the untrimmed value.
            objDH.selectFromDatabase("SELECT DISTINCT(salaryHead) AS heads FROM salary", objRdr, Nothing)
            While objRdr.Read
                If objRdr("heads").ToString.Trim <> "" AndAlso objRdr("heads").ToString.Trim.ToLower <> "basic salary" Then
                    arrHeads.Add(objRdr("heads").ToString) 'Add Head to combo
                End If
            End While
            'if the /some heads are not present insert that
            'load head collection to look if all list are present

            For Each head In New String() {
                         "House Rent Allowance - HRA",
                          "Travelling Allowance - TA",
                          "Dearness Allowance - DA",
                          "Medical Allowance - MA",
                          "Special Allowance - SA",
                          "Overtime Allowance - OA",
                          "Entertainment Allowance - EA",
                          "Employee Provident Fund - EPF",
                          "Employee State Insurance Corporation - ESIC"
                        }

                'if the no heads got inserted when excel import is done,
                If Not arrHeads.Contains(head) Then
                    ' A default head is appended only when it is missing. ArrayList.Contains
                    ' compares strings exactly and case-sensitively, so "house rent allowance -
                    ' hra" stored in the database and the default entry would both appear.
                    arrHeads.Add(head)
                End If
            Next

            cmbSalaryHead.DataSource = arrHeads 'Add Head to combo
            ' Binding a DataSource selects its first item. Clearing Text afterwards leaves no head
            ' preselected.
            cmbSalaryHead.Text = ""
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1056") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1056", CreateEmployee_FormCode), MsgBoxStyle.Critical, _msgBoxOperationFailed)
        Finally
            objDH.closeDatabase()
        End Try

    End Sub

    'load department
    Private Sub loadDepartment()
        Dim objDH As New AppDataHelper
        Try
            Dim arrItems As New ArrayList
            objDH.openDatabase("")
            Dim objRdr As SQLiteDataReader = Nothing

            ' Departments are taken only from existing employee rows, with blanks skipped. There
            ' are no defaults, so an empty table gives an empty list. On error the combo keeps its
            ' previous DataSource.
            objDH.selectFromDatabase("SELECT DISTINCT(department) AS dept FROM employee", objRdr, Nothing)
            While objRdr.Read
                If objRdr("dept").ToString.Trim <> "" Then
                    arrItems.Add(objRdr("dept").ToString) 'Add Head to combo
                End If
            End While

            cmbDepartment.DataSource = arrItems 'Add Head to combo
            cmbDepartment.Text = ""
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1056") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1056", CreateEmployee_FormCode), MsgBoxStyle.Critical, _msgBoxOperationFailed)
        Finally
            objDH.closeDatabase()
        End Try

    End Sub

    'loaading designation
    Private Sub loadDesignation()
        Dim objDH As New AppDataHelper
        Try
            Dim arrItems As New ArrayList
            objDH.openDatabase("")
            Dim objRdr As SQLiteDataReader = Nothing

            ' Follows the department loader: distinct non-blank values from employee rows, no
            ' defaults, and the text cleared after binding.
            objDH.selectFromDatabase("SELECT DISTINCT(designation) AS desg FROM employee", objRdr, Nothing)
            While objRdr.Read
                If objRdr("desg").ToString.Trim <> "" Then
                    arrItems.Add(objRdr("desg").ToString) 'Add Head to combo
                End If
            End While

            cmbDesignation.DataSource = arrItems 'Add Head to combo
            cmbDesignation.Text = ""
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1056") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1056", CreateEmployee_FormCode), MsgBoxStyle.Critical, _msgBoxOperationFailed)
        Finally
            objDH.closeDatabase()
        End Try
    End Sub


End Class
