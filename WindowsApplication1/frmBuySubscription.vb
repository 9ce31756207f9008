''' <summary>
''' How to buy a subscription: the e-mail address is registered with the vendor and its purchase
''' page opens in the browser. Nothing here changes the licence; the subscription login does that
''' once a plan is bought.
''' </summary>
Public Class frmBuySubscription
    Public Const BuySubscription_FormCode As Integer = 1103

    Private Sub frmBuySubscription_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        txtEmailId.Text = My.Settings.loginEmail
    End Sub

    ''' <summary>
    ''' A registered address opens the vendor's page for that user; otherwise, or offline, the
    ''' plans page opens.
    ''' </summary>
    Private Sub cmdBuySubscription_Click(sender As Object, e As EventArgs) Handles cmdBuySubscription.Click
        If isValidEmailId(txtEmailId.Text) = False Then
            MsgBox(convertToSecondryLanguage("1484") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1484", BuySubscription_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        Dim encryptedUserId As String = ""
        Dim isAlreadyRegistered As Boolean = False
        Dim password As String = ""
        Dim api As New ConnectServerAPIs
        api.buySubscription(Trim(txtEmailId.Text), encryptedUserId, isAlreadyRegistered, password)

        Dim rep As New AppReports
        If encryptedUserId <> "" Then
            rep.displayInIE("https://www.vendor.example/login-test/?user_id=" & encryptedUserId)
        Else
            lnkViewPlans_LinkClicked(sender, Nothing)
        End If
    End Sub

    Private Sub lnkViewPlans_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkViewPlans.LinkClicked
        Dim rep As New AppReports
        rep.displayInIE("http://www.vendor.example/product-plan/")
    End Sub

    Private Sub frmBuySubscription_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
