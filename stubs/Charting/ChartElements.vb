' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
' NotImplementedException: keeps what the code sets and paints enabled series as plain lines.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Plot area with its two axes and cursors.
    ''' </summary>
    Public Class ChartArea
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
    End Class

    ''' <summary>
    ''' Axis: Minimum and Maximum are NaN until set, and the chart then takes the data range.
    ''' </summary>
    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property IntervalType As DateTimeIntervalType
        Public Property Interval As Double
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property StripLines As New Collection(Of StripLine)
    End Class

    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property IntervalType As DateTimeIntervalType
    End Class

    ''' <summary>
    ''' Grid lines (and tick marks) of an axis, drawn at each Interval when enabled.
    ''' </summary>
    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Font As Font
    End Class

    ''' <summary>
    ''' Label shown in the middle of FromPosition-ToPosition instead of the axis values.
    ''' </summary>
    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)

        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim c As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(c)
            Return c
        End Function
    End Class

    ''' <summary>
    ''' Line across the plot at IntervalOffset on its axis.
    ''' </summary>
    Public Class StripLine
        Public Property IntervalOffset As Double
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    ''' <summary>
    ''' Series drawn as a line through its points in Color and BorderWidth; a
    ''' non-empty Legend puts its name in the legend.
    ''' </summary>
    Public Class Series
        Public Property Name As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Black
        Public Property Legend As String = ""
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>
        ''' Adds the point (xValue, yValue) and returns its index.
        ''' </summary>
        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
            Return Count - 1
        End Function
    End Class

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum ChartDashStyle
        Solid
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
    End Enum

End Namespace
