Imports System.Data.SQLite
''' <summary>
''' The toolbar, layout and toolbar actions the report windows share: each window shows its HTML
''' in one browser and hands the file behind it to AppReports.
''' </summary>
Module AppReportForms

    Public Function createReportToolStrip() As ToolStrip
        Dim strip As New ToolStrip With {.Name = "ToolStrip1"}
        For Each action As String In {"Quit", "Print", "Pdf", "Word", "Excel", "Html"}
            strip.Items.Add(New ToolStripButton With {.Name = action.ToLower() & "ToolbarButton", .Text = action})
        Next
        Return strip
    End Function

    ''' <summary>
    ''' The browser fills the window under the toolbar and the row of period and option controls.
    ''' </summary>
    Public Sub layoutReportForm(ByVal frm As Form, ByVal strip As ToolStrip, ByVal web As WebBrowser, ByVal ParamArray topControls() As Control)
        web.Dock = DockStyle.Fill
        web.IsWebBrowserContextMenuEnabled = False
        frm.Controls.Add(web)
        If topControls.Length > 0 Then
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
            panel.Controls.AddRange(topControls)
            frm.Controls.Add(panel)
        End If
        frm.Controls.Add(strip)
        frm.ClientSize = New Size(900, 600)
        frm.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' Dot-matrix page types print from the file behind the page; other page types use the
    ''' browser's print preview where the browser has loaded the page (not under Mono). The exports
    ''' are named after the window title.
    ''' </summary>
    Public Sub reportToolbarAction(ByVal frm As Form, ByVal web As WebBrowser, ByVal buttonName As String)
        If buttonName = "quitToolbarButton" Then
            frm.Hide()
            frm.Close()
            frm.Dispose()
            Return
        End If
        If buttonName = "printToolbarButton" AndAlso Not My.Settings.InvoicePageType.Contains("Dot Matrix") AndAlso web.Document IsNot Nothing Then
            web.ShowPrintPreviewDialog()
            Return
        End If
        Dim rep As New AppReports
        Select Case buttonName
            Case "printToolbarButton"
                rep.printOnDotMatrix(reportFile(web), True)
            Case "pdfToolbarButton"
                rep.convertToPDF(reportFile(web), frm.Text & ".pdf")
            Case "wordToolbarButton"
                rep.openInWord(reportFile(web))
            Case "excelToolbarButton"
                rep.openInExcel(reportFile(web))
            Case "htmlToolbarButton"
                rep.displayInIE(reportFile(web))
        End Select
    End Sub

    ''' <summary>
    ''' The file behind the page.
    ''' </summary>
    Private Function reportFile(ByVal web As WebBrowser) As String
        Dim url As Uri = reportUrl(web)
        Return If(url Is Nothing, "", url.AbsolutePath)
    End Function

    ''' <summary>
    ''' The page's address: the browser's, or, where the browser loads nothing (as under Mono), that
    ''' of the file AppReports.displayReport wrote for this browser; Nothing before any report.
    ''' </summary>
    Public Function reportUrl(ByVal web As WebBrowser) As Uri
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), web.Name & ".html")
        If web.Url Is Nothing AndAlso IO.File.Exists(file) Then Return New Uri(file)
        Return web.Url
    End Function

    ''' <summary>
    ''' One report page: title, period line and a table whose first row holds the column heads.
    ''' Heads starting with "#" are right-aligned amount columns.
    ''' </summary>
    Public Function reportHtmlPage(ByVal title As String, ByVal subTitle As String, ByVal heads() As String, ByVal rowsHtml As String) As String
        Dim html As String = "<html><head><meta charset='utf-8'>" & returnAlternateRowColorInTable() & "</head><body style='font-family:Arial'>"
        html &= "<h3>" & Net.WebUtility.HtmlEncode(title) & "</h3><p>" & Net.WebUtility.HtmlEncode(subTitle) & "</p>"
        html &= "<table style='border-collapse:collapse;width:100%'>" & returnTRInHTMLReport
        For Each head As String In heads
            html &= returnTDInHTMLReport(IIf(head.StartsWith("#"), 2, 0)) & Net.WebUtility.HtmlEncode(head.TrimStart("#"c))
        Next
        Return html & rowsHtml & "</table></body></html>"
    End Function

    ''' <summary>
    ''' One table row; values that are Decimal are formatted as amounts and right-aligned, and a
    ''' KeyValuePair is a link (address, text) that the window's Navigating handler opens.
    ''' </summary>
    Public Function reportHtmlRow(ByVal ParamArray cells() As Object) As String
        Dim row As String = "<tr>"
        For Each cell As Object In cells
            If TypeOf cell Is Decimal Then
                row &= "<td style='padding:4px 10px;text-align:right'>" & Format(cell, decimalFormat)
            ElseIf TypeOf cell Is KeyValuePair(Of String, String) Then
                row &= "<td style='padding:4px 10px'><a href='" & Net.WebUtility.HtmlEncode(cell.Key) & "'>" & Net.WebUtility.HtmlEncode(cell.Value) & "</a>"
            Else
                row &= "<td style='padding:4px 10px'>" & Net.WebUtility.HtmlEncode(CStr(cell))
            End If
        Next
        Return row & "</tr>"
    End Function

    ''' <summary>
    ''' A report cell linking to the form navigateBKURL opens for kind (v_id, ledger, item) and
    ''' value; it shows text, or the value itself.
    ''' </summary>
    Public Function reportLink(ByVal kind As String, ByVal value As String, Optional ByVal text As String = Nothing) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)("bk://" & kind & "?" & Uri.EscapeDataString(value), If(text, value))
    End Function

    ''' <summary>
    ''' Balances are kept debit-positive: 150 gives "150.00 Dr", -150 gives "150.00 Cr".
    ''' </summary>
    Public Function drCrText(ByVal balance As Decimal) As String
        Return Format(Math.Abs(balance), decimalFormat) & IIf(balance < 0, " Cr", " Dr")
    End Function


    ''' <summary>
    ''' Mails the page shown in web as a PDF through the local helper service, from the company
    ''' named in the company table, with the e-mail signature from the settings.
    ''' </summary>
    Public Sub emailReport(ByVal frm As Form, ByVal web As WebBrowser, ByVal toEmail As String, ByVal subject As String, ByVal body As String)
        Dim pdfName As String = frm.Text & ".pdf"
        Dim rep As New AppReports
        rep.convertToPDF(reportFile(web), pdfName)

        Dim companyName As String = ""
        Dim companyEmailId As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim dr As SQLiteDataReader = Nothing
            If db.selectFromDatabase("SELECT c_name, email_id FROM company;", dr, Nothing) AndAlso dr.Read() Then
                companyName = dr("c_name").ToString
                companyEmailId = dr("email_id").ToString
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        Dim mail As New AppEmailService(toEmail, subject, body & vbCrLf & vbCrLf & My.Settings.Email_Signature, IO.Path.Combine(myDocumentBKPath, pdfName), companyName, companyEmailId)
        mail.checkAndSendEmail()
    End Sub


    ''' <summary>
    ''' Opens the form a bk:// link of a report names instead of navigating; True tells the caller
    ''' to rebuild the report.
    ''' </summary>
    Public Function openReportLink(ByVal frm As Form, ByVal e As WebBrowserNavigatingEventArgs) As Boolean
        If Not e.Url.ToString.Contains("bk://") Then
            Return False
        End If
        e.Cancel = True
        Dim appData As New AppDataHelper
        Dim result As Integer = 0
        Try
            appData.openDatabase("")
            result = appData.navigateBKURL(e.Url.ToString, "")
        Catch ex As Exception
            Dim oLogFile As New LogFile
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appData.closeDatabase()
        End Try
        Return navigateToForms(result, frm, "")
    End Function

    ''' <summary>
    ''' Load of a report: without permission the window closes (False); otherwise its dates start
    ''' as the main menu's period.
    ''' </summary>
    Public Function openReportForm(ByVal frm As Form, ByVal calToDate As DateTimePicker, Optional ByVal calFromDate As DateTimePicker = Nothing) As Boolean
        If checkPermisions(frm.Name, "", "", "", True) = False Then
            frm.Hide()
            frm.BeginInvoke(New MethodInvoker(AddressOf frm.Close))
            frm.BeginInvoke(New MethodInvoker(AddressOf frm.Dispose))
            Return False
        End If
        loadControlsLanguage(frm)
        updateShortcutStrings(frm)
        If calFromDate IsNot Nothing Then
            calFromDate.Value = frmNewMainMenu.calFromDate.Value
        End If
        calToDate.Value = frmNewMainMenu.calToDate.Value
        Return True
    End Function

    ''' <summary>
    ''' The period line under a report title, in the main menu's date format.
    ''' </summary>
    Public Function reportPeriod(ByVal fromDate As Date, ByVal toDate As Date) As String
        Return fromDate.ToString(frmNewMainMenu.cmbDateFormat.Text) & " " & _to & " " & toDate.ToString(frmNewMainMenu.cmbDateFormat.Text)
    End Function

    ''' <summary>
    ''' The unpaid sales bills (receivable, party on the debit side) or purchase bills (party on the
    ''' credit side) dated in the period, with what is still due and the due date. Delivery
    ''' challans (sales of invoice type 2) are not bills.
    ''' </summary>
    Public Function outstandingBills(ByVal db As AppDataHelper, ByVal receivable As Boolean, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim cmd As New SQLiteCommand("SELECT v_id, date, vch_no, " & If(receivable, "debit", "credit") & " FROM vouchers WHERE v_type=@v_type AND NOT (v_type='Sales' AND IFNULL(invoice_type,0) = 2) AND date BETWEEN @from AND @to ORDER BY date, v_id;")
        cmd.Parameters.AddWithValue("@v_type", If(receivable, _v_type_sales, _v_type_purchase))
        cmd.Parameters.AddWithValue("@from", db.convertDateFromDisplayToSqliteFormat(fromDate))
        cmd.Parameters.AddWithValue("@to", db.convertDateFromDisplayToSqliteFormat(toDate))
        Dim reader As SQLiteDataReader = Nothing
        Dim vouchers As New DataTable
        If db.selectFromDatabase("", reader, cmd) Then
            vouchers.Load(reader)
        End If

        Dim bills As New DataTable
        bills.Columns.Add("v_id", GetType(String))
        bills.Columns.Add("date", GetType(Date))
        bills.Columns.Add("vch_no", GetType(String))
        bills.Columns.Add("party", GetType(String))
        bills.Columns.Add("outstanding", GetType(Decimal))
        bills.Columns.Add("due_date", GetType(Date))
        For Each voucher As DataRow In vouchers.Rows
            Dim outstanding As Decimal = db.getOutstandingAmountGivenVchNo(voucher(0).ToString)
            If outstanding > 0 Then
                bills.Rows.Add(voucher(0).ToString, db.convertDateFromSqliteToDisplayFormat(voucher(1).ToString), voucher(2).ToString, voucher(3).ToString,
                               outstanding, db.convertDateFromSqliteToDisplayFormat(db.getVoucherDueDate(voucher(0).ToString)))
            End If
        Next
        Return bills
    End Function

    ''' <summary>
    ''' getOpeningOrClosingBalanceGivenDate runs in the direction of the account's type ("d" for
    ''' debit, otherwise credit); the reports show every balance debit-positive.
    ''' </summary>
    Public Function debitPositive(ByVal balance As Decimal, ByVal accType As String) As Decimal
        Return IIf(accType = "d", balance, -balance)
    End Function

    ''' <summary>
    ''' A caption for the row of period and option controls above a report.
    ''' </summary>
    Public Function reportCaption(ByVal text As String) As Label
        Return New Label With {.Text = text, .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
    End Function

    ''' <summary>
    ''' Sets a print page to inches and gives the writer of its texts, each placed at a point in printer dots (dpi, shifted
    ''' by the printer adjustment). Each text is moved to its place rather than drawn at it: Mono places text drawn at a
    ''' point in pixels whatever the page unit.
    ''' </summary>
    Public Function printTextAtDots(g As Graphics, dpi As Single, adj As Point) As Action(Of String, Point)
        Dim font As New Font("Arial", 11)
        g.PageUnit = GraphicsUnit.Inch
        Return Sub(text As String, p As Point)
                   g.TranslateTransform((p.X + adj.X) / dpi, (p.Y + adj.Y) / dpi)
                   g.DrawString(text, font, Brushes.Black, 0, 0)
                   g.ResetTransform()
               End Sub
    End Function
End Module
