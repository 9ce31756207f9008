' Stands in for Microsoft Office's Excel interop assembly (Microsoft.Office.Interop.Excel), which
' needs Excel installed. It has only the members the program calls, and does their work on the
' real .xls/.xlsx file through NPOI: open a workbook, read and write cells, format ranges, add
' comments, fit rows and columns, save and close.
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Open workbooks close here without saving or asking, while Excel's Quit prompts about
        ''' unsaved changes unless alerts are off.
        ''' </summary>
        Public Sub Quit()
            For Each book As Workbook In Workbooks.opened.ToArray()
                book.Close()
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend opened As New List(Of Workbook)

        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(Me, Filename)
            opened.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly owner As Workbooks
        Private ReadOnly path As String
        Friend ReadOnly book As IWorkbook
        ' Cell styles made for a font or wrap change, by the style they were made from and the change.
        Friend ReadOnly derivedStyles As New Dictionary(Of String, ICellStyle)

        Friend Sub New(ByVal _owner As Workbooks, ByVal _path As String)
            owner = _owner
            path = _path
            Using stream As New FileStream(path, FileMode.Open, FileAccess.Read)
                book = WorkbookFactory.Create(stream)
            End Using
        End Sub

        Public ReadOnly Property Worksheets(ByVal name As String) As Worksheet
            Get
                Dim sheet As ISheet = book.GetSheet(name)
                ' A missing name throws ArgumentException in this stub, where Excel interop raises
                ' a COMException.
                If sheet Is Nothing Then Throw New ArgumentException("No worksheet named " & name & " in " & path)
                Return New Worksheet(Me, sheet)
            End Get
        End Property

        Public Sub Save()
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub

        ''' <summary>
        ''' Filename is ignored in this stub, and an omitted SaveChanges discards changes, while
        ''' Excel prompts then and saves to Filename when it is given.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = False, Optional ByVal Filename As Object = Nothing)
            If CBool(SaveChanges) Then Save()
            book.Close()
            owner.opened.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly owner As Workbook
        Friend ReadOnly sheet As ISheet

        Friend Sub New(ByVal _owner As Workbook, ByVal _sheet As ISheet)
            owner = _owner
            sheet = _sheet
        End Sub

        ''' <summary>The cell at row and column, both counted from 1 as in Excel.</summary>
        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Return New Range(Me, row - 1, column - 1, row - 1, column - 1)
            End Get
        End Property

        ''' <summary>The cell or the rectangle between two cells, named as "A1" or "CZ500".</summary>
        Public ReadOnly Property Range(ByVal Cell1 As String, Optional ByVal Cell2 As String = "") As Range
            Get
                Dim first As New CellReference(Cell1)
                Dim last As New CellReference(If(Cell2 = "", Cell1, Cell2))
                Return New Range(Me, first.Row, first.Col, last.Row, last.Col)
            End Get
        End Property

        ''' <summary>
        ''' Unlike Excel, which spans every column of the sheet, this range stops at the last used
        ''' row and column.
        ''' </summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 0, 0, sheet.LastRowNum, lastColumn(), Whole.Columns)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 0, 0, sheet.LastRowNum, lastColumn(), Whole.Rows)
            End Get
        End Property

        Private Function lastColumn() As Integer
            Dim last As Integer = 0
            For r As Integer = 0 To sheet.LastRowNum
                Dim row As IRow = sheet.GetRow(r)
                If row IsNot Nothing Then last = Math.Max(last, row.LastCellNum - 1)
            Next
            Return last
        End Function
    End Class

    Friend Enum Whole
        None
        Rows
        Columns
    End Enum

    Public Class Range
        Private ReadOnly owner As Worksheet
        Private ReadOnly firstRow, firstColumn, lastRow, lastColumn As Integer
        Private ReadOnly wholeOf As Whole

        Friend Sub New(ByVal _owner As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, Optional ByVal _wholeOf As Whole = Whole.None)
            owner = _owner
            firstRow = r1 : firstColumn = c1 : lastRow = r2 : lastColumn = c2
            wholeOf = _wholeOf
        End Sub

        Private Function cell(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As ICell
            Dim row As IRow = owner.sheet.GetRow(r)
            If row Is Nothing Then
                If Not create Then Return Nothing
                row = owner.sheet.CreateRow(r)
            End If
            Dim found As ICell = row.GetCell(c)
            If found Is Nothing AndAlso create Then found = row.CreateCell(c)
            Return found
        End Function

        ''' <summary>
        ''' The first cell's value as Excel gives it: Nothing when empty, a Double, Date, Boolean or
        ''' String otherwise. A String that reads as a number is stored as a number, as Excel does
        ''' with typed-in text.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim c As ICell = cell(firstRow, firstColumn, False)
                If c Is Nothing Then Return Nothing
                Dim kind As CellType = If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                Select Case kind
                    Case CellType.Numeric
                        If DateUtil.IsCellDateFormatted(c) Then Return c.DateCellValue
                        Return c.NumericCellValue
                    Case CellType.String
                        If c.StringCellValue = "" Then Return Nothing
                        Return c.StringCellValue
                    Case CellType.Boolean
                        Return c.BooleanCellValue
                    ' Error cells give Nothing in this stub, while Excel returns the error as an
                    ' Integer code.
                    Case Else
                        Return Nothing
                End Select
            End Get
            Set(ByVal v As Object)
                Dim c As ICell = cell(firstRow, firstColumn, True)
                Dim number As Double
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    c.SetBlank()
                ElseIf TypeOf v Is Date Then
                    c.SetCellValue(CDate(v))
                    ' Excel shows a date written into a cell in its short date format.
                    If Not DateUtil.IsCellDateFormatted(c) Then restyle("date", Sub(style, font) style.DataFormat = BuiltinFormats.GetBuiltinFormat("m/d/yy"))
                ElseIf TypeOf v Is Boolean Then
                    c.SetCellValue(CBool(v))
                ElseIf TypeOf v Is String AndAlso Not Double.TryParse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
                    c.SetCellValue(CStr(v))
                Else
                    c.SetCellValue(CDbl(v))
                End If
            End Set
        End Property

        Public ReadOnly Property Font As New Font(Me)

        Public WriteOnly Property WrapText As Boolean
            Set(ByVal wrap As Boolean)
                restyle("wrap" & wrap, Sub(style, font) style.WrapText = wrap)
            End Set
        End Property

        ''' <summary>
        ''' Gives each existing cell of the range a style made from its own with the change, so
        ''' empty cells stay unwritten and each distinct style is made once.
        ''' </summary>
        Friend Sub restyle(ByVal change As String, ByVal apply As Action(Of ICellStyle, IFont))
            Dim book As IWorkbook = owner.owner.book
            For r As Integer = firstRow To lastRow
                For col As Integer = firstColumn To lastColumn
                    Dim c As ICell = cell(r, col, False)
                    ' Excel also formats cells that hold nothing yet; here those cells keep their
                    ' old style.
                    If c Is Nothing Then Continue For
                    Dim key As String = c.CellStyle.Index & "|" & change
                    Dim style As ICellStyle = Nothing
                    If Not owner.owner.derivedStyles.TryGetValue(key, style) Then
                        style = book.CreateCellStyle()
                        style.CloneStyleFrom(c.CellStyle)
                        Dim oldFont As IFont = c.CellStyle.GetFont(book)
                        Dim newFont As IFont = book.CreateFont()
                        newFont.FontName = oldFont.FontName
                        newFont.FontHeight = oldFont.FontHeight
                        newFont.IsBold = oldFont.IsBold
                        newFont.IsItalic = oldFont.IsItalic
                        newFont.Color = oldFont.Color
                        newFont.Underline = oldFont.Underline
                        apply(style, newFont)
                        style.SetFont(newFont)
                        owner.owner.derivedStyles(key) = style
                    End If
                    c.CellStyle = style
                Next
            Next
        End Sub

        ''' <summary>
        ''' A comment already on the cell is replaced in this stub, while Excel raises an error when
        ''' AddComment meets one.
        ''' </summary>
        Public Sub AddComment(ByVal Text As String)
            Dim c As ICell = cell(firstRow, firstColumn, True)
            Dim helper As ICreationHelper = owner.owner.book.GetCreationHelper()
            Dim drawing As IDrawing = If(owner.sheet.DrawingPatriarch, owner.sheet.CreateDrawingPatriarch())
            Dim anchor As IClientAnchor = helper.CreateClientAnchor()
            anchor.Col1 = firstColumn + 1 : anchor.Col2 = firstColumn + 4
            anchor.Row1 = firstRow : anchor.Row2 = firstRow + 3
            Dim comment As IComment = drawing.CreateCellComment(anchor)
            comment.String = helper.CreateRichTextString(Text)
            c.CellComment = comment
        End Sub

        ''' <summary>
        ''' Columns: each used column is sized to its content. Rows: each row goes back to the
        ''' default height, which follows its content.
        ''' </summary>
        Public Sub AutoFit()
            If wholeOf = Whole.Columns Then
                For col As Integer = firstColumn To lastColumn
                    owner.sheet.AutoSizeColumn(col)
                Next
            ElseIf wholeOf = Whole.Rows Then
                For r As Integer = firstRow To lastRow
                    Dim row As IRow = owner.sheet.GetRow(r)
                    If row IsNot Nothing Then row.Height = -1
                Next
            End If
        End Sub
    End Class

    Public Class Font
        Private ReadOnly owner As Range

        Friend Sub New(ByVal _owner As Range)
            owner = _owner
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(ByVal isBold As Boolean)
                owner.restyle("bold" & isBold, Sub(style, font) font.IsBold = isBold)
            End Set
        End Property

        Public WriteOnly Property Size As Double
            Set(ByVal points As Double)
                owner.restyle("size" & points, Sub(style, font) font.FontHeightInPoints = points)
            End Set
        End Property
    End Class
End Namespace
