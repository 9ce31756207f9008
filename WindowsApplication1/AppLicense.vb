Public Class AppLicense
    ''' <summary>
    ''' Builds the result by appending the decimal character code of each character with no
    ''' separator, so "AB" gives "6566" and an empty string gives an empty result; Asc uses the
    ''' system code page.
    ''' </summary>
    Public Function convertToAscii(ByVal str As String) As String
        Dim importantString As String = ""
        For j = 0 To str.Length() - 1
            importantString = importantString & Asc(str(j))
        Next
        Return importantString
    End Function

    ''' <summary>
    ''' Builds the expected key from fixed text plus values read from this machine, in the same
    ''' order and with the same reversals as generateLicense, then compares it with the given or
    ''' entered key. Either way, it logs the outcome and sets the licensed flag and the main menu
    ''' title.
    ''' </summary>
    Public Function verifyLicense(Optional ByVal appkeyvalue As String = "") As Boolean
        Dim license As Boolean = False

        Dim userFilledLicense As String

        ' With no key passed in, the user is asked for one.
        If appkeyvalue = "" Then
            userFilledLicense = InputBox(convertToSecondryLanguage("1506") & convertToSecondryLanguage("1507"), convertToSecondryLanguage("1508"))
        Else
            userFilledLicense = appkeyvalue
        End If
        Dim managelicense As String = ""

        managelicense = managelicense & convertToAscii("1FAA")  ''Application name
        ' An unset environment variable yields Nothing, and calling ToString on Nothing throws
        ' NullReferenceException, so this needs all four variables to be present.
        managelicense = managelicense & convertToAscii(Environment.GetEnvironmentVariable("PROCESSOR_REVISION").ToString)
        ' The user name and machine name are reversed before encoding, and generateLicense must
        ' reverse the same two values to produce a matching key.
        managelicense = managelicense & convertToAscii(StrReverse(Environment.UserName))
        managelicense = managelicense & convertToAscii(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE").ToString)
        managelicense = managelicense & convertToAscii(Environment.GetEnvironmentVariable("OS").ToString)
        managelicense = managelicense & convertToAscii(Environment.GetEnvironmentVariable("NUMBER_OF_PROCESSORS").ToString)
        managelicense = managelicense & convertToAscii(StrReverse(Environment.MachineName))
        If (userFilledLicense = managelicense) Then
            license = True

            Dim lg As New LogFile
            lg.writetolog("Application is activated", False, False)
            enable_disable_menu_buttons(True)
            ' Settings are written only for a key the user typed; a key passed in by the caller is
            ' not written again.
            If appkeyvalue = "" Then
                Dim settings As New AppSettings
                settings.writeSettings("key", True)
                settings.writeSettings(userFilledLicense, True)
            End If
        Else
            license = False
            Dim lg As New LogFile
            lg.writetolog("Invalid key, Using evaluation copy", False, False)
            enable_disable_menu_buttons(False)
        End If


        Return license
    End Function

    ''' <summary>
    ''' Builds a key from the supplied values exactly as verifyLicense builds the local one. It
    ''' shows the key in a message box, then in an input box with the key as the default text, and
    ''' ignores that input box's return value.
    ''' </summary>
    Public Sub generateLicense(ByVal applicationName As String, ByVal processorRevision As String, ByVal userName As String, ByVal processorArchitecture As String, ByVal os As String, ByVal numberOfProcessors As String, ByVal machineName As String)
        Dim license As String = ""
        license = license & convertToAscii(applicationName)
        license = license & convertToAscii(processorRevision)
        license = license & convertToAscii(StrReverse(userName))
        license = license & convertToAscii(processorArchitecture)
        license = license & convertToAscii(os)
        license = license & convertToAscii(numberOfProcessors)
        license = license & convertToAscii(StrReverse(machineName))

        MsgBox(String.Format(convertToSecondryLanguage("1504"), license), MsgBoxStyle.Information, convertToSecondryLanguage("1505"))

        InputBox(String.Format(convertToSecondryLanguage("1504"), ""), convertToSecondryLanguage("1505"), license)

    End Sub

    Private Sub enable_disable_menu_buttons(ByVal value As Boolean)

        ' Sets a flag held outside this class, and changes the title of the main menu form's
        ' default instance.
        LicenseVerified = value
        If LicenseVerified = False Then
            frmNewMainMenu.Text = "Book Keeper - Evaluation Version"
        Else
            frmNewMainMenu.Text = "Book Keeper"
        End If

    End Sub
End Class
