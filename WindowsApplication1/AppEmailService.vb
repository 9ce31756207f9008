' Sends an email with one attachment through a local API server. A constructor fills the message
' fields, checkAndSendEmail validates them and calls sendEmailViaLocalServer, which starts the
' server if needed and passes every field to it. Nothing is validated or sent unless the
' Email_From setting is empty.
Imports System.IO
Public Class AppEmailService

    ''' <summary>
    ''' Passed with a message code to getErrorCode to build the ERRCODE shown in each validation
    ''' message.
    ''' </summary>
    Public Const AppEmailService_FormCode As Integer = 1064
    Dim _from As String
    Dim _to As String
    Dim _cc As String
    Dim _bcc As String
    Dim _subject As String
    Dim _body As String
    Dim _attachment As String
    Dim _companyName As String
    Dim _companyEmail As String
    ''' <summary>
    ''' Field initializers run at each construction, so frmNewMainMenu.applicationFolder is read
    ''' when the object is created.
    ''' </summary>
    Public e_email_application_with_path As String = Path.Combine(frmNewMainMenu.applicationFolder, "QuickBooks", "SendEmail.exe")
    Public _result_file_name As String = "sendEmailResponseLog.txt"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sender, CC and BCC come from the application settings; the company name and address become
    ''' the sender alias and reply-to when sending.
    ''' </summary>
    Public Sub New(toEmail As String, subject As String, body As String, attachment As String, companyName As String, companyEmailId As String)
        _to = toEmail
        _subject = subject
        _body = body
        _attachment = attachment
        _from = My.MySettings.Default.Email_From
        _cc = My.MySettings.Default.Email_CC
        _bcc = My.MySettings.Default.Email_BCC
        _companyName = companyName
        _companyEmail = companyEmailId
    End Sub

    Public Sub New(fromEmail As String, toEmail As String, cc As String, bcc As String, subject As String, body As String, attachment As String)
        _to = toEmail
        _from = fromEmail
        _cc = cc
        _bcc = bcc
        _subject = subject
        _body = body
        _attachment = attachment
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, which shows one message and sends nothing. A recipient of
    ''' -1 skips every check. The company address is checked only when set, CC and BCC only when
    ''' non-empty, and the attachment must exist and be at most 9.999 MB, so a 10 MB file is
    ''' refused.
    ''' </summary>
    Public Sub checkAndSendEmail()

        If My.MySettings.Default.Email_From = "" Then
            If _to = "-1" Then
                sendEmailViaLocalServer()
            Else
                If _companyEmail IsNot Nothing AndAlso isValidEmailId(_companyEmail) = False Then
                    MsgBox(convertToSecondryLanguage("1483") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1483", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                ElseIf isValidEmailId(_to) = False Then
                    MsgBox(convertToSecondryLanguage("1484") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1484", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                ElseIf _cc <> "" AndAlso isValidEmailId(_cc) = False Then
                    MsgBox(convertToSecondryLanguage("1485") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1485", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                ElseIf _bcc <> "" AndAlso isValidEmailId(_bcc) = False Then
                    MsgBox(convertToSecondryLanguage("1486") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1486", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                ElseIf isFileExists(_attachment) = False Then
                    MsgBox(convertToSecondryLanguage("1487") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1487", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                ElseIf getFileSizeInMb(_attachment) > 9.999 Then
                    MsgBox(convertToSecondryLanguage("1488") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1488", AppEmailService_FormCode), Microsoft.VisualBasic.MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
                Else
                    sendEmailViaLocalServer()
                End If
            End If


        Else
        End If
    End Sub
    ''' <summary>
    ''' Goes on only when the server status is 200, after trying to start it if the status is -1;
    ''' any other status returns without a message.
    ''' </summary>
    Public Sub sendEmailViaLocalServer()
        Dim frm As New AppCallLocalAPI
        Dim ResStr As String = ""
        Dim inputParameters As New Hashtable
        Dim iValue As Integer = frm.GetLocalServerStatus()
        If iValue = -1 Then
            iValue = frm.startLocalServer()
        End If
        If iValue = 200 Then
            inputParameters.Add("customer_emailid", _to)
            inputParameters.Add("mail_subject", _subject)
            inputParameters.Add("mail_body", _body)
            inputParameters.Add("from_alias", _companyName)
            inputParameters.Add("reply_to", _companyEmail)
            inputParameters.Add("company_name", _companyName)
            inputParameters.Add("cc", _cc)
            inputParameters.Add("bcc", _bcc)
            inputParameters.Add("fileParameterName", "invoice_file")
            inputParameters.Add("filePath", _attachment)


            ' If() falls back to the default base URL when partnerAPI_URL is missing; the endpoint
            ' is appended by plain concatenation, so a configured base needs its trailing slash.
            inputParameters.Add("apiURL", If(System.Configuration.ConfigurationManager.AppSettings("partnerAPI_URL"), "https://partnerapi.example/") & "mailinvoice")
            ' The log path handed to the server joins myDocumentBKPath with _result_file_name.
            inputParameters.Add("logPath", Path.Combine(myDocumentBKPath, _result_file_name))
            frm.callLocalAPI("API/sendMail/", inputParameters, ResStr)
        End If

    End Sub

End Class
