' Collects licence holder details (country, company, name, email, contact number and, for India
' only, a tax number) and hands them back through shared _lic_ variables. On load the country list
' is bound and the saved country setting is preselected, then control texts are localized. Save
' runs the field checks in order, stopping at the first failure with a localized message and error
' code. Only a passing save sets the flag that the Closing handler needs, so the form can be
' dismissed only through a successful save.
Imports System.Data.SQLite

Public Class frmLicenceInfo
    ''' <summary>
    ''' Passed to getErrorCode with each message id to build the error code shown in validation
    ''' messages.
    ''' </summary>
    Public Const LicenceInfo_FormCode = 1028

    Private Sub frmLicenceInfo_Load(sender As Object, e As EventArgs) Handles Me.Load

        loadCountry()

        'Load Language file
        loadControlsLanguage(Me)

    End Sub

    Private Sub loadCountry()
        Dim countryObj As New AppCountryDetails.CountryDetails
        Dim countries As ArrayList = countryObj.getCountryList
        cmbCountry.DataSource = countries

        ' The saved country is selected only if it matches a list item; otherwise the combo keeps
        ' whatever selection the binding gave it.
        If cmbCountry.Items.Contains(My.MySettings.Default.Country) Then
            cmbCountry.SelectedItem = My.MySettings.Default.Country
        End If
    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCountry.SelectedIndexChanged

        'While changing the country in combo box, changing the VAT number text as it differes based on country
        If (cmbCountry.SelectedItem.ToString.ToUpper.Contains("INDIA")) Then

            txtTaxNumber.Visible = True
            lblTaxNo.Visible = True
        Else
            txtTaxNumber.Visible = False
            lblTaxNo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Checks run in the order country, company, name, email, contact number. The first failure
    ''' shows its message, focuses the field and returns False. The tax number is never checked.
    ''' </summary>
    Private Function validateDetails() As Boolean

        validateDetails = False

        'Validate Country entered
        If (cmbCountry.Text.Trim = "") Then
            MsgBox(convertToSecondryLanguage("1097") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1097", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbCountry.Focus()
            Exit Function
        ElseIf Not (cmbCountry.Items.Contains(cmbCountry.Text.Trim)) Then
            MsgBox(convertToSecondryLanguage("1254") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1254", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbCountry.Focus()
            Exit Function
        End If

        'Validate Company Name entered
        If (txtCompName.Text.Trim = "") Then
            MsgBox(convertToSecondryLanguage("1255") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1255", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompName.Focus()
            Exit Function
        End If

        'Validate Name entered
        If (txtName.Text.Trim = "") Then
            MsgBox(convertToSecondryLanguage("1126") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtName.Focus()
            Exit Function
        End If

        'Validate Email Id entered
        If (txtEmail.Text.Trim = "") Then
            MsgBox(convertToSecondryLanguage("1256") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1256", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtEmail.Focus()
            Exit Function
        ElseIf Not (isValidEmailId(txtEmail.Text.Trim)) Then
            MsgBox(convertToSecondryLanguage("1257") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1257", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtEmail.Focus()
            Exit Function
        End If

        'Validate Contact Number entered
        If (txtContactNumber.Text.Trim = "") Then
            MsgBox(convertToSecondryLanguage("1258") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1258", LicenceInfo_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtContactNumber.Focus()
            Exit Function
        End If

        validateDetails = True

    End Function

    Private Sub frmLicenceInfo_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'Adjust the form
        adjustForm(Me, False, True)
    End Sub

    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCompName.KeyDown, txtEmail.KeyDown, _
                                                                            txtContactNumber.KeyDown, txtName.KeyDown, cmbCountry.KeyDown, _
                                                                            txtTaxNumber.KeyDown
        ' Shift+Enter moves focus to the previous control and plain Enter to the next one,
        ' wrapping at the ends. Setting Handled stops the key's default Enter handling.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub control_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompName.LostFocus, _
    txtEmail.LostFocus, txtContactNumber.LostFocus, txtName.LostFocus, cmbCountry.LostFocus, _
                                                                        txtTaxNumber.LostFocus

        controlLostFocus(sender)
    End Sub

    Private Sub control_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompName.GotFocus, _
    txtEmail.GotFocus, txtContactNumber.GotFocus, txtName.GotFocus, cmbCountry.GotFocus, txtTaxNumber.GotFocus

        controlGotFocus(sender)
    End Sub

    ''' <summary>
    ''' Set only by a successful save and read by the Closing handler to decide whether to allow the
    ''' close.
    ''' </summary>
    Dim closingOnSaveButton As Boolean = False
    Public loginUserId As String
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click, SaveToolStripMenuItem.Click

        Dim logfile As New LogFile
        logfile.writetolog("entering - cmdSave_Click()", False, False)

        If (validateDetails()) Then
            _lic_name = txtName.Text.Trim
            _lic_compName = txtCompName.Text.Trim
            _lic_contactNumber = txtContactNumber.Text.Trim
            _lic_email = txtEmail.Text.Trim
            ' Copied even when the field is hidden, so it can still hold text typed while India
            ' was selected.
            _lic_taxNo = txtTaxNumber.Text.Trim
            _lic_country = cmbCountry.Text.Trim

            ' Must be set before Close, or the Closing handler would cancel this close.
            closingOnSaveButton = True
            ' Lets a caller using ShowDialog tell a completed save from any other outcome.
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If

        logfile.writetolog("exiting - cmdSave_Click()", False, False)

    End Sub

    Private Sub frmLicenceInfo_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancels every close that was not started by a successful save, including the title bar
        ' close button.
        e.Cancel = Not closingOnSaveButton

    End Sub


End Class
