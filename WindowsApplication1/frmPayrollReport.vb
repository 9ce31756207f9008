' A payroll report form that checks the user's permission on load, fills department, designation
' and employee filter lists from the database, and sets up the date pickers with optional Nepali
' (BS) date boxes. The display button turns the checked radio option and its combo into a report
' type and value; generateReport gets HTML from AppDataHelper and AppReports shows it in
' webPayrollReport. The print, Word, Excel, PDF and browser actions then work from the URL of the
' page already shown, so they do nothing until a report exists. empCodeAndNameHashMap is filled
' only during load and maps each "code-name" combo entry back to its employee code.
' displayNepaliDate is read once at load and steers the date handlers and Enter-key navigation.
Option Explicit On

Imports Newtonsoft.Json.Linq
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Data.SQLite
Imports System.Collections.Generic


Public Class frmPayrollReport
    Public Const PayrollReport_FormCode As Integer = 1076
    ''' <summary>
    ''' Keyed by the "empcode-empname" text shown in cmbEmployee, with the bare employee code as
    ''' value. The Hashtable(IDictionary) constructor copies the entries of the new, empty
    ''' Dictionary, so the map starts empty and is not tied to that Dictionary.
    ''' </summary>
    Dim empCodeAndNameHashMap As New Hashtable(New Dictionary(Of String, String))
    ''' <summary>
    ''' Copied from the main menu's Nepali date item at load; when True the BS text boxes are shown
    ''' and kept in step with the pickers.
    ''' </summary>
    Dim displayNepaliDate As Boolean

    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Errors from logging or disposal are ignored so the form still closes.
        On Error Resume Next
        Dim alog As LogFile = New LogFile
        alog.writetolog("cmdHide_Click()", False, False)
        alog.writetolog("me.hide()", False, False)
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdPreviewInIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' reportUrl gives Nothing before any report has been shown, so the preview is skipped
        ' until then.
        If IsNothing(reportUrl(webPayrollReport)) Then
            Exit Sub
        End If
        Dim appReport As AppReports = New AppReports()
        appReport.displayInIE(reportUrl(webPayrollReport).AbsolutePath)
    End Sub

    ''' <summary>
    ''' Handles F1 on this form by opening a fixed topic of the help file.
    ''' </summary>
    Private Sub frmDayBook_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, _
            "BookKeeperUserManual.htm#_Toc414195813")
    End Sub

    Private Sub frmPayrollReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On failure the form hides and closes, and Dispose is queued with BeginInvoke so it runs
        ' after this Load handler returns rather than inside it.
        If Not AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        Dim dbHelper As AppDataHelper = New AppDataHelper()
        Try
            dbHelper.openDatabase("")
            Dim otherReader As SQLiteDataReader = Nothing
            ' With True the reader yields a "designation" column and with False a "department"
            ' column, as the two loops read them.
            dbHelper.getDistinctDesignationOrDepartmentList(otherReader, True)
            ' "All" is inserted first so it stays at index 0 ahead of the database rows; blank
            ' values are skipped.
            cmbDesignation.Items.Insert(0, "All")
            While otherReader.Read
                If otherReader("designation") <> "" Then
                    cmbDesignation.Items.Add(otherReader("designation"))
                End If
            End While
            cmbDesignation.Text = "All"

            ' The reader variable is cleared before being passed in again for the next list.
            otherReader = Nothing
            dbHelper.getDistinctDesignationOrDepartmentList(otherReader, False)
            cmbDepartment.Items.Insert(0, "All")
            While otherReader.Read
                If otherReader("department") <> "" Then
                    cmbDepartment.Items.Add(otherReader("department"))
                End If
            End While
            cmbDepartment.Text = "All"

            otherReader = Nothing
            dbHelper.getEmployeecodeAndEmployeeNameList(otherReader)
            cmbEmployee.Items.Insert(0, "All")
            ' i is the next insert position, so employees follow "All" in reader order; rows need
            ' both a code and a name to be listed.
            Dim i As Integer = 1
            While otherReader.Read
                If otherReader("empcode") <> "" AndAlso otherReader("empname") <> "" Then
                    cmbEmployee.Items.Insert(i, otherReader("empcode") & "-" & otherReader("empname"))
                    ' Hashtable.Add throws on a duplicate "code-name" key. The Catch below
                    ' then ends the whole load, so later employees are missing from both the combo
                    ' and this map.
                    Me.empCodeAndNameHashMap.Add(otherReader("empcode") & "-" & otherReader("empname"), otherReader("empcode"))
                    i += 1
                End If
            End While
            cmbEmployee.SelectedIndex = 0
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine _
                                            & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
        ' All three combos are disabled first; checking optDepartment afterwards lets its
        ' CheckedChanged handler enable just cmbDepartment when the check state actually changes.
        cmbDepartment.Enabled = False
        cmbDesignation.Enabled = False
        cmbEmployee.Enabled = False
        optDepartment.Checked = True

        ' Must be set before the ValueChanged calls below, which only write BS dates when it is
        ' True.
        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked
        If displayNepaliDate Then
            txtNepaliStartDate.Visible = True
            txtNepaliEndDate.Visible = True
            ' In Nepali mode the pickers shrink from 226 to 110 pixels to make room for the BS
            ' boxes and use the main menu's date format.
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
        ' Called directly so the BS boxes show the initial dates, since no ValueChanged event
        ' fires for the pickers' starting values.
        calStartVoucherDate_ValueChanged(Nothing, Nothing)
        calEndVoucherDate_ValueChanged(Nothing, Nothing)

        ' Localized text and shortcut strings are applied after all controls are set up.
        GlobalDefines.loadControlsLanguage(CType(Me, System.Windows.Forms.Control))
        GlobalDefines.updateShortcutStrings(CType(Me, System.Windows.Forms.Form))
    End Sub

    Private Sub frmPayrollReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        GlobalDefines.adjustForm(CType(Me, Form), True, True)
    End Sub

    ''' <summary>
    ''' Each radio handler enables only its own combo; as the options are exclusive, just the
    ''' checked option's combo stays editable.
    ''' </summary>
    Private Sub optDepartment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDepartment.CheckedChanged
        If optDepartment.Checked Then
            cmbDepartment.Enabled = True
        Else
            cmbDepartment.Enabled = False
        End If
    End Sub

    Private Sub optDesignation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDesignation.CheckedChanged
        If optDesignation.Checked Then
            cmbDesignation.Enabled = True
        Else
            cmbDesignation.Enabled = False
        End If
    End Sub

    Private Sub optEmployee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEmployee.CheckedChanged
        If optEmployee.Checked Then
            cmbEmployee.Enabled = True
        Else
            cmbEmployee.Enabled = False
        End If
    End Sub

    Private Sub cmdDisplayPayRollReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplayPayRollReport.Click

        ' If no option is checked, both values stay empty strings.
        Dim reportType As String = ""
        Dim reportTypeValue As String = ""
        If optDepartment.Checked Then
            reportType = "Department"
            reportTypeValue = cmbDepartment.Text
        ElseIf optDesignation.Checked Then
            reportType = "Designation"
            reportTypeValue = cmbDesignation.Text
        ElseIf optEmployee.Checked Then
            reportType = "Employee"
            ' A picked employee is turned back into its code through the map; text not in the map
            ' yields Nothing from the Hashtable indexer.
            If cmbEmployee.Text = "All" Then
                reportTypeValue = "All"
            Else
                reportTypeValue = empCodeAndNameHashMap.Item(cmbEmployee.Text)
            End If
        End If

        Me.generateReport(reportType, reportTypeValue, chkDisplayEmployeeDetails.Checked, chkDisplayPaySheet.Checked, Me.chkDisplayMonthWiseSalary.Checked)

    End Sub
    ''' <summary>
    ''' Builds the payroll HTML in one of two modes and shows it. In month-wise mode each matching
    ''' employee gets their own report, and every part is followed by a page break: for a department
    ''' "Sales" holding three employees, that is three generatePayrollReport calls with reportType
    ''' "Department" and each employee's code. Otherwise a single call covers the whole filter.
    ''' </summary>
    Private Sub generateReport(ByVal reportType As String, ByVal reportTypeValue As String, ByVal displayEmployeeDetails As Boolean, ByVal displayPaySheet As Boolean, ByVal displayMonthWiseSalary As Boolean)

        Dim dbReader As SQLiteDataReader = Nothing
        Dim ret As Boolean
        Dim appReport As AppReports
        Dim dbhelper As New AppDataHelper()
        Dim paramValue(0) As String

        ' The wait cursor is reset at the end, after the Try block, so an error caught here still
        ' restores it.
        Me.Cursor = Cursors.WaitCursor

        Try
            dbhelper.openDatabase("")
            Dim htmlContent As String = ""

            ' Month-wise reports pass False for the details and pay sheet flags, matching the
            ' check box handlers that keep these options apart.
            If displayMonthWiseSalary Then
                Dim count As Integer = 0
                Dim sqlstring As String = ""
                ' The bare query selects every employee; a WHERE clause is added only for a
                ' specific value.
                sqlstring = "Select empCode From employee "
                If Me.optDepartment.Checked Then
                    If reportTypeValue <> "All" Then
                        ' Single quotes are doubled to stay inside the SQL literal, e.g. R&D's
                        ' becomes 'R&D''s'.
                        sqlstring = sqlstring & "Where department = '" & reportTypeValue.Replace("'", "''") & "'"
                    End If
                    ret = dbhelper.selectFromDatabase(sqlstring, dbReader, Nothing)
                    While dbReader.Read
                        htmlContent = htmlContent & dbhelper.generatePayrollReport(reportType, dbReader.Item("empCode").ToString, Me.calStartVoucherDate.Value.Date, Me.calEndVoucherDate.Value.Date, False, False, Me.chkDisplayMonthWiseSalary.Checked)
                        htmlContent = htmlContent & returnPageBreak
                    End While
                ElseIf Me.optDesignation.Checked Then
                    If reportTypeValue <> "All" Then
                        sqlstring = sqlstring & "Where designation = '" & reportTypeValue.Replace("'", "''") & "'"
                    End If
                    ret = dbhelper.selectFromDatabase(sqlstring, dbReader, Nothing)
                    While dbReader.Read
                        htmlContent = htmlContent & dbhelper.generatePayrollReport(reportType, dbReader.Item("empCode").ToString, Me.calStartVoucherDate.Value.Date, Me.calEndVoucherDate.Value.Date, False, False, Me.chkDisplayMonthWiseSalary.Checked)
                        htmlContent = htmlContent & returnPageBreak
                    End While
                ElseIf Me.optEmployee.Checked Then
                    ' "All" walks the map, not the database, so it covers only the employees
                    ' loaded into the combo at form load, in Hashtable order rather than combo
                    ' order.
                    If reportTypeValue = "All" Then
                        Dim myEnumerator As System.Collections.IDictionaryEnumerator = Me.empCodeAndNameHashMap.GetEnumerator()
                        Dim s1 As DictionaryEntry
                        While myEnumerator.MoveNext()
                            s1 = myEnumerator.Current
                            ' Entries keyed "All" are skipped; each other entry's value is the
                            ' employee code.
                            If s1.Key.ToString <> "All" Then
                                htmlContent = htmlContent & dbhelper.generatePayrollReport(reportType, Me.empCodeAndNameHashMap.Item(s1.Key), Me.calStartVoucherDate.Value.Date, Me.calEndVoucherDate.Value.Date, False, False, Me.chkDisplayMonthWiseSalary.Checked)
                                htmlContent = htmlContent & returnPageBreak
                            End If
                        End While
                    Else
                        ' reportTypeValue already holds the employee code worked out by the
                        ' display button.
                        htmlContent = htmlContent & dbhelper.generatePayrollReport(reportType, reportTypeValue, Me.calStartVoucherDate.Value.Date, Me.calEndVoucherDate.Value.Date, False, False, Me.chkDisplayMonthWiseSalary.Checked)
                        htmlContent = htmlContent & returnPageBreak
                    End If

                End If
            Else
                ' The filter value goes through as is: a department or designation name, an
                ' employee code, or "All", along with the detail and pay sheet check boxes.
                htmlContent = dbhelper.generatePayrollReport(reportType, reportTypeValue, Me.calStartVoucherDate.Value.Date, Me.calEndVoucherDate.Value.Date, Me.chkDisplayEmployeeDetails.Checked, Me.chkDisplayPaySheet.Checked, False)
            End If

            appReport = New AppReports()
            ' The HTML is rendered into webPayrollReport, whose URL the toolbar and menu actions
            ' later use.
            appReport.displayReport(htmlContent, webPayrollReport)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine _
                                            & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbhelper.closeDatabase()
        End Try
        Me.webPayrollReport.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The focus handlers that follow pass their sender to shared GlobalDefines helpers, one pair
    ''' per control kind.
    ''' </summary>
    Private Sub txtNepaliDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNepaliStartDate.GotFocus, txtNepaliEndDate.GotFocus
        GlobalDefines.txtGotFocus(sender)
    End Sub

    Private Sub txtNepaliDate_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNepaliStartDate.LostFocus, txtNepaliEndDate.LostFocus
        GlobalDefines.txtLostFocus(sender)
    End Sub

    Private Sub radioButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDepartment.GotFocus, optDesignation.GotFocus, optEmployee.GotFocus
        GlobalDefines.optGotFocus(sender, True)
    End Sub

    Private Sub radioButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDepartment.LostFocus, optDesignation.LostFocus, optEmployee.LostFocus
        GlobalDefines.optLostFocus(sender, True)
    End Sub

    Private Sub controls_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartment.GotFocus, cmbDesignation.GotFocus, cmbEmployee.GotFocus
        GlobalDefines.controlGotFocus(sender)
    End Sub

    Private Sub controls_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartment.LostFocus, cmbDesignation.LostFocus, cmbEmployee.LostFocus
        GlobalDefines.controlLostFocus(sender)
    End Sub

    Private Sub chk_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayEmployeeDetails.GotFocus, chkDisplayPaySheet.GotFocus, chkDisplayMonthWiseSalary.GotFocus
        GlobalDefines.chkGotFocus(sender, True)
    End Sub

    Private Sub chk_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayEmployeeDetails.LostFocus, chkDisplayPaySheet.LostFocus, chkDisplayMonthWiseSalary.LostFocus
        GlobalDefines.chkLostFocus(sender, True)
    End Sub

    ''' <summary>
    ''' Enter moves to the next control in tab order and Shift+Enter to the previous one, wrapping
    ''' at the ends; Shift+Enter is tested first because the plain Enter test would match it too.
    ''' </summary>
    Private Sub chk_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliStartDate.KeyDown, txtNepaliEndDate.KeyDown, chkDisplayEmployeeDetails.KeyDown, chkDisplayPaySheet.KeyDown, _
        chkDisplayMonthWiseSalary.KeyDown, optDepartment.KeyDown, optDesignation.KeyDown, optEmployee.KeyDown, cmbDepartment.KeyDown, cmbDesignation.KeyDown, cmbEmployee.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

