Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Public Class frmProgressBar
    Public processName As String
    Public jsonToRegisterEmail As String
    Dim workDone As Boolean = False
    Dim runCount As Integer = 1
    Public responseFromRegisterEmail As String = ""

    Private Sub frmProgressBar_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ProgressBar1.Value = 0

        ' The timer runs only for RegisterEmail, and without its tick the DoWork loop never ends.
        If (processName = "RegisterEmail") Then
            Timer1.Enabled = True
            Timer1.Start()
        End If

        'Now call run worker to start process in background
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If (processName = "RegisterEmail") Then

            'If job of registration of email has started show slow progress bar
            Dim progressPercent As Integer = 1

            ' workDone is set only by Timer1_Tick on the UI thread. This loop polls it every 100
            ' ms, so it ends only after the registration call has returned.
            While (workDone = False)
                Thread.Sleep(100)
                'Stop progress bar if it has reached 90% 
                ' Let it stop at 90%. As the entire registration process happens at once and there is no exact way to calculate time taken for entire process on machines with different processing speed.
                If (progressPercent < 91) Then
                    ' ReportProgress needs WorkerReportsProgress, which is set to True in
                    ' InitializeComponent.
                    BackgroundWorker1.ReportProgress(progressPercent)
                End If
                ' The bar climbs 1% per 100 ms and holds at 90 after about 9 seconds, until
                ' workDone lets it jump to 100.
                progressPercent = progressPercent + 1
            End While

            'If registration is complete the progress bar is set to 100% and the control is handed to the "Corresponding caller"
            BackgroundWorker1.ReportProgress(100)
            e.Result = System.Windows.Forms.DialogResult.OK

        Else
            'Check if there is an error in the activation process and act accordingly
            Dim readLogFileUntilComplete As Boolean = True
            Dim dbFetchPercentage As Integer = 0

            'First wait for the process to be initiated by the previous screen
            While (isFileExists(bkWebStatusLogFile) = False)
                'Wait here
            End While

            While (readLogFileUntilComplete = True)
                Threading.Thread.Sleep(500)

                ' If the log disappears after it first appeared, the result is Abort.
                If (isFileExists(bkWebStatusLogFile) = True) Then

                    'Wait for the dbprogress to pick up the status log file from cloud for download and then continue till download happens    
                    'get the percentage from "Fetching 81 % Data"
                    Dim isError As Boolean
                    Dim errmessage As String = ""
                    Dim TryWithBlankDb As Boolean = False
                    readStatusLog(bkWebStatusLogFile, isError, errmessage, dbFetchPercentage, TryWithBlankDb)

                    ' An "error" status gives Abort, "try again" gives Retry, and 100% gives OK.
                    If (isError = True) Then
                        readLogFileUntilComplete = False

                        If (TryWithBlankDb = False) Then
                            e.Result = System.Windows.Forms.DialogResult.Abort
                            'do things in the calling form to revert activation   
                        Else
                            'do kind of what you do in fresh install
                            e.Result = System.Windows.Forms.DialogResult.Retry
                        End If


                    ElseIf (dbFetchPercentage < 100) Then 'Send feedback to main thread so it can be used by progress bar control
                        BackgroundWorker1.ReportProgress(dbFetchPercentage)
                    Else
                        'Set readLogFileUntilComplete to false so that we come out of time and the thread finishes its job
                        'progress is = 100
                        BackgroundWorker1.ReportProgress(100)
                        readLogFileUntilComplete = False
                        e.Result = System.Windows.Forms.DialogResult.OK
                    End If

                Else
                    'Status file does not exist, something went wrong with the updation process.
                    readLogFileUntilComplete = False
                    e.Result = System.Windows.Forms.DialogResult.Abort
                    'do things in the calling form such as login with older data     
                End If

            End While
        End If
    End Sub

    ''' <summary>
    ''' The worker's result becomes the dialog's on the UI thread, which closes it there.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'The process has finished, so just close the progress bar screen
        'and pass control to the CALLER (typically login process)
        Me.DialogResult = CType(e.Result, DialogResult)

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        ' Value must stay within the bar's Minimum and Maximum, which are 0 to 100 by default.
        ProgressBar1.Value = e.ProgressPercentage

    End Sub


    Private Sub readStatusLog(ByVal logFilePath As String, ByRef isError As Boolean, ByRef message As String, ByRef dbFetchPercentage As Integer, ByRef TryWithBlankDb As Boolean)
        ' isError starts True, so a missing file, an empty first line or an unread file reports an
        ' error.
        isError = True
        TryWithBlankDb = False
        message = ""

        If (isFileExists(logFilePath)) Then
            ' Only the first line of the status log is read.
            Dim inp As New StreamReader(logFilePath)
            Dim statuString As String = inp.ReadLine()
            inp.Close()

            If (IsNothing(statuString) = False AndAlso statuString <> "") Then
                Try
                    'Check if it contains error messages and get percentage like "Fetching 81% data"

                    If (statuString.ToLower() = "error") Then
                        isError = True
                    ElseIf (statuString.ToLower() = "try again") Then
                        isError = True
                        TryWithBlankDb = True
                    Else
                        isError = False
                    End If

                    message = statuString

                    'Also read percentage from message
                    dbFetchPercentage = CInt(message.Remove(0, 12).Replace("%", ""))
                    message = statuString
                Catch ex As Exception

                End Try

            End If

        Else
            'Log is not there, so some error has occured, so let us show that as an message and take corrective action

            isError = True
            message = "No Status log file found."

        End If
    End Sub

    Private Sub frmProgressBar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AllowTransparency = True
        TransparencyKey = BackColor
    End Sub

    Private Sub frmProgressBar_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
        Me.Close()
        Me.Dispose()
        ' For RegisterEmail the result is always OK, whatever the server response was.
        If (processName = "RegisterEmail") Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    'A lot of users are complaining of registration not completed
    'This usually happens when their device connect to internet through proxy and therefore they don't get the response.
    Private Async Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim appAPIs As New AppServerAPIs()
        ' The first tick comes at the default interval, and later ticks are slowed down.
        Timer1.Interval = 100000

        ' runCount starts at 1, so the registration request is sent only on the first tick. It runs
        ' off the UI thread, with the timer stopped, so the form keeps drawing and no tick sends it again.
        If (runCount < 2) Then
            Timer1.Stop()
            responseFromRegisterEmail = Await Task.Run(Function() appAPIs.sendCallToCreateUpdateAndDeleteOperations(jsonToRegisterEmail, urlAPIToRegisterEmailId, "POST", "", "", False, "", Nothing, Nothing))
        End If

        runCount += 1
        workDone = True
        Timer1.Stop()
        Timer1.Enabled = False
    End Sub

End Class
