''' <summary>
''' One SMS to one phone through the SMS provider set in the message settings: a GET on
''' My.Settings.MessageApiURL with the provider's apikey, sender, mobileno and text parameters.
''' It is made on the form and sent by frmNewMainMenu.sendSMSThread, which calls sendSMS.
''' </summary>
Public Class SMSAlert
    Private phone As String
    Private message As String
    Private apiKey As String
    Private senderId As String

    Public Sub New(ByVal _phone As String, ByVal _message As String, ByVal _apiKey As String, ByVal _senderId As String)
        phone = _phone
        message = _message
        apiKey = _apiKey
        senderId = _senderId
    End Sub

    ''' <summary>
    ''' Returns True when the provider answered; a failed request is logged by CommunicateWithAPIs.
    ''' </summary>
    Public Function sendSMS() As Boolean
        Dim lf As New LogFile
        Dim url As String = My.Settings.MessageApiURL & IIf(My.Settings.MessageApiURL.Contains("?"), "&", "?") &
            "apikey=" & Uri.EscapeDataString(apiKey) & "&sender=" & Uri.EscapeDataString(senderId) &
            "&mobileno=" & Uri.EscapeDataString(phone) & "&text=" & Uri.EscapeDataString(message)
        Return AppAPIs.CommunicateWithAPIs(url, "GET", lf) <> "Error in CommunicateWithAPIs."
    End Function
End Class
