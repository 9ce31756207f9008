Imports System.IO
Imports System.Net
Imports System.Net.Http

''' <summary>Starts ZalreMex.exe and the web services webServices-in as the README does, and talks to them.</summary>
Public Class Servers
    Implements IDisposable

    ''' <summary>
    ''' Directory of the test binaries; both executables are started from here and it is the working
    ''' directory, and CompanyFile searches upward from it for the schema.
    ''' </summary>
    Public Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' A fresh folder per instance, passed to both processes as HOME, so each test run keeps its
    ''' files apart from other runs.
    ''' </summary>
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "zalremex-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Client As New HttpClient With {.Timeout = TimeSpan.FromSeconds(60)}
    Public ZalreMex As Process
    Private ReadOnly webServices As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Home, "BookKeeperApp"))
        ' The web services start first on port 3046 with a data folder under Home, and ZalreMex
        ' starts only after they answer.
        webServices = start("WebServices.exe", "3046 """ & Path.Combine(Home, "webservices") & """")
        waitFor("http://127.0.0.1:3046/ping")
        startZalreMex()
    End Sub

    ''' <summary>
    ''' Replaces the ZalreMex field with a new process and returns once port 3045 answers on
    ''' /Status/.
    ''' </summary>
    Public Sub startZalreMex()
        ZalreMex = start("ZalreMex.exe", "")
        waitFor("http://127.0.0.1:3045/Status/")
    End Sub

    Private Function start(exe As String, args As String) As Process
        ' Runs the executable under mono with its path quoted; args are appended unchanged, so
        ' callers must quote paths themselves.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, exe) & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = Folder}
        info.EnvironmentVariables("HOME") = Home
        ' Makes mono ignore case and backslashes in file paths.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    Private Sub waitFor(url As String)
        ' Up to 100 tries 200 ms apart; any HTTP response, even an error status, counts as ready,
        ' since only exceptions cause a retry.
        For i = 1 To 100
            Try
                Client.GetAsync(url).Result.Dispose()
                Return
            Catch ex As Exception
                Threading.Thread.Sleep(200)
            End Try
        Next
        Throw New TimeoutException(url)
    End Sub

    ''' <summary>
    ''' Blocks on the request and returns the numeric status and body; error statuses come back as
    ''' values rather than exceptions.
    ''' </summary>
    Public Function Send(method As String, url As String, Optional body As String = Nothing) As Tuple(Of Integer, String)
        Using request As New HttpRequestMessage(New HttpMethod(method), url)
            If body IsNot Nothing Then request.Content = New StringContent(body, Text.Encoding.UTF8, "application/json")
            Using response = Client.SendAsync(request).Result
                Return Tuple.Create(CInt(response.StatusCode), response.Content.ReadAsStringAsync().Result)
            End Using
        End Using
    End Function

    ''' <summary>Waits until the file exists and its first line passes the test.</summary>
    Public Shared Function WaitForLine(file As String, done As Func(Of String, Boolean)) As String
        Dim line As String = ""
        ' Polls for about 30 seconds; on timeout it returns the last text read, or an empty string
        ' if the file never appeared, so callers must check the result.
        For i = 1 To 300
            If IO.File.Exists(file) Then
                line = IO.File.ReadAllText(file)
                If done(line) Then Return line
            End If
            Threading.Thread.Sleep(100)
        Next
        Return line
    End Function

    ''' <summary>A company file made from the schema that the desktop program ships.</summary>
    Public Function NewCompany(name As String) As String
        Return CompanyFile(Path.Combine(Home, name & ".bk"))
    End Function

    ''' <summary>The company file made from the desktop program's schema, without the tables named.</summary>
    Public Shared Function CompanyFile(file As String, ParamArray missing() As String) As String
        Dim dir As String = Folder
        ' Walks up parent folders until one holds WindowsApplication1/schema.sql.
        While Not IO.File.Exists(Path.Combine(dir, "WindowsApplication1", "schema.sql"))
            dir = Path.GetDirectoryName(dir)
        End While
        Using con As New Data.SQLite.SQLiteConnection("Data Source=" & file & ";")
            con.Open()
            ' Schema and drops run as one batch, so missing = {"A", "B"} appends "DROP TABLE
            ' A;DROP TABLE B;" after the tables are created.
            Using cmd As New Data.SQLite.SQLiteCommand(IO.File.ReadAllText(Path.Combine(dir, "WindowsApplication1", "schema.sql")) & String.Concat(missing.Select(Function(t) "DROP TABLE " & t & ";")), con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return file
    End Function

    Public Shared Function Query(file As String, sql As String) As Object
        Using con As New Data.SQLite.SQLiteConnection("Data Source=" & file & ";")
            con.Open()
            Using cmd As New Data.SQLite.SQLiteCommand(sql, con)
                ' Returns the first column of the first row.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Exceptions from either process are swallowed so disposal always finishes.
        For Each p In {ZalreMex, webServices}
            Try
                If Not p.HasExited Then p.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class
