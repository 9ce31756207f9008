''' <summary>
''' Fetches a company QR code value from a partner API when the form loads, then draws it as an
''' image and shows the raw text beside it. The load handler calls getQRCodeValue, which posts the
''' login email and company key as JSON and reads the JSON reply. On failure that function shows a
''' message box or passes the exception to the log file helper, and returns an empty string, so
''' nothing is drawn. The resize handler and the quit commands handle layout and closing.
''' </summary>
Public Class frmSyncCompanyQRCode
    Private Sub frmSyncCompanyQRCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ctrl As Control = Me
        loadControlsLanguage(ctrl)

        ' generate the QR code now
        Dim qrCodeValue As String = getQRCodeValue()

        ' An empty string is how getQRCodeValue signals failure, so the picture box and text box
        ' stay blank after a failed request.
        If qrCodeValue <> "" Then
            Dim appData As New AppDataHelper
            Dim qrCode = appData.generateQRCode(qrCodeValue, True)

            pbQrCode.Image = qrCode
            pbQrCode.SizeMode = PictureBoxSizeMode.CenterImage

            txtQrCodeValue.Text = qrCodeValue
        End If
    End Sub

    Private Function getQRCodeValue() As String
        Dim qrCodeValue As String = ""
        Dim logFile As New LogFile
        Try
            Dim wrapper As New AppAPIs.HTTPWrappers
            Dim response As String = ""

            Dim postData As New Newtonsoft.Json.Linq.JObject
            Dim appReports As New AppReports

            Dim syncRequest As New Newtonsoft.Json.Linq.JObject(
                New Newtonsoft.Json.Linq.JProperty("username", My.Settings.loginEmail()),
                New Newtonsoft.Json.Linq.JProperty("company_key", companyKeyForBKWeb)
            )

            ' If the partnerAPI_URL setting is missing, the default base is used instead.
            ' "addqrcode" is appended with no separator, so a configured URL must end with a
            ' slash.
            response = AppAPIs.CommunicateWithAPIs(If(Configuration.ConfigurationManager.AppSettings("partnerAPI_URL"), "https://partnerapi.example/") & "addqrcode", "POST", logFile, Nothing, syncRequest.ToString, False, False, "", "", "application/json", Nothing) ' post request
            postData = Newtonsoft.Json.JsonConvert.DeserializeObject(response)

            If IsNothing(postData) = False Then
                If postData.ContainsKey("error") Then
                    ' Success needs both an error field that reads "false" in any letter case and
                    ' a qr_code field. Any other reply shows the server's message if it sent one.
                    If postData("error").ToString().ToLower = "false" AndAlso postData.ContainsKey("qr_code") Then
                        qrCodeValue = postData("qr_code").ToString()
                    Else
                        If postData.ContainsKey("message") Then
                            MsgBox(postData("message").ToString(), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        Else
                            MsgBox("Some error occurred.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                        End If
                    End If
                Else
                    MsgBox("Some error occurred.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                End If
            Else
                MsgBox("Some error occurred.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            End If
        Catch ex As Exception
            ' Exceptions, including a reply that is not valid JSON, go to the log file helper, and
            ' the empty value is still returned.
            logFile.writeExceptionToLogFile(ex, "Some error occurred." & vbCrLf & ex.Message, "Operation Failed")
        End Try

        Return qrCodeValue
    End Function

    Private Sub frmSyncCompanyQRCode_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles quitToolbarButton.Click, QuitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
