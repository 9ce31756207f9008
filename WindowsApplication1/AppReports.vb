Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' Shows and exports the HTML the report generators compute. displayReport writes the HTML to a
''' file and points the browser at it; the other actions take that file (the browser's
''' Url.AbsolutePath) and hand it, or what is made from it, to the program the desktop opens it
''' with.
''' </summary>
Public Class AppReports

    ''' <summary>
    ''' The file is named after the browser control, so each report window keeps its own file.
    ''' </summary>
    Public Sub displayReport(ByVal htmlString As String, ByVal webBrowser As WebBrowser)
        Try
            Dim reportFile As String = Path.Combine(Path.GetTempPath(), webBrowser.Name & ".html")
            File.WriteAllText(reportFile, htmlString, System.Text.Encoding.UTF8)
            webBrowser.Navigate(reportFile)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a web address or a report file in the desktop's browser.
    ''' </summary>
    Public Sub displayInIE(ByVal url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the PDF into Documents\BookKeeperApp through wkhtmltopdf and then opens it. The tool
    ''' gets the path with the platform's separators and may read the logo and images the page shows.
    ''' </summary>
    Public Sub convertToPDF(ByVal htmlPath As String, ByVal pdfName As String)
        Try
            Dim pdfPath As String = Path.Combine(myDocumentBKPath, pdfName).Replace("\"c, Path.DirectorySeparatorChar)
            Dim converter As New ProcessStartInfo("wkhtmltopdf", "-q --enable-local-file-access """ & localPath(htmlPath) & """ """ & pdfPath & """")
            converter.UseShellExecute = False
            converter.CreateNoWindow = True
            Process.Start(converter).WaitForExit()
            Process.Start(pdfPath)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Excel and Word both read an HTML table saved under their own extension.
    ''' </summary>
    Public Sub openInExcel(ByVal htmlPath As String)
        openCopyAs(htmlPath, ".xls")
    End Sub

    Public Sub openInWord(ByVal htmlPath As String)
        openCopyAs(htmlPath, ".doc")
    End Sub

    Private Sub openCopyAs(ByVal htmlPath As String, ByVal extension As String)
        Try
            Dim copyPath As String = Path.ChangeExtension(localPath(htmlPath), extension)
            File.Copy(localPath(htmlPath), copyPath, True)
            Process.Start(copyPath)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the report as plain text lines in a fixed-pitch font: table rows, line breaks and
    ''' headings end a line, cells are separated by tabs. showPrintDialog lets the user pick the
    ''' printer first.
    ''' </summary>
    Public Sub printOnDotMatrix(ByVal htmlPath As String, ByVal showPrintDialog As Boolean)
        Try
            Dim text As String = File.ReadAllText(localPath(htmlPath))
            text = System.Text.RegularExpressions.Regex.Replace(text, "<(script|style|title)[\s\S]*?</\1>", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            text = System.Text.RegularExpressions.Regex.Replace(text, "[\r\n]+", " ")
            text = System.Text.RegularExpressions.Regex.Replace(text, "<br\s*/?>|</(tr|p|div|h\d)>", vbLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            text = System.Text.RegularExpressions.Regex.Replace(text, "</t[dh]>", vbTab, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            text = Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(text, "<[^>]*>", ""))
            Dim lines As New Queue(Of String)(text.Split(CChar(vbLf)))

            Dim printDoc As New PrintDocument
            Dim printFont As New Font("Courier New", 10)
            AddHandler printDoc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                               Dim y As Single = e.MarginBounds.Top
                                               While lines.Count > 0 AndAlso y + printFont.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                                                   e.Graphics.DrawString(lines.Dequeue().Trim(), printFont, Brushes.Black, e.MarginBounds.Left, y)
                                                   y += printFont.GetHeight(e.Graphics)
                                               End While
                                               e.HasMorePages = lines.Count > 0
                                           End Sub
            If showPrintDialog Then
                Dim dlg As New PrintDialog
                dlg.Document = printDoc
                If dlg.ShowDialog() <> DialogResult.OK Then Return
            End If
            printDoc.Print()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder holding the file, with the file selected where the file manager can.
    ''' </summary>
    Public Sub selectFileNameInExplorer(ByVal fileName As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Process.Start("explorer.exe", "/select,""" & fileName & """")
            Else
                Process.Start(Path.GetDirectoryName(fileName))
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Url.AbsolutePath escapes spaces and other characters; the file system needs them plain.
    ''' </summary>
    Private Function localPath(ByVal urlPath As String) As String
        Return Uri.UnescapeDataString(urlPath)
    End Function

End Class
