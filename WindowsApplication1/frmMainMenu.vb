Imports System.Globalization
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security.Cryptography
Imports System.Threading

Public Class frmMainMenu
    ''' <summary>
    ''' Path of the encrypted password file under the user's local application data. Load sets it
    ''' and each login click sets it again, and cmdSaveNewPassword_Click writes to whatever value it
    ''' holds.
    ''' </summary>
    Public s As String
    Private applicationFolder As String
    Private logfile As String
    ''' <summary>
    ''' Created in frmMainMenu_Load. Every message box title that reads it depends on Load having
    ''' run first.
    ''' </summary>
    Dim rm As System.Resources.ResourceManager
    ''' <summary>
    ''' Counts failed logins across clicks on this form. The value is never reset on success, and
    ''' reaching 3 ends the application.
    ''' </summary>
    Dim g As Integer

    Private Sub cmdLoginToSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoginToSystem.Click
        Dim logObj = New LogFile()
        Dim systemPassword As String
        Dim tripleDes = New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")

        ' The path is rebuilt on each click, so the file check below always looks at the current
        ' user's local application data folder.
        s = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FAA"

        ' If no password file exists, this is treated as a first run: a default password is
        ' written instead of read.
        If File.Exists(s) Then

            Try

                logObj.writetolog("reading password from system file")

                Using ryrFileObj As New IO.StreamReader(s)
                    ' Only the first line is read and decrypted. The key must match the one in
                    ' cmdSaveNewPassword_Click, or a saved password can never be read back.
                    systemPassword = tripleDes.DecryptData(ryrFileObj.ReadLine())
                End Using

            Catch ex As Exception

                ' A read failure returns before the comparison, so it does not count toward the
                ' three attempts in g.
                logObj.writetolog("password file cannot be read")
                MsgBox("Password file cannot be read due to some internal error", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
                txtPassword.Focus()
                Exit Sub

            End Try

        Else

            logObj.writetolog("password file doesnt exists, creating files")

            Dim sw As StreamWriter
            sw = New StreamWriter(s)
            ' The default password is stored encrypted, the same way a changed password is stored
            ' later.
            sw.WriteLine(tripleDes.EncryptData("abc123"))
            sw.Close()

            ' The plain value is assigned directly, so the first login compares against it without
            ' reading the file back.
            systemPassword = "abc123"

            Dim appSettingsObj As AppSettings = New AppSettings
            ' A first run also writes settings through AppSettings, with an empty string and
            ' False.
            appSettingsObj.writeSettings("", False)

            logObj.writetolog("default password set")

        End If

        ' The typed text is compared with the decrypted stored value as plain strings.
        If txtPassword.Text = systemPassword Then

            logObj.writetolog("login successful")

            ' On success the login controls are swapped for the change-password and continue
            ' buttons. This makes cmdChangePassword reachable only after a correct password.
            cmdLoginToSystem.Visible = False
            lblPassword.Visible = False
            txtPassword.Visible = False
            lblPasswordNote.Visible = False

            cmdChangePassword.Visible = True
            cmdContinueToSystem.Visible = True
            cmdContinueToSystem.Focus()

        Else
            txtPassword.Focus()

            ' The log shows g + 1 before the increment, so the numbering starts at 1. For example,
            ' the third wrong entry logs "Incorrect password3", then g becomes 3 and the
            ' application exits.
            logObj.writetolog("Incorrect password" & (g + 1))
            MsgBox("Password you have entered is wrong.", MsgBoxStyle.Exclamation, "Incorrect Password")
            g = g + 1

            ' Only the exact value 3 triggers the exit. Earlier failures just refocus the password
            ' box.
            If g = 3 Then
                MsgBox("You have tried maximum number of attempts", MsgBoxStyle.Exclamation, "Incorrect Password")
                PanelLogin.Visible = False

                ' wrong password exit the application
                Me.ExitToolStripMenuItem_Click(sender, e)
            Else

            End If
        End If


    End Sub

    ''' <summary>
    ''' The greeting is reassigned on every repaint of the panel and uses the current Windows user
    ''' name.
    ''' </summary>
    Private Sub PanelLogin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelLogin.Paint
        lblWelcome.Text = "Welcome " & Environment.UserName
    End Sub

    ''' <summary>
    ''' Reveals the new and confirm fields. Saving happens only through cmdSaveNewPassword_Click or
    ''' Enter in the confirm box.
    ''' </summary>
    Private Sub cmdChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePassword.Click
        lblNewPassword.Visible = True
        txtNewPassword.Visible = True
        cmdSaveNewPassword.Visible = True

        lblConfirmPassword.Visible = True
        txtConfirmPassword.Visible = True

        txtNewPassword.Focus()
    End Sub

    Private Sub cmdSaveNewPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveNewPassword.Click
        Dim logObj = New LogFile()

        ' A blank password is rejected before the match check, so two empty boxes never reach the
        ' file write.
        If Len(txtNewPassword.Text) = 0 Then
            MsgBox("New password field cannot be blank, try again", 48, rm.GetString("_operation_failed"))
            Exit Sub

        ElseIf txtNewPassword.Text <> txtConfirmPassword.Text Then
            MsgBox("New password and confirm new password field doesnt match, try again", 48, rm.GetString("_operation_failed"))
            Exit Sub
        End If

        Try
            ' update the system password file
            logObj.writetolog("Saving new password")

            Dim tripleDes = New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
            ' Overwrites the file at s, replacing the old encrypted line with the new one.
            Dim passwordWriter As New IO.StreamWriter(s)
            passwordWriter.WriteLine(tripleDes.EncryptData(txtNewPassword.Text))
            passwordWriter.Close()

        Catch ex As Exception

            logObj.writetolog("password cannot be saved")
            MsgBox("New password cannot be save due to some internal error", MsgBoxStyle.Exclamation, rm.GetString("_operation_failed"))
            Exit Sub

        End Try
        logObj.writetolog("password saved successfully")
        MsgBox("Password have been changed successfully", MsgBoxStyle.Information, rm.GetString("_operation_success"))

        ' After a successful save, control goes straight on to the next menu, as if Continue had
        ' been pressed.
        cmdContinueToSystem_Click(sender, e)
    End Sub

    Private Sub cmdContinueToSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinueToSystem.Click
        ' The form is hidden rather than closed, because closing raises FormClosing, which ends
        ' the whole process.
        Me.Hide()
        My.Forms.frmNewMainMenu.Show()
    End Sub

    ''' <summary>
    ''' Any close of this form terminates the application with End after logging.
    ''' </summary>
    Private Sub frmMainMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim logObj As LogFile = New LogFile
        logObj.writetolog("frmMainMenu_FormClosing")
        logObj.writetolog("Exiting Application")
        End
    End Sub

    ''' <summary>
    ''' Opens the help file at one fixed topic anchor, whatever control had focus.
    ''' </summary>
    Private Sub frmMainMenu_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Code to display custom help information
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195815")
    End Sub

    Private Sub frmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The resource manager must exist before any handler uses it for message box titles.
        rm = New System.Resources.ResourceManager("WindowsApplication1.bkres", System.Reflection.Assembly.GetExecutingAssembly)

        ' Forces English UI culture, so lookups through rm return the English resource strings.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en")
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = True
        ' With no control box there is no close button. Leaving goes through the menu, the
        ' toolbar, the third failed login, or Continue.
        Me.ControlBox = False

        Me.BackColor = Color.White

        Dim logObj = New LogFile()
        logObj.writetolog("=======================Book Keeper============================")
        logObj.writetolog("application started at " & Now().ToLongDateString)

        s = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FAA"

        logObj.writetolog("setting the other system password files")

        ' Captures the working directory at load time, not necessarily the executable's folder.
        applicationFolder = CurDir()
        logObj.writetolog("setting the application folder : " & applicationFolder)


        PanelLogin.Visible = True
        txtPassword.Focus()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        ' gain focus
        txtPassword.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter in the password box runs the same login path as the button.
    ''' </summary>
    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        ' press enter in password filed to login
        If e.KeyCode = Keys.Enter Then
            cmdLoginToSystem_Click(sender, e)
        End If
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        ' lost focus
        txtPassword.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The yellow background marks the focused field. The LostFocus handlers restore white to match
    ''' the form's background set in Load.
    ''' </summary>
    Private Sub txtNewPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPassword.GotFocus
        txtNewPassword.BackColor = Color.Yellow
    End Sub

    Private Sub txtNewPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPassword.KeyDown
        ' Enter moves from the new password to the confirm field rather than saving.
        If e.KeyCode = Keys.Enter Then
            txtConfirmPassword.Focus()
        End If
    End Sub

    Private Sub txtNewPassword_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPassword.LostFocus
        txtNewPassword.BackColor = Color.White
    End Sub

    Private Sub txtConfirmPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfirmPassword.GotFocus
        txtConfirmPassword.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Shift+Enter is tested first, because the plain Enter branch would otherwise match it too.
    ''' </summary>
    Private Sub txtConfirmPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConfirmPassword.KeyDown
        ' allow shift+enter in confirm password so as to send focus to new password text box
        If e.KeyCode = Keys.Enter And e.Modifiers = Keys.Shift Then
            txtNewPassword.Focus()

            ' allow only enter press in confirm password field
        ElseIf e.KeyCode = Keys.Enter Then
            ' Plain Enter in the confirm box saves, running the same validation as the button.
            cmdSaveNewPassword_Click(sender, e)

        End If
    End Sub

    Private Sub txtConfirmPassword_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfirmPassword.LostFocus
        txtConfirmPassword.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' End stops the process immediately. Both the toolbar button and the third failed login route
    ''' here.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Delegates to the menu handler, so all exits share one path.
    ''' </summary>
    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub txtConfirmPassword_TextChanged(sender As Object, e As EventArgs) Handles txtConfirmPassword.TextChanged

    End Sub
End Class
