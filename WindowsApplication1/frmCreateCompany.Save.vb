' Validates the create/alter-company form and writes the company into its SQLite database. On
' create, it copies sample.db from myDocumentBKPath to a new desktop file and points
' frmNewMainMenu.fname at it before the database is opened; on alter, it works on the database
' already in use. It then rewrites the admin password row and the company row, writes preference
' flags and tax accounts, and stores country-derived defaults in My.MySettings. While writing each
' preference to SETTINGS, it mirrors the same key and value into a Hashtable. On alter in web
' mode, that Hashtable and the password, company and settings2 data are sent to server endpoints.
' Control only reaches the writing stage after every validation step has passed in order.
Imports System.Data.SQLite
Imports System.IO
Imports System.Security.AccessControl
Imports WindowsApplication1.AppTaxAccounts
Imports System.ComponentModel

Partial Public Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to both the Save button and the Save menu item. The company-name checks form one
    ''' If/ElseIf chain, and all saving happens in its final Else. Each failed check shows a
    ''' message, focuses the offending control and leaves without writing anything. The database
    ''' work sits in a Try whose Finally closes the connection. The form closes itself only when
    ''' that Try reached its end and set DialogResult to OK.
    ''' </summary>
    Private Sub cmdSaveCreateCompany_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateCompany.Click, SaveToolStripMenuItem.Click

        ' One LogFile instance serves the whole handler, including the exception logging in the
        ' Catch near the end.
        Dim mlog As New LogFile

        mlog.writetolog("cmdSaveCreateCompany_Click", False, False)
        ' Collects the admin password row with the same keys used for the local insert, so it can
        ' later be sent to the server as JSON.
        Dim admin_data As New Hashtable()
        ' Records whether an admin row existed before it is deleted and re-inserted. This later
        ' decides between the server PUT, POST and DELETE password calls.
        Dim is_company_admin_available As Boolean = False
  
        Dim cnameString As String = txtCompanyName.Text
        ' These are the characters Windows forbids in file names. They are rejected because the
        ' company name becomes part of file names: the desktop database file and the logo and
        ' signature copies in myDocumentBKPath.
        If cnameString.Contains("\") Then
            MsgBox(convertToSecondryLanguage("1058") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1058", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("/") Then
            MsgBox(convertToSecondryLanguage("1059") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1059", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains(":") Then
            MsgBox(convertToSecondryLanguage("1060") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1060", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("*") Then
            MsgBox(convertToSecondryLanguage("1061") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1061", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("?") Then
            MsgBox(convertToSecondryLanguage("1062") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1062", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("""") Then
            MsgBox(convertToSecondryLanguage("1063") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1063", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("<") Then
            MsgBox(convertToSecondryLanguage("1064") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1064", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains(">") Then
            MsgBox(convertToSecondryLanguage("1065") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1065", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.Contains("|") Then
            MsgBox(convertToSecondryLanguage("1066") + vbCrLf + vbCrLf + _
                    "ERRCODE: " + getErrorCode("1066", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.EndsWith(".") Then
            MsgBox(convertToSecondryLanguage("1558") + vbCrLf + vbCrLf + _
                   "ERRCODE: " + getErrorCode("1558", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        ElseIf cnameString.EndsWith(" ") Then
            MsgBox(convertToSecondryLanguage("1559") + vbCrLf + vbCrLf + _
                   "ERRCODE: " + getErrorCode("1558", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtCompanyName.Focus()
        Else
            ' The local copy is no longer needed; everything after reads txtCompanyName.Text
            ' directly.
            cnameString = Nothing
            ' Writes the trimmed name back into the box so every later use sees the same text:
            ' file paths, the company key, the database row and the logo names.
            txtCompanyName.Text = Trim(txtCompanyName.Text)
            ' An empty box passes every character test above, because it contains nothing and ends
            ' with nothing, so it is caught here.
            If Trim(txtCompanyName.Text) = "" Then
                MsgBox(convertToSecondryLanguage("1067") + vbCrLf + vbCrLf + _
                       "ERRCODE: " + getErrorCode("1067", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtCompanyName.Focus()
                Exit Sub
            End If

            ' An email is required and must pass isValidEmailId. If it is not yet verified, a web
            ' company is blocked outright, while a local company may continue after the user
            ' confirms.
            If Not txtEmailId.Text = "" Then
                If isValidEmailId(txtEmailId.Text) = True Then
                    ' A verified email needs no further action; the empty branch simply falls
                    ' through to the next check.
                    If isCompanyEmailVerified = True Then

                    Else
                        ' Switching to the first tab makes the email box visible before it takes
                        ' focus.
                        If chkCreateCompanyOnWeb.Checked = True Then
                            MsgBox(convertToSecondryLanguage("1068") + vbCrLf + vbCrLf + _
                                   "ERRCODE: " + getErrorCode("1068", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                            tabControl1.SelectedIndex = 0
                            txtEmailId.Focus()
                            Exit Sub
                        Else
                            ' DefaultButton2 makes No the default answer, so pressing Enter
                            ' cancels the save instead of proceeding with an unverified email.
                            If MsgBox("Your Email Id is not verified." + vbCrLf +
                                      "Due to this some of the feature may not work properly." + vbCrLf +
                                      "Do you still want to create/alter company?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, convertToSecondryLanguage("proceed") + "?") = MsgBoxResult.Yes Then

                            Else
                                txtEmailId.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    MsgBox(convertToSecondryLanguage("1068") + vbCrLf + vbCrLf + _
                           "ERRCODE: " + getErrorCode("1068", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtEmailId.Focus()
                    Exit Sub
                End If
            Else
                MsgBox(convertToSecondryLanguage("1069") + vbCrLf + vbCrLf + _
                       "ERRCODE: " + getErrorCode("1069", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtEmailId.Focus()
                Exit Sub
            End If

            If chkEnableGSTIndia.Checked = True Then
                ' An invalid GSTIN is only a warning. Answering Yes keeps going with the number as
                ' typed, and answering No stops the save.
                If isValidGSTIN(txtRegnNumber.Text) = False Then
                    If MsgBox(convertToSecondryLanguage("1070") + vbCrLf + convertToSecondryLanguage("1548"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                        txtRegnNumber.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' GST India and GCC VAT are mutually exclusive. Because of this, later code never sees
            ' both tax modes on and never sets the tax label twice.
            If chkEnableGSTIndia.Checked = True AndAlso chkEnableVATGCC.Checked = True Then
                MsgBox(convertToSecondryLanguage("1071") + vbCrLf + vbCrLf + _
                      "ERRCODE: " + getErrorCode("1071", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                chkEnableGSTIndia.Focus()
                Exit Sub
            End If

            ' With a company password on, the new and repeated entries must match. When the
            ' old-password panel is showing, the typed old password must also match the stored
            ' one.
            If chkEnableCompanyPassword.Checked = True Then
                If txtNewPassword.Text <> txtRepeatPassword.Text Then
                    MsgBox(convertToSecondryLanguage("1072") + vbCrLf + vbCrLf + _
                           "ERRCODE: " + getErrorCode("1072", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    tabControl1.SelectedTab = TabPage4
                    txtNewPassword.Focus()
                    Exit Sub
                End If

                'Chk whre teh Old password is equivalent to the Hidden_Old_Password
                If pnlOldPassword.Visible = True Then
                    ' The comparison is between encrypted forms: the typed old password is
                    ' encrypted and matched against hiddenOldPassword, which holds the stored
                    ' value.
                    If encryptPassword(txtOldPassword.Text) <> hiddenOldPassword Then
                        MsgBox(convertToSecondryLanguage("1073") + vbCrLf + vbCrLf + _
                               "ERRCODE: " + getErrorCode("1073", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        tabControl1.SelectedTab = TabPage4
                        txtOldPassword.Focus()
                        Exit Sub
                    End If
                End If
            Else
                ' A company created on the web must have a company password, so turning the option
                ' off is refused in that mode.
                If chkCreateCompanyOnWeb.Checked = True Then
                    MsgBox(convertToSecondryLanguage("1572") + vbCrLf + vbCrLf + _
                            "ERRCODE: " + getErrorCode("1072", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    tabControl1.SelectedTab = TabPage4
                    chkEnableCompanyPassword.Focus()
                    Exit Sub
                End If

            End If

            Dim jsonForCreateCompanyAPI As New ArrayList
            ' Every preference written to the SETTINGS table below is also added here under the
            ' same name, and later sent as the "settings" part of a PUT.
            Dim jsonForCreateUpdateSettingsAPI As New Hashtable
            ' Handed to createGSTTaxAccounts. If it is non-empty afterwards, it is posted to the
            ' create-company endpoint in the alter sync.
            Dim jsonStringForCreateCompanyAPI As String = ""

            ' Text typed in that is not one of the list items is replaced by "Accounts With
            ' Inventory". As a result, the inventory branch further down handles it.
            If cmbMaintains.Items.Contains(cmbMaintains.Text) = True Then

            Else
                cmbMaintains.Text = "Accounts With Inventory"
            End If


            mlog.writetolog("company name  : " + txtCompanyName.Text, False, False)
            mlog.writetolog("financial year: " + DateTimePicker1.Value, False, False)

            ' The default target is the desktop, named after the company with the backup
            ' extension. In web mode this path is replaced below with a .bk name built by
            ' getUniqueDBName.
            Dim fname As String = IO.Path.Combine(FileIO.SpecialDirectories.Desktop, txtCompanyName.Text + ".db_BookKeeper_Backup")

            ' Only a new company gets a key and a fresh database file; an alter keeps the file
            ' already open.
            If frmNewMainMenu.alterCompany = False Then
                Dim u_current_time_stamp As Long = New AppAPIs.UnixTimeStamp().convertDateTimeToUnixTimestamp(Now)
                Dim com_key_fr_bkweb As String = ""
                ' The key joins the login email, the company name and the current Unix timestamp
                ' with underscores. replaceAllSpecialCharacters then turns whatever it treats as
                ' special into "_". The timestamp keeps two companies with the same name from the
                ' same login apart.
                com_key_fr_bkweb = My.MySettings.Default.loginEmail + "_" + txtCompanyName.Text + "_" & u_current_time_stamp
                com_key_fr_bkweb = replaceAllSpecialCharacters(com_key_fr_bkweb, "_")
                ' Web mode needs both the module flag and the checkbox; otherwise the company is
                ' kept on this PC only.
                If isBKWebModuleEnabled = True AndAlso chkCreateCompanyOnWeb.Checked = True Then
                    ' The subscription email is handled only while the box is editable. It must be
                    ' non-empty and verified online, and then registered. A failed registration
                    ' ends the save without a message from this method.
                    If txtSubscriptionEmailId.ReadOnly = False Then
                        If txtSubscriptionEmailId.Text <> "" AndAlso isEmailIdVerifiedOnline(txtSubscriptionEmailId.Text) = True Then
                            If registerSubscriptionEmailId(txtSubscriptionEmailId.Text) = True Then

                            Else
                                Exit Sub
                            End If
                        Else
                            MsgBox(convertToSecondryLanguage("1068") + vbCrLf + vbCrLf +
                                   "ERRCODE: " + getErrorCode("1068", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                            txtSubscriptionEmailId.Focus()
                            Exit Sub
                        End If
                    End If

                    ' Shared state: the alter path later reads companyKeyForBKWeb to decide
                    ' whether to sync with the server and to tag every request.
                    companyKeyForBKWeb = com_key_fr_bkweb

                    fname = IO.Path.Combine(FileIO.SpecialDirectories.Desktop, getUniqueDBName(txtCompanyName.Text.Trim) + ".bk")
                    isBKWebModeEnabled = True

                Else
                    ' A company kept on this PC registers, lists and numbers its single invoice
                    ' series with its key.
                    My.MySettings.Default.SingleSeries_Company_Key = com_key_fr_bkweb
                    ' Marks this session as local. The password insert and the end-of-save sync
                    ' both test this flag.
                    isBKWebModeEnabled = False
                End If

                Try
                    ' The copy is called with overwrite False, so an existing file with the same
                    ' name on the desktop makes File.Copy throw and the save stops with a message.
                    ' The existing file is never replaced.
                    File.Copy(myDocumentBKPath & "\" & "sample.db", fname, False)

                    ' frmNewMainMenu.fname only changes after the copy has succeeded, so a failed
                    ' copy leaves the previous database selection in place.
                    frmNewMainMenu.fname = fname

                Catch ex As Exception
                    MsgBox(convertToSecondryLanguage("1074") + vbCrLf + ex.Message + vbCrLf + vbCrLf + _
                           "ERRCODE: " + getErrorCode("1074", CreateCompany_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    txtCompanyName.Focus()
                    Exit Sub

                End Try
            End If


            ' The progress bar advances in fixed steps from 0 to 100 as the stages below finish,
            ' and is hidden again at the end or on failure.
            Me.Cursor = Cursors.WaitCursor
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0


            If frmNewMainMenu.alterCompany = False Then
                ' On create, unless the login email contains the marker tested here, the company
                ' details are copied into shared fields. compInfoThread is then started if it is
                ' not already running. The fields are filled before RunWorkerAsync is called.
                If My.MySettings.Default.loginEmail.Contains("@bookkeeper") = False Then
                    _user_type = ""
                    _business_type = cmbBussinessType.Text.Trim
                    _u_name = txtCompanyName.Text.Trim
                    _country = cmbCountryList.Text.Trim
                    _pincode = ""
                    _phone = txtPhoneNumber.Text.Trim
                    _email = txtEmailId.Text.Trim
                    ' The two address lines are joined with a single space, so blank lines leave a
                    ' stray space that Trim does not remove.
                    _address = txtAddress1.Text.Trim + " " + txtAddress2.Text.Trim

                    If compInfoThread.IsBusy <> True Then
                        compInfoThread.RunWorkerAsync()
                    End If
                End If
            End If


            ' This one connection serves all the writes that follow. It is closed in the Finally
            ' of the Try further down.
            Dim db As New AppDataHelper
            db.openDatabase("")

            If frmNewMainMenu.alterCompany = False Then
                ' A new company starts from the copied sample file. Any settings2 rows in it are
                ' deleted before updateSettingsTable runs.
                If db.tableExists("settings2") Then
                    db.nativeInsertUpdateDelete("delete from settings2",
                                                False)
                End If

                db.updateSettingsTable()
            End If

            ProgressBar1.Value = 10

            ' -----------------------------

            If frmNewMainMenu.alterCompany = True Then
                ' On a rename, the stored logo and signature are copied to files named after the
                ' new company in myDocumentBKPath, so the copy below finds them under the new
                ' name. A missing image or a failed copy is ignored.
                Try
                    Dim cnameInDB As String = db.getCompanyName

                    If txtCompanyName.Text <> cnameInDB Then

                        Dim logoPathInDB As String = db.getCompanyLogo
                        Dim logoPathInMyDocumentBKPath As String = myDocumentBKPath + "\" + txtCompanyName.Text + "_logo"

                        Dim signaturePathInDB As String = db.getCompanySignature
                        Dim signaturePathInMyDocumentBKPath As String = myDocumentBKPath + "\" + txtCompanyName.Text + "_signature"

                        FileIO.FileSystem.CopyFile(logoPathInDB, logoPathInMyDocumentBKPath, overwrite:=True)
                        FileIO.FileSystem.CopyFile(signaturePathInDB, signaturePathInMyDocumentBKPath, overwrite:=True)

                    End If
                Catch ex As Exception
                End Try

                ' The first argument to insertOrUpdateRowsInSetting2Table is True when the row is
                ' missing and False when it exists, giving an insert-or-update per flag. The
                ' verified state is stored as 1 or 0.
                If db.isSetting2ForGivenSettingAvailable("isCompanyGstinVerified") = True Then
                    db.insertOrUpdateRowsInSetting2Table(False, "isCompanyGstinVerified", "", IIf(isCompanyGstinVerified = True, 1, 0), "")
                Else
                    db.insertOrUpdateRowsInSetting2Table(True, "isCompanyGstinVerified", "", IIf(isCompanyGstinVerified = True, 1, 0), "")
                End If

                If db.isSetting2ForGivenSettingAvailable("isCompanyEmailVerified") = True Then
                    db.insertOrUpdateRowsInSetting2Table(False, "isCompanyEmailVerified", "", IIf(isCompanyEmailVerified = True, 1, 0), "")
                Else
                    db.insertOrUpdateRowsInSetting2Table(True, "isCompanyEmailVerified", "", IIf(isCompanyEmailVerified = True, 1, 0), "")
                End If
            End If

            ' Copies the name-based logo and signature files into the company folder as "logo" and
            ' "signature". If either source file is missing, the exception is swallowed and saving
            ' continues.
            Try
                Dim path_company_folder As String = db.returnCompanyFolderPath

                File.Copy(IO.Path.Combine(myDocumentBKPath, txtCompanyName.Text + "_logo"), _
                      IO.Path.Combine(path_company_folder, "logo"), overwrite:=True)
                File.Copy(IO.Path.Combine(myDocumentBKPath, txtCompanyName.Text + "_signature"), _
                        IO.Path.Combine(path_company_folder, "signature"), overwrite:=True)
            Catch ex As Exception

            End Try

            ProgressBar1.Value = 20

            Try
                ' Older or sample databases may lack the passwords table, so it is created with
                ' unique_server_id before any row is read or written.
                If db.tableExists("passwords") = False Then
                    db.nativeInsertUpdateDelete(
                    "CREATE TABLE passwords (uname TEXT PRIMARY KEY, pwd TEXT, role TEXT, remarks TEXT, unique_server_id TEXT);" _
                    , False)
                End If

                Dim admin_u_s_id As String = ""
                ' admin_u_s_id is passed into the lookup and is reused below as the server id
                ' whenever it comes back non-empty.
                is_company_admin_available = db.isUserExistsInPasswordtable("admin", admin_u_s_id)
                'This is a reverse style code since we are deleting the admin password if it alredy exists instead
                'of checking whre the password in the UI has been changed, n done this was of delete and re-insert for saving time. 

                db.nativeInsertUpdateDelete("DELETE FROM passwords WHERE uname='admin';", False)

                ' An admin row is written back only when a password is enabled and non-empty.
                ' Otherwise every row in passwords is deleted, not just the admin one.
                If chkEnableCompanyPassword.Checked = True AndAlso txtNewPassword.Text <> "" Then

                    Dim sqlpass As String = "INSERT INTO passwords (uname,pwd,role,remarks) VALUES (@uname,@pwd,@role,@remarks);"
                    Dim passInsertCommand As New SQLiteCommand

                    With passInsertCommand

                        ' In web mode the row also carries unique_server_id. An existing admin id
                        ' is kept, so the server row keeps its identity, and a new id is made only
                        ' when none was found.
                        If isBKWebModeEnabled = True Then
                            sqlpass = "INSERT INTO passwords (uname,pwd,role,remarks,unique_server_id) VALUES (@uname,@pwd,@role,@remarks,@unique_server_id);"

                            If admin_u_s_id = "" Then
                                admin_u_s_id = getUniqueServerID()
                
                            End If

                            .Parameters.AddWithValue("@unique_server_id", admin_u_s_id)
                            admin_data.Add("unique_server_id", admin_u_s_id)
                        End If

                        .CommandText = sqlpass


                        .Parameters.AddWithValue("@uname", "admin")
                        admin_data.Add("uname", "admin")

                        ' When the box still holds the stored encrypted value unchanged, that
                        ' value is saved as-is rather than encrypted a second time, which would
                        ' make the old password stop working.
                        If txtNewPassword.Text = hiddenOldPassword Then ' Less chance
                            .Parameters.AddWithValue("@pwd", hiddenOldPassword)
                            admin_data.Add("pwd", hiddenOldPassword)
                        Else
                            .Parameters.AddWithValue("@pwd", encryptPassword(txtNewPassword.Text))
                            admin_data.Add("pwd", encryptPassword(txtNewPassword.Text))
                        End If

                        .Parameters.AddWithValue("@role", "admin")
                        admin_data.Add("role", "admin")

                        .Parameters.AddWithValue("@remarks", "")
                        admin_data.Add("remarks", "")


                    End With

                    ' The SQL text is empty because the prepared command carries both the
                    ' statement and its parameters.
                    db.nativeInsertUpdateDelete("", False, passInsertCommand)

                Else
                    db.nativeInsertUpdateDelete("DELETE FROM passwords;", False)
                End If

                ' The company table holds one row: it is emptied and then re-inserted from the
                ' form on both create and alter.
                db.nativeInsertUpdateDelete(
                    "delete from company;", _
                    False _
                    )

                Dim sql3 As String = "insert into company (c_name,fin_yr,address1,address2,email_id,phone,tax_regn,logo_path,signature_path,tax_regn2,tax_regn3) "
                Dim com1SqliteCommand = New SQLiteCommand
                With com1SqliteCommand
                    sql3 += "values (@c_name,@fin_yr,@address1,@address2,@email_id,@phone,@tax_regn,@logo_path,@signature_path,@tax_regn2,@tax_regn3);"

                    .CommandText = sql3

                    ' The text fields pass through convertWritableString before binding. The logo
                    ' and signature paths are bound unchanged from tempLogoImage and
                    ' tempSignatureImage.
                    .Parameters.AddWithValue("@c_name", convertWritableString(txtCompanyName.Text))
                    ' Only the date part of the picker is kept, converted to the format the
                    ' database uses for dates.
                    .Parameters.AddWithValue("@fin_yr", db.convertDateFromDisplayToSqliteFormat(DateTimePicker1.Value.Date()))
                    .Parameters.AddWithValue("@address1", convertWritableString(txtAddress1.Text))
                    .Parameters.AddWithValue("@address2", convertWritableString(txtAddress2.Text))
                    .Parameters.AddWithValue("@email_id", convertWritableString(txtEmailId.Text))
                    .Parameters.AddWithValue("@phone", convertWritableString(txtPhoneNumber.Text))
                    .Parameters.AddWithValue("@tax_regn", convertWritableString(txtRegnNumber.Text))
                    .Parameters.AddWithValue("@logo_path", tempLogoImage)
                    .Parameters.AddWithValue("@signature_path", tempSignatureImage)
                    .Parameters.AddWithValue("@tax_regn2", convertWritableString(txtRegnNumber2.Text))
                    .Parameters.AddWithValue("@tax_regn3", convertWritableString(txtRegnNumber3.Text))

                End With

                db.nativeInsertUpdateDelete(
                    "",
                    False,
                    com1SqliteCommand)

                ProgressBar1.Value = 30

                'saving default data to settings2 table
                Dim retvalueSettings2 As Boolean = False

                ' "Accounts Only" also unticks manufacturing, so the manufacturing step below
                ' always writes 'no' for that choice.
                If cmbMaintains.Text = "Accounts Only" Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set inventory_pref='no'", False)
                    jsonForCreateUpdateSettingsAPI.Add("inventory_pref", "no")
                    chkManufacturing.Checked = False

                ElseIf cmbMaintains.Text = "Accounts With Inventory" Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set inventory_pref='yes'", False)
                    jsonForCreateUpdateSettingsAPI.Add("inventory_pref", "yes")


                End If

                If chkManufacturing.Checked = True Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set manufacturing_pref='yes'", False)
                    jsonForCreateUpdateSettingsAPI.Add("manufacturing_pref", "yes")

                Else
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set manufacturing_pref='no'", False)
                    jsonForCreateUpdateSettingsAPI.Add("manufacturing_pref", "no")

                End If

                ' Menu visibility follows the value read back from the database, not the checkbox,
                ' so the menus match what was actually stored.
                retvalueSettings2 = db.isManufacturing
                frmTransactionTypeMenu.ManufacturingJournalToolStripMenuItem.Visible = retvalueSettings2
                frmTransactionTypeMenu.ViewManufacturingJournal.Visible = retvalueSettings2
                frmTransactionTypeMenu.CreateManufacturingJournal.Visible = retvalueSettings2
                frmTransactionTypeMenu.ToolStripLabel11.Visible = retvalueSettings2

                frmNewMainMenu.toolbarMfgJournal.Visible = retvalueSettings2
                frmNewMainMenu.ManufacturingJournalToolStripMenuItem.Visible = retvalueSettings2


                If chkWarehousing.Checked = True Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set warehouse_pref='yes'", False)
                    jsonForCreateUpdateSettingsAPI.Add("warehouse_pref", "yes")

                    ' A local company with warehousing has its batch setting turned off in
                    ' settings2; a web company's batch row is left as it is. Batch expiry in the
                    ' item table is turned off in both cases.
                    If chkCreateCompanyOnWeb.Checked = True Then

                    Else
                        db.nativeInsertUpdateDelete("UPDATE settings2 SET status=0 WHERE name='batch';", False)
                    End If

                    My.MySettings.Default.ItemTable_EnableBatchExpiry = False
       

                    ' For "Contract Accounting", an item_warehouse row labelled 'Site' is switched
                    ' on: it is updated if it exists and inserted otherwise.
                    If cmbBussinessType.Text = "Contract Accounting" Then

                        Dim dr As SQLiteDataReader = Nothing
                        db.selectFromDatabase("SELECT * FROM settings2 WHERE name='item_warehouse';", dr)

                        ' Read returns True when at least one row matched. The reader is closed
                        ' before the next write on the same connection.
                        Dim itemWarehouseExists As Boolean = dr.Read
                        dr.Close()

                        If itemWarehouseExists Then
                            db.nativeInsertUpdateDelete("UPDATE settings2 SET status=1, label='Site' WHERE name='item_warehouse';", False)
                        Else
                            retvalueSettings2 = db.nativeInsertUpdateDelete("INSERT INTO settings2(name, label, status, remarks) VALUES ('item_warehouse', 'Site', 1,'');", False)
                        End If

                    End If

                Else
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set warehouse_pref='no'", False)
                    jsonForCreateUpdateSettingsAPI.Add("warehouse_pref", "no")

                    ' Without warehousing, batch expiry is turned off only for web companies.
                    If chkCreateCompanyOnWeb.Checked = True Then
                        My.MySettings.Default.ItemTable_EnableBatchExpiry = False
                    End If

                End If

                retvalueSettings2 = db.isWarehouse

                'GSTIndia
                Dim labelForTaxRegnNumber1 As String = lblTaxRegn1.Text
                ' The tax label starts as the form's own label text. It becomes "GSTIN" when GST
                ' is stored as on, or "TIN/TRN" when GCC VAT is on.
                If chkEnableGSTIndia.Checked = True Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set gstIndia_pref='yes'", False)
                    jsonForCreateUpdateSettingsAPI.Add("gstIndia_pref", "yes")

                Else
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set gstIndia_pref='no'", False)
                    jsonForCreateUpdateSettingsAPI.Add("gstIndia_pref", "no")

                End If

                retvalueSettings2 = db.isGSTIndiaOn
                If retvalueSettings2 = True Then

                    'Tax-reg 1 label
                    labelForTaxRegnNumber1 = "GSTIN"
                    'Tax-reg 1 label

                    'Invoice Heading 'Composition scheme
                    If chkEnableCompositionScheme.Checked = True Then
                        db.nativeInsertUpdateDelete("UPDATE SETTINGS set composition_pref='yes'", False)
                        jsonForCreateUpdateSettingsAPI.Add("composition_pref", "yes")

                        ' Decimal.TryParse sets the value to 0 when the text is not a number, so
                        ' bad input and an explicit 0 both end up as 1. For example, "abc" gives
                        ' 1, "0" gives 1 and "2.5" gives 2.5.
                        Dim composition_perc As Decimal = 1
                        Decimal.TryParse(txtTaxRateForComposition.Text, composition_perc)
                        If composition_perc = 0 Then
                            composition_perc = 1
                        End If

                        Dim compositionCommand As New SQLiteCommand
                        compositionCommand.CommandText = "UPDATE SETTINGS set composition_percentage=@composition_percentage;"
                        compositionCommand.Parameters.AddWithValue("@composition_percentage", composition_perc)
                        db.nativeInsertUpdateDelete("", False, compositionCommand)
                        jsonForCreateUpdateSettingsAPI.Add("composition_percentage", composition_perc)

                        ' Composition mode always sets the heading to 'Bill of Supply' and turns
                        ' off the HSN summary and the separate CGST/SGST/IGST columns.
                        db.nativeInsertUpdateDelete("UPDATE SETTINGS set inv_heading='Bill of Supply';", False)
                        jsonForCreateUpdateSettingsAPI.Add("inv_heading", "Bill of Supply")

                        My.MySettings.Default.ItemTable_DisplayHSNSummary = False
                        My.MySettings.Default.ItemTable_DisplaySeparateCGSTSGSTIGSTColumns = False

                    Else
                        db.nativeInsertUpdateDelete("UPDATE SETTINGS set composition_pref='no'", False)
                        jsonForCreateUpdateSettingsAPI.Add("composition_pref", "no")

                        ' Only the headings 'Sales Invoice' and 'Bill of Supply' are changed to
                        ' 'Tax Invoice'; any other custom heading stays as it is. The HSN summary
                        ' and separate GST columns are turned on.
                        db.nativeInsertUpdateDelete("UPDATE SETTINGS set inv_heading='Tax Invoice' WHERE inv_heading='Sales Invoice' OR inv_heading='Bill of Supply';", False)
                        jsonForCreateUpdateSettingsAPI.Add("inv_heading", "Tax Invoice")

                        My.MySettings.Default.ItemTable_DisplayHSNSummary = True
                        My.MySettings.Default.ItemTable_DisplaySeparateCGSTSGSTIGSTColumns = True
                    End If
                    'Invoice Heading 'Composition scheme

                    ProgressBar1.Value = 40
                    'Create tax accounts when GST option is set

                    db.createGSTTaxAccounts(jsonStringForCreateCompanyAPI)

                    ' With GST on, SKU and dispatch details are shown; the VAT branch below turns
                    ' them off again.
                    My.MySettings.Default.ItemTable_DisplaySKU = True
                    My.MySettings.Default.DispatchDetailsInSalesInvoice = True


                End If
                ' The GST-related display settings are saved before the VAT step, which saves
                ' again only when VAT is on.
                My.MySettings.Default.Save()

                ProgressBar1.Value = 50
                If chkEnableVATGCC.Checked = True Then
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set vatGCC_pref='yes'", False)
                    jsonForCreateUpdateSettingsAPI.Add("vatGCC_pref", "yes")

                Else
                    db.nativeInsertUpdateDelete("UPDATE SETTINGS set vatGCC_pref='no'", False)
                    jsonForCreateUpdateSettingsAPI.Add("vatGCC_pref", "no")

                End If

                ' With VAT stored as on, the GCC VAT accounts are created and the GST-specific
                ' display options are switched off.
                retvalueSettings2 = db.isVATGCCOn
                If retvalueSettings2 = True Then

                    'Tax-reg 1 label
                    labelForTaxRegnNumber1 = "TIN/TRN"
                    'Tax-reg 1 label

                    db.createGCCVatAccounts

                    My.MySettings.Default.ItemTable_DisplaySKU = False
                    My.MySettings.Default.DispatchDetailsInSalesInvoice = False
                    My.MySettings.Default.ItemTable_DisplaySeparateCGSTSGSTIGSTColumns = False

                    My.MySettings.Default.Save()

                End If
                ' otherwise
                Dim taxLabelCommand As New SQLiteCommand
                ' The tax label is written in every case, so a company that uses neither tax mode
                ' stores the form's own label text.
                taxLabelCommand.CommandText = "UPDATE SETTINGS set tax_label=@tax_label"
                taxLabelCommand.Parameters.AddWithValue("@tax_label", labelForTaxRegnNumber1)
                db.nativeInsertUpdateDelete("", False, taxLabelCommand)
                jsonForCreateUpdateSettingsAPI.Add("tax_label", labelForTaxRegnNumber1)

                ' The symbol is trimmed and single quotes are removed, and an empty result becomes
                ' "$". For example, " ' " becomes "" and then "$".
                Dim curr_symbol As String = Trim(txtCurrencySymbol.Text)
                curr_symbol = curr_symbol.Replace("'", "")
                If curr_symbol = "" Then
                    curr_symbol = "$"
                End If

                Dim currencySymbolCommand As New SQLiteCommand
                currencySymbolCommand.CommandText = "UPDATE SETTINGS SET currency_symbol=@currency_symbol"
                currencySymbolCommand.Parameters.AddWithValue("@currency_symbol", curr_symbol)
                db.nativeInsertUpdateDelete("", False, currencySymbolCommand)
                jsonForCreateUpdateSettingsAPI.Add("currency_symbol", curr_symbol)

                ProgressBar1.Value = 60

                ' Country defaults are applied only when creating, and only when the typed country
                ' is one of the list items.
                If frmNewMainMenu.alterCompany = False Then

                    Dim country As String = Trim(cmbCountryList.Text)

                    If cmbCountryList.Items.Contains(country) Then
                        Dim myCountryDetails As New AppCountryDetails.CountryDetails
                        Dim curr_ctr_details As AppCountryDetails.CountryList = myCountryDetails.getDetailsGivenCountryName(country)

                        ' A country with no sub-unit leaves secondary_unit as it was in the copied
                        ' sample database.
                        If curr_ctr_details.subUnit <> "" Then
                            Dim secondaryUnitCommand As New SQLiteCommand
                            secondaryUnitCommand.CommandText = "UPDATE SETTINGS set secondary_unit=@secondary_unit"
                            secondaryUnitCommand.Parameters.AddWithValue("@secondary_unit", curr_ctr_details.subUnit)
                            db.nativeInsertUpdateDelete("", False, secondaryUnitCommand)
                            jsonForCreateUpdateSettingsAPI.Add("secondary_unit", curr_ctr_details.subUnit)
                        End If

                        ' Missing country data falls back to 2 decimal places and to the
                        ' "123,456,789.89" currency format. A missing date format leaves the
                        ' current setting unchanged.
                        If curr_ctr_details.decimalPlace <> "" Then
                            My.MySettings.Default.DecimalPlace = curr_ctr_details.decimalPlace

                        Else
                            My.MySettings.Default.DecimalPlace = 2
                        End If

                        If curr_ctr_details.currencyFormat <> "" Then
                            My.MySettings.Default.currencyFormat = curr_ctr_details.currencyFormat

                        Else
                            My.MySettings.Default.currencyFormat = "123,456,789.89"
                        End If

                        If curr_ctr_details.dateFormat <> "" Then
                            My.MySettings.Default.DateFormat = curr_ctr_details.dateFormat

                        End If

                        ' India and Bangladesh use numbering system 1 and every other country uses
                        ' 0. Nepali dates are shown only for Nepal.
                        If country = "India" OrElse country = "Bangladesh" Then
                            My.MySettings.Default.NumberingSystem = 1

                        Else
                            My.MySettings.Default.NumberingSystem = 0

                        End If

                        If country = "Nepal" Then
                            My.MySettings.Default.DisplayNepaliDate = True

                        Else
                            My.MySettings.Default.DisplayNepaliDate = False

                        End If

                        My.MySettings.Default.Country = country

                        If frmNewMainMenu.alterCompany = False Then
                            My.MySettings.Default.companyBusinessType = cmbBussinessType.Text
                        End If

                        ' The country and business type are saved before any tax accounts are
                        ' made.
                        My.MySettings.Default.Save()

                        'Now inserting the tax rates in company database
                        If country = "India" Then

                        ElseIf (country = "Bahrain" OrElse country = "Saudi Arabia" OrElse country = "Oman" OrElse country = "Qatar") OrElse country = "United Arab Emirates" Then
                            ' India gets no accounts here; its GST accounts come from
                            ' createGSTTaxAccounts when GST is on. The listed Gulf countries get
                            ' the GCC VAT accounts. Every other country gets up to two accounts
                            ' from its country data.
                            db.createGCCVatAccounts()

                        Else
                            Dim taxAccName1 As String = ""
                            Dim taxAccRate1 As Decimal = 0

                            Dim taxAccName2 As String = ""
                            Dim taxAccRate2 As Decimal = 0
                            If curr_ctr_details.taxAcc1 <> "" Then
                                taxAccName1 = curr_ctr_details.taxAcc1

                                Dim atPos = curr_ctr_details.taxAcc1.ToString.IndexOf("@")
                                Dim percentPos = curr_ctr_details.taxAcc1.ToString.IndexOf("%")

                                ' Mid is 1-based, so start atPos + 2 is the first character after
                                ' "@", and length percentPos - atPos - 1 takes everything up to but
                                ' not including "%". For "VAT @ 20%", "@" is at index 4 and "%" at
                                ' index 8, so Mid(s, 6, 3) gives " 20" and the rate is 20. The
                                ' account name keeps the whole text. If the slice is not a number,
                                ' the rate stays 0.
                                Decimal.TryParse(Mid(curr_ctr_details.taxAcc1.ToString, atPos + 2, percentPos - atPos - 1), taxAccRate1)
                            End If

                            If curr_ctr_details.taxAcc2 <> "" Then
                                taxAccName2 = curr_ctr_details.taxAcc2

                                Dim atPos = curr_ctr_details.taxAcc2.ToString.IndexOf("@")
                                Dim percentPos = curr_ctr_details.taxAcc2.ToString.IndexOf("%")

                                ' This uses the same "@" to "%" slice as the first tax account, so
                                ' a second account text without a number there also gets rate 0.
                                Decimal.TryParse(Mid(curr_ctr_details.taxAcc2.ToString, atPos + 2, percentPos - atPos - 1), taxAccRate2)
                            End If

                            ' An account is created only for a non-empty name. The whole text, for
                            ' example "VAT @ 20%", becomes the account name, with the parsed rate
                            ' passed alongside it.
                            If taxAccName1 <> "" Then
                                db.createTaxAccountFromCreateCompany(taxAccName1, taxAccRate1)
                            End If

                            If taxAccName2 <> "" Then
                                db.createTaxAccountFromCreateCompany(taxAccName2, taxAccRate2)
                            End If

                        End If

                    End If

                End If

                If isBKWebModeEnabled = True Then
                    ' Web companies always use single-series invoicing. The chosen logo and
                    ' signature paths are kept in the shared company_Logo and company_Signature.
                    My.MySettings.Default.Enable_SingleSeries_For_Invoicing = True
                    company_Logo = tempLogoImage
                    company_Signature = tempSignatureImage

                End If

                ' City, state and pincode are kept only in the user settings, not in the company
                ' table written above.
                My.MySettings.Default.companyCity = txtCity.Text.Trim
                My.MySettings.Default.companyState = txtState.Text.Trim
                My.MySettings.Default.companyPincode = txtPincode.Text.Trim

                My.MySettings.Default.isEInvoiceActive = chkEnableEInvoice.Checked
                My.MySettings.Default.enableAuditTrail = chkEnableAuditTrail.Checked

                My.MySettings.Default.Save()
                db.updateDevicesTable()

                If frmNewMainMenu.alterCompany = True Then
                    ' Alter and create call updateSettings2Table with different flag patterns: the
                    ' first argument is False here and True on create.
                    db.updateSettings2Table(False, Me.Name, False, False, False, False, True, False)

                    ' =============================== Entri for Company Crete Update Company account in BKWEB

                    If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
                        ' Runs only on alter in web mode with a known key. In order, it sends: the
                        ' settings PUT, the company POST when a tax JSON was produced, the
                        ' password call, the company PUT and the settings2 PUT.
                        Dim json_settings As New Hashtable
                        Dim json_settings_str As String = ""

                        Dim new_json_settings_api_response As String = ""
                        Dim new_app_server_api1 As New AppServerAPIs

                        json_settings.Add("company_key", companyKeyForBKWeb)
                        json_settings.Add("settings", jsonForCreateUpdateSettingsAPI)
                        json_settings_str = AppExportImport.createJson(json_settings)

                        new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(json_settings_str, urlAPIforSettings, "PUT")

                        If jsonStringForCreateCompanyAPI <> "" Then
                            new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(jsonStringForCreateCompanyAPI, urlAPIforCreateCompanyBase, "POST")

                        End If

                        Dim new_json_api_response As String = ""


                        If chkEnableCompanyPassword.Checked = True AndAlso _
                            txtNewPassword.Text <> "" Then


                            ' An admin that already existed on this company is updated with PUT,
                            ' using "old_uname" to identify it. A new one is posted with POST
                            ' inside a one-item "passwords" list.
                            If is_company_admin_available = True Then

                                admin_data.Add("old_uname", "admin")
                                admin_data.Add("company_key", companyKeyForBKWeb)
                                new_json_api_response = AppExportImport.createJson(admin_data)

                                new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(new_json_api_response, urlAPIforCreateUpdateAndDeletePasswords, "PUT")

                            Else


                                Dim json_pass As New Hashtable
                                Dim passwordRows As New ArrayList
                                passwordRows.Add(admin_data)

                                json_pass.Add("company_key", companyKeyForBKWeb)
                                json_pass.Add("passwords", passwordRows)

                                new_json_api_response = AppExportImport.createJson(json_pass)

                                new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(new_json_api_response, urlAPIforCreateUpdateAndDeletePasswords, "POST")

                            End If
                        ElseIf is_company_admin_available = True Then

                            ' With the password turned off but an admin present before, the server
                            ' row is deleted. admin_data is still empty here because the insert
                            ' branch did not run, so adding "uname" cannot raise a duplicate-key
                            ' error.
                            admin_data.Add("uname", "admin")
                            admin_data.Add("company_key", companyKeyForBKWeb)
                            new_json_api_response = AppExportImport.createJson(admin_data)
                            new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(new_json_api_response, urlAPIforCreateUpdateAndDeletePasswords, "DELETE")

                        End If

                        json_settings = New Hashtable
                        json_settings.Add("company_key", companyKeyForBKWeb)
                        ' The company rows sent come from db.companyTableArrayList, which reflects
                        ' the row just inserted above.
                        json_settings.Add("company", db.companyTableArrayList)
                        json_settings_str = ""
                        json_settings_str = AppExportImport.createJson(json_settings)

                        new_json_settings_api_response = new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(json_settings_str, urlAPIforCreateAndUpdateCompany, "PUT")

                        Dim json_settings2 As String = ""
                        json_settings2 = createJsonForSettings2()

                        new_app_server_api1.sendCallToCreateUpdateAndDeleteOperations(json_settings2, urlAPIforSettings2, "PUT")


                    End If
                Else
                    db.updateSettings2Table(True, Me.Name, False, False, False, False, False, False)
                End If

                ' Set only when the whole Try finishes. The check at the end closes the form only
                ' when this was reached.
                DialogResult = Windows.Forms.DialogResult.OK

            Catch ex As Exception
                ' Any failure in the database work is logged with a message, the cursor and
                ' progress bar are reset, and the handler ends. The Finally still closes the
                ' database.
                mlog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Me.Cursor = Cursors.Default
                ProgressBar1.Visible = False
                Exit Sub

            Finally
                ' Runs on success and on failure alike, so the connection is closed before the
                ' messages and the generation steps below.
                db.closeDatabase()
            End Try

            ProgressBar1.Value = 70

            ' A new local company's message includes the company name and the full path of the new
            ' file, so the user can find it.
            If frmNewMainMenu.alterCompany = False Then
                If isBKWebModeEnabled = True Then
                    MsgBox("Company Created", MsgBoxStyle.Information, _msgBoxOperationSuccess)
                Else
                    MsgBox(convertToSecondryLanguage("1075") + vbCrLf +
                           String.Format(convertToSecondryLanguage("1076"), txtCompanyName.Text) + vbCrLf +
                           String.Format(convertToSecondryLanguage("1077"), fname), MsgBoxStyle.Information, _msgBoxOperationSuccess)
                End If

            Else
                MsgBox(convertToSecondryLanguage("1078"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            End If


            If frmNewMainMenu.alterCompany = False Then
                ' The device that creates a company is always marked as its admin device.
                chkThisIsMyAdminDevice.Checked = True
            End If


            If chkEnableCompanyPassword.Checked = True Then
                If chkThisIsMyAdminDevice.Checked = True Then
                    ' With a password on, a device marked as admin is registered. On alter,
                    ' clearing the mark removes this device as an admin device and tells the user.
                    AppDevices.addDevice(deviceId)

                Else

                    If frmNewMainMenu.alterCompany = True Then

                        AppDevices.removeAdminDevice(deviceId)
                        MsgBox(convertToSecondryLanguage("1079"), MsgBoxStyle.Information, _msgBoxOperationSuccess)

                    End If

                End If

            End If

            If frmNewMainMenu.alterCompany = False Then
                ' Default settings, units of measure and services for the chosen business type are
                ' generated only for a new company, after the database above has been closed.
                genrateSettingAccordingToBussinessType()
                ProgressBar1.Value = 75
                generateUOMByBussinessType()
                ProgressBar1.Value = 80
                generateServicesByBussinessType()
            End If

            ProgressBar1.Value = 85

            ' A still-running company-info worker is asked to cancel only if it supports
            ' cancellation; it is disposed in either case.
            If compInfoThread.IsBusy = True Then
                If compInfoThread.WorkerSupportsCancellation = True Then
                    compInfoThread.CancelAsync()

                End If

            End If


            compInfoThread.Dispose()

            ProgressBar1.Value = 100
            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False


            ' A failed save has already returned above, so only a completed save reaches this
            ' point and closes and disposes the form.
            If DialogResult = Windows.Forms.DialogResult.OK Then
                Me.Hide()
                Me.Close()
                Me.Dispose()

            End If


        End If

        
    End Sub

End Class
