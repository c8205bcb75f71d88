' Stand-in for MS Chart (System.Windows.Forms.DataVisualization.Charting.Chart), whose Mono build
' throws NotImplementedException in its collections. It lays out titles, chart areas and their plot
' rectangles, draws each series plainly (lines, points, columns, range columns, polar), strip
' lines, custom labels, cursors and zoom scroll bars, and raises AxisViewChanged and
' AxisScrollBarClicked from those scroll bars.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Legends As LegendCollection
        Public ReadOnly Property Titles As TitleCollection
        ''' <summary>
        ''' TextAntiAliasingQuality and BackHatchStyle are stored but never read when drawing, so
        ''' text is always drawn through TextRenderer and the background is a plain fill, unlike MS
        ''' Chart, which applies both.
        ''' </summary>
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality = TextAntiAliasingQuality.High
        Public Property BackHatchStyle As ChartHatchStyle = ChartHatchStyle.None

        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)
        Public Event AxisScrollBarClicked As EventHandler(Of ScrollBarEventArgs)

        Private Const TitleGap As Integer = 4
        Private DragAxis As Axis
        Private DragOffset As Double

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            Legends = New LegendCollection(Me)
            Titles = New TitleCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

#Region "Layout"
        Private Function TitleFont(t As Title) As Font
            Return If(t.Font, Font)
        End Function

        Private Function AutoTitles() As IEnumerable(Of Title)
            Return Titles.Where(Function(t) t.Visible AndAlso t.Position.Auto AndAlso Not String.IsNullOrEmpty(t.Text))
        End Function

        ''' <summary>The rectangle of a chart area: its set position, or its share of the room below the titles.</summary>
        Friend Function AreaRectangle(area As ChartArea) As RectangleF
            Dim client As RectangleF = ClientRectangle
            If Not area.Position.Auto Then Return Percent(client, area.Position)
            Dim top = AutoTitles().Sum(Function(t) TitleFont(t).Height + TitleGap)
            Dim autoAreas = ChartAreas.Where(Function(a) a.Visible AndAlso a.Position.Auto).ToList
            Dim index = Math.Max(0, autoAreas.IndexOf(area))
            Dim height = (client.Height - top) / Math.Max(1, autoAreas.Count)
            Return New RectangleF(client.X, client.Y + top + index * height, client.Width, Math.Max(0, height))
        End Function

        Private Shared Function Percent(outer As RectangleF, p As ElementPosition) As RectangleF
            Return New RectangleF(outer.X + outer.Width * p.X / 100, outer.Y + outer.Height * p.Y / 100, outer.Width * p.Width / 100, outer.Height * p.Height / 100)
        End Function

        Private Shared Function Shown(axis As Axis) As Boolean
            If axis.Enabled = AxisEnabled.False Then Return False
            If axis.Enabled = AxisEnabled.True Then Return True
            Return axis.AxisName = AxisName.X OrElse axis.AxisName = AxisName.Y OrElse axis.BoundSeries().Any
        End Function

        ''' <summary>The inner plot rectangle of a chart area, in client pixels.</summary>
        Friend Function PlotRectangle(area As ChartArea) As RectangleF
            Dim outer = AreaRectangle(area)
            If Not area.InnerPlotPosition.Auto Then Return Percent(outer, area.InnerPlotPosition)
            Dim labelWidth = TextRenderer.MeasureText("-00000.0", Font).Width
            Dim left = If(Shown(area.AxisY) AndAlso area.AxisY.LabelStyle.Enabled, labelWidth, 8)
            Dim right = If(Shown(area.AxisY2) AndAlso area.AxisY2.LabelStyle.Enabled, labelWidth, 10)
            Dim bottom = If(Shown(area.AxisX) AndAlso area.AxisX.LabelStyle.Enabled, Font.Height + 6, 8)
            Dim plot As New RectangleF(outer.X + left, outer.Y + 8, Math.Max(1, outer.Width - left - right), Math.Max(1, outer.Height - 8 - bottom))
            If outer.Width > 0 AndAlso outer.Height > 0 Then
                area.InnerPlotPosition.SetAuto(CSng((plot.X - outer.X) * 100 / outer.Width), CSng((plot.Y - outer.Y) * 100 / outer.Height), CSng(plot.Width * 100 / outer.Width), CSng(plot.Height * 100 / outer.Height))
            End If
            Return plot
        End Function

        ''' <summary>
        ''' Where the scroll bar of a zoomed axis lies: beside the plot, between it and the labels (left of
        ''' the plot for Y, right for Y2, below for X), with its zoom-reset button at the start.
        ''' </summary>
        Private Function ScrollBarRectangle(axis As Axis, ByRef resetButton As RectangleF) As RectangleF
            Dim plot = PlotRectangle(axis.Area)
            Dim size = CSng(Math.Max(4, axis.ScrollBar.Size))
            Dim bar As RectangleF
            Select Case axis.AxisName
                Case AxisName.X, AxisName.X2
                    bar = New RectangleF(plot.Left, If(axis.AxisName = AxisName.X, plot.Bottom, plot.Top - size), plot.Width, size)
                    resetButton = New RectangleF(bar.Left, bar.Top, size, size)
                Case AxisName.Y
                    bar = New RectangleF(plot.Left - size, plot.Top, size, plot.Height)
                    resetButton = New RectangleF(bar.Left, bar.Bottom - size, size, size)
                Case Else
                    bar = New RectangleF(plot.Right, plot.Top, size, plot.Height)
                    resetButton = New RectangleF(bar.Left, bar.Bottom - size, size, size)
            End Select
            ' Only the zoom-reset button is laid out; the SmallScroll flags of ButtonStyle are
            ' ignored and no arrow buttons are drawn or clicked, unlike MS Chart, which puts
            ' small-scroll arrow buttons on the bar.
            If (axis.ScrollBar.ButtonStyle And ScrollBarButtonStyles.ResetZoom) = 0 Then resetButton = RectangleF.Empty
            Return bar
        End Function

        ''' <summary>The thumb of a scroll bar: the zoomed view within the whole axis range.</summary>
        Private Function ThumbRectangle(axis As Axis) As RectangleF
            Dim reset As RectangleF
            Dim bar = ScrollBarRectangle(axis, reset)
            Dim lo = axis.ActualMinimum, hi = axis.ActualMaximum
            Dim span = If(hi > lo, hi - lo, 1)
            Dim a = CSng(Math.Max(0, Math.Min(1, (axis.ScaleView.Position - lo) / span)))
            Dim b = CSng(Math.Max(a, Math.Min(1, (axis.ScaleView.Position + axis.ScaleView.Size - lo) / span)))
            If bar.Width > bar.Height Then
                Dim track = New RectangleF(reset.Right, bar.Top, bar.Right - Math.Max(reset.Right, bar.Left), bar.Height)
                If reset.IsEmpty Then track = bar
                Return New RectangleF(track.Left + a * track.Width, bar.Top, Math.Max(3, (b - a) * track.Width), bar.Height)
            End If
            Dim vtrack = If(reset.IsEmpty, bar, New RectangleF(bar.Left, bar.Top, bar.Width, bar.Height - reset.Height))
            Return New RectangleF(bar.Left, vtrack.Bottom - b * vtrack.Height, bar.Width, Math.Max(3, (b - a) * vtrack.Height))
        End Function

        Private Iterator Function ScrolledAxes() As IEnumerable(Of Axis)
            For Each area In ChartAreas.Where(Function(a) a.Visible)
                For Each axis In area.Axes
                    If axis.ScrollBar.IsVisible Then Yield axis
                Next
            Next
        End Function
