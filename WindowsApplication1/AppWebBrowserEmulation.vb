Imports Microsoft.Win32
''' <summary>
''' Makes the WebBrowser controls of this program render as Internet Explorer 11 instead of the
''' IE7 default, through the current user's FEATURE_BROWSER_EMULATION key.
''' </summary>
Module AppWebBrowserEmulation
    Public Sub setBrowserEmulation()
        Try
            Using regkey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
                regkey.SetValue(IO.Path.GetFileName(Application.ExecutablePath), 11001, RegistryValueKind.DWord)
            End Using
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub
End Module
