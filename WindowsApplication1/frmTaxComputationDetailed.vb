' Builds a detailed tax computation report for a date range, shows it as HTML in
' webTaxComputationDetailed, and lets the user print or export it. On load the form checks
' permission and copies the date range and Nepali-date setting from frmNewMainMenu. It then fills
' the checked list of tax accounts and the account search list, and waits for cmdFetchDetails.
' generateReport gathers the checked tax accounts and the filter controls and passes them to
' AppDataHelper.generateTaxComputationDetailedReport; the print and export handlers then work from
' the web control's page or from reportUrl. Enter and Shift+Enter move focus forward and back
' through the filter controls.
Imports System.Data.SQLite
Public Class frmTaxComputationDetailed

    ''' <summary>
    ''' Passed to getErrorCode together with a message key, so error codes shown by this form carry
    ''' its own code.
    ''' </summary>
    Public Const TaxComputationDetailed_FormCode As Integer = 1055
    ''' <summary>
    ''' Read once in Load from the main menu's Nepali date option; later it decides whether the date
    ''' pickers keep the BS text boxes in step.
    ''' </summary>
    Dim displayNepaliDate As Boolean
    ''' <summary>
    ''' Parallel to accPhoneList and accEmailList: the entry at index i in each list belongs to the
    ''' same account, and index 0 is the "ALL" entry added by loadAccounts.
    ''' </summary>
    Dim accNameList As New List(Of String)
    Dim accPhoneList As New List(Of String)
    Dim accEmailList As New List(Of String)

    Private Sub ExportAsPDFToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        ' reportUrl may give Nothing; the handler stops here so AbsolutePath is never read from
        ' Nothing.
        If IsNothing(reportUrl(webTaxComputationDetailed)) Then
            Exit Sub
        End If
        Dim objReports As New AppReports
        ' The PDF file name is the report name currently shown in the main menu's cmbReports box
        ' plus ".pdf".
        objReports.convertToPDF(reportUrl(webTaxComputationDetailed).AbsolutePath, frmNewMainMenu.cmbReports.Text & ".pdf")

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        Dim objReports As AppReports
        ' Dot-matrix page types print from the report path through AppReports; every other page
        ' type uses the web control's own print preview, which does not go through reportUrl.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "TaxRegisterReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webTaxComputationDetailed)) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            objReports = New AppReports
            objReports.printOnDotMatrix(reportUrl(webTaxComputationDetailed).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "TaxRegisterReport", "Print")
            webTaxComputationDetailed.ShowPrintPreviewDialog()
        End If
    End Sub

    ''' <summary>
    ''' Always uses the web control's print dialog, whatever the invoice page type.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "TaxRegisterReport", "Print")
        webTaxComputationDetailed.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        If IsNothing(reportUrl(webTaxComputationDetailed)) Then
            Exit Sub
        End If
        Dim objReports As New AppReports
        objReports.displayInIE(reportUrl(webTaxComputationDetailed).AbsolutePath)
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webTaxComputationDetailed)) Then
            Exit Sub
        End If
        Dim objReports As New AppReports
        objReports.openInWord(reportUrl(webTaxComputationDetailed).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webTaxComputationDetailed)) Then
            Exit Sub
        End If
        Dim objReports As New AppReports
        objReports.openInExcel(reportUrl(webTaxComputationDetailed).AbsolutePath)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Hide, Close and Dispose are called in sequence to take the form down; the quit toolbar
        ' button routes here as well.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Toolbar buttons reuse the menu handlers, so the printer choice and reportUrl guards apply to
    ''' them too.
    ''' </summary>
    Private Sub printToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordToolbarButton.Click
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles htmlToolbarButton.Click
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fills lstTaxAccountNames with the accounts in the "Duties &amp; Taxes" group whose tax
    ''' percentage is not zero, each one checked, so by default generateReport includes every such
    ''' account.
    ''' </summary>
    Private Sub loadTaxAccounts()
        Dim dreader As SQLiteDataReader = Nothing
        Dim accName As String
        Dim index As Integer
        Dim taxPer As Decimal

        ' Cleared first so that a second call does not list the same account twice.
        lstTaxAccountNames.Items.Clear()
        Dim objdatahelper As New AppDataHelper

        Try
            objdatahelper.openDatabase("")
            ' Kept at Nothing until the helper assigns a reader, so that if openDatabase throws,
            ' the Finally block skips Close.
            dreader = Nothing
            objdatahelper.getAccountListGivenGroupName("Duties & Taxes", dreader)

            Do While dreader.Read
                accName = dreader("aname").ToString
                taxPer = objdatahelper.getTaxPercentage(accName)
                ' Accounts with a zero rate are left out. For example, an account whose
                ' getTaxPercentage gives 0 never appears in the list.
                If taxPer <> 0 Then
                    ' Items.Add returns the new item's position, which is needed to check that
                    ' same item.
                    index = lstTaxAccountNames.Items.Add(accName)
                    lstTaxAccountNames.SetItemChecked(index, True)
                End If
            Loop

        Catch ex As Exception
            Dim objLogfile As New LogFile
            objLogfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & _
                                                vbNewLine & _
                                                ex.Message & _
                                                vbNewLine & _
                                                convertToSecondryLanguage("1144"), _
                                                "Operation Failed")
        Finally
            ' The reader is closed before the database connection that feeds it.
            If dreader IsNot Nothing Then
                dreader.Close()
            End If
            objdatahelper.closeDatabase()
        End Try
    End Sub

    Private Sub frmTaxComputationDetailed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When permission is refused, the form is hidden and closed, and Dispose is queued with
        ' BeginInvoke so that it runs after this Load handler returns instead of while it is still
        ' executing.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked
        ' In Nepali date mode the BS text boxes are shown and the pickers shrink from 226 to 110
        ' pixels to make room, using the main menu's chosen date format.
        If displayNepaliDate = True Then
            Me.txtNepaliStartDate.Visible = True
            Me.txtNepaliEndDate.Visible = True
            Me.calFromDate.Format = DateTimePickerFormat.Custom
            Me.calFromDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            Me.calFromDate.Width = 110
            Me.calToDate.Format = DateTimePickerFormat.Custom
            Me.calToDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            Me.calToDate.Width = 110
        Else
            Me.txtNepaliStartDate.Visible = False
            Me.txtNepaliEndDate.Visible = False
            Me.calFromDate.Width = 226
            Me.calToDate.Width = 226
        End If

        'keep date range same
        With frmNewMainMenu
            ' Each picker gets its Min and Max before its Value, so the copied value is checked
            ' against the main menu's range rather than the designer defaults.
            Me.calFromDate.MinDate = .calFromDate.MinDate
            Me.calFromDate.MaxDate = .calFromDate.MaxDate
            Me.calFromDate.Value = .calFromDate.Value

            Me.calToDate.MinDate = .calToDate.MinDate
            Me.calToDate.MaxDate = .calToDate.MaxDate
            Me.calToDate.Value = .calToDate.Value
        End With

        ' The combos get their starting selections and the lists are filled before
        ' loadControlsLanguage runs on the whole form.
        cmbOperation.SelectedIndex = 0
        Call loadTaxAccounts()
        Call loadAccounts()
        loadControlsLanguage(Me)

        Me.cmbTaxCategory.Focus()
        ' Setting index 0 raises SelectedIndexChanged when the index actually changes, and that
        ' handler decides whether the non-tax checkbox is visible.
        Me.cmbTaxCategory.SelectedIndex = 0
    End Sub

    Private Sub frmTaxComputationDetailed_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub ChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeToolStripMenuItem.Click
        Me.calFromDate.Focus()
    End Sub

    Private Sub cmbTaxCategory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxCategory.GotFocus, cmbOperation.GotFocus, cmbAccountsName1.GotFocus
        controlGotFocus(sender)
    End Sub

    Private Sub cmbTaxCategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxCategory.LostFocus, cmbOperation.LostFocus, cmbAccountsName1.LostFocus
        controlLostFocus(sender)
    End Sub

    Private Sub cmdFetchDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFetchDetails.Click
        generateReport()
    End Sub

    ''' <summary>
    ''' Generates the report from the current filters. It refuses to run with no tax account
    ''' checked, opens the database, normalises the account and units inputs, asks AppDataHelper for
    ''' the HTML and hands it to AppReports to show in the web control.
    ''' </summary>
    Private Sub generateReport()
        Dim objdataHelper As AppDataHelper
        Dim htmlOutput As String
        Dim objReports As AppReports
        Dim accList As New ArrayList
        Dim acc As Object

        Me.Cursor = Cursors.WaitCursor

        ' CheckedItems holds only ticked entries; each one is passed on as a plain string.
        For Each acc In lstTaxAccountNames.CheckedItems
            accList.Add(acc.ToString)
        Next

        ' With nothing checked the user gets a message, focus returns to the list and the cursor
        ' is reset before leaving, because the Try below is never reached.
        If accList.Count = 0 Then
            MsgBox(convertToSecondryLanguage("1379") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1379", TaxComputationDetailed_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            lstTaxAccountNames.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Created outside the Try so the Finally block can always call closeDatabase on it.
        objdataHelper = New AppDataHelper
        Try
            objdataHelper.openDatabase("")
            htmlOutput = ""

            ' Same rule as cmbTaxCategory_SelectedIndexChanged: the "ALL" category never asks for
            ' non-tax transactions, even if the box was checked earlier.
            If cmbTaxCategory.Text = "ALL" Then
                chkDisplayNonTaxTransactions.Checked = False
            End If

            Dim units As Decimal = 0
            Dim selectedAccName As String = ""
            cmbAccountsName1.Text = Trim(cmbAccountsName1.Text)
            ' An empty account name means no account filter. Text that matches no entry in
            ' accNameList exactly, with case sensitivity (for example a half-typed "ram"), is
            ' reset to "ALL" and also treated as no filter.
            If cmbAccountsName1.Text = "ALL" Then
                selectedAccName = ""
            Else
                If accNameList.Contains(cmbAccountsName1.Text) = True Then
                    selectedAccName = cmbAccountsName1.Text
                Else
                    cmbAccountsName1.Text = "ALL"
                    selectedAccName = ""
                End If
            End If

            ' TryParse leaves units at 0 when the text is not a number, so "12.5" gives 12.5 while
            ' "abc" or an empty box gives 0.
            Decimal.TryParse(txtUnits.Text.Trim(), units)
            ' The category is passed in lower case, the accounts as the checked names, and the
            ' amount filter as the checkbox state, the cmbOperation text and units.
            htmlOutput = objdataHelper.generateTaxComputationDetailedReport(Me.calFromDate.Value, Me.calToDate.Value, _
                                            cmbTaxCategory.Text.ToLower(), chkDisplayNonTaxTransactions.Checked, accList, _
                                            chkApplyAmountFilter.Checked, cmbOperation.Text, units, selectedAccName)

            objReports = New AppReports
            objReports.displayReport(htmlOutput, webTaxComputationDetailed)

        Catch ex As Exception
            ' Failures are logged and reported through LogFile instead of being raised, so the
            ' cursor reset after the Try still runs.
            Dim objLogfile As New LogFile
            objLogfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & _
                                                vbNewLine & _
                                                ex.Message & _
                                                vbNewLine & _
                                                convertToSecondryLanguage("1144"), _
                                                "Operation Failed")
        Finally
            objdataHelper.closeDatabase()
        End Try

        Me.Cursor = Cursors.Default
        ' Focus moves to the report so the arrow keys scroll it, as allowed by the PreviewKeyDown
        ' handler.
        webTaxComputationDetailed.Focus()
    End Sub

    Private Sub chkDisplayNonTaxTransactions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayNonTaxTransactions.GotFocus, chkApplyAmountFilter.GotFocus
        chkGotFocus(sender, False)
    End Sub

    Private Sub chkDisplayNonTaxTransactions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            cmbTaxCategory.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            lstTaxAccountNames.Focus()
        End If
    End Sub

    Private Sub chkDisplayNonTaxTransactions_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayNonTaxTransactions.LostFocus, chkApplyAmountFilter.LostFocus
        chkLostFocus(sender, True)
    End Sub

    ''' <summary>
    ''' The non-tax checkbox is offered only for a specific category; choosing "ALL" unchecks it and
    ''' hides it.
    ''' </summary>
    Private Sub cmbTaxCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxCategory.SelectedIndexChanged
        chkDisplayNonTaxTransactions.Visible = True
        If cmbTaxCategory.Text = "ALL" Then
            chkDisplayNonTaxTransactions.Checked = False
            chkDisplayNonTaxTransactions.Visible = False
        End If
    End Sub

    Private Sub lstTaxAccountNames_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTaxAccountNames.GotFocus
        lstTaxAccountNames.BackColor = Color.Yellow
        lstTaxAccountNames.ForeColor = Color.Black
    End Sub

    Private Sub lstTaxAccountNames_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstTaxAccountNames.KeyDown
        ' Shift+Enter goes back to the non-tax checkbox when it is shown and otherwise to the
        ' category combo; Enter moves on to the fetch button.
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then
            'shift + enter pressed
            If chkDisplayNonTaxTransactions.Visible = True Then
                chkDisplayNonTaxTransactions.Focus()
            Else
                cmbTaxCategory.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            cmdFetchDetails.Focus()
        End If
    End Sub

    Private Sub lstTaxAccountNames_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTaxAccountNames.LostFocus
        ' Restores the list's normal colours after the yellow focus highlight.
        lstTaxAccountNames.BackColor = Color.FromArgb(48, 89, 153)
        lstTaxAccountNames.ForeColor = Color.White
    End Sub

    Private Sub lstTaxAccountNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTaxAccountNames.SelectedIndexChanged

    End Sub

    Private Sub webTaxComputationDetailed_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webTaxComputationDetailed.PreviewKeyDown
        ' Marking the arrow keys as input keys lets the browser control use them to scroll instead
        ' of having the form treat them as focus navigation.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        End If
    End Sub
    Private Sub calFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calFromDate.ValueChanged
        ' Keeps the BS start date text in step with the AD picker, but only in Nepali date mode.
        If displayNepaliDate = True Then
            Dim objNepDate As New AppNepaliDateConvertor
            Me.txtNepaliStartDate.Text = objNepDate.ToBS(calFromDate.Value)
        End If
    End Sub
    Private Sub txtNepaliDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliStartDate.GotFocus, txtNepaliEndDate.GotFocus, txtUnits.GotFocus
        txtGotFocus(sender)
    End Sub

    Private Sub txtNepaliDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliStartDate.LostFocus, txtNepaliEndDate.LostFocus, txtUnits.LostFocus
        txtLostFocus(sender)
    End Sub
    Private Sub txtNepaliStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliStartDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            calFromDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim objNepDate As New AppNepaliDateConvertor
            Dim errflg As Boolean
            errflg = False
            ' ToAD reports a bad BS date through the ByRef flag. Assigning the picker raises
            ' ValueChanged when the date changes, which rewrites the text box from the converted
            ' value.
            calFromDate.Value = objNepDate.ToAD(txtNepaliStartDate.Text, errflg)
            ' On a conversion error focus stays in the text box for correction; otherwise it moves
            ' on to the end date.
            If errflg = True Then
                txtNepaliStartDate.Focus()
            Else
                calToDate.Focus()
            End If
        End If
    End Sub
    Private Sub txtNepaliEndDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliEndDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            calToDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim objNepDate As New AppNepaliDateConvertor
            Dim errflg As Boolean
            errflg = False
            ' Same as the start date, except that a valid end date moves focus on to the tax
            ' category.
            calToDate.Value = objNepDate.ToAD(txtNepaliEndDate.Text, errflg)
            If errflg = True Then
                txtNepaliEndDate.Focus()
            Else
                cmbTaxCategory.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter selects the next tab-stop control in tab order and Shift+Enter the previous one,
    ''' wrapping at either end and including controls nested in containers such as panelAmtFilter.
    ''' </summary>
    Private Sub cal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calFromDate.KeyDown, calToDate.KeyDown, chkApplyAmountFilter.KeyDown, chkDisplayNonTaxTransactions.KeyDown, cmbOperation.KeyDown, cmbTaxCategory.KeyDown, txtUnits.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub chkApplyAmountFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyAmountFilter.CheckedChanged
        ' The units and operation inputs are shown only while the amount filter is on;
        ' generateReport still reads them either way and passes the checkbox state with them.
        panelAmtFilter.Visible = chkApplyAmountFilter.Checked
    End Sub

    ''' <summary>
    ''' Loads names, phones and emails for accounts in the listed groups into the three parallel
    ''' lists, adds an "ALL" entry at the top of each, and makes the names the autocomplete source
    ''' of cmbAccountsName1.
    ''' </summary>
    Private Sub loadAccounts()
        Dim objdatahelper As New AppDataHelper

        Try
            objdatahelper.openDatabase("")
            Dim groupArray(GlobalDefines.MAX_ACCOUNT_TYPE) As String
            Dim accNameArray(GlobalDefines.MAX_ACCOUNT_NAMES) As String

            groupArray(0) = "Cash-in-hand"
            groupArray(1) = "Bank A/Cs"
            groupArray(2) = "Sundry Debtors"
            groupArray(3) = "Sundry Creditors"
            groupArray(4) = "Indirect Expenses"
            groupArray(5) = "Direct Expenses"
            groupArray(6) = "Bank OD A/C"
            groupArray(7) = "Current Assets"
            groupArray(8) = "Fixed Assets"
            ' Slot 9 is set to an empty string after the nine named groups.
            groupArray(9) = ""

            objdatahelper.getGroupList(groupArray, accNameList, accPhoneList, accEmailList)
            ' "ALL" is inserted at index 0 of all three lists together, so the shared positions
            ' that the autocomplete handlers rely on stay aligned.
            accNameList.Insert(0, "ALL")
            accPhoneList.Insert(0, "")
            accEmailList.Insert(0, "")

            Me.cmbAccountsName1.AutoCompleteList = accNameList
            Me.cmbAccountsName1.Text = "ALL"

        Catch ex As Exception
            Dim objLogfile As New LogFile
            objLogfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & _
                                                    vbNewLine & _
                                                    ex.Message & _
                                                    vbNewLine & _
                                                    convertToSecondryLanguage("1144"), _
                                                    "Operation Failed")
        End Try
        ' Called after the Try/Catch, so the connection is closed whether or not loading failed.
        objdatahelper.closeDatabase()
    End Sub

    Private Sub frmTaxComputationDetailed_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hides the autocomplete dropdown when the form loses activation.
        cmbAccountsName1.DoHideAuto()
    End Sub

    ''' <summary>
    ''' Builds the dropdown from accounts whose name, phone or email contains the typed text,
    ''' ignoring case. For example, typing "98" lists every account with "98" in its phone number.
    ''' Empty text matches every entry, including "ALL".
    ''' </summary>
    Private Sub cmbAccountName1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbAccountsName1.BeforeDisplayingAutoComplete
        Dim str As String
        Dim match As New List(Of String)
        Dim i As Integer

        str = cmbAccountsName1.Text.ToLower
        ' A single index walks all three lists, which depends on them having the same length and
        ' order.
        For i = 0 To accNameList.Count - 1
            If accNameList(i).ToLower.Contains(str) OrElse _
                accPhoneList(i).ToLower.Contains(str) OrElse _
                accEmailList(i).ToLower.Contains(str) Then
                match.Add(accNameList(i))
                Continue For
            End If
        Next

        e.AutoCompleteList = match
        ' The first match is preselected.
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Answers the text box's itemExists question through the ByRef response: true when the search
    ''' text appears, ignoring case, in the selected account's name, phone or email.
    ''' </summary>
    Private Sub accExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbAccountsName1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf accPhoneList(accNameList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf accEmailList(accNameList.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub

    Private Sub cmbAccountsName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountsName1.GotFocus
        ' This GotFocus also runs the shared controlGotFocus handler; this one sets the yellow
        ' background of the account box.
        cmbAccountsName1.BackColor = Color.Yellow
    End Sub

    Private Sub cmbAccountsName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountsName1.LostFocus
        cmbAccountsName1.BackColor = Color.White
    End Sub

    Private Sub cmbAccountsName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbAccountsName1.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves on to the tax category only when the text exactly matches an account
            ' name or "ALL"; otherwise focus stays so the entry can be fixed.
            If accNameList.Contains(cmbAccountsName1.Text) = True Then
                cmbTaxCategory.Focus()
            End If
        End If
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        cmbAccountsName1.Focus()
    End Sub
    Private Sub calToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calToDate.ValueChanged
        ' Mirrors calFromDate_ValueChanged for the end date.
        If displayNepaliDate = True Then
            Dim objNepDate As New AppNepaliDateConvertor
            Me.txtNepaliEndDate.Text = objNepDate.ToBS(calToDate.Value)
        End If
    End Sub
End Class
