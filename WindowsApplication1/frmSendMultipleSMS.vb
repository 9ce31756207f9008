Public Class frmSendMultipleSMS
    Public Const SendMultipleSMS_FormCode As Integer = 1049
    '======================================================================================================================
    '---- this form allows the user to send multiple individual SMS to their clients. Date created 07/07/2014

    'IMPORTANT: This is just a class to keep the dynamic content variables together during sending of multiple messages
    '           It serves as a communication channel between the object using it;
    'variables created on the 07/07/2014
    Public compName As String = ""
    Public compEmail As String = ""
    Public isSendViaSMS As Boolean = True
    Public defaultMessageTemplate As String = ""
    Public defaultSubjectTemplate As String = ""
    Public customMessageTemplate As String = ""
    Public customSubjectTemplate As String = ""
    '=======================================================================================================================
    'the app outstanding transaction will maintain a list of contacts, their names and outstanding amounts
    'and/or email addresses if any as the case may be.
    'it will then open up this form when the loop ends and specify a default message template that can be editted by the user.
    'the user has two options: send custom SMS or send default SMS (according to the spec given in this page.

    Private Sub frmSendMultipleSMS_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        loadControlsLanguage(Me)

        ' Custom mode starts from the default text, and edits made in custom mode are kept when
        ' the user switches between modes.
        customMessageTemplate = defaultMessageTemplate 'set this to the default, hopefully it is less than 160 chars
        customSubjectTemplate = defaultSubjectTemplate

        rdoCheckChange()

        ToolTip1.SetToolTip(cmdInfoLlgends, " %%company%% - Your Company Name" & vbCrLf &
                            "%%name%%         - Customer/Supplier Name" & vbCrLf &
                            "%%amount%%     - Outstanding Amount")

        Dim senderID As String = My.Settings.MessageSenderID
        Dim websiteName As String = My.Settings.MessageWebsite

        ' For SMS all three settings must be non-empty, or the form closes before anything can be sent.
        If isSendViaSMS AndAlso ((My.Settings.MessageApiURL = "") Or (senderID = "") Or websiteName = "") Then
            MsgBox(convertToSecondryLanguage("1354") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1354", SendMultipleSMS_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.BeginInvoke(New MethodInvoker(Sub() QuitToolStripMenuItem_Click(sender, e)))
            Exit Sub
        End If

    End Sub

    Private Sub sendSMS(ByVal phone As String, ByVal messageToSend As String, ByRef success As Boolean)
        Try
            Dim smsAlertObjPass As New SMSAlert(phone, messageToSend, My.Settings.MessageAPIKey, My.Settings.MessageSenderID)
            ' If the worker is still busy from an earlier call, wait for it to finish before
            ' starting this send.
            Do While frmNewMainMenu.sendSMSThread.IsBusy
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Loop
            frmNewMainMenu.sendSMSThread.RunWorkerAsync(smsAlertObjPass)

            Dim countIter As Integer = 0
            Dim index As Integer = 0

            ' Waits at most 20 polls of 500 ms, about 10 seconds. Success only means the worker
            ' finished within that time, not that the message was delivered.
            Do While frmNewMainMenu.sendSMSThread.IsBusy AndAlso (countIter < 20)
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                countIter += 1
            Loop

            success = IIf((countIter < 20), True, False)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub sendEmail(ByVal to_Email As String, ByVal from_Email As String, ByVal mail_Subject As String, ByVal mail_body As String, Optional ByVal attachment As String = "-1")
        Dim AppEmailService1 As New AppEmailService(to_Email, mail_Subject, mail_body, attachment, compName, from_Email)
        AppEmailService1.checkAndSendEmail()
    End Sub

    Private Sub frmSendMultipleSMS_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub rdoSendOutstandingMessage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoSendOutstandingMessage.CheckedChanged
        rdoCheckChange()
    End Sub

    Private Sub rdoCheckChange()
        If rdoSendOutstandingMessage.Checked = True Then
            txtMessageTemplate.ReadOnly = True
            txtMessageTemplate.Text = defaultMessageTemplate
        Else
            txtMessageTemplate.ReadOnly = False
            txtMessageTemplate.Text = customMessageTemplate
        End If
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click, QuitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtMessageTemplate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMessageTemplate.TextChanged
        If rdoSendOutstandingMessage.Checked = True Then
            ' Writes back into whichever template the radio button selects. Setting Text in
            ' rdoCheckChange fires this and stores the same value again.
            defaultMessageTemplate = txtMessageTemplate.Text
        Else
            customMessageTemplate = txtMessageTemplate.Text
        End If
    End Sub


    '06/05/2016. SMS sending will be done by backgroundWorker (frmNewMainMenu.sendSMSThread), instead of individually here
    Private Sub cmdSend_Click(sender As System.Object, e As System.EventArgs) Handles cmdSend.Click
        cmdSend.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        lblFailedCount.Text = 0
        lblSendCount.Text = 0
        ' Starts at the row count and drops by one in updateStatus for each row handled.
        lblProcesssiongCount.Text = dgContactDetails.Rows.Count
        txtLog.Text = ""

        If isSendViaSMS = True Then

            ProgressBar1.Visible = True
            ProgressBar1.Maximum = 1000
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            lblStatus.Visible = True

            For clientCount = 0 To dgContactDetails.Rows.Count - 1
                Application.DoEvents()
                Try
                    lblStatus.Text = "Sending " & (clientCount + 1).ToString & " out of " & dgContactDetails.Rows.Count.ToString & " (" & dgContactDetails.Rows(clientCount).Cells("accName").Value & ")"
                    If Not IsNothing(dgContactDetails.Rows(clientCount).Cells("contactNumber")) Then

                        If dgContactDetails.Rows(clientCount).Cells("contactNumber").Value <> "" Then
                            Dim messageTemplateX As String = fillTemplate(IIf(rdoSendOutstandingMessage.Checked = True, defaultMessageTemplate, customMessageTemplate), dgContactDetails.Rows(clientCount))

                            Dim sent As Boolean = False
                            ' Any exception here leaves sent False, so the row is counted as
                            ' failed rather than stopping the loop.
                            Try
                                Call sendSMS(dgContactDetails.Rows(clientCount).Cells("contactNumber").Value, messageTemplateX, sent)
                            Catch ex As Exception

                            End Try
                            Call updateStatus(dgContactDetails.Rows(clientCount).Cells("accName").Value, "", clientCount, sent, False)

                        Else
                            ' A blank number still counts as a failure, so the processing count
                            ' reaches zero when the loop ends.
                            Call updateStatus(dgContactDetails.Rows(clientCount).Cells("accName").Value, "No contact number found", clientCount, False, False)


                        End If
                    End If
                Catch ex As Exception

                Finally
                    ' Runs in Finally so the bar advances even when a row throws. Rows are scaled
                    ' to 0–1000, e.g. row 3 of 8 gives 375.
                    ProgressBar1.Value = ((clientCount + 1) / dgContactDetails.Rows.Count) * 1000
                End Try
            Next


            ProgressBar1.Visible = False
            lblStatus.Visible = False

        Else
            For clientCount = 0 To dgContactDetails.Rows.Count - 1
                Dim row As DataGridViewRow = dgContactDetails.Rows(clientCount)
                Dim sent As Boolean = False
                Try
                    If row.Cells("email").Value <> "" Then
                        sendEmail(row.Cells("email").Value, compEmail, fillTemplate(IIf(rdoSendOutstandingMessage.Checked, defaultSubjectTemplate, customSubjectTemplate), row),
                                  fillTemplate(IIf(rdoSendOutstandingMessage.Checked, defaultMessageTemplate, customMessageTemplate), row), row.Cells("emailAttachement").Value)
                        sent = True
                    End If
                Catch ex As Exception

                End Try
                Call updateStatus(row.Cells("accName").Value, "", clientCount, sent, False)
            Next
        End If


        Me.Cursor = Cursors.Default
        cmdSend.Enabled = True
    End Sub

    ''' <summary>
    ''' The template with the row's amount and name and the company's name in place of their tokens.
    ''' </summary>
    Private Function fillTemplate(template As String, row As DataGridViewRow) As String
        ' Replace is case-sensitive, and each call also scans text inserted by
        ' the calls before it, so the order of these three lines matters.
        template = template.Replace("%%amount%%", row.Cells("amountString").Value)
        template = template.Replace("%%name%%", row.Cells("displayName").Value)
        Return template.Replace("%%company%%", compName)
    End Function

    'this accepts the name of the CLIENT/SUPPLIER/CUSTOMER that was sent an SMS/Email, it's current row in the grid, 
    'message (whether SMS or email) and success (whether successful or not). The last buauty is if the report is just for the grid alone and not 
    'to also update the status counters
    Private Sub updateStatus(ByVal accName As String, ByVal message As String, ByVal rowIndex As Integer, ByVal success As Boolean, Optional ByVal isForGridOnly As Boolean = False)
        Try
            ' With isForGridOnly True nothing is updated at all.
            If isForGridOnly = False Then
                ' The counters are held only in the label text and parsed back on each call.
                ' cmdSend resets them before every run.
                Dim processingCount As Integer = lblProcesssiongCount.Text
                If success = True Then 'good news, SMS was sent
                    Dim sucCount As Integer = lblSendCount.Text
                    lblSendCount.Text = sucCount + 1
                    lblProcesssiongCount.Text = processingCount - 1
                    txtLog.Text += ("Sent :" & vbTab & dgContactDetails.Rows(rowIndex).Cells("accName").Value & IIf(message = "", "", " (" & message & ")") & vbCrLf)

                Else
                    Dim failCount As Integer = lblFailedCount.Text
                    lblFailedCount.Text = failCount + 1
                    lblProcesssiongCount.Text = processingCount - 1

                    txtLog.Text += ("Failed : " & vbTab & dgContactDetails.Rows(rowIndex).Cells("accName").Value & IIf(message = "", "", " (" & message & ")") & vbCrLf)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
