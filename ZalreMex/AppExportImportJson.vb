' Turns JSON text into a JObject for the import code and keeps a file name for it in
' originalFileName. readJson returns Nothing for empty input, and also for text that fails to
' parse or whose top level is not an object; such failures are only logged.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module AppExportImport
#Region "Class variables encapsulation"
    Private oFName As String
    Public Property originalFileName As String
        Get
            Return oFName
        End Get
        Set(ByVal value As String)
            oFName = value
        End Set
    End Property
#End Region

    Function readJson(ByVal str As String) As JObject
        Dim json As JObject = Nothing

        ' Null and empty strings both compare equal to "" in Visual Basic, so either input returns
        ' before any parsing.
        If str = "" OrElse str = Nothing Then
            Return Nothing
        End If
        Try
            json = JsonConvert.DeserializeObject(str)
        Catch ex As Exception
            Dim lg As LogFile = New LogFile()
            lg.writeExceptionToLogFile(ex, "There seems error while reading file." & vbCrLf & "For further details, please contact us: support@vendor.example")
        End Try
        Return json
    End Function
End Module
