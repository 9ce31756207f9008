Imports System.Data.SQLite
Imports System.Drawing.Printing

''' <summary>
''' Prints one envelope for each party ticked in the list, in the layout frmCustomizeEnvelopePrinting
''' saves: paper size, the sender block (company name and address), the company logo and the
''' receiver block (party name and address), all in printer dots moved by the printer adjustment.
''' </summary>
Public Class frmEnvelopPrinting

    ''' <summary>
    ''' WithEvents lets prndoc_PrintPage handle each page that Print requests.
    ''' </summary>
    Dim WithEvents prndoc As New PrintDocument
    Dim companyBlock As String = ""
    Dim logoPath As String = ""
    ''' <summary>
    ''' Index into receivers of the envelope being drawn; it is reset before each print and advanced
    ''' after every page.
    ''' </summary>
    Dim pageIndex As Integer = 0
    Dim receivers As New List(Of String)

    Private Sub frmEnvelopPrinting_Load(sender As Object, e As EventArgs) Handles Me.Load
        With dgParties
            ' This unbound check box column is read back by its name "print" in cmdPrint_Click.
            .Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "print", .HeaderText = "", .Width = 30})
            .Columns.Add("aname", convertToSecondryLanguage("party_name"))
            .Columns.Add("address", convertToSecondryLanguage("address"))
            .Columns("aname").ReadOnly = True
            .Columns("address").ReadOnly = True
            .AllowUserToAddRows = False
            .RowHeadersVisible = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End With
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim rdr As SQLiteDataReader = Nothing
            db.selectFromDatabase("SELECT c_name, address1, address2, phone FROM company;", rdr, Nothing)
            ' Only non-empty values are joined, and DBNull.ToString gives "", so a missing address
            ' line leaves no blank line in the sender block.
            If rdr.Read() Then companyBlock = String.Join(vbCrLf, {rdr(0), rdr(1), rdr(2), rdr(3)}.Select(Function(v) v.ToString).Where(Function(v) v <> ""))
            rdr.Close()
            logoPath = db.getCompanyLogo()
            ' IFNULL turns missing address parts into '' so that the Where filter below drops
            ' them.
            Dim cmd As New SQLiteCommand("SELECT aname, IFNULL(address,''), IFNULL(address2,''), IFNULL(phone,'') FROM account_detail WHERE a_type IN (@debtors, @creditors) ORDER BY aname;")
            cmd.Parameters.AddWithValue("@debtors", _group_debtors)
            cmd.Parameters.AddWithValue("@creditors", _group_creaditors)
            db.selectFromDatabase("", rdr, cmd)
            Do While rdr.Read()
                dgParties.Rows.Add(False, rdr(0).ToString, String.Join(vbCrLf, {rdr(1).ToString, rdr(2).ToString, rdr(3).ToString}.Where(Function(v) v <> "")))
            Loop
            rdr.Close()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' EndEdit commits a check box that is still being edited; without it the last click could
        ' still read as unticked.
        dgParties.EndEdit()
        ' Each receiver is the party name, a line break, then the address text built at load.
        receivers = dgParties.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CBool(r.Cells("print").Value)).Select(Function(r) CStr(r.Cells("aname").Value & vbCrLf & r.Cells("address").Value)).ToList()
        If receivers.Count = 0 Then Exit Sub
        Dim dpi As Integer = My.Settings.EnvelopePrintingDPI
        ' The saved sizes are in dots, while PaperSize takes hundredths of an inch: 2400 dots at
        ' 300 dpi gives 2400*100/300 = 800, or 8 inches.
        prndoc.DefaultPageSettings.PaperSize = New PaperSize("Envelope", CInt(My.Settings.EnvelopePrintingPaperWidth * 100 / dpi), CInt(My.Settings.EnvelopePrintingPaperHeight * 100 / dpi))
        prndoc.DefaultPageSettings.Landscape = False
        pageIndex = 0
        Try
            prndoc.Print()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try
    End Sub

    Private Sub prndoc_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prndoc.PrintPage
        ' The printer's own horizontal resolution is used unless a custom DPI is set or the
        ' printer reports no positive value, in which case the saved DPI is used.
        Dim dpi As Single = If(My.Settings.EnvelopePrintingCustomDPI OrElse e.PageSettings.PrinterResolution.X <= 0, My.Settings.EnvelopePrintingDPI, e.PageSettings.PrinterResolution.X)
        Dim adj As Point = My.Settings.EnvelopePrintingPrinterAdjustment
        ' Positions are saved in printer dots; the page is drawn in inches.
        Dim draw = printTextAtDots(e.Graphics, dpi, adj)
        If My.Settings.EnvelopePrintingPrintFromBlock Then draw(companyBlock, My.Settings.EnvelopePrintingFromBlockCoordinates)
        ' One receiver is drawn per page, chosen by pageIndex.
        If My.Settings.EnvelopPrintingToPrint Then draw(receivers(pageIndex), My.Settings.EnvelopPrintingToLocation)
        If My.Settings.EnvelopePrintingPrintCompanyLogo AndAlso logoPath <> "" AndAlso IO.File.Exists(logoPath) Then
            Dim p As Point = My.Settings.EnvelopePrintingCompanyLogoBlockCoordinates
            ' Using disposes the image after each page, which also releases the lock
            ' Image.FromFile keeps on the file.
            Using img As Image = Image.FromFile(logoPath)
                ' The logo is placed at (dots + adjustment) / dpi and drawn 1 unit wide, with its
                ' height scaled by its aspect ratio: at 300 dpi, (600, 300) with no adjustment
                ' lands at (2, 1), and a 400x200 image is drawn 1 by 0.5.
                e.Graphics.DrawImage(img, (p.X + adj.X) / dpi, (p.Y + adj.Y) / dpi, 1.0F, 1.0F * img.Height / img.Width)
            End Using
        End If
        pageIndex += 1
        ' With three receivers, pages are drawn for indexes 0, 1 and 2, and the run stops once
        ' pageIndex reaches 3.
        e.HasMorePages = pageIndex < receivers.Count
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
