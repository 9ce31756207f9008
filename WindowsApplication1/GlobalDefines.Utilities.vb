' Shared helper functions for the rest of the application: CSS for the invoice item table built
' from saved template settings, locating the Dropbox folder and testing paths against it, one-time
' codes, opening report dialogs, error-code strings, hex and TLV encoding, GSTIN state-code
' lookup, the unit list, file checks, random numeric keys and Indian mobile-number checks. Most
' functions stand alone and share only My.Settings, module-level values and the default form
' instances. The path that findDropboxBookKeeperPath returns is meant to be passed into the
' Dropbox check functions. convertToTLV uses encodeToUTF8 and convertDecimalToHexaDecimalString.
' genrateRandomNumberStringNotInHashMapKey keeps calling generateRandomNumberString until it gets
' an unused key.
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Math
Imports System.Globalization


Partial Module GlobalDefines

    'Create Style for CSSItemTable in InvoiceTemplate
    Public Function itemTemplateStyle(ByVal itemTableTemplate As String, ByVal fontSize As Integer, _
        ByRef lastRowTopBorder As String) As String
        ' The CSS is built in order: a base rule, border rules for the chosen template, colored
        ' header rules, then the saved custom CSS. Later rules win over earlier ones for the same
        ' selector.
        Dim tempCSS As String = ""

        tempCSS &= "<style>"
        tempCSS &= "td { border:none; }"
        ' "None" and any template name containing "Color" get the bordered table. Only this branch
        ' writes lastRowTopBorder, so for other templates the caller's value passes through
        ' unchanged.
        If itemTableTemplate = "None" OrElse itemTableTemplate.Contains("Color") Then
            'Default settings; Normal; 
            tempCSS &= "#itemTable { border:1px solid #000; border-collapse:collapse; }"
            tempCSS &= "#itemTable th {font-size:" & fontSize - 1 & "px;border: 1px solid #000; border-radius:1px 0 0; text-align: center;font-weight:bold;} "
            tempCSS &= "#itemTable td { border-left: 1px solid #000; border-right: 1px solid #000; border-top: none; border-bottom: none;} "

            ' This is an inline style attribute that the caller places on the closing row. It
            ' closes the table visually, because body cells above have no top or bottom borders.
            lastRowTopBorder = " style='border-top:1px solid #000'"
        Else
            'Table template settings; 
            tempCSS &= "#itemTable {}"
        End If

        'Color settings;
        If itemTableTemplate.Contains("Color") OrElse itemTableTemplate.Contains("Default") Then
            ' These fallback colors stay in use if reading either setting throws, because the
            ' Catch below is empty.
            Dim bgColor As String = "#f0f0f0"
            Dim fgColor As String = "#000000"
            Try
                If My.Settings.TemplateSettings_BGColor.IsKnownColor Then
                    bgColor = My.Settings.TemplateSettings_BGColor.Name
                Else
                    ' For a color that is not a named color, Color.Name is its ARGB hex, such as
                    ' "ff336699". Dropping the first two characters removes the alpha byte and
                    ' gives "#336699".
                    bgColor = "#" + My.Settings.TemplateSettings_BGColor.Name.Substring(2)
                End If
                If My.Settings.TemplateSettings_FGColor.IsKnownColor Then
                    fgColor = My.Settings.TemplateSettings_FGColor.Name
                Else
                    fgColor = "#" + My.Settings.TemplateSettings_FGColor.Name.Substring(2)
                End If
            Catch ex As Exception

            End Try

            ' A template name containing both "Default" and "Color" gets both header rules. The
            ' "Color" rule comes later, so its overlapping properties win.
            If itemTableTemplate.Contains("Default") Then
                ' The "Default" header is three pixels smaller than the body font and has padding
                ' and a light grey border. The "Color" header below is one pixel smaller, bold and
                ' black-bordered.
                tempCSS &= "#itemTable th {background:" & bgColor & ";font-size:" & fontSize - 3 & "px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: center;color:" & fgColor & "} "
            End If
            If itemTableTemplate.Contains("Color") Then
                tempCSS &= "#itemTable th {background:" & bgColor & ";font-size:" & fontSize - 1 & "px;border: 1px solid #000; border-radius:1px 0 0; text-align: center;font-weight:bold;color:" & fgColor & "} "
            End If
        End If

        ' The saved custom CSS is appended verbatim after the closing style tag. It therefore
        ' needs its own markup if it is to act as CSS.
        tempCSS &= "</style>" & vbCrLf & My.Settings.TemplateSettings_CSSItemTable

        Return tempCSS
    End Function

    ''' <summary>
    ''' Process names from GetProcesses carry no ".exe" extension, so the argument must be given the
    ''' same way. Any failure while listing processes is swallowed and reported as not running.
    ''' </summary>
    Public Function isProcessRunning(ByVal processName As String) As Boolean
        Dim ret As Boolean = False
        Dim localProcessName As String = processName

        Try
            Dim processlist As Process() = System.Diagnostics.Process.GetProcesses()
            For Each theprocess As Process In processlist
                If localProcessName = theprocess.ProcessName Then
                    ret = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return ret
    End Function

