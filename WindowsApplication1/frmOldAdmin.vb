' A settings dialog that shows and saves one on/off flag, stored under the "oldAdmin" key. On load
' it reads the stored flag into the checkbox. Saving writes the checkbox back and closes the form
' with OK, while quitting closes it with Cancel. Each handler opens its own AppDataHelper
' connection and closes it in a Finally block.
Option Explicit On 

Imports System.Windows.Forms
Imports System.Data.SQLite
Public Class frmOldAdmin

    Private Sub frmOldAdmin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        GlobalDefines.loadControlsLanguage(Me)

        ' Defaults to False, so a failed read leaves the checkbox unchecked.
        Dim status As Boolean = False

        Dim appDb As New AppDataHelper

        Try
            appDb.openDatabase("")
            ' CBool converts whatever checkIsOldAdmin returns into the checkbox state.
            status = CBool(appDb.checkIsOldAdmin())
        Catch ex As Exception
            Dim log As New LogFile

            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & _
                                        ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs whether the read succeeded or threw, so the connection is always closed.
            appDb.closeDatabase()
        End Try


        chkIAccept.Checked = status

    End Sub

    Private Sub frmOldAdmin_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click, QuitToolStripMenuItem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveCreateCompany.Click, SaveToolStripMenuItem.Click

        Dim log As New LogFile()

        Dim appDb As New AppDataHelper

        Try
            appDb.openDatabase("")
            ' The flag is stored as an integer: checked writes 1 and unchecked writes 0.
            appDb.insertOrUpdateRowsInSetting2Table(False, "oldAdmin", "", CInt(IIf(chkIAccept.Checked, 1, 0)), "", Nothing)

            log.writetolog("oldAdmin enabled in this company.", True, False)
           
        Catch ex As Exception

            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & _
                                        ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDb.closeDatabase()
        End Try

        ' The caller can tell a save from a cancel by DialogResult: OK here, Cancel from the quit
        ' handler.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
       
    End Sub

    Private Sub chkIAccept_GotFocus(sender As Object, e As System.EventArgs) Handles chkIAccept.GotFocus
        ' Focus styling is passed to a GlobalDefines helper, paired with the LostFocus handler
        ' below.
        GlobalDefines.chkGotFocus(chkIAccept, False)
    End Sub

    Private Sub chkIAccept_LostFocus(sender As Object, e As System.EventArgs) Handles chkIAccept.LostFocus
        GlobalDefines.chkLostFocus(chkIAccept, False)
    End Sub
End Class
