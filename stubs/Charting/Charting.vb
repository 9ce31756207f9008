' Stands in for the chart control of System.Windows.Forms.DataVisualization (namespace
' System.Windows.Forms.DataVisualization.Charting), whose Mono build is a skeleton that throws. It has
' only the types and members the program uses: the chart keeps the chart areas, series and legends its
' designer sets up, and the properties that only style the original (3D, grids, markers) as set. The
' program puts no data points into its charts, so the control shows its background.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Area
        Pie
    End Enum

    Public Enum ChartColorPalette
        Bright
        Light
        Pastel
    End Enum

    Public Enum MarkerStyle
        Diamond
    End Enum

    Public Enum LightStyle
        None
    End Enum

    Public Enum Docking
        Bottom
    End Enum

    Public Enum LegendTableStyle
        Tall
    End Enum

    Public Enum AreaAlignmentOrientations
        All
    End Enum

    Public Class Grid
        Public Property LineWidth As Integer = 1
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
    End Class

    Public Class ChartArea3DStyle
        Public Property Inclination As Integer = 30
        Public Property LightStyle As LightStyle
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AlignmentOrientation As AreaAlignmentOrientations
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Docking As Docking
        Public Property Font As Font = Control.DefaultFont
        Public Property IsTextAutoFit As Boolean = True
        Public Property TableStyle As LegendTableStyle
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property IsValueShownAsLabel As Boolean
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property CustomProperties As String = ""
        Public Property MarkerSize As Integer = 5
        Public Property MarkerStyle As MarkerStyle
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Series As New Collection(Of Charting.Series)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public Property Palette As ChartColorPalette
        Public Property PaletteCustomColors As Color() = {}
        Public Property SuppressExceptions As Boolean

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
            Invalidate()
        End Sub
    End Class

End Namespace
