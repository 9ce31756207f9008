Imports System.Data.SQLite
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net.Mail

Partial Public Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the create-company and alter-company form and handles its logo, signature,
    ''' password, tax and country controls, with frmNewMainMenu.alterCompany choosing between the
    ''' two modes throughout. Load fills the form from settings, the database and stored images.
    ''' Picked logo and signature images are copied under myDocumentBKPath as "&lt;company
    ''' name&gt;_logo" or "_signature", and deleteLogoSignature builds that same path to remove
    ''' them. In web mode the images also travel as Base64 PNG text in tempLogoImage and
    ''' tempSignatureImage, which StringToBitmap and BMP_To_IMG turn back into pictures. This gdi32
    ''' import lets BMP_To_IMG free the bitmap handle it creates.
    ''' </summary>
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Help opens at a different manual topic for creating than for altering, chosen by the same
    ''' alterCompany flag as the rest of the form.
    ''' </summary>
    Private Sub frmCreateCompany_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If frmNewMainMenu.alterCompany = False Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195768")
        Else
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195769")
        End If
    End Sub


    Private Sub frmCreateCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim alteration As String = ""
        If frmNewMainMenu.alterCompany = True Then
            alteration = "old company"
        End If
        ' If the permission check fails, the form closes itself during Load. Dispose is queued
        ' with BeginInvoke so that it runs after this handler has returned, not while Load is
        ' still running.
        If checkPermisions(Me.Name, alteration, "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' In web mode the company database is regenerated before anything below reads from it,
        ' with the wait cursor shown while that runs.
        If GlobalDefines.isBKWebModeEnabled Then
            Me.Cursor = Cursors.WaitCursor
            GlobalDefines.generateCompanyDbForBKWebWithLatestData(Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
            Me.Cursor = Cursors.Default
        End If

        Dim lg As New LogFile
        lg.writetolog("entering - frmCreateCompany_Load()", False, False)
        ' Now includes the current time, so any start date up to the present moment can be chosen,
        ' while nothing before 1 April 1970 can.
        DateTimePicker1.MaxDate = Now
        DateTimePicker1.MinDate = New Date(1970, 4, 1)
        Dim ad As New AppDataHelper

        Try
            cmbCountryList.Enabled = False

            pnlBusinessType.Visible = False
            pnlMaintains.Visible = True

            ' This index is set before the SelectedIndexChanged handler is attached further down,
            ' so the initial selection runs no business-type code.
            cmbBussinessType.SelectedIndex = 0

            ' The device id read here is checked later by isThisDeviceAdmin to tick the
            ' admin-device box.
            Dim apis As New AppAPIs.API_CONSTANTS
            deviceId = apis.DEVICE_IMEI

            If frmNewMainMenu.alterCompany = False Then
                pnlCountryList.Visible = True
                cmbCountryList.Enabled = True
                pnlBusinessType.Visible = True
                pnlMaintains.Visible = False

                If Not GlobalDefines.isBKWebModuleEnabled Then
                    pnlCreateCompanyOnBKWeb.Visible = False
                    chkCreateCompanyOnWeb.Checked = False
                End If

                Dim [cObj] As New AppCountryDetails.CountryDetails
                Dim countryList As ArrayList = [cObj].getCountryList
                ' The country list is filled only when creating. When altering, the combo box only
                ' receives its text from My.Settings.Country.
                For Each countryName In countryList
                    cmbCountryList.Items.Add(countryName)
                Next

                ' The default start is 1 April of the current financial year. In March, for
                ' example, month 3 is below 4, so the picker goes back to 1 April of the previous
                ' year.
                If Now.Month < 4 Then
                    DateTimePicker1.Value = New Date(Now.Year - 1, 4, 1)
                Else
                    DateTimePicker1.Value = New Date(Now.Year, 4, 1)
                End If


                cmbMaintains.Text = "Accounts With Inventory"

                Me.Text = convertToSecondryLanguage("create_company")
                txtCurrencySymbol.Text = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
                ' The handler is attached only in create mode, so the business type cannot trigger
                ' it while a company is being altered.
                AddHandler cmbBussinessType.SelectedIndexChanged, AddressOf Me.cmbBussinessType_SelectedIndexChanged
            Else
                Me.Text = convertToSecondryLanguage("alter_company")

                ' Errors while reading these settings are ignored, so a failed read leaves the
                ' defaults in place and Load carries on.
                Try
                    cmbCountryList.Text = My.Settings.Country

                    'check isdate has to be shown nepali or not; if shown then set up the nepali date based on set format
                    txtNepaliStartDate.Visible = False
                    DateTimePicker1.Format = DateTimePickerFormat.Long
                    DateTimePicker1.Width = 237

                    ' With Nepali dates shown, the picker is narrowed and uses the main menu's
                    ' date format, and the Nepali text box appears beside it.
                    If frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked Then
                        txtNepaliStartDate.Visible = True
                        DateTimePicker1.Format = DateTimePickerFormat.Custom
                        DateTimePicker1.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
                        DateTimePicker1.Width = 110
                    End If

                    txtState.Text = My.Settings.companyState
                    txtCity.Text = My.Settings.companyCity
                    txtPincode.Text = My.Settings.companyPincode

                    chkEnableEInvoice.Checked = My.Settings.isEInvoiceActive
                    chkEnableAuditTrail.Checked = My.Settings.enableAuditTrail
                Catch ex As Exception

                End Try

                Dim companyLogo As String = ""
                Dim companySignature As String = ""

                ' This is cleared before the query so that it holds a password only when an admin
                ' row exists. txtNewPassword_KeyDown uses that to decide whether to ask for the
                ' old password again.
                hiddenOldPassword = ""

                Try
                    ad.openDatabase("")
                    companyLogo = ad.getCompanyLogo
                    companySignature = ad.getCompanySignature

                    Dim reader As SQLiteDataReader = Nothing

                    ' An admin row means a company password already exists. The stored value goes
                    ' into all three password boxes and the box is ticked. Without that row, the
                    ' old-password panel is hidden.
                    ad.selectFromDatabase("SELECT * FROM passwords WHERE uname='admin';", reader, Nothing)
                    If reader.Read Then
                        chkEnableCompanyPassword.Checked = True
                        hiddenOldPassword = reader("pwd")
                        txtOldPassword.Text = reader("pwd")
                        txtNewPassword.Text = reader("pwd")
                        txtRepeatPassword.Text = reader("pwd")
                    Else
                        pnlOldPassword.Visible = False
                    End If
                    ' With more than one user, the company password cannot be switched on or off
                    ' here.
                    If ad.getUserCount > 1 Then chkEnableCompanyPassword.Enabled = False

                    ' These lookups fill the verification flags that the GSTIN and email icons use
                    ' further down.
                    ad.isSetting2ForGivenSettingAvailable("isCompanyGstinVerified", "", isCompanyGstinVerified, "")

                    ad.isSetting2ForGivenSettingAvailable("isCompanyEmailVerified", "", isCompanyEmailVerified, "")

                Catch ex As Exception
                    lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    ad.closeDatabase()
                End Try
                chkThisIsMyAdminDevice.Checked = False
                If isThisDeviceAdmin(deviceId) Then
                    chkThisIsMyAdminDevice.Checked = True
                End If
                ' A failure to load the logo is ignored, so the picture box stays empty and
                ' loading continues.
                Try
                    If GlobalDefines.isBKWebModeEnabled Then

                        ' In web mode the logo comes from its Base64 text rather than from a file.
                        ' If the text does not decode, the error is caught below and the picture
                        ' box is left unchanged.
                        If tempLogoImage <> "" Then
                            imgCompanyLogo.Image = BMP_To_IMG(StringToBitmap(tempLogoImage))
                        End If


                    Else

                        If File.Exists(companyLogo) Then
                            ' The picture is copied into a new Bitmap so the file can be closed
                            ' straight away. The file then stays free to be overwritten by a new
                            ' pick or deleted by deleteLogoSignature.
                            Using fstr As New FileStream(companyLogo, FileMode.Open, FileAccess.Read)
                                Using img As Image = Image.FromStream(fstr)
                                    imgCompanyLogo.Image = New Bitmap(img)
                                End Using
                            End Using

                        End If
                    End If
                Catch ex As Exception

                End Try
                Try
                    If GlobalDefines.isBKWebModeEnabled Then

                        If tempSignatureImage <> "" Then
                            imgCompanySignature.Image = BMP_To_IMG(StringToBitmap(tempSignatureImage))
                        End If

                    Else
                        If File.Exists(companySignature) Then
                            Using fstr As New FileStream(companySignature, FileMode.Open, FileAccess.Read)
                                Using img As Image = Image.FromStream(fstr)
                                    imgCompanySignature.Image = New Bitmap(img)
                                End Using
                            End Using
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' When the web module is on, the web check box is locked while altering, and it is
                ' ticked only if the company already runs in web mode. Otherwise the whole web
                ' panel is hidden.
                If GlobalDefines.isBKWebModuleEnabled Then

                    If GlobalDefines.isBKWebModeEnabled Then
                        chkCreateCompanyOnWeb.Checked = True
                    End If

                    chkCreateCompanyOnWeb.Enabled = False
                Else
                    pnlCreateCompanyOnBKWeb.Visible = False
                    chkCreateCompanyOnWeb.Checked = False
                End If

                ' A verified email shows the valid icon and hides the prompt to verify. Otherwise
                ' the prompt is shown, and neither icon is.
                If isCompanyEmailVerified = True Then

                    lblValidateEmailID.Visible = False
                    pbValidCompanyEmailId.Visible = True
                    pbInvalidCompanyEmailId.Visible = False

                Else

                    lblValidateEmailID.Visible = True
                    pbValidCompanyEmailId.Visible = False
                    pbInvalidCompanyEmailId.Visible = False

                End If

                If chkEnableGSTIndia.Checked = True Then
                    If isCompanyGstinVerified = True Then
                        lblValidateGST.Visible = False
                        pbValidGSTIN.Visible = True
                    Else
                        lblValidateGST.Visible = True
                        pbValidGSTIN.Visible = False
                    End If
                End If
            End If

            lg.writetolog("exiting - frmCreateCompany_Load()", False, False)

            ' The first tax label falls back in order: the main menu's label, then GSTIN if GST is
            ' ticked, then TIN/TRN for VAT but only when creating, and finally the generic text if
            ' the label is still empty.
            lblTaxRegn1.Text = frmNewMainMenu.txtTaxNoLabel.Text

            If chkEnableGSTIndia.Checked = True Then
                lblTaxRegn1.Text = "GSTIN"
            End If

            If chkEnableVATGCC.Checked AndAlso frmNewMainMenu.alterCompany = False Then
                lblTaxRegn1.Text = "TIN/TRN"
            End If

            lblTaxRegn2.Text = frmNewMainMenu.txtTaxNo2Label.Text
            lblTaxRegn3.Text = frmNewMainMenu.txtTaxNo3Label.Text
            If lblTaxRegn1.Text = "" Then
                lblTaxRegn1.Text = "Tax Regn No:"
            End If

            If lblTaxRegn2.Text = "" Then
                lblTaxRegn2.Text = "Tax Regn No2:"
            End If

            If lblTaxRegn3.Text = "" Then
                lblTaxRegn3.Text = "Tax Regn No3:"
            End If
            'show the company details page here

            txtCompanyName.Focus()
        Catch ex As Exception

        End Try

        ' This ties the GST prompt to the GST check box. chkEnableGSTIndia_CheckedChanged, called
        ' below, hides the prompt again when the GSTIN is already verified.
        lblValidateGST.Visible = chkEnableGSTIndia.Checked

        ' A login email fills the subscription email and locks it. Without one, the field is empty
        ' and editable.
        If My.Settings.loginEmail <> "" Then
            txtSubscriptionEmailId.Text = My.Settings.loginEmail
            txtSubscriptionEmailId.ReadOnly = True
        Else
            txtSubscriptionEmailId.Text = ""
            txtSubscriptionEmailId.ReadOnly = False
        End If

        ToolTipBkWebInfo.ToolTipTitle = "Subscription Email Id"
        ToolTipBkWebInfo.SetToolTip(cmdInfo, "This email address will be used to" & vbNewLine & "subscribe to Book Keeper and" & vbNewLine & "will include all of your data.")

        ' These handlers are run by hand so that panel visibility matches the check states set
        ' during Load, including boxes whose value never changed and so raised no CheckedChanged.
        chkEnableGSTIndia_CheckedChanged(sender, e)
        chkCreateCompanyOnWeb_CheckedChanged(sender, e)
        chkEnableCompanyPassword_CheckedChanged(sender, e)
        loadControlsLanguage(Me)

        ' The form is shown from inside Load so that focus can be placed on the company name.
        Me.Show()
        txtCompanyName.Focus()
    End Sub

    Private Sub frmCreateCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The dialog result is set to Cancel before the form closes, so a caller waiting on
        ' ShowDialog receives Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdBrowseCompanyLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseLogo.Click
        Try
            OpenFileDialog1.Filter = "Company Logo | " & ("*.jpg;*.png;*.jpeg")

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The picked image is copied over any earlier file for the same company name. The copy
            ' has no extension whatever type was picked, and deleteLogoSignature looks for exactly
            ' this name.
            Dim companylogo As String = myDocumentBKPath + "\" + txtCompanyName.Text + "_logo"
            My.Computer.FileSystem.CopyFile(OpenFileDialog1.FileName, companylogo, True)

            Using stream As New FileStream(companylogo, FileMode.Open, FileAccess.Read)
                Using img As Image = Image.FromStream(stream)
                    imgCompanyLogo.Image = New Bitmap(img)
                End Using
                stream.Dispose()
            End Using

            ' In web mode the copy is also kept as Base64 PNG text, which is what Load reads back
            ' through StringToBitmap.
            If GlobalDefines.isBKWebModeEnabled Then
                tempLogoImage = BitmapToString(companylogo)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' GetHbitmap creates a GDI handle, and FromHbitmap makes a separate image from it.
    ''' DeleteObject then frees that handle, and the input bitmap is disposed, so callers must not
    ''' use the bitmap they passed in.
    ''' </summary>
    Function BMP_To_IMG(ByVal InBMB As Bitmap) As Image
        Dim OutImage As Image
        Dim hBmp As IntPtr = InBMB.GetHbitmap
        OutImage = Image.FromHbitmap(hBmp)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DeleteObject(hBmp)
        InBMB.Dispose()

        Return OutImage
    End Function

    ''' <summary>
    ''' Reads an image file and re-encodes it as PNG whatever its source format, then returns the
    ''' bytes as Base64. Any error gives an empty string, which Load treats as having no image.
    ''' </summary>
    Private Function BitmapToString(ByVal sImagePath As String) As String
        Try
            Dim ms As New MemoryStream()
            Dim bm As New Bitmap(sImagePath)
            bm.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Dim byteImage() As Byte = ms.ToArray()
            Dim imgStr As String = Convert.ToBase64String(byteImage)
            bm.Dispose()
            Return imgStr
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Same encoding as the overload above but from a bitmap already in memory. The bitmap is not
    ''' disposed here, so the caller keeps it.
    ''' </summary>
    Private Function BitmapToString(ByVal bImage As Bitmap) As String
        Try
            Dim ms As New MemoryStream()
            bImage.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Dim byteImage() As Byte = ms.ToArray()
            Return Convert.ToBase64String(byteImage)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Decodes Base64 text into a bitmap and returns Nothing if the text or the image data is
    ''' invalid. The memory stream is left open because a Bitmap built from a stream needs that
    ''' stream for as long as it lives.
    ''' </summary>
    Private Function StringToBitmap(ByVal sImageData As String) As Bitmap
        Try
            Dim bytes() As Byte = Convert.FromBase64String(sImageData)

            Dim ms As New MemoryStream(bytes)

            Dim bm As New Bitmap(ms)

            Return bm
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Works like the logo browse handler, but the copy ends in "_signature" and goes into
    ''' tempSignatureImage.
    ''' </summary>
    Private Sub cmdBrowseCompanySignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSignature.Click
        Try

            OpenFileDialog1.Filter = "Company Signature | " & ("*.jpg;*.png;*.jpeg")

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim companySignature As String = myDocumentBKPath + "\" + txtCompanyName.Text + "_signature"
            My.Computer.FileSystem.CopyFile(OpenFileDialog1.FileName, companySignature, True)

            Using stream As New FileStream(companySignature, FileMode.Open, FileAccess.Read)
                Using img As Image = Image.FromStream(stream)
                    imgCompanySignature.Image = New Bitmap(img)
                End Using

            End Using


            If GlobalDefines.isBKWebModeEnabled Then
                tempSignatureImage = BitmapToString(companySignature)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' The Nepali date text follows the picker when either the selected country or the stored
    ''' country is Nepal, so the two stay in step with txtNepaliStartDate_KeyDown, which converts
    ''' the other way.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If cmbCountryList.Text = "Nepal" OrElse My.Settings.Country = "Nepal" Then
            Dim np As New AppNepaliDateConvertor

            txtNepaliStartDate.Text = np.ToBS(Me.DateTimePicker1.Value)
        End If

    End Sub

    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The user name, new password, repeat password and admin-device panels follow this check box
    ''' together.
    ''' </summary>
    Private Sub chkEnableCompanyPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableCompanyPassword.CheckedChanged
        If chkEnableCompanyPassword.Checked = True Then
            pnlUserName.Visible = True
            pnlNewPassword.Visible = True
            pnlRepeatPassword.Visible = True
            pnlIsAdminDevice.Visible = True
        Else
            pnlUserName.Visible = False
            pnlNewPassword.Visible = False
            pnlRepeatPassword.Visible = False
            pnlIsAdminDevice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Any key other than Enter counts as an edit, including Shift pressed on its own, because its
    ''' KeyCode is ShiftKey. An edit clears the repeat box, and where a password already exists it
    ''' clears and shows the old-password field so the old password has to be re-entered.
    ''' </summary>
    Private Sub txtNewPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPassword.KeyDown
        If e.KeyCode <> Keys.Enter Then
            lblNewPassword.Text = "New Password:"
            txtRepeatPassword.Text = ""

            If hiddenOldPassword <> "" Then
                txtOldPassword.Text = ""
                pnlOldPassword.Visible = True
            End If
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Warehousing and manufacturing are offered only for "Accounts With Inventory". The info
    ''' tooltip explains the chosen mode, and any other text leaves the panels and tooltip as they
    ''' were.
    ''' </summary>
    Private Sub cmbMaintains_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaintains.SelectedIndexChanged
        If cmbMaintains.Text = "Accounts With Inventory" Then
            pnlEnableWarehousing.Visible = True
            pnlEnableManufacturing.Visible = True
            ToolTip1.ToolTipTitle = "Accounts With Inventory"
            ToolTip1.SetToolTip(cmdInfo, "Create individual inventory items," & vbNewLine & "closing inventory balances are automatically" & vbNewLine & "updated from inventory records.")
            ToolTip1.SetToolTip(cmdInfo, "Create individual inventory items," & vbNewLine & "closing inventory balances are" & vbNewLine & "automatically updated from" & vbNewLine & "inventory records.")
        ElseIf cmbMaintains.Text = "Accounts Only" Then
            pnlEnableWarehousing.Visible = False
            pnlEnableManufacturing.Visible = False
            ToolTip1.ToolTipTitle = "Accounts Only"
            ToolTip1.SetToolTip(cmdInfo, "Closing inventory balances have to be" & vbNewLine & "entered manually through stock accounts.")
            ToolTip1.SetToolTip(cmdInfo, "Closing inventory balances have" & vbNewLine & "to be entered manually through" & vbNewLine & "stock accounts.")
        End If
    End Sub

    Private Sub chkWarehousing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWarehousing.CheckedChanged

    End Sub

    ''' <summary>
    ''' Unticking GST also unticks the composition scheme and hides its rate panel and the GST
    ''' prompt. Ticking it shows the verified icon or the prompt, based on isCompanyGstinVerified.
    ''' </summary>
    Private Sub chkEnableGSTIndia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableGSTIndia.CheckedChanged
        If chkEnableGSTIndia.Checked = True Then
            lblTaxRegn1.Text = "GSTIN"
            pnlGstEInvoice.Visible = True
            pnlComposition.Visible = True
            pnlCompositionTaxRate.Visible = chkEnableCompositionScheme.Checked
            If isCompanyGstinVerified = True Then
                lblValidateGST.Visible = False
                pbValidGSTIN.Visible = True
            Else
                lblValidateGST.Visible = True
                pbValidGSTIN.Visible = False
            End If
        Else
            lblTaxRegn1.Text = frmNewMainMenu.txtTaxNoLabel.Text
            pnlGstEInvoice.Visible = False
            pnlComposition.Visible = False
            chkEnableCompositionScheme.Checked = False
            pnlCompositionTaxRate.Visible = False
            lblValidateGST.Visible = False
        End If

        If lblTaxRegn1.Text = "" Then
            lblTaxRegn1.Text = "Tax Regn No:"
        End If
    End Sub

    ''' <summary>
    ''' A lowercase key is replaced by its uppercase form at the caret or over the selection, and
    ''' the original key press is marked handled. Typing "a" therefore enters "A", so registration
    ''' numbers are stored in capitals.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRegnNumber.KeyPress, txtRegnNumber2.KeyPress, txtRegnNumber3.KeyPress
        If Char.IsLower(e.KeyChar) Then
            Dim regnBox As TextBox = CType(sender, TextBox)
            regnBox.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' TIN/TRN is used only when creating. When altering, the label goes back to the main menu's
    ''' text, or to the generic text if that is empty.
    ''' </summary>
    Private Sub chkEnableVATGCC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableVATGCC.CheckedChanged
        If chkEnableVATGCC.Checked = True AndAlso frmNewMainMenu.alterCompany = False Then
            lblTaxRegn1.Text = "TIN/TRN"
        Else
            lblTaxRegn1.Text = frmNewMainMenu.txtTaxNoLabel.Text
        End If

        If lblTaxRegn1.Text = "" Then
            lblTaxRegn1.Text = "Tax Regn No:"
        End If
    End Sub

    ''' <summary>
    ''' Clears the picture box and deletes the copy "&lt;company name&gt;_&lt;logo or signature&gt;"
    ''' under myDocumentBKPath. When altering, it also deletes the file named just "logo" or
    ''' "signature" in the company folder that the database reports.
    ''' </summary>
    Private Sub deleteLogoSignature(ByVal logoSignature As String, ByVal imgControl As PictureBox)
        Dim companyFolderPath As String = ""
        If frmNewMainMenu.alterCompany = True Then
            Dim ad As New AppDataHelper
            Try
                ad.openDatabase("")
                companyFolderPath = ad.returnCompanyFolderPath
            Catch ex As Exception
                Dim lg As New LogFile
                lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ad.closeDatabase()
            End Try
        End If
        Try

            imgControl.Image = Nothing

            Dim deleteFileWithPath As String = myDocumentBKPath + "\" + txtCompanyName.Text + "_" + logoSignature

            If File.Exists(deleteFileWithPath) = True Then
                File.Delete(deleteFileWithPath)
            End If

            If frmNewMainMenu.alterCompany Then
                deleteFileWithPath = Path.Combine(companyFolderPath, logoSignature)
                If File.Exists(deleteFileWithPath) = True Then
                    File.Delete(deleteFileWithPath)
                End If
            End If
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1080") + vbNewLine + vbNewLine + "ERRCODE: " + getErrorCode("1080", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End Try
    End Sub

    Private Sub cmdDeleteLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteLogo.Click
        deleteLogoSignature("logo", imgCompanyLogo)
        ' Clearing the Base64 text stops the deleted logo from being shown again the next time the
        ' form loads in web mode.
        If GlobalDefines.isBKWebModeEnabled Then

            tempLogoImage = ""
        End If
    End Sub

    Private Sub cmdDeleteSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSignature.Click
        deleteLogoSignature("signature", imgCompanySignature)

        If GlobalDefines.isBKWebModeEnabled Then

            tempSignatureImage = ""
        End If
    End Sub

    Private Sub cmbCountryList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountryList.SelectedIndexChanged

        ' These defaults give a start of 1 April for any country whose details set no
        ' financial-year month.
        Dim defaultStartMonth As Integer = 4
        Dim defaultStartDate As Integer = 1
        'check isdate has to be shown nepali or not; if shown then set up the nepali date based on set format
        txtNepaliStartDate.Visible = False
        DateTimePicker1.Format = DateTimePickerFormat.Long
        DateTimePicker1.Width = 237

        Dim countryName As String = Trim(cmbCountryList.Text)
        ' Text typed into the box that does not exactly match a listed country changes nothing
        ' beyond the date display reset above.
        If Not cmbCountryList.Items.Contains(countryName) Then
            Exit Sub
        End If

        Dim [cObj] As New AppCountryDetails.CountryDetails
        Dim countryDetails As AppCountryDetails.CountryList = [cObj].getDetailsGivenCountryName(countryName)

        txtCurrencySymbol.Text = countryDetails.currencySymbol

        ' The GST panel, VAT check and postcode label are reset before the branch so nothing
        ' carries over from the previously chosen country.
        pnlEnableGSTIndia.Visible = False
        chkEnableVATGCC.Visible = False
        chkEnableVATGCC.Checked = False
        lblPincode.Text = "Zip/Post Code"

        'check if GST or VAT else use Tax Regn No1
        If countryName = "India" Then
            pnlEnableGSTIndia.Visible = True
            chkEnableVATGCC.Visible = False
            lblTaxRegn1.Text = "GSTIN"
            lblPincode.Text = "Pincode"
            lblTaxRegn2.Text = "PAN"
        ElseIf countryName = "Nepal" Then
            pnlEnableGSTIndia.Visible = False
            chkEnableVATGCC.Visible = False
            lblTaxRegn1.Text = "Vat No"
            ' For Nepal the financial-year month is forced to 7 and the day to 17, overriding the
            ' country details.
            countryDetails.financialYear = CStr(7)
            defaultStartDate = 17

            'check isdate has to be shown nepali or not; if shown then set up the nepali date based on set format
            txtNepaliStartDate.Visible = True
            DateTimePicker1.Format = DateTimePickerFormat.Custom
            DateTimePicker1.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            DateTimePicker1.Width = 110

        ElseIf countryName = "Bahrain" OrElse
                countryName = "Saudi Arabia" OrElse
                countryName = "Oman" OrElse
                countryName = "Qatar" OrElse
                countryName = "United Arab Emirates" Then

            ' Ticking VAT raises chkEnableVATGCC_CheckedChanged, and the next line then sets the
            ' TIN/TRN label whatever that handler chose.
            chkEnableVATGCC.Checked = True
            lblTaxRegn1.Text = "TIN/TRN"
        ElseIf countryName = "Kuwait" Then
            chkEnableVATGCC.Checked = True
            lblTaxRegn1.Text = "TIN/TRN"
        Else
            pnlEnableGSTIndia.Visible = False
            chkEnableVATGCC.Visible = False
            ' For other countries, the first tax label is chosen by whether the country's first
            ' tax account contains "VAT@" or "GST@".
            If countryDetails.taxAcc1.Contains("VAT@") Then
                lblTaxRegn1.Text = "VAT No"
            ElseIf countryDetails.taxAcc1.Contains("GST@") Then
                lblTaxRegn1.Text = "GST No"
            Else
                lblTaxRegn1.Text = "Tax Regn No1"
            End If
        End If

        'based on the details of the country the date has to be set here
        If countryDetails.financialYear <> "" Then
            Integer.TryParse(countryDetails.financialYear, defaultStartMonth)

            ' A start month that has already come this year uses the current year, and a later
            ' month uses the previous year. For Nepal in month 5, for example, 7 is after 5, so
            ' the picker goes to day 17 of month 7 of the previous year.
            If defaultStartMonth <= Now.Month Then
                DateTimePicker1.Value = New Date(Now.Year, defaultStartMonth, defaultStartDate)
            Else
                DateTimePicker1.Value = New Date(Now.Year - 1, defaultStartMonth, defaultStartDate)
            End If
        End If
    End Sub

End Class
