' Event handlers of the main menu form for the report buttons, the tools and settings menus, the
' inventory grid's context menu, background sync polling and add-ons. Each report button passes a
' menu item's text to processReportClickEvent and then reuses cmdDisplayReport_Click, so the
' button and its menu item take the same path. Tool entries mostly log an analytics event and open
' a modal dialog only when fname is non-empty and LicenseVerified is set. Two BackgroundWorkers
' take turns under syncTimer to run the sync check. fetchAllAddOns fills arrAddOnRpt from XML
' files through getAddOnInfo, and addOnStripMenuItem_Click later finds the add-on again by its
' menu text.
Imports System.IO
Imports System.Xml

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form


#Region "REPORTS"

    ''' <summary>
    ''' The menu item's Text is the key that processReportClickEvent uses to choose the report, so
    ''' renaming the item changes what this button selects; the report is then shown through the
    ''' same handler as the display button.
    ''' </summary>
    Private Sub cmdReportsOutstandingReceivable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsOutstandingReceivable.Click
        processReportClickEvent(BillsReceivableToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsDayBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsDayBook.Click
        processReportClickEvent(DayBookToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)

    End Sub

    Private Sub cmdReportsPostDatedVouchers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsPostDatedVouchers.Click
        processReportClickEvent(PostDatedVouchersToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsCashFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsCashFlow.Click
        processReportClickEvent(CashFlowStatementToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub
    
    Private Sub cmdReportsPurchaseRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsPurchaseRegister.Click
        processReportClickEvent(PurchaseRegisterToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsSalesRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsSalesRegister.Click
        processReportClickEvent(SalesRegisterToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsMonthlyBreakdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsMonthlyBreakdown.Click
        processReportClickEvent(MonthlyBreakdownToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsBestCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsBestCustomer.Click
        processReportClickEvent(BestCustomersToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub cmdReportsTopSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportsTopSupplier.Click
        processReportClickEvent(TopSuppliersToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub ImportTransactionsFromExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTransactionsFromExcelToolStripMenuItem.Click
        ' Analytics is sent before the guard, so the event is recorded even when no company is
        ' open and no dialog appears.
        sendAnalytics("Tools", "ImportTransactionsFromExcel", "")
        If fname <> "" AndAlso LicenseVerified Then
            ' importType is set on the shared default form instance before ShowDialog; this
            ' handler passes 0 and the item import passes 2, which picks the import mode inside
            ' that form.
            frmImportTransactions.importType = 0
            frmImportTransactions.ShowDialog(Me)
        End If
    End Sub

    Private Sub cmdGSTReportsGSTR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGSTReportsGSTR4.Click
        processReportClickEvent(GSTR4ToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub


    Private Sub TransactionsSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionsSettingsToolStripMenuItem.Click
        If fname <> "" AndAlso LicenseVerified Then
            ' Settings are reloaded only when the dialog returns OK, so a cancelled dialog leaves
            ' the loaded settings unchanged.
            Dim result As DialogResult = frmTransactionSettings.ShowDialog(Me)
            If (result = Windows.Forms.DialogResult.OK) Then
                loadMySettings(False, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Message Settings > Configure and Email Settings: the message (SMS) or e-mail settings the
    ''' program reads when it sends, set in one grid.
    ''' </summary>
    Private Sub MessageEmailSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigureToolStripMenuItem.Click, EmailSettingsToolStripMenuItem.Click
        ' Both menu items share this handler, and both are closed when no company file is open or
        ' the license is unverified.
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        Dim frm As New frmMessageEmailSettings
        ' The sender's identity chooses the title and the nine setting keys the grid edits; any
        ' sender other than ConfigureToolStripMenuItem falls through to the e-mail set.
        If sender Is ConfigureToolStripMenuItem Then
            ' The title comes from the parent MessageSettingsToolStripMenuItem, not from the
            ' clicked Configure item.
            frm.Text = MessageSettingsToolStripMenuItem.Text
            frm.settingNames = {"MessageApiURL", "MessageAPIKey", "MessageSenderID", "MessageWebsite", "MessageInvoiceTemplate", "MessageReceiptTemplate",
                "MessagePurchaseTemplate", "MessagePaymentTemplate", "MessageOutstandingBalanceTemplate"}
        Else
            frm.Text = EmailSettingsToolStripMenuItem.Text
            frm.settingNames = {"Email_From", "Email_CC", "Email_BCC", "Email_Signature", "Email_InvoiceTemplate", "Email_ReceiptTemplate",
                "Email_DebitNoteTemplate", "Email_CreditNoteTemplate", "Email_LedgerTemplate"}
        End If
        frm.ShowDialog(Me)
    End Sub

    Private Sub SyncWithTallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncWithTallyToolStripMenuItem.Click
        sendAnalytics("Tools", "SyncWithTally", "")
        If fname <> "" AndAlso LicenseVerified Then
            frmSyncWithTallyImport.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' This handler takes FileSystemEventArgs and has no Handles clause, so it is attached
    ''' elsewhere and may run on a watcher thread; the button update therefore goes through
    ''' setImportButtonTextAndColors. Only an admin with the refresh button visible sees the pending
    ''' count.
    ''' </summary>
    Private Sub importFilesWatcher_Changed(source As Object, e As FileSystemEventArgs)
        If toolbarRefreshCompanyNew.Visible = True Then
            If isAdmin Then

                Dim n As Integer = 0
                ' With n = 0 the button goes back to its default shortcut text and neutral
                ' colours; with, for example, n = 3 it reads "3 files pending for import" in white
                ' on crimson.
                n = AppExportImport.importFilesCount()
                If n = 0 Then
                    setImportButtonTextAndColors("Shift+F5: Import User Data", Color.WhiteSmoke, Color.Black)
                Else setImportButtonTextAndColors(n & " files pending for import", Color.Crimson, Color.White)
                End If

            End If
        End If

    End Sub
    Private Sub setImportButtonTextAndColors(text As String, backcolor As Color, forecolor As Color)
        ' Windows Forms controls may only be changed on the thread that created them; when called
        ' from another thread the same three assignments are marshalled with Invoke, which blocks
        ' until the UI thread has run them.
        If Me.InvokeRequired Then
            Me.Invoke(Sub()
                          toolbarRefreshCompanyNew.Text = text
                          toolbarRefreshCompanyNew.BackColor = backcolor
                          toolbarRefreshCompanyNew.ForeColor = forecolor
                      End Sub)
        Else
            toolbarRefreshCompanyNew.Text = text
            toolbarRefreshCompanyNew.BackColor = backcolor
            toolbarRefreshCompanyNew.ForeColor = forecolor
        End If
    End Sub

    Private Sub cmdJSONGSTR3B_Click(sender As System.Object, e As System.EventArgs) Handles cmdJSONGSTR3B.Click
        ' Permission is checked under frmRatioAnalysis's name because the JSON export runs through
        ' cmdRatioAnalsis_Click; with no permission nothing runs and the cursor is left as it was.
        If Not checkPermisions(frmRatioAnalysis.Name, "", "", "", True) Then Return
        Cursor = Cursors.WaitCursor
        ' The return name and the two flags are passed on unchanged; the GSTR-1 handler below
        ' differs only in its name and in passing True as the last flag.
        cmdRatioAnalsis_Click("GSTR-3B", True, False)
        Cursor = Cursors.Default
    End Sub

    Private Sub FAQToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FAQToolStripMenuItem.Click
        Dim localReport As AppReports = New AppReports()
        localReport.displayInIE("https://support.example/hc/en-us")
    End Sub
#End Region


#Region "Inventory Items"

    Private Sub dgInventoryItems_MouseDown(sender As Object, e As MouseEventArgs) Handles dgInventoryItems.MouseDown
        ' The click point is stored only when the grid has rows, so clicking an empty grid keeps
        ' the previous clickLocItem.
        If dgInventoryItems.RowCount > 0 Then clickLocItem = e.Location
    End Sub

    Private Sub EditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem1.Click
        ' Edit, Delete and Create Duplicate fake a key press and reuse dgInventoryItems_KeyDown,
        ' so the context menu and the keyboard share one code path.
        Dim k As New System.Windows.Forms.KeyEventArgs(Keys.Return)
        ' createDuplicate must be set before the key handler opens the item form; it is reset to
        ' False here so that an earlier Create Duplicate does not carry over into a plain edit.
        frmCreateInventoryItem.createDuplicate = False
        dgInventoryItems_KeyDown(sender, k)
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        Dim k As New System.Windows.Forms.KeyEventArgs(Keys.Delete)
        dgInventoryItems_KeyDown(sender, k)
    End Sub

    Private Sub ViewLedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLedgerToolStripMenuItem.Click
        ' A double-click on column 1 of row itemRowIndex is simulated, so the ledger opened is the
        ' one for whatever row itemRowIndex last held.
        Dim doubleClickArgs As New DataGridViewCellEventArgs(1, itemRowIndex)
        dgInventoryItems_CellDoubleClick(sender, doubleClickArgs)
    End Sub

#End Region

    Private Sub DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem.Click
        ' Only the check mark flips here; whatever reads this option reads the Checked state
        ' later.
        DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem.Checked = Not DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem.Checked
    End Sub

    Private Sub cmdSubscriptionPanelBuySubscription_Click(sender As System.Object, e As System.EventArgs) Handles cmdSubscriptionPanelBuySubscription.Click
        frmBuySubscription.ShowDialog(Me)
    End Sub


    Private Sub ImportInventoryFromExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportInventoryFromExcelToolStripMenuItem.Click
        sendAnalytics("Tools", "ImportItemsFromExcel", "")
        If fname <> "" AndAlso LicenseVerified Then
            frmImportTransactions.importType = 2
            frmImportTransactions.ShowDialog(Me)
        End If
    End Sub

    Private Sub mnuSyncIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSyncIcon.Click
        ' Sync is allowed only when the passwords table has a user named admin whose role is
        ' admin; any database error is logged and leaves adminRoleFound False, which leads to the
        ' error message below.
        Dim adh As AppDataHelper = New AppDataHelper
        Dim adminRoleFound As Boolean = False
        If fname <> "" AndAlso LicenseVerified Then
            Try
                adh.openDatabase("")
                Dim roleReader As SQLite.SQLiteDataReader = Nothing
                adh.selectFromDatabase("SELECT role FROM passwords WHERE uname='admin';", roleReader, Nothing)
                If roleReader.Read Then
                    If roleReader("role") = "admin" Then adminRoleFound = True
                End If
            Catch ex As Exception
                Dim logFile As New LogFile
                logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ' The database is closed in Finally, so it is closed whether the role query
                ' succeeds or throws.
                adh.closeDatabase()
            End Try
            If Not adminRoleFound Then
                MsgBox(convertToSecondryLanguage("1289") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1289", NewMainMenu_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Else
                ' A crimson icon means the last check failed, so a warning is shown instead of
                ' syncing; admins and other users get different texts.
                If mnuSyncIcon.BackColor = Drawing.Color.Crimson Then
                    If isAdmin Then
                        MsgBox(_auto_sync_either_dropbox_or_internet_not_working, MsgBoxStyle.Exclamation, "Important")
                    Else
                        MsgBox(_auto_sync_either_dropbox_or_internet_not_working_user, MsgBoxStyle.Exclamation, "Important")
                    End If

                ElseIf mnuSyncIcon.Text = "Starting Sync" Then
                Else SyncAcrossDevicesToolStripMenuItem_Click(sender, e)
                End If

            End If
        End If
        ' This call sits outside every guard above, so it runs on each click, including when no
        ' company is open or the role check failed.
        OpenCompanyFromDropboxToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub syncTimerThread_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles syncTimerThread.DoWork
        checkInternetAndDropboxBoth(True)
    End Sub

    Private Sub syncTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syncTimer.Tick
        ' The two workers take turns: the idle one is started and the other is asked to cancel.
        ' When both are still busy, nothing new starts and updateSyncIcon is called with 2
        ' instead.
        If Not syncTimerThread.IsBusy Then
            ' CancelAsync only sets CancellationPending; the worker stops only if the code it runs
            ' checks that flag.
            If syncTimerThread2.IsBusy Then syncTimerThread2.CancelAsync()
            syncTimerThread.RunWorkerAsync()
        ElseIf Not syncTimerThread2.IsBusy Then
            ' This branch is reached only when syncTimerThread is busy, so this test always holds
            ' and the cancel request is always sent.
            If syncTimerThread.IsBusy Then syncTimerThread.CancelAsync()
            syncTimerThread2.RunWorkerAsync()
        Else
            updateSyncIcon(2, mnuSyncIcon, False, False)
        End If
    End Sub

    Private Sub syncTimerThread2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles syncTimerThread2.DoWork
        checkInternetAndDropboxBoth(True)
    End Sub
    

    Private Sub IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Click
        IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Checked = Not IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Checked
    End Sub


    Private Sub EnvelopePrintingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnvelopePrintingToolStripMenuItem.Click
        sendAnalytics("Tools", "EnvelopePrinting", "")
        If fname <> "" AndAlso LicenseVerified Then
            frmEnvelopPrinting.ShowDialog(Me)
        End If
    End Sub

    Private Sub CreateDuplicateToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles CreateDuplicateToolStripMenuItem1.Click
        Dim k As New System.Windows.Forms.KeyEventArgs(Keys.Return)
        frmCreateInventoryItem.createDuplicate = True
        dgInventoryItems_KeyDown(sender, k)
    End Sub

    Private Sub cmdJSONGSTR1_Click(sender As System.Object, e As System.EventArgs) Handles cmdJSONGSTR1.Click
        If Not checkPermisions(frmRatioAnalysis.Name, "", "", "", True) Then Return
        Cursor = Cursors.WaitCursor
        cmdRatioAnalsis_Click("GSTR-1", True, True)
        Cursor = Cursors.Default
    End Sub

    Private Sub SyncWithTallyExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SyncWithTallyExportToolStripMenuItem.Click
        sendAnalytics("Tools", "SyncWithTallyExport", "")
        If fname <> "" AndAlso LicenseVerified Then
            frmSyncWithTallyExport.ShowDialog(Me)
        End If
    End Sub

    Private Sub DisplayReportsWithAlternatingColorRowsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Click
        DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = Not DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked
    End Sub

    Private Sub cmdGSTReportsGSTR9_Click(sender As System.Object, e As System.EventArgs) Handles cmdGSTReportsGSTR9.Click
        processReportClickEvent(GSTR9ToolStripMenuItem.Text)
        cmdDisplayReport_Click(sender, e)
    End Sub

    Private Sub imgUserLoggedIn_Click(sender As System.Object, e As System.EventArgs) Handles imgUserLoggedIn.Click
        If fname <> "" AndAlso LicenseVerified Then
            If (isAdmin2) Then
                frmDevicesDetail.ShowDialog(Me)
            End If
        End If
    End Sub


    Private Sub ItemStockLevelEnquiryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemStockLevelEnquiryToolStripMenuItem.Click, ToolStripITemStockLevelEnquiry.Click
        frmItemStockLevel.ShowDialog(Me)
    End Sub

    Private Sub ImportMastersFromBusyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportMastersFromBusyToolStripMenuItem.Click
        frmSyncWithBusyImport.ShowDialog(Me)
    End Sub


    Private Sub cmbFinancialYear_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbFinancialYear.SelectedIndexChanged
        Dim adh As AppDataHelper = New AppDataHelper
        Try
            adh.openDatabase("")
            Dim startdate As String = ""
            Dim enddate As String = ""
            adh.getStartDateAndEndDateForSelectedFinancialYear(startdate, enddate)
            ' The start date is set first and is not clamped, unlike the end date below.
            calFromDate.Value = adh.convertDateFromSqliteToDisplayFormat(startdate)
            Dim calToDateValue As Date = adh.convertDateFromSqliteToDisplayFormat(enddate)
            Dim tempInt As Integer = 0
            ' DateDiff gives the number of days the financial year's end lies past the picker's
            ' MaxDate; for example, an end of 31 March with MaxDate 25 March gives 6, and the end
            ' is moved back to 25 March so that setting Value does not throw.
            tempInt = DateDiff(DateInterval.Day, calToDate.MaxDate, calToDateValue)
            If tempInt > 0 Then
                calToDateValue = calToDateValue.AddDays(tempInt * -1)
            End If
            calToDate.Value = calToDateValue
        Catch ex As Exception
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            adh.closeDatabase()
        End Try
    End Sub

    Private Sub cmbCountryList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCountryList.SelectedIndexChanged
        ' Only text that matches a list entry is saved, so partial or typed text in an editable
        ' combo is never written to My.Settings.Country.
        If cmbCountryList.Items.Contains(cmbCountryList.Text) Then
            My.Settings.Country = cmbCountryList.Text
            My.Settings.Save()
        End If
    End Sub

    Private Sub DisplayItemDetailWhileCreatingVoucherToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DisplayItemDetailWhileCreatingVoucherToolStripMenuItem.Click
        DisplayItemDetailWhileCreatingVoucherToolStripMenuItem.Checked = Not DisplayItemDetailWhileCreatingVoucherToolStripMenuItem.Checked
    End Sub

    Private Sub PayrollToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PayrollToolStripMenuItem.Click
        sendAnalytics("Tools", "Payroll", "")
        If fname <> "" AndAlso LicenseVerified Then
            frmCreateEmployee.ShowDialog(Me)
        End If
    End Sub
    Private Sub fetchAllAddOns()
        ' The list is rebuilt on each call, but the menu entries are only appended, so calling
        ' this twice would list each add-on twice in the menu.
        arrAddOnRpt = New ArrayList
        If allowAddons Then
            ' The folder under My Documents is created when it is missing, so an empty folder
            ' gives only the help entry in the menu.
            myDocumentAddonPath = FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp\Addons"
            If Not FileIO.FileSystem.DirectoryExists(myDocumentAddonPath) Then _
                        FileIO.FileSystem.CreateDirectory(myDocumentAddonPath)

            Dim dInfo As DirectoryInfo = New DirectoryInfo(myDocumentAddonPath)
            ' Files are ordered by creation time, so the oldest add-on appears first in the menu.
            Dim xmlFiles As IOrderedEnumerable(Of FileInfo) = dInfo.GetFiles("*.xml").OrderBy(Function(x) x.CreationTime)
            For Each lFile As FileInfo In xmlFiles
                Dim xmlFileList As String = lFile.FullName
                Dim xmlEType As String = lFile.Name
                ' XmlDocument.Load throws on malformed XML and nothing here catches it, so one bad
                ' file ends the loop and the exception goes to the caller.
                Dim addOn As addOnInfo = getAddOnInfo(xmlFileList)
                ' Every XML file is kept in arrAddOnRpt whatever its type, but only those whose
                ' type is exactly "Report" get a menu entry.
                arrAddOnRpt.Add(addOn)
                If addOn.addOnType = "Report" Then AddonsToolStripMenuItem.DropDownItems.Add(addOn.addOnName, Nothing, AddressOf addOnStripMenuItem_Click)
            Next
            ' The help entry is added last and shares the click handler, which tells it apart by
            ' its text.
            AddonsToolStripMenuItem.DropDownItems.Add("How to Create Addons", Nothing, AddressOf addOnStripMenuItem_Click)
        End If
    End Sub
    Private Function getAddOnInfo(xmlFileName As String) As addOnInfo
        Dim addOn As New addOnInfo
        ' The text fields start as empty strings so that missing info elements read as "" rather
        ' than Nothing; addOnType is not set here and keeps its default when the file has no type
        ' element.
        addOn.addOnName = ""
        addOn.addOnAuthorName = ""
        addOn.addOnAuthorEmail = ""
        addOn.addOnAuthorPhone = ""
        addOn.addOnDesc = ""
        addOn.addOnFileNameWithPath = xmlFileName

        Dim doc As New XmlDocument()
        ' Without a resolver, external DTDs and entities referenced by the file are not fetched
        ' while loading.
        doc.XmlResolver = Nothing
        doc.Load(xmlFileName)
        ' Only children of an info element under a root named addon are read; element names match
        ' case-sensitively, unknown names are ignored, and a repeated name overwrites the earlier
        ' value.
        Dim xmlEvents As XmlNodeList = doc.SelectNodes("/addon")
        For Each Xevent As XmlNode In xmlEvents
            For Each XElement As XmlNode In Xevent.ChildNodes
                If XElement.Name = "info" Then
                    For Each XProperty As XmlNode In XElement.ChildNodes
                        If XProperty.Name = "authorname" Then
                            addOn.addOnAuthorName = XProperty.InnerText
                        ElseIf XProperty.Name = "authoremail" Then
                            addOn.addOnAuthorEmail = XProperty.InnerText
                        ElseIf XProperty.Name = "authorphone" Then
                            addOn.addOnAuthorPhone = XProperty.InnerText
                        ElseIf XProperty.Name = "name" Then
                            addOn.addOnName = XProperty.InnerText
                        ElseIf XProperty.Name = "description" Then
                            addOn.addOnDesc = XProperty.InnerText
                        ElseIf XProperty.Name = "type" Then
                            addOn.addOnType = XProperty.InnerText
                        End If
                    Next
                End If
            Next
        Next
        Return addOn
    End Function
    Private Sub addOnStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Dim addonName As String = ""
        Dim appReport As AppReports
        Try
            ' The clicked entry's Text is the only link back to its add-on, so an add-on named
            ' exactly like the help entry would open the help page instead.
            addonName = CType(sender, ToolStripMenuItem).Text
            If addonName = "How to Create Addons" Then
                appReport = New AppReports()
                appReport.displayInIE("https://support.example/hc/en-us/articles/360037622533")
            Else
                ' The first add-on whose name matches is run, so when two files share a name the
                ' older one by creation time wins.
                For Each Xitem In arrAddOnRpt
                    Dim addon As addOnInfo = CType(Xitem, addOnInfo)
                    If addon.addOnName = addonName Then
                        generateAddOnReport(addon)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' Errors from generateAddOnReport or from the help page are logged here rather than
            ' passed to the menu click.
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try

    End Sub
End Class