#Region "Dropbox Code"

    ''' <summary>
    ''' Four Dropbox configuration sources are tried in turn, and each later attempt runs only while
    ''' found is still False: roaming host.db, roaming info.json, local info.json, then local
    ''' host.db. Whatever path results is then checked on disk. If neither the app folder nor the
    ''' Dropbox root exists, the Desktop is returned.
    ''' </summary>
    Public Function findDropboxBookKeeperPath() As String
        Dim bookKeeperDropboxPath As String = ""
        Dim found As Boolean = False
        If isWindowsPlatform Then
            Try
                Dim dropboxPath As String = ""
                Dim appDataPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dropbox\\host.db")
                ' The second line of host.db is a Base64 string. It is decoded as UTF-8 into the
                ' Dropbox root folder. A file with fewer than two lines throws, and the next
                ' source is tried.
                Dim dropboxHostdb = System.IO.File.ReadAllLines(appDataPath) : Dim dropboxHostdbpath_encoded = dropboxHostdb(1)
                Dim dropboxHostdbpath_encodedvalue As Byte() = Convert.FromBase64String(dropboxHostdbpath_encoded)
                dropboxPath = System.Text.Encoding.UTF8.GetString(dropboxHostdbpath_encodedvalue)

                bookKeeperDropboxPath = System.IO.Path.Combine(dropboxPath, "Apps\Book Keeper App")
                found = True
            Catch ex As Exception
                found = False
            End Try

            If found = False Then
                Try
                    Dim dropboxPath As String = ""
                    Dim appDataPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dropbox\\info.json")
                    ' info.json is parsed, and its "personal" object is parsed again to read the
                    ' "path" property. A missing key or file throws and leaves found False.
                    Dim dropboxHostdb As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(System.IO.File.ReadAllText(System.IO.Path.Combine(appDataPath)))
                    dropboxHostdb = Newtonsoft.Json.JsonConvert.DeserializeObject(dropboxHostdb("personal").ToString)
                    dropboxPath = dropboxHostdb("path").ToString()

                    bookKeeperDropboxPath = System.IO.Path.Combine(dropboxPath, "Apps\Book Keeper App")
                    found = True
                Catch ex As Exception
                    found = False
                End Try
            End If

            If found = False Then
                Try
                    Dim dropboxPath As String = ""
                    Dim localAppDataPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Dropbox\\info.json")
                    Dim dropboxInfojson As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(System.IO.File.ReadAllText(System.IO.Path.Combine(localAppDataPath)))
                    dropboxInfojson = Newtonsoft.Json.JsonConvert.DeserializeObject(dropboxInfojson("personal").ToString())
                    dropboxPath = dropboxInfojson("path").ToString()

                    bookKeeperDropboxPath = System.IO.Path.Combine(dropboxPath, "Apps\Book Keeper App")
                    found = True
                Catch ex As Exception
                    found = False
                End Try
            End If

            If found = False Then
                Try
                    Dim dropboxPath As String = ""
                    Dim localAppDataPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Dropbox\\host.db")
                    Dim dropboxHostdb = System.IO.File.ReadAllLines(localAppDataPath) : Dim dropboxHostdbpath_encoded = dropboxHostdb(1)
                    Dim dropboxHostdbpath_encodedvalue As Byte() = Convert.FromBase64String(dropboxHostdbpath_encoded)
                    dropboxPath = System.Text.Encoding.UTF8.GetString(dropboxHostdbpath_encodedvalue)

                    bookKeeperDropboxPath = System.IO.Path.Combine(dropboxPath, "Apps\Book Keeper App")
                    found = True
                Catch ex As Exception
                    found = False
                End Try

            End If

        Else
            ' On non-Windows platforms no configuration is read, and a fixed drive path is
            ' assumed.
            bookKeeperDropboxPath = "Y:\Dropbox\Apps\Book Keeper App"
            found = True
        End If

        ' If the app folder is missing, the Dropbox root is tried instead. If all four sources
        ' failed, the path is empty, both Exists checks are False, and the code falls through to
        ' the Desktop.
        If IO.Directory.Exists(bookKeeperDropboxPath) = False Then
            bookKeeperDropboxPath = bookKeeperDropboxPath.Replace("\Apps\Book Keeper App", "")
            If IO.Directory.Exists(bookKeeperDropboxPath) = False Then
                found = False
            End If
        End If

        If found = False Then
            bookKeeperDropboxPath = FileIO.SpecialDirectories.Desktop
        End If

        Return bookKeeperDropboxPath
    End Function

    ''' <summary>
    ''' The path is expected to come from findDropboxBookKeeperPath. A Desktop fallback path usually
    ''' lacks "Dropbox", so this returns False. The user's Yes answer only decides whether the
    ''' download page is opened; the result is False either way.
    ''' </summary>
    Public Function checkDropboxInstalledOrNotAndPromptUserToInstall(ByVal dropboxPath As String, ByVal errorMsg As String) As Boolean
        Dim result As Boolean = True

        If dropboxPath.Contains("Dropbox") = False Then
            If MsgBox(errorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, _msgBoxOperationFailed) = MsgBoxResult.Yes Then
                Dim openURL As New AppReports
                openURL.displayInIE(GlobalDefines.dropboxDownloadURL)
            End If
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Linked means the path contains the app-folder fragment held in _dropbox_app_bookkeeperapp. A
    ''' bare Dropbox root, returned when the app folder is missing, fails this test.
    ''' </summary>
    Public Function checkDropboxLinkedOrNot(ByVal dropboxPath As String) As Boolean
        Dim result As Boolean = True

        If dropboxPath.Contains(_dropbox_app_bookkeeperapp) = False Then
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' The check uses the company file path held on the main menu form rather than a parameter, so
    ''' that form's fname must already be set.
    ''' </summary>
    Public Function checkCompanyFileIsOnDropboxOrNot() As Boolean
        Dim result As Boolean = True

        'Check the company file is in the dropbox or not
        If frmNewMainMenu.fname.Contains(_dropbox_app_bookkeeperapp) = False Then
            result = False
        End If

        Return result
    End Function

#End Region

#Region "OTP Generation"

    ''' <summary>
    ''' The result is six characters drawn from 62 letters and digits. The Do loop redraws any
    ''' character already in the code, so no character repeats within one code.
    ''' </summary>
    Public Function GenerateOTP() As String
        Dim UpperCaseList As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim LowerCaseList As String = "abcdefghijklmnopqrstuvwxyz"
        Dim NumbersList As String = "1234567890"
        Dim fullList As String = UpperCaseList & LowerCaseList & NumbersList
        Dim OtpLength As Integer = 6
        Dim otp As String = String.Empty
        Dim otpRandom As New System.Security.Cryptography.RNGCryptoServiceProvider()
        For i As Integer = 0 To OtpLength - 1
            Dim character As String = String.Empty
            Do
                Dim randomBytes(3) As Byte
                otpRandom.GetBytes(randomBytes)
                ' Four random bytes are read as an unsigned 32-bit value and reduced modulo 62
                ' into an index. For example, 1000 Mod 62 = 8 picks "I".
                Dim index As Integer = CInt(BitConverter.ToUInt32(randomBytes, 0) Mod CUInt(fullList.Length))
                character = fullList.ToCharArray()(index).ToString()
            Loop Until otp.IndexOf(character) = -1
            otp += character
        Next
        Return otp
    End Function

#End Region

    ''' <summary>
    ''' Each form number opens the matching form modally on its default instance. The result is True
    ''' only when the dialog closes with OK. Numbers outside 2 to 7 show nothing and return False.
    ''' </summary>
    Public Function navigateToForms(ByVal _formNumber As Integer, ByVal parentForm As Form, Optional ByVal args As String = "") As Boolean
        Dim result As Boolean = False

        Select Case _formNumber
            Case 5 'Account Summary
                If frmDGAllAccountsNew.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
            Case 4 'Inventory Details
                If frmInventoryDetails.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    ' The preset item name is cleared only after an OK close. Any other close
                    ' leaves it on the default instance for the next time the form is shown.
                    frmInventoryDetails.givenItemName = ""
                    result = True
                End If
            Case 3 'Ledger Report
                If frmLedgerReport.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
            Case 2 'Trading and P/l and Balancesheet
                If frmTradingPL.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
            Case 6 'Inventory Summary
                ' Any args other than "Opening" or "Closing", including the empty default, leave
                ' the previous report type on the default instance.
                If args = "Opening" Then
                    frmInventorySummary.reportTypeOpeningOrClosing = 0
                ElseIf args = "Closing" Then
                    frmInventorySummary.reportTypeOpeningOrClosing = 1
                End If

                If frmInventorySummary.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
            Case 7 'Purchase Sale Order (Delivery Challan)
                If frmPurchaseSaleOrder.ShowDialog(parentForm) = Windows.Forms.DialogResult.OK Then
                    result = True
                End If
        End Select

        Return result
    End Function

    ''' <summary>
    ''' The form code comes before the message code inside the BKW bracket. For example, form "12"
    ''' and message "1536" give "[v" &amp; currentVersion &amp; "][BKW121536]".
    ''' </summary>
    Public Function getErrorCode(ByVal ErrorMsgCode As String, ByVal FormCode As String) As String
        Dim error_code As String = "[v" + currentVersion + "][BKW"

        error_code += FormCode + ErrorMsgCode + "]"

        Return error_code
    End Function

    Public Function getMultilineString(ByVal sourceString As String, _
                                       Optional ByVal newLineOprator As String = vbCrLf) As String

        Dim destString As String = ""

        ' Carriage returns are removed before every LF becomes newLineOprator (CRLF by default), so
        ' "\r\n" and "\n" both end up as one separator. A lone CR is dropped, which joins the lines around it.
        sourceString = sourceString.Replace(vbCr, "")
        sourceString = sourceString.Replace(vbLf, newLineOprator)

        destString = sourceString

        Return destString
    End Function

#Region "TLV Encoding Functions"

    ''' <summary>
    ''' Hex output is padded to an even number of digits so each byte takes two characters. For
    ''' example, 5 becomes "05" and 300 (hex 12C) becomes "012c".
    ''' </summary>
    Public Function convertDecimalToHexaDecimalString(ByVal Value As Integer) As String
        Dim hexResult As String = Hex(Value)
        If (hexResult.Length Mod 2) = 1 Then
            hexResult = "0" + hexResult.ToLower
        End If

        Return hexResult
    End Function

    Public Function ConvertHexStringToByteArray(ByVal hexString As String) As Byte()
        ' for example, the string "F1B2C3" will be converted to three bytes F1, B2, C3

        Dim returnBytes(hexString.Length / 2 - 1) As Byte

        For i As Integer = 0 To returnBytes.Length - 1
            Dim byteValue As String = hexString.Substring(i * 2, 2)
            ' Each two-character pair is parsed as hex with the invariant culture, so results do
            ' not depend on the user's regional settings.
            returnBytes(i) = Byte.Parse(byteValue, NumberStyles.HexNumber, CultureInfo.InvariantCulture)
        Next

        Return returnBytes
    End Function

    ''' <summary>
    ''' The tag, the length and each value byte are written as hex and joined. For example, tag 1
    ''' with value "AB" gives tag "01", length "02" and value "4142", so the result is "01024142".
    ''' </summary>
    Public Function convertToTLV(ByVal tagNo As Integer, ByVal tagValue As String) As String
        Dim valueBytes As Byte() = encodeToUTF8(tagValue)
        Dim value As String = ""

        For Each vb As Byte In valueBytes
            value += convertDecimalToHexaDecimalString(vb)
        Next

        Dim tag As String = convertDecimalToHexaDecimalString(tagNo)
        ' The length is the UTF-8 byte count, not the character count, so a character outside
        ' ASCII adds two or more to it.
        Dim length As String = convertDecimalToHexaDecimalString(valueBytes.Length)

        Dim TLV As String = tag & length & value
        Return TLV
    End Function

    Public Function encodeToUTF8(ByVal str As String) As Byte()
        ' The constructor flag only affects GetPreamble. GetBytes returns no byte-order mark, so
        ' the bytes are just the encoded text.
        Dim utf8Encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding(True)
        Dim value As Byte() = utf8Encoding.GetBytes(str)

        Return value
    End Function

#End Region

#Region "State Code from State Abbreviation  for GSTIN"

    ''' <summary>
    ''' The abbreviation is matched without regard to case, and an unknown one returns the empty
    ''' string. For example, "KA" and "ka" both give "29". A Nothing argument throws on the first
    ''' ToLower call.
    ''' </summary>
    Public Function returnStateCodeFromStateAbbreviation(ByVal state_abb As String) As String
        Dim result As String = ""

        If state_abb.ToLower = "ap" Then
            Return "37"
        ElseIf state_abb.ToLower = "an" Then
            Return "35"
        ElseIf state_abb.ToLower = "ar" Then
            Return "12"
        ElseIf state_abb.ToLower = "as" Then
            Return "18"
        ElseIf state_abb.ToLower = "br" Then
            Return "10"
        ElseIf state_abb.ToLower = "ch" Then
            Return "04"
        ElseIf state_abb.ToLower = "cg" Then
            Return "22"
        ElseIf state_abb.ToLower = "dh" Then
            Return "26"
        ElseIf state_abb.ToLower = "dd" Then
            Return "25"
        ElseIf state_abb.ToLower = "dl" Then
            Return "07"
        ElseIf state_abb.ToLower = "ga" Then
            Return "30"
        ElseIf state_abb.ToLower = "gj" Then
            Return "24"
        ElseIf state_abb.ToLower = "hr" Then
            Return "06"
        ElseIf state_abb.ToLower = "hp" Then
            Return "02"
        ElseIf state_abb.ToLower = "jk" Then
            Return "01"
        ElseIf state_abb.ToLower = "jh" Then
            Return "20"
        ElseIf state_abb.ToLower = "ka" Then
            Return "29"
        ElseIf state_abb.ToLower = "kl" Then
            Return "32"
        ElseIf state_abb.ToLower = "ld" Then
            Return "31"
        ElseIf state_abb.ToLower = "mp" Then
            Return "23"
        ElseIf state_abb.ToLower = "mh" Then
            Return "27"
        ElseIf state_abb.ToLower = "mn" Then
            Return "14"
        ElseIf state_abb.ToLower = "ml" Then
            Return "17"
        ElseIf state_abb.ToLower = "mz" Then
            Return "15"
        ElseIf state_abb.ToLower = "nl" Then
            Return "13"
        ElseIf state_abb.ToLower = "or" Then
            Return "21"
        ElseIf state_abb.ToLower = "py" Then
            Return "34"
        ElseIf state_abb.ToLower = "pb" Then
            Return "03"
        ElseIf state_abb.ToLower = "rj" Then
            Return "08"
        ElseIf state_abb.ToLower = "sk" Then
            Return "11"
        ElseIf state_abb.ToLower = "tn" Then
            Return "33"
        ElseIf state_abb.ToLower = "ts" Then
            Return "36"
        ElseIf state_abb.ToLower = "tr" Then
            Return "16"
        ElseIf state_abb.ToLower = "up" Then
            Return "09"
        ElseIf state_abb.ToLower = "uk" Then
            Return "05"
        ElseIf state_abb.ToLower = "wb" Then
            Return "19"
        Else
            Return result
        End If
    End Function

