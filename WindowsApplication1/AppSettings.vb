''' <summary>
''' The program's settings file beside the password file: one encrypted line per value, written
''' like the expiry date file.
''' </summary>
Public Class AppSettings
    Private settingsFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\FAA.settings"

    ''' <summary>
    ''' append False starts the file anew with data as its only line; True adds data as a line.
    ''' </summary>
    Public Sub writeSettings(ByVal data As String, ByVal append As Boolean)
        writeToExpiryDateFile(settingsFilePath, append, data)
    End Sub
End Class
