''' <summary>
''' Settings dialog for the lead manager link. Values are loaded from the company file on open and
''' written back on save.
''' </summary>
Public Class frmLeadManagerIntegration
#Region "The link's values, kept in the company's settings2 table, one row each by name"
    ''' <summary>
    ''' Each get or set opens its own connection and closes it in Finally, so loading the form makes
    ''' five separate round trips. A missing row, a NULL label and a failed query all come back as
    ''' "", so a caller cannot tell an unset value from an error.
    ''' </summary>
    Private Property leadManagerSetting(ByVal name As String) As String
        Get
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                ' The name is bound as a parameter, so its text is never spliced into the SQL.
                Dim cmd As New System.Data.SQLite.SQLiteCommand("SELECT label FROM settings2 WHERE name = @name;", db.con)
                cmd.Parameters.AddWithValue("@name", name)
                ' ExecuteScalar gives the first column of the first matching row, or Nothing when
                ' no row matches.
                Dim label As Object = cmd.ExecuteScalar()
                Return If(IsNothing(label) OrElse IsDBNull(label), "", label.ToString())
            Catch ex As Exception
                Dim logger As New LogFile
                logger.writeExceptionToLogFile(ex)
                Return ""
            Finally
                db.closeDatabase()
            End Try
        End Get
        Set(ByVal value As String)
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                ' The form's Name is passed along with the setting's name and value. Any exception
                ' is logged and swallowed, so the assignment that triggered it carries on as if it
                ' had succeeded.
                db.insertOrUpdateRowsInSetting2Table(False, name, value, 1, Me.Name)
            Catch ex As Exception
                Dim logger As New LogFile
                logger.writeExceptionToLogFile(ex)
            Finally
                db.closeDatabase()
            End Try
        End Set
    End Property

    Private Property leadManagerEnable As Boolean
        Get
            ' The flag is stored as Boolean text and compared case-sensitively, so only an exact
            ' "True" turns the link on. For example, "true", "False" or an empty or missing row
            ' all read as False.
            Return leadManagerSetting("leadManagerEnable") = True.ToString()
        End Get
        Set(ByVal value As Boolean)
            ' Boolean.ToString writes "True" or "False", which is the exact text the getter
            ' compares against.
            leadManagerSetting("leadManagerEnable") = value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' This string property and the ones below it pass text straight through, reading "" when the
    ''' row is unset.
    ''' </summary>
    Private Property leadManagerReferenceKey As String
        Get
            Return leadManagerSetting("leadManagerReferenceKey")
        End Get
        Set(ByVal value As String)
            leadManagerSetting("leadManagerReferenceKey") = value
        End Set
    End Property

    Private Property leadManagerCompanyEmail As String
        Get
            Return leadManagerSetting("leadManagerCompanyEmail")
        End Get
        Set(ByVal value As String)
            leadManagerSetting("leadManagerCompanyEmail") = value
        End Set
    End Property

    Private Property leadManagerSource As String
        Get
            Return leadManagerSetting("leadManagerSource")
        End Get
        Set(ByVal value As String)
            leadManagerSetting("leadManagerSource") = value
        End Set
    End Property

    Private Property leadManagerStatus As String
        Get
            Return leadManagerSetting("leadManagerStatus")
        End Get
        Set(ByVal value As String)
            leadManagerSetting("leadManagerStatus") = value
        End Set
    End Property
#End Region

    Private Sub frmLeadManagerIntegration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call loadControlsLanguage(Me)
        ' The panel starts hidden, so it appears only when setting True here fires CheckedChanged.
        chkEnableLeadManager.Checked = leadManagerEnable
        ' The boxes are filled even when the link is off, so their stored values are shown and
        ' saved again unchanged unless the user edits them.
        txtReferenceKey.Text = leadManagerReferenceKey
        txtCompanyEmail.Text = leadManagerCompanyEmail
        txtLeadSource.Text = leadManagerSource
        txtStatus.Text = leadManagerStatus

        ' vbCrLf splits each tooltip into separate lines of steps.
        ToolTip1.SetToolTip(cmdInfoReferenceKey, "Go to Lead Manager App/Web" + vbCrLf _
        + "Business Profile -> 7 times tap on 'Profile' text" + vbCrLf _
        + "Copy Reference Key")
        ToolTip1.SetToolTip(cmdInfoCompanyEmail, "Go to Lead Manager App/Web" + vbCrLf + "Business Profile -> Copy Company Email")
    End Sub


    ''' <summary>
    ''' The button and the Save menu item share this handler.
    ''' </summary>
    Private Sub cmdSaveEInvoiceDetails_Click(sender As Object, e As EventArgs) Handles cmdSaveEInvoiceDetails.Click, SaveToolStripMenuItem.Click
        ' Fields are checked only while the link is on. When it is off, the boxes are saved as
        ' they stand, empty or not. A value of only spaces passes the check.
        If chkEnableLeadManager.Checked Then
            ' The checks run in screen order and exit at the first empty box, so each click shows
            ' at most one message.
            If txtReferenceKey.Text = "" Then
                MsgBox("Enter Reference Key.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            If txtCompanyEmail.Text = "" Then
                MsgBox("Enter Company Email.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            If txtLeadSource.Text = "" Then
                MsgBox("Enter Lead Source.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            If txtStatus.Text = "" Then
                MsgBox("Enter Status to display.", MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
        End If
        ' Each value is written as it is set and is not rolled back if a later write fails. A
        ' failure is only logged, and the dialog still returns OK.
        leadManagerEnable = chkEnableLeadManager.Checked
        ' The flag is written first. If a later write fails, the stored flag may no longer match
        ' the other stored values.
        leadManagerReferenceKey = txtReferenceKey.Text
        leadManagerCompanyEmail = txtCompanyEmail.Text
        leadManagerSource = txtLeadSource.Text
        leadManagerStatus = txtStatus.Text

        Dim cls1 As New AppDataHelper
        Try
            cls1.openDatabase("")
            ' This call runs on a fresh connection, opened after the five property writes have
            ' each opened and closed their own.
            cls1.updateSettings2Table(False, Me.Name, True, True, True, True, True, False)
        Catch ex As Exception
            Dim logger As New LogFile
            ' The logged message wraps ex.Message between two language-table strings.
            logger.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' This runs even when openDatabase threw.
            cls1.closeDatabase()
        End Try
        ' DialogResult is set before Close so a caller showing this form modally reads OK. Dispose
        ' then frees the form, so it cannot be shown again.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        ' Nothing is written on cancel, so the stored rows keep their earlier values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The checkbox is included with the text boxes so that all five inputs share the same focus
    ''' handling.
    ''' </summary>
    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtReferenceKey.GotFocus, txtCompanyEmail.GotFocus, txtLeadSource.GotFocus, txtStatus.GotFocus, chkEnableLeadManager.GotFocus
        Call controlGotFocus(sender)
    End Sub

    Private Sub txt_LostFocus(sender As Object, e As EventArgs) Handles txtReferenceKey.LostFocus, txtCompanyEmail.LostFocus, txtLeadSource.LostFocus, txtStatus.LostFocus, chkEnableLeadManager.LostFocus
        Call controlLostFocus(sender)
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReferenceKey.KeyDown, txtCompanyEmail.KeyDown, txtLeadSource.KeyDown, txtStatus.KeyDown, chkEnableLeadManager.KeyDown
        ' Shift+Enter must be tested first, since the plain Enter branch would also match it.
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            ' A forward value of False moves to the previous control, and wrap is True, so moving
            ' back from the first input goes to the last one.
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub frmLeadManagerIntegration_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub chkEnableLeadManager_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableLeadManager.CheckedChanged
        ' Visibility follows the box on every change, including the change made when the form
        ' loads.
        pnlCredentials.Visible = chkEnableLeadManager.Checked
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim cls As New AppReports
        ' The information page opens through the AppReports helper rather than through a browser
        ' call in this form.
        cls.displayInIE("https://www.leadmanagerandcrm.com/general-8")
    End Sub
End Class