#End Region

    ''' <summary>
    ''' Keys are the strings "1" to "43" plus the key "MTS". Values pair a short unit code with its
    ''' display text. Callers looking a unit up by number will not find the metric-ton entry.
    ''' </summary>
    Public Function loadUnits() As Dictionary(Of String, struct_unit)
        Dim units As Dictionary(Of String, struct_unit) = Nothing

        ' The dictionary is created before the Adds. If an Add throws, for example on a duplicate
        ' key, the error is logged and the partly filled dictionary is still returned.
        Try
            units = New Dictionary(Of String, struct_unit)

            units.Add("1", New struct_unit("BAG", "BAG-BAGS"))
            units.Add("2", New struct_unit("BAL", "BAL-BALE"))
            units.Add("3", New struct_unit("BDL", "BDL-BUNDLES"))
            units.Add("4", New struct_unit("BKL", "BKL-BUCKLES"))
            units.Add("5", New struct_unit("BOU", "BOU-BILLION OF UNITS"))
            units.Add("6", New struct_unit("BOX", "BOX-BOX"))
            units.Add("7", New struct_unit("BTL", "BTL-BOTTLES"))
            units.Add("8", New struct_unit("BUN", "BUN-BUNCHES"))
            units.Add("9", New struct_unit("CAN", "CAN-CANS"))
            units.Add("10", New struct_unit("CBM", "CBM-CUBIC METERS"))
            units.Add("11", New struct_unit("CCM", "CCM-CUBIC CENTIMETERS"))
            units.Add("12", New struct_unit("CMS", "CMS-CENTIMETERS"))
            units.Add("13", New struct_unit("CTN", "CTN-CARTONS"))
            units.Add("14", New struct_unit("DOZ", "DOZ-DOZENS"))
            units.Add("15", New struct_unit("DRM", "DRM-DRUMS"))
            units.Add("16", New struct_unit("GGK", "GGK-GREAT GROSS"))
            units.Add("17", New struct_unit("GMS", "GMS-GRAMMES"))
            units.Add("18", New struct_unit("GRS", "GRS-GROSS"))
            units.Add("19", New struct_unit("GYD", "GYD-GROSS YARDS"))
            units.Add("20", New struct_unit("KGS", "KGS-KILOGRAMS"))
            units.Add("21", New struct_unit("KLR", "KLR-KILOLITRE"))
            units.Add("22", New struct_unit("KME", "KME-KILOMETRE"))
            units.Add("23", New struct_unit("MLT", "MLT-MILILITRE"))
            units.Add("24", New struct_unit("MTR", "MTR-METERS"))
            units.Add("MTS", New struct_unit("MTS", "MTS-METRIC TON"))
            units.Add("25", New struct_unit("NOS", "NOS-NUMBERS"))
            units.Add("26", New struct_unit("PAC", "PAC-PACKS"))
            units.Add("27", New struct_unit("PCS", "PCS-PIECES"))
            units.Add("28", New struct_unit("PRS", "PRS-PAIRS"))
            units.Add("29", New struct_unit("QTL", "QTL-QUINTAL"))
            units.Add("30", New struct_unit("ROL", "ROL-ROLLS"))
            units.Add("31", New struct_unit("Set", "Set-SETS"))
            units.Add("32", New struct_unit("SQF", "SQF-SQUARE FEET"))
            units.Add("33", New struct_unit("SQM", "SQM-SQUARE METERS"))
            units.Add("34", New struct_unit("SQY", "SQY-SQUARE YARDS"))
            units.Add("35", New struct_unit("TBS", "TBS-TABLETS"))
            units.Add("36", New struct_unit("TGM", "TGM-TEN GROSS"))
            units.Add("37", New struct_unit("THD", "THD-THOUSANDS"))
            units.Add("38", New struct_unit("TON", "TON-TONNES"))
            units.Add("39", New struct_unit("TUB", "TUB-TUBES"))
            units.Add("40", New struct_unit("UGS", "UGS-US GALLONS"))
            units.Add("41", New struct_unit("UNT", "UNT-UNITS"))
            units.Add("42", New struct_unit("YDS", "YDS-YARDS"))
            units.Add("43", New struct_unit("OTH", "OTH-OTHERS"))
        Catch ex As Exception
            Dim logFile1 As New LogFile
            logFile1.writeExceptionToLogFile(ex, convertToSecondryLanguage("1536") & vbCrLf & vbCrLf & _
                                                              "ERRCODE: " & getErrorCode("1536", GlobalDefines_FormCode), _
                                                              "Operation Failed")
        End Try

        Return units
    End Function

