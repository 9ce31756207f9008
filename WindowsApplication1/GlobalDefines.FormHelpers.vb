' Shared Windows Forms helpers: a toolbar sync indicator, per-form layout, focus highlighting,
' list filling, voucher prompts, email and GSTIN checks, and Indian state-code lookup. adjustForm
' also writes module-wide number formatting state (cur, decimalFormat, decimalFormatQty) and the
' thread's UI culture from frmNewMainMenu's decimal-place combos, so those combos must already
' hold numeric text when any other form is adjusted. Each GotFocus helper has a LostFocus partner
' that puts back the colours it changed. The two state-code functions build on each other: the
' name-only lookup strips the "NN-" prefix from the coded label.
Imports System.Data.SQLite
Imports System.Globalization
Imports System.IO
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Newtonsoft.Json
Imports System.Management
Imports Newtonsoft.Json.Linq
Partial Module GlobalDefines

#Region "Sync"
    ''' <summary>
    ''' Maps syncStatus -1, 0, 1 or 2 to an icon, tooltip text and colours. Any other value leaves
    ''' the button unchanged. Case -1 clears the image and text but keeps whatever colours an
    ''' earlier call set.
    ''' </summary>
    Public Sub updateSyncIcon(syncStatus As Integer, ByRef mnuSyncIcon As ToolStripButton, Optional isDropboxWorking As Boolean = False, Optional isLocalInternetWorking As Boolean = False)
        Select Case syncStatus
            Case -1
                mnuSyncIcon.Image = Nothing
                mnuSyncIcon.Text = ""
            Case 0
                mnuSyncIcon.Image = My.Resources.syncblack
                mnuSyncIcon.Text = "Company File Is Local, Not Syncing"
                mnuSyncIcon.BackColor = Color.WhiteSmoke
                mnuSyncIcon.ForeColor = Color.Black
            Case 1
                mnuSyncIcon.Image = My.Resources.syncgreen
                mnuSyncIcon.Text = "Company Syncing Via Dropbox"
                mnuSyncIcon.BackColor = Color.WhiteSmoke
                mnuSyncIcon.ForeColor = Color.ForestGreen
            Case 2
                mnuSyncIcon.Image = My.Resources.syncred
                ' The text is chosen by which health flags are False; when both flags are True the
                ' Else branch leaves Text as it was, and only the red image and colours change.
                If Not isDropboxWorking AndAlso Not isLocalInternetWorking Then
                    mnuSyncIcon.Text = "Error While Syncing"
                ElseIf Not isDropboxWorking Then
                    mnuSyncIcon.Text = "Error While Syncing: Dropbox Is Not Working"
                ElseIf Not isLocalInternetWorking Then
                    mnuSyncIcon.Text = "Error While Syncing: Internet Is Not Connected"
                Else

                End If
                mnuSyncIcon.BackColor = Color.Crimson
                mnuSyncIcon.ForeColor = Color.White
        End Select
    End Sub
#End Region

#Region "Shortcut Keys"

    Public Sub updateShortcutStrings(ByRef frm As Form)

    End Sub

    ''' <summary>
    ''' fullScreen sizes the form to the primary screen's working area, which excludes the taskbar.
    ''' Only its width and height are set here; its position comes from StartPosition.
    ''' </summary>
    Public Sub adjustForm(ByRef frm As Form, Optional ByRef fullScreen As Boolean = False, Optional setformborderstyle As Boolean = True)

        If fullScreen Then
            frm.Width = Screen.PrimaryScreen.WorkingArea.Width
            frm.Height = Screen.PrimaryScreen.WorkingArea.Height
        End If

        ' The main menu keeps its own border and chrome; every other form becomes a centred,
        ' white, fixed tool window with no control box.
        If frm.Name <> frmNewMainMenu.Name Then
            If setformborderstyle Then
                frm.FormBorderStyle = FormBorderStyle.FixedToolWindow
            End If
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowInTaskbar = True
            frm.ControlBox = False
            frm.BackColor = Color.White
        End If

        ' The subscription-expired form returns here, so it never reads the main menu's decimal
        ' combos, which may not be set up yet when that form appears.
        If frm.Name = frmSubscriptionExpired.Name Then
            Exit Sub
        End If

        ' The culture keeps the regional currency format but with an empty symbol, so currency
        ' formatting yields grouped digits only. The CInt calls throw if either combo's text is
        ' not a whole number.
        cur = New CultureInfo(returnCurrencyFormat())
        cur.NumberFormat.CurrencySymbol = ""


        cur.NumberFormat.CurrencyDecimalDigits = CInt(frmNewMainMenu.cmbDecimalPlace.Text)
        cur.NumberFormat.NumberDecimalDigits = CInt(frmNewMainMenu.cmbDecimalPlaceQty.Text)
        ' Builds a custom format string with one zero per decimal place, for example "3" gives
        ' "0.000", so 2.5 formats as "2.500". Text outside "0" to "5" leaves decimalFormat at its
        ' previous value.
        Select Case (frmNewMainMenu.cmbDecimalPlace.Text)
            Case "0"
                decimalFormat = "0"
            Case "1"
                decimalFormat = "0.0"
            Case "2"
                decimalFormat = "0.00"
            Case "3"
                decimalFormat = "0.000"
            Case "4"
                decimalFormat = "0.0000"
            Case "5"
                decimalFormat = "0.00000"
        End Select

        ' Same mapping for quantities, driven by the separate quantity-decimals combo, so amounts
        ' and quantities can show different precision.
        Select Case (frmNewMainMenu.cmbDecimalPlaceQty.Text)
            Case "0"
                decimalFormatQty = "0"
            Case "1"
                decimalFormatQty = "0.0"
            Case "2"
                decimalFormatQty = "0.00"
            Case "3"
                decimalFormatQty = "0.000"
            Case "4"
                decimalFormatQty = "0.0000"
            Case "5"
                decimalFormatQty = "0.00000"
        End Select

        ' Only the UI culture changes, which drives resource lookup for text; number and date
        ' formatting still go through cur and the thread's CurrentCulture.
        If My.Settings.isLanguageRightToLeft = True Then
            Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("ar")
        Else
            Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en")
        End If
    End Sub
#End Region

#Region "Combo box function"

    Public Sub selectFirstItemInCombo(ByRef cmb As ComboBox)
        If cmb.Items.Count > 0 Then
            cmb.SelectedIndex = 0
        End If
    End Sub

    Public Sub selectFirstItemInCombo(ByRef cmb As ListBox)
        If cmb.Items.Count > 0 Then
            cmb.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies entries in order and stops at the first empty string, so {"A", "", "B"} fills only
    ''' "A". A Nothing element also ends the loop, because VB compares Nothing as equal to "".
    ''' </summary>
    Public Sub fillStrInCombo(ByRef cmb As ComboBox, ByVal str() As String)
        cmb.Items.Clear()
        For Each s As String In str
            If s <> "" Then
                cmb.Items.Add(s)
            Else
                Exit For
            End If
        Next
    End Sub

    Public Sub fillStrInCombo(ByRef cmb As ListBox, ByVal str() As String)
        cmb.Items.Clear()
        For Each s As String In str
            If s <> "" Then
                cmb.Items.Add(s)
            Else
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike the array overloads, this adds every ArrayList element as is, including empty strings
    ''' and Nothing, and does not stop early.
    ''' </summary>
    Public Sub fillStrInCombo(ByRef cmb As ComboBox, ByVal arr As ArrayList)
        cmb.Items.Clear()
        For x = 0 To arr.Count - 1
            cmb.Items.Add(arr(x))
        Next
    End Sub
#End Region

#Region "Change Background colour when focus changes"
    Public Sub dgGotFocus(ByRef dg As DataGridView)
        dg.DefaultCellStyle.SelectionBackColor = Color.Yellow
        dg.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Restores a mid-blue selection colour (RGB 51, 153, 255) with white text, replacing the
    ''' yellow that dgGotFocus set.
    ''' </summary>
    Public Sub dgLostFocus(ByRef dg As DataGridView)
        dg.DefaultCellStyle.SelectionBackColor = Color.FromArgb(&H33, &H99, &HFF)
        dg.DefaultCellStyle.SelectionForeColor = Color.White
    End Sub
    Public Sub txtGotFocus(ByRef txt As TextBox)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub txtLostFocus(ByRef txt As TextBox)
        txt.BackColor = Color.White
    End Sub

    Public Sub chkGotFocus(ByRef chk As CheckBox, Optional inReportBar As Boolean = False)
        chk.BackColor = Color.Yellow
        chk.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' In the report bar the control goes back to dark blue with white text. Elsewhere only the
    ''' background is reset, so the black text from chkGotFocus remains.
    ''' </summary>
    Public Sub chkLostFocus(ByRef chk As CheckBox, Optional inReportBar As Boolean = False)
        If inReportBar Then
            chk.BackColor = Color.FromArgb(&H30, &H59, &H99)
            chk.ForeColor = Color.White
        Else
            chk.BackColor = Color.White
        End If
    End Sub

    Public Sub optGotFocus(ByRef chk As RadioButton, Optional inReportBar As Boolean = False)
        chk.BackColor = Color.Yellow
        chk.ForeColor = Color.Black
    End Sub
    Public Sub optLostFocus(ByRef chk As RadioButton, Optional inReportBar As Boolean = False)
        If inReportBar Then
            chk.BackColor = Color.FromArgb(&H30, &H59, &H99)
            chk.ForeColor = Color.White
        Else
            chk.BackColor = Color.White
        End If
    End Sub

    Public Sub controlGotFocus(ByRef txt As RadioButton)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As RadioButton)
        txt.BackColor = Color.White
    End Sub


    Public Sub controlGotFocus(ByRef txt As ComboBox)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As ComboBox)
        txt.BackColor = Color.White
    End Sub

    Public Sub controlGotFocus(ByRef txt As TextBox)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As TextBox)
        txt.BackColor = Color.White
    End Sub

    Public Sub controlGotFocus(ByRef txt As ListBox)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As ListBox)
        txt.BackColor = Color.White
    End Sub


    Public Sub controlGotFocus(ByRef txt As DateTimePicker)
    End Sub
    Public Sub controlLostFocus(ByRef txt As DateTimePicker)
    End Sub
    Public Sub controlGotFocus(ByRef txt As NumericUpDown)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As NumericUpDown)
        txt.BackColor = Color.White
    End Sub
    Public Sub controlGotFocus(ByRef txt As CheckBox)
        txt.BackColor = Color.Yellow
    End Sub
    Public Sub controlLostFocus(ByRef txt As CheckBox)
        txt.BackColor = Color.White
    End Sub

#End Region

#Region "Focus on First In Parent" 'Sets Focus in each form


    ''' <summary>
    ''' Depth-first search in Controls collection order, not tab order. A control with children is
    ''' searched but never focused itself. The first leaf that can take focus, is a tab stop, is
    ''' enabled and visible, and has non-zero width gets focus, and True stops the search at every
    ''' level.
    ''' </summary>
    Public Function GetFocusOnFirstControl(ByVal ctrl As Control) As Boolean
        For Each c As Control In ctrl.Controls
            If c.HasChildren Then
                If GetFocusOnFirstControl(c) Then
                    Return True
                End If
            Else
                If TypeOf c Is Control Then
                    If c.CanFocus AndAlso c.TabStop AndAlso c.Enabled AndAlso c.Visible AndAlso c.Size.Width > 0 Then
                        c.Focus()
                        Return True
                    End If
                End If
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Walks the same tree but never stops early: it focuses each qualifying leaf in turn, so the
    ''' last one visited keeps focus. It returns False in every case, so callers cannot tell from
    ''' the result whether anything was focused.
    ''' </summary>
    Public Function GetFocusOnLastControl(ByVal ctrl As Control) As Boolean
        For Each c As Control In ctrl.Controls
            If c.HasChildren Then
                If GetFocusOnLastControl(c) Then
                End If
            Else
                If TypeOf c Is Control Then
                    If c.CanFocus AndAlso c.TabStop AndAlso c.Enabled AndAlso c.Visible AndAlso c.Size.Width > 0 Then
                        c.Focus()
                    End If
                End If
            End If
        Next

        Return False
    End Function
