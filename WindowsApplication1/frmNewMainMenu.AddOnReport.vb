Imports System.Data.SQLite
Imports System.Security
Imports System.Drawing.Drawing2D
Imports QRCoder
Imports Newtonsoft.Json

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    '***report variable

    'event handlers below
    'report

    Private Sub generateAddOnReport(addOnStruct As addOnInfo)

        ' The helper is created before the Try so that the Finally block can always call
        ' closeDatabase on it, even when the failure comes from loading the XML before
        ' openDatabase runs.
        Dim dbmain As New AppDataHelper
        ' Holds one reportInputs entry for each kept input element of the add-on. Each entry is
        ' later turned into one InputBox prompt and one text substitution in the SQL.
        Dim reportInputList As New ArrayList
        Dim reportSql As String = ""
        ' The five headings and the footer start empty, so any heading tag missing from the add-on
        ' still renders as an empty line break and is never Nothing when
        ' replaceFixedVariableToDisplay runs.
        Dim report_heading1 As String = ""
        Dim report_heading2 As String = ""
        Dim report_heading3 As String = ""
        Dim report_heading4 As String = ""
        Dim report_heading5 As String = ""
        ' Holds one reportTableInputs per th under thead, in document order. Position N here
        ' describes column N of the query result, so column order in the SQL must match the th
        ' order.
        Dim reportTableHeader As New ArrayList
        Dim reportTableBody As String = ""
        ' Holds the raw text of each th under tfoot, by column position. The text is either the
        ' token [SUM], [COUNT] or [SPACE], or literal text that is copied into the footer cell.
        Dim reportTableFooter As New ArrayList
        Dim reportFooter As String = ""

        ' Filled from the add-on's exception element and used only in the error message written by
        ' the Catch block. It stays empty if the failure happens before that element is read.
        Dim exceptionMsg As String = ""

        Try

            '*******main function starts here
            '***a. read xml and get heading
            'read xml here
            '***assign heading to the variables
            '***
            '***b. read tag for inputs
            '***do message box input here and replace SQL
            '***read sql
            '***get result tag
            '***run query fetch rows
            '***replace common variable and display
            '*******main function ends here

            '***a.  read xml and get heading
            'read xml here
            Dim doc As System.Xml.XmlDocument = New System.Xml.XmlDocument
            ' Setting XmlResolver to Nothing stops the loader from fetching external resources,
            ' such as DTDs or external entities, that the add-on file might reference.
            doc.XmlResolver = Nothing
            doc.Load(addOnStruct.addOnFileNameWithPath)
            ' Only function elements directly under the addon root are read. With several of them,
            ' sql, headings, body and footer text are overwritten by the last one, while inputs,
            ' header columns and footer cells keep accumulating.
            Dim reportFunction As Xml.XmlNodeList = doc.SelectNodes("/addon/function")

            For Each reportProperty As System.Xml.XmlNode In reportFunction

                For Each element As System.Xml.XmlNode In reportProperty.ChildNodes

                    ' Element names are matched case-sensitively, and any name not listed here is
                    ' silently ignored.
                    Select Case element.Name
                        Case "input"

                            ' Both fields start as empty strings so that the Length and Substring
                            ' checks below work even when varname or msg is absent.
                            Dim repInput As New reportInputs
                            repInput.msg = ""
                            repInput.variableName = ""

                            For Each subElement As System.Xml.XmlNode In element.ChildNodes
                                If subElement.Name = "varname" Then
                                    repInput.variableName = subElement.InnerText
                                ElseIf subElement.Name = "msg" Then
                                    repInput.msg = subElement.InnerText
                                End If
                            Next

                            'add to report input array
                            If repInput.variableName.Length > 4 AndAlso repInput.variableName.Substring(0, 4).ToLower() = "[var" AndAlso repInput.variableName.Substring(repInput.variableName.Length - 1, 1) = "]" Then
                                ' An input is kept only if its varname is longer than four
                                ' characters, starts with "[var" in any letter case and ends with
                                ' "]". For example, "[VarFrom]" is kept, while "var1" or "[v]" is
                                ' dropped, and a dropped input is never prompted for.
                                reportInputList.Add(repInput)
                            End If

                        Case "sql"
                            ' The SQL may contain the [var...] placeholders from the inputs plus
                            ' [STARTDATE] and [ENDDATE], all replaced as text before the query
                            ' runs.
                            reportSql = element.InnerText

                        Case "result"

                            For Each subElement As System.Xml.XmlNode In element.ChildNodes
                                If subElement.Name = "reportheading" Then
                                    ' Only heading1 to heading5 are recognised. Any other child of
                                    ' reportheading is ignored.
                                    For Each innerSubElement As System.Xml.XmlNode In subElement.ChildNodes
                                        If innerSubElement.Name = "heading1" Then
                                            report_heading1 = innerSubElement.InnerText
                                        ElseIf innerSubElement.Name = "heading2" Then
                                            report_heading2 = innerSubElement.InnerText
                                        ElseIf innerSubElement.Name = "heading3" Then
                                            report_heading3 = innerSubElement.InnerText
                                        ElseIf innerSubElement.Name = "heading4" Then
                                            report_heading4 = innerSubElement.InnerText
                                        ElseIf innerSubElement.Name = "heading5" Then
                                            report_heading5 = innerSubElement.InnerText
                                        End If
                                    Next
                                ElseIf subElement.Name = "reportview" Then

                                    For Each tableSubElement As System.Xml.XmlNode In subElement.ChildNodes
                                        If tableSubElement.Name = "table" Then
                                            For Each detailTableSubElement As System.Xml.XmlNode In tableSubElement.ChildNodes

                                                If detailTableSubElement.Name = "thead" Then
                                                    For Each theaderSubNode As System.Xml.XmlNode In detailTableSubElement.ChildNodes
                                                        If theaderSubNode.Name = "th" Then

                                                            ' Each header column carries its alignment, its
                                                            ' display type and its caption. The body and footer
                                                            ' loops look these up by the same column index.
                                                            Dim reportTableColumnName As New reportTableInputs
                                                            'check if tag has attribute

                                                            Try
                                                                ' When the align attribute is absent, ItemOf returns
                                                                ' Nothing and reading Value throws. The Catch turns
                                                                ' that into the default "left".
                                                                reportTableColumnName.align = theaderSubNode.Attributes.ItemOf("align").Value.ToString

                                                            Catch ex As Exception
                                                                reportTableColumnName.align = "left"
                                                            End Try

                                                            Try
                                                                ' Same fallback for type, defaulting to "text".
                                                                ' Later code treats "date" and "number" specially,
                                                                ' and any other value is shown unchanged.
                                                                reportTableColumnName.type = theaderSubNode.Attributes.ItemOf("type").Value.ToString

                                                            Catch ex As Exception
                                                                reportTableColumnName.type = "text"
                                                            End Try

                                                            ' The inner text of the th is the caption printed in
                                                            ' the header row.
                                                            reportTableColumnName.variableName = theaderSubNode.InnerText
                                                            reportTableHeader.Add(reportTableColumnName)

                                                        End If
                                                    Next
                                                ElseIf detailTableSubElement.Name = "tbody" Then
                                                    reportTableBody = detailTableSubElement.InnerText
                                                ElseIf detailTableSubElement.Name = "tfoot" Then
                                                    For Each theaderSubNode As System.Xml.XmlNode In detailTableSubElement.ChildNodes
                                                        If theaderSubNode.Name = "th" Then
                                                            ' Footer th entries line up with columns by
                                                            ' position: the first th is the footer for column 0,
                                                            ' and so on.
                                                            reportTableFooter.Add(theaderSubNode.InnerText)
                                                        End If
                                                    Next
                                                End If
                                            Next
                                        End If
                                    Next

                                ElseIf subElement.Name = "reportfooter" Then
                                    ' The footer text is run through the fixed-token replacement,
                                    ' and each line feed in it later becomes an HTML line break.
                                    reportFooter = subElement.InnerText
                                End If

                            Next
                        Case "exception"
                            exceptionMsg = element.InnerText

                    End Select

                Next

            Next


            '***b. read tag for inputs
            For Each item In reportInputList
                ' ArrayList items come back as Object, so they are cast back to the structure to
                ' read msg and variableName.
                Dim itemReportInputs As reportInputs = CType(item, reportInputs)
                ' The user's answer, or an empty string if the box is cancelled, replaces every
                ' occurrence of the placeholder in the SQL. Single quotes are doubled so that, for
                ' example, O'Neil becomes O''Neil inside a quoted SQL string literal.
                Dim itemValue As String = InputBox(itemReportInputs.msg, "Please Provide Input", "", -1, -1)
                '***do message box input here and replace SQL
                reportSql = reportSql.Replace(itemReportInputs.variableName, itemValue.Replace("'", "''"))
            Next

            dbmain.openDatabase("")

            '***read sql
            Dim readerCompanySelect As SQLite.SQLiteDataReader = Nothing
            ' Company details come from the first row of the company table only.
            dbmain.selectFromDatabase("SELECT * FROM company;", readerCompanySelect, Nothing)

            Dim companyAvailable As Boolean = False
            ' If the company table has no row, the rpt_c_* fields are not touched and keep
            ' whatever values they already held.
            If readerCompanySelect.Read() Then
                ' The fields are cleared first so that an address or contact detail from an
                ' earlier read does not carry over when the current row has that part blank.
                rpt_c_name = ""
                rpt_c_address = ""
                rpt_c_phone = ""
                rpt_c_email = ""

                'company information
                rpt_c_name = readerCompanySelect.Item("c_name").ToString

                ' Address parts that are blank or exactly "0" are treated as absent.
                If readerCompanySelect.Item("address1").ToString.Trim <> "" AndAlso readerCompanySelect.Item("address1").ToString.Trim <> "0" Then
                    rpt_c_address = readerCompanySelect.Item("address1").ToString
                End If
                If readerCompanySelect.Item("address2").ToString.Trim <> "" AndAlso readerCompanySelect.Item("address2").ToString.Trim <> "0" Then
                    ' The second address part is joined with ", " only when the first part is
                    ' present. For example, address1 "A" and address2 "B" give "A, B", while
                    ' address1 "0" and address2 "B" give just "B".
                    rpt_c_address += IIf(rpt_c_address <> "", ", ", "") & readerCompanySelect.Item("address2").ToString
                End If
                rpt_c_email = readerCompanySelect.Item("email_id").ToString.Trim
                rpt_c_phone = readerCompanySelect.Item("phone").ToString.Trim
            End If

            ' This runs after the company read so that the [COMPANY...] tokens in the headings and
            ' footer resolve to current values. The SQL is not passed through here; its date
            ' tokens get separate handling below.
            replaceFixedVariableToDisplay(report_heading1)
            replaceFixedVariableToDisplay(report_heading2)
            replaceFixedVariableToDisplay(report_heading3)
            replaceFixedVariableToDisplay(report_heading4)
            replaceFixedVariableToDisplay(report_heading5)
            replaceFixedVariableToDisplay(reportFooter)

            ' In the SQL, the date tokens become quoted dates in the SQLite storage format taken
            ' from the two calendar controls. The headings instead receive display-formatted dates
            ' without quotes.
            reportSql = reportSql.Replace("[STARTDATE]", "'" & dbmain.convertDateFromDisplayToSqliteFormat(calFromDate.Value.Date) & "'")
            reportSql = reportSql.Replace("[ENDDATE]", "'" & dbmain.convertDateFromDisplayToSqliteFormat(calToDate.Value.Date) & "'")

            Dim readerAccountBalance As SQLite.SQLiteDataReader = Nothing
            dbmain.selectFromDatabase(reportSql, readerAccountBalance, Nothing)

            Dim readerDataTable As New DataTable
            ' Loading into a DataTable reads the whole result up front, so rows and columns can be
            ' addressed by index and counted.
            readerDataTable.Load(readerAccountBalance)

            '****************************************************************************
            Dim result As String = ""

            ' The page head brings in the shared filter script and the alternate-row colouring
            ' from GlobalDefines. The watermark markup is placed at the start of the body.
            result = "<html><head><meta http-equiv='content-type' content='text/html; charset=UTF-8'><style>body{font-size:15px;}table,p{font-size:15px;}a:link { color: black; }a:visited { color: black; }</style>" & GlobalDefines.filterJavaScript & GlobalDefines.returnAlternateRowColorInTable(True) & "</head><title>" & report_heading1 & "</title><body style=""font-family:calibri;"">" & dbmain.createWaterMark()

            '***report heading
            result &= "<font style='color:004071;font-weight:bold;text-transform:uppercase;font-size:15px'>" & report_heading1 & "</font><br>"
            ' Headings 2 and 3 follow heading 1 on plain lines, with a blank line after heading 3.
            ' Heading 4 is bold.
            result &= report_heading2 & "<br>"
            result &= report_heading3 & "<br><br>"

            result &= "<b>" & report_heading4 & "</b><br>"
            result &= report_heading5 & "<br>"

            'FETCH table header
            result &= "<table width='100%' cellpadding=3>"
            ' The header row draws one cell per th declared in the add-on, whatever the number of
            ' query columns.
            result &= "<tr style='background-color:#C9C9C9;font-weight:bold;text-transform:uppercase'>"

            For Each item In reportTableHeader
                Dim itemReportTableInputs As reportTableInputs = CType(item, reportTableInputs)
                ' Each header cell takes the alignment from its th attribute and shows the th text
                ' as its caption.
                result &= "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: " & itemReportTableInputs.align & ";'>" & itemReportTableInputs.variableName
            Next

            ' Running footer values, one per footer column, built while the rows are walked.
            ' Values are stored as Decimal or String and re-parsed on each row. If the query
            ' returns no rows, this list stays empty and no footer row is drawn.
            Dim reportFooterSum As New ArrayList

            '***report body
            For reportRowCount = 0 To readerDataTable.Rows.Count - 1
                'reportTableBody
                result &= "<tr>"

                ' Query columns past the number of declared th entries are skipped. For example, a
                ' query with 5 columns and 3 th tags shows only the first 3 columns.
                For footerCounter = 0 To readerDataTable.Columns.Count - 1
                    If reportTableHeader.Count > footerCounter Then

                        Dim itemValue As String = readerDataTable.Rows(reportRowCount).Item(footerCounter).ToString
                        Dim columnAlign As String = "left"
                        Dim columnType As String = "text"

                        If reportTableHeader.Count > footerCounter Then
                            Dim itemReportTableInputs As reportTableInputs = CType(reportTableHeader.Item(footerCounter), reportTableInputs)
                            columnAlign = itemReportTableInputs.align
                            columnType = itemReportTableInputs.type
                        End If

                        'calculating footer
                        If reportTableFooter.Count > footerCounter Then
                            ' For [SUM], text that does not parse as a number counts as 0.
                            If reportTableFooter.Item(footerCounter) = "[SUM]" Then
                                Dim itemValueDecimal As Decimal = 0.0
                                Decimal.TryParse(itemValue, itemValueDecimal)

                                ' The first row adds the column's value, and later rows parse the
                                ' stored value and add to it. For example, with values 10.5 then
                                ' 4, the list holds 10.5 and then "14.5".
                                If reportFooterSum.Count <= footerCounter Then
                                    reportFooterSum.Add(itemValueDecimal)
                                Else
                                    Dim totalRowValue As Decimal = 0.0
                                    Decimal.TryParse(reportFooterSum.Item(footerCounter), totalRowValue)
                                    reportFooterSum.Item(footerCounter) = (itemValueDecimal + totalRowValue).ToString
                                End If
                            ElseIf reportTableFooter.Item(footerCounter) = "[COUNT]" Then
                                If reportFooterSum.Count <= footerCounter Then
                                    ' For [COUNT], the cell is overwritten on each row with the
                                    ' 1-based row number, so after the last of 3 rows it holds
                                    ' "3".
                                    reportFooterSum.Add((reportRowCount + 1).ToString)
                                Else
                                    reportFooterSum.Item(footerCounter) = (reportRowCount + 1).ToString
                                End If
                            ElseIf reportTableFooter.Item(footerCounter) = "[SPACE]" Then
                                ' [SPACE] adds an empty footer cell once, at the first row.
                                If reportFooterSum.Count <= footerCounter Then
                                    reportFooterSum.Add("")
                                End If
                            Else
                                ' Any other footer text, such as a "Total" label, is added once at
                                ' the first row and shown as it is.
                                If reportFooterSum.Count <= footerCounter Then
                                    reportFooterSum.Add(reportTableFooter.Item(footerCounter))
                                End If
                            End If
                        End If

                        'ready formaat itemValue and display
                        If columnType = "date" Then
                            ' Date columns convert the stored SQLite date into the display format.
                            itemValue = dbmain.convertDateFromSqliteToDisplayFormat(itemValue)
                        ElseIf columnType = "number" Then
                            Dim numericValue As Decimal = 0.0
                            Decimal.TryParse(itemValue, numericValue)
                            ' Number columns are formatted with the application's decimal format,
                            ' and text that does not parse shows as a formatted zero.
                            itemValue = Format(numericValue, GlobalDefines.decimalFormat)
                        End If

                        ' Each body cell uses the alignment of the header at the same index.
                        result &= "<td style='text-align:" & columnAlign & "'>" & itemValue
                    End If
                Next
            Next

            'footer
            If reportFooterSum.Count > 0 Then

                ' The footer row appears only when tfoot had entries and at least one row was
                ' returned.
                result &= "<tr>"

                For footerCounter = 0 To reportFooterSum.Count - 1
                    Dim columnAlign As String = "left"
                    Dim columnType As String = "text"
                    ' The footer takes alignment and type from the header at the same index. A
                    ' footer position with no matching header falls back to left-aligned text.
                    If reportTableHeader.Count > footerCounter Then
                        Dim itemReportTableInputs As reportTableInputs = CType(reportTableHeader.Item(footerCounter), reportTableInputs)
                        columnAlign = itemReportTableInputs.align
                        columnType = itemReportTableInputs.type
                    End If

                    Dim itemValue As String
                    ' In a number column, every footer value is parsed and formatted as a decimal,
                    ' so literal text placed there shows as a formatted zero.
                    If columnType = "number" Then

                        Dim numericValue As Decimal = 0.0
                        Decimal.TryParse(reportFooterSum.Item(footerCounter).ToString, numericValue)
                        itemValue = Format(numericValue, GlobalDefines.decimalFormat)
                    Else
                        itemValue = reportFooterSum.Item(footerCounter).ToString
                    End If

                    result &= "<th  style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: " & columnAlign & ";'>" & itemValue

                Next

            End If

            result &= "</table><br>"
            ' Each line feed in the footer text becomes a <br>. For example, "a" LF "b" renders as
            ' "a<br>b".
            result &= reportFooter.Replace(vbLf, vbNewLine).Replace(vbNewLine, "<br>")
            result &= "</body></html>"

            '****************************************************************************

            Dim rep As New AppReports
            ' The ratio analysis form acts as the viewer, with the add-on name as its window
            ' title.
            frmRatioAnalysis.Text = addOnStruct.addOnName
            rep.displayReport(result, frmRatioAnalysis.webRatioAnalysis)


            ' It is opened modally only when not already on screen. If it is visible,
            ' displayReport has already refreshed its browser with the new HTML.
            If frmRatioAnalysis.Visible = False Then
                frmRatioAnalysis.ShowDialog(Me)
            End If

        Catch ex As Exception
            Dim errLog As New LogFile
            ' The log message combines fixed localised text with the add-on's own exception text
            ' and the author's name, email and phone.
            errLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & String.Format(GlobalDefines.convertToSecondryLanguage("1266"), exceptionMsg, addOnStruct.addOnAuthorName) & vbNewLine & String.Format(GlobalDefines.convertToSecondryLanguage("1267"), addOnStruct.addOnAuthorEmail) & vbNewLine & String.Format(GlobalDefines.convertToSecondryLanguage("1268"), addOnStruct.addOnAuthorPhone), "Operation Failed")

        Finally

            ' Runs on success and on failure alike, so the connection opened above is always
            ' released.
            dbmain.closeDatabase()

        End Try

    End Sub

    ''' <summary>
    ''' The string is passed ByRef, so the caller's heading or footer variable is changed in place.
    ''' Dates are inserted through VB's implicit Date-to-String conversion, not the SQLite format
    ''' used in the SQL. The company fields must already be filled for these tokens to have values.
    ''' </summary>
    Private Sub replaceFixedVariableToDisplay(ByRef mainStringToReplace As String)
        mainStringToReplace = mainStringToReplace.Replace("[STARTDATE]", calFromDate.Value.Date)
        mainStringToReplace = mainStringToReplace.Replace("[ENDDATE]", calToDate.Value.Date)
        mainStringToReplace = mainStringToReplace.Replace("[COMPANYNAME]", rpt_c_name)
        mainStringToReplace = mainStringToReplace.Replace("[COMPANYADDRESS]", rpt_c_address)
        mainStringToReplace = mainStringToReplace.Replace("[COMPANYEMAIL]", rpt_c_email)
        mainStringToReplace = mainStringToReplace.Replace("[COMPANYPHONE]", rpt_c_phone)
    End Sub

    Private Sub AddonsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddonsToolStripMenuItem.Click
        ' The add-on list is fetched only on the first opening of the menu in this session; the
        ' flag prevents reloading it on later clicks.
        If isLoadAddOnsComplete = False Then
            fetchAllAddOns()
            isLoadAddOnsComplete = True
        End If
    End Sub

    Public Sub GSTR2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GSTR2ToolStripMenuItem.Click
        ' These GST and item-tracking handlers forward the menu item's visible text, which
        ' processReportClickEvent uses to choose the report.
        processReportClickEvent(GSTR2ToolStripMenuItem.Text)
    End Sub

    Public Sub GSTR4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GSTR4ToolStripMenuItem.Click
        processReportClickEvent(GSTR4ToolStripMenuItem.Text)
    End Sub
    Public Sub GSTR9ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GSTR9ToolStripMenuItem.Click
        processReportClickEvent(GSTR9ToolStripMenuItem.Text)
    End Sub
    Public Sub ItemTrackingReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemTrackingReportToolStripMenuItem.Click
        processReportClickEvent(ItemTrackingReportToolStripMenuItem.Text)
    End Sub

    Private Sub OnlineInvoicePaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineInvoicePaymentToolStripMenuItem.Click
        ' The payment form opens only when fname is non-empty, the licence is verified and the
        ' user is an admin. Otherwise the click does nothing.
        If fname <> "" AndAlso GlobalDefines.LicenseVerified = True AndAlso AppUserPermissions.isAdmin = True Then
            frmOnlineInvoicePayment.ShowDialog(Me)
        End If
    End Sub

    Private Sub CustomLabelPrintingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomLabelPrintingToolStripMenuItem.Click
        ' The analytics event is sent before the checks, so it is recorded even when the form does
        ' not open.
        GlobalDefines.sendAnalytics("Tools", "CustomLabelPrint", "")
        If fname <> "" AndAlso GlobalDefines.LicenseVerified = True Then
            ' The custom-label flag is set before ShowDialog so that the barcode form already sees
            ' it when it loads.
            frmBarcodeGenerator.isCustomLabel = True
            frmBarcodeGenerator.ShowDialog(Me)
        End If
    End Sub

    Private Sub UseLastStateNameInAddressForGstStateCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.Click
        ' The check mark is toggled by hand, then copied into the user setting and saved, so the
        ' choice persists across runs.
        UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.Checked = Not UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.Checked
        My.Settings.UseLastStateNameInAddressForGstStateCode = UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.Checked
        My.Settings.Save()
    End Sub

    Private Sub VideoTutorialsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoTutorialsToolStripMenuItem.Click
        Dim rep As New AppReports
        ' Opens the tutorial playlist through the reports helper's browser routine.
        rep.displayInIE("https://www.youtube.com/playlist?list=PL5jD0ZfQph0rwayrIT3TWh-Z0kzWPeVf_")
    End Sub

    Private Sub RestoreDefaultAccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreDefaultAccountsToolStripMenuItem.Click
        ' Nothing is created unless the user answers Yes to the confirmation.
        If MsgBox(GlobalDefines.convertToSecondryLanguage("1292"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, GlobalDefines.convertToSecondryLanguage("1548")) = MsgBoxResult.Yes Then
            ' The wait cursor is reset after the Try block. The Catch handles every exception, so
            ' that reset is always reached.
            Me.Cursor = Cursors.WaitCursor

            Dim dbMain As New AppDataHelper
            Try
                dbMain.openDatabase("")

                'create default accounts here
                dbMain.createAccount("Customer A", "Sundry Debtors", 0, "")
                dbMain.createAccount("Customer B", "Sundry Debtors", 0, "")
                dbMain.createAccount("Supplier A", "Sundry Creditors", 0, "")
                dbMain.createAccount("Supplier B", "Sundry Creditors", 0, "")

                dbMain.createAccount("Purchase", "Purchases A/C", 0, "")
                dbMain.createAccount("Sales", "Sales A/C", 0, "")
                dbMain.createAccount("Cash", "Cash-in-hand", 0, "")
                dbMain.createAccount("Bank", "Bank A/Cs", 0, "")
                dbMain.createAccount("Capital", "Capital A/C", 0, "")

                dbMain.createAccount("Cartage", "Direct Expenses", 0, "")
                dbMain.createAccount("Rent paid", "Indirect Expenses", 0, "")
                dbMain.createAccount("Advertisement expenses", "Indirect Expenses", 0, "")

                dbMain.createAccount("Interest received", "Indirect Income", 0, "")
                dbMain.createAccount("Cartage charged", "Indirect Income", 0, "")

                dbMain.createAccount("Discount On Sale", "Direct Expenses", 0, "")
                dbMain.createAccount("Discount On Purchase", "Direct Income", 0, "")

                dbMain.createAccount("Discount given", "Direct Expenses", 0, "")
                dbMain.createAccount("Discount received", "Direct Income", 0, "")

                dbMain.createAccount("Shipping", "Indirect Income", 0, "")

                dbMain.createAccount("Sales Return", "Sales Return", 0, "")
                dbMain.createAccount("Purchases Return", "Purchases Return", 0, "")

                dbMain.createAccount("Profit & Loss A/c", "Capital A/C", 0, "")
                dbMain.createAccount("Round Off", "Indirect Income", 0, "")

                dbMain.createAccount("Tax Deducted Receivable", "Current Assets", 0, "")
                dbMain.createAccount("Tax Deducted Payable", "Current Liabilities", 0, "")
            Catch ex As Exception
                Dim errLog As New LogFile
                errLog.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ' The database is closed whether the account creation succeeded or failed.
                dbMain.closeDatabase()
            End Try

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdRefreshInventoryItems_Click(sender As Object, e As EventArgs) Handles cmdRefreshInventoryItems.Click
        ' The refresh button reuses the main menu dispatch with the "Inventory Item" key to reload
        ' the item list.
        processMainMenuClickEvent("Inventory Item")
    End Sub

    Private Sub OnlineInvoicePaymentStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineInvoicePaymentStatusToolStripMenuItem.Click
        If fname <> "" AndAlso GlobalDefines.LicenseVerified = True AndAlso AppUserPermissions.isAdmin = True Then
            ' The saved payment mode is copied into GlobalDefines before the form opens, so the
            ' form reads the current setting.
            GlobalDefines.onlinePaymentMode = My.Settings.onlinePaymentMode
            frmOnlinePaymentStatus.ShowDialog(Me)
        End If
    End Sub

End Class