#End Region

#Region "Scroll bars"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            For Each axis In ScrolledAxes().ToList
                Dim reset As RectangleF
                Dim bar = ScrollBarRectangle(axis, reset)
                If Not bar.Contains(e.Location) Then Continue For
                Dim thumb = ThumbRectangle(axis)
                If reset.Contains(e.Location) Then
                    Dim args As New ScrollBarEventArgs(axis, ScrollBarButtonType.ZoomReset, e.X, e.Y)
                    RaiseEvent AxisScrollBarClicked(Me, args)
                    If Not args.IsHandled Then
                        axis.ScaleView.ZoomReset(0)
                        RaiseEvent AxisViewChanged(Me, New ViewEventArgs(axis, axis.ScaleView.Position, axis.ScaleView.Size))
                    End If
                ElseIf thumb.Contains(e.Location) Then
                    DragAxis = axis
                    DragOffset = axis.PixelPositionToValue(If(bar.Width > bar.Height, e.X, e.Y))
                Else
                    Dim before = If(bar.Width > bar.Height, e.X < thumb.Left, e.Y > thumb.Bottom)
                    Dim args As New ScrollBarEventArgs(axis, If(before, ScrollBarButtonType.LargeDecrement, ScrollBarButtonType.LargeIncrement), e.X, e.Y)
                    RaiseEvent AxisScrollBarClicked(Me, args)
                    If Not args.IsHandled Then
                        axis.ScaleView.Scroll(axis.ScaleView.Position + If(before, -1, 1) * axis.ScaleView.Size)
                        RaiseEvent AxisViewChanged(Me, New ViewEventArgs(axis, axis.ScaleView.Position, axis.ScaleView.Size))
                    End If
                End If
                Exit For
            Next
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If DragAxis IsNot Nothing Then
                Dim reset As RectangleF
                Dim bar = ScrollBarRectangle(DragAxis, reset)
                Dim lo = DragAxis.ActualMinimum, hi = DragAxis.ActualMaximum
                Dim span = hi - lo
                Dim pixels = If(bar.Width > bar.Height, bar.Width, bar.Height)
                Dim now = If(bar.Width > bar.Height, e.X, -e.Y)
                Dim start = If(bar.Width > bar.Height, DragAxis.ValueToPixelPosition(DragOffset), -DragAxis.ValueToPixelPosition(DragOffset))
                DragAxis.ScaleView.Scroll(DragAxis.ScaleView.Position + (now - start) / pixels * span)
                DragOffset = DragAxis.PixelPositionToValue(If(bar.Width > bar.Height, e.X, e.Y))
                Return
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If DragAxis IsNot Nothing Then
                Dim axis = DragAxis
                DragAxis = Nothing
                RaiseEvent AxisViewChanged(Me, New ViewEventArgs(axis, axis.ScaleView.Position, axis.ScaleView.Size))
                Return
            End If
            MyBase.OnMouseUp(e)
        End Sub
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics)
        End Sub

        Private Shared Function DashOf(style As ChartDashStyle) As DashStyle
            Select Case style
                Case ChartDashStyle.Dash : Return DashStyle.Dash
                Case ChartDashStyle.DashDot : Return DashStyle.DashDot
                Case ChartDashStyle.DashDotDot : Return DashStyle.DashDotDot
                Case ChartDashStyle.Dot : Return DashStyle.Dot
                Case Else : Return DashStyle.Solid
            End Select
        End Function

        Private Shared Function LabelText(axis As Axis, v As Double) As String
            v = Math.Round(v, 10)
            If String.IsNullOrEmpty(axis.LabelStyle.Format) Then Return v.ToString("G6")
            Return v.ToString(axis.LabelStyle.Format)
        End Function

        Private Sub Draw(g As Graphics)
            g.Clear(BackColor)
            Dim top = 0F
            For Each t In AutoTitles()
                Dim f = TitleFont(t)
                TextRenderer.DrawText(g, t.Text, f, New Rectangle(0, CInt(top), Width, f.Height + TitleGap), t.ForeColor, AlignFlags(t.Alignment))
                top += f.Height + TitleGap
            Next
            For Each t In Titles.Where(Function(x) x.Visible AndAlso Not x.Position.Auto AndAlso Not String.IsNullOrEmpty(x.Text))
                Dim r = Percent(ClientRectangle, t.Position)
                TextRenderer.DrawText(g, t.Text, TitleFont(t), Rectangle.Round(r), t.ForeColor, AlignFlags(t.Alignment))
            Next
            For Each area In ChartAreas.Where(Function(a) a.Visible)
                DrawArea(g, area)
            Next
            DrawLegend(g)
        End Sub

        Private Shared Function AlignFlags(a As ContentAlignment) As TextFormatFlags
            Dim f = TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding
            Select Case a
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : f = f Or TextFormatFlags.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Right
                Case Else : f = f Or TextFormatFlags.HorizontalCenter
            End Select
            Return f Or TextFormatFlags.VerticalCenter
        End Function

        Private Sub DrawArea(g As Graphics, area As ChartArea)
            For Each axis In area.Axes
                axis.Hold(True)
            Next
            Try
                DrawAreaHeld(g, area)
            Finally
                For Each axis In area.Axes
                    axis.Hold(False)
                Next
            End Try
        End Sub

        Private Sub DrawAreaHeld(g As Graphics, area As ChartArea)
            Dim plot = PlotRectangle(area)
            If plot.Width < 2 OrElse plot.Height < 2 Then Return
            If Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, AreaRectangle(area))
                End Using
            End If
            Dim polar = area.AreaSeries().Any(Function(s) s.Enabled AndAlso (s.ChartType = SeriesChartType.Polar OrElse s.ChartType = SeriesChartType.Radar))
            Dim state = g.Save()
            g.SetClip(plot)
            If polar Then
                DrawPolar(g, area, plot)
            Else
                For Each axis In area.Axes.Where(Function(a) Shown(a))
                    DrawStripLines(g, axis, plot)
                Next
                For Each axis In {area.AxisX, area.AxisY}
                    If Shown(axis) AndAlso axis.MajorGrid.Enabled Then DrawGrid(g, axis, plot)
                Next
                For Each s In area.AreaSeries().Where(Function(x) x.Enabled).ToList
                    DrawSeries(g, area, s)
                Next
                DrawCursors(g, area, plot)
            End If
            g.Restore(state)
            If Not polar Then
                For Each axis In area.Axes.Where(Function(a) Shown(a))
                    DrawAxis(g, axis, plot)
                Next
                For Each axis In area.Axes.Where(Function(a) a.ScrollBar.IsVisible)
                    DrawScrollBar(g, axis)
                Next
            End If
        End Sub

        ''' <summary>The values where labels and grid lines stand in the visible range.</summary>
        Private Shared Iterator Function Ticks(axis As Axis) As IEnumerable(Of Double)
            Dim lo = axis.ScaleView.ViewMinimum, hi = axis.ScaleView.ViewMaximum
            If Not (hi > lo) Then Return
            If axis.IsLogarithmic Then
                Dim p = Math.Pow(10, Math.Floor(Math.Log10(Math.Max(lo, Double.Epsilon))))
                Do While p <= hi * 1.000001
                    If p >= lo * 0.999999 Then Yield p
                    p *= 10
                Loop
                Return
            End If
            Dim stepSize = axis.ActualInterval
            If (hi - lo) / stepSize > 500 Then stepSize = Axis.NiceStep((hi - lo) / 5)
            Dim v = Math.Ceiling((lo - axis.IntervalOffset) / stepSize - 0.000001) * stepSize + axis.IntervalOffset
            Do While v <= hi + stepSize * 0.000001
                Yield v
                v += stepSize
            Loop
        End Function

        Private Shared Sub DrawGrid(g As Graphics, axis As Axis, plot As RectangleF)
            Using pen As New Pen(axis.MajorGrid.LineColor) With {.DashStyle = DashOf(axis.MajorGrid.LineDashStyle)}
                For Each v In Ticks(axis)
                    Dim p = CSng(axis.ValueToPixelPosition(v))
                    If axis.AxisName = AxisName.X Then g.DrawLine(pen, p, plot.Top, p, plot.Bottom) Else g.DrawLine(pen, plot.Left, p, plot.Right, p)
                Next
            End Using
        End Sub

        Private Shared Sub DrawStripLines(g As Graphics, axis As Axis, plot As RectangleF)
            Dim horizontal = axis.AxisName = AxisName.X OrElse axis.AxisName = AxisName.X2
            For Each sl In axis.StripLines
                Dim starts As New List(Of Double)
                If sl.Interval > 0 Then
                    Dim v = axis.ActualMinimum + sl.IntervalOffset
                    Do While v <= axis.ActualMaximum AndAlso starts.Count < 1000
                        starts.Add(v)
                        v += sl.Interval
                    Loop
                Else
                    starts.Add(sl.IntervalOffset)
                End If
                For Each s In starts
                    Dim a = CSng(axis.ValueToPixelPosition(s)), b = CSng(axis.ValueToPixelPosition(s + sl.StripWidth))
                    Dim r = If(horizontal, New RectangleF(Math.Min(a, b), plot.Top, Math.Max(1, Math.Abs(b - a)), plot.Height),
                                           New RectangleF(plot.Left, Math.Min(a, b), plot.Width, Math.Max(1, Math.Abs(b - a))))
                    If Not sl.BackColor.IsEmpty Then
                        Using br As New SolidBrush(sl.BackColor)
                            g.FillRectangle(br, r)
                        End Using
                    End If
                    If Not sl.BorderColor.IsEmpty AndAlso sl.BorderWidth > 0 Then
                        Using pen As New Pen(sl.BorderColor, sl.BorderWidth) With {.DashStyle = DashOf(sl.BorderDashStyle)}
                            g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                        End Using
                    End If
                Next
            Next
        End Sub

        Private Sub DrawAxis(g As Graphics, axis As Axis, plot As RectangleF)
            Dim font = If(axis.LabelStyle.Font, Me.Font)
            Using pen As New Pen(axis.LineColor, Math.Max(1, axis.LineWidth))
                Select Case axis.AxisName
                    Case AxisName.X : g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                    Case AxisName.Y : g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                    Case AxisName.Y2 : g.DrawLine(pen, plot.Right, plot.Top, plot.Right, plot.Bottom)
                    Case AxisName.X2 : g.DrawLine(pen, plot.Left, plot.Top, plot.Right, plot.Top)
                End Select
            End Using
            If Not axis.LabelStyle.Enabled Then Return
            If axis.ScrollBar.IsVisible Then
                ' The labels stand beyond the scroll bar.
                Dim gap = CSng(Math.Max(4, axis.ScrollBar.Size))
                Select Case axis.AxisName
                    Case AxisName.X : plot = New RectangleF(plot.X, plot.Y, plot.Width, plot.Height + gap)
                    Case AxisName.Y : plot = New RectangleF(plot.X - gap, plot.Y, plot.Width + gap, plot.Height)
                    Case AxisName.Y2 : plot = New RectangleF(plot.X, plot.Y, plot.Width + gap, plot.Height)
                End Select
            End If
            Dim labels As New List(Of KeyValuePair(Of Double, String))
            If axis.CustomLabels.Count > 0 Then
                For Each cl In axis.CustomLabels
                    labels.Add(New KeyValuePair(Of Double, String)((cl.FromPosition + cl.ToPosition) / 2, cl.Text))
                Next
            ElseIf axis.AxisName = AxisName.X AndAlso axis.BoundSeries().Any(Function(s) s.Points.Any(Function(p) p.AxisLabel <> "")) Then
                For Each p In axis.BoundSeries().First(Function(s) s.Points.Any(Function(q) q.AxisLabel <> "")).Points
                    labels.Add(New KeyValuePair(Of Double, String)(p.XValue, p.AxisLabel))
                Next
            Else
                For Each v In Ticks(axis)
                    labels.Add(New KeyValuePair(Of Double, String)(v, LabelText(axis, v)))
                Next
            End If
            If axis.IsLabelAutoFit AndAlso axis.LabelStyle.Font Is Nothing AndAlso labels.Count > 0 Then
                ' The largest size from LabelAutoFitMaxFontSize down to LabelAutoFitMinFontSize
                ' whose widest label fits beside the plot.
                Dim outer = AreaRectangle(axis.Area)
                Dim room = If(axis.AxisName = AxisName.Y, plot.Left - outer.Left, If(axis.AxisName = AxisName.Y2, outer.Right - plot.Right, Single.MaxValue)) - 4
                For fontSize = Math.Max(axis.LabelAutoFitMaxFontSize, axis.LabelAutoFitMinFontSize) To axis.LabelAutoFitMinFontSize Step -1
                    font = New Font(Me.Font.FontFamily, fontSize)
                    If labels.Max(Function(l) TextRenderer.MeasureText(l.Value, font).Width) <= room Then Exit For
                Next
            End If
            Dim lo = Math.Min(axis.ScaleView.ViewMinimum, axis.ScaleView.ViewMaximum), hi = Math.Max(axis.ScaleView.ViewMinimum, axis.ScaleView.ViewMaximum)
            For Each l In labels.Where(Function(x) x.Key >= lo - 0.000001 AndAlso x.Key <= hi + 0.000001)
                Dim p = CInt(axis.ValueToPixelPosition(l.Key))
                Dim size = TextRenderer.MeasureText(l.Value, font)
                Dim r As Rectangle
                Select Case axis.AxisName
                    Case AxisName.X : r = New Rectangle(p - size.Width \ 2, CInt(plot.Bottom) + 2, size.Width, size.Height)
                    Case AxisName.X2 : r = New Rectangle(p - size.Width \ 2, CInt(plot.Top) - size.Height - 2, size.Width, size.Height)
                    Case AxisName.Y : r = New Rectangle(CInt(plot.Left) - size.Width - 3, p - size.Height \ 2, size.Width, size.Height)
                    Case Else : r = New Rectangle(CInt(plot.Right) + 3, p - size.Height \ 2, size.Width, size.Height)
                End Select
                TextRenderer.DrawText(g, l.Value, font, r, axis.LabelStyle.ForeColor, TextFormatFlags.NoPadding)
            Next
        End Sub

        Private Shared Function PointColor(s As Series, p As DataPoint) As Color
            If Not p.Color.IsEmpty Then Return p.Color
            Return If(s.Color.IsEmpty, Color.SteelBlue, s.Color)
        End Function

        Private Sub DrawSeries(g As Graphics, area As ChartArea, s As Series)
            Dim xAxis = If(s.XAxisType = AxisType.Primary, area.AxisX, area.AxisX2)
            Dim yAxis = If(s.YAxisType = AxisType.Primary, area.AxisY, area.AxisY2)
            Dim pts = s.Points.ToList
            Select Case s.ChartType
                ' Bar and RangeBar are drawn as vertical columns here rather than horizontal bars,
                ' with RangeBar starting from the baseline; StackedColumn is not stacked on
                ' earlier series. MS Chart draws bars horizontally and stacks stacked columns.
                Case SeriesChartType.Column, SeriesChartType.RangeColumn, SeriesChartType.Bar, SeriesChartType.StackedColumn, SeriesChartType.RangeBar
                    Dim width As Double = 0.8
                    Double.TryParse(If(s("PointWidth"), "0.8"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, width)
                    Dim unit = Math.Abs(xAxis.ValueToPixelPosition(1) - xAxis.ValueToPixelPosition(0))
                    Dim w = CSng(Math.Max(1, unit * width))
                    Dim baseline = Math.Max(yAxis.ScaleView.ViewMinimum, Math.Min(0, yAxis.ScaleView.ViewMaximum))
                    If yAxis.IsLogarithmic Then baseline = yAxis.ScaleView.ViewMinimum
                    For Each p In pts
                        Dim ys = Axis.DrawnValues(s, p)
                        If ys.Length = 0 Then Continue For
                        Dim y1 = If(s.ChartType = SeriesChartType.RangeColumn AndAlso ys.Length > 1, ys(0), baseline)
                        Dim y2 = If(s.ChartType = SeriesChartType.RangeColumn AndAlso ys.Length > 1, ys(1), ys(0))
                        Dim x = CSng(xAxis.ValueToPixelPosition(p.XValue))
                        Dim a = CSng(yAxis.ValueToPixelPosition(y1)), b = CSng(yAxis.ValueToPixelPosition(y2))
                        Using br As New SolidBrush(PointColor(s, p))
                            g.FillRectangle(br, x - w / 2, Math.Min(a, b), w, Math.Max(1, Math.Abs(b - a)))
                        End Using
                    Next
                ' A Bubble point is drawn as a plain marker sized by MarkerSize, unlike MS Chart,
                ' which sizes each bubble from the point's second Y value.
                Case SeriesChartType.Point, SeriesChartType.FastPoint, SeriesChartType.Bubble
                    For Each p In pts
                        Dim ys = Axis.DrawnValues(s, p)
                        If ys.Length = 0 Then Continue For
                        Dim style = If(p.MarkerStyle <> MarkerStyle.None, p.MarkerStyle, If(s.MarkerStyle <> MarkerStyle.None, s.MarkerStyle, MarkerStyle.Circle))
                        DrawMarker(g, New PointF(CSng(xAxis.ValueToPixelPosition(p.XValue)), CSng(yAxis.ValueToPixelPosition(ys(0)))), style, Math.Max(p.MarkerSize, s.MarkerSize), If(p.MarkerColor.IsEmpty, PointColor(s, p), p.MarkerColor))
                    Next
                ' Every other chart type, including Area, Spline and Pie, falls here and is drawn
                ' as straight line segments, with no fill, curve or pie slices as in MS Chart.
                Case Else
                    Dim zero = String.Equals(s("EmptyPointValue"), "Zero", StringComparison.OrdinalIgnoreCase)
                    Dim emptyColor = If(s.EmptyPointStyle.Color.IsEmpty, Color.LightGray, s.EmptyPointStyle.Color)
                    Using pen As New Pen(If(s.Color.IsEmpty, Color.SteelBlue, s.Color), Math.Max(1, s.BorderWidth)) With {.DashStyle = DashOf(s.BorderDashStyle)},
                          emptyPen As New Pen(emptyColor, Math.Max(1, s.EmptyPointStyle.BorderWidth)) With {.DashStyle = DashOf(s.EmptyPointStyle.BorderDashStyle)}
                        Dim previous As PointF? = Nothing
                        Dim previousEmpty = False
                        For Each p In pts
                            Dim ys = Axis.DrawnValues(s, p)
                            ' Unless EmptyPointValue is Zero, an empty point breaks the line here,
                            ' whereas MS Chart by default bridges an empty point at the average of
                            ' its neighbours and draws that stretch in the empty point style.
                            If ys.Length = 0 OrElse Double.IsNaN(ys(0)) Then previous = Nothing : Continue For
                            Dim here As New PointF(CSng(xAxis.ValueToPixelPosition(p.XValue)), CSng(yAxis.ValueToPixelPosition(ys(0))))
                            If previous.HasValue Then
                                If s.ChartType = SeriesChartType.StepLine Then
                                    g.DrawLine(If(p.IsEmpty OrElse previousEmpty, emptyPen, pen), previous.Value, New PointF(here.X, previous.Value.Y))
                                    g.DrawLine(If(p.IsEmpty OrElse previousEmpty, emptyPen, pen), New PointF(here.X, previous.Value.Y), here)
                                Else
                                    g.DrawLine(If(p.IsEmpty OrElse previousEmpty, emptyPen, pen), previous.Value, here)
                                End If
                            End If
                            Dim style = If(p.MarkerStyle <> MarkerStyle.None, p.MarkerStyle, s.MarkerStyle)
                            If style <> MarkerStyle.None AndAlso Not p.IsEmpty Then DrawMarker(g, here, style, Math.Max(p.MarkerSize, s.MarkerSize), If(p.MarkerColor.IsEmpty, PointColor(s, p), p.MarkerColor))
                            previous = here
                            previousEmpty = p.IsEmpty AndAlso zero
                        Next
                    End Using
            End Select
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, c As PointF, style As MarkerStyle, size As Integer, color As Color)
            Dim h = Math.Max(2, size) / 2.0F
            Using br As New SolidBrush(color), pen As New Pen(color, 2)
                Select Case style
                    Case MarkerStyle.Circle : g.FillEllipse(br, c.X - h, c.Y - h, 2 * h, 2 * h)
                    Case MarkerStyle.Cross
                        g.DrawLine(pen, c.X - h, c.Y, c.X + h, c.Y)
                        g.DrawLine(pen, c.X, c.Y - h, c.X, c.Y + h)
                    Case MarkerStyle.Diamond : g.FillPolygon(br, {New PointF(c.X, c.Y - h), New PointF(c.X + h, c.Y), New PointF(c.X, c.Y + h), New PointF(c.X - h, c.Y)})
                    Case MarkerStyle.Triangle : g.FillPolygon(br, {New PointF(c.X, c.Y - h), New PointF(c.X + h, c.Y + h), New PointF(c.X - h, c.Y + h)})
                    Case Else : g.FillRectangle(br, c.X - h, c.Y - h, 2 * h, 2 * h)
                End Select
            End Using
        End Sub

        ''' <summary>Angle in degrees clockwise from the top, radius on the Y axis.</summary>
        Private Sub DrawPolar(g As Graphics, area As ChartArea, plot As RectangleF)
            Dim radius = Math.Min(plot.Width, plot.Height) / 2 - Font.Height - 8
            Dim centre As New PointF(plot.Left + plot.Width / 2, plot.Top + plot.Height / 2)
            Dim yAxis = area.AxisY
            Dim lo = If(yAxis.IsLogarithmic, yAxis.ActualMinimum, Math.Min(0, yAxis.ActualMinimum)), hi = yAxis.ActualMaximum
            Dim toPoint = Function(angle As Double, r As Double) As PointF
                              Dim f As Double
                              If yAxis.IsLogarithmic Then
                                  f = If(r <= lo, 0, (Math.Log10(r) - Math.Log10(lo)) / (Math.Log10(hi) - Math.Log10(lo)))
                              Else
                                  f = If(hi = lo, 0, (r - lo) / (hi - lo))
                              End If
                              f = Math.Max(0, Math.Min(1, f))
                              Dim rad = angle * Math.PI / 180
                              Return New PointF(CSng(centre.X + Math.Sin(rad) * f * radius), CSng(centre.Y - Math.Cos(rad) * f * radius))
                          End Function
            Using grid As New Pen(area.AxisY.MajorGrid.LineColor) With {.DashStyle = DashOf(area.AxisY.MajorGrid.LineDashStyle)}
                For i = 1 To 4
                    Dim r = radius * i / 4
                    g.DrawEllipse(grid, centre.X - r, centre.Y - r, 2 * r, 2 * r)
                Next
                For a = 0 To 330 Step 30
                    g.DrawLine(grid, centre, toPoint(a, hi))
                Next
            End Using
            ' Custom labels of the X axis go round the circle in equal steps from the top.
            Dim labels = area.AxisX.CustomLabels
            For i = 0 To labels.Count - 1
                Dim rad = i * 2 * Math.PI / labels.Count
                Dim size = TextRenderer.MeasureText(labels(i).Text, Font)
                Dim at As New PointF(CSng(centre.X + Math.Sin(rad) * (radius + size.Width / 2 + 2)), CSng(centre.Y - Math.Cos(rad) * (radius + size.Height / 2 + 2)))
                TextRenderer.DrawText(g, labels(i).Text, Font, New Point(CInt(at.X - size.Width / 2), CInt(at.Y - size.Height / 2)), area.AxisX.LabelStyle.ForeColor)
            Next
            For Each s In area.AreaSeries().Where(Function(x) x.Enabled)
                Using pen As New Pen(If(s.Color.IsEmpty, Color.SteelBlue, s.Color), Math.Max(1, s.BorderWidth)) With {.DashStyle = DashOf(s.BorderDashStyle)}
                    Dim previous As PointF? = Nothing
                    For Each p In s.Points
                        If p.IsEmpty OrElse p.YValues.Length = 0 Then previous = Nothing : Continue For
                        Dim here = toPoint(p.XValue, p.YValues(0))
                        If previous.HasValue Then g.DrawLine(pen, previous.Value, here)
                        If s.MarkerStyle <> MarkerStyle.None OrElse p.MarkerStyle <> MarkerStyle.None Then DrawMarker(g, here, If(p.MarkerStyle <> MarkerStyle.None, p.MarkerStyle, s.MarkerStyle), Math.Max(s.MarkerSize, p.MarkerSize), PointColor(s, p))
                        previous = here
                    Next
                End Using
            Next
        End Sub

        Private Shared Sub DrawCursors(g As Graphics, area As ChartArea, plot As RectangleF)
            For Each pair In {Tuple.Create(area.CursorX, area.AxisX), Tuple.Create(area.CursorY, area.AxisY)}
                Dim c = pair.Item1, axis = pair.Item2
                Dim horizontal = axis.AxisName = AxisName.X
                If Not Double.IsNaN(c.SelectionStart) AndAlso Not Double.IsNaN(c.SelectionEnd) AndAlso c.SelectionStart <> c.SelectionEnd Then
                    Dim a = CSng(axis.ValueToPixelPosition(c.SelectionStart)), b = CSng(axis.ValueToPixelPosition(c.SelectionEnd))
                    Using br As New SolidBrush(Color.FromArgb(Math.Min(CInt(c.SelectionColor.A), 128), c.SelectionColor))
                        If horizontal Then g.FillRectangle(br, Math.Min(a, b), plot.Top, Math.Abs(b - a), plot.Height) Else g.FillRectangle(br, plot.Left, Math.Min(a, b), plot.Width, Math.Abs(b - a))
                    End Using
                End If
                If Not Double.IsNaN(c.Position) Then
                    Dim p = CSng(axis.ValueToPixelPosition(c.Position))
                    Using pen As New Pen(c.LineColor, Math.Max(1, c.LineWidth))
                        If horizontal Then g.DrawLine(pen, p, plot.Top, p, plot.Bottom) Else g.DrawLine(pen, plot.Left, p, plot.Right, p)
                    End Using
                End If
            Next
        End Sub

        Private Sub DrawScrollBar(g As Graphics, axis As Axis)
            Dim reset As RectangleF
            Dim bar = ScrollBarRectangle(axis, reset)
            Using back As New SolidBrush(axis.ScrollBar.BackColor), button As New SolidBrush(If(axis.ScrollBar.ButtonColor.A = 0, Color.LightGray, Color.FromArgb(255, axis.ScrollBar.ButtonColor))), line As New Pen(axis.ScrollBar.LineColor)
                g.FillRectangle(back, bar)
                g.DrawRectangle(line, bar.X, bar.Y, bar.Width - 1, bar.Height - 1)
                Dim thumb = ThumbRectangle(axis)
                g.FillRectangle(button, thumb)
                g.DrawRectangle(line, thumb.X, thumb.Y, thumb.Width - 1, thumb.Height - 1)
                If Not reset.IsEmpty Then
                    g.FillRectangle(button, reset)
                    g.DrawRectangle(line, reset.X, reset.Y, reset.Width - 1, reset.Height - 1)
                    Dim c As New PointF(reset.X + reset.Width / 2, reset.Y + reset.Height / 2)
                    g.DrawEllipse(line, c.X - reset.Width / 4, c.Y - reset.Height / 4, reset.Width / 2, reset.Height / 2)
                End If
            End Using
        End Sub

        Private Sub DrawLegend(g As Graphics)
            If Legends.Count = 0 Then Return
            ' Only the first legend is drawn, always at the top right with every enabled series
            ' that is visible in the legend; MS Chart draws each enabled legend where its docking
            ' puts it, listing the series assigned to that legend.
            Dim legend = Legends(0)
            If Not legend.Enabled Then Return
            Dim items = Series.Where(Function(s) s.Enabled AndAlso s.IsVisibleInLegend).ToList
            If items.Count = 0 Then Return
            Dim font = If(legend.Font, Me.Font)
            Dim lineHeight = font.Height + 2
            Dim width = items.Max(Function(s) TextRenderer.MeasureText(If(s.LegendText <> "", s.LegendText, s.Name), font).Width) + 24
            Dim box As New Rectangle(Math.Max(0, Me.Width - width - 4), 4, width, lineHeight * items.Count + 4)
            Using br As New SolidBrush(If(legend.BackColor.IsEmpty, BackColor, legend.BackColor))
                g.FillRectangle(br, box)
            End Using
            For i = 0 To items.Count - 1
                Dim s = items(i)
                Using br As New SolidBrush(If(s.Color.IsEmpty, Color.SteelBlue, s.Color))
                    g.FillRectangle(br, box.X + 4, box.Y + 4 + i * lineHeight + lineHeight \ 4, 12, lineHeight \ 2)
                End Using
                TextRenderer.DrawText(g, If(s.LegendText <> "", s.LegendText, s.Name), font, New Point(box.X + 20, box.Y + 2 + i * lineHeight), ForeColor)
            Next
        End Sub
#End Region

    End Class

End Namespace
