' Fills an About dialog. On load it builds a multi-line description from localized captions,
' application info, the device identifier, the tax-portal check, the login email, partner contact
' details, a multi-admin flag read from the local SQLite settings table, and the trial expiry
' date, then translates the form's controls. Image clicks open fixed social pages through
' AppReports. The check-for-update link asks the server for the latest version. Both close
' commands go through one handler that hides, closes and disposes the form.
Imports AppAPIs
Imports System.Data.SQLite
Public Class frmAboutNew

    Private Sub frmAboutNew_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Raised when the user asks for help, for example with F1; opens the compiled help file
        ' named here.
        Help.ShowHelp(Me, "BookKeeperHelp.chm")
    End Sub

    Private Sub frmAboutNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        convertToSecondryLanguage("product")
        ' Each caption is padded to 15 characters so the colons line up, e.g. "version" (7
        ' characters) gets 8 trailing spaces before ": ". The platform combo text appears both
        ' after the product name and as the device type.
        lblAbout.Text = convertToSecondryLanguage("product").PadRight(15) + ": " + My.Application.Info.ProductName + " " + frmNewMainMenu.cmbBookKeeperPlatform.Text & vbNewLine & _
            convertToSecondryLanguage("version").PadRight(15) + ": " + currentVersion & vbNewLine & _
            convertToSecondryLanguage("copyright").PadRight(15) + ": " + My.Application.Info.Copyright & vbNewLine & _
            convertToSecondryLanguage("company_name").PadRight(15) + ": " + My.Application.Info.CompanyName & vbNewLine & _
            convertToSecondryLanguage("description").PadRight(15) + ": " + "Most Simplified Accounting App for small/medium businesses." & vbNewLine & _
            convertToSecondryLanguage("device_id").PadRight(15) + ": " + New API_CONSTANTS().DEVICE_IMEI & vbNewLine & _
            convertToSecondryLanguage("device_type").PadRight(15) + ": " + frmNewMainMenu.cmbBookKeeperPlatform.Text & vbNewLine
        'to get gst portal is compatible
        Dim obj As AppGSTPortal = New AppGSTPortal()
        ' Only an exact "GSTR" result adds the operating-system line. If reading the OS name
        ' throws, that line is just left out, and the GST note is still appended to lblAbaut.
        If obj.fetchAccountTax(False, False) = "GSTR" Then
            Try
                lblAbout.Text += convertToSecondryLanguage("operating_system").PadRight(15) + ": " + My.Computer.Info.OSFullName & vbNewLine
            Catch
            End Try
            lblAbaut.Text += "Compatible with GST" & vbNewLine
        Else
            lblAbaut.Text += "Not Compatible" & vbNewLine
        End If
        ' The login email line is skipped for plan_id 1 and when no email is stored.
        If My.MySettings.Default.plan_id <> 1 AndAlso My.MySettings.Default.loginEmail <> "" Then
            lblAbout.Text += convertToSecondryLanguage("login_emailid").PadRight(15) + ": " + My.MySettings.Default.loginEmail
        End If

        ' An empty partnerName hides the whole partner group, whatever the other partner fields
        ' hold.
        If partnerName <> "" Then
            ' The WhatsApp line is included only when that number is non-empty, so no blank line
            ' appears before the address.
            lblPartnerDetails.Text = partnerCompanyName + vbNewLine + partnerName + vbNewLine + partnerEmailId & vbNewLine & partnerContactNumber & vbNewLine & IIf(partnerWhatsappNumber <> "", partnerWhatsappNumber & vbNewLine, "") & partnerAddress
            lblPartnerDetails.Visible = True
            grpPartnerDetails.Visible = True
        Else
            lblPartnerDetails.Visible = False
            grpPartnerDetails.Visible = False
        End If

        Try
            ' The settings table is queried only when the main menu has a file name. The outer
            ' Catch silently drops anything that escapes the inner handler, including a failure
            ' while closing.
            If frmNewMainMenu.fname <> "" Then
                Dim helper As AppDataHelper = New AppDataHelper()
                Try
                    helper.openDatabase("")
                    Dim dr As SQLiteDataReader = Nothing
                    ' The multi-admin note appears only if the oldAdmin row exists and its status
                    ' reads as the text "1"; a missing row adds nothing.
                    helper.selectFromDatabase("SELECT status FROM settings2 WHERE name = 'oldAdmin';", dr, Nothing)
                    If dr.Read Then
                        If dr("status").ToString = "1" Then
                            lblAbout.Text += vbNewLine & "(You are using multiple admin)"
                        End If
                    End If
                Catch ex As Exception
                    Dim s As LogFile = New LogFile()
                    ' Query errors are logged with localized messages and do not stop the load.
                    ' The Finally closes the database on both the success and the failure path.
                    s.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    helper.closeDatabase()
                End Try
            End If
        Catch
        End Try


        ' The expiry date uses whatever pattern is selected in the main menu's date-format combo.
        lblExpiryDate.Text = convertToSecondryLanguage("trial_subscription_expiry_date") + ": " + VisibleExpiryDate.ToString(frmNewMainMenu.cmbDateFormat.Text)
        loadControlsLanguage(Me)
    End Sub

    Private Sub frmAboutNew_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Reapplies the shared layout adjustment each time the form is resized.
        adjustForm(Me, False, True)
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Dim reports As New AppReports
        reports.displayInIE("https://www.facebook.com/ExampleLedgerApp")
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Dim reports As New AppReports
        reports.displayInIE("https://plus.google.com/100000000000000000000")
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        Dim reports As New AppReports
        reports.displayInIE("https://twitter.com/ExampleLedgerApp")
    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        Dim reports As New AppReports
        reports.displayInIE("https://www.youtube.com/user/ExampleLedgerApp")
    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click
        Dim reports As New AppReports
        reports.displayInIE("https://www.linkedin.com/company/example-ledger-app")
    End Sub

    Private Sub quitToolbarButton_Click(sender As Object, e As EventArgs) Handles quitToolbarButton.Click
        ' Reuses the menu handler so both close commands behave the same.
        CloseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        ' Hides the form first, then closes it and releases its resources.
        Me.Hide()
        Close()
        Dispose()
    End Sub

    Private Sub PictureBox8_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click
        Dim reports As New AppReports
        reports.displayInIE("http://instagram.com/exampleledgerapp")
    End Sub

    Private Sub lblCheckForUpdate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblCheckForUpdate.LinkClicked
        ' The wait cursor covers the blocking server call and is reset once the call returns.
        Cursor = Cursors.WaitCursor
        'check for newer version
        Dim api As New ConnectServerAPIs()
        api.getWindowsLatestVersion(False)
        Cursor = Cursors.Default
    End Sub
End Class
