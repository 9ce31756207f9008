''' <summary>
''' Runs application startup behind a splash screen with a progress bar. On load it applies browser
''' emulation and printer settings, migrates settings once after an upgrade, writes a log header,
''' then starts BackgroundWorker1. The worker fills the stored language table (from the server when
''' a reload is allowed) and copies it into secondryLanguageHashMap, reporting progress from 1 to
''' 80. ProgressChanged turns each percentage into a spinner label. When the worker finishes, the UI
''' thread checks screen size, repairs config files, registers the device, may log in, verifies the
''' config, then hides the splash and shows frmNewMainMenu.
''' </summary>
Public NotInheritable Class FAA_SplashScreen

    Private Sub FAA_SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Log Begin
        Dim _Log As New LogFile

        'Set WebBrowser Emulation Mode
        AppWebBrowserEmulation.setBrowserEmulation()

        'Set printer settings
        AppPrinterSettings.setPrinterSettings()
        Try
            'upgrade installed version
            If My.Settings.UpdateRequrired Then
                ' Upgrade pulls the previous version's settings. Clearing and saving the flag
                ' makes this run only once. A failure is logged and startup goes on. Mono's
                ' Upgrade finds no previous version and blanks every setting, so it is left out there.
                If Type.GetType("Mono.Runtime") Is Nothing Then My.Settings.Upgrade()
                My.Settings.UpdateRequrired = False
                My.Settings.Save()
            End If
        Catch ex As Exception
            Dim _LogEx As New LogFile
            _LogEx.writeExceptionToLogFile(ex)
        End Try


        ' The busy-with-pointer cursor applies to this form only while the worker runs.
        Me.Cursor = Cursors.AppStarting

        'Log Begin
        _Log.writetolog("+====================== Starting Application ===========================", False, False)
        _Log.writetolog("| Date : " & Now.ToLongDateString, False, False)
        _Log.writetolog("| Time : " & Now.ToLongTimeString, False, False)
        _Log.writetolog("| Platform : " & Environment.OSVersion.ToString, False, False)
        _Log.writetolog("| Copyright : Contoso Software", False, False)


        'default progressbar value
        ProgressBar1.Value = 0
        ' DoWork runs on a pool thread, while ProgressChanged and RunWorkerCompleted are raised
        ' back on the UI thread. The ReportProgress calls in loadLanguageFromExcel need
        ' WorkerReportsProgress enabled on the component.
        BackgroundWorker1.RunWorkerAsync()

    End Sub
    Private Sub chkScreenResolution()
        Dim ScrnWidth As Integer = 0
        Dim ScrnHeight As Integer = 0
        Try
            'Check Screen Resolution
            ScrnWidth = Screen.PrimaryScreen.Bounds.Width
            ScrnHeight = Screen.PrimaryScreen.Bounds.Height
            ' The minimum is 1024x768 on the primary screen. 1366x768 passes, but 1280x720 prompts
            ' because 720 < 768.
            If ScrnHeight < 768 OrElse ScrnWidth < 1024 Then
                'Change the display properties option to change the resolution
                If MsgBox(GlobalDefines.convertToSecondryLanguage("1535") & vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("15", SplashScreen_FormCode), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, GlobalDefines._msgBoxOperationFailed) = MsgBoxResult.Yes Then
                    ' Yes opens the Display control panel. Startup does not wait and does not
                    ' re-check, and any exception in this method is discarded.
                    Process.Start("desk.cpl")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub verifyConfigFiles()
        Try
            ' Reading any setting forces the user config to load. A corrupt file raises
            ' ConfigurationErrorsException, which is repaired with checkAndFixConfigFiles(True).
            Dim temp As Boolean = My.Settings.ShowLoginScreen
        Catch ex1 As System.Configuration.ConfigurationErrorsException
            'fixing Config file after Upgrade
            GlobalDefines.checkAndFixConfigFiles(True)

        Catch ex As Exception
            Dim _Log As New LogFile
            Dim msgStr As String = convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1143", SplashScreen_FormCode)
            _Log.writeExceptionToLogFile(ex, msgStr, "Operation Failed")

        Finally
            ' The read is repeated after a repair or a logged failure. An exception here is not
            ' caught in this method.
            Dim temp As Boolean = My.Settings.ShowLoginScreen
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs off the UI thread, so the language load touches the form only through
        ' ReportProgress.
        Call loadLanguageFromExcel()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The trailing |, /, - and \ characters keep the spinner turning while these UI-thread
        ' steps run.
        lblProgressBarLabel.Text = "Loading Config Files |"
        chkScreenResolution()
        ProgressBar1.Value = 82
        lblProgressBarLabel.Text = "Loading Config Files /"
        GlobalDefines.checkAndFixConfigFiles(False)

        ProgressBar1.Value = 87
        lblProgressBarLabel.Text = "Loading Config Files -"

        'Register Device 
        Dim _cnAPI As New AppAPIs.ConnectServerAPIs
        ' The value returned by registerDevice is stored globally as the number of days left on
        ' the license.
        GlobalDefines.noOfDaysRemainingForLicense = _cnAPI.registerDevice(True)
        ProgressBar1.Value = 90

        lblProgressBarLabel.Text = "Loading Config Files \"

        ' Login runs only when the internet works, ChangeIMEI is set and loginCredentials is True.
        ' The flag is cleared and saved without checking what loginToServer did, so it runs once.
        If (GlobalDefines.isInternetWorking) AndAlso (My.Settings.ChangeIMEI) AndAlso (My.Settings.loginCredentials = True) Then
            _cnAPI.loginToServer(True, "")
            My.Settings.ChangeIMEI = False
            My.Settings.Save()
        End If
        ProgressBar1.Value = 95
        lblProgressBarLabel.Text = "Loading Config Files |"
        verifyConfigFiles()

        'Complete Loading page
        ProgressBar1.Value = 100

        ' Hide rather than Close keeps this form instance alive.
        Me.Hide()
        frmNewMainMenu.Show()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        ' Mod 4 picks the spinner character: 41 Mod 4 = 1 gives "/", and 44 gives "|".
        Dim _tmpIndex As Integer = e.ProgressPercentage Mod 4
        Dim _tmpStr As String = ""
        Select Case _tmpIndex
            Case 0
                _tmpStr = "|"
            Case 1
                _tmpStr = "/"
            Case 2
                _tmpStr = "-"
            Case 3
                _tmpStr = "\"
        End Select
        If e.ProgressPercentage > 80 Then
            lblProgressBarLabel.Text = "Loading Config Files " & _tmpStr
        Else
            lblProgressBarLabel.Text = "Loading Language Files " & _tmpStr
        End If

    End Sub

    Private Sub loadLanguageFromExcel()
        'changing progress
        BackgroundWorker1.ReportProgress(1)
        Dim allowReplace As Boolean = False
        ' A reload happens when loadLanguage is set, or is forced when the stored existingVersion
        ' differs from currentVersion.
        allowReplace = CBool(My.Settings.loadLanguage)
        'if upgrade version then allow to replace value
        If Not My.Settings.existingVersion = currentVersion Then
            allowReplace = True
        End If
        'load language from excel sheet
        If allowReplace OrElse IsNothing(My.Settings.dtLanguage) Then
            My.Settings.dtLanguage = New DataTable
            My.Settings.dtLanguage.TableName = "languageTable"
            My.Settings.dtLanguage.Columns.Add("key", GetType(String))
            My.Settings.dtLanguage.Columns.Add("value", GetType(String))
        Else

            If Not My.Settings.dtLanguage.Columns.Contains("key") Then
                My.Settings.dtLanguage.Columns.Add("key", GetType(String))
            End If
            If Not My.Settings.dtLanguage.Columns.Contains("value") Then
                My.Settings.dtLanguage.Columns.Add("value", GetType(String))
            End If
        End If

        Dim flgReloadlanguageFromExcel As Boolean = False

        'get language from server
        If allowReplace Then
            Dim temp As New System.Data.DataTable
            ' The server table replaces the stored one only when the call returns True. On failure
            ' the flag stays False, so the map is not filled and the version marks are not saved,
            ' and the next start tries again.
            If uploadHashMapUsingJson(temp, False) Then
                My.Settings.dtLanguage = temp
                My.Settings.Save()
                flgReloadlanguageFromExcel = True

            End If
        Else
            flgReloadlanguageFromExcel = True
        End If

        BackgroundWorker1.ReportProgress(40)

        Try
            If flgReloadlanguageFromExcel AndAlso My.Settings.dtLanguage.Rows.Count > 0 Then
                Dim Count As Integer = My.Settings.dtLanguage.Rows.Count
                Dim rowIndex As Integer = 1
                For Each _DataRow As DataRow In My.Settings.dtLanguage.Rows
                    Try
                        ' A key already in the map is skipped, so the first value seen wins.
                        If secondryLanguageHashMap.Count > 0 AndAlso secondryLanguageHashMap.ContainsKey(_DataRow("key")) Then
                        Else
                            secondryLanguageHashMap.Add(_DataRow("key"), _DataRow("value").ToString)
                        End If
                        'Change Progress bar
                        BackgroundWorker1.ReportProgress(40 + (rowIndex / Count) * 40)
                        rowIndex = rowIndex + 1
                    Catch ex As Exception
                    End Try
                Next
            End If
            ' Clearing loadLanguage and recording currentVersion makes later starts skip the
            ' server fetch until either changes.
            If flgReloadlanguageFromExcel Then
                My.Settings.loadLanguage = False
                My.Settings.existingVersion = currentVersion
                My.Settings.Save()
            End If
        Catch ex As Exception
        End Try
        ' 80 closes the worker's share of the bar, and RunWorkerCompleted continues from 82.
        BackgroundWorker1.ReportProgress(80)
    End Sub

    ''' <summary>
    ''' Passed to getErrorCode to build the ERRCODE text in this form's messages.
    ''' </summary>
    Public Const SplashScreen_FormCode As Integer = 1074


End Class
