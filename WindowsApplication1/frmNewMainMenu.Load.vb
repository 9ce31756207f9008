' Main-menu form event handlers for startup, drag-and-drop, keyboard navigation and company
' creation. Load runs once in a fixed order: it checks versions, the licence and first-run
' settings, prepares folders under My Documents, and then opens a company from the command line or
' the last company. Several handlers share the open-company path in fname, the licence flag
' LicenseVerified and the web-mode globals, and hand work to processOpenCompany and closeCompany.
' The sync-status check may run off the UI thread, so it passes its icon update back to the form's
' thread.
Imports System.Data.SQLite
Imports System.IO
Imports System.Data
Imports Newtonsoft.Json
Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

#Region "GLOBAL VARIABLES"
#End Region

#Region "ALL DECLARATION FOR AF"
    ''' <summary>
    ''' Type-ahead buffer for dgMenu. Letters build up in it across key presses, and it is cleared
    ''' only by Enter or Escape.
    ''' </summary>
    Private af As String
#End Region

    ''' <summary>
    ''' Decides between two sync-icon states: state 1 only when the internet check and the "Dropbox"
    ''' process check both succeed, otherwise state 2 with both flags passed through. With the
    ''' default argument it uses the connection API and also updates the shared isInternetWorking
    ''' flag. With False it falls back to a single ping and leaves that shared flag alone.
    ''' </summary>
    Private Sub checkInternetAndDropboxBoth(Optional ByVal checkExplicitInternet As Boolean = True)
        Dim isDropboxRunning As Boolean = False
        Dim isInternetConnected As Boolean = False
        Dim areBothSyncProcessRunning As Boolean = False
        Try
            If checkExplicitInternet Then
                isInternetConnected = AppAPIs.ConnectServerAPIs.CheckForInternetConnection
                isInternetWorking = isInternetConnected
            Else
                Try
                    ' The timeout is the framework's default of 500 milliseconds. Any exception,
                    ' such as a name lookup failure, counts as offline.
                    isInternetConnected = My.Computer.Network.Ping("www.google.com")
                Catch ex As Exception
                    isInternetConnected = False
                End Try
            End If
            isDropboxRunning = isProcessRunning("Dropbox")
            ' areBothSyncProcessRunning starts False, so any exception above leaves it False and
            ' the icon ends in state 2.
            If isInternetConnected AndAlso isDropboxRunning Then
                areBothSyncProcessRunning = True
            End If
        Catch ex As Exception
            isInternetWorking = False
            isDropboxRunning = False
        End Try
        ' Form controls must be touched on the thread that created them. When this runs on a
        ' worker thread, the same icon logic is marshalled through Invoke.
        If Me.InvokeRequired Then
            Me.Invoke(Sub()
                          If areBothSyncProcessRunning Then
                              updateSyncIcon(1, mnuSyncIcon, False, False)
                          Else
                              updateSyncIcon(2, mnuSyncIcon, isDropboxRunning, isInternetConnected)
                          End If
                      End Sub)
        Else
            If areBothSyncProcessRunning Then
                updateSyncIcon(1, mnuSyncIcon, False, False)
            Else
                updateSyncIcon(2, mnuSyncIcon, isDropboxRunning, isInternetConnected)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs an automatic backup at most once per window of more than four hours, and only while a
    ''' company is open and the user is an admin. Load seeds bkOpenedDate with Now, so the first
    ''' backup can happen only after that interval.
    ''' </summary>
    Private Sub frmNewMainMenu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If fname <> "" AndAlso AppUserPermissions.isAdmin Then
            If DateDiff(DateInterval.Hour, bkOpenedDate, Now) > 4 Then
                backup()
                ' Resetting the timestamp after the backup starts the next four-hour window.
                bkOpenedDate = Now
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped file is considered. The extension test is case-sensitive: ".db" and
    ''' the two listed backup spellings pass, while ".DB" is rejected with a message.
    ''' </summary>
    Private Sub frmNewMainMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim file As String

        If files.Count() > 0 Then
            file = files(0)
            Dim ext As String = Path.GetExtension(file)
            If ext <> ".db" AndAlso ext <> ".db_BookKeeper_Backup" AndAlso ext <> ".db_BookKeeper_backup" Then
                MsgBox(convertToSecondryLanguage("1277") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1277", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Else
                Dim msgQuery As String = ""
                If fname <> "" Then
                    ' The extra line that warns about the open company appears only when one is
                    ' open.
                    msgQuery = convertToSecondryLanguage("1275") & " " & vbNewLine
                End If
                msgQuery &= convertToSecondryLanguage("1276") & " " & Path.GetFileName(file) & " ?"
                Select Case MsgBox(msgQuery, MsgBoxStyle.YesNo + MsgBoxStyle.Question, convertToSecondryLanguage("query"))
                    Case MsgBoxResult.Yes
                        ' The current company is closed before the dropped file is opened, so only
                        ' one database is active at a time.
                        closeCompany(True, False)
                        processOpenCompany(file, False)
                End Select
            End If

        End If
        ' This runs on every drop, whether the file was rejected, declined or opened.
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Without Copy set here, the effect stays None and DragDrop never fires. Only file-list drops
    ''' are accepted.
    ''' </summary>
    Private Sub frmNewMainMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub frmNewMainMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved first, because End then ends the process at once and nothing after
        ' this handler gets to run.
        saveMySettings(True)

        End
    End Sub

    Private Sub frmNewMainMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        handleShortcuts(e)
    End Sub

    Private Sub frmNewMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        bkOpenedDate = Now
        ' The demo button shows for plan 1 or when no login email is stored.
        If My.Settings.plan_id = 1 OrElse My.Settings.loginEmail = "" Then
            pbBookDemo.Visible = True
        Else
            pbBookDemo.Visible = False
        End If

        ' Versions are compared part by part as numbers. A minimum above currentVersion shows the
        ' message, opens the download page and ends the process.
        If BK_Minimum_Allowed_Version <> "" Then
            If compareVersionStrings(BK_Minimum_Allowed_Version, currentVersion) > 0 Then
                MsgBox(BK_Minimum_Version_Message.Replace("<br>", vbCrLf), MsgBoxStyle.Exclamation, "Obsolete Bookkeeper Version.")
                Dim frmObj As New AppReports
                frmObj.displayInIE(BK_Latest_Version_Download_Link)
                Application.Exit()
                System.Environment.Exit(0)
            End If
        End If

        If BK_Latest_Version <> "" Then
            ' The update button is only ever made visible here and is never hidden. The beta menu
            ' is shown or hidden only when a latest-version string exists.
            If compareVersionStrings(BK_Latest_Version, currentVersion) > 0 Then
                ToolStripButtonNewUpdateAvailable.Visible = True
            End If
            If compareVersionStrings(BK_Latest_Beta_Version, currentVersion) > 0 Then
                BookKeeperBetaSoftwareProgramToolStripMenuItem.Visible = True
            Else
                BookKeeperBetaSoftwareProgramToolStripMenuItem.Visible = False
            End If
        Else

        End If

        If BK_Offer_Title <> "" Then
            ToolStripButtonBK_Offer.Text = BK_Offer_Title
            ToolStripButtonBK_Offer.Visible = True
        End If

        ' The subscription dialog is modal, so Load pauses here until it is closed.
        If Not LicenseVerified Then
            frmSubscriptionExpired.ShowDialog(Me)
        End If

        lblShortcuts.Text = ""
        loadMySettings(False, False)
        loadLanguageForGlobalVariables()
        adjustMeAndPanels()
        hideAllPanelsExceptMenu()
        'copy database from bk application folder to bk document folder.
        applicationFolder = My.Application.Info.DirectoryPath
        myDocumentPath = myDocumentBKPath
        If Not FileIO.FileSystem.DirectoryExists(myDocumentPath) Then
            FileIO.FileSystem.CreateDirectory(myDocumentPath)
        End If
        ' All six copies overwrite existing files and share one Try. A failure on any copy skips
        ' the copies after it and shows a single message.
        Try
            FileIO.FileSystem.CopyFile(applicationFolder & "\sample.db", myDocumentPath & "\sample.db", True)
            FileIO.FileSystem.CopyFile(applicationFolder & "\gstr1.xls", myDocumentPath & "\gstr1.xls", True)
            FileIO.FileSystem.CopyFile(applicationFolder & "\gstr2.xls", myDocumentPath & "\gstr2.xls", True)
            FileIO.FileSystem.CopyFile(applicationFolder & "\import_excel.xlsx", myDocumentPath & "\import_excel.xlsx", True)
            FileIO.FileSystem.CopyFile(applicationFolder & "\sqlite3.exe", myDocumentPath & "\sqlite3.exe", True)
            FileIO.FileSystem.CopyFile(applicationFolder & "\itemhsn", myDocumentPath & "\itemhsn", True)
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1278") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1278", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End Try

        ' The partner submenu depends only on partnerName. The other partner fields are copied as
        ' they are, even when empty.
        If partnerName <> "" Then
            ToolStripMenuItemPartnerDetails.Visible = True
            ToolStripMenuItemPartnerCompanyName.Text = partnerCompanyName
            ToolStripMenuItemPartnerName.Text = partnerName
            ToolStripMenuItemPartnerContactNumber.Text = partnerContactNumber
            ToolStripMenuItemPartnerWhatsAppNumber.Text = partnerWhatsappNumber
            ToolStripMenuItemPartnerEmailId.Text = partnerEmailId
        Else
            ToolStripMenuItemPartnerDetails.Visible = False
        End If

        'create backup folder if it doesnot exists
        myDocumentBackupPath = FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp\Backups"
        ' Later backup and server-database code needs these folders to exist. CreateDirectory also
        ' creates the missing BookKeeperApp parent.
        If Not FileIO.FileSystem.DirectoryExists(myDocumentBackupPath) Then
            FileIO.FileSystem.CreateDirectory(myDocumentBackupPath)
        End If

        myDocumentServerMainDbPath = FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp\SERVER"
        If Not FileIO.FileSystem.DirectoryExists(myDocumentServerMainDbPath) Then
            FileIO.FileSystem.CreateDirectory(myDocumentServerMainDbPath)
        End If

        PayrollToolStripMenuItem.Visible = allowPayroll
        AddonsToolStripMenuItem.Visible = allowAddons
        ' Both pickers accept dates from 1 April 1970 up to today. MaxDate is set first, and today
        ' is always after the minimum, so the pair never conflicts.
        calFromDate.MaxDate = Now.Date
        calFromDate.MinDate = New Date(1970, 4, 1)

        calToDate.MaxDate = Now.Date
        calToDate.MinDate = New Date(1970, 4, 1)

        adjustForm(Me, False, True)
        ' The first-run block executes a single time. The flag is cleared and saved, so later
        ' launches keep whatever the user changes.
        If My.Settings.GettingStartedScreen Then
            frmOnboarding.ShowDialog(Me)
            My.Settings.GettingStartedScreen = False
            ' India gets the fixed symbol "Rs.". Every other region takes the symbol reported by
            ' RegionInfo.
            If System.Globalization.RegionInfo.CurrentRegion.TwoLetterISORegionName = "IN" Then
                My.Settings.CurrencySymbol = "Rs."
            Else
                My.Settings.CurrencySymbol = System.Globalization.RegionInfo.CurrentRegion.CurrencySymbol
            End If
            Const F1 As String = "12,34,56,789.89"
            Const F2 As String = "123 456 789,89"
            Const F3 As String = "123.456.789,89"
            Const F4 As String = "123'456'789.89"
            Const F5 As String = "123,456,789.89"
            ' Example: region "FR" stores "123 456 789,89". Any region not listed falls back to
            ' the US-style F5.
            Select Case System.Globalization.RegionInfo.CurrentRegion.TwoLetterISORegionName
                Case "US"
                    My.Settings.currencyFormat = F5
                Case "IN"
                    My.Settings.currencyFormat = F1
                Case "FR"
                    My.Settings.currencyFormat = F2
                Case "ID"
                    My.Settings.currencyFormat = F3
                Case "CH"
                    My.Settings.currencyFormat = F4
                Case Else
                    My.Settings.currencyFormat = F5
            End Select

            ' Example: an OS short pattern of "yyyy-MM-dd" that the combo does not list does not
            ' start with "M", so it becomes "dd/MM/yyyy". "M/d/yyyy" becomes "MM/dd/yyyy".
            Dim dateFormat As String = System.Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.ShortDatePattern
            If cmbDateFormat.Items.Contains(dateFormat) Then
                My.Settings.DateFormat = dateFormat
            Else
                If dateFormat.StartsWith("M") Then
                    My.Settings.DateFormat = "MM/dd/yyyy"
                Else
                    My.Settings.DateFormat = "dd/MM/yyyy"
                End If
            End If

            ' The settings are saved before the combos are updated, so the chosen formats persist
            ' even if a later step in Load fails.
            My.Settings.Save()
            cmbCurrencyFormat.Text = My.Settings.currencyFormat
            cmbDateFormat.Text = My.Settings.DateFormat

        End If
        ' Each country is appended to cmbCountryList here. Load never clears the combo first.
        Dim objCountry As New AppCountryDetails.CountryDetails
        Dim countryList As ArrayList = objCountry.getCountryList()
        For Each clist In countryList
            cmbCountryList.Items.Add(clist)
        Next

        If LicenseVerified Then
            Dim cArgs() As String = System.Environment.GetCommandLineArgs
            ' Argument 0 is the executable path, so an extra argument is treated as a company file
            ' to open. Otherwise the last company is reopened.
            If cArgs.Length > 1 Then
                processOpenCompany(cArgs(1).ToString, False)
            Else
                OpenLastCompanyToolStripMenuItem_Click(sender, e)
            End If
        End If

        If Not LicenseVerified Then
            SubscriptionLoginToolStripMenuItem_Click(sender, e)
        End If
        ' The shortcut balloon stays up for 2000 ms. It appears only when no company ended up open
        ' and the taskbar-notification option is checked.
        If fname = "" Then
            If ShowNotificationInTaskbarToolStripMenuItem.Checked Then
                NotifyIcon1.ShowBalloonTip(2000, "Book Keeper Shortcuts", "Ctrl+N : Create New Company" & vbCrLf & "Ctrl+O : Open Company" & vbCrLf & "Ctrl+Shift+O : Open Company From Dropbox" & vbCrLf & "Ctrl+F: Universal Search" & vbCrLf & "F1: Help" & vbCrLf & vbCrLf & "Ctrl+Q: Close the Book Keeper", ToolTipIcon.Info)
            End If

        End If
        ' Enables the DragEnter and DragDrop handlers above.
        AllowDrop = True
        ' With Nepali dates shown, the pickers shrink to 94 pixels to make room for the Nepali
        ' text boxes and take their custom format from cmbDateFormat. Otherwise they return to 185
        ' pixels and keep their existing format.
        If DisplayNepaliDateToolStripMenuItem.Checked = True Then
            txtNepaliFromDate.Visible = True
            txtNepaliToDate.Visible = True
            calFromDate.Format = DateTimePickerFormat.Custom
            calFromDate.CustomFormat = cmbDateFormat.Text
            calFromDate.Width = 94
            calToDate.Format = DateTimePickerFormat.Custom
            calToDate.CustomFormat = cmbDateFormat.Text
            calToDate.Width = 94
        Else

            txtNepaliFromDate.Visible = False
            txtNepaliToDate.Visible = False
            calFromDate.Width = 185
            calToDate.Width = 185
        End If
        Me.Text = "Book Keeper Windows [v" & currentVersion & "]"

    End Sub

    Private Sub frmNewMainMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after the form first appears. DragDrop and the cancelled create path use the same
        ' handler.
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub dgMenu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMenu.CellClick
        ' Column 2 holds the key that is dispatched. Column 1 holds the visible text that
        ' type-ahead searches.
        processMainMenuClickEvent(dgMenu.Rows(e.RowIndex).Cells(2).Value)
    End Sub

    Private Sub dgMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgMenu.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts on the first selected row. SuppressKeyPress stops the grid from also
            ' moving down a row.
            processMainMenuClickEvent(dgMenu.SelectedRows.Item(0).Cells(2).Value)
            e.SuppressKeyPress = True
            af = ""
            Exit Sub
        ElseIf e.KeyCode = Keys.Q AndAlso e.Modifiers = Keys.Control Then
            ' Returning early on Ctrl+Q keeps "Q" out of the type-ahead buffer.
            Exit Sub
        ElseIf e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z OrElse (e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z) Then
            ' Keys.A to Keys.Z are the character codes of "A" to "Z", so Chr adds an uppercase
            ' letter, and both sides are lowercased for the match. Example: pressing S then A
            ' makes af "SA", and the first row whose trimmed column-1 text starts with "sa"
            ' becomes current. If no row matches, the selection stays where it is and the buffer
            ' still grows.
            af = af & Chr(e.KeyCode)
            For i As Integer = 0 To dgMenu.Rows.Count - 1
                If Not IsNothing(dgMenu.Rows(i).Cells(1).Value) Then
                    If dgMenu.Rows(i).Cells(1).Value.ToString.Trim.ToLower.StartsWith(af.ToLower) Then
                        dgMenu.CurrentCell = dgMenu.Rows(i).Cells(1)
                        Exit For
                    End If
                End If
            Next
        ElseIf e.KeyCode = Keys.Escape Then
            af = ""
        End If
    End Sub

#Region "ALL METHODES"
    ''' <summary>
    ''' Creates a company through frmCreateCompany and then opens it using the fname left by the
    ''' dialog. It aligns account_detail.date_created with the company's fin_yr. In web mode it also
    ''' posts the company, its first item category and its first item subcategory to the server,
    ''' then rebuilds and reopens the local database. Without a licence it does nothing.
    ''' </summary>
    Private Sub processCreateNewCompany()
        If LicenseVerified Then
            Dim objLog As New LogFile
            objLog.writetolog("entering - createCompany()", False, False)
            alterCompany = False
            If frmCreateCompany.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                processOpenCompany(fname, True)
                Dim jsonString As String = ""
                If fname <> "" Then
                    Dim ObjDBH As New AppDataHelper
                    Try
                        ObjDBH.openDatabase("")
                        ' Every account row gets the company's fin_yr as its creation date.
                        ObjDBH.nativeInsertUpdateDelete("UPDATE account_detail SET date_created=(SELECT fin_yr FROM company);", False, Nothing, False)
                        If isBKWebModeEnabled = True Then
                            jsonString = ObjDBH.jsonForCreateCompany
                            Dim serverSyncObj As New AppServerAPIs()
                            serverSyncObj.sendCallToCreateUpdateAndDeleteOperations(jsonString, urlAPIforCreateCompanyBase, "POST", "", "", False, "", Nothing, Nothing)

                            Dim jsonItemCategory As String = ""
                            Dim ItemCategoryServerId As String = ""
                            Dim reader As SQLiteDataReader = Nothing
                            ObjDBH.selectFromDatabase("SELECT * FROM item_category;", reader, Nothing)
                            Dim itemCategoryName As String = ""
                            Dim itemCategoryId As String = ""
                            Dim unique_server_id As String = ""
                            ' Only the first row of item_category is read and synced. A missing
                            ' unique server id is generated, so the server record always has one.
                            If reader.Read Then
                                itemCategoryId = reader.Item("category_id").ToString
                                itemCategoryName = reader.Item("category_name").ToString
                                unique_server_id = reader.Item("unique_server_id").ToString
                                If unique_server_id = "" Then
                                    unique_server_id = getUniqueServerID()
                                End If
                            End If
                            reader.Close()
                            AppExportImport.createItemCategory(itemCategoryName, itemCategoryId, "", jsonItemCategory, unique_server_id)
                            serverSyncObj.sendCallToCreateUpdateAndDeleteOperations(jsonItemCategory, urlAPIforCreateUpdateAndDeleteItemCategory, "Post", ItemCategoryServerId, "", False, "", Nothing, Nothing)
                            ' The local category is updated, and its subcategories are pointed at
                            ' the new id, only when ItemCategoryServerId comes back non-empty from
                            ' the call above.
                            If ItemCategoryServerId <> "" Then
                                ObjDBH.updateIDForCreatedItemCategory(itemCategoryName, ItemCategoryServerId)
                            End If

                            If ItemCategoryServerId <> "" AndAlso itemCategoryId <> "" Then
                                ' Subcategories are re-pointed from the local category id to the
                                ' server id. The subcategory sync below therefore posts with the
                                ' server id too.
                                ObjDBH.nativeInsertUpdateDelete("UPDATE item_subcategory SET category_id=" & ItemCategoryServerId & " Where category_id=" & itemCategoryId & ";", False, Nothing, False)
                            End If

                            'create item subcategory
                            Dim jsonItemSubCategory As String = ""
                            Dim itemSubCategoryServerID As String = ""
                            Dim subcateogry_name As String = ""
                            Dim subcategory_id As String = ""
                            Dim unique_server_id_for_sub_category As String = ""

                            reader = Nothing
                            ObjDBH.selectFromDatabase("SELECT * FROM item_subcategory;", reader, Nothing)
                            ' As with categories, only the first subcategory row is synced.
                            If reader.Read Then
                                subcategory_id = reader.Item("subcategory_id").ToString
                                subcateogry_name = reader.Item("subcategory_name").ToString
                                unique_server_id_for_sub_category = reader.Item("unique_server_id").ToString
                                If unique_server_id_for_sub_category = "" Then
                                    unique_server_id_for_sub_category = getUniqueServerID()
                                End If
                            End If
                            reader.Close()

                            AppExportImport.createItemSubCategory(subcateogry_name, itemCategoryName, subcategory_id, "", jsonItemSubCategory, ItemCategoryServerId, unique_server_id_for_sub_category)
                            serverSyncObj.sendCallToCreateUpdateAndDeleteOperations(jsonItemSubCategory, urlAPIforCreateUpdateAndDeleteItemSubCategory, "Post", itemSubCategoryServerID, "", False, "", Nothing, Nothing)
                            If itemSubCategoryServerID <> "" Then
                                ObjDBH.updateIDForCreatedItemSubCategory(subcateogry_name, itemSubCategoryServerID, itemCategoryName)
                            End If
                        Else
                            ' Outside web mode, single-series invoicing is switched off for the
                            ' new company.
                            My.Settings.Enable_SingleSeries_For_Invoicing = False
                        End If
                    Catch ex As Exception
                        objLog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        ' The database is closed even if a step above throws, before the web-mode
                        ' reopen below.
                        ObjDBH.closeDatabase()
                    End Try
                    Dim companyDBName As String = ""

                    Try
                        If isBKWebModeEnabled = True Then
                            companyDBName = System.IO.Path.GetFileNameWithoutExtension(fname)
                            ' The company key is saved and written back after closeCompany,
                            ' together with the web-mode flag. This lets
                            ' generateCompanyDbForBKWebWithLatestData build the new database under
                            ' the same key.
                            Dim companyKey As String = companyKeyForBKWeb

                            closeCompany(True, False)
                            companyKeyForBKWeb = companyKey
                            isBKWebModeEnabled = True
                            Dim newCompanyDBPath As String = generateCompanyDbForBKWebWithLatestData(companyDBName, False)
                            processOpenCompany(newCompanyDBPath, False)
                            ' Settings are reloaded after the regenerated database is opened.
                            loadMySettings(True, True)
                        End If
                    Catch ex As Exception
                        objLog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                    End Try
                End If
            Else
                ' When the create dialog is cancelled, the flag is set before the open-company
                ' flow is offered.
                showNewDialogForOpenCompany = True
                OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
            End If
            objLog.writetolog("exiting - createCompany()", False, False)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The menu item and the panel button both start here. Analytics is sent before the licence
    ''' check inside processCreateNewCompany.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, cmdNewCompanyFromPanel.Click
        sendAnalytics("Company", "NewCompany", "")
        processCreateNewCompany()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, cmdOpenCompanyFromPanel.Click
        sendAnalytics("Company", "OpenCompany", "")
        If LicenseVerified Then
            OpenFileDialog1.Filter = "Book Keeper company database|*.db_BookKeeper_Backup;*.db"
            OpenFileDialog1.FileName = "company.db_BookKeeper_Backup"
            Dim initialPathForOpenDialogBox As String = FileIO.SpecialDirectories.Desktop
            ' The dialog opens on the Desktop unless the last company path is outside the backup
            ' folder and still exists. Example: a last company at D:\Books\shop.db opens the
            ' dialog in D:\Books.
            If My.Settings.LastOpenedCompany <> "" AndAlso Not My.Settings.LastOpenedCompany.ToString.Contains(myDocumentBackupPath) Then
                If File.Exists(My.Settings.LastOpenedCompany) Then
                    Dim fileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.LastOpenedCompany)
                    Dim tempDirectoryPath = fileInfo.DirectoryName
                    If (System.IO.Directory.Exists(tempDirectoryPath)) Then
                        initialPathForOpenDialogBox = tempDirectoryPath
                    End If
                End If
            End If

            OpenFileDialog1.InitialDirectory = initialPathForOpenDialogBox

            ' Any result other than Cancel sets fname to the chosen path and opens it.
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                fname = OpenFileDialog1.FileName
                processOpenCompany(fname, False)

            Else

                Exit Sub
            End If

        End If
        Exit Sub

    End Sub

    Private Sub cmdAddUnitOfMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        sendAnalytics("UOMPanel", "AddUOM", "")
        Try
            ' After a unit is created, the unit-of-measure panel is shown again through the
            ' main-menu dispatcher. Any exception from the dialog or the refresh is discarded.
            If frmCreateUnitsOfMeasure.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                processMainMenuClickEvent("Unit of measure")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgUnitOfMeasure_GotFocus(sender As Object, e As EventArgs) Handles dgUnitOfMeasure.GotFocus
        ' Focus handling is delegated to the shared dgGotFocus routine.
        dgGotFocus(dgUnitOfMeasure)
    End Sub

End Class
