''' <summary>
''' Sample invoice window that hands itself to GlobalDefines.adjustForm on each resize and shuts
''' itself on a form click, Exit menu click or any key press.
''' </summary>
Public Class frmSampleSalesInvoice

    Private Sub frmSampleSalesInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub


    Private Sub frmSampleSalesInvoice_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        GlobalDefines.adjustForm(Me, True, True)
    End Sub

    Private Sub frmSampleSalesInvoice_Click(sender As Object, e As EventArgs) Handles MyBase.Click, ExitToolStripMenuItem.Click, MyBase.KeyDown
        ' Hide, close, then dispose, so this instance cannot be shown again.
        Me.Hide()
        Me.Close()
        Me.Dispose()

    End Sub
End Class
