Public Class frmDayBook
    ''' <summary>
    ''' getErrorCode combines this form code with a message code to build the ERRCODE text shown in
    ''' this form's error boxes.
    ''' </summary>
    Public Const DayBook_FormCode As Integer = 1014
    ''' <summary>
    ''' Entry i of this list, accPhoneList and accEmailList describe the same account. After Load,
    ''' index 0 of all three holds "ALL" with an empty phone and email, so the three lists stay
    ''' aligned.
    ''' </summary>
    Dim accNameList As New List(Of String)
    Dim accPhoneList As New List(Of String)
    Dim accEmailList As New List(Of String)
    ''' <summary>
    ''' Inside generateReport, the parameter with the same name hides this field.
    ''' </summary>
    Public defaultDate As Boolean
    ''' <summary>
    ''' Used as the window title and passed to generateDayBookReport. Load compares it with the
    ''' upper-cased post-dated vouchers menu text to choose the date range.
    ''' </summary>
    Public reportName As String

    ''' <summary>
    ''' Copied from the main menu option during Load. It decides whether the date pickers fill the
    ''' BS text boxes and where Enter moves focus.
    ''' </summary>
    Private displayNepaliDate As Boolean
    ''' <summary>
    ''' Maps each user name to its remarks and is passed to the report generator. It is filled only
    ''' when more than one user exists.
    ''' </summary>
    Dim userNameList As New Hashtable