#Region "Toolbar Menu Options"
    ''' <summary>
    ''' Each toolbar button forwards to the matching menu handler so both paths share one
    ''' implementation.
    ''' </summary>
    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        Me.ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printToolbarButton.Click
        Me.PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordToolbarButton.Click
        Me.OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excelToolbarButton.Click
        Me.OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub htmlToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles htmlToolbarButton.Click
        Me.PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.cmdHide_Click(sender, e)
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' With a dot matrix page type set, the shown report file is sent to that printer;
        ' otherwise the browser's own print preview opens.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            GlobalDefines.sendAnalytics("Reports", "InventoryItemSummaryReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webPayrollReport)) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim appReport As AppReports = New AppReports()
            appReport.printOnDotMatrix(reportUrl(webPayrollReport).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            GlobalDefines.sendAnalytics("Reports", "InventoryItemSummaryReport", "Print")
            Me.webPayrollReport.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        ' Like the preview, the Word, Excel and PDF exports do nothing until a report has been
        ' shown.
        If IsNothing(reportUrl(webPayrollReport)) Then
            Exit Sub
        End If
        Dim appReport As AppReports = New AppReports()
        appReport.openInWord(reportUrl(webPayrollReport).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webPayrollReport)) Then
            Exit Sub
        End If
        Dim appReport As AppReports = New AppReports()
        appReport.openInExcel(reportUrl(webPayrollReport).AbsolutePath)

    End Sub

    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webPayrollReport)) Then
            Exit Sub
        End If
        Dim appReport As AppReports = New AppReports()
        ' The PDF file name is taken from the main menu's selected report text with ".pdf" added.
        appReport.convertToPDF(reportUrl(webPayrollReport).AbsolutePath, frmNewMainMenu.cmbReports.Text & ".pdf")
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Checking details or the pay sheet clears the month-wise option, which cannot be combined
    ''' with them.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayEmployeeDetails.CheckedChanged, chkDisplayPaySheet.CheckedChanged
        If chkDisplayEmployeeDetails.Checked = True OrElse chkDisplayPaySheet.Checked = True Then
            chkDisplayMonthWiseSalary.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Clearing details fires chk_CheckedChanged while the pay sheet may still be checked, so that
    ''' handler unchecks month-wise; once both are clear, the last line checks it again. Trace:
    ''' details True, pay sheet True, month-wise checked, then details False clears month-wise, pay
    ''' sheet False changes nothing, and month-wise is restored to True.
    ''' </summary>
    Private Sub chkDisplayMonthWiseSalary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayMonthWiseSalary.CheckedChanged
        If chkDisplayMonthWiseSalary.Checked = True Then
            chkDisplayEmployeeDetails.Checked = False
            chkDisplayPaySheet.Checked = False
            chkDisplayMonthWiseSalary.Checked = True
        End If
    End Sub

#End Region

    Private Sub pdfToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' In Nepali mode Enter goes to the BS box beside the picker, otherwise straight to the end
    ''' date.
    ''' </summary>
    Private Sub calStartVoucherDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calStartVoucherDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            If displayNepaliDate Then
                Me.txtNepaliStartDate.Focus()
            Else
                Me.calEndVoucherDate.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shift+Enter goes back to the start date; Enter moves to the BS end box in Nepali mode, or to
    ''' the first filter option.
    ''' </summary>
    Private Sub calEndVoucherDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles calEndVoucherDate.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            calStartVoucherDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If displayNepaliDate Then
                Me.txtNepaliEndDate.Focus()
            Else
                Me.optDepartment.Focus()
            End If

        End If

    End Sub
    Private Sub calStartVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calStartVoucherDate.ValueChanged
        ' Each change rewrites the BS text from the picker's value; values flow only from picker
        ' to text box, and nothing happens when Nepali dates are off.
        If displayNepaliDate Then
            Dim dateConvertor As AppNepaliDateConvertor = New AppNepaliDateConvertor()
            txtNepaliStartDate.Text = dateConvertor.ToBS(Me.calStartVoucherDate.Value)
        End If
    End Sub
    Private Sub calEndVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calEndVoucherDate.ValueChanged
        If displayNepaliDate Then
            Dim dateConvertor As AppNepaliDateConvertor = New AppNepaliDateConvertor()
            txtNepaliEndDate.Text = dateConvertor.ToBS(Me.calEndVoucherDate.Value)
        End If
    End Sub


End Class
