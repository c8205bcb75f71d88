' Stand-in for MS Chart: an axis keeps the range that is set (NaN = automatic, taken from the
' data), its zoom view, and converts between values and pixels of the plot that Chart lays out.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Axis
        Friend ReadOnly Area As ChartArea

        Friend Sub New(area As ChartArea, name As AxisName)
            Me.Area = area
            AxisName = name
            ScaleView = New AxisScaleView(Me)
            ScrollBar = New AxisScrollBar(Me)
        End Sub

        Public ReadOnly Property AxisName As AxisName
        Public ReadOnly Property ScaleView As AxisScaleView
        Public ReadOnly Property ScrollBar As AxisScrollBar
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        ''' <summary>
        ''' The stub chart draws no tick marks from MajorTickMark or MinorTickMark and no minor
        ''' grid, unlike MS Chart, whose major tick marks are drawn by default.
        ''' </summary>
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}
        Public ReadOnly Property StripLines As New StripLinesCollection
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection

        Private _Minimum As Double = Double.NaN
        Private _Maximum As Double = Double.NaN
        Public Property Minimum As Double
            Get
                Return _Minimum
            End Get
            Set(value As Double)
                _Minimum = value
                Area.Owner?.Invalidate()
            End Set
        End Property
        Public Property Maximum As Double
            Get
                Return _Maximum
            End Get
            Set(value As Double)
                _Maximum = value
                Area.Owner?.Invalidate()
            End Set
        End Property
        Public Property Interval As Double = Double.NaN
        Public Property IntervalOffset As Double
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public Property IsLogarithmic As Boolean
        Public Property IsMarginVisible As Boolean = True
        Public Property IsStartedFromZero As Boolean = True
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property Crossing As Double = Double.NaN
        ''' <summary>
        ''' Title is kept but never drawn by the stub chart, unlike MS Chart, which draws an axis
        ''' title beside the axis labels.
        ''' </summary>
        Public Property Title As String = ""

        Private ReadOnly Property IsHorizontal As Boolean
            Get
                Return AxisName = AxisName.X OrElse AxisName = AxisName.X2
            End Get
        End Property

        ''' <summary>The series drawn against this axis.</summary>
        Friend Function BoundSeries() As IEnumerable(Of Series)
            Dim wanted = If(AxisName = AxisName.X OrElse AxisName = AxisName.Y, AxisType.Primary, AxisType.Secondary)
            If IsHorizontal Then Return Area.AreaSeries().Where(Function(s) s.Enabled AndAlso s.XAxisType = wanted)
            Return Area.AreaSeries().Where(Function(s) s.Enabled AndAlso s.YAxisType = wanted)
        End Function

        ''' <summary>Y values of a point as drawn: an empty point counts as 0 where EmptyPointValue is Zero.</summary>
        Friend Shared Function DrawnValues(s As Series, p As DataPoint) As Double()
            If p.IsEmpty Then
                Return If(String.Equals(s("EmptyPointValue"), "Zero", StringComparison.OrdinalIgnoreCase), {0.0}, New Double() {})
            End If
            Return p.YValues
        End Function

        ''' <summary>The data range held while the chart paints (each pixel position would scan every point again).</summary>
        Private Held As Double()
        Friend Sub Hold(keep As Boolean)
            Held = Nothing
            If keep Then Held = DataRange()
        End Sub

        Private Function DataRange() As Double()
            If Held IsNot Nothing Then Return Held
            Dim values As New List(Of Double)
            Dim indexedMargin = False
            For Each s In BoundSeries()
                Dim polar = s.ChartType = SeriesChartType.Polar OrElse s.ChartType = SeriesChartType.Radar
                For Each p In s.Points
                    If IsHorizontal Then
                        values.Add(p.XValue)
                        indexedMargin = indexedMargin OrElse p.IsIndexed
                    Else
                        values.AddRange(DrawnValues(s, p).Where(Function(v) Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v)))
                        If polar Then values.Add(0)
                    End If
                Next
            Next
            If values.Count = 0 Then Return {0.0, If(IsHorizontal, 1.0, 100.0)}
            Dim lo = values.Min, hi = values.Max
            If IsHorizontal Then
                If indexedMargin AndAlso IsMarginVisible Then lo -= 1 : hi += 1
                If lo = hi Then lo -= 1 : hi += 1
                Return {lo, hi}
            End If
            If IsLogarithmic Then
                Dim positive = values.Where(Function(v) v > 0).ToList
                If positive.Count = 0 Then Return {1.0, 10.0}
                lo = Math.Pow(10, Math.Floor(Math.Log10(positive.Min)))
                hi = Math.Pow(10, Math.Ceiling(Math.Log10(positive.Max)))
                If lo = hi Then hi = lo * 10
                Return {lo, hi}
            End If
            If IsStartedFromZero Then lo = Math.Min(0, lo) : hi = Math.Max(0, hi)
            If lo = hi Then hi = lo + 1
            Dim stepSize = NiceStep((hi - lo) / 5)
            Dim niceLo = Math.Floor(lo / stepSize) * stepSize, niceHi = Math.Ceiling(hi / stepSize) * stepSize
            If niceHi = niceLo Then niceHi += stepSize
            Return {niceLo, niceHi}
        End Function

        ''' <summary>1, 2 or 5 times a power of ten, at least the given size.</summary>
        Friend Shared Function NiceStep(rough As Double) As Double
            If rough <= 0 OrElse Double.IsNaN(rough) OrElse Double.IsInfinity(rough) Then Return 1
            Dim power = Math.Pow(10, Math.Floor(Math.Log10(rough)))
            For Each m In {1.0, 2.0, 5.0, 10.0}
                If m * power >= rough * 0.999999 Then Return m * power
            Next
            Return 10 * power
        End Function

        ''' <summary>The minimum in force: the one that is set, else the one the data gives.</summary>
        Friend ReadOnly Property ActualMinimum As Double
            Get
                If Not Double.IsNaN(_Minimum) Then Return _Minimum
                Dim range = DataRange()
                Return If(Not Double.IsNaN(_Maximum) AndAlso range(0) >= _Maximum, _Maximum - 1, range(0))
            End Get
        End Property

        Friend ReadOnly Property ActualMaximum As Double
            Get
                If Not Double.IsNaN(_Maximum) Then Return _Maximum
                Dim range = DataRange()
                Return If(Not Double.IsNaN(_Minimum) AndAlso range(1) <= _Minimum, _Minimum + 1, range(1))
            End Get
        End Property

        ''' <summary>The step between labels and grid lines in the visible range.</summary>
        Friend ReadOnly Property ActualInterval As Double
            Get
                If Not Double.IsNaN(Interval) AndAlso Interval > 0 Then Return Interval
                Return NiceStep((ScaleView.ViewMaximum - ScaleView.ViewMinimum) / 5)
            End Get
        End Property

        Private Function Scaled(v As Double) As Double
            ' Logarithms here are always base 10, unlike MS Chart, where the base comes from the
            ' axis's LogarithmBase property.
            If IsLogarithmic Then Return If(v > 0, Math.Log10(v), Double.NegativeInfinity)
            Return v
        End Function

        Public Function ValueToPixelPosition(axisValue As Double) As Double
            Dim plot = Area.Owner.PlotRectangle(Area)
            Dim lo = Scaled(ScaleView.ViewMinimum), hi = Scaled(ScaleView.ViewMaximum)
            Dim frac = If(hi = lo, 0, (Scaled(axisValue) - lo) / (hi - lo))
            If IsHorizontal Then Return plot.Left + frac * plot.Width
            Return plot.Bottom - frac * plot.Height
        End Function

        Public Function PixelPositionToValue(position As Double) As Double
            Dim plot = Area.Owner.PlotRectangle(Area)
            Dim lo = Scaled(ScaleView.ViewMinimum), hi = Scaled(ScaleView.ViewMaximum)
            Dim frac As Double
            If IsHorizontal Then
                frac = If(plot.Width = 0, 0, (position - plot.Left) / plot.Width)
            Else
                frac = If(plot.Height = 0, 0, (plot.Bottom - position) / plot.Height)
            End If
            Dim v = lo + frac * (hi - lo)
            Return If(IsLogarithmic, Math.Pow(10, v), v)
        End Function
    End Class

End Namespace
