' Stand-in for System.Windows.Forms.DataVisualization.Charting (see Chart.vb): chart areas, axes,
' series, points and the small parts the IC40 and UVC windows set. They hold the values; Chart
' draws them. Settings that only change looks the plain drawing has no use for are held only.

Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>A named part of a chart (area, series, legend); tells its chart when to redraw.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>Areas, series or legends of a chart, found by index or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly myChart As Chart

        Friend Sub New(ByVal chart As Chart)
            myChart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No element named '" & name & "' in the collection.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Owner = myChart
            MyBase.InsertItem(index, item)
            myChart.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(ByVal chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(ByVal chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(ByVal chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
        Public Property BackColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackImageTransparentColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderWidth As Integer = 1
        Public Property AlignmentOrientation As AreaAlignmentOrientations = AreaAlignmentOrientations.None

        Public Sub New()
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
        End Sub
    End Class

    Public Class Axis
        Friend ReadOnly Area As ChartArea
        Private myMinimum As Double = Double.NaN
        Private myMaximum As Double = Double.NaN
        Private myTitle As String = ""

        Friend Sub New(ByVal area As ChartArea)
            Me.Area = area
            ScaleView = New AxisScaleView(Me)
            ScrollBar = New AxisScrollBar(Me)
        End Sub

        ''' <summary>Lowest value shown; NaN (the default) takes it from the data.</summary>
        Public Property Minimum As Double
            Get
                Return myMinimum
            End Get
            Set(ByVal value As Double)
                myMinimum = value
                Area.Changed()
            End Set
        End Property

        ''' <summary>Highest value shown; NaN (the default) takes it from the data.</summary>
        Public Property Maximum As Double
            Get
                Return myMaximum
            End Get
            Set(ByVal value As Double)
                myMaximum = value
                Area.Changed()
            End Set
        End Property

        Public Property Title As String
            Get
                Return myTitle
            End Get
            Set(ByVal value As String)
                myTitle = value
                Area.Changed()
            End Set
        End Property

        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        ''' <summary>Distance of grid lines and labels; 0 or NaN picks one from the range.</summary>
        Public Property Interval As Double = 0
        Public Property IsLabelAutoFit As Boolean = True
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid With {.Enabled = True}
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New TickMark With {.Enabled = True}
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}
        Public ReadOnly Property ScaleBreakStyle As New AxisScaleBreakStyle
        Public ReadOnly Property ScaleView As AxisScaleView
        Public ReadOnly Property ScrollBar As AxisScrollBar
        Public ReadOnly Property CustomLabels As New Collection(Of CustomLabel)
    End Class

    Public Class LabelStyle
        ''' <summary>Text angle in degrees (-90 writes upwards).</summary>
        Public Property Angle As Integer = 0
        Public Property Format As String = ""
        Public Property Interval As Double = 0
        Public Property IntervalOffset As Double = 0
        Public Property IntervalType As DateTimeIntervalType = DateTimeIntervalType.Auto
        Public Property IsEndLabelVisible As Boolean = True
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        ''' <summary>0 or NaN: the axis interval.</summary>
        Public Property Interval As Double = 0
        Public Property IntervalOffset As Double = 0
        Public Property IntervalType As DateTimeIntervalType = DateTimeIntervalType.Auto
        Public Property IntervalOffsetType As DateTimeIntervalType = DateTimeIntervalType.Auto
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean
        Public Property Interval As Double = 0
        Public Property Size As Single = 1.0!
    End Class

    Public Class AxisScaleBreakStyle
        Public Property BreakLineStyle As BreakLineStyle = BreakLineStyle.Wave
    End Class

    ''' <summary>The part of the axis on screen: Size values from Position on (Size NaN: all).</summary>
    Public Class AxisScaleView
        Private ReadOnly myAxis As Axis
        Private myPosition As Double = Double.NaN

        Friend Sub New(ByVal axis As Axis)
            myAxis = axis
        End Sub

        Public Property Position As Double
            Get
                Return myPosition
            End Get
            Set(ByVal value As Double)
                myPosition = value
                myAxis.Area.Changed()
            End Set
        End Property

        Public Property Size As Double = Double.NaN
    End Class

    ''' <summary>Scroll bar under the plot while only part of the axis is on screen.</summary>
    Public Class AxisScrollBar
        Private ReadOnly myAxis As Axis
        Private myEnabled As Boolean = True

        Friend Sub New(ByVal axis As Axis)
            myAxis = axis
        End Sub

        Public Property Enabled As Boolean
            Get
                Return myEnabled
            End Get
            Set(ByVal value As Boolean)
                myEnabled = value
                myAxis.Area.Changed()
            End Set
        End Property

        Public Property Size As Double = 14
        Public Property BackColor As Color = Color.Empty
        Public Property LineColor As Color = Color.Empty
    End Class

    ''' <summary>A text shown on the axis in the middle between FromPosition and ToPosition.</summary>
    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String = ""
        Public Property RowIndex As Integer
    End Class

    ''' <summary>The user's cursor and selection on an axis (held only).</summary>
    Public Class Cursor
        Public Property AutoScroll As Boolean = True
        Public Property Interval As Double = 1
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property SelectionStart As Double = Double.NaN
        Public Property SelectionEnd As Double = Double.NaN
    End Class

    ''' <summary>Held only: the windows that use legends keep them switched off or draw their own.</summary>
    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>The frame look around the chart (held only).</summary>
    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle = BorderSkinStyle.None
        Public Property BackColor As Color = Color.Gray
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public Property BackImageTransparentColor As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderWidth As Integer = 1
        Public Property PageColor As Color = Color.White
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public ReadOnly Property Points As DataPointCollection
        ''' <summary>Name of the chart area it is drawn in; empty: the first.</summary>
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>Empty: a colour from the chart's palette.</summary>
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        ''' <summary>Line width in pixels.</summary>
        Public Property BorderWidth As Integer = 1
        ''' <summary>False: not drawn.</summary>
        Public Property Enabled As Boolean = True
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property XValueType As ChartValueType = ChartValueType.Auto
        Public Property ShadowOffset As Integer
        Public Property LabelAngle As Integer
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        ''' <summary>Text shown on the X axis at this point instead of the number.</summary>
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly mySeries As Series

        Friend Sub New(ByVal series As Series)
            mySeries = series
        End Sub

        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = {CDbl(yValue)}})
            Return Count - 1
        End Function

        ''' <summary>Adds a point whose X is its index in the series.</summary>
        Public Function AddY(ByVal yValue As Object) As Integer
            Return AddXY(Count, yValue)
        End Function

        ''' <summary>The stand-in draws the points only when it paints, so there is nothing to hold back.</summary>
        Public Sub SuspendUpdates()
        End Sub

        Public Sub ResumeUpdates()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            mySeries.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mySeries.Changed()
        End Sub
    End Class

    ''' <summary>What lies under a spot of the chart: a data point (its series and index) or nothing.</summary>
    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

End Namespace