#Region "UDF"

    Private Sub cmdHide_Click(sender As System.Object, e As System.EventArgs)
        ' On Error Resume Next lets Hide, Close and Dispose still run if logging or an earlier
        ' step fails.
        On Error Resume Next
        Dim myLogFile As New LogFile
        myLogFile.writetolog("cmdHide_Click()", False, False)
        myLogFile.writetolog("me.hide()", False, False)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdPreviewInIE_Click(sender As System.Object, e As System.EventArgs)
        ' Does nothing when reportUrl gives Nothing for the browser control. Otherwise the report
        ' file path is opened outside the form.
        If IsNothing(reportUrl(webDayBook)) Then Exit Sub
        Dim obj As New AppReports
        obj.displayInIE(reportUrl(webDayBook).AbsolutePath)
    End Sub

    Private Sub frmDayBook_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' F1 opens the help file at the day book topic.
        System.Windows.Forms.Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195813")
    End Sub

    Private Sub frmDayBook_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Without permission, the form hides and closes. Dispose is queued with BeginInvoke so it
        ' runs after this Load handler has returned, not in the middle of the event.
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        Dim myLogFile As New LogFile
        myLogFile.writetolog("frmDayBook_Load()", False, False)
        Dim obj As New AppDataHelper
        Try
            obj.openDatabase("")

            ' Both pickers stop at today's date with no time part. The post-dated mode below
            ' raises these limits again.
            calEndVoucherDate.MaxDate = New Date(Year(Now()), Month(Now()), Now().Day)
            calStartVoucherDate.MaxDate = New Date(Year(Now()), Month(Now()), Now().Day)

            ' The earliest selectable date comes from the financial-year value returned by
            ' getFinYr, converted from the SQLite text format.
            calEndVoucherDate.MinDate = obj.convertDateFromSqliteToDisplayFormat(obj.getFinYr())
            calStartVoucherDate.MinDate = obj.convertDateFromSqliteToDisplayFormat(obj.getFinYr())

            ' VB arrays take an upper bound, so this array holds MAX_ACCOUNT_TYPE + 1 slots. The
            ' first column of each group row is stored in order, and an empty string is written
            ' after the last one.
            Dim groups(GlobalDefines.MAX_ACCOUNT_TYPE) As String
            Dim groupdataset As SQLite.SQLiteDataReader = Nothing
            obj.getGroups(groupdataset)

            Dim i As Integer = 0
            Do While groupdataset.Read()
                groups(i) = groupdataset(0).ToString
                i = i + 1
            Loop
            groups(i) = ""
            ' getGroupList fills the three account lists in parallel from the group names.
            obj.getGroupList(groups, accNameList, accPhoneList, accEmailList)
            ' "ALL" goes to index 0 of all three lists, which keeps the phone and email entries
            ' aligned with the names.
            accNameList.Insert(0, "ALL")
            accPhoneList.Insert(0, "")
            accEmailList.Insert(0, "")
            cmbAccountsName1.AutoCompleteList = accNameList
            cmbAccountsName1.Text = "ALL"

            'Load user name list
            If obj.getUserCount() > 1 Then
                ' The user filter appears only when more than one user exists. Otherwise its panel
                ' is hidden and the combo box keeps no items.
                Dim userField As SQLite.SQLiteDataReader = Nothing
                obj.getUserList(userField)
                cmbUsername.Items.Add("ALL")
                While userField.Read()
                    cmbUsername.Items.Add(userField("uname"))
                    ' Hashtable.Add throws on a key that is already present. That exception lands
                    ' in the Catch below, and the remaining users are not loaded.
                    userNameList.Add(userField("uname"), userField("remarks"))
                End While
                cmbUsername.SelectedIndex = 0
            Else
                pnlUsername.Visible = False
            End If

        Catch ex As Exception
            ' A load failure is only logged. The form still goes on to translate its controls and
            ' build the report.
            myLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            ' The database is closed in Finally, so it is released whether or not loading
            ' succeeded.
            obj.closeDatabase()
        End Try

        ' Translation and shortcut labels are applied after the data controls are filled.
        loadControlsLanguage(Me)
        updateShortcutStrings(Me)

        ' These are the names shown to the user. generateReport maps some of them to different
        ' stored voucher names and type IDs.
        For Each accountType In {"ALL", "Journal", "Expense", "Income", "Receipt From Customer", "Payment To Supplier", "Purchase", "Sales", "Contra", "Purchases Return", "Sales Return", "Manufacturing", "Stock Journal", "Stock Adjustment", "Purchase Order", "Estimate", "Delivery Challan"}
            cmbVoucherType.Items.Add(accountType)
        Next
        cmbVoucherType.SelectedIndex = 0

        Me.Text = reportName
        ' Post-dated mode starts the range tomorrow and ends it one year from today. For example,
        ' opened on 10 March, the range runs from 11 March to 10 March of the next year. MaxDate
        ' is raised before each Value is set so the new values are accepted.
        If reportName = frmNewMainMenu.PostDatedVouchersToolStripMenuItem.Text.ToUpper Then
            calEndVoucherDate.MaxDate = (New Date(Year(Now()), Month(Now()), Now().Day)).AddYears(1)
            calStartVoucherDate.MaxDate = (New Date(Year(Now()), Month(Now()), Now().Day)).AddDays(1)
            calEndVoucherDate.Value = calEndVoucherDate.MaxDate
            calStartVoucherDate.Value = calStartVoucherDate.MaxDate
            ' The flag reaches generateDayBookReport as its defaultDate argument. It is False for
            ' post-dated mode and True otherwise.
            generateReport(False)
        Else
            generateReport(True)
        End If

        ' The Nepali date setting is read only after the first report has been generated.
        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked
        If displayNepaliDate Then
            txtNepaliStartDate.Visible = True
            txtNepaliEndDate.Visible = True
            ' When BS dates are shown, the pickers use the main menu's date format and are
            ' narrowed to make room for the BS text boxes.
            calStartVoucherDate.Format = DateTimePickerFormat.Custom
            calStartVoucherDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calStartVoucherDate.Width = 110

            calEndVoucherDate.Format = DateTimePickerFormat.Custom
            calEndVoucherDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calEndVoucherDate.Width = 110

        Else
            txtNepaliStartDate.Visible = False
            txtNepaliEndDate.Visible = False
            calStartVoucherDate.Width = 226
            calEndVoucherDate.Width = 226

        End If
        ' The handlers are called by hand because the dates were set while displayNepaliDate was
        ' still False, and the BS text boxes were not filled then.
        calStartVoucherDate_ValueChanged(Nothing, Nothing)
        calEndVoucherDate_ValueChanged(Nothing, Nothing)

    End Sub

    Private Sub cmbAccountName1_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbAccountsName1.BeforeDisplayingAutoComplete
        ' The filter is a case-insensitive substring match on name, phone or email, but only names
        ' are offered. For example, typing "98" also lists an account whose phone contains "98".
        ' Empty text lists every account because every string contains "". The loop relies on the
        ' three lists sharing indexes.
        Dim searchItemName As String = cmbAccountsName1.Text.ToLower
        Dim filteredList As New List(Of String)
        For i = 0 To accNameList.Count - 1
            If accNameList(i).ToLower.Contains(searchItemName) OrElse accPhoneList(i).ToLower.Contains(searchItemName) OrElse accEmailList(i).ToLower.Contains(searchItemName) Then
                filteredList.Add(accNameList(i))
            End If
        Next
        e.AutoCompleteList = filteredList
        e.SelectedIndex = 0
    End Sub

    Private Sub cmbAccountsName1_GotFocus(sender As Object, e As System.EventArgs) Handles cmbAccountsName1.GotFocus
        cmbAccountsName1.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Reports a match when the typed text appears in the selected name, or in the phone or email
    ''' at that name's first index in accNameList. The phone and email lookups assume the selected
    ''' name is in accNameList.
    ''' </summary>
    Private Sub accExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbAccountsName1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf accPhoneList(accNameList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf accEmailList(accNameList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub
#End Region

    Private Sub editVoucher(url As String)
        Dim obj As New AppDataHelper

        Dim formCode As Integer = 0
        Try
            obj.openDatabase("")

            Dim actionSpecific As String = ""
            formCode = obj.navigateBKURL(url, actionSpecific)

        Catch ex As Exception
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            obj.closeDatabase()

        End Try
        If navigateToForms(formCode, Me, "") Then
            cmdChangeDayBookDate_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub cmdChangeDayBookDate_Click(sender As System.Object, e As System.EventArgs) Handles cmdChangeDayBookDate.Click
        ' Text typed into the voucher type box that matches no item is reset to "ALL".
        If cmbVoucherType.Items.Contains(cmbVoucherType.Text) = False Then
            cmbVoucherType.Text = "ALL"
        End If

        Dim userName As String = ""
        If cmbUsername.Items.Contains(cmbUsername.Text) Then
            userName = cmbUsername.Text
        Else
            cmbUsername.Text = "ALL"
            userName = ""
        End If

        ' generateReport reads the account and user text straight from the controls, so unknown
        ' text must be reset here to "ALL" rather than only held in the local variables. The
        ' account name must match an entry exactly, with the same case, after trimming.
        cmbAccountsName1.Text = Trim(cmbAccountsName1.Text)
        Dim accName As String = ""
        If accNameList.Contains(cmbAccountsName1.Text) Then
            accName = cmbAccountsName1.Text
        Else
            cmbAccountsName1.Text = "ALL"
            accName = ""
        End If

        generateReport(False)
    End Sub

    Private Sub generateReport(ByVal defaultDate As Boolean)
        'Check if end date is after start date
        If DateDiff(DateInterval.Day, calStartVoucherDate.Value.Date, calEndVoucherDate.Value.Date) < 0 Then
            MsgBox(convertToSecondryLanguage("1171") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1171", DayBook_FormCode), vbExclamation, _msgBoxOperationFailed)
            calStartVoucherDate.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim obj As New AppDataHelper


        Try
            obj.openDatabase("")
            Dim voucherName As String = cmbVoucherType.Text
            Dim voucherTypeID As Integer = 0
            ' Expense and Payment To Supplier both become "Payment", with type IDs 6 and 5. Income
            ' and Receipt From Customer both become "Receipt", with IDs 7 and 2. Purchase Order
            ' becomes "PO" with ID 0. Every other name is passed unchanged with ID 0.
            Select Case cmbVoucherType.Text
                Case "Expense"
                    voucherName = "Payment"
                    voucherTypeID = 6
                Case "Payment To Supplier"
                    voucherName = "Payment"
                    voucherTypeID = 5
                Case "Income"
                    voucherName = "Receipt"
                    voucherTypeID = 7
                Case "Receipt From Customer"
                    voucherName = "Receipt"
                    voucherTypeID = 2
                Case "Purchase Order"
                    voucherName = "PO"
            End Select
            Dim report As String = ""
            ' The user and account filters go through as raw control text, so "ALL" is passed as
            ' the literal word.
            report = obj.generateDayBookReport(defaultDate, chkDisplayItemDetails.Checked, calStartVoucherDate.Value, calEndVoucherDate.Value, voucherName, voucherTypeID, cmbUsername.Text, reportName, cmbAccountsName1.Text, chkDisplayAmountForAllAccounts.Checked, chkDisplayNarration.Checked, chkDisplayLocation.Checked, chkDisplayDuplicateVoucher.Checked, chkDisplayUsername.Checked, userNameList, chkDisplayTimeStamp.Checked)
            Dim obj2 As New AppReports
            ' displayReport loads the generated report into webDayBook. The export and print
            ' handlers later read the file through reportUrl.
            obj2.displayReport(report, webDayBook)

        Catch ex As Exception
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            obj.closeDatabase()

        End Try

        ' This runs after the Try block, so the cursor is restored even when generation failed and
        ' was only logged.
        webDayBook.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frmDayBook_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, True, True)
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click

        ' When the InvoicePageType setting mentions "Dot Matrix", the report file goes to
        ' dot-matrix printing. Any other setting uses the browser's own print preview. Each path
        ' sends its own analytics label.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "DayBookReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webDayBook)) Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim obj As New AppReports
            obj.printOnDotMatrix(reportUrl(webDayBook).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "DayBookReport", "Print")
            webDayBook.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "DayBookReport", "Print")
        webDayBook.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        cmdHide_Click(sender, e)
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webDayBook)) Then Exit Sub
        Dim obj As New AppReports

        ' The PDF file name comes from the report currently selected in the main menu.
        obj.convertToPDF(reportUrl(webDayBook).AbsolutePath, frmNewMainMenu.cmbReports.Text + ".pdf")
    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        webDayBook.ShowSaveAsDialog()
    End Sub

    Private Sub calStartVoucherDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles calStartVoucherDate.KeyDown
        ' Enter moves through the dates in this order: start picker, BS start box when shown, end
        ' picker, BS end box when shown, then the account box. Shift+Enter on the later fields
        ' steps back.
        If e.KeyCode = Keys.Enter Then
            If displayNepaliDate Then
                txtNepaliStartDate.Focus()
            Else
                calEndVoucherDate.Focus()
            End If
        End If

    End Sub

    Private Sub calEndVoucherDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles calEndVoucherDate.KeyDown
        If e.Modifiers = Keys.Shift Then
            If e.KeyCode = Keys.Enter Then calStartVoucherDate.Focus()
        Else
            If e.KeyCode = Keys.Enter Then
                If displayNepaliDate Then
                    txtNepaliEndDate.Focus()
                Else
                    cmbAccountsName1.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub ChangeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChangeToolStripMenuItem.Click
        calStartVoucherDate.Focus()
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webDayBook)) Then Exit Sub
        Dim obj As New AppReports

        obj.openInWord(reportUrl(webDayBook).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webDayBook)) Then Exit Sub
        Dim obj As New AppReports

        obj.openInExcel(reportUrl(webDayBook).AbsolutePath)
    End Sub

    Private Sub quitToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles wordToolbarButton.Click
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles htmlToolbarButton.Click
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub cmbVoucherType_GotFocus(sender As Object, e As System.EventArgs) Handles cmbVoucherType.GotFocus
        cmbVoucherType.BackColor = Color.Yellow
    End Sub

    Private Sub cmbVoucherType_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbVoucherType.KeyDown
        If e.Modifiers = Keys.Shift Then
            ' Shift+Enter always moves back. Enter moves forward only when the text exactly
            ' matches one of the items, so an invalid type keeps the focus.
            If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            If cmbVoucherType.Items.Contains(cmbVoucherType.Text) Then
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub

    Private Sub cmbVoucherType_LostFocus(sender As Object, e As System.EventArgs) Handles cmbVoucherType.LostFocus
        cmbVoucherType.BackColor = Color.White
    End Sub

    Private Sub VoucherTypeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VoucherTypeToolStripMenuItem.Click
        cmbVoucherType.Focus()
    End Sub

    Private Sub cmbVoucherType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbVoucherType.SelectedIndexChanged
        ' Estimates and purchase orders get no location option. The box is also unchecked so a
        ' hidden True value is never passed to the report.
        If cmbVoucherType.SelectedItem = "Estimate" OrElse cmbVoucherType.SelectedItem = "Purchase Order" Then
            pnlDisplayLocation.Visible = False
            chkDisplayLocation.Checked = False
        Else
            pnlDisplayLocation.Visible = True
        End If

    End Sub

    Private Sub cmbUsername_GotFocus(sender As Object, e As System.EventArgs) Handles cmbUsername.GotFocus
        cmbUsername.BackColor = Color.Yellow
    End Sub

    Private Sub cmbUsername_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbUsername.KeyDown
        If e.Modifiers = Keys.Shift Then
            ' Same rule as the voucher type box: Enter moves forward only for a listed user name.
            If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            If cmbUsername.Items.Contains(cmbUsername.Text) Then
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub

    Private Sub cmbUsername_LostFocus(sender As Object, e As System.EventArgs) Handles cmbUsername.LostFocus
        cmbUsername.BackColor = Color.White
    End Sub

    Private Sub txtNepaliStartDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliStartDate.KeyDown
        If e.Modifiers = Keys.Shift Then
            If e.KeyCode = Keys.Enter Then calStartVoucherDate.Focus()
        Else
            If e.KeyCode = Keys.Enter Then
                Dim dateIsInvalid As Boolean = False
                Dim obj As New AppNepaliDateConvertor
                ' ToAD sets dateIsInvalid when the BS date cannot be converted. Focus then stays on
                ' the text box.
                calStartVoucherDate.Value = obj.ToAD(txtNepaliStartDate.Text, dateIsInvalid)
                If dateIsInvalid Then
                    txtNepaliStartDate.Focus()
                Else
                    calEndVoucherDate.Focus()
                End If
            End If
        End If


    End Sub

    Private Sub txtNepaliEndDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliEndDate.KeyDown
        If e.Modifiers = Keys.Shift Then
            If e.KeyCode = Keys.Enter Then calEndVoucherDate.Focus()
        Else
            If e.KeyCode = Keys.Enter Then
                Dim dateIsInvalid As Boolean = False
                Dim obj As New AppNepaliDateConvertor
                ' Same conversion as the start date. On success, focus moves to the account box.
                calEndVoucherDate.Value = obj.ToAD(txtNepaliEndDate.Text, dateIsInvalid)
                If dateIsInvalid Then
                    txtNepaliEndDate.Focus()
                Else
                    cmbAccountsName1.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtNepaliDate_GotFocus(sender As Object, e As System.EventArgs) Handles txtNepaliStartDate.GotFocus, txtNepaliEndDate.GotFocus
        txtGotFocus(sender)
    End Sub

    Private Sub txtNepaliDate_LostFocus(sender As Object, e As System.EventArgs) Handles txtNepaliStartDate.LostFocus, txtNepaliEndDate.LostFocus
        txtLostFocus(sender)
    End Sub

    Private Sub calStartVoucherDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles calStartVoucherDate.ValueChanged
        ' Keeps the BS text box in step with the picker. Nothing happens while the Nepali display
        ' is off.
        If displayNepaliDate Then
            Dim obj As New AppNepaliDateConvertor
            txtNepaliStartDate.Text = obj.ToBS(calStartVoucherDate.Value)
        End If
    End Sub

    Private Sub calEndVoucherDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles calEndVoucherDate.ValueChanged
        If displayNepaliDate Then
            Dim obj As New AppNepaliDateConvertor
            txtNepaliEndDate.Text = obj.ToBS(calEndVoucherDate.Value)
        End If

    End Sub

    Private Sub cmbAccountsName1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbAccountsName1.KeyDown
        If e.Modifiers = Keys.Shift Then
            If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves on only for an exact account name, with the same case. Partial text
            ' keeps the focus so the autocomplete can be used.
            If accNameList.Contains(cmbAccountsName1.Text) Then
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub

    Private Sub cmbAccountsName1_LostFocus(sender As Object, e As System.EventArgs) Handles cmbAccountsName1.LostFocus
        cmbAccountsName1.BackColor = Color.White
    End Sub

    Private Sub chk_GotFocus(sender As Object, e As System.EventArgs) Handles chkDisplayAmountForAllAccounts.GotFocus, chkDisplayNarration.GotFocus, chkDisplayLocation.GotFocus, chkDisplayItemDetails.GotFocus, chkDisplayUsername.GotFocus, chkDisplayDuplicateVoucher.GotFocus, chkDisplayTimeStamp.GotFocus
        chkGotFocus(sender, True)
    End Sub

    Private Sub chk_LostFocus(sender As Object, e As System.EventArgs) Handles chkDisplayAmountForAllAccounts.LostFocus, chkDisplayNarration.LostFocus, chkDisplayLocation.LostFocus, chkDisplayItemDetails.LostFocus, chkDisplayUsername.LostFocus, chkDisplayDuplicateVoucher.LostFocus, chkDisplayTimeStamp.LostFocus
        chkLostFocus(sender, True)
    End Sub

    Private Sub chkDisplayAmountForAllAccounts_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkDisplayAmountForAllAccounts.KeyDown, chkDisplayNarration.KeyDown, chkDisplayLocation.KeyDown, chkDisplayItemDetails.KeyDown, chkDisplayUsername.KeyDown, chkDisplayDuplicateVoucher.KeyDown, chkDisplayTimeStamp.KeyDown
        If e.Modifiers = Keys.Shift Then
            ' For the display checkboxes, Enter moves focus forward and Shift+Enter moves it back.
            If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, False, True, True, True)
        Else
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub

    Private Sub webDayBook_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webDayBook.Navigating
        Dim url As String = e.Url.ToString
        If url.Contains("bk://") Then
            e.Cancel = True
            editVoucher(url)
        End If
        If url.Contains("https://maps.google.com/") Then
            Dim obj As New AppReports
            e.Cancel = True
            obj.displayInIE(url)
        End If
    End Sub

    Private Sub txtNepaliStartDate_TextChanged(sender As Object, e As System.EventArgs) Handles txtNepaliStartDate.TextChanged

    End Sub

    Private Sub webDayBook_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webDayBook.PreviewKeyDown
        ' The arrow keys are marked as input keys so the browser scrolls the report instead of the
        ' form moving focus.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' One entry per sales voucher. creditAcc maps each bucketed credit ledger name to its amount, in
    ''' the order the query gives the lines.
    ''' Lines where the voucher's party is not the debit side carry a negated amount.
    ''' </summary>
    Public Structure structSalesDayBook
        Dim vchNO As String
        Dim vchDate As Date


        Dim v_type As String
        ''' <summary>
        ''' Name of the party ledger. The query compares each line's debit with it to decide which
        ''' side is the counter ledger and which sign the amount takes.
        ''' </summary>
        Dim debit As String

        Dim address As String
        Dim state As String
        Dim place_of_supply As String
        Dim country As String

        Dim gstin As String
        Dim gstType As String

        Dim narration As String

        Dim creditAcc As Collections.Specialized.OrderedDictionary
    End Structure


    ''' <summary>
    ''' Works in two phases. The first reads every sales line in the date range into vchList,
    ''' merging lines by voucher id. The second copies the workbook template and writes one row per
    ''' voucher. Any read failure stops the method before Excel is started.
    ''' </summary>
    Public Sub generateExcelForInternalUseOnly()
        'Check if end date is after start date
        If DateDiff(DateInterval.Day, calStartVoucherDate.Value.Date, calEndVoucherDate.Value.Date) < 0 Then
            MsgBox(convertToSecondryLanguage("1171") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1171", DayBook_FormCode), vbExclamation, _msgBoxOperationFailed)
            calStartVoucherDate.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim fromDateSql As String = ""
        Dim toDateSql As String = ""
        ' Built from an empty dictionary, so the table starts empty. Its keys are integer voucher
        ' ids and its values are structSalesDayBook copies.
        Dim vchList As New Hashtable(New Dictionary(Of Integer, structSalesDayBook))

        Dim obj As New AppDataHelper
        Try
            obj.openDatabase("")

            ' The SQLite-format dates are used both in the query and in the output file name.
            fromDateSql = obj.convertDateFromDisplayToSqliteFormat(calStartVoucherDate.Value.Date)
            toDateSql = obj.convertDateFromDisplayToSqliteFormat(calEndVoucherDate.Value.Date)

            'Open each sales voucher
            Dim vchDetails As String = ""
            ' The inner query joins each sales voucher to its lines and its party account. For
            ' each line, the ledger on the other side from the party becomes credit, and the
            ' amount is negated when the party is not the debit. The outer query groups credit
            ' names into IGST, CGST, SGST and CESS outputs. Sales lines split into local or
            ' central by whether place_of_supply contains DELHI. For example, "Sales 18%" with a
            ' Delhi place of supply becomes "SALES & SERVICES-LOCAL". Rows are sorted by voucher
            ' id, then by a rank on credit, so sales come before the taxes.
            vchDetails = String.Format("
                                    SELECT 
	                                    v_id, date, vchNo, v_type, debit, address,state, place_of_supply, country, gstin, gstType, narration,crAmount,
	                                    CASE WHEN credit LIKE '%IGST%' THEN 'IGST-OUTPUT' 
		                                     WHEN credit LIKE '%CGST%' THEN 'CGST-OUTPUT'
		                                     WHEN credit LIKE '%SGST%' THEN 'SGST-OUTPUT'
		                                     WHEN credit LIKE '%CESS%' THEN 'CESS-OUTPUT'
		                                     WHEN credit LIKE '%SALES%' AND place_of_supply LIKE '%DELHI%' THEN 'SALES & SERVICES-LOCAL'
		                                     WHEN credit LIKE '%SALES%' AND place_of_supply NOT LIKE '%DELHI%' THEN 'SALES & SERVICE-CENTRAL'
		                                     ELSE credit END as credit
                                    FROM 
	                                    (
		                                    SELECT
			                                    v.v_id, v.date, v.vch_no as vchNo, v.v_type as v_type, v.debit as debit, 
			                                    IFNULL(v.detail3,IFNULL(a.address,'') || ' ' || IFNULL(a.address2,'')) as address, 
			                                    IFNULL(a.state,IFNULL(v.place_Of_supply,'')) state, 
			                                    IFNULL(v.place_of_supply,'') as place_of_supply, 
			                                    IFNULL(a.country,'') country, 
			                                    IFNULL(taxRegNo,IFNULL(a.tax_regn,'')) AS gstin,
			                                    IFNULL(a.remarks,'Unknown') as gstType,
			                                    IFNULL(v.narration,'') narration,
			                                    CASE WHEN va.debit=v.debit THEN va.credit ELSE va.debit END as credit, 
			                                    CASE WHEN va.debit=v.debit THEN va.amount ELSE va.amount * (-1) END as crAmount
		                                    FROM 
			                                    vouchers v
		                                    LEFT JOIN 
			                                    vouchers_all va
		                                    ON
			                                    va.v_id=v.v_id 
		                                    LEFT JOIN 
			                                    account_detail a
		                                    ON
			                                    a.aname=v.debit
		                                    WHERE 
			                                    v.v_type='Sales' AND v.date BETWEEN '{0}' AND '{1}'
		                                    ) final
                                    ORDER BY
	                                    v_id, CASE WHEN credit LIKE '%SALE%' AND credit NOT LIKE '%DISCOUNT%' THEN 0 WHEN credit LIKE '%IGST%' OR credit LIKE '%CGST%' THEN 1 WHEN credit LIKE '%SGST%' THEN 2 WHEN credit LIKE '%CESS%' THEN 3 ELSE 4 END
                                  ", fromDateSql, toDateSql)

            Dim dataset As SQLite.SQLiteDataReader = Nothing
            obj.selectFromDatabase(vchDetails, dataset, Nothing)
            Do While dataset.Read
                Dim v_id As Integer = 0
                ' A v_id that is not numeric stays 0, and those rows are skipped below.
                Integer.TryParse(dataset("v_id"), v_id)

                If v_id <> 0 Then
                    If vchList.Contains(v_id) Then
                        Dim voucher As structSalesDayBook = vchList.Item(v_id)
                        Dim creditACs As Collections.Specialized.OrderedDictionary = voucher.creditAcc
                        Dim creditAmt As Decimal = 0.0
                        ' An amount that fails to parse counts as 0. For a group not yet in the
                        ' dictionary, the lookup returns Nothing and CDec turns it into 0. For
                        ' example, two CGST-OUTPUT lines of 9.00 end as 18.00.
                        Decimal.TryParse(dataset("crAmount"), creditAmt)
                        ' The key is the bucketed credit name, so lines of a voucher that fall
                        ' in the same bucket are added together under one entry.
                        creditACs(dataset("credit")) = CDec(creditACs(dataset("credit"))) + creditAmt
                        voucher.creditAcc = creditACs

                        ' The structure is a value type, so the modified copy is stored back by
                        ' removing and re-adding the id.
                        vchList.Remove(v_id)
                        vchList.Add(v_id, voucher)
                    Else
                        ' The header fields come from the first row of each voucher. Later rows
                        ' only add amounts.
                        Dim voucher As New structSalesDayBook
                        voucher.vchNO = dataset("vchNo")
                        voucher.vchDate = obj.convertDateFromSqliteToDisplayFormat(dataset("date"))
                        voucher.v_type = dataset("v_type")
                        voucher.debit = dataset("debit")

                        voucher.address = dataset("address")
                        voucher.state = dataset("state")
                        voucher.place_of_supply = dataset("place_of_supply")
                        voucher.country = dataset("country")

                        voucher.gstin = dataset("gstin")
                        voucher.gstType = dataset("gstType")

                        voucher.narration = dataset("narration")

                        Dim creditACs As New Collections.Specialized.OrderedDictionary
                        Dim creditAmt As Decimal = 0.0
                        Decimal.TryParse(dataset("crAmount"), creditAmt)
                        creditACs.Add(dataset("credit"), creditAmt)
                        voucher.creditAcc = creditACs

                        vchList.Add(v_id, voucher)
                    End If
                End If

            Loop

        Catch ex As Exception
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Me.Cursor = Cursors.Default
            MsgBox(convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), vbExclamation, _msgBoxOperationFailed)
            Exit Sub

        Finally
            obj.closeDatabase()

        End Try

        Try
            ' The template is copied over any existing file with the same name in the desktop
            ' folder. The file name carries the two SQLite-format dates.
            Dim excelFilePath As String = desktopBKPath + "\" + "SalesReportFrom_" + fromDateSql + "_To_" + toDateSql + ".xlsx"
            Dim app As New Microsoft.Office.Interop.Excel.Application
            FileIO.FileSystem.CopyFile(myDocumentBKPath + "\import_excel.xlsx", excelFilePath, True)
            Dim xlsBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
            xlsBook = app.Workbooks.Open(excelFilePath)
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet = xlsBook.Worksheets("Sheet1")
            xlsSheet.Cells(1, 1).Value = "Date"
            xlsSheet.Cells(1, 2).Value = "Voucher No"
            xlsSheet.Cells(1, 3).Value = "Voucher Type"
            xlsSheet.Cells(1, 4).Value = "Bill Wise Details"
            xlsSheet.Cells(1, 5).Value = "Debit / Party Ledger"
            xlsSheet.Cells(1, 6).Value = "Address 1"
            xlsSheet.Cells(1, 7).Value = "Address 2"
            xlsSheet.Cells(1, 8).Value = "Address 3"
            xlsSheet.Cells(1, 9).Value = "Address 4"
            xlsSheet.Cells(1, 10).Value = "State"
            xlsSheet.Cells(1, 11).Value = "Place of Supply"
            xlsSheet.Cells(1, 12).Value = "Country"
            xlsSheet.Cells(1, 13).Value = "VAT Tin No"
            xlsSheet.Cells(1, 14).Value = "CST No"
            xlsSheet.Cells(1, 15).Value = "Service Tax No"
            xlsSheet.Cells(1, 16).Value = "GSTIN"
            xlsSheet.Cells(1, 17).Value = "GST Registration Type"
            ' Credit ledger pair i takes columns 18 + 2(i-1) and 19 + 2(i-1). For example, i = 30
            ' gives columns 76 and 77, which leaves 78 to 80 for the trailing headers.
            For i = 1 To 30
                xlsSheet.Cells(1, 18 + (i - 1) * 2).Value = "Credit Ledger " + i.ToString
                xlsSheet.Cells(1, 19 + (i - 1) * 2).Value = "Credit Ledger " + i.ToString + " Amount"
            Next

            xlsSheet.Cells(1, 78).Value = "Credit Period"
            xlsSheet.Cells(1, 79).Value = "Cost Center"
            xlsSheet.Cells(1, 80).Value = "Narration"


            Dim rowIndex As Integer = 2
            ' Rows are written in ascending voucher id order because Hashtable enumeration order
            ' is not defined. Data starts on row 2, under the headers.
            For Each vchKey As Integer In vchList.Keys.Cast(Of Integer)().OrderBy(Function(k) k)
                Dim vch As structSalesDayBook = vchList.Item(vchKey)


                xlsSheet.Cells(rowIndex, 1).Value = vch.vchDate
                xlsSheet.Cells(rowIndex, 2).Value = vch.vchNO.ToString
                xlsSheet.Cells(rowIndex, 3).Value = vch.v_type.ToString
                xlsSheet.Cells(rowIndex, 4).Value = ""
                xlsSheet.Cells(rowIndex, 5).Value = vch.debit.ToString
                xlsSheet.Cells(rowIndex, 6).Value = vch.address
                xlsSheet.Cells(rowIndex, 7).Value = ""
                xlsSheet.Cells(rowIndex, 8).Value = ""
                xlsSheet.Cells(rowIndex, 9).Value = ""
                xlsSheet.Cells(rowIndex, 10).Value = vch.state.ToString
                xlsSheet.Cells(rowIndex, 11).Value = vch.place_of_supply.ToString
                xlsSheet.Cells(rowIndex, 12).Value = vch.country.ToString
                xlsSheet.Cells(rowIndex, 13).Value = ""
                xlsSheet.Cells(rowIndex, 14).Value = ""
                xlsSheet.Cells(rowIndex, 15).Value = ""
                xlsSheet.Cells(rowIndex, 16).Value = vch.gstin.ToString
                xlsSheet.Cells(rowIndex, 17).Value = vch.gstType.ToString
                Dim crAcs As Collections.Specialized.OrderedDictionary = vch.creditAcc
                Dim colIndex As Integer = 18
                ' Each credit group fills two cells in the dictionary's insertion order, so the
                ' k-th group lands in columns 16 + 2k and 17 + 2k.
                For Each creditACName In crAcs.Keys
                    xlsSheet.Cells(rowIndex, colIndex).Value = creditACName.ToString
                    colIndex += 1
                    ' The amount is formatted with decimalFormat and converted back to Decimal, so
                    ' the cell holds a rounded number rather than text.
                    xlsSheet.Cells(rowIndex, colIndex).Value = CDec(Format(crAcs(creditACName), decimalFormat))
                    colIndex += 1
                Next

                xlsSheet.Cells(rowIndex, 78).Value = ""
                xlsSheet.Cells(rowIndex, 79).Value = ""
                xlsSheet.Cells(rowIndex, 80).Value = vch.narration.ToString

                rowIndex += 1
            Next

            ' Styling covers a fixed block of columns A to CZ and rows 1 to 500, with the header
            ' row in bold.
            xlsSheet.Range("A1", "CZ1").Font.Bold = True
            xlsSheet.Range("A1", "CZ1").Font.Size = 11
            xlsSheet.Range("A2", "CZ500").Font.Size = 10
            xlsSheet.Range("A1", "CZ500").WrapText = False


            xlsSheet.Rows.AutoFit()
            xlsSheet.Columns.AutoFit()

            ' The workbook is saved and closed and Excel is quit before the sheet, book and
            ' application objects are handed to releaseObject.
            xlsBook.Save()
            xlsBook.Close()
            app.Quit()
            releaseObject(xlsSheet)
            releaseObject(xlsBook)
            releaseObject(app)
            Me.Cursor = Cursors.Default
            ' A Yes answer opens the file in Excel. The path is wrapped in quotes so spaces in it
            ' survive as a single argument.
            If MsgBox(convertToSecondryLanguage("1172"), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, _msgBoxOperationSuccess) = MsgBoxResult.Yes Then
                Process.Start("excel", Chr(34) & excelFilePath & Chr(34))
            End If

        Catch ex As Exception
            Dim logFile As New LogFile
            logFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            Me.Cursor = Cursors.Default

        End Try


    End Sub


    Private Sub InternalReportForBookkeeperOnlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InternalReportForBookkeeperOnlyToolStripMenuItem.Click
        generateExcelForInternalUseOnly()
    End Sub


End Class