#End Region

#Region "Delete Voucher"
    ''' <summary>
    ''' True only when the user picks Yes. Closing the box or picking No both give False.
    ''' </summary>
    Public Function confirmDeleteVoucher() As Boolean
        Dim result1 As Boolean = False
        If (MsgBox(convertToSecondryLanguage("1538"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.Yes) Then
            result1 = True
        End If
        Return result1
    End Function

    Public Function confirmCancelVoucher() As Boolean
        Dim result1 As Boolean = False
        If (MsgBox(convertToSecondryLanguage("1539"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, convertToSecondryLanguage("query")) = MsgBoxResult.Yes) Then
            result1 = True
        End If
        Return result1
    End Function

    ''' <summary>
    ''' InputBox returns "" when the user cancels, and an exception also maps to "", so a caller
    ''' cannot tell a cancel from a blank reason.
    ''' </summary>
    Public Function reasonForCancelVoucher() As String
        Dim result1 As String = ""
        Try
            result1 = InputBox(convertToSecondryLanguage("1540"), convertToSecondryLanguage("1541"))
        Catch ex As Exception
            result1 = ""
        End Try
        Return result1
    End Function

    Public Function reasonForDeleteVoucher() As String
        Dim result1 As String = ""
        Try
            result1 = InputBox("Please mention the reason for deleting voucher.", "Delete Voucher Reason")
        Catch ex As Exception
            result1 = ""
        End Try
        Return result1
    End Function

    Public Function reasonForAlterVoucher() As String
        Dim result1 As String = ""
        Try
            result1 = InputBox("Please mention the reason for altering voucher.", "Alter Voucher Reason")
        Catch ex As Exception
            result1 = ""
        End Try
        Return result1
    End Function
#End Region

    Public Function isValidEmailId(_email As String) As Boolean

        'Declaring regular expression

        Dim pattern As String =
       "^[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

        'Initialising the match object

        Dim match As Match = Regex.Match(_email, pattern)

        'Evaluating the result

        If match.Success Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Expects exactly 15 uppercase characters: 2 digits, 5 letters, 4 digits, a letter, 1-9 or a
    ''' letter, a letter, then a letter or digit. "27ABCDE1234F1Z5" matches. The regex is
    ''' case-sensitive, so lowercase input fails it. The single literal compared after ToUpper is
    ''' accepted in any case.
    ''' </summary>
    Public Function isValidGSTIN(gstin As String) As Boolean
        Dim pattern As String =
       "^[0-9]{2}[A-Z]{5}[0-9]{4}[A-Z]{1}[1-9A-Z]{1}[A-Z][0-9A-Z]{1}$"
        Dim match As Match = Regex.Match(gstin, pattern)
        If match.Success OrElse gstin.ToUpper = "27KLPG01525G1D5" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The local format check runs first, so a malformed address returns False without any network
    ''' call. Otherwise the address goes to the verification API as a one-key JSON body, and only a
    ''' response equal to the exact literal compared below counts as verified.
    ''' </summary>
    Public Function isEmailIdVerifiedOnline(tempEmailId As String) As Boolean
        Dim result As Boolean = False
        If isValidEmailId(tempEmailId) Then
            Dim mainHash As New Hashtable
            mainHash.Add("emailid", tempEmailId)
            Dim jsonString As String = AppExportImport.createJson(mainHash)
            Dim apiCall As New AppServerAPIs
            Dim response As String = ""
            response = apiCall.sendCallToCreateUpdateAndDeleteOperations(jsonString, urlAPIToVerifyEmailId,
                                                            "POST", "", "", True, "", Nothing, Nothing)

            If response = "sucess" Then
                result = True
            Else
                result = False
            End If

        Else
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Drops the first three characters, the "NN-" prefix, of the coded label. "27" gives
    ''' "27-Maharashtra" and then "Maharashtra". An unknown code returns "" unchanged.
    ''' </summary>
    Public Function returnOnlyStateGivenStateCode(stateCode As String) As String
        Dim stateName As String = returnStateCodeWithStateName(stateCode)
        If stateName <> "" Then
            stateName = Mid(stateName, 4)
        End If
        Return stateName
    End Function

    ''' <summary>
    ''' Matches the code as an exact string, so it must be two zero-padded digits: "7" or " 07" fall
    ''' through to the empty result. Code "28" returns the same "37-Andhra Pradesh" label as "37",
    ''' so the prefix in the result does not always equal the input.
    ''' </summary>
    Public Function returnStateCodeWithStateName(stateCode As String) As String
        Dim result As String = ""
        Select Case stateCode
            Case "01"
                Return "01-Jammu & Kashmir"
            Case "02"
                Return "02-Himachal Pradesh"
            Case "03"
                Return "03-Punjab"
            Case "04"
                Return "04-Chandigarh"
            Case "05"
                Return "05-Uttarakhand"
            Case "06"
                Return "06-Haryana"
            Case "07"
                Return "07-Delhi"
            Case "08"
                Return "08-Rajasthan"
            Case "09"
                Return "09-Uttar Pradesh"
            Case "10"
                Return "10-Bihar"
            Case "11"
                Return "11-Sikkim"
            Case "12"
                Return "12-Arunachal Pradesh"
            Case "13"
                Return "13-Nagaland"
            Case "14"
                Return "14-Manipur"
            Case "15"
                Return "15-Mizoram"
            Case "16"
                Return "16-Tripura"
            Case "17"
                Return "17-Meghalaya"
            Case "18"
                Return "18-Assam"
            Case "19"
                Return "19-West Bengal"
            Case "20"
                Return "20-Jharkhand"
            Case "21"
                Return "21-Odisha"
            Case "22"
                Return "22-Chhattisgarh"
            Case "23"
                Return "23-Madhya Pradesh"
            Case "24"
                Return "24-Gujarat"
            Case "25"
                Return "25-Daman & Diu"
            Case "26"
                Return "26-Dadra & Nagar Haveli & Daman & Diu"
            Case "27"
                Return "27-Maharashtra"
            Case "28"
                Return "37-Andhra Pradesh"
            Case "29"
                Return "29-Karnataka"
            Case "30"
                Return "30-Goa"
            Case "31"
                Return "31-Lakshdweep"
            Case "32"
                Return "32-Kerala"
            Case "33"
                Return "33-Tamil Nadu"
            Case "34"
                Return "34-Pondicherry"
            Case "35"
                Return "35-Andaman & Nicobar Islands"
            Case "36"
                Return "36-Telangana"
            Case "37"
                Return "37-Andhra Pradesh"
            Case "38"
                Return "38-Ladakh"
            Case "97"
                Return "97-Other Territory"
            Case Else
        End Select
        Return result
    End Function

End Module
