''' <summary>
''' Presents a choice between two modes and reports it through DialogResult. Expert sets Cancel.
''' Beginner opens frmBeginnerMode modally and sets OK only if that dialog returns OK. Each path
''' hides, closes and disposes the form. Mouse hover and keyboard focus widen the active button's
''' flat border to 6 and reset the other to 2, while leaving or losing focus resets it.
''' </summary>
Public Class frmGettingStarted


    Private Sub frmGettingStarted_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnExpertMode_Click(sender As Object, e As EventArgs) Handles btnExpertMode.Click
        ' Cancel marks the expert choice; only the beginner path can set OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnBeginnerMode_Click(sender As Object, e As EventArgs) Handles btnBeginnerMode.Click
        ' ShowDialog blocks until frmBeginnerMode closes; any result other than OK leaves this
        ' form's DialogResult as it was.
        If frmBeginnerMode.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnExpertMode_MouseHover(sender As Object, e As EventArgs) Handles btnExpertMode.MouseHover, btnExpertMode.GotFocus
        ' Setting the other button to 2 keeps only one button highlighted at a time.
        btnExpertMode.FlatAppearance.BorderSize = 6
        btnBeginnerMode.FlatAppearance.BorderSize = 2
    End Sub
    Private Sub btnBeginnerMode_MouseHover(sender As Object, e As EventArgs) Handles btnBeginnerMode.MouseHover, btnBeginnerMode.GotFocus
        btnBeginnerMode.FlatAppearance.BorderSize = 6
        btnExpertMode.FlatAppearance.BorderSize = 2
    End Sub

    Private Sub btnExpertMode_MouseLeave(sender As Object, e As EventArgs) Handles btnExpertMode.MouseLeave, btnExpertMode.LostFocus
        ' Resets only this button, so the other button's border is left unchanged.
        btnExpertMode.FlatAppearance.BorderSize = 2
    End Sub
    Private Sub btnBeginnerMode_MouseLeave(sender As Object, e As EventArgs) Handles btnBeginnerMode.MouseLeave, btnBeginnerMode.LostFocus
        btnBeginnerMode.FlatAppearance.BorderSize = 2
    End Sub

End Class
