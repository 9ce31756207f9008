Imports System.Drawing.Printing
Imports System.Reflection
Imports ZXing

''' <summary>
''' Cheques and barcode labels. The machine has no printer, so each page the program would print is drawn by its own
''' print document's PrintPage into a bitmap of the printer's resolution.
''' </summary>
<Collection("Program")>
Public Class PrintJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub ChequeLayoutSavedAndChequePrintedForABankPayment()
        p.NewCompany("Cheques Co")
        Dim main = Function() Program.Forms.frmNewMainMenu
        ' Tools > Cheque Printing: positions in dots of a 100 dpi printer.
        p.InDialog(Of frmCustomizeChequePrinting)(Sub(f)
                                                      f.chkCustomDPI.Checked = True
                                                      f.nudDPI.Value = 100
                                                      f.nudPayNameX.Value = 100 : f.nudPayNameY.Value = 60
                                                      f.nudAmountX.Value = 600 : f.nudAmountY.Value = 120
                                                      f.SaveToolStripButton.PerformClick()
                                                  End Sub)
        p.Run(Sub() main().ChequePrintingToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.Run(Sub() Program.Settings.Reload()) ' what was saved to the settings file
        Assert.Equal({New Point(100, 60), New Point(600, 120)}, {Program.Settings.cheque_name, Program.Settings.cheque_amount})
        Assert.Equal(100, Program.Settings.cheque_DPI)

        ' A payment from the bank "by cheque": the program offers the cheque for it.
        Dim page As Bitmap = Nothing
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = "Supplier A"
                                            f.cmbSearchToCredit1.Text = "Bank"
                                            f.txtAmount.Text = "2500"
                                            f.txtNarration.Text = "by cheque 000123"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        p.Answer("Yes") ' to print the cheque
        p.InDialog(Of frmChequePrinting)(Sub(f)
                                             Assert.Equal({"Supplier A", "2500.00"}, {f.txtPartyName.Text, f.txtAmount.Text})
                                             page = printedPage(CType(f.GetType().GetProperty("prndoc", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), PrintDocument), 100, 900, 400)
                                             f.cmdCancel.PerformClick()
                                         End Sub)
        p.Run(Sub() main().PaymentToolStripMenuItem.PerformClick())
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick()) ' the next payment it offers
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal(2500.0, CDbl(Program.Query("SELECT amount FROM vouchers WHERE credit = 'Bank' AND debit = 'Supplier A'")))
        ' The payee and the amount are printed where the layout puts them, and nothing lies above the payee.
        Assert.True(inked(p, page, New Rectangle(100, 60, 150, 25)))
        Assert.True(inked(p, page, New Rectangle(600, 120, 150, 25)))
        Assert.False(inked(p, page, New Rectangle(0, 0, 900, 55)))
    End Sub

    <Fact>
    Public Sub BarcodeLabelsOfAnItem()
        p.NewCompany("Barcodes Co")
        Dim main = Function() Program.Forms.frmNewMainMenu
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        ' Tools > Item Barcode Printing: two labels of the pen, with a barcode the program makes for it.
        Dim page As Bitmap = Nothing
        Dim fits As Boolean, captions As String() = Nothing, toPreview As Boolean? = Nothing, redrawn As Integer
        p.InDialog(Of frmBarcodeGenerator)(Sub(f)
                                               fits = f.MenuStrip1.Top = 0 AndAlso f.SplitContainer1.Top >= f.ToolStrip1.Bottom AndAlso f.SplitContainer1.Bottom <= f.ClientSize.Height
                                               captions = {f.Label1.Text, f.Label2.Text, f.Label3.Text, f.Label4.Text, f.Label6.Text, f.Label8.Text}
                                               Dim row = f.dgInventoryItems.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("itemName").Value) = "Pen")
                                               row.Cells("checkbox").Value = True
                                               row.Cells("qty").Value = "2"
                                               f.SaveToolStripButton.PerformClick()
                                               f.PrintPreviewToolStripMenuItem.PerformClick() ' lays the labels out from the first
                                               page = printedPage(f.prndoc, 600, 1900, 600)
                                               ' Bar Print once the preview is drawn: the job goes to the printer (stopped at its start,
                                               ' as there is none), not into the preview; Apply Changes then draws the preview anew.
                                               Dim drawPreview = Sub()
                                                                     Using shot As New Bitmap(f.prnPreview.Width, f.prnPreview.Height)
                                                                         f.prnPreview.DrawToBitmap(shot, f.prnPreview.ClientRectangle)
                                                                     End Using
                                                                 End Sub
                                               drawPreview()
                                               Dim atStart As PrintEventHandler = Sub(s, e)
                                                                                      toPreview = f.prndoc.PrintController.IsPreview
                                                                                      e.Cancel = True
                                                                                  End Sub
                                               AddHandler f.prndoc.BeginPrint, atStart
                                               f.toolBarPrint.PerformClick()
                                               RemoveHandler f.prndoc.BeginPrint, atStart
                                               AddHandler f.prndoc.BeginPrint, Sub() redrawn += 1
                                               f.cmdApplyChanges.PerformClick()
                                               drawPreview()
                                               f.CloseToolStripMenuItem.PerformClick()
                                           End Sub)
        p.Answer("Yes") ' to give the checked items barcodes
        p.Run(Sub() main().ItemBarcodePrintingBetaToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' The screen opens with its menu and toolbar on top and the rest below them inside the form, each field captioned.
        Assert.True(fits)
        Assert.DoesNotContain("", captions)
        Dim barcode = CStr(Program.Query("SELECT barcode FROM item_measure WHERE item = 'Pen'"))
        Assert.NotEmpty(barcode)
        Assert.Equal(False, toPreview)
        Assert.NotEqual(0, redrawn)
        ' Each of the first two label places on the sheet holds a Code 128 of that barcode.
        Dim reader As New BarcodeReader With {.Options = New Common.DecodingOptions With {.PossibleFormats = {BarcodeFormat.CODE_128}, .TryHarder = True}}
        For Each label In {New Rectangle(0, 0, 950, 600), New Rectangle(950, 0, 950, 600)}
            Assert.Equal(barcode, p.Run(Function()
                                            Using part = page.Clone(label, page.PixelFormat)
                                                Return reader.Decode(part)?.Text
                                            End Using
                                        End Function))
        Next
    End Sub

    ''' <summary>
    ''' The first page a print document draws, on a white sheet of the given size in dots at dpi (what its PrintPage
    ''' would send to a printer of that resolution).
    ''' </summary>
    Private Shared Function printedPage(document As PrintDocument, dpi As Integer, width As Integer, height As Integer) As Bitmap
        Dim page As New Bitmap(width, height)
        page.SetResolution(dpi, dpi)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White)
            Dim sheet As New Rectangle(0, 0, width, height)
            GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(document, {New PrintPageEventArgs(g, sheet, sheet, document.DefaultPageSettings)})
        End Using
        Return page
    End Function

    ''' <summary>True when some pixel inside the area is dark (read on the program's thread, as the drawing library wants).</summary>
    Friend Shared Function inked(p As Program, page As Bitmap, area As Rectangle) As Boolean
        Return p.Run(Function() Enumerable.Range(area.Left, area.Width).Any(Function(x) Enumerable.Range(area.Top, area.Height).Any(Function(y) page.GetPixel(x, y).GetBrightness() < 0.5)))
    End Function
End Class
