' Translates Windows Forms interface text and applies the configured reading direction, loads
' translation or language-list data from a JSON file, shows translated message boxes, builds
' identifier strings and checks pincodes. Every visible string goes through
' convertToSecondryLanguage, which looks the text up in secondryLanguageHashMap and otherwise only
' turns underscores into spaces. loadControlsLanguage walks a form's control tree and passes tool
' strip items to convertForToolStripItems, which recurses through nested drop-downs.
' uploadHashMapUsingJson hands its result back to the caller as a DataTable. Pincode checking
' combines a six-digit range test with a state code taken from one of three optional inputs.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module GlobalDefines

    ''' <summary>
    ''' Visits only the direct children of frm and recurses into the container types handled below.
    ''' Any other control type keeps its text and direction, and its children are not visited.
    ''' Lookups act on the current text, so running this twice on the same form looks up already
    ''' translated strings again.
    ''' </summary>
    Public Sub loadControlsLanguage(ByRef frm As System.Windows.Forms.Control)

        If TypeOf frm Is System.Windows.Forms.Form Then
            Dim t2 As System.Windows.Forms.Form = CType(frm, System.Windows.Forms.Form)
            t2.Text = convertToSecondryLanguage(t2.Text)
        End If

        For Each t2 As System.Windows.Forms.Control In frm.Controls
            If TypeOf t2 Is System.Windows.Forms.Label Then
                CType(t2, Label).Text = convertToSecondryLanguage(CType(t2, Label).Text)
                ' IIf returns Object, so the RightToLeft enum value is converted late-bound on
                ' assignment. Every branch below uses the same pattern.
                CType(t2, Label).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.Button Then
                CType(t2, Button).Text = convertToSecondryLanguage(CType(t2, Button).Text)
                CType(t2, Button).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.CheckBox Then
                CType(t2, CheckBox).Text = convertToSecondryLanguage(CType(t2, CheckBox).Text)
                CType(t2, CheckBox).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.RadioButton Then
                CType(t2, RadioButton).Text = convertToSecondryLanguage(CType(t2, RadioButton).Text)
                CType(t2, RadioButton).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.LinkLabel Then
                CType(t2, LinkLabel).Text = convertToSecondryLanguage(CType(t2, LinkLabel).Text)
                CType(t2, LinkLabel).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.ToolStrip Then
                ' Each top-level item's text is translated here, and convertForToolStripItems then
                ' handles its drop-down children. MenuStrip derives from ToolStrip, so menus are
                ' covered by this branch.
                For Each tsItem In CType(t2, System.Windows.Forms.ToolStrip).Items
                    tsItem.Text = convertToSecondryLanguage(tsItem.Text)
                    convertForToolStripItems(tsItem)
                Next
                CType(t2, ToolStrip).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.ComboBox Then
                ' ComboBox, TextBox and DateTimePicker only get direction changes, so their items
                ' and entered text stay as they are.
                CType(t2, System.Windows.Forms.ComboBox).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
            ElseIf TypeOf t2 Is System.Windows.Forms.DateTimePicker Then
                CType(t2, DateTimePicker).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                ' RightToLeft alone does not mirror a DateTimePicker or TabControl layout, which
                ' is why RightToLeftLayout is also set for them.
                CType(t2, DateTimePicker).RightToLeftLayout = IIf(My.Settings.isLanguageRightToLeft = True, True, False)

            ElseIf TypeOf t2 Is System.Windows.Forms.TextBox Then
                CType(t2, TextBox).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)

            ElseIf TypeOf t2 Is System.Windows.Forms.DataGridView Then
                CType(t2, DataGridView).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                ' Only column header texts are translated; cell values are not touched.
                If CType(t2, DataGridView).Columns.Count > 0 Then
                    For Each lcolumns As DataGridViewColumn In CType(t2, DataGridView).Columns
                        lcolumns.HeaderText = convertToSecondryLanguage(lcolumns.HeaderText)
                    Next
                End If

            ElseIf TypeOf t2 Is System.Windows.Forms.ListView Then
                CType(t2, ListView).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                If CType(t2, ListView).Columns.Count > 0 Then
                    For Each lcolumns As ColumnHeader In CType(t2, ListView).Columns
                        lcolumns.Text = convertToSecondryLanguage(lcolumns.Text)
                    Next
                End If


            ElseIf TypeOf t2 Is System.Windows.Forms.Panel Then
                CType(t2, Panel).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                ' The container itself is passed back in, so its children get the same treatment.
                ' A SplitContainer's two panels derive from Panel and are reached through this
                ' branch one level down.
                loadControlsLanguage(t2)

            ElseIf TypeOf t2 Is System.Windows.Forms.GroupBox Then
                CType(t2, GroupBox).Text = convertToSecondryLanguage(CType(t2, GroupBox).Text)
                CType(t2, GroupBox).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                loadControlsLanguage(t2)


            ElseIf TypeOf t2 Is System.Windows.Forms.FlowLayoutPanel Then
                CType(t2, FlowLayoutPanel).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                loadControlsLanguage(t2)


            ElseIf TypeOf t2 Is System.Windows.Forms.SplitContainer Then
                CType(t2, SplitContainer).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                loadControlsLanguage(t2)

            ElseIf TypeOf t2 Is System.Windows.Forms.TabControl Then
                CType(t2, TabControl).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                CType(t2, TabControl).RightToLeftLayout = My.Settings.isLanguageRightToLeft
                ' Each tab page's caption and direction are set here, and then its own children
                ' are walked.
                For Each lforTabpages In CType(t2, TabControl).TabPages
                    CType(lforTabpages, TabPage).Text = convertToSecondryLanguage(CType(lforTabpages, TabPage).Text)
                    CType(lforTabpages, TabPage).RightToLeft = IIf(My.Settings.isLanguageRightToLeft = True, System.Windows.Forms.RightToLeft.Yes, System.Windows.Forms.RightToLeft.No)
                    loadControlsLanguage(lforTabpages)
                Next

            End If
        Next
    End Sub


    ''' <summary>
    ''' Context menus are not in a form's Controls collection, so each one has to be passed here
    ''' separately. Nothing is ignored.
    ''' </summary>
    Public Sub convertForContextMenuItems(tsItem As System.Windows.Forms.ContextMenuStrip)
        If Not IsNothing(tsItem) Then
            For Each t2 In CType(tsItem, ContextMenuStrip).Items
                t2.Text = convertToSecondryLanguage(t2.text)
                convertForToolStripItems(t2)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes Object and uses late binding so it accepts any tool strip item. Items that are none of
    ''' the three types below are left unchanged. Menu items and drop-down buttons recurse to any
    ''' depth.
    ''' </summary>
    Public Sub convertForToolStripItems(tsItem As Object)
        If Not IsNothing(TryCast(tsItem, ToolStripMenuItem)) Then
            For Each t2 In CType(tsItem, ToolStripMenuItem).DropDownItems
                t2.Text = convertToSecondryLanguage(t2.text)
                convertForToolStripItems(t2)
            Next
        End If

        If Not IsNothing(TryCast(tsItem, ToolStripDropDownButton)) Then
            For Each t2 In CType(tsItem, ToolStripDropDownButton).DropDownItems
                t2.Text = convertToSecondryLanguage(t2.text)
                convertForToolStripItems(t2)
            Next
        End If

        If Not IsNothing(TryCast(tsItem, ToolStripComboBox)) Then
            If CType(tsItem, ToolStripComboBox).Items.Count > 0 Then
                For n As Integer = 0 To CType(tsItem, ToolStripComboBox).Items.Count - 1
                    ' Each item is replaced by its translated string, so a non-string item keeps
                    ' only its ToString text.
                    CType(tsItem, ToolStripComboBox).Items(n) = convertToSecondryLanguage(CType(tsItem, ToolStripComboBox).Items(n).ToString)
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Exceptions in the translation steps are swallowed. The Finally block still shows the box
    ''' with whatever text had been built by then.
    ''' </summary>
    Public Sub showMessageBox(ByVal messageToDisplay As String, ByVal msgType As MessageBoxButtons, ByVal title As String, Optional ByVal errorCode As String = "")
        Try
            ' An empty title falls back to a module-level default that is shown without
            ' translation.
            If title = "" Then
                title = _online_payment_bk_razorpay
            Else
                title = convertToSecondryLanguage(title)
            End If
            If messageToDisplay <> "" Then
                messageToDisplay = convertToSecondryLanguage(messageToDisplay)
            End If
            If errorCode <> "" Then
                ' The error code goes on its own first line. For example, code "E7" and message
                ' "Saved" show "E7" with "Saved" on the next line.
                messageToDisplay = errorCode & vbNewLine & messageToDisplay
            End If

        Catch ex As Exception

        Finally
            MsgBox(messageToDisplay, msgType, title)
        End Try
    End Sub


    ''' <summary>
    ''' Any exception is swallowed, and the input is returned as it stood at that point.
    ''' </summary>
    Public Function convertToSecondryLanguage(tempStringToConvert As String) As String
        Try
            If secondryLanguageHashMap.ContainsKey(tempStringToConvert) Then
                tempStringToConvert = secondryLanguageHashMap(tempStringToConvert)
            Else
                ' Unmatched text is shown with underscores turned into spaces, so "Save_Invoice"
                ' with no entry displays as "Save Invoice". A matched value is used exactly as
                ' stored.
                tempStringToConvert = tempStringToConvert.Replace("_", " ")
            End If
        Catch ex As Exception

        End Try

        Return tempStringToConvert
    End Function


    Public Function replaceAllSpecialCharacters(inputText As String, Optional ByVal replacementText As String = "") As String

        Try
            Dim rgx As New System.Text.RegularExpressions.Regex("[()_:@\[\]']")
            inputText = rgx.Replace(inputText, replacementText)

        Catch ex As Exception

        End Try

        ' Spaces are removed after the regex step, including any spaces that came from
        ' replacementText. For example, "A (B)_c" becomes "A Bc" and then "ABc".
        Return inputText.Replace(" ", "")

    End Function


    ''' <summary>
    ''' dt is replaced with a new table in one of two shapes, never appended to. The result is True
    ''' only when every element was converted; on failure dt may hold a partly filled table.
    ''' </summary>
    Public Function uploadHashMapUsingJson(ByRef dt As DataTable, Optional ByVal getLanguageNameOnly As Boolean = False) As Boolean
        ' The file is read from the startup folder. The language column defaults to "English" when
        ' no language is saved in settings.
        Dim allLanguageFilePath As String = System.IO.Path.Combine(Application.StartupPath, "BK_Language.json")
        Dim languageToConsider As String = "English"
        If My.Settings.languageToLoad <> "" Then
            languageToConsider = My.Settings.languageToLoad
        End If
        Dim allLanguageFileContent As String = ""
        Try

            allLanguageFileContent = File.ReadAllText(allLanguageFilePath)

            ' An empty file returns False without logging. A missing file throws instead and goes
            ' through the Catch block.
            If allLanguageFileContent = "" OrElse allLanguageFileContent = Nothing Then
                Return False
            End If

            Dim allLanguageFileJson As JObject = Nothing

            ' The root must be a JSON object; a root array fails the JObject conversion and ends
            ' in the Catch block.
            allLanguageFileJson = JsonConvert.DeserializeObject(allLanguageFileContent)
            If IsNothing(allLanguageFileJson) Then
                Return False
            End If

            If getLanguageNameOnly Then

                dt = New DataTable
                dt.TableName = "languageTable"
                dt.Columns.Add("language", GetType(String))
                dt.Columns.Add("displayLanguageName", GetType(String))
                dt.Columns.Add("isRightToLeft", GetType(Boolean))

                ' Each element is turned back into text and parsed again, so it must itself be an
                ' object. A missing LanguageName, DisplayLanguage or Type gives Nothing, and its
                ' ToString throws, failing the whole load.
                For n As Integer = 0 To allLanguageFileJson("LanguageMenu").Count - 1
                    Dim LanguageObject As JObject = JsonConvert.DeserializeObject(allLanguageFileJson("LanguageMenu")(n).ToString())
                    If LanguageObject.HasValues Then
                        Dim languageName As String = ""
                        Dim displayLanguage As String = ""
                        Dim isRightToLeft As Boolean = True


                        languageName = LanguageObject("LanguageName").ToString
                        displayLanguage = LanguageObject("DisplayLanguage").ToString
                        ' Type must hold text that Convert.ToBoolean accepts, such as "true" or
                        ' "False"; any other value throws.
                        isRightToLeft = Convert.ToBoolean(LanguageObject("Type").ToString)

                        If languageName <> "" Then
                            ' For example, LanguageName "French" with an empty DisplayLanguage and
                            ' Type "true" gives the row ("French", "French", True). Entries with
                            ' an empty LanguageName are dropped.
                            If displayLanguage = "" Then
                                displayLanguage = languageName
                            End If
                            dt.Rows.Add(languageName, displayLanguage, isRightToLeft)
                        End If
                    End If
                Next

            Else

                dt = New DataTable
                dt.TableName = "languageTable"
                dt.Columns.Add("key", GetType(String))
                dt.Columns.Add("value", GetType(String))


                For n As Integer = 0 To allLanguageFileJson("Language").Count - 1
                    Dim LanguageObject As JObject = JsonConvert.DeserializeObject(allLanguageFileJson("Language")(n).ToString())

                    If LanguageObject.HasValues Then
                        Dim key As String = ""
                        Dim value As String = ""
                        key = LanguageObject("Key").ToString
                        ' The value comes from the property named after the selected language.
                        ' Every Language entry therefore needs Key and that language's property,
                        ' or the load fails.
                        value = LanguageObject(languageToConsider).ToString

                        dt.Rows.Add(key, value)
                    End If
                Next

            End If
        Catch ex As Exception

            ' Failures are sent to the server and written to the log file before False is
            ' returned.
            Dim apiCon As New AppAPIs.ConnectServerAPIs
            apiCon.sendWindowsException(ex, "")

            Dim logFileCls As New LogFile()
            logFileCls.writeExceptionToLogFile(ex, convertToSecondryLanguage("1500") & vbNewLine & vbNewLine & allLanguageFilePath & vbNewLine & vbNewLine & convertToSecondryLanguage("1265") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1500", GlobalDefines_FormCode), "Operation Failed")
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Builds deviceId_companyKeyForBKWeb_timestamp_guid. The GUID's "N" format gives 32 hex digits
    ''' without hyphens, so two calls with the same timestamp still differ.
    ''' </summary>
    Public Function getUniqueServerID() As String
        Dim uniqueServerId As String = ""
        Dim GUIDForServerId As String = Guid.NewGuid.ToString("N")
        Dim UnixTimeStampGenerator As New AppAPIs.UnixTimeStamp()
        Dim UnixTimeStamp As Long = UnixTimeStampGenerator.convertDateTimeToUnixTimestamp(Now)

        ' deviceId is a module field filled from DEVICE_IMEI on first use and reused afterwards.
        If deviceId = "" Then
            Dim apiCon As New AppAPIs.API_CONSTANTS
            deviceId = apiCon.DEVICE_IMEI
        End If
        uniqueServerId = deviceId & "_" & companyKeyForBKWeb & "_" & UnixTimeStamp & "_" & GUIDForServerId
        Return uniqueServerId
    End Function

    ''' <summary>
    ''' Only the timestamp is appended, so "shop" becomes "shop_" followed by the timestamp. Two
    ''' calls that get the same timestamp value return the same name.
    ''' </summary>
    Public Function getUniqueDBName(ByVal dbname As String) As String
        Dim uniqueServerId As String = ""
        Dim UnixTimeStampGenerator As New AppAPIs.UnixTimeStamp()
        Dim UnixTimeStamp As Long = UnixTimeStampGenerator.convertDateTimeToUnixTimestamp(Now)
        uniqueServerId = dbname & "_" & UnixTimeStamp

        Return uniqueServerId
    End Function



    Public Function uploadDbForBookkeeperWeb(ByVal fname As String, emailLogFile As String, Optional ByVal isAutoUpload As Boolean = False) As Boolean

        Return False

    End Function

    ''' <summary>
    ''' The state code comes from the first non-empty input, checked in the order stateCode, gstin,
    ''' addressContainingStateName. True is returned only when isPincodeValidForStateCode accepts
    ''' both the pincode and that code.
    ''' </summary>
    Public Function isValidPincodeForGivenState(pincode As String, Optional ByVal gstin As String = "", Optional ByVal addressContainingStateName As String = "", Optional ByVal stateCode As String = "") As Boolean
        Dim pincodeInt As Integer = 0
        ' A pincode that does not parse leaves 0 and fails the range test. "012345" parses to
        ' 12345, which also fails.
        Integer.TryParse(pincode, pincodeInt)
        If pincodeInt < 100000 OrElse pincodeInt > 999999 Then
            Return False
        End If

        If stateCode <> "" Then 'no need to do anything

        ElseIf gstin <> "" Then
            ' An invalid GSTIN rejects the pincode outright, without falling back to the address.
            If Not isValidGSTIN(gstin) Then
                Return False
            Else
                stateCode = returnStateCodeFromGSTIN(gstin)
            End If
        ElseIf addressContainingStateName <> "" Then
            stateCode = returnStateCode(addressContainingStateName)
        Else
            Return False
        End If

        ' An empty code from the GSTIN or address lookup gives False. CInt below cannot fail,
        ' because TryParse already succeeded on the same text.
        If stateCode <> "" Then
            Return isPincodeValidForStateCode(CInt(pincode), stateCode)

        End If

        Return False
    End Function

End Module
