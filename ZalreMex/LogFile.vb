' Appends timestamped lines to log files in a BookKeeperApp folder under My Documents: a main log
' named after the running assembly, a fetch-API log and a fetch-operations log. Each write opens,
' appends and closes its file, and an error while writing is swallowed without notice.
Partial Public Class LogFile

    Dim logfilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".log")
    Dim logDatafilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", "FetchOperations.log")
    Dim logFetchApifilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", "FetchApiLog.log")

    Sub writetolog(data As String, Optional forceWrite As Boolean = False, Optional writeToFetchApiFile As Boolean = False)
        Try
            ' Writes only when enableDebugLogs is on or the caller forces it; writeToFetchApiFile
            ' picks the fetch-API log instead of the main one.
            If enableDebugLogs OrElse forceWrite Then
                Dim sw As New IO.StreamWriter(IIf(writeToFetchApiFile, logFetchApifilepath, logfilepath), True)
                sw.WriteLine(Now() & "   " & data)
                sw.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Sub writetologFile(data As String, Optional forceWrite As Boolean = False)
        Try
            ' Ignores enableDebugLogs and forceWrite, and appends to the fetch-operations log
            ' every time.
            Dim sw As New IO.StreamWriter(logDatafilepath, True)
            sw.WriteLine(Now() & "   " & data)
            sw.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Calls writetolog without forcing, so an exception is recorded only while debug logs are on.
    ''' </summary>
    Sub writeExceptionToLogFile(ByRef ex As Exception, Optional messagePrompt As String = "", Optional msgboxTitle As String = "Operation Failed")
        writetolog("writeExceptionToLogFile()")
        writetolog("exception trace : " & ex.ToString)
        writetolog("stack trace : " & ex.StackTrace)
        writetolog("messagePrompt : " & messagePrompt)
    End Sub
End Class
