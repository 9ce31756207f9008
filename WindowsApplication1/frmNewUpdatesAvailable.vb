''' <summary>
''' Dialog whose download button and two link labels each pass a fixed web address to displayInIE on
''' a new AppReports instance; the button and the first link use the same address, while dismissing
''' hides, closes and disposes the form.
''' </summary>
Public Class frmNewUpdatesAvailable
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Dim rpt As AppReports = New AppReports
        rpt.displayInIE("http://vendor.example/log-me-in/")
    End Sub

    ''' <summary>
    ''' Hiding first removes the form from view at once; after Dispose this instance cannot be shown
    ''' again.
    ''' </summary>
    Private Sub cmdDismiss_Click(sender As Object, e As EventArgs) Handles cmdDismiss.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Layout is left to GlobalDefines.adjustForm when the form loads.
    ''' </summary>
    Private Sub frmNewUpdatesAvailable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GlobalDefines.adjustForm(Me)
    End Sub

    Private Sub frmNewUpdatesAvailable_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim rpt As AppReports = New AppReports
        rpt.displayInIE("http://vendor.example/log-me-in/")
    End Sub

    ''' <summary>
    ''' This link uses a different address from the download button and the first link.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim rpt As AppReports = New AppReports
        rpt.displayInIE("http://vendor.example/forgot-password/")
    End Sub
End Class
