' Event handlers of the main menu form that filter the unit-of-measure, service and inventory
' grids, work the service list, drive the subscription login panel, and run the quick-menu,
' toolbar, report, help, auto-backup and database-repair commands. Many actions first check that a
' company file is open (fname not empty) and that LicenseVerified is set. They then hand off to a
' modal dialog, to frmTransactionTypeMenu, or to processMainMenuClickEvent or
' processReportClickEvent with a panel name or menu caption. Report items pass their own Text, so
' renaming a caption changes what the dispatcher receives. Several handlers end by calling
' OpenCompanyFromDropboxToolStripMenuItem_Click with Nothing for both arguments after panels or
' the company file change.
Imports Newtonsoft.Json
Imports WindowsApplication1.BKSharedFunctions
Imports System.IO
Imports WindowsApplication1.BKCommonTDS
Imports System.Data.SQLite
Imports System.Data.Common
Partial Public Class frmNewMainMenu
    Inherits Form

    ' ========================== User Interface functions start ====================================

    Private Sub txtSearchUnitOfMeasure_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchUnitOfMeasure.TextChanged
        ' Shows a row when the search text occurs, case-insensitively, in its first or second
        ' cell, and hides it otherwise. InStr returns the 1-based position or 0 when the text is
        ' absent, and it returns 1 for an empty search string, so clearing the box shows every row
        ' again.
        Dim i As Integer
        For i = 0 To dgUnitOfMeasure.Rows().Count - 1

            If InStr(dgUnitOfMeasure.Rows(i).Cells(0).Value.ToString.ToLower, txtSearchUnitOfMeasure.Text.ToLower) <> 0 OrElse InStr(dgUnitOfMeasure.Rows(i).Cells(1).Value.ToString.ToLower, txtSearchUnitOfMeasure.Text.ToLower) <> 0 Then
                dgUnitOfMeasure.Rows(i).Visible = True
            Else
                dgUnitOfMeasure.Rows(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Yellow while the inventory search box has focus and white once focus leaves, so the active
    ''' search box stands out.
    ''' </summary>
    Private Sub txtSearchInventoryItem_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchInventoryItem.GotFocus
        txtSearchInventoryItem.BackColor = System.Drawing.Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter moves focus from the search box into the inventory grid so the user can go straight on
    ''' to the results.
    ''' </summary>
    Private Sub txtSearchInventoryItem_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearchInventoryItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            dgInventoryItems.Focus()
        End If
    End Sub

    Private Sub txtSearchInventoryItem_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchInventoryItem.LostFocus
        txtSearchInventoryItem.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub txtSearchInventoryItem_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchInventoryItem.TextChanged
        ' Escapes the text for a DataTable.Select LIKE filter. A "*" becomes "[*]" so it is
        ' matched literally instead of as a wildcard, and each single quote is doubled so it
        ' cannot end the quoted pattern. For example, O'Neil*s becomes O''Neil[*]s.
        Dim searchStr As String = txtSearchInventoryItem.Text.ToString.Replace("*", "[*]").Replace("'", "''")

        ' Without loaded inventory data the buffer is left as it is, but the grid is still
        ' re-rendered below.
        If dtInventoryMainData Is Nothing Then
            ' do nothing
        Else
            If searchStr = "" Then
                ' An empty search points the buffer at the main table itself, not at a copy.
                dtInventoryBufferData = dtInventoryMainData
            Else
                ' Matches the text anywhere in the name, description, SKU or barcode columns. The
                ' count is checked first because CopyToDataTable throws when it is given no rows.
                If dtInventoryMainData.Select("[Item Name] like '%" & searchStr & "%' or [Item Description] like '%" & searchStr & "%' or [SKU] like '%" & searchStr & "%' or [Barcode] like '%" & searchStr & "%'").Length > 0 Then
                    dtInventoryBufferData = dtInventoryMainData.Select("[Item Name] like '%" & searchStr & "%' or [Item Description] like '%" & searchStr & "%' or [SKU] like '%" & searchStr & "%' or [Barcode] like '%" & searchStr & "%'").CopyToDataTable
                Else
                    ' No match gives an empty table with the same columns, so the grid shows no
                    ' rows but keeps its layout.
                    dtInventoryBufferData = dtInventoryMainData.Clone()
                End If
            End If
        End If
        renderdgInventoryGrid()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then moves the company logo file to the Recycle Bin. The file name is
    ''' built from the company name read from the database, so a database failure is logged and the
    ''' path is still built from an empty name.
    ''' </summary>
    Private Sub DeleteCompanyLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If fname <> "" Then
            Try
                Dim companyName As String = ""
                Dim appDB As AppDataHelper = New AppDataHelper
                Try
                    ' The connection is closed in Finally, whether or not reading the name failed.
                    appDB.openDatabase("")
                    companyName = appDB.getCompanyName(False)
                Catch ex As Exception
                    Dim objWriter As LogFile = New LogFile
                    objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    appDB.closeDatabase()
                End Try
                ' The file is myDocumentPath\<company>_logo with no extension, so it must match
                ' the name under which the logo was saved.
                Dim companyLogoFileName As String = myDocumentPath & "\" & companyName & "_logo"

                ' AllDialogs shows the shell's confirmation and progress dialogs. Cancelling
                ' throws OperationCanceledException, which lands in the outer Catch and is logged
                ' without the success message.
                FileIO.FileSystem.DeleteFile(companyLogoFileName, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                MsgBox(convertToSecondryLanguage("1284"), vbInformation, _msgBoxOperationSuccess)

            Catch ex As Exception
                Dim objWriter As LogFile = New LogFile
                objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works like the logo handler above, but removes the &lt;company&gt;_signature file and shows
    ''' its own success message.
    ''' </summary>
    Private Sub DeleteCompanySignatureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If fname <> "" Then
            Try
                Dim companyName As String = ""
                Dim appDB As AppDataHelper = New AppDataHelper
                Try
                    appDB.openDatabase("")
                    companyName = appDB.getCompanyName(False)
                Catch ex As Exception
                    Dim objWriter As LogFile = New LogFile
                    objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    appDB.closeDatabase()
                End Try
                Dim companyLogoFileName As String = myDocumentPath & "\" & companyName & "_signature"


                FileIO.FileSystem.DeleteFile(companyLogoFileName, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                MsgBox(convertToSecondryLanguage("1285"), vbInformation, _msgBoxOperationSuccess)

            Catch ex As Exception
                Dim objWriter As LogFile = New LogFile
                objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
    End Sub

    Public Sub AgedPayableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgedPayableToolStripMenuItem.Click
        processReportClickEvent(AgedPayableToolStripMenuItem.Text)
    End Sub

    Public Sub AgedReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgedReceivableToolStripMenuItem.Click
        processReportClickEvent(AgedReceivableToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' These toggles only flip the check mark and change nothing else here. Code that acts on the
    ''' setting reads Checked.
    ''' </summary>
    Private Sub InvoiceNoInReceiptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoiceNoInReceiptToolStripMenuItem.Click
        InvoiceNoInReceiptToolStripMenuItem.Checked = Not InvoiceNoInReceiptToolStripMenuItem.Checked
    End Sub

    Private Sub DebuggingModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebuggingModeToolStripMenuItem.Click
        DebuggingModeToolStripMenuItem.Checked = Not DebuggingModeToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Hides the other panels and shows the subscription login panel. A pending new-company dialog
    ''' flag is cleared so that it does not reappear.
    ''' </summary>
    Public Sub SubscriptionLoginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubscriptionLoginToolStripMenuItem.Click
        sendAnalytics("Settings", "SubscriptionLogin", "")
        hideAllPanelsExceptMenu()
        If showNewDialogForOpenCompany Then
            showNewDialogForOpenCompany = False
        End If

        panelSubscriptionLogin.Visible = True
        ' In web mode with a saved login email, the username is filled in and locked. In web mode
        ' without a saved email, the box keeps whatever Enabled state it had.
        If isBKWebModeEnabled Then
            If My.Settings.loginEmail <> "" Then
                txtSubscriptionUsername.Text = My.Settings.loginEmail
                txtSubscriptionUsername.Enabled = False
            End If
        Else
            txtSubscriptionUsername.Enabled = True
        End If

        currentPanelName = "subscription"
        txtSubscriptionUsername.Focus()

        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdLoginPanelCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoginPanelCancelButton.Click
        hideAllPanelsExceptMenu()
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Logs in with the trimmed username and password. On success it hides the panels and calls
    ''' processCtrlQAction(0, True).
    ''' </summary>
    Private Sub cmdLoginPanelSubscriptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoginPanelSubscriptionButton.Click
        sendAnalytics("SubscriptionPanel", "SubscriptionLogin", "")

        Me.Cursor = Cursors.WaitCursor

        Dim bk_CloudService As AppAPIs.ConnectServerAPIs = New AppAPIs.ConnectServerAPIs
        bk_CloudService.APP_LOGIN_ID = Trim(txtSubscriptionUsername.Text)
        bk_CloudService.APP_LOGIN_PASSWORD = Trim(txtSubscriptionPassword.Text)
        Dim loginErrorMessage As String = ""

        ' loginErrorMessage is read after the call to decide whether the account needs its licence
        ' details filled in.
        If bk_CloudService.loginToServer(False, loginErrorMessage) Then
            hideAllPanelsExceptMenu()
            processCtrlQAction(0, True)
        Else
            ' Only this exact message text starts the licence-details path. Any other failure
            ' leaves the panel open with no message shown here.
            If loginErrorMessage = "Please update your details" Then
                ' After the licence dialog, the login ID is stored, the details are sent, and the
                ' same credentials are used to log in again. The welcome mail and the panel change
                ' happen only when both of these steps succeed.
                If frmLicenceInfo.ShowDialog Then
                    _lic_loginUserId = bk_CloudService.APP_LOGIN_ID

                    If bk_CloudService.sendLicenseInfo Then
                        If bk_CloudService.loginToServer(False, loginErrorMessage) Then
                            ' The expiry date is formatted with the pattern chosen in the
                            ' date-format combo, and the plan is always sent as "Yearly".
                            bk_CloudService.sendWelcomeMail(_lic_email, _lic_loginUserId, _lic_contactNumber, _lic_compName, _lic_taxNo, VisibleExpiryDate.ToString(cmbDateFormat.Text), "Yearly")
                            hideAllPanelsExceptMenu()
                            processCtrlQAction(0, True)
                        End If

                    End If

                End If
            End If
        End If

        ' The cursor is reset and the open-company handler runs on every path that does not throw.
        Me.Cursor = Cursors.Default
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the password-reset web page through AppReports.displayInIE.
    ''' </summary>
    Private Sub lblForgotPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblForgotPassword.LinkClicked
        Dim rpt As AppReports = New AppReports
        rpt.displayInIE("http://vendor.example/forgot-password/")
    End Sub

    ''' <summary>
    ''' The duplicate dialog opens only when a company file is open and the licence is verified.
    ''' Otherwise the click only records analytics.
    ''' </summary>
    Private Sub CreateDuplicateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateDuplicateToolStripMenuItem.Click
        sendAnalytics("Company", "DuplicateCompany", "")

        If fname = "" Then
            'do nothing
        Else
            If LicenseVerified Then
                frmCreateDuplicateCompany.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same open-company and licence checks as the duplicate command before showing the
    ''' split dialog.
    ''' </summary>
    Private Sub SplitCompanyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitCompanyDataToolStripMenuItem.Click
        sendAnalytics("Company", "SplitCompany", "")

        If fname = "" Then
            'do nothing
        Else
            If LicenseVerified Then
                frmSplitCompany.ShowDialog(Me)
            End If
        End If
    End Sub


#Region "txtSearchService"
    ''' <summary>
    ''' The service list is reloaded after the dialog closes, whatever result it returned.
    ''' </summary>
    Private Sub cmdAddService_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ToolStripButton8.Click
        sendAnalytics("ServicePanel", "AddService", "")

        frmCreateService.ShowDialog(Me)
        processMainMenuClickEvent("Service")
    End Sub

    Private Sub dgService_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgService.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored. Clicks on data rows also do
        ' nothing further here.
        If e.RowIndex = -1 Then
            Return
        End If
    End Sub

    Private Sub dgService_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgService.KeyDown

        ' With no current row there is nothing to edit or delete, so the key is not processed at
        ' all, Escape included.
        If IsNothing(dgService.CurrentRow) Then
            'leave it
            Exit Sub
        End If
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter opens the service dialog for the selected row's first cell. The list is
                ' reloaded only when the dialog returns OK.
                frmCreateService.oldServiceName = dgService.SelectedRows(0).Cells(0).Value
                If frmCreateService.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    processMainMenuClickEvent("Service")
                End If
                ' Marking the key as handled stops the grid's default Enter action, which would
                ' move to the next row.
                e.Handled = True
            ElseIf e.KeyCode = Keys.Delete Then
                ' Delete calls the dialog's delete handler directly, without showing the dialog,
                ' and then reloads the list.
                frmCreateService.oldServiceName = dgService.SelectedRows(0).Cells(0).Value
                frmCreateService.cmdDeleteService_Click(sender, e)
                processMainMenuClickEvent("Service")
            End If
        Catch ex As Exception
            Dim objWriter As LogFile = New LogFile
            objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try

        ' to close dialog box on escape key
        checkIfEscapeKeyPressed(e.KeyCode)
    End Sub

    Private Sub dgService_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgService.CellContentClick

    End Sub

    ''' <summary>
    ''' Same focus colouring and Enter-to-grid behaviour as the inventory search box.
    ''' </summary>
    Private Sub txtSearchService_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchService.GotFocus
        txtSearchService.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub txtSearchService_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearchService.KeyDown
        If e.KeyCode = Keys.Enter Then
            dgService.Focus()
        End If
    End Sub

    Private Sub txtSearchService_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchService.LostFocus
        txtSearchService.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same filtering as the unit-of-measure search, so first-cell or second-cell matches stay
    ''' visible and an empty box shows all rows.
    ''' </summary>
    Private Sub txtSearchService_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchService.TextChanged
        Dim i As Integer
        For i = 0 To dgService.Rows().Count - 1

            If InStr(dgService.Rows(i).Cells(0).Value.ToString.ToLower, txtSearchService.Text.ToLower) <> 0 OrElse InStr(dgService.Rows(i).Cells(1).Value.ToString.ToLower, txtSearchService.Text.ToLower) <> 0 Then
                dgService.Rows(i).Visible = True
            Else
                dgService.Rows(i).Visible = False
            End If
        Next
    End Sub

    Private Sub cmdRefreshService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshService.Click
        processMainMenuClickEvent("Service")
    End Sub

    ''' <summary>
    ''' Menu items that forward to the matching button handler or focus the matching search box, so
    ''' the menu and the buttons share one code path.
    ''' </summary>
    Private Sub AddServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdAddService_Click(sender, e)
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdRefreshService_Click(sender, e)
    End Sub

    Private Sub SearchServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtSearchService.Focus()
    End Sub

    Private Sub AddUnitOfMeasureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdAddUnitOfMeasure_Click(sender, e)
    End Sub

    Private Sub RefreshToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdRefreshUnitOfMeasure_Click(sender, e)
    End Sub

    Private Sub SearchUnitOfMeasureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        txtSearchUnitOfMeasure.Focus()
    End Sub
#End Region

    Private Sub dgMenu_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMenu.CellContentClick

    End Sub

    Public Sub CustomersSuppliersListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomersSuppliersListToolStripMenuItem.Click
        processReportClickEvent(CustomersSuppliersListToolStripMenuItem.Text)
    End Sub

#Region "Quick Menu"
    ''' <summary>
    ''' Highlights the most recently used transaction button. All thirteen listed toolbar buttons
    ''' are reset to 9-point regular, then the given control is set to 9-point bold. New fonts are
    ''' built from the given control's font family.
    ''' </summary>
    Private Sub refreshRightSideToolbar(ByVal control As ToolStripDropDownButton)
        Dim newFont1 As Font = New Font(control.Font.FontFamily, 9, FontStyle.Regular)

        toolbarExpense.Font = newFont1
        toolbarIncome.Font = newFont1
        toolbarContra.Font = newFont1
        toolbarPaymentToSupplier.Font = newFont1
        toolbarReceiptFromCustomer.Font = newFont1
        toolbarJournal.Font = newFont1

        toolbarSales.Font = newFont1
        toolbarPurchase.Font = newFont1
        toolbarPurchaseOrder.Font = newFont1
        toolbarEstimate.Font = newFont1

        toolbarMfgJournal.Font = newFont1
        toolbarSR.Font = newFont1
        toolbarPR.Font = newFont1


        Dim newFont2 As Font = New Font(control.Font.FontFamily, 9, FontStyle.Bold)

        control.Font = newFont2
    End Sub

    ''' <summary>
    ''' A license check and an open-company check guard the call into frmTransactionTypeMenu. The
    ''' toolbar highlight is still applied when either check fails.
    ''' </summary>
    Private Sub RecordExpenseQuickMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecordExpenseQuickMenu.Click, toolbarCreateExpense.Click

        sendAnalytics("ShortcutPanel", "Expense", "Create")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmTransactionTypeMenu.createExpense(sender, e)
            End If
        End If

        refreshRightSideToolbar(toolbarExpense)
    End Sub

    Private Sub RecordIncomeQuickMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecordIncomeQuickMenu.Click, toolbarCreateIncome.Click
        sendAnalytics("ShortcutPanel", "Income", "Create")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmTransactionTypeMenu.createIncome(sender, e)
            End If
        End If

        refreshRightSideToolbar(toolbarIncome)
    End Sub

    ''' <summary>
    ''' The invoice shortcut highlights toolbarSales, and the purchase shortcut below highlights
    ''' toolbarPurchase.
    ''' </summary>
    Private Sub RecordsGoodsInvoiceToolStripMenuItemQuickMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordsGoodsInvoiceToolStripMenuItemQuickMenu.Click, toolbarCreateInvoice.Click
        sendAnalytics("ShortcutPanel", "Invoice", "Create")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmTransactionTypeMenu.recordGoodsInvoice_Invoice(sender, e)
            End If
        End If

        refreshRightSideToolbar(toolbarSales)
    End Sub

    Private Sub RecordsGoodsPurchasedQuickMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordsGoodsPurchasedQuickMenu.Click, toolbarCreatePurchase.Click
        sendAnalytics("ShortcutPanel", "Purchase", "Create")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmTransactionTypeMenu.recordPurchaseOfGoods_purchase(sender, e)
            End If
        End If

        refreshRightSideToolbar(toolbarPurchase)
    End Sub

    ''' <summary>
    ''' Shortcuts that only navigate or open a dialog, guarded by the same license and open-company
    ''' checks. They do not change the toolbar highlight.
    ''' </summary>
    Private Sub ViewAllTransactionsQuickMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewAllTransactionsQuickMenu.Click
        sendAnalytics("ShortcutPanel", "ViewAllTransactions", "")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmTransactionTypeMenu.viewAllTransactions(sender, e)
            End If
        End If
    End Sub

    Private Sub ViewInventoryItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewInventoryItemsToolStripMenuItem.Click
        sendAnalytics("ShortcutPanel", "ViewAllTransactions", "")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                processMainMenuClickEvent("Inventory Item")
            End If
        End If
    End Sub

    Private Sub ViewAllAccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllAccountsToolStripMenuItem.Click
        sendAnalytics("ShortcutPanel", "InventoryItem", "")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                processMainMenuClickEvent("All Accounts")
            End If
        End If
    End Sub

    Public Sub ManageCategorySubcategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageCategorySubcategoryToolStripMenuItem.Click
        sendAnalytics("ShortcutPanel", "CategorySubcategory", "")

        If LicenseVerified Then
            If fname = "" Then
                'do nothing
            Else
                frmItemCategorySubcategory.ShowDialog(Me)
            End If
        End If
    End Sub
#End Region

#Region "Advanced Reports"
    Public Sub RatioAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RatioAnalysisToolStripMenuItem.Click
        processReportClickEvent(RatioAnalysisToolStripMenuItem.Text)
    End Sub
#End Region

    ''' <summary>
    ''' Copies the open company file into the backup folder when auto backup is checked and a
    ''' company is open. Any failure is ignored, so no balloon is shown.
    ''' </summary>
    Private Sub backup()
        If EnableAutoBackupToolStripMenuItem.Checked Then

            If fname <> "" Then
                Try
                    Dim backupFilePath As String = ""

                    ' The file name is the company file's base name followed by day, month, year,
                    ' hour and minute without zero padding. For example, acme.db copied on day 5
                    ' of month 3 at 14:07 gives acme_5_3_<year>_14_7.db_BookKeeper_Backup, so two
                    ' backups within the same minute get the same name.
                    backupFilePath = myDocumentBackupPath & "\" & Path.GetFileNameWithoutExtension(fname) & "_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "_" & Now.Hour & "_" & Now.Minute & ".db_BookKeeper_Backup"
                    FileSystem.FileCopy(fname, backupFilePath)

                    ' The balloon is shown only when taskbar notifications are enabled, and it is
                    ' requested with a 500 ms timeout.
                    If ShowNotificationInTaskbarToolStripMenuItem.Checked Then
                        NotifyIcon1.ShowBalloonTip(500, "Book Keeper Backup", "Backup Successful.", ToolTipIcon.Info)
                    End If

                Catch ex As Exception

                End Try

            End If
        End If
    End Sub

    Public Sub IntroductionToBookKeeperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim appReport As AppReports = New AppReports
        appReport.displayInIE("https://www.youtube.com/watch?v=BONVWfjnnhA")
    End Sub

#Region "My Account Menu"
    Private Sub HelpUsImproveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpUsImproveToolStripMenuItem.Click
        HelpUsImproveToolStripMenuItem.Checked = Not HelpUsImproveToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Only flips the check mark. backup() reads it before copying anything.
    ''' </summary>
    Private Sub EnableAutoBackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableAutoBackupToolStripMenuItem.Click
        EnableAutoBackupToolStripMenuItem.Checked = Not EnableAutoBackupToolStripMenuItem.Checked
    End Sub

    Private Sub mandatePalceOfSupplyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mandatePalceOfSupplyToolStripMenuItem.Click
        mandatePalceOfSupplyToolStripMenuItem.Checked = Not mandatePalceOfSupplyToolStripMenuItem.Checked
    End Sub
#End Region

#Region "Toolbar"
    ''' <summary>
    ''' Toolbar labels that forward to the matching quick-menu handlers, so they get the same
    ''' license and open-company checks.
    ''' </summary>
    Private Sub ToolStripLabel13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles toolbarViewAllTransactions.Click
        ViewAllTransactionsQuickMenu_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewInventoryItemsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ViewAllAccountsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripLabel17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel17.Click
        ManageCategorySubcategoryToolStripMenuItem_Click(sender, e)
    End Sub
#End Region

    Public Sub CashFlowStatementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashFlowStatementToolStripMenuItem.Click
        processReportClickEvent(CashFlowStatementToolStripMenuItem.Text)
    End Sub

#Region "Reports"
    Public Sub BillsPayableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsPayableToolStripMenuItem.Click
        processReportClickEvent(BillsPayableToolStripMenuItem.Text)
    End Sub

    Public Sub BillsReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsReceivableToolStripMenuItem.Click
        processReportClickEvent(BillsReceivableToolStripMenuItem.Text)
    End Sub
#End Region

#Region "Tools"
    Private Sub FixDbFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FixDbFileToolStripMenuItem.Click
        Dim errorFree As Boolean = False

        If fname = "" Then
            'leave it
        Else
            If LicenseVerified Then
                If AppUserPermissions.isAdmin Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter does not start
                    ' the repair.
                    Dim ans As MsgBoxResult = MsgBox(convertToSecondryLanguage("1286"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, convertToSecondryLanguage("1287"))

                    If ans = MsgBoxResult.No Then
                        ' Answering No leaves at once and skips the open-company call at the end,
                        ' which every other path reaches.
                        Exit Sub
                    End If

                    sendAnalytics("Company", "FixBalanceIssue", "")

                    Dim objWriter As LogFile = New LogFile
                    objWriter.writetolog("entering - fixBalanceIssue()", False, False)

                    NotifyIcon1.ShowBalloonTip(2000, "Book Keeper", "Optimizing", ToolTipIcon.Info)

                    Me.Cursor = Cursors.WaitCursor
                    Dim appDB As AppDataHelper = New AppDataHelper

                    Try
                        errorFree = appDB.pragmaFix(fname, True)

                        closeCompany(True, False)

                    Catch ex As Exception
                        objWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try

                    ' This balloon is shown whether or not the block above caught an exception.
                    NotifyIcon1.ShowBalloonTip(1000, "Book Keeper", "Company File is now optimized.", ToolTipIcon.Info)

                    objWriter.writetolog("exiting - fixBalanceIssue()", False, False)
                End If
            End If
        End If

        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub AmountInWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountInWordsToolStripMenuItem.Click
        AmountInWordsToolStripMenuItem.Checked = Not AmountInWordsToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Opens the help file at a topic chosen by the first visible panel, checked in this order:
    ''' inventory, reports, service, unit of measure, charts. If none of these is visible, the help
    ''' file opens at its default page.
    ''' </summary>
    Public Sub UserManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sendAnalytics("Help", "UserManual", "")

        If panelInventoryItems.Visible = True Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195800")
        ElseIf panelReports.Visible = True Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195813")
        ElseIf panelService.Visible = True Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195809")
        ElseIf panelUnitOfMeasure.Visible = True Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195805")
        ElseIf charts.Visible = True Then
            Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195773")
        Else
            Help.ShowHelp(Me, "BookKeeperHelp.chm")
        End If
    End Sub

    ''' <summary>
    ''' Starting a mailto: URI opens the default mail client with a new message to support. Any
    ''' failure, such as no mail client being registered, is silently ignored.
    ''' </summary>
    Public Sub SupportbookkeeperappnetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportbookkeeperappnetToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(String.Format("mailto:{0}", "support@vendor.example"))
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Banking"
    ''' <summary>
    ''' Reconciliation opens only when a company file is open and the licence is verified.
    ''' </summary>
    Public Sub BankReconcilationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankReconcilationToolStripMenuItem.Click
        sendAnalytics("Tools", "BankReconcilation", "")

        If fname = "" Then
            'do nothing
        Else
            If LicenseVerified Then
                frmReconcile.ShowDialog(Me)
            End If
        End If
    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' Records analytics, then opens the universal search dialog through showSearchDialog.
    ''' </summary>
    Public Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        sendAnalytics("Home", "UniversalSearch", "")
        showSearchDialog()
    End Sub
#End Region

#Region "FAQs"
    ''' <summary>
    ''' Both contact items open vendor web pages through AppReports.displayInIE.
    ''' </summary>
    Public Sub HttpsbookkeeperappnetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HttpsbookkeeperappnetToolStripMenuItem.Click
        Dim appReport As AppReports = New AppReports
        appReport.displayInIE("https://vendor.example/")
    End Sub
#End Region
#Region "Contact Us"
    Public Sub contactusphone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contactusphone.Click
        Dim appReport As AppReports = New AppReports
        appReport.displayInIE("https://vendor.example/contact-us/")
    End Sub

    ''' <summary>
    ''' The /novice switch starts Windows Remote Assistance as the user asking for help. A failure
    ''' to start msra.exe is logged.
    ''' </summary>
    Private Sub RemoteAssistantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteAssistantToolStripMenuItem.Click
        Try
            ' Windows Remote Assistance, inviting someone to help.
            Process.Start("msra.exe", "/novice")
        Catch ex As Exception
            Dim logTextFile As New LogFile
            logTextFile.writeExceptionToLogFile(ex)
        End Try
    End Sub
#End Region

End Class
