' Stand-in for System.Windows.Forms.DataVisualization.Charting. Mono's implementation of that
' library is unfinished (BeginInit and adding a chart area or a series throw
' NotImplementedException), so the IC40 and UVC windows reference this one instead. It has only the
' types and members those windows use, holds what they give it and draws it plainly: each chart
' area with its axes, grid, labels and titles, and each enabled series as the chart type it has
' (line, step line, points, columns), with a scroll bar while only part of the X axis is on screen.

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports SeriesT = System.Windows.Forms.DataVisualization.Charting.Series

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection
        ''' <summary>
        ''' Legends added here are only held, never drawn; the library draws each legend, with an
        ''' entry per series, beside the plot.
        ''' </summary>
        Public ReadOnly Property Legends As LegendCollection
        ''' <summary>
        ''' The border skin is held but never drawn in this stub. The library paints the chosen skin
        ''' style (frame, emboss and others) around the chart.
        ''' </summary>
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        ''' <summary>Colours for series without their own, before the palette's.</summary>
        Public Property PaletteCustomColors As Color() = New Color() {}
        Public Property AntiAliasing As AntiAliasingStyles = AntiAliasingStyles.All
        Public Property BackImageTransparentColor As Color = Color.Empty
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderlineWidth As Integer = 1

        Private Shared ReadOnly BerryColors As Color() = {Color.BlueViolet, Color.MediumOrchid, Color.RoyalBlue, Color.MediumVioletRed, Color.Blue, Color.Orchid, Color.MediumSlateBlue, Color.Purple}
        Private Shared ReadOnly BrightPastelColors As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105)}

        ''' <summary>Where the last paint put each area, for HitTest and the scroll bar.</summary>
        Private myLayouts As New List(Of AreaLayout)

        Private Class AreaLayout
            Public Area As ChartArea
            Public Plot As Rectangle
            Public XLo, XHi, YLo, YHi As Double      ' the view
            Public XFullLo, XFullHi As Double        ' the whole X axis (scroll range)
            Public ScrollBar As Rectangle

            Public Function PX(ByVal x As Double) As Single
                Return CSng(Plot.Left + (x - XLo) / (XHi - XLo) * Plot.Width)
            End Function

            Public Function PY(ByVal y As Double) As Single
                Return CSng(Plot.Bottom - (y - YLo) / (YHi - YLo) * Plot.Height)
            End Function
        End Class

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            Legends = New LegendCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>The data point within a few pixels of (x, y), else ChartElementType.Nothing.</summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestResult
            ' Only data points are ever found in this stub: a click on an axis, a grid line, a
            ' title or the empty plot gives ChartElementType.Nothing. The library names that
            ' element instead.
            For Each l As AreaLayout In myLayouts
                If Not l.Plot.Contains(x, y) Then Continue For
                For s As Integer = Series.Count - 1 To 0 Step -1
                    Dim ser As SeriesT = Series(s)
                    If Not ser.Enabled OrElse AreaOf(ser) IsNot l.Area Then Continue For
                    For i As Integer = 0 To ser.Points.Count - 1
                        Dim p As DataPoint = ser.Points(i)
                        If p.XValue < l.XLo OrElse p.XValue > l.XHi Then Continue For
                        Dim px As Single = l.PX(p.XValue), py As Single = l.PY(p.YValues(0))
                        Dim hit As Boolean
                        If ser.ChartType = SeriesChartType.Column Then
                            Dim w As Single = ColumnWidth(l, ser) / 2
                            Dim b As Single = l.PY(Math.Max(l.YLo, Math.Min(l.YHi, 0)))
                            hit = Math.Abs(x - px) <= w AndAlso y >= Math.Min(py, b) - 2 AndAlso y <= Math.Max(py, b) + 2
                        Else
                            hit = Math.Abs(x - px) <= 4 AndAlso Math.Abs(y - py) <= 4
                        End If
                        If hit Then Return New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = ser, .PointIndex = i}
                    Next
                Next
            Next
            Return New HitTestResult
        End Function

        Private Function AreaOf(ByVal ser As SeriesT) As ChartArea
            For Each a As ChartArea In ChartAreas
                If a.Name = ser.ChartArea Then Return a
            Next
            If ser.ChartArea = "" AndAlso ChartAreas.Count > 0 Then Return ChartAreas(0)
            Return Nothing
        End Function

        Private Function ColorOf(ByVal ser As SeriesT) As Color
            If Not ser.Color.IsEmpty Then Return ser.Color
            Dim i As Integer = Series.IndexOf(ser)
            ' Custom colours are used here whenever any are set, whatever Palette says. The
            ' library uses them only when Palette is ChartColorPalette.None.
            If PaletteCustomColors IsNot Nothing AndAlso PaletteCustomColors.Length > 0 Then Return PaletteCustomColors(i Mod PaletteCustomColors.Length)
            ' Only Berry and BrightPastel are told apart here; every other palette, None included,
            ' falls back to the BrightPastel colours. The library has its own colours for each
            ' palette.
            Dim pal As Color() = If(Palette = ChartColorPalette.Berry, BerryColors, BrightPastelColors)
            Return pal(i Mod pal.Length)
        End Function

        Private Shared Function NiceStep(ByVal range As Double) As Double
            If range <= 0 OrElse Double.IsNaN(range) OrElse Double.IsInfinity(range) Then Return 1
            Dim p As Double = Math.Pow(10, Math.Floor(Math.Log10(range)))
            Dim m As Double = range / p
            Return If(m < 1.5, 1, If(m < 3, 2, If(m < 7, 5, 10))) * p
        End Function

        Private Shared Function IsSet(ByVal v As Double) As Boolean
            Return Not Double.IsNaN(v) AndAlso v > 0
        End Function

        Private Function SeriesIn(ByVal area As ChartArea) As List(Of SeriesT)
            Dim l As New List(Of SeriesT)
            For Each s As SeriesT In Series
                If s.Enabled AndAlso AreaOf(s) Is area Then l.Add(s)
            Next
            Return l
        End Function

        ''' <summary>Ranges of an area from its axes, else from the data (Y from 0 when the data allow).</summary>
        Private Sub Ranges(ByVal l As AreaLayout)
            Dim xs As New List(Of Double), ys As New List(Of Double)
            Dim columns As Boolean = False
            For Each s As SeriesT In SeriesIn(l.Area)
                If s.ChartType = SeriesChartType.Column Then columns = True
                For Each p As DataPoint In s.Points
                    xs.Add(p.XValue)
                    ys.Add(p.YValues(0))
                Next
            Next
            Dim ax As Axis = l.Area.AxisX, ay As Axis = l.Area.AxisY
            Dim lo As Double = If(xs.Count > 0, xs.Min, 0), hi As Double = If(xs.Count > 0, xs.Max, 1)
            If columns Then
                lo -= 0.5 : hi += 0.5
            End If
            If hi <= lo Then hi = lo + 1
            If Not Double.IsNaN(ax.Minimum) Then lo = ax.Minimum
            If Not Double.IsNaN(ax.Maximum) Then hi = ax.Maximum
            If hi <= lo Then hi = lo + 1
            l.XFullLo = lo : l.XFullHi = hi
            l.XLo = lo : l.XHi = hi
            If IsSet(ax.ScaleView.Size) AndAlso ax.ScaleView.Size < hi - lo Then
                Dim pos As Double = If(Double.IsNaN(ax.ScaleView.Position), lo, ax.ScaleView.Position)
                If pos + ax.ScaleView.Size > hi Then pos = hi - ax.ScaleView.Size
                If pos < lo Then pos = lo
                l.XLo = pos : l.XHi = pos + ax.ScaleView.Size
            End If

            lo = If(ys.Count > 0, Math.Min(0, ys.Min), 0) : hi = If(ys.Count > 0, Math.Max(0, ys.Max), 1)
            If hi <= lo Then hi = lo + 1
            Dim st As Double = NiceStep((hi - lo) / 5)
            lo = Math.Floor(lo / st) * st : hi = Math.Ceiling(hi / st) * st
            If Not Double.IsNaN(ay.Minimum) Then lo = ay.Minimum
            If Not Double.IsNaN(ay.Maximum) Then hi = ay.Maximum
            If hi <= lo Then hi = lo + 1
            l.YLo = lo : l.YHi = hi
        End Sub

        Private Shared Function AxisInterval(ByVal ax As Axis, ByVal lo As Double, ByVal hi As Double) As Double
            Return If(IsSet(ax.Interval), ax.Interval, NiceStep((hi - lo) / 5))
        End Function

        ''' <summary>Positions from lo to hi at multiples of stepWidth (at most 500).</summary>
        Private Shared Function Steps(ByVal lo As Double, ByVal hi As Double, ByVal stepWidth As Double) As List(Of Double)
            Dim l As New List(Of Double)
            If Not IsSet(stepWidth) OrElse (hi - lo) / stepWidth > 500 Then Return l
            Dim v As Double = Math.Ceiling(lo / stepWidth - 0.000001) * stepWidth
            While v <= hi + stepWidth * 0.000001
                l.Add(v)
                v += stepWidth
            End While
            Return l
        End Function

        Private Shared Function Num(ByVal v As Double) As String
            Return Math.Round(v, 6).ToString()
        End Function

        ''' <summary>The labels of an axis: its custom labels with text, else (X) the points' axis labels, else numbers.</summary>
        Private Function Labels(ByVal l As AreaLayout, ByVal ax As Axis, ByVal isX As Boolean) As List(Of KeyValuePair(Of Double, String))
            Dim r As New List(Of KeyValuePair(Of Double, String))
            Dim lo As Double = If(isX, l.XLo, l.YLo), hi As Double = If(isX, l.XHi, l.YHi)
            For Each c As CustomLabel In ax.CustomLabels
                Dim v As Double = (c.FromPosition + c.ToPosition) / 2
                If c.Text <> "" AndAlso v >= lo AndAlso v <= hi Then r.Add(New KeyValuePair(Of Double, String)(v, c.Text))
            Next
            If r.Count > 0 Then Return r
            If isX Then
                For Each s As SeriesT In SeriesIn(l.Area)
                    For Each p As DataPoint In s.Points
                        If p.AxisLabel <> "" AndAlso p.XValue >= lo AndAlso p.XValue <= hi Then r.Add(New KeyValuePair(Of Double, String)(p.XValue, p.AxisLabel))
                    Next
                Next
                If r.Count > 0 Then Return r
            End If
            Dim iv As Double = If(IsSet(ax.LabelStyle.Interval), ax.LabelStyle.Interval, AxisInterval(ax, lo, hi))
            For Each v As Double In Steps(lo, hi, iv)
                r.Add(New KeyValuePair(Of Double, String)(v, Num(v)))
            Next
            Return r
        End Function

        Private Function ColumnWidth(ByVal l As AreaLayout, ByVal ser As SeriesT) As Single
            Dim spacing As Double = 1
            For i As Integer = 1 To ser.Points.Count - 1
                Dim d As Double = Math.Abs(ser.Points(i).XValue - ser.Points(i - 1).XValue)
                If d > 0 AndAlso d < spacing Then spacing = d
            Next
            Return Math.Max(1.0!, CSng(spacing / (l.XHi - l.XLo) * l.Plot.Width * 0.8))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' Any setting other than None turns on shape smoothing only, and text drawing is left
            ' as it is. The library smooths graphics and text separately, as the flags ask.
            If AntiAliasing <> AntiAliasingStyles.None Then g.SmoothingMode = SmoothingMode.AntiAlias
            Dim layouts As New List(Of AreaLayout)
            Dim areaCount As Integer = ChartAreas.Count
            For a As Integer = 0 To areaCount - 1
                ' Areas are stacked in equal bands, top to bottom. Any position set on an area is
                ' not consulted, whereas the library places each area by its Position.
                Dim bounds As New Rectangle(0, CInt(ClientSize.Height * a / areaCount), ClientSize.Width, CInt(ClientSize.Height / areaCount))
                Dim l As New AreaLayout With {.Area = ChartAreas(a)}
                Ranges(l)
                PaintArea(g, l, bounds)
                layouts.Add(l)
            Next
            myLayouts = layouts
            If BorderlineDashStyle <> ChartDashStyle.NotSet AndAlso BorderlineWidth > 0 AndAlso Not BorderlineColor.IsEmpty Then
                Using p As New Pen(BorderlineColor, BorderlineWidth)
                    ' Only Dash changes the pen here; Dot, DashDot and the other styles draw a
                    ' solid line. The library draws each dash pattern.
                    If BorderlineDashStyle = ChartDashStyle.Dash Then p.DashStyle = DashStyle.Dash
                    g.DrawRectangle(p, BorderlineWidth \ 2, BorderlineWidth \ 2, ClientSize.Width - BorderlineWidth, ClientSize.Height - BorderlineWidth)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintArea(ByVal g As Graphics, ByVal l As AreaLayout, ByVal bounds As Rectangle)
            Dim area As ChartArea = l.Area, ax As Axis = area.AxisX, ay As Axis = area.AxisY
            Dim fh As Integer = Font.Height
            Dim xLabels = Labels(l, ax, True), yLabels = Labels(l, ay, False)

            ' Margins: Y labels and title on the left; X labels, title and scroll bar below.
            Dim left As Integer = 0
            For Each kv In yLabels
                left = Math.Max(left, CInt(g.MeasureString(kv.Value, Font).Width))
            Next
            left += 8 + If(ay.Title <> "", fh + 4, 0)
            Dim labelBand As Integer = fh
            If ax.LabelStyle.Angle <> 0 Then
                labelBand = 0
                For Each kv In xLabels
                    labelBand = Math.Max(labelBand, CInt(g.MeasureString(kv.Value, Font).Width))
                Next
            End If
            Dim scroll As Boolean = ax.ScrollBar.Enabled AndAlso (l.XHi - l.XLo) < (l.XFullHi - l.XFullLo)
            Dim scrollH As Integer = If(scroll, CInt(Math.Max(8, ax.ScrollBar.Size)), 0)
            Dim bottom As Integer = 6 + labelBand + If(ax.Title <> "", fh + 4, 0) + scrollH
            l.Plot = New Rectangle(bounds.Left + left + 4, bounds.Top + fh, Math.Max(10, bounds.Width - left - 4 - 20), Math.Max(10, bounds.Height - fh - bottom))
            Dim plot As Rectangle = l.Plot

            If Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If

            ' Grid: minor lines first, the major ones over them.
            Dim ivX As Double = AxisInterval(ax, l.XLo, l.XHi), ivY As Double = AxisInterval(ay, l.YLo, l.YHi)
            Using minor As New Pen(Color.LightGray), major As New Pen(Color.Gray)
                If ax.MinorGrid.Enabled Then
                    For Each v In Steps(l.XLo, l.XHi, If(IsSet(ax.MinorGrid.Interval), ax.MinorGrid.Interval, ivX / 5))
                        g.DrawLine(minor, l.PX(v), plot.Top, l.PX(v), plot.Bottom)
                    Next
                End If
                If ay.MinorGrid.Enabled Then
                    For Each v In Steps(l.YLo, l.YHi, If(IsSet(ay.MinorGrid.Interval), ay.MinorGrid.Interval, ivY / 5))
                        g.DrawLine(minor, plot.Left, l.PY(v), plot.Right, l.PY(v))
                    Next
                End If
                If ax.MajorGrid.Enabled Then
                    For Each v In Steps(l.XLo, l.XHi, If(IsSet(ax.MajorGrid.Interval), ax.MajorGrid.Interval, ivX))
                        g.DrawLine(major, l.PX(v), plot.Top, l.PX(v), plot.Bottom)
                    Next
                End If
                If ay.MajorGrid.Enabled Then
                    For Each v In Steps(l.YLo, l.YHi, If(IsSet(ay.MajorGrid.Interval), ay.MajorGrid.Interval, ivY))
                        g.DrawLine(major, plot.Left, l.PY(v), plot.Right, l.PY(v))
                    Next
                End If
            End Using

            ' Series, clipped to the plot.
            Dim oldClip As Region = g.Clip
            g.SetClip(plot)
            For Each s As SeriesT In SeriesIn(area)
                PaintSeries(g, l, s)
            Next
            g.Clip = oldClip

            ' Axes, labels, titles.
            Using axisPen As New Pen(Color.Black), textBrush As New SolidBrush(ForeColor)
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                If area.BorderDashStyle <> ChartDashStyle.NotSet AndAlso area.BorderWidth > 0 Then
                    ' The area border is always drawn solid here, whatever its dash style. The
                    ' library applies that dash style.
                    Using bp As New Pen(area.BorderColor, area.BorderWidth)
                        g.DrawRectangle(bp, plot)
                    End Using
                End If
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For Each kv In yLabels
                    g.DrawString(kv.Value, Font, textBrush, plot.Left - 3, l.PY(kv.Key), right)
                Next
                Dim centre As New StringFormat With {.Alignment = StringAlignment.Center}
                For Each kv In xLabels
                    If ax.LabelStyle.Angle = 0 Then
                        g.DrawString(kv.Value, Font, textBrush, l.PX(kv.Key), plot.Bottom + 3, centre)
                    Else
                        Dim st As GraphicsState = g.Save()
                        g.TranslateTransform(l.PX(kv.Key), plot.Bottom + 3)
                        g.RotateTransform(ax.LabelStyle.Angle)
                        g.DrawString(kv.Value, Font, textBrush, 0, 0, right)
                        g.Restore(st)
                    End If
                Next
                If ax.Title <> "" Then
                    Dim f As New StringFormat With {.Alignment = ax.TitleAlignment}
                    g.DrawString(ax.Title, Font, textBrush, New RectangleF(plot.Left, plot.Bottom + 6 + labelBand, plot.Width, fh + 2), f)
                End If
                If ay.Title <> "" Then
                    Dim st As GraphicsState = g.Save()
                    g.TranslateTransform(bounds.Left + 2, plot.Bottom)
                    g.RotateTransform(-90)
                    g.DrawString(ay.Title, Font, textBrush, New RectangleF(0, 0, plot.Height, fh + 2), New StringFormat With {.Alignment = ay.TitleAlignment})
                    g.Restore(st)
                End If
            End Using

            ' Scroll bar: the whole X axis, the thumb where the view is.
            l.ScrollBar = Rectangle.Empty
            If scroll Then
                l.ScrollBar = New Rectangle(plot.Left, bounds.Bottom - scrollH - 2, plot.Width, scrollH)
                Dim full As Double = l.XFullHi - l.XFullLo
                Dim thumb As New RectangleF(CSng(l.ScrollBar.Left + (l.XLo - l.XFullLo) / full * l.ScrollBar.Width), l.ScrollBar.Top, Math.Max(6.0!, CSng((l.XHi - l.XLo) / full * l.ScrollBar.Width)), scrollH)
                Using back As New SolidBrush(If(ax.ScrollBar.BackColor.IsEmpty, Color.LightGray, ax.ScrollBar.BackColor)), thumbBrush As New SolidBrush(Color.DarkGray), line As New Pen(If(ax.ScrollBar.LineColor.IsEmpty, Color.Black, ax.ScrollBar.LineColor))
                    g.FillRectangle(back, l.ScrollBar)
                    g.FillRectangle(thumbBrush, thumb)
                    g.DrawRectangle(line, l.ScrollBar)
                End Using
            End If
        End Sub

        Private Sub PaintSeries(ByVal g As Graphics, ByVal l As AreaLayout, ByVal ser As SeriesT)
            Dim c As Color = ColorOf(ser)
            Dim pts As New List(Of PointF)
            Dim n As Integer = ser.Points.Count
            For i As Integer = 0 To n - 1
                ' Points in the view and their neighbours (the lines to them leave the plot).
                Dim x As Double = ser.Points(i).XValue
                Dim near As Boolean = (x >= l.XLo AndAlso x <= l.XHi) OrElse
                    (i > 0 AndAlso ser.Points(i - 1).XValue >= l.XLo AndAlso ser.Points(i - 1).XValue <= l.XHi) OrElse
                    (i < n - 1 AndAlso ser.Points(i + 1).XValue >= l.XLo AndAlso ser.Points(i + 1).XValue <= l.XHi) OrElse
                    (i > 0 AndAlso Math.Min(x, ser.Points(i - 1).XValue) < l.XLo AndAlso Math.Max(x, ser.Points(i - 1).XValue) > l.XHi)
                If near Then pts.Add(New PointF(l.PX(x), l.PY(ser.Points(i).YValues(0))))
            Next
            If pts.Count = 0 Then Return
            Using p As New Pen(c, Math.Max(1, ser.BorderWidth)), b As New SolidBrush(c)
                ' Only these four chart types are drawn. A series of any other type, such as Area,
                ' Bar, Pie or Spline, stays invisible in this stub, though the library draws each
                ' of them.
                Select Case ser.ChartType
                    Case SeriesChartType.Line
                        If pts.Count > 1 Then g.DrawLines(p, pts.ToArray()) Else g.FillEllipse(b, pts(0).X - 2, pts(0).Y - 2, 5, 5)
                    Case SeriesChartType.StepLine
                        Dim stepPts As New List(Of PointF) From {pts(0)}
                        For i As Integer = 1 To pts.Count - 1
                            stepPts.Add(New PointF(pts(i).X, pts(i - 1).Y))
                            stepPts.Add(pts(i))
                        Next
                        If stepPts.Count > 1 Then g.DrawLines(p, stepPts.ToArray()) Else g.FillEllipse(b, pts(0).X - 2, pts(0).Y - 2, 5, 5)
                    Case SeriesChartType.Point
                        For Each pt As PointF In pts
                            g.FillEllipse(b, pt.X - 3, pt.Y - 3, 6, 6)
                        Next
                    Case SeriesChartType.Column
                        Dim w As Single = ColumnWidth(l, ser)
                        Dim baseY As Single = l.PY(Math.Max(l.YLo, Math.Min(l.YHi, 0)))
                        For Each pt As PointF In pts
                            g.FillRectangle(b, pt.X - w / 2, Math.Min(pt.Y, baseY), w, Math.Abs(baseY - pt.Y))
                        Next
                End Select
            End Using
        End Sub

        ''' <summary>A click or drag on the scroll bar moves the view there.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Scroll(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left Then Scroll(e)
        End Sub

        Private Sub Scroll(ByVal e As MouseEventArgs)
            For Each l As AreaLayout In myLayouts
                If l.ScrollBar.Width > 0 AndAlso l.ScrollBar.Contains(e.X, l.ScrollBar.Top) AndAlso Math.Abs(e.Y - l.ScrollBar.Top - l.ScrollBar.Height \ 2) <= l.ScrollBar.Height Then
                    Dim view As Double = l.XHi - l.XLo
                    Dim x As Double = l.XFullLo + (e.X - l.ScrollBar.Left) / l.ScrollBar.Width * (l.XFullHi - l.XFullLo) - view / 2
                    l.Area.AxisX.ScaleView.Position = Math.Max(l.XFullLo, Math.Min(l.XFullHi - view, x))
                End If
            Next
        End Sub

    End Class

End Namespace