#Region "File Exists or not"

    ''' <summary>
    ''' File.Exists returns False instead of throwing for empty, invalid or inaccessible paths, so
    ''' this never raises for a bad path.
    ''' </summary>
    Public Function isFileExists(ByVal fileWithPath As String) As Boolean
        Dim result As Boolean = False

        If IO.File.Exists(fileWithPath) Then
            result = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' The size is computed in Decimal as bytes divided by 1024 twice. For example, 1,572,864 bytes
    ''' gives 1.5. A missing file makes FileInfo.Length throw FileNotFoundException.
    ''' </summary>
    Public Function getFileSizeInMb(ByVal fileWithPath As String) As Decimal
        Dim sizeInMb As Decimal = New Decimal

        Dim info As New IO.FileInfo(fileWithPath)
        sizeInMb = info.Length

        sizeInMb = sizeInMb / 1024
        sizeInMb = sizeInMb / 1024

        Return sizeInMb
    End Function

#End Region

#Region "Hash Table of strings function"

    ''' <summary>
    ''' New strings are drawn until one is a key in neither table. A table passed as Nothing is
    ''' skipped, because AndAlso binds tighter than OrElse.
    ''' </summary>
    Public Function genrateRandomNumberStringNotInHashMapKey(ByVal lengthOfString As Integer, _
                                                        ByVal hm1 As Hashtable, _
                                                        Optional hm2 As Hashtable = Nothing) As String

        Dim randomNumberString As String = ""

        randomNumberString = generateRandomNumberString(lengthOfString)
        While IsNothing(hm1) = False AndAlso hm1.ContainsKey(randomNumberString) OrElse _
            (IsNothing(hm2) = False AndAlso hm2.ContainsKey(randomNumberString))
            randomNumberString = generateRandomNumberString(lengthOfString)
        End While

        Return randomNumberString
    End Function

    ''' <summary>
    ''' The first digit is drawn separately from a range that excludes zero. The loop then adds
    ''' lengthOfString minus 1 digits, so a length of 0 or 1 still yields one digit.
    ''' </summary>
    Private Function generateRandomNumberString(ByVal lengthOfString As Integer) As String
        Dim randomNumberString As String = ""

        'Create an instance of the random class.
        Dim r As New Random

        'First digit should not be zero
        randomNumberString = r.Next(1, 9).ToString

        For index As Integer = 0 To lengthOfString - 2
            randomNumberString += r.Next(0, 9).ToString
        Next

        Return randomNumberString
    End Function

