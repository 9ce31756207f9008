Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmGSTR2AReconcilanciliationReport
    ''' <summary>
    ''' Passed with a message id to getErrorCode to build the ERRCODE text shown in this form's
    ''' message boxes.
    ''' </summary>
    Public Const GSTR2AReconcilanciliationReport_FormCode As Integer = 1020
    ''' <summary>
    ''' The report period is set from outside through FromDateValue and ToDateValue. It must be
    ''' assigned before the form loads, because Load displays it and the reconcile click passes it
    ''' to the book-data query. If it is never set, it holds Date's default value.
    ''' </summary>
    Private FromDate As Date
    Private ToDate As Date
    ''' <summary>
    ''' Holds the full paths picked in the file dialog, in dialog order. Reconciliation reads each
    ''' path in this list, and an empty list stops reconciliation with message 1210.
    ''' </summary>
    Private importFileName As New List(Of String)
    ''' <summary>
    ''' Copied from the numeric control when reconciliation starts. matchAndReturnHTMLRows reads it
    ''' for every amount comparison and the report title prints it, so it must be set before the
    ''' HTML is generated.
    ''' </summary>
    Private dToleranceValue As Decimal
    ''' <summary>
    ''' HTML character reference for a long dash. It is shown in cells where one side has no entry
    ''' for a tax rate, and as the voucher number of a portal-only invoice.
    ''' </summary>
    Private sLongDash As String = "&#8212;"
    Public WriteOnly Property FromDateValue() As Date
        Set(ByVal value As Date)
            FromDate = value
        End Set
    End Property
    Public WriteOnly Property ToDateValue() As Date
        Set(ByVal value As Date)
            ToDate = value
        End Set
    End Property
    ''' <summary>
    ''' Replaces any earlier selection. The list and the file-name box are cleared before the dialog
    ''' opens, so cancelling leaves no file selected and the next reconcile stops with message 1210.
    ''' </summary>
    Private Sub btnUploadGSTR2AReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadGSTR2AReport.Click
        If importFileName.Count > 0 Then
            importFileName.Clear()
            txtFleName.Text = ""
        End If

        ' Only .xlsx files are offered and several can be picked at once. All picked files are
        ' merged into one portal table during reconciliation.
        OpenFileDialog1.Filter = "Excel Files|*.xlsx"
        OpenFileDialog1.InitialDirectory = FileIO.SpecialDirectories.Desktop
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Dim iCount As Integer = 0
            Dim importFileList As String = ""
            ' Each full path is kept so the file can be opened later, while the text box shows
            ' only file names, each followed by a semicolon. For example, a.xlsx and b.xlsx give
            ' 'a.xlsx;b.xlsx;'.
            For Each iFileName As String In OpenFileDialog1.FileNames

                'add uploaded file in import file names list 
                importFileName.Add(iFileName)

                'create import file list
                importFileList = importFileList + System.IO.Path.GetFileName(iFileName) + ";"

            Next
            txtFleName.Text = importFileList
        End If
    End Sub

    ''' <summary>
    ''' The permission check runs before anything else. On refusal the form hides and closes, and
    ''' Dispose is posted through BeginInvoke so that it runs after this handler has returned rather
    ''' than inside it.
    ''' </summary>
    Private Sub frmGSTR2AReconcilanciliationReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not AppUserPermissions.checkPermisions(Me.Name, Me.Text) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            ' KeyPreview lets the form receive key events before the focused control does.
            Me.KeyPreview = True
            'set field language
            loadControlsLanguage(Me)

            'update shortcut string
            updateShortcutStrings(Me)

            ' Company name, GSTIN and state are read once from the database and are only
            ' displayed. The connection opened here is closed after the tolerance default is set.
            Dim objAppDataHelper As New AppDataHelper
            objAppDataHelper.openDatabase()
            txtCompanyName.Text = objAppDataHelper.getCompanyName(False).ToUpper
            txtGSTIN.Text = objAppDataHelper.returnCompanyGSTIN()
            txtState.Text = returnStateCodeWithStateName(objAppDataHelper.findCompanyState())
            ' Both dates use the format chosen in the main menu's date-format box, so they follow
            ' that setting.
            txtDateFrom.Text = FromDate.ToString(frmNewMainMenu.cmbDateFormat.Text)
            txtDateTo.Text = ToDate.ToString(frmNewMainMenu.cmbDateFormat.Text)
            ' Default tolerance: amount differences up to 0.99 count as matches unless the user
            ' changes the value.
            nudToleranceValue.Value = CDec(0.99)
            objAppDataHelper.closeDatabase()
            ' Focus starts on the upload button, because choosing files is the first step.
            btnUploadGSTR2AReport.Select()
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole reconciliation. It checks the file list and tolerance, reads each selected
    ''' workbook into htGovPortalGSTR2A, loads the book data into htUsersGSTR2, then builds and
    ''' displays the HTML. A failure in any workbook aborts the run after a message, so no report is
    ''' built from the files read before it.
    ''' </summary>
    Private Sub btnMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconcile.Click
        'check if file has been selected
        If importFileName.Count = 0 Then
            MsgBox(convertToSecondryLanguage("1210") & vbNewLine & vbNewLine & _
                    "ERRCODE: " & getErrorCode("1210", GSTR2AReconcilanciliationReport_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        'tolerance value
        Try
            ' Zero or a negative value sets the tolerance to 0, which makes every amount
            ' comparison exact.
            If nudToleranceValue.Value > 0 Then
                dToleranceValue = nudToleranceValue.Value
            Else
                dToleranceValue = 0
            End If
        Catch ex As Exception
            MsgBox(convertToSecondryLanguage("1211") & vbNewLine & vbNewLine & _
                    "ERRCODE: " & getErrorCode("1211", GSTR2AReconcilanciliationReport_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End Try


        Dim objLogFile As New LogFile
        objLogFile.writetolog("btnMatch_Click", False)
        ' The wait cursor is restored on each exit path below: in the workbook Catch branch and in
        ' the final Finally.
        Me.Cursor = Cursors.WaitCursor
        Dim objAppDataHelper As New AppDataHelper
        ' Hashtable's constructor copies from an empty generic dictionary, so both tables start
        ' empty, and the generic type arguments do not restrict what is stored. Portal entries map
        ' a 'GSTIN;INVOICE' key to an inner Hashtable keyed by tax rate, and each inner entry
        ' holds one gstr2Type.
        Dim htGovPortalGSTR2A As New Hashtable(New Dictionary(Of String, ArrayList))
        Dim htUsersGSTR2 As Hashtable = New Hashtable(New Dictionary(Of String, ArrayList))
        If htGovPortalGSTR2A.Count > 0 Then
            htGovPortalGSTR2A.Clear()
        End If

        'loop thru all the files and split the data in table and rate wise
        Dim isHeaderRow1Found As Boolean = False
        Dim isheaderRow2Found As Boolean = False
        ' Each file gets its own Excel instance. Rows from all files collect in the same portal
        ' table, so an invoice spread over several files ends up as one entry.
        For Each iFileName As String In importFileName
            'reset end of data flags for each file
            isHeaderRow1Found = False
            ' Both flags are cleared for each file, so the blank rows that end one file's data do
            ' not end the next file's scan.
            isheaderRow2Found = False

            'open entered file
            Dim rowCount As Integer = 6
            Dim xlApp As New Excel.Application
            Dim xlWorkBook As Excel.Workbook = Nothing
            Dim xlWorkSheet As Excel.Worksheet = Nothing

            Try
                ' Opening the file or looking up the sheet throws when the file cannot be opened
                ' or has no sheet named B2B. Either case goes to the Catch below.
                xlWorkBook = xlApp.Workbooks.Open(iFileName)
                xlWorkSheet = xlWorkBook.Worksheets("B2B")
                'check for column 
                While (Not (isHeaderRow1Found) Or Not (isheaderRow2Found))
                    'create object for gstr2type
                    Dim iGstr2Type As New AppGSTPortal.gstr2Type

                    'iterate row count by 1
                    rowCount = rowCount + 1
                    ' The scan starts at row 7, because rowCount begins at 6 and is raised before
                    ' each read. It ends only after two consecutive rows with an empty first
                    ' column: the first blank sets isHeaderRow1Found, the second sets
                    ' isheaderRow2Found, and any non-blank row between them clears both. For
                    ' example, data in rows 7 to 40 and blanks in 41 and 42 stop the loop after
                    ' row 42, while a blank at 41 followed by data at 42 keeps it scanning.
                    If IsNothing(xlWorkSheet.Cells(rowCount, 1).Value) Then
                        If Not (isHeaderRow1Found) Then isHeaderRow1Found = True Else isheaderRow2Found = True
                    Else
                        'reset header row found 
                        isHeaderRow1Found = False
                        isheaderRow2Found = False

                        'assign data
                        If Not IsNothing(xlWorkSheet.Cells(rowCount, 1).Value) Then iGstr2Type.gstin = xlWorkSheet.Cells(rowCount, 1).Value.ToString
                        ' Columns read: 1 GSTIN, 2 particulars, 3 invoice number, 5 date, 6
                        ' invoice value, 7 stateCodeWithStateName, 9 rate, 10 taxable value, 11
                        ' IGST, 12 CGST, 13 SGST and 14 cess. Columns 4 and 8 are not read.
                        If Not IsNothing(xlWorkSheet.Cells(rowCount, 2).Value) Then iGstr2Type.particulars = xlWorkSheet.Cells(rowCount, 2).Value.ToString
                        ' The invoice number passes through replaceAllSpecialCharacters, and that
                        ' result becomes part of the matching key. Book-side keys therefore match
                        ' only if they carry the same text.
                        If Not IsNothing(xlWorkSheet.Cells(rowCount, 3).Value) Then iGstr2Type.supplierInvoiceNo = replaceAllSpecialCharacters(xlWorkSheet.Cells(rowCount, 3).Value.ToString)
                        ' Rows with no invoice number, or whose invoice number contains TOTAL in
                        ' any case, are skipped. They still count as non-blank, because the
                        ' blank-row flags were already cleared above, so such a row between blank
                        ' rows keeps the scan going.
                        If iGstr2Type.supplierInvoiceNo = "" OrElse iGstr2Type.supplierInvoiceNo.ToUpper.Contains("TOTAL") Then
                            Continue While
                        Else
                            ' The date is kept as the cell's text. It is only parsed later, with
                            ' Date.TryParse, when the invoice exists on the portal side alone.
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 5).Value) Then iGstr2Type.voucher_date = xlWorkSheet.Cells(rowCount, 5).Value.ToString
                            ' Decimal.TryParse sets the target to zero when the text does not
                            ' parse, so a non-numeric amount is read as 0 instead of raising an
                            ' error. The same holds for the rate and tax columns below.
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 6).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 6).Value.ToString, iGstr2Type.invoice_amount)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 7).Value) Then iGstr2Type.stateCodeWithStateName = xlWorkSheet.Cells(rowCount, 7).Value.ToString
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 9).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 9).Value.ToString, iGstr2Type.rate)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 10).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 10).Value.ToString, iGstr2Type.taxableAmount)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 11).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 11).Value.ToString, iGstr2Type.igst)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 12).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 12).Value.ToString, iGstr2Type.cgst)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 13).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 13).Value.ToString, iGstr2Type.sgst)
                            If Not IsNothing(xlWorkSheet.Cells(rowCount, 14).Value) Then Decimal.TryParse(xlWorkSheet.Cells(rowCount, 14).Value.ToString, iGstr2Type.cess)

                            'create key
                            Dim sKey As String = ""
                            ' The key joins the GSTIN and the processed invoice number with ';'
                            ' after upper-casing both, so matching ignores letter case. For
                            ' example, GSTIN 'ab1' with invoice number 'x9' gives 'AB1;X9'.
                            sKey = iGstr2Type.gstin.ToUpper & ";" & iGstr2Type.supplierInvoiceNo.ToUpper

                            '--participants data--
                            '1. check if gstin and supplier invoice is not already added
                            If htGovPortalGSTR2A.Contains(sKey) Then
                                '1.1 if supplier invoice is already added get it
                                Dim alGstr2AData As Hashtable = CType(htGovPortalGSTR2A(sKey), Hashtable)

                                '2.2 add tax rate
                                alGstr2AData(iGstr2Type.rate) = iGstr2Type
                                ' Rows for the same key from all selected files are merged here,
                                ' one entry per rate. A rate already present for that key is
                                ' replaced by the later row.
                                htGovPortalGSTR2A(sKey) = alGstr2AData
                            Else
                                '2.1 if gstin and supplier invoice does not exists add the same
                                Dim htGstr2AData As New Hashtable(New Dictionary(Of Decimal, AppGSTPortal.gstr2Type))

                                '2.2 add tax rate
                                htGstr2AData.Add(iGstr2Type.rate, iGstr2Type)

                                'add into array
                                htGovPortalGSTR2A.Add(sKey, htGstr2AData)
                            End If
                        End If
                    End If
                End While
            Catch ex As Exception
                ' A failure in any workbook logs the error, tells the user, restores the cursor
                ' and ends the whole reconciliation. The Finally below still closes that workbook
                ' and Excel before the sub exits.
                objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                   & ex.Message & vbNewLine _
                                                   & convertToSecondryLanguage("1144"), "Operation Failed")
                MsgBox(convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & _
                       convertToSecondryLanguage("1144"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Me.Cursor = Cursors.Default
                Exit Sub
            Finally
                ' Cleanup closes the workbook without saving and quits Excel, then passes the
                ' sheet, book and application to releaseObject, innermost first. Quit runs even
                ' when opening failed, because xlApp always exists at this point.
                If Not IsNothing(xlWorkBook) Then xlWorkBook.Close(False, iFileName)
                xlApp.Quit()

                If Not IsNothing(xlWorkSheet) Then releaseObject(xlWorkSheet)
                If Not IsNothing(xlWorkBook) Then releaseObject(xlWorkBook)
                releaseObject(xlApp)
            End Try
        Next

        'get user data
        Try
            Dim sReport As String = ""
            Dim iAppReports As New AppReports
            ' The database stays open through the book query and HTML generation, and the Finally
            ' below closes it. generateHTMLForGSTR2ReconcileReport opens and closes its own
            ' helper.
            objAppDataHelper.openDatabase()
            'generate GSTR2Report
            sReport = objAppDataHelper.generateGSTR2Report(FromDate, ToDate, False, False, False, Nothing, True, htUsersGSTR2)

            'generate report
            sReport = generateHTMLForGSTR2ReconcileReport(htGovPortalGSTR2A, htUsersGSTR2)
            ' The string returned by generateGSTR2Report is overwritten. That call matters for its
            ' effect on htUsersGSTR2, which starts empty here, and the page displayed is the
            ' reconciliation HTML built from both tables.
            iAppReports.displayReport(sReport, webGSTR2AReconciliation)
        Catch ex As Exception
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                               & ex.Message & vbNewLine _
                                               & convertToSecondryLanguage("1144"), "Operation Failed")
            MsgBox(convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & _
                   convertToSecondryLanguage("1144"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        Finally
            Me.Cursor = Cursors.Default
            objAppDataHelper.closeDatabase()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the complete report page. Each book key that is also in the portal table is compared
    ''' by matchAndReturnHTMLRows: it goes to the mismatched block if any cell differs beyond
    ''' tolerance, and to the matched block otherwise. Book-only keys go to 'Not Exist In Govt.
    ''' Portal' and portal-only keys to 'Not Exist In BookKeeper'. Errors are logged, and the string
    ''' returned is empty if the failure happens before the page is assembled.
    ''' </summary>
    Private Function generateHTMLForGSTR2ReconcileReport(ByVal htGovPortalGSTR2A As Hashtable, _
                                                            ByVal htUsersGSTR2 As Hashtable) As String
        Dim sCompany As String = "Company"
        Dim sCompanyReportTitle As String = "GSTR-2A Reconciliation Report"
        Dim objLogFile As New LogFile
        objLogFile.writetolog("entering - generateHTMLForGSTR2ReconcileReport()", False)

        Dim objAppDataHelper As New AppDataHelper
        Dim sHTML As String = ""
        Dim sBorderString As String = ""
        Dim sHeaderRow As String = ""
        Dim sDataCellCSS As String = ""
        Dim sDataCellNumberCSS As String = ""
        Dim sDataCellNumberMisMatchCSS As String = ""
        Dim sDataCellNumberMatchCSS As String = ""
        Dim sTR As String = ""
        Dim sRowSpan As String = ""
        Dim sDate As String = ""
        Dim sParticulars As String = ""
        Dim sGstinNumber As String = ""
        Dim sVoucherNumber As String = ""
        Dim sSupplierInvoiceNumber As String = ""
        Dim sStateCodeWithStateName As String = ""
        Dim sVID As String = ""

        Dim htGovtGSTR2A As New Hashtable(New Dictionary(Of String, AppGSTPortal.gstr2Type))
        htGovtGSTR2A = htGovPortalGSTR2A.Clone()
        Dim isMouseMoved As Boolean = False

        ' There is one counter per report group, and each one also drives that group's alternating
        ' shading.
        Dim iCounter As Integer = 0
        Dim iCompleteMatchedCounter As Integer = 0
        Dim iPartialMatchedCounter As Integer = 0
        Dim iGovtExtra As Integer = 0
        Dim iLocalExtra As Integer = 0
        Try
            ' The database is opened here only so the company name can be read for the page
            ' header. The Finally closes it.
            objAppDataHelper.openDatabase()

            'border string
            sBorderString = sBorderString & returnTRInHTMLReport()
            ' This header row of 15 cells is shared by all four tables. Each invoice block from
            ' matchAndReturnHTMLRows emits the same 15 columns in this order: six shared cells,
            ' data type, invoice value and seven rate columns. A column added here must also be
            ' added there.
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "GSTIN"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supplier Invoice No"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
            sBorderString = sBorderString & returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Data Type"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Invoice Value"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Tax Rate"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "SGST"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
            sBorderString = sBorderString & returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"


            'generate voucher body
            Dim sVoucherBodyComplteMatched As String = ""
            Dim sVoucherBodyPartialMatched As String = ""
            Dim sVoucherBodyGovtExtra As String = ""
            Dim sVoucherBodyLocalExtra As String = ""

            ' This loop follows book keys, so a portal key is looked at here only when the book
            ' has the same key. The second loop picks up portal keys the book lacks. Matches
            ' happen only where both tables use the same key text.
            For Each iGstin As String In htUsersGSTR2.Keys 'htUsersGSTR2
                If htGovPortalGSTR2A.ContainsKey(iGstin) Then
                    Dim isRowDataMisMatch As Boolean = False
                    Dim sTempVoucherBodyComplteMatched As String = ""
                    sTempVoucherBodyComplteMatched = sTempVoucherBodyComplteMatched + _
                        matchAndReturnHTMLRows(htGovPortalGSTR2A(iGstin), htUsersGSTR2(iGstin), _
                                               isDataMismatch:=isRowDataMisMatch)

                    ' matchAndReturnHTMLRows sets isRowDataMisMatch when any compared cell differs
                    ' beyond tolerance or a rate exists on only one side. Such invoices go to
                    ' sVoucherBodyComplteMatched, printed under 'Mismatched Records'. Invoices
                    ' without differences go to sVoucherBodyPartialMatched, printed under 'Matched
                    ' Records'.
                    If isRowDataMisMatch Then ''' GSTR2A report not matching
                        If frmNewMainMenu.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = True Then
                            ' Shading alternates by invoice, not by row. The counter is read
                            ' before it is raised, so the 1st, 3rd and later odd invoices of a
                            ' group stay plain, and the 2nd, 4th and later even ones have every
                            ' <tr> of their block shaded.
                            If iCompleteMatchedCounter Mod 2 = 1 Then
                                sTempVoucherBodyComplteMatched = sTempVoucherBodyComplteMatched.Replace("<tr>", "<tr bgcolor= '#f2f2f5'>")
                            End If
                        End If

                        sVoucherBodyComplteMatched = sVoucherBodyComplteMatched + sTempVoucherBodyComplteMatched
                        iCompleteMatchedCounter = iCompleteMatchedCounter + 1
                    Else ''' GSTR2A report matching
                        If frmNewMainMenu.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = True Then
                            If iCounter Mod 2 = 1 Then
                                sTempVoucherBodyComplteMatched = sTempVoucherBodyComplteMatched.Replace("<tr>", "<tr bgcolor= '#f2f2f5'>")
                            End If
                        End If

                        sVoucherBodyPartialMatched = sVoucherBodyPartialMatched + sTempVoucherBodyComplteMatched
                        iCounter = iCounter + 1

                    End If
                Else
                    ' For a book-only key, matchAndReturnHTMLRows receives Nothing for the portal
                    ' side and returns a single-sided block. The group this block is added to
                    ' already states the outcome.
                    Dim sTempVoucherBody As String = ""
                    Dim alArray As Hashtable = htUsersGSTR2(iGstin)
                    Dim isDataMisMatch As Boolean = False
                    sTempVoucherBody = matchAndReturnHTMLRows(Nothing, alArray, isDataMismatch:=isDataMisMatch)

                    If frmNewMainMenu.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = True Then
                        If iLocalExtra Mod 2 = 1 Then
                            sTempVoucherBody = sTempVoucherBody.Replace("<tr>", "<tr bgcolor= '#f2f2f5'>")
                        End If
                    End If
                    iLocalExtra = iLocalExtra + 1

                    sVoucherBodyLocalExtra = sVoucherBodyLocalExtra + sTempVoucherBody
                End If
            Next

            ' The empty Then branch leaves keys that exist in both tables alone, because the first
            ' loop has already reported them.
            For Each iGstin As String In htGovPortalGSTR2A.Keys 'htGovPortalGSTR2A
                If htUsersGSTR2.ContainsKey(iGstin) Then
                Else
                    Dim sTempVoucherBody As String = ""
                    Dim alArray As Hashtable = htGovPortalGSTR2A(iGstin)
                    Dim isDataMisMatch As Boolean = False
                    sTempVoucherBody = matchAndReturnHTMLRows(alArray, Nothing, isDataMismatch:=isDataMisMatch)
                    If frmNewMainMenu.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Checked = True Then
                        If iGovtExtra Mod 2 = 1 Then
                            sTempVoucherBody = sTempVoucherBody.Replace("<tr>", "<tr bgcolor= '#f2f2f5'>")
                        End If
                    End If
                    iGovtExtra = iGovtExtra + 1
                    sVoucherBodyGovtExtra = sVoucherBodyGovtExtra + sTempVoucherBody
                End If
            Next

            'get total records
            Dim iTotalRecords As Integer = iCounter + iCompleteMatchedCounter + iPartialMatchedCounter + iGovtExtra + iLocalExtra

            'generate header and footer
            sHTML = "" & _
    "<html><head>" & _
    "<meta http-equiv='content-type' content='text/html; charset=UTF-8'>" & _
    "<style>" & _
    "body{" & _
    "font-size:21px;" & _
    "}" & _
    "table,p{" & _
    "font-size:17px;" & _
    "}" & _
    "table, th, td {" & _
    "border: 1px solid black;" & _
    "border-collapse: collapse;" & _
    "}" & _
    "</style></head>" & _
    "<title>" & sCompanyReportTitle & "</title>" & _
    "<body style=""font-family:calibri;"">" & _
    "<font style='color:004071;font-weight:bold;text-transform:uppercase'>" & System.Net.WebUtility.HtmlEncode(objAppDataHelper.getCompanyName(False).ToUpper) & _
    "</font><br/>" & _
    "<font style='font-weight:bold;'>" & sCompanyReportTitle & "</font><br>"

            ' Total Records adds the group counters. The matched count is included even when
            ' chkShowMatched hides the matched table. Each link here points to the named anchor
            ' written before its table.
            sHTML = sHTML + "<br>" + "Total Records:- " & iTotalRecords
            sHTML = sHTML + "<br>" + "<a href=#matchedRecords>Matched Records</a>:- " & iCounter
            sHTML = sHTML + "<br>" + "<a href=#unmatchedRecords>Unmatched Records</a>:- " & iCompleteMatchedCounter + iPartialMatchedCounter
            sHTML = sHTML + "<br>" + "<a href=#notAvailableInGovtPortal>Not Exist In Govt. Portal</a>:- " & iLocalExtra
            sHTML = sHTML + "<br>" + "<a href=#notAvailableInBookKeeper>Not Exist In Book Keeper</a>:- " & iGovtExtra & "<br>"
            ' The title shows the tolerance actually applied, so 0 appears when the control held
            ' zero or less.
            sHTML = sHTML + "<b><center>Reconciliation of GSTR-2A with Tolerance of " & dToleranceValue & " ₹.</center></b>" & "<br>"

            ' Removes that inline border declaration from the header cells if the helpers produced
            ' it, leaving the stylesheet's 1px black border in force.
            sBorderString = sBorderString.Replace("border: 1px solid #ddd;", "")

            ' Only the matched table is optional. The other three tables are always written, even
            ' when empty, so their anchors still resolve.
            If chkShowMatched.Checked = True Then
                sHTML = sHTML + "<a name='matchedRecords'>"
                sHTML = sHTML + "<table width='100%' cellpadding=3>"
                sHTML = sHTML + "<caption><b>Matched Records</b></caption>"
                sHTML = sHTML + sBorderString
                sHTML = sHTML + sVoucherBodyPartialMatched
                sHTML = sHTML + "</table><br>"
            End If

            sHTML = sHTML + "<a name='unmatchedRecords'>"
            sHTML = sHTML + "<table width='100%' cellpadding=3>"
            sHTML = sHTML + "<caption><b>Mismatched Records</b></caption>"
            sHTML = sHTML + sBorderString
            sHTML = sHTML + sVoucherBodyComplteMatched
            sHTML = sHTML + "</table><br>"

            'not available in gov portal
            sHTML = sHTML + "<a name='notAvailableInGovtPortal'>"
            sHTML = sHTML + "<table width='100%' cellpadding=3>"
            sHTML = sHTML + "<caption><b>Not Exist In Govt. Portal</b></caption>"
            sHTML = sHTML + sBorderString
            sHTML = sHTML + sVoucherBodyLocalExtra
            sHTML = sHTML + "</table><br>"

            'not available in book keeper
            sHTML = sHTML + "<a name='notAvailableInBookKeeper'>"
            sHTML = sHTML + "<table width='100%' cellpadding=3>"
            sHTML = sHTML + "<caption><b>Not Exist In BookKeeper</b></caption>"
            sHTML = sHTML + sBorderString
            sHTML = sHTML + sVoucherBodyGovtExtra
            sHTML = sHTML + "</table><br>"

            sHTML = sHTML + "</body></html>"

        Catch ex As Exception
            ' Errors are only logged here, with no message box. The caller then displays whatever
            ' string comes back.
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1209"), "Operation Failed")

        Finally
            objAppDataHelper.closeDatabase()
        End Try
        objLogFile.writetolog("exiting - generateGSTR2Report()", False)
        Return sHTML
    End Function
    ''' <summary>
    ''' Builds the rows of one invoice key. Each side is a Hashtable from tax rate to gstr2Type, and
    ''' either side may be Nothing. With both sides present, it returns a user block then a portal
    ''' block, each with one row per rate found on either side. It sets isDataMismatch when any cell
    ''' differs beyond dToleranceValue or a rate is missing on one side. With one side present, it
    ''' returns a single block and sets the flag. With neither side, it returns an empty string.
    ''' </summary>
    Private Function matchAndReturnHTMLRows(ByVal htGovtGSTR2Voucher As Hashtable, ByVal htUserGSTR2Voucher As Hashtable, Optional ByRef isDataMismatch As Boolean = False) As String

        'initialize variable
        isDataMismatch = False
        ' These counts size the rowspan of the label cells. In the two-sided case they are
        ' recalculated after both rate loops.
        Dim iGovtDTypeCount As Integer = 0
        Dim iUserDTypeCount As Integer = 0

        'get govt data type count
        If Not IsNothing(htGovtGSTR2Voucher) Then iGovtDTypeCount = htGovtGSTR2Voucher.Keys.Count

        'get user data type count
        If Not IsNothing(htUserGSTR2Voucher) Then iUserDTypeCount = htUserGSTR2Voucher.Keys.Count


        Dim sGovtTRHTML As String = ""
        Dim sUserTRHTML As String = ""
        ' This inline style colours a cell red. Each mismatching cell uses it, and so do all
        ' shared and label cells of a block once any mismatch is found.
        Dim sDataCellNumberMisMatchCSS As String = " style='color:#CC0000'"
        Dim sDataCellNumberMatchCSS As String = ""
        Dim sDataCellNumberCSS As String = ""
        Dim sDate As String = ""
        Dim sParticulars As String = ""
        Dim sGstinNumber As String = ""
        Dim sVoucherNumber As String = ""
        Dim sSupplierInvoiceNumber As String = ""
        Dim sStateCodeWithStateName As String = ""
        Dim sVID As String = ""
        Dim dUserInvoiceValue As Decimal = 0
        Dim dGstaInvoiceValue As Decimal = 0
        Dim objAppDataHelper As New AppDataHelper
        Dim sVoucherBody As String = ""

        'check if there are user and gov portal data in a particular gstin
        If Not IsNothing(htUserGSTR2Voucher) AndAlso Not IsNothing(htGovtGSTR2Voucher) Then
            ' User rates drive the first pass. Each rate adds one row to each block: compared cell
            ' by cell when the portal has the same rate, or filled with dashes on the portal side
            ' when it does not.
            For Each dType As Decimal In htUserGSTR2Voucher.Keys
                Dim iTmpGovGstr2 As New AppGSTPortal.gstr2Type
                Dim iUserGstr2 As New AppGSTPortal.gstr2Type
                iUserGstr2 = htUserGSTR2Voucher(dType)

                ' The shared columns come from the first user entry visited. Its date is converted
                ' with convertDateFromSqliteToDisplayFormat and shown as dd-MMM-yyyy, and its
                ' voucher number is HTML-encoded here because it is later placed inside a link.
                If sDate = "" Then
                    sDate = objAppDataHelper.convertDateFromSqliteToDisplayFormat(iUserGstr2.voucher_date).ToString("dd-MMM-yyyy")
                    sParticulars = iUserGstr2.particulars
                    sGstinNumber = iUserGstr2.gstin
                    sVoucherNumber = System.Net.WebUtility.HtmlEncode(iUserGstr2.vchNo)
                    sSupplierInvoiceNumber = iUserGstr2.supplierInvoiceNo
                    sStateCodeWithStateName = iUserGstr2.stateCodeWithStateName
                    sVID = iUserGstr2.v_id
                End If

                'check if govt portal have the same row as user data
                If htGovtGSTR2Voucher.ContainsKey(dType) Then
                    iTmpGovGstr2 = htGovtGSTR2Voucher(dType)

                    ' sGovtTRHTML collects the rows shown under 'User Data' and receives the user
                    ' figures. sUserTRHTML collects the 'Govt. Portal Data' rows and receives the
                    ' portal figures. Every row is added to both strings, so the two blocks always
                    ' have the same number of rows.
                    sGovtTRHTML = sGovtTRHTML + "<tr>"
                    sUserTRHTML = sUserTRHTML + "<tr>"

                    'rate
                    Dim sCSS As String = ""
                    ' The rate uses an exact comparison, without tolerance.
                    If iTmpGovGstr2.rate = iUserGstr2.rate Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.rate, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.rate, decimalFormat) & "</td>"

                    'invoice val
                    dUserInvoiceValue = dUserInvoiceValue + iUserGstr2.invoice_amount
                    ' Invoice value is shown but never compared. The user value adds
                    ' invoice_amount over every user rate entry. The portal value is replaced by
                    ' each portal entry visited in either loop, so it ends as the last one's
                    ' amount. For example, user rates carrying 100 and 200 show 300.
                    dGstaInvoiceValue = iTmpGovGstr2.invoice_amount

                    'taxable amount
                    If (iTmpGovGstr2.taxableAmount = iUserGstr2.taxableAmount) OrElse _
                        (Math.Abs(iTmpGovGstr2.taxableAmount - iUserGstr2.taxableAmount) <= dToleranceValue) Then
                        ' An amount counts as matching when it is equal or when the absolute
                        ' difference is at most dToleranceValue. With tolerance 0.99, taxable
                        ' 1000.50 against 1000.00 differs by 0.50 and matches. 1001.00 against
                        ' 1000.00 differs by 1.00, so it turns red and flags the invoice.
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.taxableAmount, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.taxableAmount, decimalFormat) & "</td>"

                    'igst
                    If (iTmpGovGstr2.igst = iUserGstr2.igst) OrElse _
                        (Math.Abs(iTmpGovGstr2.igst - iUserGstr2.igst) <= dToleranceValue) Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.igst, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.igst, decimalFormat) & "</td>"

                    'cgst
                    If (iTmpGovGstr2.cgst = iUserGstr2.cgst) OrElse _
                        (Math.Abs(iTmpGovGstr2.cgst - iUserGstr2.cgst) <= dToleranceValue) Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.cgst, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.cgst, decimalFormat) & "</td>"

                    'sgst
                    If (iTmpGovGstr2.sgst = iUserGstr2.sgst) OrElse _
                        (Math.Abs(iTmpGovGstr2.sgst - iUserGstr2.sgst) <= dToleranceValue) Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.sgst, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.sgst, decimalFormat) & "</td>"

                    'cess
                    If (iTmpGovGstr2.cess = iUserGstr2.cess) OrElse _
                        (Math.Abs(iTmpGovGstr2.cess - iUserGstr2.cess) <= dToleranceValue) Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(iUserGstr2.cess, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(iTmpGovGstr2.cess, decimalFormat) & "</td>"

                    'total tax value
                    Dim dGovtGstr2ATotalTaxValue As Decimal = iTmpGovGstr2.igst + iTmpGovGstr2.cgst + iTmpGovGstr2.sgst + iTmpGovGstr2.cess
                    ' Total tax is IGST plus CGST plus SGST plus cess on each side, and it gets
                    ' its own tolerance test. Differences that pass one by one can therefore fail
                    ' here: with tolerance 0.99, IGST off by 0.60 and cess off by 0.60 in the same
                    ' direction give a total difference of 1.20.
                    Dim dUserDataTotalTaxValue As Decimal = iUserGstr2.igst + iUserGstr2.cgst + iUserGstr2.sgst + iUserGstr2.cess
                    If (dGovtGstr2ATotalTaxValue = dUserDataTotalTaxValue) OrElse _
                        (Math.Abs(dGovtGstr2ATotalTaxValue - dUserDataTotalTaxValue) <= dToleranceValue) Then
                        sCSS = sDataCellNumberMatchCSS
                    Else
                        sCSS = sDataCellNumberMisMatchCSS
                        isDataMismatch = True
                    End If
                    sGovtTRHTML = sGovtTRHTML + "<td align=right " & sCSS & ">" & Format(dUserDataTotalTaxValue, decimalFormat) & "</td>"
                    sUserTRHTML = sUserTRHTML + "<td align=right " & sCSS & ">" & Format(dGovtGstr2ATotalTaxValue, decimalFormat) & "</td>"

                    sGovtTRHTML = sGovtTRHTML + "</tr>"
                    sUserTRHTML = sUserTRHTML + "</tr>"
                Else
                    ' For a user rate that the portal lacks, the user block shows the user figures
                    ' and the portal block shows that rate with dashes. Both rows are red and the
                    ' invoice is flagged.
                    sGovtTRHTML = sGovtTRHTML + "<tr>"
                    sUserTRHTML = sUserTRHTML + "<tr>"

                    dUserInvoiceValue = dUserInvoiceValue + iUserGstr2.invoice_amount
                    'rate
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.rate, decimalFormat) & "</td>"
                    'taxable
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.taxableAmount, decimalFormat) & "</td>"
                    'igst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.igst, decimalFormat) & "</td>"
                    'cgst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.cgst, decimalFormat) & "</td>"
                    'sgst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.sgst, decimalFormat) & "</td>"
                    'cess
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.cess, decimalFormat) & "</td>"
                    'tax value
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iUserGstr2.igst + iUserGstr2.cgst + iUserGstr2.sgst + iUserGstr2.cess, decimalFormat) & "</td>"

                    'rate
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(dType, decimalFormat) & "</td>"
                    'taxable
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'igst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'cgst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'sgst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'cess
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'tax value
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"

                    sGovtTRHTML = sGovtTRHTML + "</tr>"
                    sUserTRHTML = sUserTRHTML + "</tr>"
                    '--------govt portal row not present--------------
                    isDataMismatch = True
                End If
            Next

            'check for rows not in user data
            For Each dType As Decimal In htGovtGSTR2Voucher.Keys
                'get different voucher entries
                Dim iTmpGovGstr2 As New AppGSTPortal.gstr2Type
                ' The second pass adds rows for rates only the portal has. Rates already handled
                ' in the first pass are skipped by the ContainsKey test.
                iTmpGovGstr2 = htGovtGSTR2Voucher(dType)
                Dim iTmpUserGstr2 As New AppGSTPortal.gstr2Type

                ' htUserGSTR2Voucher cannot be Nothing here, because this code runs only in the
                ' branch that requires both sides.
                If Not htUserGSTR2Voucher.ContainsKey(dType) Then
                    ' A portal-only rate adds one row to each block.
                    iUserDTypeCount = iUserDTypeCount + 1
                    'add in table
                    sGovtTRHTML = sGovtTRHTML + "<tr>"
                    ' This mirrors the user-only case: the user block gets the portal rate with
                    ' dashes, and the portal block gets the portal figures.
                    sUserTRHTML = sUserTRHTML + "<tr>"

                    ' The portal invoice value is overwritten here too, so a portal-only rate can
                    ' decide the value shown in the portal block.
                    dGstaInvoiceValue = iTmpGovGstr2.invoice_amount
                    ''' govt portal
                    'rate
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(dType, decimalFormat) & "</td>"
                    'taxable
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'igst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'cgst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'sgst
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'cess
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"
                    'tax value
                    sGovtTRHTML = sGovtTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & sLongDash & "</td>"

                    ''' user data
                    'rate
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.rate, decimalFormat) & "</td>"
                    'taxable
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.taxableAmount, decimalFormat) & "</td>"
                    'igst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.igst, decimalFormat) & "</td>"
                    'cgst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.cgst, decimalFormat) & "</td>"
                    'sgst
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.sgst, decimalFormat) & "</td>"
                    'cess
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.cess, decimalFormat) & "</td>"
                    'tax value
                    sUserTRHTML = sUserTRHTML + "<td align=right" & sDataCellNumberMisMatchCSS & ">" & Format(iTmpGovGstr2.igst + iTmpGovGstr2.cgst + iTmpGovGstr2.sgst + iTmpGovGstr2.cess, decimalFormat) & "</td>"

                    sGovtTRHTML = sGovtTRHTML + "</tr>"
                    sUserTRHTML = sUserTRHTML + "</tr>"
                    '--------user row not present------------------
                    isDataMismatch = True
                End If
            Next

            'add to voucher body
            ' Both blocks now hold one row per rate found on either side, so both counts equal it.
            iGovtDTypeCount = iUserDTypeCount
            ' The first row holds the six shared cells, the User Data label and the user invoice
            ' value, followed by the cells of the first user rate row. The remaining user rows
            ' come next, and then a new row opens the portal block the same way.
            sVoucherBody = sVoucherBody & "<tr>"
            ' The shared columns span both blocks, twice the number of rates found on either side.
            ' Rates 5 and 18 on both sides give two User Data rows and two Govt. Portal Data rows,
            ' so the rowspan is 4.
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & sDate & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & System.Net.WebUtility.HtmlEncode(sParticulars) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & System.Net.WebUtility.HtmlEncode(sGstinNumber) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    "><a href='bk://v_id?" & sVID & "'>" & sVoucherNumber & "</a></td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & System.Net.WebUtility.HtmlEncode(sSupplierInvoiceNumber) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iUserDTypeCount + iGovtDTypeCount & "; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & System.Net.WebUtility.HtmlEncode(sStateCodeWithStateName) & "</td>"

            ' Label and invoice-value cells span only their own block, that is, the number of
            ' rates in it, while the shared cells above span both blocks.
            sVoucherBody = sVoucherBody + "<td rowspan='" & iUserDTypeCount & "'; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & "User Data" & "</td>"
            ' Substring(4) drops the four characters of the '<tr>' that the row string starts
            ' with. This lets the first rate row's cells continue the row that holds the spanning
            ' cells.
            sVoucherBody = sVoucherBody + "<td rowspan='" & iUserDTypeCount & "'; align=right " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & Format(dUserInvoiceValue, decimalFormat) & "</td>" & _
                    sGovtTRHTML.Substring(4)

            ' The portal block opens its own row, which carries the label, the portal invoice
            ' value and the first portal rate row, again with its leading '<tr>' removed.
            sVoucherBody = sVoucherBody + "<tr><td rowspan='" & iGovtDTypeCount & "'; align=left " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & "Govt. Portal Data" & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan='" & iGovtDTypeCount & "'; align=right " & _
                    IIf(isDataMismatch = True, sDataCellNumberMisMatchCSS, sDataCellNumberMatchCSS) & _
                    ">" & Format(dGstaInvoiceValue, decimalFormat) & "</td>" & _
                    sUserTRHTML.Substring(4)

        Else
            ' For a single-sided invoice, the present table's rows are printed without red
            ' colouring, because sDataCellNumberCSS is empty. The block is labelled by which side
            ' was passed.
            Dim htInterimData As Hashtable = Nothing
            '---------data present on one side only for that gstin-------
            '1. take whichever data is present
            If Not IsNothing(htUserGSTR2Voucher) Then
                htInterimData = htUserGSTR2Voucher
            ElseIf Not IsNothing(htGovtGSTR2Voucher) Then
                htInterimData = htGovtGSTR2Voucher
                'exit if both user and gov portal data is not present
            Else
                Return ""
            End If

            'initialize table date
            Dim sDataCount As String = ""
            Dim iCount As Decimal = 0
            Dim iTotalRateWiseCounter As Integer = 0

            'loop thru all tax rates
            For Each dRateWiseTax As Decimal In htInterimData.Keys

                'increment rate wise counter by 1
                iTotalRateWiseCounter = iTotalRateWiseCounter + 1

                Dim iUserGstr2 As New AppGSTPortal.gstr2Type
                iUserGstr2 = CType(htInterimData(dRateWiseTax), AppGSTPortal.gstr2Type)
                sDataCount = sDataCount + "<tr>"

                ' Descriptive fields are taken from the first entry whose particulars are
                ' non-empty. If the first entry's particulars are empty, a later entry overwrites
                ' them.
                If sParticulars = "" Then
                    sParticulars = iUserGstr2.particulars
                    sGstinNumber = iUserGstr2.gstin
                    sSupplierInvoiceNumber = iUserGstr2.supplierInvoiceNo
                    sStateCodeWithStateName = iUserGstr2.stateCodeWithStateName
                End If

                ' Book entries supply a converted date, a voucher number, a link id and an invoice
                ' value summed over rates. Portal entries have no voucher, so the number shows a
                ' dash and no link is written.
                If Not IsNothing(htUserGSTR2Voucher) Then
                    'convert to display format
                    sDate = objAppDataHelper.convertDateFromSqliteToDisplayFormat(iUserGstr2.voucher_date).ToString("dd-MMM-yyyy")
                    sVoucherNumber = System.Net.WebUtility.HtmlEncode(iUserGstr2.vchNo)
                    iCount = iCount + iUserGstr2.invoice_amount
                    sVID = iUserGstr2.v_id
                Else
                    'convert to display format
                    Dim dTempDate As Date = Now.Date
                    ' Portal dates are the sheet's cell text. Text that Date.TryParse cannot read
                    ' under the current culture is shown as today's date.
                    If Not Date.TryParse(iUserGstr2.voucher_date, dTempDate) Then dTempDate = Now.Date
                    sDate = dTempDate.ToString("dd-MMM-yyyy")
                    sVoucherNumber = sLongDash
                    ' The portal invoice value is replaced for each rate, so the last rate entry
                    ' visited decides it, whereas the book values above are summed.
                    iCount = iUserGstr2.invoice_amount
                    sVID = ""
                End If
                'rate
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.rate, decimalFormat) & "</td>"
                'taxable
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.taxableAmount, decimalFormat) & "</td>"
                'igst
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.igst, decimalFormat) & "</td>"
                'cgst
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.cgst, decimalFormat) & "</td>"
                'sgst
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.sgst, decimalFormat) & "</td>"
                'cess
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.cess, decimalFormat) & "</td>"
                'tax value
                sDataCount = sDataCount + "<td align=right" & sDataCellNumberCSS & ">" & Format(iUserGstr2.igst + iUserGstr2.cgst + iUserGstr2.sgst + iUserGstr2.cess, decimalFormat) & "</td>"
                sDataCount = sDataCount + "</tr>"
            Next

            'add invoice num, supplier invoice num, particulars, gstin
            sVoucherBody = sVoucherBody & "<tr>"
            ' The rowspan equals the number of rate entries, so the shared cells cover every rate
            ' row. With three rates, the first row carries eight spanning cells plus one rate row,
            ' and two more rows follow.
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & sDate & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & System.Net.WebUtility.HtmlEncode(sParticulars) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & System.Net.WebUtility.HtmlEncode(sGstinNumber) & "</td>"
            ' A link is written only when sVID is non-empty. Portal-only blocks always leave it
            ' empty and show the plain dash.
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & String.Format(IIf(sVID <> "", "<a href='bk://v_id?" & sVID & "'>{0}</a>", "{0}"), sVoucherNumber) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & System.Net.WebUtility.HtmlEncode(sSupplierInvoiceNumber) & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan=" & iTotalRateWiseCounter & "; align=left " & sDataCellNumberCSS & ">" & System.Net.WebUtility.HtmlEncode(sStateCodeWithStateName) & "</td>"

            sVoucherBody = sVoucherBody + "<td rowspan='" & iTotalRateWiseCounter & "'; align=left " & sDataCellNumberCSS & ">" & IIf(IsNothing(htUserGSTR2Voucher), "Govt. Portal Data", "User Data") & "</td>"
            sVoucherBody = sVoucherBody + "<td rowspan='" & iTotalRateWiseCounter & "'; align=right " & sDataCellNumberCSS & ">" & Format(iCount, decimalFormat) & "</td>" & sDataCount.Substring(4)
            ' One-sided invoices always report a mismatch. generateHTMLForGSTR2ReconcileReport
            ' places them by which loop found them, not by this flag.
            isDataMismatch = True
        End If

        Return sVoucherBody
    End Function
    ''' <summary>
    ''' Handles both the toolbar quit button and the Exit menu item, hiding, closing and disposing
    ''' the form directly.
    ''' </summary>
    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click, ExitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each resize passes layout to the shared adjustForm helper.
    ''' </summary>
    Private Sub frmGSTR2AReconcilanciliationReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me)
    End Sub

    Private Sub frmGSTR2AReconcilanciliationReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    ''' <summary>
    ''' Only digits, '.' and control keys such as Backspace get through. Setting Handled stops any
    ''' other character from reaching the box.
    ''' </summary>
    Private Sub txtToleranceValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Do not allow non-integer input other than "." in textbox
        If (Char.IsControl(e.KeyChar) = False) And _
            Not ((Char.IsDigit(e.KeyChar) = True) Or (e.KeyChar = ".")) Then
            e.Handled = True

        End If
    End Sub
    ''' <summary>
    ''' Marks the arrow keys as input keys so the browser control receives them for scrolling the
    ''' report, instead of the form treating them as focus navigation.
    ''' </summary>
    Private Sub webRatioAnalysis_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webGSTR2AReconciliation.PreviewKeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        Else

        End If
    End Sub
    ''' <summary>
    ''' Focus styling for the check box is delegated to the shared chkGotFocus and chkLostFocus
    ''' helpers.
    ''' </summary>
    Private Sub CheckBoxControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowMatched.GotFocus
        chkGotFocus(sender)
    End Sub

    Private Sub CheckBoxControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowMatched.LostFocus
        chkLostFocus(sender)
    End Sub
    ''' <summary>
    ''' The text boxes and the tolerance control use the same delegation, through controlGotFocus
    ''' and controlLostFocus.
    ''' </summary>
    Private Sub TextBoxControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.GotFocus, txtDateFrom.GotFocus, txtDateTo.GotFocus, txtFleName.GotFocus, _
        txtGSTIN.GotFocus, txtState.GotFocus, nudToleranceValue.GotFocus
        controlGotFocus(sender)
    End Sub

    Private Sub TextBoxControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.LostFocus, txtDateFrom.LostFocus, txtDateTo.LostFocus, txtFleName.LostFocus, _
        txtGSTIN.LostFocus, txtState.LostFocus, nudToleranceValue.LostFocus
        controlLostFocus(sender)
    End Sub
    ''' <summary>
    ''' Each toolbar button forwards to the matching menu-item handler, so each output action has
    ''' one implementation.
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
        ExportAsPDFToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub htmlToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles htmlToolbarButton.Click
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Dot-matrix printing is chosen when the InvoicePageType setting contains 'Dot Matrix'. It
    ''' prints the displayed report's file path through AppReports, while other settings open the
    ''' browser's print preview. Both paths first record a usage event through sendAnalytics.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        If My.MySettings.Default.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "GSTR2AReconciliationReport", "DotMatrixPrint")

            ' Each print and export action stops when reportUrl gives Nothing for the browser, so
            ' nothing is sent on without a report location.
            If IsNothing(reportUrl(webGSTR2AReconciliation)) Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim iAppReports As New AppReports
            iAppReports.printOnDotMatrix(reportUrl(webGSTR2AReconciliation).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "GSTR2AReconciliationReport", "Print")

            'enable print
            webGSTR2AReconciliation.ShowPrintPreviewDialog()
        End If
    End Sub
    ''' <summary>
    ''' The Word, Excel, PDF and Internet Explorer actions all pass the local path of the displayed
    ''' report to AppReports.
    ''' </summary>
    Private Sub OpenInMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webGSTR2AReconciliation)) Then Exit Sub
        Dim iAppReports As New AppReports
        iAppReports.openInWord(reportUrl(webGSTR2AReconciliation).AbsolutePath)
    End Sub
    Private Sub OpenInMSExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webGSTR2AReconciliation)) Then Exit Sub
        Dim iAppReports As New AppReports
        iAppReports.openInExcel(reportUrl(webGSTR2AReconciliation).AbsolutePath)
    End Sub
    Private Sub ExportAsPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        If IsNothing(reportUrl(webGSTR2AReconciliation)) Then Exit Sub
        Dim iAppReports As New AppReports
        ' The PDF is produced under a fixed file name.
        iAppReports.convertToPDF(reportUrl(webGSTR2AReconciliation).AbsolutePath, "GSTR2A_Reconciliation_Report.pdf")
    End Sub
    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        cmdPreviewInIE_Click(sender, e)
    End Sub
    Private Sub cmdPreviewInIE_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(reportUrl(webGSTR2AReconciliation)) Then Exit Sub
        Dim iAppReports As New AppReports
        iAppReports.displayInIE(reportUrl(webGSTR2AReconciliation).AbsolutePath)
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control and Shift+Enter to the previous one, among tab stops
    ''' only, including nested controls and wrapping at the ends.
    ''' </summary>
    Private Sub chk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudToleranceValue.KeyDown, chkShowMatched.KeyDown, txtDateTo.KeyDown, _
        txtDateFrom.KeyDown, txtGSTIN.KeyDown, txtFleName.KeyDown, txtCompanyName.KeyDown, txtState.KeyDown
        ' Shift+Enter is tested first, because KeyCode excludes modifiers and the plain Enter
        ' branch would otherwise match it too.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, System.Windows.Forms.Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, System.Windows.Forms.Control), True, True, True, True)
        End If
    End Sub

    Private Sub webGSTR2AReconciliation_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webGSTR2AReconciliation.Navigating
        'get the link url 
        Dim sLinkString As String = e.Url.ToString

        'check for bk:// string 
        If sLinkString.Contains("bk://") Then
            'signal that the event is already handled by program
            e.Cancel = True

            'edit voucher
            editVoucher(sLinkString)
        End If
    End Sub
    Private Sub editVoucher(ByVal url As String)
        'create helper object
        Dim objAppDataHelper As New AppDataHelper
        Dim iVoucherTypeCode As Integer = 0

        'navigate according to the voucher type code
        Try
            'open database
            objAppDataHelper.openDatabase()

            'navigate
            Dim sVoucherType As String = ""
            ' The lookup needs the open database. The Finally closes it whether or not the lookup
            ' succeeds.
            iVoucherTypeCode = objAppDataHelper.navigateBKURL(url, sVoucherType)

        Catch ex As Exception
            'write exception to log file
            Dim objLogFile As New LogFile
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine _
                                                       & ex.Message & vbNewLine _
                                                       & convertToSecondryLanguage("1144"), _
                                                       "Operation Failed")

        Finally
            'close open connections
            objAppDataHelper.closeDatabase()
        End Try


        If navigateToForms(iVoucherTypeCode, Me) Then
            'refresh report 
            frmNewMainMenu.processCmbReportsDisplayReportEvent(Me.Text, Nothing, Nothing)
        End If

    End Sub

End Class
