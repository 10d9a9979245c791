' Stand-in for System.Windows.Forms.DataVisualization.Charting (see Chart.vb): the enumerations,
' only with the names the IC40 and UVC windows set (values as in the original library).

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        StepLine = 5
        Column = 10
    End Enum

    Public Enum ChartElementType
        [Nothing] = 0
        DataPoint = 16
    End Enum

    Public Enum ChartColorPalette
        None = 0
        Berry = 8
        BrightPastel = 12
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        Solid = 5
    End Enum

    Public Enum ChartValueType
        Auto = 0
        Time = 10
    End Enum

    Public Enum DateTimeIntervalType
        Auto = 0
        Milliseconds = 9
    End Enum

    Public Enum AntiAliasingStyles
        None = 0
        All = 3
    End Enum

    Public Enum AreaAlignmentOrientations
        None = 0
        All = 3
    End Enum

    Public Enum BorderSkinStyle
        None = 0
        Emboss = 1
    End Enum

    Public Enum BreakLineStyle
        None = 0
        Wave = 2
    End Enum

    Public Enum GradientStyle
        None = 0
        DiagonalLeft = 4
    End Enum

End Namespace
