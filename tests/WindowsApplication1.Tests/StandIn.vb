Imports System.Net

''' <summary>
''' The web services stand-in, started as the README starts it, on the port that the tests' App.config points the
''' program's outside hosts at. What it was sent is read back from the files it keeps, one per address.
''' </summary>
Public Class StandIn
    Public Shared ReadOnly Port As Integer = 3047
    Public Shared ReadOnly Data As String = Path.Combine(Program.Home, "webservices")
    Private Shared server As Process

    ''' <summary>Starts the stand-in once for the whole run.</summary>
    Public Shared Sub Start()
        If server IsNot Nothing Then Return
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Program.Folder, "WebServices.exe") & """ " & Port & " """ & Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        server = Process.Start(info)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() If Not server.HasExited Then server.Kill()
        For i = 1 To 100
            Try
                Using client As New WebClient
                    client.DownloadString("http://127.0.0.1:" & Port & "/ping")
                End Using
                Return
            Catch ex As WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Throw New TimeoutException("the web services stand-in did not start")
    End Sub

    ''' <summary>Stops ZalreMex, which the program started, with the program's own call, and waits until it is gone.</summary>
    Public Shared Sub StopZalreMex()
        Dim server As New AppCallLocalAPI
        server.closeServer()
        For i = 1 To 50
            If server.GetLocalServerStatus() = -1 Then Exit For
            Threading.Thread.Sleep(200)
        Next
    End Sub

    ''' <summary>Every record the stand-in stored under that address (e.g. "api/push.json"), oldest first.</summary>
    Public Shared Function Sent(address As String) As String()
        Dim file = Path.Combine(Data, address.Trim("/"c).Replace("/", "_").ToLower() & ".jsonl")
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
    End Function
End Class
