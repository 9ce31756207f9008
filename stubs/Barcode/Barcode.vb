' Stands in for IDAutomation's linear barcode control for Windows Forms
' (IDAutomation.Windows.Forms.LinearBarCode). It has only the members the program sets and calls.
' It draws Code 128, the symbology the program prints, with the encoding done by ZXing.Net: the
' bars, the optional human-readable text and the captions above and below, on screen and on any
' Graphics through PaintOnGraphics. Sizes are in centimetres as in the original.
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports ZXing
Imports ZXing.OneD

Namespace IDAutomation.Windows.Forms.LinearBarCode

    Public Enum Symbologies
        Code128
    End Enum

    Public Enum Code128CharacterSets
        Automatic
    End Enum

    Public Enum Resolutions
        Screen
    End Enum

    Public Enum RotationAngles
        Zero
    End Enum

    Public Enum HRTextPositions
        Top
        Bottom
    End Enum

    Public Class Barcode
        Inherits Control

        Public Property DataToEncode As String = ""
        Public Property SymbologyID As Symbologies = Symbologies.Code128
        Public Property Code128Set As Code128CharacterSets = Code128CharacterSets.Automatic
        ''' <summary>With ApplyTilde, "~dNNN" in DataToEncode stands for the character with ASCII code NNN.</summary>
        Public Property ApplyTilde As Boolean
        Public Property CaptionAbove As String = ""
        Public Property CaptionBelow As String = ""
        Public Property ShowText As Boolean = True
        Public Property ShowTextLocation As HRTextPositions = HRTextPositions.Bottom
        Public Property TextFontColor As Color = Color.Black
        Public Property BarHeightCM As Single = 1
        Public Property XDimensionCM As Single = 0.03
        Public Property LeftMarginCM As Single = 0.2
        Public Property TopMarginCM As Single = 0.2
        Public Property TextMarginCM As Single = 0.1
        Public Property FitControlToBarcode As Boolean
        Public Property Resolution As Resolutions = Resolutions.Screen
        Public Property RotationAngle As RotationAngles = RotationAngles.Zero
        ' Code 128 always carries its modulo 103 check character, and these settings belong to
        ' other symbologies; they are kept as set. XDimensionMILS repeats XDimensionCM in mils, and
        ' ResolutionCustomDPI serves only a custom resolution: bars follow the Graphics' own
        ' resolution, as with Resolutions.Screen.
        Public Property CheckCharacter As Boolean
        Public Property CheckCharacterInText As Boolean
        Public Property CODABARStartChar As String
        Public Property CODABARStopChar As String
        Public Property NarrowToWideRatio As Single
        Public Property PostnetHeightShort As Single
        Public Property PostnetHeightTall As Single
        Public Property PostnetSpacing As Single
        Public Property SuppSeparationCM As Single
        Public Property UPCESystem As String
        Public Property XDimensionMILS As Single
        Public Property ResolutionCustomDPI As Single = 96

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim drawn As SizeF = PaintOnGraphics(e.Graphics, 0, 0)
            If FitControlToBarcode Then Size = Size.Ceiling(drawn)
        End Sub

        ''' <summary>
        ''' The Graphics' page units per inch. Display is a pixel on the screen and 1/100 inch on a
        ''' printer; a Graphics whose resolution is not the screen's is taken as a printer's.
        ''' </summary>
        Private Function unitsPerInch(ByVal g As Graphics) As Single
            Dim perInch As Single
            Select Case g.PageUnit
                Case GraphicsUnit.Point : perInch = 72
                Case GraphicsUnit.Inch : perInch = 1
                Case GraphicsUnit.Document : perInch = 300
                Case GraphicsUnit.Millimeter : perInch = 25.4F
                Case GraphicsUnit.Display
                    Using screen As Graphics = CreateGraphics()
                        perInch = If(g.DpiX = screen.DpiX, g.DpiX, 100)
                    End Using
                Case Else : perInch = g.DpiX
            End Select
            Return perInch / g.PageScale
        End Function

        ''' <summary>
        ''' Draws the barcode with its texts with the top-left corner at x, y (in the Graphics' page
        ''' units) and returns the size drawn, margins included.
        ''' </summary>
        Public Function PaintOnGraphics(ByVal g As Graphics, ByVal x As Single, ByVal y As Single) As SizeF
            Dim data As String = If(DataToEncode, "")
            If ApplyTilde Then data = Regex.Replace(data, "~d(\d{3})", Function(m) ChrW(CInt(m.Groups(1).Value)).ToString())
            Dim unitsPerCM As Single = unitsPerInch(g) / 2.54F
            Dim moduleWidth As Single = Math.Max(1.0F, XDimensionCM * unitsPerCM)
            Dim textMargin As Single = TextMarginCM * unitsPerCM
            Dim left As Single = x + LeftMarginCM * unitsPerCM
            Dim top As Single = y + TopMarginCM * unitsPerCM
            Dim width As Single = 0

            Using brush As New SolidBrush(TextFontColor)
                Dim writeLine = Sub(text As String)
                                    If String.IsNullOrEmpty(text) Then Return
                                    g.DrawString(text, Font, brush, left, top)
                                    Dim measured As SizeF = g.MeasureString(text, Font)
                                    width = Math.Max(width, measured.Width)
                                    top += measured.Height + textMargin
                                End Sub
                writeLine(CaptionAbove)
                If ShowText AndAlso ShowTextLocation = HRTextPositions.Top Then writeLine(data)

                If data <> "" Then
                    Dim hints As New Dictionary(Of EncodeHintType, Object) From {{EncodeHintType.MARGIN, 0}}
                    Dim bars As Common.BitMatrix = New Code128Writer().encode(data, BarcodeFormat.CODE_128, 0, 0, hints)
                    Dim barHeight As Single = BarHeightCM * unitsPerCM
                    For i As Integer = 0 To bars.Width - 1
                        If bars(i, 0) Then g.FillRectangle(Brushes.Black, left + i * moduleWidth, top, moduleWidth, barHeight)
                    Next
                    width = Math.Max(width, bars.Width * moduleWidth)
                    top += barHeight + textMargin
                End If

                If ShowText AndAlso ShowTextLocation <> HRTextPositions.Top Then writeLine(data)
                writeLine(CaptionBelow)
            End Using
            Return New SizeF(left - x + width + LeftMarginCM * unitsPerCM, top - y)
        End Function
    End Class
End Namespace
