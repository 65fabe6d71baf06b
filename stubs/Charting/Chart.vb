' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (no chart library can be had
' here): a control that keeps series, areas, legends and titles and draws them with plain GDI+.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Xml

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Series As NamedCollection(Of Series)
        Public ReadOnly Property ChartAreas As NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As NamedCollection(Of Legend)
        Public ReadOnly Property Titles As TitleCollection
        Public ReadOnly Property Serializer As ChartSerializer
        Public ReadOnly Property DataManipulator As DataManipulator
        Public ReadOnly Property Printing As PrintingManager
        Public BorderlineColor As Color = Color.Empty
        Public BorderlineDashStyle As ChartDashStyle
        ''' <summary>
        ''' Never used when drawing here: the border drawn at the end of Draw is always one pixel
        ''' wide. In the library this field sets the border's width.
        ''' </summary>
        Public BorderlineWidth As Integer = 1
        ''' <summary>
        ''' Kept but never read here: series colours always come from PaletteColors. In the library,
        ''' setting Palette changes the colours given to the series.
        ''' </summary>
        Public Palette As Integer

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)
        Public Event AxisScrollBarClicked As EventHandler(Of ScrollBarEventArgs)

        Private Shared ReadOnly PaletteColors As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130),
            Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75), Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136),
            Color.FromArgb(80, 99, 129), Color.FromArgb(241, 185, 168), Color.FromArgb(224, 131, 10), Color.FromArgb(120, 147, 190)}
        ''' <summary>What the last drawing put where, for HitTest.</summary>
        Private ReadOnly pointSpots As New List(Of Tuple(Of RectangleF, Series, Integer))
        Private ReadOnly legendSpots As New List(Of Tuple(Of RectangleF, Series, Object))
        Private plotRect As RectangleF
        Private ReadOnly tip As New ToolTip()
        Private lastTip As String = ""

        Public Sub New()
            Series = New NamedCollection(Of Series)(Me)
            ChartAreas = New NamedCollection(Of ChartArea)(Me)
            Legends = New NamedCollection(Of Legend)(Me)
            Titles = New TitleCollection(Me)
            Serializer = New ChartSerializer(Me)
            DataManipulator = New DataManipulator(Me)
            Printing = New PrintingManager(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Gives each series whose colour is empty the next palette colour.</summary>
        Public Sub ApplyPaletteColors()
            For i = 0 To Series.Count - 1
                If Series(i).Color.IsEmpty Then Series(i).Color = PaletteColors(i Mod PaletteColors.Length)
            Next
        End Sub

        Friend Shared Function IsStacked(t As SeriesChartType) As Boolean
            Return t = SeriesChartType.StackedArea OrElse t = SeriesChartType.StackedArea100 OrElse t = SeriesChartType.StackedColumn OrElse
                t = SeriesChartType.StackedColumn100 OrElse t = SeriesChartType.StackedBar OrElse t = SeriesChartType.StackedBar100
        End Function

        ''' <summary>The top of a stacked series at point i: its value plus those of the stacked series before it.</summary>
        Friend Function StackTop(s As Series, i As Integer) As Double
            ' The 100% types are summed as raw values here, so StackedArea100 and StackedColumn100
            ' draw like their plain stacked types. The library instead scales each point's stack
            ' to percentages of its total.
            Dim total = 0.0
            For Each o In Series
                If o.Enabled AndAlso IsStacked(o.ChartType) AndAlso o.YAxisType = s.YAxisType AndAlso i < o.Points.Count Then
                    Dim v = o.Points(i).YValues(0)
                    If Not Double.IsNaN(v) Then total += v
                End If
                If o Is s Then Exit For
            Next
            Return total
        End Function

        Private Function ColorOf(s As Series) As Color
            Return If(s.Color.IsEmpty, PaletteColors(Series.IndexOf(s) Mod PaletteColors.Length), s.Color)
        End Function

        Private Shared Function DashOf(d As ChartDashStyle) As DashStyle
            Select Case d
                Case ChartDashStyle.Dash : Return DashStyle.Dash
                Case ChartDashStyle.DashDot : Return DashStyle.DashDot
                Case ChartDashStyle.DashDotDot : Return DashStyle.DashDotDot
                Case ChartDashStyle.Dot : Return DashStyle.Dot
                Case Else : Return DashStyle.Solid
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Function AxisLabel(ax As Axis, v As Double) As String
            If ax.IsX Then
                For Each s In Series
                    For Each p In s.Points
                        If p.AxisLabel <> "" AndAlso p.XValue = v Then Return p.AxisLabel
                    Next
                Next
                If Series.Count > 0 AndAlso Series.Any(Function(s) s.Points.Any(Function(p) p.AxisLabel <> "")) Then Return ""
                Dim isDate = Series.Any(Function(s) s.XValueType = ChartValueType.DateTime OrElse s.XValueType = ChartValueType.Date)
                If isDate OrElse (ax.LabelStyle.Format <> "" AndAlso Not ax.LabelStyle.Format.Contains("#") AndAlso Not ax.LabelStyle.Format.StartsWith("N")) Then
                    Try
                        Return Date.FromOADate(v).ToString(If(ax.LabelStyle.Format <> "", ax.LabelStyle.Format, DateFormat(ax.IntervalType)))
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' Apart from dates and per-point labels, X labels always use G5 here and ignore
            ' LabelStyle.Format. The library applies that format to X values too.
            Return v.ToString(If(ax.LabelStyle.Format = "" OrElse ax.IsX, "G5", ax.LabelStyle.Format))
        End Function

        ''' <summary>The date format of an axis that sets none, by its interval type.</summary>
        Private Shared Function DateFormat(t As DateTimeIntervalType) As String
            Select Case t
                Case DateTimeIntervalType.Years : Return "yyyy"
                Case DateTimeIntervalType.Months : Return "MMMM yyyy"
                Case Else : Return "d"
            End Select
        End Function

        ''' <summary>Draws the chart into g within bounds, and keeps the geometry for HitTest.</summary>
        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            If BackColor <> Color.Transparent Then g.Clear(BackColor)
            pointSpots.Clear() : legendSpots.Clear()
            If ChartAreas.Count = 0 Then Return
            ' Only the first chart area is drawn here, and every series is placed in it whatever
            ' its ChartArea says. The library draws every area and puts each series in its own.
            Dim area = ChartAreas(0)
            Dim r As New RectangleF(bounds.X + 5, bounds.Y + 5, bounds.Width - 10, bounds.Height - 10)
            Using f As New Font(Font.FontFamily, 8)
                ' Titles across the top.
                For Each t In Titles
                    If t.Text = "" Then Continue For
                    Dim h = g.MeasureString(t.Text, t.Font).Height
                    Using br As New SolidBrush(t.ForeColor)
                        g.DrawString(t.Text, t.Font, br, New RectangleF(r.X, r.Y, r.Width, h), New StringFormat With {.Alignment = StringAlignment.Center})
                    End Using
                    r.Y += h : r.Height -= h
                Next
                ' The legend: series shown in it, then custom items.
                Dim legend = If(Legends.Count > 0, Legends(0), Nothing)
                Dim entries As New List(Of Tuple(Of String, Color, Series, Object))
                ' Only the first legend is shown here. The library draws every legend in the
                ' Legends collection.
                If legend IsNot Nothing AndAlso legend.Enabled Then
                    For Each s In Series
                        If s.Enabled AndAlso s.IsVisibleInLegend Then entries.Add(Tuple.Create(If(s.LegendText = "", s.Name, s.LegendText), ColorOf(s), s, CObj(s)))
                    Next
                    If legend.LegendItemOrder = LegendItemOrder.ReversedSeriesOrder Then entries.Reverse()
                    For Each it In legend.CustomItems
                        entries.Add(Tuple.Create(it.Name, it.Color, Series.FindByName(it.SeriesName), CObj(it)))
                    Next
                End If
                If entries.Count > 0 Then
                    Dim itemW = entries.Max(Function(en) g.MeasureString(en.Item1, f).Width) + 24
                    Dim lh = f.Height + 4
                    Dim rects As New List(Of RectangleF)
                    If legend.Docking = Docking.Bottom OrElse legend.Docking = Docking.Top Then
                        Dim perRow = Math.Max(1, CInt(Math.Floor(r.Width / itemW)))
                        Dim rows = CInt(Math.Ceiling(entries.Count / perRow))
                        Dim used = Math.Min(perRow, entries.Count) * itemW
                        Dim y0 = If(legend.Docking = Docking.Bottom, r.Bottom - rows * lh, r.Y)
                        For i = 0 To entries.Count - 1
                            rects.Add(New RectangleF(r.X + (r.Width - used) / 2 + (i Mod perRow) * itemW, y0 + (i \ perRow) * lh, itemW, lh))
                        Next
                        If legend.Docking = Docking.Bottom Then r.Height -= rows * lh + 4 Else r.Y += rows * lh + 4 : r.Height -= rows * lh + 4
                    Else
                        For i = 0 To entries.Count - 1
                            rects.Add(New RectangleF(r.Right - itemW, r.Y + i * lh, itemW, lh))
                        Next
                        r.Width -= itemW + 4
                    End If
                    For i = 0 To entries.Count - 1
                        Dim rc = rects(i)
                        Using br As New SolidBrush(entries(i).Item2)
                            g.FillRectangle(br, rc.X + 2, rc.Y + 3, 14, rc.Height - 6)
                        End Using
                        g.DrawString(entries(i).Item1, f, Brushes.Black, rc.X + 20, rc.Y + 2)
                        legendSpots.Add(Tuple.Create(rc, entries(i).Item3, entries(i).Item4))
                    Next
                    If Not legend.BorderColor.IsEmpty Then
                        Using pn As New Pen(legend.BorderColor)
                            g.DrawRectangle(pn, Rectangle.Round(RectangleF.Union(rects.First(), rects.Last())))
                        End Using
                    End If
                End If
                ' The plot area within the axis titles and labels.
                Dim hasY2 = Series.Any(Function(s) s.Enabled AndAlso s.YAxisType = AxisType.Secondary)
                Dim left = 60.0F + If(area.AxisY.Title <> "", 18, 0), right = If(hasY2, 60.0F, 15.0F) + If(hasY2 AndAlso area.AxisY2.Title <> "", 18, 0)
                Dim bottom = 40.0F + If(area.AxisX.Title <> "", 18, 0) + If(area.AxisX.LabelStyle.Format.Contains(vbLf), 14, 0) + If(area.AxisX.LabelStyle.Angle <> 0, 50, 0)
                plotRect = New RectangleF(r.X + left, r.Y + 8, Math.Max(10, r.Width - left - right), Math.Max(10, r.Height - bottom - 8))
                area.AxisX.PixelStart = plotRect.Left : area.AxisX.PixelEnd = plotRect.Right
                area.AxisX2.PixelStart = plotRect.Left : area.AxisX2.PixelEnd = plotRect.Right
                For Each ax In {area.AxisY, area.AxisY2}
                    ax.PixelStart = plotRect.Bottom : ax.PixelEnd = plotRect.Top
                Next
                If Not area.BackColor.IsEmpty Then
                    Using br As New SolidBrush(area.BackColor)
                        g.FillRectangle(br, plotRect)
                    End Using
                End If
                ' Grids, ticks and labels.
                Dim xr = area.AxisX.ViewRange()
                Dim xTicks = Ticks(area.AxisX, xr)
                For Each v In xTicks
                    Dim px = CSng(area.AxisX.ValueToPixelPosition(v, xr))
                    If area.AxisX.MajorGrid.Enabled AndAlso area.AxisX.MajorGrid.LineDashStyle <> ChartDashStyle.NotSet Then
                        Using pn As New Pen(area.AxisX.MajorGrid.LineColor) With {.DashStyle = DashOf(area.AxisX.MajorGrid.LineDashStyle)}
                            g.DrawLine(pn, px, plotRect.Top, px, plotRect.Bottom)
                        End Using
                    End If
                    Dim txt = AxisLabel(area.AxisX, v)
                    Dim st = g.Save()
                    g.TranslateTransform(px, plotRect.Bottom + 3)
                    g.RotateTransform(area.AxisX.LabelStyle.Angle)
                    Dim sz = g.MeasureString(txt, f)
                    g.DrawString(txt, f, Brushes.Black, If(area.AxisX.LabelStyle.Angle < 0, -sz.Width, -sz.Width / 2), 0)
                    g.Restore(st)
                Next
                For Each ax In {area.AxisY, area.AxisY2}
                    If ax.IsSecondary AndAlso Not hasY2 Then Continue For
                    Dim yr = ax.ViewRange()
                    For Each v In Ticks(ax, yr)
                        Dim py = CSng(ax.ValueToPixelPosition(v, yr))
                        If ax.MajorGrid.Enabled AndAlso ax.MajorGrid.LineDashStyle <> ChartDashStyle.NotSet AndAlso (Not ax.IsSecondary OrElse Not area.AxisY.MajorGrid.Enabled) Then
                            Using pn As New Pen(ax.MajorGrid.LineColor) With {.DashStyle = DashOf(ax.MajorGrid.LineDashStyle)}
                                g.DrawLine(pn, plotRect.Left, py, plotRect.Right, py)
                            End Using
                        End If
                        Dim txt = AxisLabel(ax, v)
                        Dim sz = g.MeasureString(txt, f)
                        g.DrawString(txt, f, Brushes.Black, If(ax.IsSecondary, plotRect.Right + 3, plotRect.Left - sz.Width - 3), py - sz.Height / 2)
                    Next
                Next
                ' Axis titles.
                Using br As New SolidBrush(Color.Black)
                    If area.AxisX.Title <> "" Then g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, br, New RectangleF(plotRect.X, r.Bottom - 18, plotRect.Width, 18), New StringFormat With {.Alignment = StringAlignment.Center})
                    For Each ax In {area.AxisY, area.AxisY2}
                        If ax.Title = "" OrElse (ax.IsSecondary AndAlso Not hasY2) Then Continue For
                        Dim st = g.Save()
                        g.TranslateTransform(If(ax.IsSecondary, r.Right - 2, r.X + 2), plotRect.Top + plotRect.Height / 2)
                        g.RotateTransform(If(ax.IsSecondary, 90, -90))
                        Dim sz = g.MeasureString(ax.Title, ax.TitleFont)
                        g.DrawString(ax.Title, ax.TitleFont, br, -sz.Width / 2, 0)
                        g.Restore(st)
                    Next
                End Using
            End Using
            ' The series, clipped to the plot area.
            Dim clip = g.Clip
            g.SetClip(plotRect)
            Dim columns = Series.Where(Function(s) s.Enabled AndAlso (s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar)).ToList()
            For Each s In Series.Reverse()
                If s.Enabled AndAlso IsStacked(s.ChartType) Then DrawSeries(g, area, s, columns)
            Next
            For Each s In Series
                If s.Enabled AndAlso Not IsStacked(s.ChartType) Then DrawSeries(g, area, s, columns)
            Next
            g.Clip = clip
            Using pn As New Pen(area.AxisX.LineColor)
                g.DrawLine(pn, plotRect.Left, plotRect.Bottom, plotRect.Right, plotRect.Bottom)
                g.DrawLine(pn, plotRect.Left, plotRect.Top, plotRect.Left, plotRect.Bottom)
                If Series.Any(Function(s) s.Enabled AndAlso s.YAxisType = AxisType.Secondary) Then g.DrawLine(pn, plotRect.Right, plotRect.Top, plotRect.Right, plotRect.Bottom)
            End Using
            If Not BorderlineColor.IsEmpty AndAlso BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using pn As New Pen(BorderlineColor) With {.DashStyle = DashOf(BorderlineDashStyle)}
                    g.DrawRectangle(pn, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
        End Sub

        Private Shared Function Ticks(ax As Axis, range As Double()) As List(Of Double)
            Dim res As New List(Of Double)
            Dim span = range(1) - range(0)
            If span <= 0 OrElse Double.IsNaN(span) Then Return res
            Dim stp = If(ax.Interval > 0 AndAlso span / ax.Interval <= 60, ax.Interval, Axis.NiceStep(span))
            If ax.IsX AndAlso stp < 1 AndAlso ax.Area.Owner.Series.Any(Function(s) s.Points.Any(Function(p) p.AxisLabel <> "")) Then stp = 1
            Dim v = Math.Ceiling(range(0) / stp - 0.000001) * stp
            While v <= range(1) + stp * 0.000001 AndAlso res.Count < 100
                res.Add(v)
                v += stp
            End While
            Return res
        End Function

        Private Sub DrawSeries(g As Graphics, area As ChartArea, s As Series, columns As List(Of Series))
            Dim ax = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
            Dim col = ColorOf(s)
            Dim pts As New List(Of PointF)
            Dim stacked = IsStacked(s.ChartType)
            Dim xr = area.AxisX.ViewRange(), yr = ax.ViewRange()
            For i = 0 To s.Points.Count - 1
                Dim y = If(stacked, StackTop(s, i), s.Points(i).YValues(0))
                If Double.IsNaN(y) Then pts.Add(PointF.Empty) : Continue For
                pts.Add(New PointF(CSng(area.AxisX.ValueToPixelPosition(s.Points(i).XValue, xr)), CSng(ax.ValueToPixelPosition(y, yr))))
            Next
            Dim zero = CSng(ax.ValueToPixelPosition(Math.Max(yr(0), Math.Min(0, yr(1))), yr))
            Select Case s.ChartType
                ' Bar and StackedBar are drawn here as vertical columns on the same axes as
                ' Column. In the library they are horizontal bars, with the X axis running
                ' vertically.
                Case SeriesChartType.Column, SeriesChartType.Bar, SeriesChartType.StackedColumn, SeriesChartType.StackedColumn100, SeriesChartType.StackedBar
                    Dim n = Math.Max(1, If(stacked, 1, columns.Count))
                    Dim k = If(stacked, 0, Math.Max(0, columns.IndexOf(s)))
                    Dim slot = If(s.Points.Count > 1, Math.Abs(pts.Last().X - pts.First().X) / (s.Points.Count - 1), plotRect.Width / 2)
                    Dim w = Math.Max(1, slot * 0.8F / n)
                    Using br As New SolidBrush(col)
                        For i = 0 To pts.Count - 1
                            If pts(i).IsEmpty Then Continue For
                            Dim x = pts(i).X - slot * 0.4F + k * w
                            Dim baseY = If(stacked AndAlso i < s.Points.Count, CSng(ax.ValueToPixelPosition(StackTop(s, i) - s.Points(i).YValues(0), yr)), zero)
                            Dim rc = New RectangleF(x, Math.Min(pts(i).Y, baseY), w, Math.Abs(baseY - pts(i).Y))
                            g.FillRectangle(br, rc)
                            pointSpots.Add(Tuple.Create(rc, s, i))
                        Next
                    End Using
                Case SeriesChartType.Area, SeriesChartType.StackedArea, SeriesChartType.StackedArea100, SeriesChartType.SplineArea
                    Dim valid = pts.Where(Function(p) Not p.IsEmpty).ToList()
                    If valid.Count > 1 Then
                        valid.Insert(0, New PointF(valid.First().X, zero)) : valid.Add(New PointF(valid.Last().X, zero))
                        Using br As New SolidBrush(col)
                            g.FillPolygon(br, valid.ToArray())
                        End Using
                    End If
                    AddSpots(s, pts)
                Case SeriesChartType.Point, SeriesChartType.FastPoint
                    AddSpots(s, pts)
                Case Else
                    Using pn As New Pen(col, Math.Max(1, s.BorderWidth)) With {.DashStyle = DashOf(s.BorderDashStyle)}
                        ' A point with no border width leaves out the stretch that reaches it.
                        Dim run As New List(Of PointF)
                        For i = 0 To pts.Count
                            If i = pts.Count OrElse pts(i).IsEmpty OrElse s.Points(i).BorderWidth = 0 Then
                                If run.Count > 1 Then If s.ChartType = SeriesChartType.Spline Then g.DrawCurve(pn, run.ToArray()) Else g.DrawLines(pn, run.ToArray())
                                run.Clear()
                            End If
                            If i < pts.Count AndAlso Not pts(i).IsEmpty Then run.Add(pts(i))
                        Next
                    End Using
                    AddSpots(s, pts)
            End Select
            ' Markers: the series' style, or a point's own.
            For i = 0 To pts.Count - 1
                If pts(i).IsEmpty Then Continue For
                Dim ms = If(s.Points(i).MarkerStyle <> MarkerStyle.None, s.Points(i).MarkerStyle, s.MarkerStyle)
                If ms = MarkerStyle.None AndAlso (s.ChartType = SeriesChartType.Point OrElse s.ChartType = SeriesChartType.FastPoint) Then ms = MarkerStyle.Circle
                If ms = MarkerStyle.None Then Continue For
                Dim mc = If(Not s.Points(i).MarkerColor.IsEmpty, s.Points(i).MarkerColor, If(s.MarkerColor.IsEmpty, col, s.MarkerColor))
                DrawMarker(g, ms, mc, If(s.MarkerBorderColor.IsEmpty, mc, s.MarkerBorderColor), pts(i), s.MarkerSize)
            Next
        End Sub

        Private Sub AddSpots(s As Series, pts As List(Of PointF))
            For i = 0 To pts.Count - 1
                If Not pts(i).IsEmpty Then pointSpots.Add(Tuple.Create(New RectangleF(pts(i).X - 4, pts(i).Y - 4, 8, 8), s, i))
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, style As MarkerStyle, fill As Color, border As Color, p As PointF, size As Integer)
            Dim h = Math.Max(2, size) / 2.0F
            Dim shape As PointF()
            Select Case style
                Case MarkerStyle.Square : shape = {New PointF(-h, -h), New PointF(h, -h), New PointF(h, h), New PointF(-h, h)}
                Case MarkerStyle.Diamond : shape = {New PointF(0, -h), New PointF(h, 0), New PointF(0, h), New PointF(-h, 0)}
                Case MarkerStyle.Triangle : shape = {New PointF(0, -h), New PointF(h, h), New PointF(-h, h)}
                Case MarkerStyle.Cross
                    Dim t = h / 3
                    shape = {New PointF(-t, -h), New PointF(t, -h), New PointF(t, -t), New PointF(h, -t), New PointF(h, t), New PointF(t, t), New PointF(t, h), New PointF(-t, h), New PointF(-t, t), New PointF(-h, t), New PointF(-h, -t), New PointF(-t, -t)}
                Case MarkerStyle.Star4, MarkerStyle.Star5, MarkerStyle.Star6, MarkerStyle.Star10
                    Dim n = If(style = MarkerStyle.Star4, 4, If(style = MarkerStyle.Star5, 5, If(style = MarkerStyle.Star6, 6, 10)))
                    shape = Enumerable.Range(0, 2 * n).Select(Function(k) New PointF(CSng(If(k Mod 2 = 0, h, h / 2) * Math.Sin(k * Math.PI / n)), CSng(-If(k Mod 2 = 0, h, h / 2) * Math.Cos(k * Math.PI / n)))).ToArray()
                Case Else
                    Using br As New SolidBrush(fill), pn As New Pen(border)
                        g.FillEllipse(br, p.X - h, p.Y - h, 2 * h, 2 * h)
                        g.DrawEllipse(pn, p.X - h, p.Y - h, 2 * h, 2 * h)
                    End Using
                    Return
            End Select
            Dim poly = shape.Select(Function(q) New PointF(p.X + q.X, p.Y + q.Y)).ToArray()
            Using br As New SolidBrush(fill), pn As New Pen(border)
                g.FillPolygon(br, poly)
                g.DrawPolygon(pn, poly)
            End Using
        End Sub

        ''' <summary>What lies under (x, y) in the last drawing: a data point, a legend item or nothing.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            ' Only legend items, data points and the plotting area are found here. The library's
            ' HitTest also reports titles, axes, axis labels and gridlines.
            Dim res As New HitTestResult()
            For Each spot In legendSpots
                If spot.Item1.Contains(x, y) Then
                    res.ChartElementType = ChartElementType.LegendItem : res.Series = spot.Item2 : res.Object = spot.Item3
                    Return res
                End If
            Next
            For i = pointSpots.Count - 1 To 0 Step -1
                If pointSpots(i).Item1.Contains(x, y) Then
                    res.ChartElementType = ChartElementType.DataPoint : res.Series = pointSpots(i).Item2 : res.PointIndex = pointSpots(i).Item3
                    res.Object = res.Series.Points(res.PointIndex)
                    Return res
                End If
            Next
            If plotRect.Contains(x, y) Then res.ChartElementType = ChartElementType.PlottingArea
            Return res
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit = HitTest(e.X, e.Y)
            Dim text = ""
            ' GetToolTipText is raised only over data points here. The library raises it for other
            ' chart elements under the mouse as well.
            If hit.ChartElementType = ChartElementType.DataPoint Then
                Dim args As New ToolTipEventArgs(e.X, e.Y, hit.Series.ToolTip, hit)
                RaiseEvent GetToolTipText(Me, args)
                text = args.Text
            End If
            If text <> lastTip Then
                lastTip = text
                If text = "" Then tip.Hide(Me) Else tip.Show(text, Me, e.X + 12, e.Y + 12)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>Raises AxisScrollBarClicked, for a chart that draws a scroll bar's button.</summary>
        Protected Sub OnAxisScrollBarClicked(e As ScrollBarEventArgs)
            RaiseEvent AxisScrollBarClicked(Me, e)
            If Not e.IsHandled AndAlso e.ButtonType = ScrollBarButtonType.ZoomReset Then e.Axis.ScaleView.ZoomReset()
        End Sub

        ''' <summary>Writes the drawn chart to an image file in the format given.</summary>
        Public Sub SaveImage(fileName As String, format As ImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g = Graphics.FromImage(bmp)
                    If BackColor = Color.Transparent Then g.Clear(Color.White)
                    Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                bmp.Save(fileName, format)
            End Using
            Invalidate()
        End Sub
    End Class

    Public Class TitleCollection
        Inherits NamedCollection(Of Title)
        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
        ''' <summary>Adds a title showing the text given.</summary>
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title(text) With {.Name = "Title" & (Count + 1)}
            While IndexOf(t.Name) >= 0
                t.Name &= "_"
            End While
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>Saves and loads a chart's series, points and styles, its titles and its first area's
    ''' axis titles and label formats, as XML.</summary>
    Public Class ChartSerializer
        Private ReadOnly chart As Chart
        ''' <summary>
        ''' Never read here: Save and Load always handle the same fixed set of properties. In the
        ''' library, Content chooses what is serialized.
        ''' </summary>
        Public Content As SerializationContents = SerializationContents.Default
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub
        Public Sub Save(stream As Stream)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Using w = XmlWriter.Create(stream, New XmlWriterSettings With {.CloseOutput = False})
                w.WriteStartElement("Chart")
                For Each s In chart.Series
                    w.WriteStartElement("Series")
                    w.WriteAttributeString("Name", s.Name)
                    w.WriteAttributeString("ChartType", CInt(s.ChartType).ToString())
                    w.WriteAttributeString("Color", s.Color.ToArgb().ToString())
                    w.WriteAttributeString("ColorEmpty", s.Color.IsEmpty.ToString())
                    w.WriteAttributeString("BorderWidth", s.BorderWidth.ToString())
                    w.WriteAttributeString("BorderDashStyle", CInt(s.BorderDashStyle).ToString())
                    w.WriteAttributeString("MarkerStyle", CInt(s.MarkerStyle).ToString())
                    w.WriteAttributeString("YAxisType", CInt(s.YAxisType).ToString())
                    w.WriteAttributeString("XValueType", CInt(s.XValueType).ToString())
                    w.WriteAttributeString("Enabled", s.Enabled.ToString())
                    w.WriteAttributeString("ToolTip", s.ToolTip)
                    w.WriteAttributeString("ChartArea", s.ChartArea)
                    For Each p In s.Points
                        w.WriteStartElement("Point")
                        w.WriteAttributeString("X", p.XValue.ToString("R", inv))
                        w.WriteAttributeString("Y", p.YValues(0).ToString("R", inv))
                        w.WriteAttributeString("Label", p.AxisLabel)
                        w.WriteAttributeString("MarkerStyle", CInt(p.MarkerStyle).ToString())
                        w.WriteAttributeString("MarkerColor", p.MarkerColor.ToArgb().ToString())
                        w.WriteAttributeString("BorderWidth", p.BorderWidth.ToString())
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                For Each t In chart.Titles
                    w.WriteStartElement("Title")
                    w.WriteAttributeString("Text", t.Text)
                    w.WriteAttributeString("Font", fonts.ConvertToInvariantString(t.Font))
                    w.WriteEndElement()
                Next
                For Each ax In Axes()
                    w.WriteStartElement("Axis")
                    w.WriteAttributeString("Title", ax.Title)
                    w.WriteAttributeString("TitleFont", fonts.ConvertToInvariantString(ax.TitleFont))
                    w.WriteAttributeString("Format", ax.LabelStyle.Format)
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        End Sub
        Private Shared ReadOnly fonts As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
        Private Function Axes() As Axis()
            If chart.ChartAreas.Count = 0 Then Return {}
            Dim a = chart.ChartAreas(0)
            Return {a.AxisX, a.AxisY, a.AxisX2, a.AxisY2}
        End Function
        Public Sub Load(stream As Stream)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Dim doc As New XmlDocument()
            doc.Load(stream)
            chart.Series.Clear()
            For Each e As XmlElement In doc.DocumentElement.SelectNodes("Series")
                Dim s As New Series(e.GetAttribute("Name"))
                s.ChartType = CInt(e.GetAttribute("ChartType"))
                If Not CBool(e.GetAttribute("ColorEmpty")) Then s.Color = Color.FromArgb(CInt(e.GetAttribute("Color")))
                s.BorderWidth = CInt(e.GetAttribute("BorderWidth"))
                s.BorderDashStyle = CInt(e.GetAttribute("BorderDashStyle"))
                s.MarkerStyle = CInt(e.GetAttribute("MarkerStyle"))
                s.YAxisType = CInt(e.GetAttribute("YAxisType"))
                s.XValueType = CInt(e.GetAttribute("XValueType"))
                s.Enabled = CBool(e.GetAttribute("Enabled"))
                s.ToolTip = e.GetAttribute("ToolTip")
                s.ChartArea = e.GetAttribute("ChartArea")
                For Each pe As XmlElement In e.SelectNodes("Point")
                    Dim p As New DataPoint With {.XValue = Double.Parse(pe.GetAttribute("X"), inv), .YValues = {Double.Parse(pe.GetAttribute("Y"), inv)},
                        .AxisLabel = pe.GetAttribute("Label"), .MarkerStyle = CInt(pe.GetAttribute("MarkerStyle")),
                        .MarkerColor = Color.FromArgb(CInt(pe.GetAttribute("MarkerColor"))), .BorderWidth = CInt(pe.GetAttribute("BorderWidth"))}
                    If p.MarkerColor.ToArgb() = 0 Then p.MarkerColor = Color.Empty
                    s.Points.Add(p)
                Next
                chart.Series.Add(s)
            Next
            chart.Titles.Clear()
            For Each e As XmlElement In doc.DocumentElement.SelectNodes("Title")
                chart.Titles.Add(e.GetAttribute("Text")).Font = CType(fonts.ConvertFromInvariantString(e.GetAttribute("Font")), Font)
            Next
            Dim axs = Axes()
            Dim nodes = doc.DocumentElement.SelectNodes("Axis")
            For i = 0 To Math.Min(axs.Length, nodes.Count) - 1
                Dim e = CType(nodes(i), XmlElement)
                axs(i).Title = e.GetAttribute("Title")
                axs(i).TitleFont = CType(fonts.ConvertFromInvariantString(e.GetAttribute("TitleFont")), Font)
                axs(i).LabelStyle.Format = e.GetAttribute("Format")
            Next
        End Sub
    End Class

    ''' <summary>Exports the series: a table per series, X in column 0 and Y in column 1.</summary>
    Public Class DataManipulator
        Private ReadOnly chart As Chart
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub
        Public Function ExportSeriesValues() As DataSet
            Dim ds As New DataSet()
            For Each s In chart.Series
                Dim t = ds.Tables.Add(s.Name)
                t.Columns.Add("X", GetType(Double))
                t.Columns.Add("Y", GetType(Double))
                For Each p In s.Points
                    t.Rows.Add(p.XValue, p.YValues(0))
                Next
            Next
            Return ds
        End Function
    End Class

    ''' <summary>Prints the drawn chart; with no printer installed there is nothing to print on.</summary>
    Public Class PrintingManager
        Private ReadOnly chart As Chart
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub
        Public Sub Print(showPrintDialog As Boolean)
            If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Return
            Using doc As New Printing.PrintDocument()
                AddHandler doc.PrintPage, Sub(sender, e) chart.Draw(e.Graphics, e.MarginBounds)
                If showPrintDialog Then
                    Using dlg As New PrintDialog With {.Document = doc}
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End Using
        End Sub
    End Class
End Namespace
