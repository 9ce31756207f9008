' Lets the user pick the application's language from a caller-supplied DataTable and saves the
' choice to My.Settings with loadLanguage set to True. Load binds the table to the combo box and
' builds a map from each language to its right-to-left flag, which the non-English save paths
' read. English, the stored secondary language and Arabic are saved straight away. Any other
' language first reveals a password box, and cmdVerifyPassword_Click then saves it and also makes
' it the new secondary language. Changing the selection hides the password controls again, so a
' verified password always applies to the language currently shown.
Imports System.Data.SQLite
Public Class frmLanguageSelector
    Public Const LanguageSelector_FormCode As Integer = 1026
    ' === PUBLIC MEMBERS === 
    Public dt As DataTable
    ''' <summary>
    ''' Keyed by the language value bound as the combo's ValueMember, holding that language's
    ''' isRightToLeft flag; filled during Load.
    ''' </summary>
    Dim languageStyleHashMap As New Hashtable(New Dictionary(Of String, Boolean))

    ' === EVENT HANDLERS === 

    Private Sub frmLanguageSelector_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmLanguageSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call loadControlsLanguage(Me)
        cmbLanguage.Items.Clear()
        cmbLanguage.DataSource = Nothing
        ' A bound DataTable is displayed through its DefaultView, so this sort orders the combo
        ' items by display name.
        dt.DefaultView.Sort = "displayLanguageName"
        cmbLanguage.DataSource = dt
        cmbLanguage.DisplayMember = "displayLanguageName"
        cmbLanguage.ValueMember = "language"
        txtPassword.Text = ""
        lblPassword.Visible = False
        txtPassword.Visible = False
        cmdVerifyPassword.Visible = False

        ' If a language appears in several rows, only the first row's flag is kept.
        For Each dr As DataRow In dt.Rows
            If languageStyleHashMap.Count = 0 OrElse Not languageStyleHashMap.ContainsKey(dr("language")) Then
                languageStyleHashMap.Add(dr("language").ToString(), Convert.ToBoolean(dr("isRightToLeft")))
            End If
        Next
        ' English is preselected only when the table contains it; otherwise the binding's first
        ' item stays selected.
        If languageStyleHashMap.Count > 0 AndAlso languageStyleHashMap.ContainsKey("English") Then
            cmbLanguage.SelectedValue = "English"
        End If

    End Sub

    ''' <summary>
    ''' Hiding and clearing here means a password typed for one language cannot confirm a different
    ''' selection.
    ''' </summary>
    Private Sub cmbLanguage_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        txtPassword.Text = ""
        lblPassword.Visible = False
        txtPassword.Visible = False
        cmdVerifyPassword.Visible = False
    End Sub

    Private Sub cmdSetDefaultLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetDefaultLanguage.Click
        If cmbLanguage.SelectedValue = "English" Then
            'revert back to English
            My.Settings.languageToLoad = "English"
            My.Settings.isLanguageRightToLeft = False
            My.Settings.loadLanguage = True
            My.Settings.Save()

            MsgBox(convertToSecondryLanguage("1246"), vbInformation + vbOKOnly, convertToSecondryLanguage("1247"))
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        ' The current secondary language and Arabic skip the password step, and their
        ' right-to-left flag comes from the map built in Load.
        If cmbLanguage.SelectedValue <> "" AndAlso (cmbLanguage.SelectedValue = My.Settings.secondryLanguage OrElse cmbLanguage.SelectedValue = "Arabic") Then
            ' user is resetting the seconday language to default back
            My.Settings.languageToLoad = cmbLanguage.SelectedValue
            My.Settings.isLanguageRightToLeft = languageStyleHashMap(cmbLanguage.SelectedValue)
            My.Settings.loadLanguage = True
            My.Settings.Save()
            MsgBox(convertToSecondryLanguage("1246"), vbInformation + vbOKOnly, convertToSecondryLanguage("1247"))
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        If cmbLanguage.SelectedValue <> "" Then
            ' a different language so request password verification
            lblPassword.Visible = True
            txtPassword.Visible = True
            cmdVerifyPassword.Visible = True
        End If
    End Sub

    Private Sub cmdVerifyPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerifyPassword.Click
        ' The expected text is a fixed prefix followed by the current minute without a leading
        ' zero, so the accepted entry changes each minute; at 10:07 it must end in "7".
        If txtPassword.Text <> "PASSWORD_PLACEHOLDER" & Minute(Now) Then
            MsgBox("Incorrect password.", vbExclamation + vbOKOnly, "Operation Failed")
            MsgBox(convertToSecondryLanguage("1248") & ControlChars.NewLine & ControlChars.NewLine & "ERRCODE: " & getErrorCode("1248", LanguageSelector_FormCode), vbExclamation, _msgBoxOperationFailed)
            txtPassword.Clear()
            Exit Sub
        End If

        ' password is verified
        My.Settings.languageToLoad = cmbLanguage.SelectedValue
        ' Storing it as the secondary language lets a later re-selection take the no-password
        ' branch in cmdSetDefaultLanguage_Click.
        My.Settings.secondryLanguage = cmbLanguage.SelectedValue
        My.Settings.isLanguageRightToLeft = languageStyleHashMap(cmbLanguage.SelectedValue)
        My.Settings.loadLanguage = True
        My.Settings.Save()
        MsgBox(convertToSecondryLanguage("1246"), vbInformation + vbOKOnly, convertToSecondryLanguage("1247"))
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Cancel and the Exit menu item close the form without touching any setting.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

End Class
