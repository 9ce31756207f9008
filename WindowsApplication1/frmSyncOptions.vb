''' <summary>
''' Lets the user choose between two sync methods stored in the syncMethod setting as 0 or 1:
''' loading shows and remembers the saved value, and saving stores the new choice and shows a notice
''' only when it changed.
''' </summary>
Public Class frmSyncOptions
    Private Sub frmSyncOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        adjustForm(Me, False, True)
        loadControlsLanguage(Me)
        ' Kept so the save handler can tell whether the choice differs from what was stored.
        previousSelectedOption = My.MySettings.Default.syncMethod
        ' Any stored value other than 0 selects optBKWeb.
        If My.MySettings.Default.syncMethod = 0 Then
            optDropboxSync.Checked = True
        Else
            optBKWeb.Checked = True
        End If
    End Sub

    Private previousSelectedOption As Integer
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        ' Closes without touching syncMethod, so the stored choice stays as it was.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdSaveCreateVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click
        Dim selectedOption As Integer
        If optDropboxSync.Checked = True Then
            selectedOption = 0
        Else
            selectedOption = 1
        End If
        My.MySettings.Default.syncMethod = selectedOption
        My.MySettings.Default.Save()
        ' The notice appears only on a change, for example stored 0 and now 1; saving the same
        ' option shows nothing.
        If previousSelectedOption = selectedOption Then
        Else
            MsgBox(convertToSecondryLanguage("1365"), MsgBoxStyle.Information, convertToSecondryLanguage("1247"))
        End If
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
