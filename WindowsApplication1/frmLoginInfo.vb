''' <summary>
''' Dialog that shows the admin device name and id, and a continue button captioned with the user
''' name the caller sets; the button and the menu item both return DialogResult OK and close the
''' form.
''' </summary>
Public Class frmLoginInfo

    ''' <summary>
    ''' Must be set before the form loads, because Load formats it into the continue button caption.
    ''' </summary>
    Public currentUserName As String
    Public currentDeviceId As String
    Private adminDeviceId As String = ""

    Private Sub frmLoginInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AppDevices.generateAdminDeviceDetail()

        ' Name and id are joined with a line break, so the label shows them on two lines.
        adminDeviceId = AppDevices.adminDeviceName + vbCrLf + AppDevices.adminDeviceId

        Me.lblAdminDeviceId.Text = adminDeviceId
        ' The translated text is a format string whose {0} placeholder receives currentUserName.
        Me.cmdContinue.Text = String.Format(convertToSecondryLanguage("f12_continue_as_user_{0}"), currentUserName)
        Dim tmpNameCntrl As Control = Me
        loadControlsLanguage(tmpNameCntrl)
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        ContinueToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmLoginInfo_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub ContinueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContinueToolStripMenuItem.Click
        ' Setting OK before closing lets a ShowDialog caller read the result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
