''' <summary>
''' Shows the subscription-expired notice, laid out and translated when it loads. Both the purchase
''' or renew button and the dismiss button go through one shared handler that hides, closes and
''' disposes the form.
''' </summary>
Public Class frmSubscriptionExpired
    Private Sub frmNewUpdatesAvailable_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        adjustForm(Me, False, True)
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdPurchaseRenew_Click(sender As System.Object, e As System.EventArgs) Handles cmdPurchaseRenew.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdDismiss_Click(sender As System.Object, e As System.EventArgs) Handles cmdDismiss.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub
End Class