#End Region

#Region "Mobile Number INDIA Only"

    ''' <summary>
    ''' The return value is a boxed Boolean. actualContactNumber is set only on success, and
    ''' otherwise keeps whatever the caller passed.
    ''' </summary>
    Public Function isValidMobileNumberIndiaOnly(ByVal contactNumber As String, _
                                        Optional ByRef actualContactNumber As String = "") As Object
        Dim result As Boolean = False
        ' "+91", dashes and spaces are removed before checking. For example, "+91 98765-43210"
        ' becomes "9876543210".
        Dim num As String = contactNumber.Replace("+91", "").Replace("-", "").Replace(" ", "")

        If IsNumeric(num) Then
            ' Three forms are accepted: ten digits as given, eleven digits with a leading 0, and
            ' twelve digits with a leading 91. The last ten digits are kept in each case, so
            ' "09876543210" and "919876543210" both yield "9876543210".
            If num.Length = 10 Then
                actualContactNumber = num
                result = True
            ElseIf num.Length = 11 Then
                If num.Substring(0, 1) = "0" Then
                    actualContactNumber = num.Substring(1, 10)
                    result = True
                End If
            ElseIf num.Length = 12 Then
                If num.Substring(0, 2) = "91" Then
                    actualContactNumber = num.Substring(2, 10)
                    result = True
                End If
            End If
        End If

        Return result
    End Function

#End Region

End Module
