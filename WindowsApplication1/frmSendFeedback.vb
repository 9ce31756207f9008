' Collects an email address, phone number and feedback text, and sends them to the server through
' ConnectServerAPIs. Submit, the Cancel menu item and the quit toolbar button all end in
' cmdCancel_Click, which hides, closes and disposes the form. Enter moves focus forward from email
' to phone to feedback to Submit, and Shift+Enter moves back from the phone and feedback boxes.
' The focused box turns yellow and goes white again when focus leaves.
Imports AppAPIs
Public Class frmSendFeedback
    ''' <summary>
    ''' This has no Handles clause, so it runs only when another handler calls it.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub cmdSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        Me.Cursor = Cursors.WaitCursor

        Dim connServerAPIs As New ConnectServerAPIs()

        ' Phone and feedback are sent as one string joined by a space, so "12345" and "Slow"
        ' become "12345 Slow"; the email is passed separately.
        connServerAPIs.sendWindowsUIFeedback(txtPhone.Text + " " + txtFeedback.Text, txtEmailId.Text)
        Me.Cursor = Cursors.Default
        'thank user..
        MsgBox(convertToSecondryLanguage("1359"), MsgBoxStyle.Information, convertToSecondryLanguage("1360"))
        ' MsgBox is modal, so the form closes only after the user dismisses the thank-you message.
        cmdCancel_Click(sender, e)
    End Sub

    Private Sub CancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        cmdCancel_Click(sender, e)
    End Sub

    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        Call cmdCancel_Click(sender, e)
    End Sub

    Private Sub frmSendFeedback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtEmailId.Focus()
    End Sub

	Private Sub txtEmailId_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailId.GotFocus
		txtEmailId.BackColor = Color.Yellow
	End Sub

	Private Sub txtEmailId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmailId.KeyDown
		If e.KeyCode = Keys.Enter Then
			txtPhone.Focus()
		End If
	End Sub

	Private Sub txtEmailId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailId.LostFocus
		txtEmailId.BackColor = Color.White
	End Sub

	Private Sub txtFeedback_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeedback.GotFocus
		txtFeedback.BackColor = Color.Yellow
	End Sub

	Private Sub txtFeedback_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFeedback.KeyDown
		' Shift+Enter is tested before plain Enter because the last branch checks only KeyCode and
		' would otherwise catch it. SuppressKeyPress stops Enter from adding a newline.
		If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
			txtPhone.Focus()
			e.Handled = True
			e.SuppressKeyPress = True
		ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
			txtFeedback.SelectedText = ""
			e.Handled = True
		ElseIf e.KeyCode = Keys.Enter Then
			cmdSubmit.Focus()
			e.Handled = True
			e.SuppressKeyPress = True
		End If
	End Sub

	Private Sub txtFeedback_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeedback.LostFocus
		txtFeedback.BackColor = Color.White
	End Sub

	Private Sub txtPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.GotFocus
		txtPhone.BackColor = Color.Yellow
	End Sub

	Private Sub txtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhone.KeyDown
		' Same order as in the feedback box: Shift+Enter goes back to email, and plain Enter goes
		' on to feedback.
		If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
			txtEmailId.Focus()
		ElseIf e.KeyCode = Keys.Enter Then
			txtFeedback.Focus()
		End If
	End Sub

	Private Sub txtPhone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.LostFocus
		txtPhone.BackColor = Color.White
	End Sub
End Class
