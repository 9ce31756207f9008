''' <summary>
''' Opens urlToNavigate for the caller (device limit page, Dropbox sign-in), or, with
''' isSendWhatsApp, sends messageToSend to phno through the WhatsApp send address.
''' </summary>
Public Class frmWebBrowser
    Public urlToNavigate As String = ""
    Public phno As String = ""
    Public messageToSend As String = ""
    Public isSendWhatsApp As Boolean = False

    Private WHATSAPP_SEND_URL As String = If(Configuration.ConfigurationManager.AppSettings("whatsAppSendURL"), "https://web.whatsapp.com/send")

    Private Sub frmWebBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)

        If isSendWhatsApp Then
            ' A number without its "+" country prefix gets the one set for WhatsApp.
            If Not phno.StartsWith("+") Then
                phno = My.Settings.WhatsAppCountryCode & phno
            End If
            urlToNavigate = WHATSAPP_SEND_URL & "?phone=" & System.Text.RegularExpressions.Regex.Replace(phno, "[^0-9]", "") & "&text=" & Uri.EscapeDataString(messageToSend)
            lblMessage.Text = phno
            genericWebBrowser.Navigate(urlToNavigate)

            Dim http As New AppAPIs.HTTPWrappers
            Dim response As AppAPIs.responseHeader = http.sendRequestAndFetchResponse(urlToNavigate, False)
            lblStatusBarMessage.Text = response.statusCode & " " & response.statusDescription
        End If
    End Sub

    Private Sub frmWebBrowser_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' The next use of the default instance starts afresh, with Load and its own settings.
    ''' </summary>
    Private Sub frmWebBrowser_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The status line offers the same page in the desktop's browser when signing in here fails.
    ''' </summary>
    Private Sub lblStatusBarMessage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblStatusBarMessage.LinkClicked
        Dim rep As New AppReports
        rep.displayInIE(urlToNavigate)
    End Sub

    ''' <summary>
    ''' Dropbox returns to its redirect address with "#access_token=..."; the token is handed to
    ''' frmAutoSync and the window closes.
    ''' </summary>
    Private Sub genericWebBrowser_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles genericWebBrowser.Navigated
        Dim url As String = e.Url.ToString
        If url.Contains("access_token=") Then
            frmAutoSync.dropBoxTokenNo = url.Substring(url.IndexOf("access_token=") + 13).Split("&"c)(0)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
