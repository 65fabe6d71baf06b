' Stand-in for System.Windows.Forms.DataVisualization.Charting (no chart library can be had here):
' the enumerations the programs use, with the framework's numbers, since saved files store them.
Namespace System.Windows.Forms.DataVisualization.Charting
    ''' <summary>
    ''' Only point, line, bar, column and area types exist; the library goes on with Pie, Doughnut
    ''' and more.
    ''' </summary>
    Public Enum SeriesChartType
        Point = 0 : FastPoint = 1 : Bubble = 2 : Line = 3 : Spline = 4 : StepLine = 5 : FastLine = 6
        Bar = 7 : StackedBar = 8 : StackedBar100 = 9 : Column = 10 : StackedColumn = 11 : StackedColumn100 = 12
        Area = 13 : SplineArea = 14 : StackedArea = 15 : StackedArea100 = 16
    End Enum
    Public Enum ChartDashStyle
        NotSet = 0 : Dash = 1 : DashDot = 2 : DashDotDot = 3 : Dot = 4 : Solid = 5
    End Enum
    Public Enum MarkerStyle
        None = 0 : Square = 1 : Circle = 2 : Diamond = 3 : Triangle = 4 : Cross = 5 : Star4 = 6 : Star5 = 7 : Star6 = 8 : Star10 = 9
    End Enum
    Public Enum AxisType
        Primary = 0 : Secondary = 1
    End Enum
    Public Enum TextOrientation
        Auto = 0 : Horizontal = 1 : Rotated90 = 2 : Rotated270 = 3 : Stacked = 4
    End Enum
    Public Enum DateTimeIntervalType
        Auto = 0 : Number = 1 : Years = 2 : Months = 3 : Weeks = 4 : Days = 5 : Hours = 6 : Minutes = 7 : Seconds = 8 : Milliseconds = 9 : NotSet = 10
    End Enum
    Public Enum IntervalAutoMode
        FixedCount = 0 : VariableCount = 1
    End Enum
    Public Enum ChartValueType
        Auto = 0 : [Double] = 1 : [Single] = 2 : Int32 = 3 : Int64 = 4 : UInt32 = 5 : UInt64 = 6 : [String] = 7 : DateTime = 8 : [Date] = 9 : Time = 10 : DateTimeOffset = 11
    End Enum
    Public Enum Docking
        Top = 0 : Right = 1 : Bottom = 2 : Left = 3
    End Enum
    ''' <summary>
    ''' The library's values between these, such as gridlines and axis labels, are not defined here.
    ''' </summary>
    Public Enum ChartElementType
        [Nothing] = 0 : Title = 1 : PlottingArea = 2 : Axis = 3 : DataPoint = 16 : LegendArea = 18 : LegendItem = 21
    End Enum
    Public Enum ScrollBarButtonType
        ThumbTracker = 0 : SmallDecrement = 1 : SmallIncrement = 2 : LargeDecrement = 3 : LargeIncrement = 4 : ZoomReset = 5
    End Enum
    <Flags> Public Enum ScrollBarButtonStyles
        None = 0 : ResetZoom = 1 : SmallScroll = 2 : All = 3
    End Enum
    <Flags> Public Enum SerializationContents
        [Default] = 1 : Data = 2 : Appearance = 4 : All = 7
    End Enum
    Public Enum LegendImageStyle
        Rectangle = 0 : Line = 1 : Marker = 2
    End Enum
    Public Enum LegendItemOrder
        Auto = 0 : ReversedSeriesOrder = 1 : SameAsSeriesOrder = 2
    End Enum
End Namespace
