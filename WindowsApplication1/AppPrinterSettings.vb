Imports Microsoft.Win32
''' <summary>
''' Clears the browser print header and footer under the current user's PageSetup key. The setting
''' flag makes this run only once.
''' </summary>
Module AppPrinterSettings
    'Disables page setup header and footer
    Public Sub setPrinterSettings()
        Try
            If My.MySettings.Default.PrinterSettings_HeaderFooterBlank = True Then
                'To disable the header
                Dim adrKey As String = "Software\Microsoft\Internet Explorer\PageSetup"
                Dim boolWrite As Boolean = True
                Dim strWhatFooterShouldBe As String = "footer"
                Dim strWhatHeaderShouldBe As String = "header"
                'Get the key/value of "PageSetup"
                Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey(adrKey, boolWrite)
                'Confirm Successful PageSetup key read

                If (regkey IsNot Nothing) Then
                    'Set both Header and Footer for string modification
                    regkey.SetValue(strWhatFooterShouldBe, "")
                    regkey.SetValue(strWhatHeaderShouldBe, "")
                    'close registry key entry (very important)
                    regkey.Close()

                    'save to avoid repetation
                    My.MySettings.Default.PrinterSettings_HeaderFooterBlank = False
                    ' The flag is cleared only after the values are written. If anything throws first,
                    ' the error is swallowed and the next call tries again.
                    My.MySettings.Default.Save()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Module
