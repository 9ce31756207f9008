''' <summary>
''' Shows the picture the caller put into imgViewer (an item's photo attached to a voucher).
''' </summary>
Public Class frmImageViewer

    Private Sub frmImageViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
