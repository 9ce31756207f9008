' Menu and toolbar handlers that run maintenance and helper actions for the open company. Each
' database check (empty-name accounts, orphaned voucher rows, out-of-range voucher dates) follows
' one pattern: return early unless a company is open, the license is verified and the user is
' admin, then send analytics, log entry, open the database, run SQL and always close and restore
' the cursor in Finally. The other handlers open dialogs or pages, toggle settings, or start a
' fetch of the company from the web service. The form's language-dependent cloud-sync messages are
' also built here.
Imports System.IO

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Private Sub VerifyAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyAccountsToolStripMenuItem.Click
        ' fname is the open company; with no company there is nothing to check, so the handler
        ' returns before sending any analytics.
        If fname = "" Then Exit Sub
        If Not LicenseVerified Then Exit Sub
        If Not AppUserPermissions.isAdmin Then Exit Sub
        sendAnalytics("Company", "VerifyAllAccounts", "")
        Dim lg As New LogFile
        lg.writetolog("entering - VerifyAllAccounts()", False, False)
        Me.Cursor = Cursors.WaitCursor
        Dim da As New AppDataHelper
        Try
            da.openDatabase("")
            ' Only account rows whose aname is the empty string are removed; a row with any name,
            ' even a single space, is kept.
            da.nativeInsertUpdateDelete("DELETE FROM account_detail WHERE aname=''", False, Nothing, False)
            MsgBox(convertToSecondryLanguage("1293"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        Catch ex As Exception
            ' Failures are logged and reported, not rethrown, so the Finally block still closes
            ' the database and resets the cursor.
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            da.closeDatabase()
            Me.Cursor = Cursors.Default
        End Try
        lg.writetolog("exiting - VerifyAllAccounts()", False, False)
    End Sub

    ''' <summary>
    ''' Fills the shared cloud-sync message strings from translation keys, joining several sentences
    ''' with line breaks into one message. The two "not working" messages share their first sentence
    ''' and differ only in the closing warning.
    ''' </summary>
    Private Sub loadLanguageForGlobalVariables()
        _auto_sync_dropbox_not_installed = convertToSecondryLanguage("book_keeper_uses_dropbox_to_sync_company_across_devices") & vbCrLf & convertToSecondryLanguage("you_need_to_install_dropbox_first_to_enable_syncing") & vbCrLf & convertToSecondryLanguage("download_it_now")
        _auto_sync_dropbox_not_linked = convertToSecondryLanguage("to_sync_your_company_you_need_to_first_link_book_keeper_with_dropbox_account")
        _auto_sync_dropbox_already_linked_enable_sync = convertToSecondryLanguage("book_keeper_is_linked_to_your_dropbox_account")
        _auto_sync_dropbox_enable_syncing = convertToSecondryLanguage("to_start_syncing_this_company_click_enable_sync")
        _auto_sync_dropbox_disable_syncing = convertToSecondryLanguage("your_company_is_syncing_across_devices_via_dropbox") & vbCrLf & convertToSecondryLanguage("to_stop_syncing_this_company_click_disable_sync")
        _auto_sync_use_same_dropbox_account = convertToSecondryLanguage("use_the_same_dropbox_account_that_you_used_while_installing_dropbox_on_this_device")
        _auto_sync_link_doesnt_work = convertToSecondryLanguage("if_you_are_unable_to_sign_in_click_here_to_open_in_internet_explorer")
        _auto_sync_either_dropbox_or_internet_not_working = convertToSecondryLanguage("you_have_enabled_syncing_for_this_company_but_either_internet_is_off_or_dropbox_is_not_running") & vbCrLf & vbCrLf & convertToSecondryLanguage("if_you_continue_working_it_wont_sync_across_devices_also_ you_might_lose_your_data")
        _auto_sync_either_dropbox_or_internet_not_working_user = convertToSecondryLanguage("you_have_enabled_syncing_for_this_company_but_either_internet_is_off_or_dropbox_is_not_running") & vbCrLf & vbCrLf & convertToSecondryLanguage("if_you_continue_working_it_wont_sync_across_devices_until_sync_is_restored")
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim rp As New AppReports
        rp.displayInIE("https://www.facebook.com/example.vendor.page")
    End Sub

    Private Sub LoadLanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLanguageToolStripMenuItem.Click
        Dim dt As New DataTable
        ' The empty table is filled by uploadHashMapUsingJson; the selector is shown only if at
        ' least one row comes back.
        uploadHashMapUsingJson(dt, True)
        If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
            ' The rows are handed to the selector's default instance before ShowDialog so they are
            ' present when it opens.
            frmLanguageSelector.dt = dt
            frmLanguageSelector.ShowDialog(Me)
        End If
    End Sub

    Private Sub pushCurrentCompanyToBKWeb(dbFileName As String)
        ' Nothing is uploaded unless the saved web connection status is on and a file name was
        ' passed in.
        If My.Settings.BkWebConnectionStatus = True Then
            If dbFileName = "" Then Exit Sub
            Dim sendEmailLog = ""
            ' The upload writes its response log to a fixed file in the app's documents folder.
            sendEmailLog = IO.Path.Combine(myDocumentBKPath, "sendEmailResponseLog.txt")
            ' The form-level fname is what gets uploaded, not the dbFileName argument, which is
            ' only checked for being empty.
            uploadDbForBookkeeperWeb(fname, sendEmailLog, True)
        End If
    End Sub

    Private Sub VerifyTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyTransactionsToolStripMenuItem.Click
        If fname = "" Then Exit Sub
        If Not LicenseVerified Then Exit Sub
        If Not AppUserPermissions.isAdmin Then Exit Sub
        sendAnalytics("Company", "VerifyAllTransactions", "")

        Dim lg As New LogFile
        lg.writetolog("entering - VerifyAllTransactions()", False, False)
        Me.Cursor = Cursors.WaitCursor
        ' ok chains the deletes: once one returns False, every later statement is skipped.
        Dim ok As Boolean = True
        Dim da As New AppDataHelper
        Try
            da.openDatabase("")
            ' The Using block disposes the transaction; when ok is False, Commit is never reached
            ' and ADO.NET rolls back on dispose.
            Using myCustomTrans = da.con.BeginTransaction
                ' The rows tied to a voucher by v_id are removed first where that v_id no longer
                ' exists in vouchers.
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM vouchers_all WHERE v_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM combined_vouchers WHERE v_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM voucher_tax WHERE voucher_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)

                ' The bill and bill_receipt_payment deletes add a text comparison against '0', so
                ' only orphans whose id sorts above '0' go; rows at '0' or below are kept.
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM bill WHERE v_id NOT IN (SELECT v_id FROM vouchers) AND v_id > '0'", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM bill_receipt_payment WHERE r_p_v_id NOT IN (SELECT v_id FROM vouchers) AND r_p_v_id > '0'", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM bill_receipt_payment WHERE b_v_id NOT IN (SELECT v_id FROM vouchers) AND b_v_id > '0'", False, Nothing, False)

                ' Rows with v_id '-1' are never deleted here. A sales row with v_id '-1' survives
                ' even though no voucher has that id.
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM sales WHERE v_id NOT IN (SELECT v_id FROM vouchers) AND v_id <> '-1'", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM purchases WHERE v_id NOT IN (SELECT v_id FROM vouchers) AND v_id <> '-1'", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM service_sales WHERE v_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)

                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM recurring_vouchers WHERE v_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM salaryTransaction WHERE s_v_id NOT IN (SELECT v_id FROM vouchers)", False, Nothing, False)

                ' Order items and taxes are checked against po_so_vouchers, not vouchers.
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM po_so_item WHERE v_id NOT IN (SELECT v_id FROM po_so_vouchers)", False, Nothing, False)
                If ok Then ok = da.nativeInsertUpdateDelete("DELETE FROM po_so_tax WHERE v_id NOT IN (SELECT v_id FROM po_so_vouchers)", False, Nothing, False)
                If ok = True Then
                    myCustomTrans.Commit()
                End If
            End Using
            ' The success message appears only when every delete returned True; a False result
            ' shows nothing.
            If ok Then MsgBox(convertToSecondryLanguage("1556"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        Catch ex As Exception
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            da.closeDatabase()
            Me.Cursor = Cursors.Default
        End Try
        lg.writetolog("exiting - VerifyAllTransactions()", False, False)
    End Sub

    Private Sub ChequeManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChequeManagerToolStripMenuItem.Click
        sendAnalytics("Tools", "Cheque Manager", "")
        If fname = "" Then Exit Sub
        If Not LicenseVerified Then Exit Sub
        frmChequeManager.ShowDialog(Me)
    End Sub
    Private Sub AutomaticWhatsAppToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AutomaticWhatsAppToolStripMenuItem.Click
        AutomaticWhatsAppToolStripMenuItem.Checked = Not AutomaticWhatsAppToolStripMenuItem.Checked
    End Sub
    Private Sub GetUnrelatedTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetUnrelatedTransactionsToolStripMenuItem.Click
        If fname = "" Then Exit Sub
        If Not LicenseVerified Then Exit Sub
        If Not AppUserPermissions.isAdmin Then Exit Sub
        sendAnalytics("Company", "GetUnrelatedTransactions", "")

        Dim lg As New LogFile
        lg.writetolog("entering - GetUnrelatedTransactions()", False, False)
        Me.Cursor = Cursors.WaitCursor
        Dim ok As Boolean = True
        Dim da As New AppDataHelper
        Try
            da.openDatabase("")
            ' The reader is filled by selectFromDatabase through its argument; the read loop runs
            ' only if that call reported success.
            Dim datareader As System.Data.SQLite.SQLiteDataReader = Nothing
            ' Matches vouchers dated before the company's fin_yr or after today, with today
            ' converted to the stored date format. Both ends of BETWEEN are inclusive, so a
            ' voucher dated exactly on fin_yr or today is not listed.
            If ok Then ok = da.selectFromDatabase("SELECT v_id,vch_no, v_type, date, debit, credit, amount FROM vouchers WHERE NOT date BETWEEN (SELECT fin_yr FROM company) AND '" & da.convertDateFromDisplayToSqliteFormat(Date.Now) & "'", datareader, Nothing)
            Dim Result = ""
            If ok Then
                While (datareader.Read())
                    ' Each row starts with a line break and ends with a trailing " | ", so placing
                    ' the header in front gives a header line followed by one line per voucher.
                    Result = Result & vbCrLf
                    Result = Result & datareader.Item("v_id").ToString() & " | "
                    Result = Result & datareader.Item("vch_no").ToString() & " | "
                    Result = Result & datareader.Item("v_type").ToString() & " | "
                    Result = Result & datareader.Item("date").ToString() & " | "
                    Result = Result & datareader.Item("debit").ToString() & " | "
                    Result = Result & datareader.Item("credit").ToString() & " | "
                    Result = Result & datareader.Item("amount").ToString() & " | "
                End While
            End If
            ' With no matching vouchers Result stays empty and no file is written.
            If Result <> "" Then
                Dim header = "v_id | vch_no | v_type | date | debit | credit | amount | "
                Result = header & Result
                Dim sw As System.IO.StreamWriter
                ' Opened in append mode, so each run adds a dated block to the same log instead of
                ' replacing it.
                sw = New System.IO.StreamWriter(IO.Path.Combine(myDocumentBKPath, "Invalid_Transactions.log"), True)
                sw.WriteLine(Now.ToLongDateString & vbCrLf & Result)
                sw.Close()
            End If
        Catch ex As Exception
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            da.closeDatabase()
            Me.Cursor = Cursors.Default
        End Try
        lg.writetolog("exiting - GetUnrelatedTransactions()", False, False)
    End Sub


    ''' <summary>
    ''' Plain data holders with public string fields and no behaviour of their own.
    ''' </summary>
    Public Structure reportInputs
        Public variableName As String
        Public msg As String
    End Structure
    Public Structure reportTableInputs
        Public variableName As String
        Public align As String
        Public type As String
    End Structure
    Public Structure addOnInfo
        Public addOnName As String
        Public addOnDesc As String
        Public addOnAuthorName As String
        Public addOnAuthorEmail As String
        Public addOnAuthorPhone As String
        Public addOnFileNameWithPath As String
        Public addOnType As String
    End Structure

    Private Sub panelSidebar_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelSidebar.VisibleChanged
    End Sub

    Private Sub pbBookDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbBookDemo.Click
        Dim rp As New AppReports
        ' Yes sends the demo request through a chat message in the web browser form; No opens the
        ' demo page instead.
        Dim msg = MsgBox("Would you like to schedule a demo via WhatsApp?" & vbCrLf & "(Click Yes - If you are using WhatsApp Web)" & vbCrLf & "Otherwise click  No", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("proceed") & "?")
        If msg = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' The phone number, message and send flag are set on the default instance before
            ' ShowDialog so they are in place when it opens.
            frmWebBrowser.phno = "+15555550100"
            frmWebBrowser.messageToSend = "I want to see demo of Book Keeper Windows."
            frmWebBrowser.isSendWhatsApp = True
            frmWebBrowser.ShowDialog()
            Me.Cursor = Cursors.Default
        Else
            rp.displayInIE("https://vendor.example/schedule-demo/")
        End If
    End Sub

    Private Sub FetchCompanyFromBKWebToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FetchCompanyFromBKWebToolStripMenuItem.Click

        ' Both fetch handlers pass the company's file name without its extension; this one passes
        ' True as the second argument, the toolbar one False.
        If isBKWebModeEnabled = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(fname), True)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AllowUserToEditSubscriptionEmailIdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllowUserToEditSubscriptionEmailIdToolStripMenuItem.Click
        ' Unlocks the subscription user name box, which is otherwise disabled, and moves focus to
        ' it.
        txtSubscriptionUsername.Enabled = True
        txtSubscriptionUsername.Focus()
    End Sub

    Private Sub toolStripBookKeeperWebFetch_Click(sender As System.Object, e As System.EventArgs) Handles toolStripBookKeeperWebFetch.Click
        If isBKWebModeEnabled = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(fname), False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripComboBoxSyncFrequency_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripComboBoxSyncFrequency.SelectedIndexChanged
        ' Only index 1 stores True; any other index, including -1 with nothing selected, stores
        ' False. The setting is saved at once.
        If ToolStripComboBoxSyncFrequency.SelectedIndex = 1 Then
            My.Settings.sync_frequency = True
        Else
            My.Settings.sync_frequency = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub ToolStripButtonNewUpdateAvailable_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonNewUpdateAvailable.Click
        Dim frm As New frmBetaSoftwareProgram()
        frm.isBeta = False
        frm.Text = "book_keeper_update"
        ' OK from the update dialog calls the exit handler with the same sender and event
        ' arguments.
        If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            CtrlQExitToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStripButtonBK_Offer_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonBK_Offer.Click
        Dim rp As New AppReports
        ' An empty offer URL makes the button do nothing.
        If BK_Offer_URL <> "" Then
            rp.displayInIE(BK_Offer_URL)
        Else
        End If

    End Sub
End Class
