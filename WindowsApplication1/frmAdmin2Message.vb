''' <summary>
''' A dialog that shows the signed-in user and the admin device's name and id, offers a help link,
''' and closes with an OK result from either the button or the menu item.
''' </summary>
Public Class frmAdmin2Message


    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        ' The button hands off to the menu item's handler, so both paths end the dialog the same
        ' way.
        ContinueToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ContinueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueToolStripMenuItem.Click
        ' DialogResult is set before closing, so a caller that opened this with ShowDialog reads
        ' OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmAdmin2Message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The format text is translated first, then the current user name fills its {0} slot.
        Me.lblAdminUserName.Text = String.Format(convertToSecondryLanguage("login_as_user_({0})"), currentUserName)
        Me.lblAdminDeviceId.Text = AppDevices.adminDeviceName + vbCrLf + AppDevices.adminDeviceId
        loadControlsLanguage(Me)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim r As New AppReports
        r.displayInIE("https://support.example/hc/en-us/articles/360013115494-Multiple-Admin-At-Same-Time")
    End Sub

    Private Sub frmAdmin2Message_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub
End Class
