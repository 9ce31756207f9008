' Cancels and closes the form from either the Exit menu item or the Cancel button.
Partial Public Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, cmdCancel.Click
        ' Set before closing so a ShowDialog caller receives Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
