' Prints sheets of labels in one of two modes, chosen by isCustomLabel before the form loads:
' barcode stickers for inventory items picked in a grid, or free-text custom labels repeated a
' chosen number of times. Load reads the layout from My.Settings and, in barcode mode, fills the
' grid with each active item's prices, tax-inclusive prices and categories from the SQLite
' database. Every preview or print first calls print(), which expands the checked rows into one
' entry per unit of quantity and resets the counters. The PrintPage handler then lays stickers out
' in a rows-by-columns grid, resuming on each page from currentItemNumber. Saving generates
' barcodes for checked items that have none, writes them in one transaction and then refreshes the
' preview.
Imports System.Management
Imports System.Data.Common
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports IDAutomation.Windows.Forms.LinearBarCode
Imports Newtonsoft.Json
Public Class frmBarcodeGenerator

    ''' <summary>
    ''' One barcode control is reused for every sticker; PrintPage reassigns its data, captions and
    ''' styling before painting each one.
    ''' </summary>
    Private Barcode1 As New IDAutomation.Windows.Forms.LinearBarCode.Barcode
    ''' <summary>
    ''' Pages finished in the current job; print() resets it to 0 and PrintPage compares it with the
    ''' page count derived from the label total.
    ''' </summary>
    Private pageCounters As Integer
    ''' <summary>
    ''' One entry per sticker to print, built by print(): an item checked with quantity 3 appears
    ''' three times in a row.
    ''' </summary>
    Private itemss As New List(Of Items)()
    Private lastLimit As Integer
    ''' <summary>
    ''' Layout values are in device pixels of the print graphics and are replaced by loadSettings.
    ''' With these defaults, column k starts at 305 + k * (130 + 945), so the third column (k = 2)
    ''' starts at x = 2455.
    ''' </summary>
    Private noOfColoumn As Integer = 4
    Private noOfRows As Integer = 10
    Private gapBetweenColumn As Integer = 130
    Private gapBetweenRows As Integer = 120
    Private leftMargin As Integer = 305
    Private topMargin As Integer = 205
    Private stickerWidth As Integer = 945
    Private stickerHeight As Integer = 450
    ''' <summary>
    ''' Upper limit on the characters in each caption or text line; PrintPage replaces 0 with 15.
    ''' </summary>
    Private noOfCharPerLine As Integer = 45
    ''' <summary>
    ''' Compared with "Small" and "Medium" when barcodes are generated; any other value gives the
    ''' longest form.
    ''' </summary>
    Private barcodeLength As String = ""
    ''' <summary>
    ''' Bar height in centimetres, passed to the barcode control and used to place the text below it
    ''' through descHeight.
    ''' </summary>
    Private barcodeHeight As Decimal = 0
    Private displayItemName As Boolean = False
    ''' <summary>
    ''' "Top" puts the item name above the bars; any other value puts the price above and
    ''' "barcode-name" below.
    ''' </summary>
    Private itemPosition As String = "Top"
    Private displaySalePrice As Boolean = False
    ''' <summary>
    ''' Price index used by print(): 0 to 2 select the default sale price, MRP and the default sale
    ''' price including tax; 3 to 10 select the alternate rates and their tax-inclusive forms.
    ''' </summary>
    Private typeOfPrice As Int16 = 0
    Private displayItemCat As Boolean = False
    Private displayItemDesc As Boolean = False
    Private displayCustomizeText As Boolean = False
    Private customizeText As String = ""
    ''' <summary>
    ''' Printer resolution that descHeight is scaled by, relative to 600.
    ''' </summary>
    Private dpi As Int32 = 600
    ''' <summary>
    ''' 1-based number of the next sticker to draw. print() sets it to 1, and PrintPage advances it
    ''' across calls so each page resumes where the last one stopped.
    ''' </summary>
    Private currentItemNumber As Integer = 0
    ''' <summary>
    ''' Vertical offset from the top of a barcode sticker at which the extra text (category,
    ''' description, custom text) starts.
    ''' </summary>
    Private descHeight As Integer = 0
    ''' <summary>
    ''' Custom mode outlines the whole sticker with this rectangle; barcode mode reuses it as the
    ''' area for the extra text.
    ''' </summary>
    Private descRectangle As Rectangle
    ''' <summary>
    ''' Must be set before the form loads, because Load, loadSettings and PrintPage all branch on
    ''' it.
    ''' </summary>
    Public isCustomLabel As Boolean = False

    ''' <summary>
    ''' Lets the + and - keys drive the preview zoom through the same handlers as the zoom buttons.
    ''' </summary>
    Private Sub frmBarcodeGenerator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Oemplus Then
            Call cmdZoomPlus_Click(sender, e)
        ElseIf e.KeyCode = Keys.OemMinus Then
            Call cmdZoomMinus_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Copies the layout from one of two settings groups into the fields. Custom mode reads only
    ''' the grid geometry, characters per line and dpi, while barcode mode also reads the caption
    ''' options and derives descHeight. It is called on load and again after the customization
    ''' dialog returns OK.
    ''' </summary>
    Private Sub loadSettings()
        If isCustomLabel = True Then
            If IsNothing(My.Settings.CustomLabel_NoOfColumn) = True Then
                MsgBox(convertToSecondryLanguage("1324"))
            End If
            noOfColoumn = My.Settings.CustomLabel_NoOfColumn
            noOfRows = My.Settings.CustomLabel_NoOfRows
            gapBetweenColumn = My.Settings.CustomLabel_GapColumn
            gapBetweenRows = My.Settings.CustomLabel_GapRows
            leftMargin = My.Settings.CustomLabel_LeftMargin
            topMargin = My.Settings.CustomLabel_TopMargin
            stickerWidth = My.Settings.CustomLabel_LabelWidth
            stickerHeight = My.Settings.CustomLabel_LabelHeight
            noOfCharPerLine = My.Settings.CustomLabel_NoOfCharsInLine
            ' When the setting is not an integer, TryParse sets dpi to 0.
            Int32.TryParse(My.Settings.CustomLabel_Dpi, dpi)
        Else
            noOfColoumn = My.Settings.Barcode_NoOfColumn
            noOfRows = My.Settings.Barcode_NoOfRows
            gapBetweenColumn = My.Settings.Barcode_GapColumn
            gapBetweenRows = My.Settings.Barcode_GapRows
            leftMargin = My.Settings.Barcode_LeftMargin
            topMargin = My.Settings.Barcode_TopMargin
            stickerWidth = My.Settings.Barcode_LabelWidth
            stickerHeight = My.Settings.Barcode_LabelHeight
            noOfCharPerLine = My.Settings.Barcode_NoOfCharsInLine
            barcodeLength = My.Settings.Barcode_Length
            barcodeHeight = My.Settings.Barcode_Height
            displayItemName = My.Settings.Barcode_DisplayItemName
            itemPosition = My.Settings.Barcode_ItemPosition
            displaySalePrice = My.Settings.Barcode_DisplaySalePrice
            typeOfPrice = My.Settings.Barcode_SalePriceIndex
            displayItemCat = My.Settings.Barcode_DisplayCatSubCat
            displayItemDesc = My.Settings.Barcode_DisplayItemDesc
            displayCustomizeText = My.Settings.Barcode_DisplayCustomizeText
            customizeText = My.Settings.Barcode_CustomizeText
            dpi = My.Settings.Barcode_Dpi
            ' At dpi 600 with a 1 cm bar this gives 290 + 250 = 540 pixels; at dpi 300 both parts
            ' halve, giving 145 + 125 = 270. A taller bar therefore pushes the extra text lower.
            descHeight = ((290 * (dpi / 600)) + (barcodeHeight * 250) * (dpi / 600))
        End If
    End Sub

    ''' <summary>
    ''' Settings are loaded first so the fields are ready before any preview. Custom mode only swaps
    ''' the visible controls, while barcode mode fills the item grid from the database.
    ''' </summary>
    Private Sub frmBarcodeGenerator_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Activate()
        loadSettings()
        If isCustomLabel = True Then
            Me.grpCustomLabel.Visible = True
            Me.SaveToolStripButton.Visible = False
            Me.grpBarcodeSelection.Visible = False
            Me.SaveToolStripButton.Visible = False
            Me.Show()
            Me.nudNoOfLabels.Focus()
            Me.Text = "custom_label_print"
        Else

            Me.grpCustomLabel.Visible = False
            Me.grpBarcodeSelection.Visible = True
            Dim adh As New AppDataHelper
            Try
                adh.openDatabase("")
                ' Clearing first keeps a repeated load from adding the items twice.
                dgInventoryItems.Rows.Clear()
                Dim rowId As Integer = 0
                Dim dr As SQLiteDataReader = Nothing
                ' The helper fills dr with the items in the "Active Items" state, one row per
                ' item.
                adh.getInventoryItemsListWithItemDescAndStatus(dr, "Active Items")
                Dim counter As Integer = 0
                While dr.Read()
                    counter += 1
                    Dim qty As Integer = 0
                    ' The "result" column becomes the grid quantity, which print() uses as the
                    ' number of stickers for that item.
                    qty = dr("result").ToString
                    rowId = dgInventoryItems.Rows.Add
                    Dim itemName As String = dr("item").ToString
                    Dim barcode As String = dr("barcode").ToString
                    dgInventoryItems.Rows(rowId).Cells("barcode").Value = barcode
                    dgInventoryItems.Rows(rowId).Cells("itemName").Value = itemName
                    dgInventoryItems.Rows(rowId).Cells("qty").Value = qty
                    Dim item_desc = dr("desc").ToString
                    Dim itemCategory = ""
                    Dim itemSubcategory = ""
                    'fetch price
                    Dim mrp As Decimal = 0
                    Dim defaultSalePrice As Decimal = 0
                    Dim defaultSalePriceInc As Decimal = 0
                    Dim scheme_name As String
                    Dim rate1 As Decimal = 0
                    Dim rate2 As Decimal = 0
                    Dim rate3 As Decimal = 0
                    Dim rate4 As Decimal = 0
                    Dim rate1Inc As Decimal = 0
                    Dim rate2Inc As Decimal = 0
                    Dim rate3Inc As Decimal = 0
                    Dim rate4Inc As Decimal = 0
                    Dim drItemMeasure As SQLiteDataReader = Nothing
                    ' This is a separate lookup per item, keyed by item name. IFNULL turns missing
                    ' values into 0 or '' so the TryParse calls below always receive a value.
                    Dim sqlGetItemMeasureDetail As String = "SELECT item, ifnull(mrp,0) as mrp, ifnull(defaultsellingprice,0) as defaultsellingprice, ifnull(defaultdiscountpercent,0) as defaultdiscountpercent, ifnull(scheme_name,'') as scheme_name, IFNULL(rate1,'0') rate1, IFNULL(rate2,'0') rate2, IFNULL(rate3,'0') rate3, IFNULL(rate4,'0') rate4 FROM item_measure WHERE item = @item;"
                    Dim cmdFetchItemMeasureDetail = New SQLiteCommand()
                    With cmdFetchItemMeasureDetail
                        .CommandText = sqlGetItemMeasureDetail
                        .Parameters.AddWithValue("@item", itemName)
                    End With
                    ' Only the first matching item_measure row is read.
                    If adh.selectFromDatabase("", drItemMeasure, cmdFetchItemMeasureDetail) Then drItemMeasure.Read()
                    Decimal.TryParse(drItemMeasure.Item("mrp"), mrp)
                    Decimal.TryParse(drItemMeasure.Item("defaultsellingprice"), defaultSalePrice)
                    scheme_name = drItemMeasure("scheme_name").ToString
                    Decimal.TryParse(drItemMeasure.Item("rate1"), rate1)
                    Decimal.TryParse(drItemMeasure.Item("rate2"), rate2)
                    Decimal.TryParse(drItemMeasure.Item("rate3"), rate3)
                    Decimal.TryParse(drItemMeasure.Item("rate4"), rate4)
                    Dim taxPer As Decimal
                    ' Tax-inclusive prices are computed only when the item has a tax scheme;
                    ' otherwise they stay 0. Example: a price of 200 at 18% gives 200 + 200 * 18 /
                    ' 100 = 236.
                    If scheme_name <> "" Then
                        taxPer = adh.getTaxPercentage(scheme_name)
                        defaultSalePriceInc = defaultSalePrice + ((defaultSalePrice * taxPer) / 100)
                        rate1Inc = rate1 + ((rate1 * taxPer) / 100)
                        rate2Inc = rate2 + ((rate2 * taxPer) / 100)
                        rate3Inc = rate3 + ((rate3 * taxPer) / 100)
                        rate4Inc = rate4 + ((rate4 * taxPer) / 100)
                    End If
                    'fetch category name
                    itemSubcategory = adh.getSubcategoryNameGivenItemName(itemName)
                    ' The category is reached through the item's subcategory id.
                    itemCategory = adh.getcategoryNameGivenSubCategoryId(adh.getSubcategoryIdGivenItemName(itemName))
                    ' Prices are stored as currency text formatted with cur, and print() converts
                    ' them back with CDec.
                    dgInventoryItems.Rows(rowId).Cells("defaultSalePrice").Value = defaultSalePrice.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("mrp").Value = mrp.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("defaultSalePriceInc").Value = defaultSalePriceInc.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("category").Value = itemCategory
                    dgInventoryItems.Rows(rowId).Cells("subcategory").Value = itemSubcategory
                    dgInventoryItems.Rows(rowId).Cells("desc").Value = item_desc

                    dgInventoryItems.Rows(rowId).Cells("rate1").Value = rate1.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate1Inc").Value = rate1Inc.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate2").Value = rate2.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate2Inc").Value = rate2Inc.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate3").Value = rate3.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate3Inc").Value = rate3Inc.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate4").Value = rate4.ToString("c", cur)
                    dgInventoryItems.Rows(rowId).Cells("rate4Inc").Value = rate4Inc.ToString("c", cur)

                End While

            Catch ex As Exception
                ' Any failure is logged, and rows already added stay in the grid; Finally closes
                ' the database in every case.
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                adh.closeDatabase()
            End Try
            Me.Show()
            txtSearchInventoryItem.Focus()
            Me.Text = "generate_print_barcode"
        End If
        ' Control captions are translated once, after either mode has set its controls.
        loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Builds itemss from the checked grid rows and resets the counters; it draws nothing itself.
    ''' Callers then attach prndoc to the preview or call Print, which raises PrintPage.
    ''' </summary>
    Private Sub print()
        itemss.Clear()
        For i As Integer = 0 To dgInventoryItems.Rows.Count - 1
            If (Convert.ToBoolean(dgInventoryItems.Rows(i).Cells("checkbox").Value) = True) Then
                Dim qty As Decimal = 0
                Decimal.TryParse(dgInventoryItems.Rows(i).Cells("qty").Value, qty)
                ' Convert.ToInt32 rounds halves to even, so 2.5 gives 2 and 3.5 gives 4; zero or a
                ' negative quantity adds no entries.
                Dim count As Integer = Convert.ToInt32(qty)
                For x As Integer = 0 To count - 1
                    Dim price As Decimal
                    price = 0
                    ' typeOfPrice picks the grid cell that supplies the price printed on each
                    ' sticker.
                    Select Case typeOfPrice
                        Case 0
                            'Default sale price
                            price = CDec(dgInventoryItems.Rows(i).Cells("defaultSalePrice").Value)
                        Case 1
                            'MRP
                            price = CDec(dgInventoryItems.Rows(i).Cells("mrp").Value)
                        Case 2
                            'default sale price inc tax
                            price = CDec(dgInventoryItems.Rows(i).Cells("defaultSalePriceInc").Value)
                    End Select
                    ' Indices 3 to 10 take effect only while multi-rate is enabled; otherwise the
                    ' price stays 0 for them.
                    If My.Settings.TransactionSettings_enableMultiRate = True Then
                        Select Case typeOfPrice
                            Case 3
                                'rate 1
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate1").Value)
                            Case 4
                                'rate 1 inc tax
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate1Inc").Value)
                            Case 5
                                'rate2
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate2").Value)
                            Case 6
                                'rate2Inc
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate2Inc").Value)
                            Case 7
                                'rate3
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate3").Value)
                            Case 8
                                'rate3Inc
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate3Inc").Value)
                            Case 9
                                'rate4
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate4").Value)
                            Case 10
                                'rate4Inc
                                price = CDec(dgInventoryItems.Rows(i).Cells("rate4Inc").Value)
                        End Select
                    End If

                    Dim item_category As String = CStr(dgInventoryItems.Rows(i).Cells("category").Value)
                    Dim item_subcategory As String = CStr(dgInventoryItems.Rows(i).Cells("subcategory").Value)
                    Dim item_desc As String = CStr(dgInventoryItems.Rows(i).Cells("desc").Value)
                    itemss.Add(New Items With {
                               ._Items = CStr(dgInventoryItems.Rows(i).Cells("itemName").Value),
                               ._Barcode = CStr(dgInventoryItems.Rows(i).Cells("barcode").Value),
                               .SalePrice = price,
                               .Category = item_category,
                               .Subcategory = item_subcategory,
                               .Desc = item_desc
                               })
                Next
            End If
        Next
        'reset your default values , you dont want them to be started from last print escape
        lastLimit = 0
        ' PrintPage resumes from these values, so without the reset a new job would continue from
        ' where the previous one ended.
        Me.currentItemNumber = 1
        Me.pageCounters = 0
    End Sub

    ''' <summary>
    ''' Runs once per page and fills the grid row by row, starting at currentItemNumber. A page ends
    ''' with HasMorePages True when the last cell of the last row has been passed and labels remain,
    ''' and the job ends when the labels run out. The label total is nudNoOfLabels in custom mode
    ''' and itemss.Count in barcode mode.
    ''' </summary>
    Private Sub prnDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prndoc.PrintPage
        If isCustomLabel = True Then
            Dim j As Integer = currentItemNumber - 1
            Dim itemNoX As Integer = 0
            Dim itemYOffset As Integer = 0
            Dim itemxImgOffset As Integer = 0
            Dim itemyImgOffset As Integer = 0

            ' Example: 100 labels on a 4 x 10 sheet give 2.5, which Convert.ToInt32 rounds to
            ' even, giving 2.
            Dim maxCount As Integer = Convert.ToInt32(Me.nudNoOfLabels.Value / (noOfColoumn * noOfRows))
            prndoc.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Dim g As Graphics = e.Graphics
            ' With pixel units and a scale of 1, the layout fields map directly to device pixels;
            ' at 600 dpi a 945-pixel sticker is about 1.6 inches wide.
            g.PageUnit = GraphicsUnit.Pixel
            g.PageScale = 1.0F
            Dim textFormat As New StringFormat(StringFormat.GenericDefault)
            ' The alignment radio buttons set the horizontal alignment of all four text lines.
            If Me.rdoAlignRight.Checked Then
                textFormat.Alignment = StringAlignment.Far
            ElseIf Me.rdoAlignCenter.Checked Then
                textFormat.Alignment = StringAlignment.Center
            Else
                textFormat.Alignment = StringAlignment.Near
            End If

            For i As Integer = 0 To noOfRows - 1
                ' k runs one past the last column; that extra pass is the end-of-row signal
                ' handled below, not a sticker.
                For k As Integer = 0 To noOfColoumn
                    'check if all the stickers are printed, if yes then exit sub
                    If pageCounters = maxCount Then
                        e.HasMorePages = False
                    End If
                    ' This is tested before the end-of-row check. So when the last label fills the
                    ' last cell of a page, the next pass ends the job instead of requesting an
                    ' empty page.
                    If Me.currentItemNumber > Me.nudNoOfLabels.Value Then
                        Exit Sub
                    Else
                        ' On the last row this closes the page and asks for another; on any other
                        ' row it moves on to the next row.
                        If k = noOfColoumn Then
                            If i = noOfRows - 1 Then
                                e.HasMorePages = True
                                k = 0
                                i = 0
                                pageCounters += 1
                                Exit Sub
                            End If
                            Exit For
                        End If
                        'starting X for each column
                        itemNoX = leftMargin + k * (gapBetweenColumn + stickerWidth)
                        'starting Y for each row
                        itemYOffset = topMargin + i * (gapBetweenRows + stickerHeight)
                        ' The outline drawn for the border or ellipse covers the whole sticker,
                        ' regardless of how much text it holds.
                        descRectangle = New Rectangle(itemNoX, itemYOffset, stickerWidth, stickerHeight)
                        Dim textRectangle = New Rectangle(itemNoX, itemYOffset, stickerWidth, stickerHeight)
                        Dim tempcurrentHeight As Decimal = itemYOffset
                        If txtL1.Text <> "" AndAlso textRectangle.Height > 0 Then
                            g.DrawString(txtL1.Text, txtL1.Font, New SolidBrush(txtL1.ForeColor), textRectangle, textFormat)
                            Dim textSize = g.MeasureString(txtL1.Text, txtL1.Font, textRectangle.Size)
                            tempcurrentHeight = tempcurrentHeight + textSize.Height
                            textRectangle = New Rectangle(itemNoX, tempcurrentHeight, stickerWidth, (itemYOffset + stickerHeight) - tempcurrentHeight)
                        End If
                        If txtL2.Text <> "" AndAlso textRectangle.Height > 0 Then
                            g.DrawString(txtL2.Text, txtL2.Font, New SolidBrush(txtL2.ForeColor), textRectangle, textFormat)
                            Dim textSize = g.MeasureString(txtL2.Text, txtL2.Font, textRectangle.Size)
                            tempcurrentHeight = tempcurrentHeight + textSize.Height
                            textRectangle = New Rectangle(itemNoX, tempcurrentHeight, stickerWidth, (itemYOffset + stickerHeight) - tempcurrentHeight)
                        End If
                        If txtL3.Text <> "" AndAlso textRectangle.Height > 0 Then
                            g.DrawString(txtL3.Text, txtL3.Font, New SolidBrush(txtL3.ForeColor), textRectangle, textFormat)
                            Dim textSize = g.MeasureString(txtL3.Text, txtL3.Font, textRectangle.Size)
                            tempcurrentHeight = tempcurrentHeight + textSize.Height
                            textRectangle = New Rectangle(itemNoX, tempcurrentHeight, stickerWidth, (itemYOffset + stickerHeight) - tempcurrentHeight)
                        End If
                        ' The fourth line is the last, so it is drawn without being measured.
                        If txtL4.Text <> "" AndAlso textRectangle.Height > 0 Then
                            g.DrawString(txtL4.Text, txtL4.Font, New SolidBrush(txtL4.ForeColor), textRectangle, textFormat)
                        End If
                        If chkDrawRectangle.Checked Then
                            ' The 25-pixel pen is centred on the sticker edge, so half of its
                            ' width falls outside the sticker.
                            g.DrawRectangle(New Pen(lblColorBox.BackColor, 25), descRectangle)
                        End If
                        If chkDrawEllipse.Checked Then
                            g.DrawEllipse(New Pen(lblColorBox.BackColor, 25), descRectangle)
                        End If
                        currentItemNumber += 1
                        j = j + 1
                    End If
                Next
            Next
            pageCounters += 1
        Else
            ' A 0-based index into itemss, kept one behind currentItemNumber.
            Dim i As Integer = currentItemNumber - 1
            Dim itemNoX As Integer = 0
            Dim itemYOffset As Integer = 0
            Dim itemxImgOffset As Integer = 0
            Dim itemyImgOffset As Integer = 0

            ' CInt also rounds halves to even, so 100 stickers on 40 cells gives 2.
            Dim maxCount As Integer = CInt(itemss.Count / (noOfColoumn * noOfRows))
            prndoc.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Dim g As Graphics = e.Graphics
            g.PageUnit = GraphicsUnit.Pixel
            g.PageScale = 1.0F
            For j As Integer = 0 To noOfRows - 1
                For k As Integer = 0 To noOfColoumn
                    'check if all the stickers are printed, if yes then exit sub
                    If pageCounters = maxCount Then
                        e.HasMorePages = False
                    End If
                    If Me.currentItemNumber > itemss.Count Then
                        Exit Sub
                    Else
                        If k = noOfColoumn Then
                            If j = noOfRows - 1 Then
                                e.HasMorePages = True
                                k = 0
                                j = 0
                                pageCounters += 1
                                Exit Sub
                            End If
                            Exit For
                        End If
                        'starting X for each column
                        itemNoX = leftMargin + k * (gapBetweenColumn + stickerWidth)
                        'starting Y for each row
                        itemYOffset = topMargin + j * (gapBetweenRows + stickerHeight)

                        ' Every property is set for each sticker because the one control is shared
                        ' by all of them.
                        Barcode1.Enabled = True
                        Barcode1.Visible = True
                        Barcode1.ApplyTilde = True
                        Barcode1.BackColor = System.Drawing.Color.White
                        Barcode1.BarHeightCM = CSng(Me.barcodeHeight)
                        Barcode1.CheckCharacter = False
                        Barcode1.CheckCharacterInText = False
                        Barcode1.CODABARStartChar = "A"
                        Barcode1.CODABARStopChar = "B"
                        Barcode1.Code128Set = IDAutomation.Windows.Forms.LinearBarCode.Code128CharacterSets.Automatic
                        ' The trimmed barcode is encoded as Code 128, with the character set
                        ' chosen automatically.
                        Barcode1.DataToEncode = itemss(i).Barcode.Trim
                        Barcode1.FitControlToBarcode = True
                        Barcode1.LeftMarginCM = 0.2!
                        Barcode1.Location = New System.Drawing.Point(24, 8)
                        Barcode1.Name = "Barcode1"
                        Barcode1.NarrowToWideRatio = 2.0!
                        Barcode1.PostnetHeightShort = 0.127!
                        Barcode1.PostnetHeightTall = 0.3226!
                        Barcode1.PostnetSpacing = 0.066!
                        Barcode1.Resolution = IDAutomation.Windows.Forms.LinearBarCode.Resolutions.Screen
                        Barcode1.ResolutionCustomDPI = 203.0!
                        Barcode1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        Barcode1.RotationAngle = IDAutomation.Windows.Forms.LinearBarCode.RotationAngles.Zero
                        ' The control's own text is turned off, so the only readable text around
                        ' the bars comes from the two captions.
                        Barcode1.ShowText = False
                        Barcode1.ShowTextLocation = IDAutomation.Windows.Forms.LinearBarCode.HRTextPositions.Top

                        ' The fallback of 15 is stored in the field, so it stays until
                        ' loadSettings runs again.
                        If noOfCharPerLine = 0 Then
                            noOfCharPerLine = 15
                        End If
                        Dim itemName As String = ""
                        Dim itemDesc As String
                        Dim itemNameLength As String
                        ' The item name takes priority. The first chunk of the description goes
                        ' into the caption only when the name is hidden. Example: a 60-character
                        ' name with a limit of 45 keeps its first 45 characters.
                        If displayItemName = True Then
                            itemName = itemss(i).Items
                            itemNameLength = itemName.Length
                            itemName = itemName.Substring(0, IIf(itemNameLength > noOfCharPerLine, noOfCharPerLine, itemNameLength))
                        ElseIf displayItemDesc Then
                            itemDesc = itemss(i).Desc
                            If itemDesc <> "" Then
                                itemName &= itemDesc.Substring(0, IIf(itemDesc.Length < noOfCharPerLine, itemDesc.Length, noOfCharPerLine))
                                itemName &= vbNewLine
                                itemDesc = Mid(itemDesc, noOfCharPerLine + 1)
                            End If
                        End If

                        ' Example with "Top" and the price shown: the name goes above and
                        ' "barcode-price" goes below. With any other position, the price goes
                        ' above and "barcode-name" goes below.
                        If itemPosition = "Top" Then
                            Barcode1.CaptionAbove = itemName
                            If displaySalePrice = True Then
                                Barcode1.CaptionBelow = itemss(i).Barcode & "-" & itemss(i).SalePrice
                            Else
                                Barcode1.CaptionBelow = itemss(i).Barcode
                            End If
                        Else
                            If displaySalePrice = True Then
                                Barcode1.CaptionAbove = itemss(i).SalePrice
                            Else
                                Barcode1.CaptionAbove = ""
                            End If
                            Barcode1.CaptionBelow = itemss(i).Barcode & "-" & itemName
                        End If

                        Barcode1.Size = New System.Drawing.Size(104, 66)
                        Barcode1.SuppSeparationCM = 0.35!
                        Barcode1.SymbologyID = IDAutomation.Windows.Forms.LinearBarCode.Symbologies.Code128
                        Barcode1.TabIndex = 20
                        Barcode1.TextFontColor = System.Drawing.Color.Red
                        Barcode1.TextMarginCM = 0.1!
                        Barcode1.TopMarginCM = 0.2!
                        Barcode1.UPCESystem = "1"
                        Barcode1.XDimensionCM = 0.026!
                        Barcode1.XDimensionMILS = 10.2362!

                        ' Paints the bars and captions with their top-left corner at the sticker
                        ' origin computed above.
                        Barcode1.PaintOnGraphics(g, CSng(itemNoX), CSng(itemYOffset))
                        Dim customizedText As String = ""
                        ' Example: "Food" and "Snacks" total 10 characters, which is under 45,
                        ' giving "Food-Snacks". Longer pairs go on two lines, each cut to the
                        ' limit.
                        If displayItemCat Then
                            Dim itm As String = itemss(i).Category
                            Dim itm2 As String = itemss(i).Subcategory
                            If (itm & itm2).Length < noOfCharPerLine Then
                                customizedText = itm & "-" & itm2
                            Else
                                customizedText = itm.Substring(0, IIf(itm.Length > noOfCharPerLine, noOfCharPerLine, itm.Length)) & vbNewLine & itm2.Substring(0, IIf(itm2.Length > noOfCharPerLine, noOfCharPerLine, itm2.Length))
                            End If
                        End If
                        ' Wraps the description: it is split on carriage returns after
                        ' getMultilineString, line feeds are removed, and each piece is cut into
                        ' chunks of noOfCharPerLine. Example: a 100-character piece at 45 gives
                        ' lines of 45, 45 and 10.
                        If displayItemDesc Then
                            Dim itm As String = itemss(i).Desc
                            itm = getMultilineString(itm, vbNewLine)
                            Dim delimiters As Char() = {vbCr}
                            Dim words As String() = itm.Split(delimiters)
                            For Each word In words
                                itm = word

                                itm = itm.Replace(vbLf, "")
                                While itm <> ""
                                    If customizedText <> "" Then
                                        customizedText &= vbNewLine
                                    End If
                                    Dim currentLine As String = itm
                                    currentLine = currentLine.Substring(0, IIf(currentLine.Length < noOfCharPerLine, currentLine.Length, noOfCharPerLine))
                                    customizedText &= currentLine
                                    ' Mid is 1-based and returns the text from character
                                    ' noOfCharPerLine + 1 on. Past the end it returns "", which
                                    ' ends the loop.
                                    itm = Mid(itm, noOfCharPerLine + 1)
                                End While
                            Next
                        End If

                        ' The settings text is wrapped the same way as the description and
                        ' appended after it.
                        If displayCustomizeText = True Then
                            Dim delimiters As Char() = {vbCr}
                            Dim words As String() = customizeText.Split(delimiters)
                            Dim itm As String = ""
                            For Each word In words
                                itm = word
                                itm = itm.Replace(vbLf, "")
                                While itm <> ""
                                    If customizedText <> "" Then
                                        customizedText &= vbNewLine
                                    End If
                                    Dim currentLine As String = itm
                                    currentLine = currentLine.Substring(0, IIf(currentLine.Length < noOfCharPerLine, currentLine.Length, noOfCharPerLine))
                                    customizedText &= currentLine
                                    itm = Mid(itm, noOfCharPerLine + 1)
                                End While
                            Next
                        End If

                        ' The extra text is drawn in the form's font in black, clipped to the area
                        ' from descHeight below the sticker top down to its bottom.
                        If customizedText <> "" Then
                            descRectangle = New Rectangle(itemNoX, itemYOffset + descHeight, stickerWidth, (stickerHeight - (descHeight)))
                            g.DrawString(customizedText, Me.Font, System.Drawing.Brushes.Black, descRectangle)
                        End If
                        ' Both counters advance together, so the next sticker, even on the next
                        ' page, takes the next itemss entry.
                        currentItemNumber = currentItemNumber + 1
                        i = i + 1
                    End If
                Next
            Next
            pageCounters += 1
        End If
    End Sub

    ''' <summary>
    ''' Hides, closes and disposes the form.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The checkbox in column 0 is toggled in code on each content click; an empty cell reads as
    ''' False, so the first click checks it.
    ''' </summary>
    Private Sub dgInventoryItems_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInventoryItems.CellContentClick
        If (e.ColumnIndex = 0) Then
            Dim currentValue As Boolean = dgInventoryItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim newValue As Boolean = Not currentValue
            dgInventoryItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = newValue
        End If
    End Sub

    Private Sub dgInventoryItems_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgInventoryItems.GotFocus
        dgGotFocus(dgInventoryItems)
    End Sub

    Private Sub dgInventoryItems_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgInventoryItems.LostFocus
        dgLostFocus(dgInventoryItems)
    End Sub

    ''' <summary>
    ''' Shared by the preview menu and the apply-changes button. InvalidatePreview re-runs PrintPage
    ''' from the counters print() has just reset.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click, cmdApplyChanges.Click
        Me.Cursor = Cursors.WaitCursor
        Call print()
        prnPreview.Document = prndoc
        prnPreview.InvalidatePreview()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click, toolBarPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Call print()
        ' A drawn preview leaves its own controller on the document; the printout goes to the printer.
        prndoc.PrintController = New StandardPrintController()
        prndoc.Print()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmBarcodeGenerator_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Each press raises the zoom by 1, up to 10.
    ''' </summary>
    Private Sub cmdZoomPlus_Click(sender As Object, e As EventArgs) Handles cmdZoomPlus.Click
        Dim i As Integer = prnPreview.Zoom + 1
        If i > 10 Then
            i = 10
        End If
        prnPreview.Zoom = i
    End Sub

    ''' <summary>
    ''' Going below 1 switches the preview to AutoZoom instead of setting the zoom. Example: at zoom
    ''' 1 a press turns on AutoZoom.
    ''' </summary>
    Private Sub cmdZoomMinus_Click(sender As Object, e As EventArgs) Handles cmdZoomMinus.Click
        Dim i As Integer = prnPreview.Zoom - 1
        If i < 1 Then
            i = 1
            prnPreview.AutoZoom = True
        Else
            prnPreview.Zoom = i
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the next control and Shift+Enter to the previous one, wrapping around. Escape
    ''' returns focus to the first input of the current mode.
    ''' </summary>
    Private Sub txtBarcodeHeight_KeyDown(sender As Object, e As KeyEventArgs) Handles dgInventoryItems.KeyDown, chkDrawRectangle.KeyDown, chkDrawEllipse.KeyDown, nudNoOfLabels.KeyDown, rdoAlignRight.KeyDown, rdoAlignLeft.KeyDown, rdoAlignCenter.KeyDown, rdoFont3_L1.KeyDown, rdoFont2_L1.KeyDown, rdoFont1_L1.KeyDown, rdoFont3_L2.KeyDown, rdoFont2_L2.KeyDown, rdoFont1_L2.KeyDown, rdoFont3_L3.KeyDown, rdoFont2_L3.KeyDown, rdoFont1_L3.KeyDown, rdoFont3_L4.KeyDown, rdoFont2_L4.KeyDown, rdoFont1_L4.KeyDown
        If (e.Modifiers = Keys.Shift) AndAlso (e.KeyCode = Keys.Enter) Then
            Me.SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            If isCustomLabel = True Then
                nudNoOfLabels.Focus()
            Else
                txtSearchInventoryItem.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' For the label text boxes, Enter and Shift+Enter move focus and suppress the key so no new
    ''' line is typed. Ctrl+Enter removes the selected text and does not set SuppressKeyPress.
    ''' </summary>
    Private Sub txtMultiLine_KeyDown(sender As Object, e As KeyEventArgs) Handles txtL1.KeyDown, txtL2.KeyDown, txtL3.KeyDown, txtL4.KeyDown
        If (e.Modifiers = Keys.Shift) AndAlso (e.KeyCode = Keys.Enter) Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.SuppressKeyPress = True
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            Dim senderTextBox = CType(sender, TextBox)
            senderTextBox.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A failed permission check closes the form. Only checked rows with an empty barcode get a new
    ''' one; existing barcodes are kept.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click, GenerateBarcodesToolStripMenuItem.Click
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        Call sendAnalytics("Tools", "ItemsBarcodePrint", "Save")
        If MsgBox(convertToSecondryLanguage("1325"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("1326")) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim adh As New AppDataHelper
        Dim barcodeItems As List(Of Items)

        barcodeItems = New List(Of Items)()
        adh.openDatabase("")
        For i As Integer = 0 To dgInventoryItems.Rows.Count - 1
            If (Convert.ToBoolean(dgInventoryItems.Rows(i).Cells("checkbox").Value) = True) Then
                If dgInventoryItems.Rows(i).Cells("barcode").Value = "" Then
                    Dim itemName As String = dgInventoryItems.Rows(i).Cells("itemName").Value
                    Dim barcode As String = ""
                    Dim check As Integer = adh.findRowIdOfItem(itemName)
                    ' Example with row id 57: "Small" gives "57", "Medium" with a prefix of 34
                    ' gives "3457", and any other setting with prefixes 12 and 34 gives "123457".
                    ' Each prefix is Ceiling(Rnd() * 100) + 1, which falls between 1 and 101.
                    If barcodeLength = "Small" Then
                        barcode = check
                    ElseIf barcodeLength = "Medium" Then
                        barcode = CStr(CInt(Math.Ceiling(Rnd() * 100)) + 1) & CStr(check)
                    Else
                        barcode = CStr(CInt(Math.Ceiling(Rnd() * 100)) + 1) & CStr(CInt(Math.Ceiling(Rnd() * 100)) + 1) & CStr(check)
                    End If
                    ' On a clash, the retry uses the grid row number (i + 1) instead of the row
                    ' id, with two fresh prefixes, until neither a saved item nor an earlier one
                    ' of this save has the value.
                    While adh.barcodeExists(barcode) OrElse barcodeItems.Exists(Function(b) b.Barcode = barcode)
                        barcode = CStr(CInt(Math.Ceiling(Rnd() * 100)) + 1) & CStr(CInt(Math.Ceiling(Rnd() * 100)) + 1) & (i + 1)
                    End While
                    ' The grid cell is updated before the database write, so the preview that
                    ' follows prints the new value.
                    dgInventoryItems.Rows(i).Cells("barcode").Value = barcode
                    barcodeItems.Add(New Items With {
                                   ._Items = itemName,
                                   ._Barcode = barcode,
                                   .Count = 0
                                   })
                End If
            End If
        Next
        ' The reads are finished and the connection is closed, so the writes run on a freshly
        ' opened connection under their own transaction.
        adh.closeDatabase()
        Try
            adh.openDatabase("")
            Using transaction = adh.con.BeginTransaction
                Dim result As Boolean = False
                ' The first update that returns False stops the loop and skips the commit;
                ' disposing an uncommitted transaction rolls it back. insertBarcode runs after
                ' each update that succeeds. With no items, result stays False and nothing is
                ' committed.
                For Each item As Items In barcodeItems
                    result = adh.updateBarcode(item.Items, item.Barcode)
                    If result = False Then
                        Exit For
                    End If
                    AppExportImport.insertBarcode(item.Items, item.Barcode)
                Next
                If result = True Then
                    transaction.Commit()
                End If
            End Using
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            adh.closeDatabase()
        End Try
        'now print
        Me.PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Focus events for the inputs are forwarded to the shared GlobalDefines handlers.
    ''' </summary>
    Private Sub chk_GotFocus(sender As Object, e As EventArgs) Handles txtSearchInventoryItem.GotFocus, txtL1.GotFocus, txtL2.GotFocus, txtL3.GotFocus, txtL4.GotFocus, chkDrawRectangle.GotFocus, chkDrawEllipse.GotFocus, nudNoOfLabels.GotFocus, rdoAlignRight.GotFocus, rdoAlignLeft.GotFocus, rdoAlignCenter.GotFocus, rdoFont3_L1.GotFocus, rdoFont2_L1.GotFocus, rdoFont1_L1.GotFocus, rdoFont3_L2.GotFocus, rdoFont2_L2.GotFocus, rdoFont1_L2.GotFocus, rdoFont3_L3.GotFocus, rdoFont2_L3.GotFocus, rdoFont1_L3.GotFocus, rdoFont3_L4.GotFocus, rdoFont2_L4.GotFocus, rdoFont1_L4.GotFocus
        GlobalDefines.controlGotFocus(sender)
    End Sub
    Private Sub chk_LostFocus(sender As Object, e As EventArgs) Handles txtSearchInventoryItem.LostFocus, txtL1.LostFocus, txtL2.LostFocus, txtL3.LostFocus, txtL4.LostFocus, chkDrawRectangle.LostFocus, chkDrawEllipse.LostFocus, nudNoOfLabels.LostFocus, rdoAlignRight.LostFocus, rdoAlignLeft.LostFocus, rdoAlignCenter.LostFocus, rdoFont3_L1.LostFocus, rdoFont2_L1.LostFocus, rdoFont1_L1.LostFocus, rdoFont3_L2.LostFocus, rdoFont2_L2.LostFocus, rdoFont1_L2.LostFocus, rdoFont3_L3.LostFocus, rdoFont2_L3.LostFocus, rdoFont1_L3.LostFocus, rdoFont3_L4.LostFocus, rdoFont2_L4.LostFocus, rdoFont1_L4.LostFocus
        GlobalDefines.controlLostFocus(sender)
    End Sub
    ''' <summary>
    ''' A row stays visible when column 1 or 2 contains the search text, ignoring case. InStr
    ''' returns 1 for empty search text, so clearing the box shows every row.
    ''' </summary>
    Private Sub txtSearchInventoryItem_TextChanged(sender As Object, e As EventArgs) Handles txtSearchInventoryItem.TextChanged
        Dim i As Integer
        For i = 0 To Me.dgInventoryItems.Rows.Count - 1
            If InStr(Me.dgInventoryItems.Rows(i).Cells(1).Value.ToString.ToLower, txtSearchInventoryItem.Text.ToLower) OrElse InStr(Me.dgInventoryItems.Rows(i).Cells(2).Value.ToString.ToLower, txtSearchInventoryItem.Text.ToLower) Then
                Me.dgInventoryItems.Rows(i).Visible = True
            Else
                Me.dgInventoryItems.Rows(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enter moves from the search box to the grid so a matching row can be checked.
    ''' </summary>
    Private Sub txtSearchInventoryItem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearchInventoryItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dgInventoryItems.Focus()
        End If
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        Me.txtSearchInventoryItem.Focus()
    End Sub

    ''' <summary>
    ''' Opens the help video through AppReports.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim rep = New AppReports
        rep.displayInIE("https://www.youtube.com/watch?v=XyDrO8df0gE")
    End Sub

    ''' <summary>
    ''' The dialog is told which mode is active. On OK the settings are reloaded, custom mode
    ''' reapplies its fonts, and the sticker list and preview are rebuilt. Any other result changes
    ''' nothing.
    ''' </summary>
    Private Sub cmdBarcodeCustomization_Click(sender As Object, e As EventArgs) Handles cmdBarcodeCustomization.Click
        frmBarcodeCustomization.isCustomLabelSetting = Me.isCustomLabel
        If frmBarcodeCustomization.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            loadSettings()
            If Me.isCustomLabel = True Then
                rdoFont_CheckedChanged(Nothing, Nothing)
            End If
            Call print()
            prnPreview.Document = prndoc
            prnPreview.InvalidatePreview()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Each of the four lines has three radio buttons that pick font and colour set 1, 2 or 3 from
    ''' the settings. It is called with Nothing after the settings change so the new fonts apply; a
    ''' line with no button checked keeps its font.
    ''' </summary>
    Private Sub rdoFont_CheckedChanged(sender As Object, e As EventArgs) Handles rdoFont3_L1.CheckedChanged, rdoFont1_L1.CheckedChanged, rdoFont2_L1.CheckedChanged, rdoFont3_L2.CheckedChanged, rdoFont2_L2.CheckedChanged, rdoFont1_L2.CheckedChanged, rdoFont3_L3.CheckedChanged, rdoFont2_L3.CheckedChanged, rdoFont1_L3.CheckedChanged, rdoFont3_L4.CheckedChanged, rdoFont2_L4.CheckedChanged, rdoFont1_L4.CheckedChanged
        If rdoFont1_L1.Checked = True Then
            txtL1.Font = My.Settings.CustomLabel_Font_1
            txtL1.ForeColor = My.Settings.CustomLabel_ForeColor_1
        ElseIf rdoFont2_L1.Checked = True Then
            txtL1.Font = My.Settings.CustomLabel_Font_2
            txtL1.ForeColor = My.Settings.CustomLabel_ForeColor_2
        ElseIf rdoFont3_L1.Checked = True Then
            txtL1.Font = My.Settings.CustomLabel_Font_3
            txtL1.ForeColor = My.Settings.CustomLabel_ForeColor_3
        End If

        If rdoFont1_L2.Checked = True Then
            txtL2.Font = My.Settings.CustomLabel_Font_1
            txtL2.ForeColor = My.Settings.CustomLabel_ForeColor_1
        ElseIf rdoFont2_L2.Checked = True Then
            txtL2.Font = My.Settings.CustomLabel_Font_2
            txtL2.ForeColor = My.Settings.CustomLabel_ForeColor_2
        ElseIf rdoFont3_L2.Checked = True Then
            txtL2.Font = My.Settings.CustomLabel_Font_3
            txtL2.ForeColor = My.Settings.CustomLabel_ForeColor_3
        End If

        If rdoFont1_L3.Checked = True Then
            txtL3.Font = My.Settings.CustomLabel_Font_1
            txtL3.ForeColor = My.Settings.CustomLabel_ForeColor_1
        ElseIf rdoFont2_L3.Checked = True Then
            txtL3.Font = My.Settings.CustomLabel_Font_2
            txtL3.ForeColor = My.Settings.CustomLabel_ForeColor_2
        ElseIf rdoFont3_L3.Checked = True Then
            txtL3.Font = My.Settings.CustomLabel_Font_3
            txtL3.ForeColor = My.Settings.CustomLabel_ForeColor_3
        End If


        If rdoFont1_L4.Checked = True Then
            txtL4.Font = My.Settings.CustomLabel_Font_1
            txtL4.ForeColor = My.Settings.CustomLabel_ForeColor_1
        ElseIf rdoFont2_L4.Checked = True Then
            txtL4.Font = My.Settings.CustomLabel_Font_2
            txtL4.ForeColor = My.Settings.CustomLabel_ForeColor_2
        ElseIf rdoFont3_L4.Checked = True Then
            txtL4.Font = My.Settings.CustomLabel_Font_3
            txtL4.ForeColor = My.Settings.CustomLabel_ForeColor_3
        End If
    End Sub

    ''' <summary>
    ''' The chosen colour is the pen colour for the rectangle and ellipse outlines drawn in custom
    ''' mode.
    ''' </summary>
    Private Sub cmdBGColor_Click(sender As Object, e As EventArgs) Handles cmdBGColor.Click
        If (foreColorDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            lblColorBox.BackColor = foreColorDialog.Color
        End If
    End Sub
End Class
