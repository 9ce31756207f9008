''' <summary>
''' The Settings > Log file menu of the main window.
''' </summary>
Partial Public Class LogFile
    Public Sub displayLogFile()
        Dim reports As New AppReports
        reports.displayInIE(logfilepath)
    End Sub

    Public Sub deleteLogFile()
        Try
            IO.File.Delete(logfilepath)
        Catch ex As Exception
            writeExceptionToLogFile(ex)
        End Try
    End Sub
End Class
