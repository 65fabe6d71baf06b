' Stand-in for System.Windows.Forms.DataVisualization.Charting (no chart library can be had here):
' the chart's elements, holding what the programs set and read; Chart.vb draws them.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>Base of every named element; a change asks the owning chart to redraw.</summary>
    Public MustInherit Class ChartNamedElement
        Friend Owner As Chart
        Private mName As String = ""
        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value : Changed()
            End Set
        End Property
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>A list reached by index and by name; Add(name) throws on a name in use.</summary>
    Public Class NamedCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Friend Owner As Chart
        Friend Sub New(owner As Chart)
            Me.Owner = owner
        End Sub
        Default Public Overloads Property Item(name As String) As T
            Get
                Dim i = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("No element named '" & name & "'.")
                Return Me(i)
            End Get
            Set(value As T)
                Me(IndexOf(name)) = value
            End Set
        End Property
        Public Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function
        Public Function FindByName(name As String) As T
            Dim i = IndexOf(name)
            Return If(i < 0, Nothing, Me(i))
        End Function
        Public Overloads Function Add(name As String) As T
            Dim item As New T()
            item.Name = name
            Add(item)
            Return item
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item.Name <> "" AndAlso IndexOf(item.Name) >= 0 Then Throw New ArgumentException("An element named '" & item.Name & "' already exists.")
            item.Owner = Owner
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public XValue As Double
        Public YValues As Double() = {0}
        Public AxisLabel As String = ""
        Public MarkerStyle As MarkerStyle
        Public MarkerColor As Color = Color.Empty
        Public BorderWidth As Integer = 1
        Public Color As Color = Color.Empty
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Series As Series
        ''' <summary>A Date x becomes its OLE date (and makes an Auto series DateTime), a number stays
        ''' a number, any other x becomes the point's label with its position as X; a String y is
        ''' read as a number.</summary>
        Public Function AddXY(x As Object, y As Object) As Integer
            Dim p As New DataPoint()
            If TypeOf x Is Date Then
                p.XValue = CDate(x).ToOADate()
                If Series IsNot Nothing AndAlso Series.XValueType = ChartValueType.Auto Then Series.XValueType = ChartValueType.DateTime
            ElseIf x IsNot Nothing AndAlso TypeOf x IsNot String AndAlso IsNumeric(x) Then
                p.XValue = CDbl(x)
            Else
                p.XValue = Count + 1
                p.AxisLabel = If(x Is Nothing, "", x.ToString())
            End If
            p.YValues = {ToNumber(y)}
            Add(p)
            Return Count - 1
        End Function
        Friend Shared Function ToNumber(y As Object) As Double
            If y Is Nothing OrElse IsDBNull(y) Then Return Double.NaN
            If TypeOf y Is String Then
                Dim d As Double
                If Double.TryParse(CStr(y), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
                Return CDbl(y)
            End If
            Return Convert.ToDouble(y)
        End Function
        ''' <summary>
        ''' Only adding and clearing points ask for a redraw; removing or replacing a point does
        ''' not, while the library redraws the chart on any change to its points.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Series IsNot Nothing Then Series.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Series IsNot Nothing Then Series.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public ReadOnly Property Points As New DataPointCollection()
        Private mType As SeriesChartType = SeriesChartType.Column
        Private mColor As Color = Color.Empty
        Private mEnabled As Boolean = True
        Private mDash As ChartDashStyle = ChartDashStyle.Solid
        Private mMarker As MarkerStyle = MarkerStyle.None
        Private mAxis As AxisType = AxisType.Primary
        ''' <summary>
        ''' Setting these fields asks for no redraw, whereas the library's matching properties
        ''' redraw the chart; only the properties below call Changed.
        ''' </summary>
        Public BorderWidth As Integer = 1
        Public MarkerSize As Integer = 5
        Public MarkerColor As Color = Color.Empty
        Public MarkerBorderColor As Color = Color.Empty
        Public XValueType As ChartValueType
        Public ToolTip As String = ""
        Public ChartArea As String = ""
        Public Legend As String = ""
        Public LegendText As String = ""
        Public IsVisibleInLegend As Boolean = True
        Public Sub New()
            Points.Series = Me
        End Sub
        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
        Public Property ChartType As SeriesChartType
            Get
                Return mType
            End Get
            Set(value As SeriesChartType)
                mType = value : Changed()
            End Set
        End Property
        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(value As Color)
                mColor = value : Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Changed()
            End Set
        End Property
        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return mDash
            End Get
            Set(value As ChartDashStyle)
                mDash = value : Changed()
            End Set
        End Property
        Public Property MarkerStyle As MarkerStyle
            Get
                Return mMarker
            End Get
            Set(value As MarkerStyle)
                mMarker = value : Changed()
            End Set
        End Property
        Public Property YAxisType As AxisType
            Get
                Return mAxis
            End Get
            Set(value As AxisType)
                mAxis = value : Changed()
            End Set
        End Property
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Private mText As String = ""
        Public Font As New Font("Microsoft Sans Serif", 8)
        Public ForeColor As Color = Color.Black
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value : Changed()
            End Set
        End Property
    End Class

    Public Class LegendItem
        Inherits ChartNamedElement
        Public Color As Color = Color.Empty
        Public ImageStyle As LegendImageStyle
        Public ShadowOffset As Integer
        Public MarkerStyle As MarkerStyle
        Public SeriesName As String = ""
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Private mEnabled As Boolean = True
        Public ReadOnly Property CustomItems As New NamedCollection(Of LegendItem)(Nothing)
        Public Alignment As StringAlignment = StringAlignment.Near
        Public Docking As Docking = Docking.Right
        Public BorderColor As Color = Color.Empty
        Public BorderDashStyle As ChartDashStyle
        Public BackColor As Color = Color.Empty
        Public LegendItemOrder As LegendItemOrder
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Changed()
            End Set
        End Property
    End Class

    Public Class Grid
        Public Enabled As Boolean = True
        Public LineColor As Color = Color.Black
        Public LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class LabelStyle
        Public Format As String = ""
        Public Angle As Integer
        Public Enabled As Boolean = True
    End Class

    Public Class AxisScrollBar
        Public Size As Double = 14
        Public IsPositionedInside As Boolean = True
        Public ButtonStyle As ScrollBarButtonStyles = ScrollBarButtonStyles.All
        Public ButtonColor As Color = Color.Empty
        Public BackColor As Color = Color.Empty
        Public Enabled As Boolean = True
    End Class

    ''' <summary>The part of an axis in view: Position and Size, NaN while the whole axis shows.
    ''' Zoom keeps the view within the axis' minimum and maximum.</summary>
    Public Class AxisScaleView
        Friend Axis As Axis
        Private mPosition As Double = Double.NaN
        Private mSize As Double = Double.NaN
        Public Zoomable As Boolean = True
        Public Property Position As Double
            Get
                Return mPosition
            End Get
            Set(value As Double)
                mPosition = value : Axis.Changed()
            End Set
        End Property
        Public Property Size As Double
            Get
                Return mSize
            End Get
            Set(value As Double)
                mSize = value : Axis.Changed()
            End Set
        End Property
        Public ReadOnly Property IsZoomed As Boolean
            Get
                Return Not Double.IsNaN(mSize)
            End Get
        End Property
        Public Sub Zoom(viewStart As Double, viewEnd As Double)
            Dim lo = Math.Max(Math.Min(viewStart, viewEnd), Axis.Minimum)
            Dim hi = Math.Min(Math.Max(viewStart, viewEnd), Axis.Maximum)
            If hi <= lo Then Return
            mPosition = lo
            Size = hi - lo
        End Sub
        Public Sub ZoomReset()
            ZoomReset(1)
        End Sub
        ''' <summary>
        ''' The count of views is ignored: any zoom is dropped at once and the whole axis shows
        ''' again, whereas the library keeps a history of zooms and undoes only that many of them.
        ''' </summary>
        Public Sub ZoomReset(numberOfViews As Integer)
            mPosition = Double.NaN
            Size = Double.NaN
        End Sub
    End Class

    Public Class Axis
        Friend Area As ChartArea
        Friend IsX As Boolean
        Friend IsSecondary As Boolean
        Private mMin As Double = Double.NaN
        Private mMax As Double = Double.NaN
        Private mTitle As String = ""
        Public ReadOnly Property ScaleView As New AxisScaleView()
        Public ReadOnly Property MajorGrid As New Grid()
        Public ReadOnly Property LabelStyle As New LabelStyle()
        Public ReadOnly Property ScrollBar As New AxisScrollBar()
        Public TitleFont As New Font("Microsoft Sans Serif", 8)
        Public TextOrientation As TextOrientation
        Public IntervalType As DateTimeIntervalType
        Public IntervalAutoMode As IntervalAutoMode
        Public Interval As Double
        Public LineColor As Color = Color.Black
        Public IsMarginVisible As Boolean = True
        Public Enabled As Boolean = True
        ''' <summary>The first and last pixel of the axis as last drawn, for PixelPositionToValue.</summary>
        Friend PixelStart, PixelEnd As Single
        Friend Sub New(area As ChartArea, isX As Boolean, isSecondary As Boolean)
            Me.Area = area : Me.IsX = isX : Me.IsSecondary = isSecondary
            ScaleView.Axis = Me
        End Sub
        Friend Sub Changed()
            If Area IsNot Nothing AndAlso Area.Owner IsNot Nothing Then Area.Owner.Invalidate()
        End Sub
        ''' <summary>NaN means automatic; read back it gives the range in use.</summary>
        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(mMin), AutoRange()(0), mMin)
            End Get
            Set(value As Double)
                mMin = value : Changed()
            End Set
        End Property
        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(mMax), AutoRange()(1), mMax)
            End Get
            Set(value As Double)
                mMax = value : Changed()
            End Set
        End Property
        Public Property Title As String
            Get
                Return mTitle
            End Get
            Set(value As String)
                mTitle = value : Changed()
            End Set
        End Property
        ''' <summary>The whole range in use, from the series on this axis.</summary>
        Friend Function AutoRange() As Double()
            Dim lo = Double.PositiveInfinity, hi = Double.NegativeInfinity
            If Area IsNot Nothing AndAlso Area.Owner IsNot Nothing Then
                For Each s In Area.Owner.Series
                    If Not s.Enabled Then Continue For
                    If Not IsX AndAlso (s.YAxisType = AxisType.Secondary) <> IsSecondary Then Continue For
                    If IsX AndAlso IsSecondary Then Continue For
                    Dim stacked = Not IsX AndAlso Chart.IsStacked(s.ChartType)
                    For i = 0 To s.Points.Count - 1
                        Dim v = If(IsX, s.Points(i).XValue, If(stacked, Area.Owner.StackTop(s, i), s.Points(i).YValues(0)))
                        If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Continue For
                        lo = Math.Min(lo, v) : hi = Math.Max(hi, v)
                    Next
                Next
            End If
            ' An axis that no series uses is not drawn and has no range.
            If IsSecondary AndAlso Double.IsInfinity(lo) Then Return {Double.NaN, Double.NaN}
            If Double.IsInfinity(lo) Then Return {0, 100}
            If Not Double.IsNaN(mMin) Then lo = mMin
            If Not Double.IsNaN(mMax) Then hi = mMax
            If IsX Then
                If IsMarginVisible OrElse lo = hi Then lo -= 0.5 : hi += 0.5
                Return {lo, hi}
            End If
            If Double.IsNaN(mMin) AndAlso lo > 0 Then lo = 0
            If Double.IsNaN(mMax) AndAlso hi < 0 Then hi = 0
            If lo = hi Then hi = lo + 1
            Dim stp = NiceStep(hi - lo)
            If Double.IsNaN(mMin) Then lo = Math.Floor(lo / stp) * stp
            If Double.IsNaN(mMax) Then hi = Math.Ceiling(hi / stp) * stp
            Return {lo, hi}
        End Function
        Friend Shared Function NiceStep(range As Double) As Double
            Dim raw = range / 5
            Dim mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each f In {1, 2, 2.5, 5, 10}
                If raw <= f * mag Then Return f * mag
            Next
            Return 10 * mag
        End Function
        ''' <summary>The range on screen: the scale view when zoomed, else the whole range.</summary>
        Friend Function ViewRange() As Double()
            Dim r = AutoRange()
            If ScaleView.IsZoomed AndAlso ScaleView.Size > 0 Then
                Dim p = If(Double.IsNaN(ScaleView.Position), r(0), ScaleView.Position)
                Return {p, p + ScaleView.Size}
            End If
            Return r
        End Function
        Public Function PixelPositionToValue(position As Double) As Double
            Dim r = ViewRange()
            If PixelEnd = PixelStart Then Return r(0)
            Return r(0) + (position - PixelStart) / (PixelEnd - PixelStart) * (r(1) - r(0))
        End Function
        Public Function ValueToPixelPosition(value As Double) As Double
            Return ValueToPixelPosition(value, ViewRange())
        End Function
        ''' <summary>The same, for a view range worked out once by a caller that places many values.</summary>
        Friend Function ValueToPixelPosition(value As Double, r As Double()) As Double
            Return PixelStart + (value - r(0)) / (r(1) - r(0)) * (PixelEnd - PixelStart)
        End Function
    End Class

    Public Class Cursor
        Public IsUserSelectionEnabled As Boolean
        Public IsUserEnabled As Boolean
        ''' <summary>
        ''' AutoScroll starts False here, while the library's cursor starts with it True;
        ''' SelectionColor and LineColor start as the empty color rather than the library's light
        ''' gray and red.
        ''' </summary>
        Public AutoScroll As Boolean
        Public SelectionColor As Color
        Public LineColor As Color
        Public IntervalOffsetType As DateTimeIntervalType
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly AxisX, AxisY, AxisX2, AxisY2 As Axis
        Public ReadOnly Property CursorX As New Cursor()
        Public ReadOnly Property CursorY As New Cursor()
        Public BackColor As Color = Color.Empty
        Public Sub New()
            AxisX = New Axis(Me, True, False) : AxisY = New Axis(Me, False, False)
            AxisX2 = New Axis(Me, True, True) : AxisY2 = New Axis(Me, False, True)
        End Sub
        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
        ''' <summary>The ranges are worked out whenever they are read; this asks for a redraw.</summary>
        Public Sub RecalculateAxesScale()
            Changed()
        End Sub
    End Class

    Public Class HitTestResult
        Public ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Series As Series
        Public PointIndex As Integer = -1
        Public [Object] As Object
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public ReadOnly X, Y As Integer
        Public ReadOnly HitTestResult As HitTestResult
        Public Text As String = ""
        Public Sub New(x As Integer, y As Integer, text As String, result As HitTestResult)
            Me.X = x : Me.Y = y : Me.Text = text : HitTestResult = result
        End Sub
    End Class

    Public Class ScrollBarEventArgs
        Inherits EventArgs
        Public ReadOnly Axis As Axis
        Public ReadOnly ButtonType As ScrollBarButtonType
        Public IsHandled As Boolean
        Public Sub New(axis As Axis, buttonType As ScrollBarButtonType)
            Me.Axis = axis : Me.ButtonType = buttonType
        End Sub
    End Class
End Namespace
