' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build is not
' implemented (Chart.BeginInit throws). A plain renderer: it keeps the chart areas, legends and
' series that the report windows set up and fill, and draws the first series' points as columns
' with their labels; the chart types and axis styles are kept but not drawn.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Area
        Bar
        Column
        Doughnut
        Funnel
        Line
        Pie
        Pyramid
        Spline
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Days
    End Enum

    Public Enum GradientStyle
        None
        TopBottom
    End Enum

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
    End Class

    Public Class Axis
        Public Property LineColor As Color
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color
        Public Property BackSecondaryColor As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property ShadowColor As Color
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class DataPoint
        Public Property XValue As Object
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ' A point's Y values may come as numbers or as one array of them.
        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
            Dim lst As New List(Of Double)
            For Each y As Object In yValue
                If TypeOf y Is Array Then
                    For Each v As Object In DirectCast(y, Array)
                        lst.Add(Convert.ToDouble(v))
                    Next
                Else
                    lst.Add(Convert.ToDouble(y))
                End If
            Next
            Add(New DataPoint With {.XValue = xValue, .YValues = lst.ToArray()})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property Legend As String = ""
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property YValuesPerPoint As Integer = 1
        Public Property IsValueShownAsLabel As Boolean
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        Public Overloads Function Add(ByVal name As String) As ChartArea
            Dim a As New ChartArea(name)
            Add(a)
            Return a
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New Collection(Of Legend)

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Only the first series is painted, with no axes, grid lines, legends or chart-area
            ' colours, all of which the library draws.
            If Series.Count = 0 OrElse Series(0).Points.Count = 0 Then Return
            Dim pts As DataPointCollection = Series(0).Points
            Dim dblMax As Double = pts.Max(Function(p) If(p.YValues.Length > 0, Math.Abs(p.YValues(0)), 0))
            If dblMax <= 0 Then dblMax = 1
            Dim sngW As Single = CSng(ClientSize.Width) / pts.Count
            Dim sngH As Single = ClientSize.Height - 2 * Font.Height
            For i As Integer = 0 To pts.Count - 1
                Dim dblY As Double = If(pts(i).YValues.Length > 0, pts(i).YValues(0), 0)
                ' A negative value draws as an upward bar of its magnitude, whereas a library
                ' column chart draws it below the zero line. A point with no Y value draws as
                ' zero.
                Dim sngBar As Single = CSng(Math.Abs(dblY) / dblMax * sngH)
                e.Graphics.FillRectangle(Brushes.SteelBlue, i * sngW + sngW / 4, Font.Height + sngH - sngBar, sngW / 2, sngBar)
                ' X values become labels through Convert.ToString, so a LabelStyle.Format set on
                ' an axis is not applied, unlike the library.
                e.Graphics.DrawString(Convert.ToString(pts(i).XValue), Font, Brushes.Black, i * sngW, ClientSize.Height - Font.Height)
                If Series(0).IsValueShownAsLabel Then e.Graphics.DrawString(dblY.ToString(), Font, Brushes.Black, i * sngW + sngW / 4, Font.Height + sngH - sngBar - Font.Height)
            Next
        End Sub
    End Class

End Namespace
