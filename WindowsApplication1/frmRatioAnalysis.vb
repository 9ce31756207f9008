''' <summary>
''' Viewer for the reports the main menu computes into webRatioAnalysis (ratio analysis, GST
''' returns, VAT return, add-on reports); the caller sets the title first.
''' </summary>
Public Class frmRatioAnalysis

    Private Sub frmRatioAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The permission for this viewer depends on the report title.
        If checkPermisions(Me.Name, Me.Text, "", "", True) = False Then
            Me.Hide()
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If

        loadControlsLanguage(Me)
        updateShortcutStrings(Me)
        webRatioAnalysis.Focus()
    End Sub

    Private Sub frmRatioAnalysis_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' The next report opens in a fresh default instance.
    ''' </summary>
    Private Sub frmRatioAnalysis_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        reportToolbarAction(Me, webRatioAnalysis, e.ClickedItem.Name)
    End Sub

    Private Sub webRatioAnalysis_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webRatioAnalysis.Navigating
        openReportLink(Me, e)
    End Sub

End Class
