Imports Newtonsoft.Json.Linq

Partial Public Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets defaults from the chosen business type. The maintains mode and the manufacturing flag
    ''' are reset only when a company is being created (alterCompany is False), but the warehousing
    ''' block below runs in both modes. For example, picking "Contract Accounting" for a new company
    ''' gives "Accounts With Inventory", checks manufacturing, and shows the warehousing panel with
    ''' its box pre-checked.
    ''' </summary>
    Private Sub cmbBussinessType_SelectedIndexChanged(sender As Object, e As EventArgs)
        If frmNewMainMenu.alterCompany = False Then

            ' Only these three service-style types default to "Accounts Only". Any other text,
            ' including an empty selection, falls to "Accounts With Inventory".
            If cmbBussinessType.Text = "Consultant/Doctor/Lawyer/Professional/Service Provider/Other Services" OrElse _
                    cmbBussinessType.Text = "Personal Accounts" OrElse _
                    cmbBussinessType.Text = "Accounting/Financial Services" Then
                cmbMaintains.SelectedItem = "Accounts Only"
            Else
                cmbMaintains.SelectedItem = "Accounts With Inventory"
            End If

            ' Manufacturing is checked only for these two types. Every other type clears it, so
            ' switching away from one of them also undoes a manual tick.
            If (cmbBussinessType.Text = "Manufacturing") OrElse
                    (cmbBussinessType.Text = "Contract Accounting") Then
                chkManufacturing.Checked = True
            Else
                chkManufacturing.Checked = False
            End If
        End If

        ' This runs even when altering a company. Choosing one of these eight types there hides
        ' the warehousing panel and unchecks warehousing as well.
        If cmbBussinessType.Text = "Automobile" OrElse
                cmbBussinessType.Text = "Book Store" OrElse
                cmbBussinessType.Text = "Mobile Store" OrElse
                cmbBussinessType.Text = "Computer Store" OrElse
                cmbBussinessType.Text = "Pharma/Chemist" OrElse
                cmbBussinessType.Text = "Accounting/Financial Services" OrElse
                cmbBussinessType.Text = "Personal Accounts" OrElse
                cmbBussinessType.Text = "Consultant/Doctor/Lawyer/Professional/Service Provider/Other Services" Then
            pnlEnableWarehousing.Visible = False
            chkWarehousing.Checked = False
        ElseIf cmbBussinessType.Text = "Contract Accounting" Then
            pnlEnableWarehousing.Visible = True
            chkWarehousing.Checked = True
        Else
            pnlEnableWarehousing.Visible = True
            chkWarehousing.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it touches no controls. It posts the stored phone and email to
    ''' the create-company API, and only when at least one of them is non-blank after trimming.
    ''' </summary>
    Private Sub compInfoThread_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles compInfoThread.DoWork
        If _phone.Trim <> "" OrElse _email.Trim <> "" Then

            Dim apis As New AppAPIs.ConnectServerAPIs
            ' The body looks like {"source":"Windows","emailid":"<email>","phone":"<phone>"}, with
            ' a blank value sent as an empty string.
            Dim requestJson As New JObject( _
                    New JProperty("source", "Windows"), _
                    New JProperty("emailid", _email), _
                    New JProperty("phone", _phone))

            Dim httpRequestResp As New AppAPIs.HTTPWrappers()
            ' With no connection the request is skipped entirely, and the worker still completes
            ' normally.
            If isInternetWorking Then
                Dim responseHeaderObj As AppAPIs.responseHeader = httpRequestResp.sendRequestAndFetchResponse(apis.BKAPI_CREATE_COMPANY_URL,
                                                                              requestJson.ToString(), True, "", Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The worker is disposed whenever its run ends, whether the post was sent, skipped or failed.
    ''' </summary>
    Private Sub compInfoThread_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles compInfoThread.RunWorkerCompleted
        compInfoThread.Dispose()
    End Sub

    ''' <summary>
    ''' Verifies the GSTIN in txtRegnNumber online. It shows a progress animation driven by
    ''' BackgroundWorker1, makes the lookup synchronously on the UI thread, then branches three
    ''' ways: verified, error during lookup, or not verified. The animation is cancelled and hidden
    ''' afterwards in every case.
    ''' </summary>
    Private Sub lblValidateGST_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblValidateGST.LinkClicked
        Dim objError As New LogFile()
        Me.Cursor = Cursors.WaitCursor

        Dim appHelper As New AppDataHelper()

        lblProgress.Visible = True
        ProgressBar1.Visible = True
        ' With 100 ms per step and 90 steps in BackgroundWorker1_DoWork, the animation runs at
        ' most about 9 seconds if it is not cancelled first.
        progressBarSleepTime = 100
        progressBarMessagePrefix = "Verifying the Company GSTIN "

        ' Calling RunWorkerAsync on a busy BackgroundWorker throws InvalidOperationException. If
        ' an earlier animation is still running, it is reused rather than restarted.
        If Not BackgroundWorker1.IsBusy Then
            lblProgress.Text = progressBarMessagePrefix
            BackgroundWorker1.RunWorkerAsync()
        End If

        ' This lets the label and bar paint before the blocking lookup below holds the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Try

            ''---------------------------------------------------------------------------------------------------
            Dim isCompanyGstinVerified As Boolean = False
            Dim isErrorOccured As Boolean = False

            ''---- new variables for BKWeb json -----
            Dim compName As String = ""
            Dim gstinCompType As String = ""
            Dim compAddress As String = ""
            Dim gstinStatus As String = ""
            Dim compPhone As String = ""
            Dim compEmail As String = ""
            Dim compPincode As String = ""

            Dim response As Boolean = False
            ' The code reads compName and the other locals after this call, so their values come
            ' from the helper. The Boolean return decides success, while isErrorOccured separates
            ' a failed lookup from a GSTIN that was simply not verified.
            response = appHelper.onlineValidateGSTIN(txtRegnNumber.Text.Trim, isCompanyGstinVerified,
                                                     isErrorOccured,
                                                     compName, gstinCompType, compAddress,
                                                     gstinStatus, compPhone, compEmail,
                                                     compPincode)
            ' The cursor is restored before any message box, so the user is not left with a wait
            ' cursor while answering.
            Me.Cursor = Cursors.Default
            If response = True Then
                ' Answering No keeps the typed details, but the GSTIN is still marked verified
                ' below.
                Dim answer = MsgBox("GSTIN is verified." & vbCrLf & "Do you want to update company name,address," & vbCrLf &
                                    "contact number, emailID as per received record?", MsgBoxStyle.YesNo)

                If answer = MsgBoxResult.Yes Then
                    ''------- BKWEB-260 --------
                    txtCompanyName.Text = compName
                    ' The country is forced to India whenever the received record is applied.
                    cmbCountryList.Text = "India"
                    ''--------------------------
                    txtAddress1.Text = compAddress
                    txtAddress2.Text = "" ''BKWEB-263 
                    txtPincode.Text = compPincode
                    txtPhoneNumber.Text = compPhone
                    txtEmailId.Text = compEmail
                End If

                ' Hiding the link prevents a re-check until txtRegnNumber_TextChanged shows it
                ' again, which also clears the flag.
                pbValidGSTIN.Visible = True
                Me.isCompanyGstinVerified = True
                lblValidateGST.Visible = False
            ElseIf isErrorOccured = True Then
                ' The text comes from message key 1168 through convertToSecondryLanguage, plus the
                ' code from getErrorCode for this form. The verified flag and icons are left
                ' unchanged.
                MsgBox(convertToSecondryLanguage("1168") & vbNewLine & vbNewLine &
                                                        "ERRCODE: " &
                                                        getErrorCode("1168",
                                                                     CreateCompany_FormCode),
                        MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical,
                        _msgBoxOperationFailed)
            Else

                ' This is the not-verified case (key 1162). It shows a warning only, without
                ' touching the verified flag.
                MsgBox(convertToSecondryLanguage("1162") & vbNewLine & vbNewLine &
                                        "ERRCODE: " &
                                        getErrorCode("1162",
                                                     CreateCompany_FormCode),
                        MsgBoxStyle.Exclamation,
                        _msgBoxOperationFailed)
            End If

            ''----------------------------------------------------------------------------------------------------

        Catch ex As Exception
            ' Exceptions from the lookup or from updating the fields are handed to the log writer
            ' with keys 1143 and 1144. The verified flag keeps its earlier value.
            objError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message &
                                             vbNewLine & convertToSecondryLanguage("1144"),
                                             "Operation Failed")

        Finally
            ' Restores the cursor even when an exception escaped the branches above.
            Me.Cursor = Cursors.Default
        End Try

        If BackgroundWorker1.IsBusy = True Then
            ' DoWork checks CancellationPending after each step, so the animation stops within one
            ' sleep interval, about 100 ms.
            BackgroundWorker1.CancelAsync()
        End If
        ' These are hidden at once rather than waiting for RunWorkerCompleted, which arrives later
        ' on the UI thread.
        lblProgress.Visible = False
        ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Acts only while altering an existing company and only for these six country names. It asks
    ''' for confirmation before ticking chkEnableVATGCC. On a new company, or for any other country,
    ''' the click does nothing.
    ''' </summary>
    Private Sub enableVatGCC_Click(sender As Object, e As EventArgs) Handles enableVatGCC.Click

        If frmNewMainMenu.alterCompany = True Then
            If cmbCountryList.Text = "Bahrain" OrElse
                cmbCountryList.Text = "Saudi Arabia" OrElse
                cmbCountryList.Text = "Oman" OrElse
                cmbCountryList.Text = "Qatar" OrElse
                cmbCountryList.Text = "United Arab Emirates" OrElse
                cmbCountryList.Text = "Kuwait" Then
                Dim answer = MsgBox("Are you sure want to enable VAT GCC for this company?", MsgBoxStyle.YesNo)
                If answer = MsgBoxResult.Yes Then
                    chkEnableVATGCC.Checked = True
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the GSTIN check. It starts the progress animation, calls
    ''' isEmailIdVerifiedOnline synchronously, sets the verified flag and icons from the result,
    ''' then cancels and hides the animation.
    ''' </summary>
    Private Sub lblValidateEmailID_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblValidateEmailID.LinkClicked
        lblProgress.Visible = True
        ProgressBar1.Visible = True
        progressBarSleepTime = 100
        progressBarMessagePrefix = "Verifying the Company Email ID "

        If Not BackgroundWorker1.IsBusy Then
            lblProgress.Text = progressBarMessagePrefix
            BackgroundWorker1.RunWorkerAsync()
        End If

        System.Windows.Forms.Application.DoEvents()

        Try

            ' A False result shows the invalid icon and keeps the link visible, so the user can
            ' edit and retry.
            If isEmailIdVerifiedOnline(txtEmailId.Text) = True Then
                isCompanyEmailVerified = True
                pbValidCompanyEmailId.Visible = True
                pbInvalidCompanyEmailId.Visible = False
                lblValidateEmailID.Visible = False
            Else
                isCompanyEmailVerified = False
                pbValidCompanyEmailId.Visible = False
                pbInvalidCompanyEmailId.Visible = True
                lblValidateEmailID.Visible = True
            End If
        Catch ex As Exception
            ' On an exception only the flag is cleared. Both icons keep whatever visibility they
            ' had before the click.
            isCompanyEmailVerified = False
            Dim objError As New LogFile()
            objError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message &
                                             vbNewLine & convertToSecondryLanguage("1144"),
                                             "Operation Failed")
        End Try

        If BackgroundWorker1.IsBusy = True Then
            BackgroundWorker1.CancelAsync()
        End If
        lblProgress.Visible = False
        ProgressBar1.Visible = False

    End Sub

    Private Sub chkCreateCompanyOnWeb_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateCompanyOnWeb.CheckedChanged
        ' The subscription email panel is shown exactly while the web-company box is ticked.
        If chkCreateCompanyOnWeb.Checked = True Then
            pnlSubscriptionEmail.Visible = True
        Else
            pnlSubscriptionEmail.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Wizard Next buttons move forward one page (pages 1 to 5) and focus that page's first
    ''' control. The Enter-key handlers below call these directly to finish a page.
    ''' </summary>
    Private Sub pbNext1_Click(sender As Object, e As EventArgs) Handles pbNext1.Click
        tabControl1.SelectedTab = TabPage2
        GetFocusOnFirstControl(TabPage2)
    End Sub

    Private Sub pbNext2_Click(sender As Object, e As EventArgs) Handles pbNext2.Click
        tabControl1.SelectedTab = TabPage3
        GetFocusOnFirstControl(TabPage3)
    End Sub

    Private Sub pbNext3_Click(sender As Object, e As EventArgs) Handles pbNext3.Click
        tabControl1.SelectedTab = TabPage4
        GetFocusOnFirstControl(TabPage4)
    End Sub

    Private Sub pbNext4_Click(sender As Object, e As EventArgs) Handles pbNext4.Click
        tabControl1.SelectedTab = TabPage5
        GetFocusOnFirstControl(TabPage5)
    End Sub

    ''' <summary>
    ''' Previous buttons go back one page and focus the last control in that page's FlowLayoutPanel.
    ''' Shift+Enter from a page's first field therefore lands at the end of the prior page.
    ''' </summary>
    Private Sub pbPrevious2_Click(sender As Object, e As EventArgs) Handles pbPrevious2.Click
        tabControl1.SelectedTab = TabPage1
        GetFocusOnLastControl(FlowLayoutPanel1)
    End Sub

    Private Sub pbPrevious3_Click(sender As Object, e As EventArgs) Handles pbPrevious3.Click
        tabControl1.SelectedTab = TabPage2
        GetFocusOnLastControl(FlowLayoutPanel2)
    End Sub

    Private Sub pbPrevious4_Click(sender As Object, e As EventArgs) Handles pbPrevious4.Click
        tabControl1.SelectedTab = TabPage3
        GetFocusOnLastControl(FlowLayoutPanel3)
    End Sub

    Private Sub pbPrevious5_Click(sender As Object, e As EventArgs) Handles pbPrevious5.Click
        tabControl1.SelectedTab = TabPage4
        GetFocusOnLastControl(FlowLayoutPanel4)
    End Sub

    Private Sub txtEmailId_TextChanged(sender As Object, e As EventArgs) Handles txtEmailId.TextChanged
        ' Any edit, even retyping the same address, invalidates the earlier verification. It hides
        ' both icons and offers the validate link again.
        isCompanyEmailVerified = False
        pbValidCompanyEmailId.Visible = False
        pbInvalidCompanyEmailId.Visible = False
        lblValidateEmailID.Visible = True
    End Sub

    Private Sub txtRegnNumber_TextChanged(sender As Object, e As EventArgs) Handles txtRegnNumber.TextChanged
        ' WinForms reports Visible as False when a parent is hidden. So while the GSTIN controls
        ' are not displayed, edits leave the verified flag untouched.
        If pbValidGSTIN.Visible = True OrElse lblValidateGST.Visible = True Then
            lblValidateGST.Visible = True
            pbValidGSTIN.Visible = False
            isCompanyGstinVerified = False
        End If
    End Sub

    ''' <summary>
    ''' Registers the subscription email with the server. It returns True only when the call reports
    ''' success, and on failure it shows a message and puts focus back on txtSubscriptionEmailId.
    ''' </summary>
    Private Function registerSubscriptionEmailId(ByVal tempRegisterEmailId As String) As Boolean

        registerSubscriptionEmailId = False

        ' An empty address fails immediately, without any server call.
        If tempRegisterEmailId <> "" Then

            Dim tempStorage() As String = Split(tempRegisterEmailId, "@")

            Dim tempRegisterCompanyDetails As New Hashtable()
            ''-------------------- temp   
            tempRegisterCompanyDetails.Add("username", tempRegisterEmailId)

            tempRegisterCompanyDetails.Add("password", tempStorage(0))

            ''------------------
            tempRegisterCompanyDetails.Add("email", tempRegisterEmailId)
            ' The plan is fixed at "1", and the name and sex fields are sent blank.
            tempRegisterCompanyDetails.Add("plan_id", "1")
            tempRegisterCompanyDetails.Add("first_name", "")
            tempRegisterCompanyDetails.Add("last_name", "")
            tempRegisterCompanyDetails.Add("sex", "")

            ' The details are nested under a "User" key, so the JSON posted to
            ' urlAPIToRegisterEmailId has the shape {"User":{...}}.
            Dim tempRegister As New Hashtable()
            tempRegister.Add("User", tempRegisterCompanyDetails)

            Dim AppServerAPIs_object As New AppServerAPIs()
            Dim strErrorMessage = ""
            strErrorMessage = AppServerAPIs_object.sendCallToCreateUpdateAndDeleteOperations(AppExportImport.createJson(tempRegister),
                                                                                         urlAPIToRegisterEmailId, "POST",
                                                                                         "", "", False, "", Nothing, Nothing)
            ' Success means the returned string equals this exact literal. Any other text,
            ' including an error message, is treated as failure.
            If strErrorMessage = "sucess" Then
                registerSubscriptionEmailId = True
            Else
                registerSubscriptionEmailId = False
                MsgBox("Issue with register email id")
                txtSubscriptionEmailId.Focus()
            End If
        Else
            registerSubscriptionEmailId = False
            MsgBox("Issue with register email id")
            txtSubscriptionEmailId.Focus()
        End If

    End Function

    Private Sub txtEmailId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEmailId.KeyDown
        ' Shift+Enter must be tested first, because KeyCode is Enter in both branches. Modifiers
        ' must equal Shift exactly, so Ctrl+Shift+Enter takes the plain Enter branch. The
        ' SelectNextControl arguments are: start control, forward flag, tab-stop only, nested, and
        ' wrap.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Plain Enter jumps straight to txtAddress1 instead of the next control in tab order.
            txtAddress1.Focus()
        End If
    End Sub

    Private Sub txtAddress1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress1.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            txtEmailId.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub txtPincode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPincode.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Pincode ends page 1, so Enter acts as the page's Next button.
            pbNext1_Click(sender, e)
        End If
    End Sub

    Private Sub txtCurrencySymbol_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCurrencySymbol.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then

            ' When the e-invoice panel is shown, page 2 has more fields after this one. Otherwise
            ' Enter here finishes the page.
            If pnlGstEInvoice.Visible Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Else
                pbNext2_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub chkEnableCompositionScheme_KeyDown(sender As Object, e As KeyEventArgs) Handles chkEnableCompositionScheme.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then

            ' The composition tax-rate field follows only when its panel is visible. Otherwise
            ' this checkbox is the last stop on page 2.
            If pnlCompositionTaxRate.Visible Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Else
                pbNext2_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub txtTaxRateForComposition_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTaxRateForComposition.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            pbNext2_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' DateTimePicker1 starts page 2, so Shift+Enter goes back to page 1 rather than to a previous
    ''' field.
    ''' </summary>
    Private Sub DateTimePicker1_KeyDown(sender As Object, e As KeyEventArgs) Handles DateTimePicker1.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            pbPrevious2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' chkEnableAuditTrail starts page 3, so Shift+Enter returns to page 2.
    ''' </summary>
    Private Sub chkEnableAuditTrail_KeyDown(sender As Object, e As KeyEventArgs) Handles chkEnableAuditTrail.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            pbPrevious3_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub chkCreateCompanyOnWeb_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCreateCompanyOnWeb.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then

            ' This tests whether the subscription textbox is enabled, not whether
            ' pnlSubscriptionEmail is visible.
            If txtSubscriptionEmailId.Enabled Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Else
                pbNext3_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub chkWarehousing_KeyDown(sender As Object, e As KeyEventArgs) Handles chkWarehousing.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then

            ' Enter moves on to the web-company option only when its panel is shown and the box is
            ' enabled. Otherwise it completes page 3.
            If pnlCreateCompanyOnBKWeb.Visible AndAlso chkCreateCompanyOnWeb.Enabled Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Else
                pbNext3_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub txtSubscriptionEmailId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSubscriptionEmailId.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            pbNext3_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' chkEnableCompanyPassword starts page 4. The admin-device option follows only when
    ''' pnlIsAdminDevice is visible.
    ''' </summary>
    Private Sub chkEnableCompanyPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles chkEnableCompanyPassword.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            pbPrevious4_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then

            If pnlIsAdminDevice.Visible Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Else
                pbNext4_Click(sender, e)
            End If

        End If
    End Sub

    Private Sub chkThisIsMyAdminDevice_KeyDown(sender As Object, e As KeyEventArgs) Handles chkThisIsMyAdminDevice.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            pbNext4_Click(sender, e)
        End If
    End Sub

    Private Sub txtRegnNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRegnNumber.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' After the first move, focus may sit on the validate link. The second move starts
            ' from the link, so focus lands on whatever follows it, skipping the link on Enter.
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            If lblValidateGST.Visible Then
                Me.SelectNextControl(CType(lblValidateGST, Control), True, True, True, True)
            End If
        End If
    End Sub

    Private Sub txtRegnNumber2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRegnNumber2.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
            ' Mirrors txtRegnNumber_KeyDown for backward movement, so Shift+Enter also steps past
            ' the validate link when it is visible.
            If lblValidateGST.Visible Then
                Me.SelectNextControl(CType(lblValidateGST, Control), False, True, True, True)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Drives only the progress display. It loops 90 times, sleeping progressBarSleepTime each
    ''' time, and reports percentages 1 through 90. The bar therefore peaks at 90, reached after
    ''' about 9 seconds at 100 ms per step.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        System.Windows.Forms.Application.DoEvents()

        ' Initialize local variables
        Dim counter As Integer = 0
        Dim max As Integer = 1


        ' ReportProgress throws InvalidOperationException unless the worker's
        ' WorkerReportsProgress is True. Cancellation likewise depends on
        ' WorkerSupportsCancellation.
        For i = 1 To 90

            ' Sleep for a specified interval 
            Threading.Thread.Sleep(progressBarSleepTime)

            ' Increment the counter (this would be the SUCCESS path)
            counter += 1

            ' Report the progress (this is where we call the ProgressChanged event)
            BackgroundWorker1.ReportProgress(max)

            ' Cancellation is checked after each report, so a cancel is seen at most one sleep
            ' later. It then reports 0 and sets e.Cancel, which RunWorkerCompleted sees as
            ' Cancelled.
            If BackgroundWorker1.CancellationPending Then

                ' If so, set the Cancel property of the event argument to True
                ' and Report 0 progress (since we've been canceled)
                e.Cancel = True
                BackgroundWorker1.ReportProgress(0)

                ' Exit the method... skipping out early
                Exit Sub
            End If

            ' The value reported in step i is i, for example 45 on the 45th pass.
            max += 1

        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The prefix is read at each report, giving labels such as "Verifying
    ''' the Company GSTIN 45 %".
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        lblProgress.Text = progressBarMessagePrefix & e.ProgressPercentage.ToString & " %"

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Both validation handlers cancel the worker, so this branch is their normal end. The
        ' label text is set while the label is already hidden by those handlers.
        If e.Cancelled = True Then
            Me.lblProgress.Text = "Operation Completed"
            BackgroundWorker1.Dispose()
        ElseIf e.Error IsNot Nothing Then
            lblProgress.Text = e.Error.Message
        ElseIf e.Result IsNot Nothing Then
            lblProgress.Text = e.Result.ToString
        End If

    End Sub

    ''' <summary>
    ''' Builds the JSON for the verification settings sent with companyKeyForBKWeb. It contains two
    ''' entries, email then GSTIN, each {name, label, status, remarks}, plus a "name" list of the
    ''' same names wrapped in single quotes, e.g. "'isCompanyEmailVerified'".
    ''' </summary>
    Private Function createJsonForSettings2() As String
        createJsonForSettings2 = ""

        Dim settings2 As Hashtable = New Hashtable()
        Dim settingsCheck As ArrayList = New ArrayList()
        Dim settings2Filter As ArrayList = New ArrayList()

        Dim check As System.Collections.Generic.IEqualityComparer(Of Data.DataRow) = System.Data.DataRowComparer.Default

        ''-------BKWEB-217 --------
        Dim check1 As Hashtable = New Hashtable()
        check1.Add("name", "isCompanyEmailVerified")
        check1.Add("label", "")
        ' The status is the flag's value at call time. Call this after the validation handlers so
        ' the latest results are captured.
        check1.Add("status", isCompanyEmailVerified)
        check1.Add("remarks", "")
        settingsCheck.Add(check1)
        settings2Filter.Add("'isCompanyEmailVerified'")

        ''-------BKWEB-256 --------
        check1 = New Hashtable()
        check1.Add("name", "isCompanyGstinVerified")
        check1.Add("label", "")
        check1.Add("status", isCompanyGstinVerified)
        check1.Add("remarks", "")
        settingsCheck.Add(check1)
        settings2Filter.Add("'isCompanyGstinVerified'")

        ' Two entries are always added above, so the JSON is always built, and the empty-string
        ' result is never returned here.
        If IsNothing(settingsCheck) = False AndAlso settingsCheck.Count > 0 Then
            settings2.Add("company_key", companyKeyForBKWeb)
            settings2.Add("name", settings2Filter)
            settings2.Add("settings2", settingsCheck)
            createJsonForSettings2 = AppExportImport.createJson(settings2)
        End If
    End Function

End Class
