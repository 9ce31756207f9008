''' <summary>
''' The message (SMS) or e-mail settings that the program reads when it sends: one row per setting
''' the caller names in settingNames, its value editable over several lines (Shift+Enter or Ctrl+Enter starts a new one). Save keeps
''' every value in My.Settings.
''' </summary>
Public Class frmMessageEmailSettings

    Public settingNames As String() = {}

    Private Sub frmMessageEmailSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        GlobalDefines.adjustForm(Me)
        loadControlsLanguage(Me)
        dgSettings.Rows.Clear()
        For Each name As String In settingNames
            dgSettings.Rows.Add(name, Convert.ToString(My.Settings(name)))
        Next
        ' Rows as tall as their values, so every line of a template shows.
        dgSettings.AutoResizeRows()
    End Sub

    Private Sub dgSettings_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgSettings.EditingControlShowing
        ' The value column wraps; its editing box takes several lines on every runtime.
        Dim txt As TextBox = TryCast(e.Control, TextBox)
        If txt IsNot Nothing Then txt.Multiline = True
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        dgSettings.EndEdit()
        For Each row As DataGridViewRow In dgSettings.Rows
            My.Settings(CStr(row.Cells(0).Value)) = Convert.ToString(row.Cells(1).Value)
        Next
        My.Settings.Save()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
