' Lets an administrator link a Dropbox account and move the open company file into or out of the
' Dropbox folder, while other users only get a forced-sync button. loadPanels hides every panel
' and button and then shows the ones that fit the current state. The load handler and the
' Dropbox-link handler both call it, so the form redraws after each change. The enable and disable
' handlers copy frmNewMainMenu.fname to a new place and report the path through
' frmNewMainMenu.autoSyncFormReplacedFile. They set DialogResult to OK only after a copy succeeds.
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

Public Class frmAutoSync
    ''' <summary>
    ''' Passed to getErrorCode so the error code shown in the copy-conflict prompt names this form.
    ''' </summary>
    Public Const AutoSync_FormCode As Integer = 1036
    ''' <summary>
    ''' Read after the Dropbox authorization dialog closes. Nothing in this class assigns it, so it
    ''' keeps whatever was set from outside, or an empty string.
    ''' </summary>
    Public dropBoxTokenNo As String = ""

    ''' <summary>
    ''' Resets every control to hidden first, so a second call, such as after linking, never leaves
    ''' buttons from an earlier state visible. At most one of the link, enable and disable buttons
    ''' ends up shown.
    ''' </summary>
    Private Sub loadPanels()
        panelAdminAutoSync.Visible = False
        panelUserForcedSync.Visible = False
        cmdLinkDropbox.Visible = False
        cmdEnableSync.Visible = False
        cmdDisableSync.Visible = False


        If AppUserPermissions.isAdmin Then
            panelAdminAutoSync.Visible = True


            Dim dropbPath As String = GlobalDefines.findDropboxBookKeeperPath()
            If GlobalDefines.checkDropboxLinkedOrNot(dropbPath) Then
                lblDropboxLinkedOrNot.Text = GlobalDefines._auto_sync_dropbox_already_linked_enable_sync
                If My.MySettings.Default.DropBox_Email <> "" Then
                    lblDropboxLinkedOrNot.Text &= vbNewLine & "       " & My.MySettings.Default.DropBox_Email
                End If

                ' A linked admin sees either the disable button or the enable button, never both,
                ' chosen by whether the company file already sits on Dropbox.
                If GlobalDefines.checkCompanyFileIsOnDropboxOrNot() Then
                    lblDropboxLinkedOrNot.Text &= vbNewLine & GlobalDefines._auto_sync_dropbox_disable_syncing
                    cmdDisableSync.Visible = True
                Else
                    lblDropboxLinkedOrNot.Text &= vbNewLine & GlobalDefines._auto_sync_dropbox_enable_syncing
                    cmdEnableSync.Visible = True
                End If
            Else
                lblDropboxLinkedOrNot.Text = GlobalDefines._auto_sync_dropbox_not_linked
                cmdLinkDropbox.Visible = True
            End If

        Else
            ' Non-admins skip every Dropbox check and see only the forced-sync panel.
            panelUserForcedSync.Visible = True
        End If

    End Sub

    Private Sub frmAutoSync_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadPanels()
        GlobalDefines.loadControlsLanguage(Me)
    End Sub


    Private Sub frmAutoSync_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        GlobalDefines.adjustForm(Me, , True)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, quitToolbarButton.Click
        ' Cancel marks that no file was replaced, so a caller checking for OK takes no action.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ForceSyncToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ForceSyncToolStripMenuItem.Click, cmdForceSync.Click
        ' The True argument is passed straight to startImport, and this form does no syncing
        ' itself.
        AppExportImport.startImport(True)
    End Sub

    Private Sub cmdLinkDropbox_Click(sender As Object, e As EventArgs) Handles cmdLinkDropbox.Click

        frmWebBrowser.lblMessage.Text = GlobalDefines._auto_sync_use_same_dropbox_account
        frmWebBrowser.lblStatusBarMessage.Text = GlobalDefines._auto_sync_link_doesnt_work
        frmWebBrowser.urlToNavigate = "https://www.dropbox.com/1/oauth2/authorize?response_type=token&client_id=YOUR_DROPBOX_APP_KEY&redirect_uri=https://sync.example/windowsdropboxsync/"
        frmWebBrowser.genericWebBrowser.Navigate(frmWebBrowser.urlToNavigate)
        ' Blocks until the browser dialog closes, so the token lookup below runs only after the
        ' user has finished with the authorization page.
        frmWebBrowser.ShowDialog(Me)

        ' Any failure in the lookup, such as a bad token or a non-JSON reply, is swallowed, and
        ' the panels still refresh.
        Try
            findEmailIdAfterLinkDropbox(dropBoxTokenNo)
        Catch : End Try

        loadPanels()
    End Sub

    Private Sub findEmailIdAfterLinkDropbox(tokenNo As String)

        Dim h As New Hashtable
        ' The Dropbox API reads the token from a Bearer Authorization header.
        h.Add("Authorization", "Bearer " & tokenNo)

        Dim rPUTJSON As New AppAPIs.HTTPWrappers
        Dim webHeader As AppAPIs.responseHeader = rPUTJSON.sendRequestAndFetchResponse("https://api.dropboxapi.com/2/users/get_current_account",
                                                                                       "", True, "", h)

        Dim resultJSON As New JObject
        resultJSON = JsonConvert.DeserializeObject(webHeader.responseString)

        ' A reply without an email key gives Nothing. In VB, Nothing compares equal to an empty
        ' string, so that case takes the Else branch and clears the stored email.
        Dim userName As String = resultJSON("email")
        If userName <> "" Then
            My.MySettings.Default.DropBox_Email = userName
        Else
            My.MySettings.Default.DropBox_Email = ""
        End If

        ' Saves the setting even when it was cleared, so a stale address from an earlier link does
        ' not survive.
        My.MySettings.Default.Save()

    End Sub

    Private Sub cmdEnableSync_Click(sender As Object, e As EventArgs) Handles cmdEnableSync.Click
        Dim dropbPath As String = GlobalDefines.findDropboxBookKeeperPath()
        ' The copy always gets a .db extension, whatever the extension of the source file.
        Dim fileName As String = Path.GetFileNameWithoutExtension(frmNewMainMenu.fname) & ".db"

        Dim newDBPath As String = Path.Combine(dropbPath, fileName)
        Dim copied As Boolean = False

        Try
            ' The overload without an overwrite flag throws IOException when the target exists,
            ' and that exception is what sends the code to the prompt in the Catch.
            File.Copy(frmNewMainMenu.fname, newDBPath)
            copied = True

        Catch ex As Exception
            ' Only an "already exists" failure leads to the prompt. Any other copy failure is
            ' logged and leaves copied False.
            If TypeOf ex Is IOException AndAlso File.Exists(newDBPath) Then
                ' Builds the alternative name from the current time parts without zero padding, so
                ' minute 7 appears as "_7". Two attempts within the same second produce the same
                ' name.
                Dim anotherName As String = Path.GetFileNameWithoutExtension(frmNewMainMenu.fname) & "_" & Now.Day &
                    "_" & Now.Month & "_" & Now.Year & "_" & Now.Hour & "_" & Now.Minute & "_" & Now.Second & ".db"

                Dim apply1 As MsgBoxResult = MsgBox(String.Format(convertToSecondryLanguage("1314"), fileName) & vbNewLine & vbNewLine & convertToSecondryLanguage("1315") & vbNewLine & vbNewLine &
                              String.Format(convertToSecondryLanguage("1316"), anotherName) & vbNewLine & vbNewLine & convertToSecondryLanguage("1317") &
                              vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1314", AutoSync_FormCode),
                             MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Try
                    ' Yes overwrites the existing Dropbox copy, No writes to the timestamped name,
                    ' and Cancel copies nothing.
                    If apply1 = MsgBoxResult.Yes Then ' overwrite file
                        File.Copy(frmNewMainMenu.fname, newDBPath, True)
                        copied = True

                    ElseIf apply1 = MsgBoxResult.No Then  'create as another unique file name
                        ' newDBPath is replaced here so the success message and
                        ' autoSyncFormReplacedFile both point to the file actually written.
                        newDBPath = Path.Combine(dropbPath, anotherName)
                        File.Copy(frmNewMainMenu.fname, newDBPath, True)
                        copied = True
                    Else
                        copied = False
                    End If
                Catch copyEx As Exception
                    copied = False
                    Dim lgFile As New LogFile
                    lgFile.writeExceptionToLogFile(copyEx, convertToSecondryLanguage("1143") & vbNewLine &
                                                   copyEx.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")

                End Try
            Else
                copied = False
                Dim lgFile As New LogFile
                lgFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine &
                                               ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            End If

        End Try

        If copied Then
            MsgBox(convertToSecondryLanguage("1318") & " " & Path.GetFileNameWithoutExtension(newDBPath) & ".db", MsgBoxStyle.Information, _msgBoxOperationSuccess)

            ' Tells the main menu which file is now the synced copy. Setting DialogResult closes
            ' the form when it was shown with ShowDialog.
            frmNewMainMenu.autoSyncFormReplacedFile = newDBPath
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdDisableSync_Click(sender As Object, e As EventArgs) Handles cmdDisableSync.Click
        ' The backup keeps the base name of the current file but gets a distinct extension, and it
        ' always goes to the user's Desktop.
        Dim fileName As String = Path.GetFileNameWithoutExtension(frmNewMainMenu.fname) & ".db_BookKeeper_backup"
        Dim backupPath As String = Path.Combine(FileIO.SpecialDirectories.Desktop, fileName)
        Dim copied As Boolean = False

        Try

            ' Nothing is copied unless the user confirms. No leaves copied False, so the main
            ' menu is not told of any new file.
            If MsgBox(convertToSecondryLanguage("1319"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.Yes Then
                ' Overwrite is True, so an earlier backup with the same name is replaced without
                ' asking.
                File.Copy(frmNewMainMenu.fname, backupPath, True)
                copied = True
            Else
                copied = False
            End If
        Catch ex As Exception
            copied = False
            Dim lgFile As New LogFile
            lgFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine &
                                           ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try

        If copied Then
            MsgBox(convertToSecondryLanguage("1320") & " " & fileName, MsgBoxStyle.Information, _msgBoxOperationSuccess)

            ' The main menu is pointed to the Desktop backup, following the same handoff as
            ' enabling sync.
            frmNewMainMenu.autoSyncFormReplacedFile = backupPath
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim rpt As New AppReports
        ' Opens a help video through the report helper rather than in this form.
        rpt.displayInIE("https://www.youtube.com/watch?v=g2CQbnOHdLk")
    End Sub
End Class
