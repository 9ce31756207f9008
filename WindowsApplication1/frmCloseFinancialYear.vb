' A confirmation form whose save button, enabled only while the confirmation box is ticked, closes
' the form after a file name is set, the license is verified and the transaction settings dialog
' returns OK.
Imports WindowsApplication1.GlobalDefines
Public Class frmCloseFinancialYear
    Private Sub cmdSaveCreateVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click

        ' Each failed check returns silently and leaves the form open.
        If frmNewMainMenu.fname = "" Then
            Exit Sub
        End If
        If LicenseVerified = False Then Exit Sub
        If frmTransactionSettings.ShowDialog(Me) <> DialogResult.OK Then
            Exit Sub
        End If
        ' Cancel and menu exit run the same teardown without any checks.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmCloseFinancialYear_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub


    Private Sub frmCloseFinancialYear_Load(sender As Object, e As EventArgs) Handles Me.Load

        loadControlsLanguage(Me)
        ' Centres the checkbox horizontally; a form width of 400 and a checkbox width of 120 give
        ' X = 140.
        chkConfirmation.Location = New Point(CInt((Me.Width - chkConfirmation.Width) / 2), chkConfirmation.Location.Y)
    End Sub

    Private Sub chkConfirmation_CheckedChanged(sender As Object, e As EventArgs) Handles chkConfirmation.CheckedChanged
        ' Ticking and unticking toggles save.
        cmdSaveCreateVoucher.Enabled = chkConfirmation.Checked
    End Sub

    Private Sub chk_GotFocus(sender As Object, e As EventArgs) Handles chkConfirmation.GotFocus
        controlGotFocus(sender)
    End Sub


    Private Sub chk_LostFocus(sender As Object, e As EventArgs) Handles chkConfirmation.LostFocus
        controlLostFocus(sender)
    End Sub
End Class
