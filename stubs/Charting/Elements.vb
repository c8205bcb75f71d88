' Stand-in for MS Chart (System.Windows.Forms.DataVisualization.Charting): the chart elements,
' their collections and enums, with only the members that CyteVik and ZalroTra use. The values
' that are set are kept; the axis range, zoom and pixel arithmetic live in Axis and Chart.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        FastPoint
        Bubble
        Line
        Spline
        StepLine
        FastLine
        Bar
        StackedBar
        StackedBar100
        Column
        StackedColumn
        StackedColumn100
        Area
        SplineArea
        StackedArea
        StackedArea100
        Pie
        Doughnut
        Stock
        Candlestick
        Range
        SplineRange
        RangeBar
        RangeColumn
        Radar
        Polar
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Diamond
        Triangle
        Cross
        Star4
        Star5
        Star6
        Star10
    End Enum

    Public Enum AxisName
        X
        Y
        X2
        Y2
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        StaggeredLabels = 4
        LabelsAngleStep30 = 8
        LabelsAngleStep45 = 16
        LabelsAngleStep90 = 32
        WordWrap = 64
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum LabelMarkStyle
        None
        SideMark
        LineSideMark
        Box
    End Enum

    <Flags>
    Public Enum ScrollBarButtonStyles
        None = 0
        SmallScroll = 1
        ResetZoom = 2
        All = 3
    End Enum

    Public Enum ScrollBarButtonType
        ThumbTracker
        SmallDecrement
        SmallIncrement
        LargeDecrement
        LargeIncrement
        ZoomReset
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum ChartHatchStyle
        None
        ZigZag
    End Enum

    Public Enum TextAntiAliasingQuality
        Normal
        High
        SystemDefault
    End Enum

    ''' <summary>An element that a collection finds by name.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart
    End Class

    ''' <summary>
    ''' Elements by index or by name. An element added without a name gets a unique one, and each
    ''' change redraws the chart.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly Prefix As String
        Friend ReadOnly Owner As Chart

        Friend Sub New(owner As Chart, prefix As String)
            Me.Owner = owner
            Me.Prefix = prefix
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found = FindByName(name)
                If found Is Nothing Then Throw New ArgumentException("No element named '" & name & "'.")
                Return found
            End Get
        End Property

        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(e) e.Name = name)
        End Function

        Public Function IndexOf(name As String) As Integer
            Dim found = FindByName(name)
            Return If(found Is Nothing, -1, MyBase.IndexOf(found))
        End Function

        ''' <summary>
        ''' A name already used by another element is accepted here without any check, unlike MS
        ''' Chart, which throws an ArgumentException when an element with a duplicate name is added.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If String.IsNullOrEmpty(item.Name) Then
                Dim n = Count + 1
                Do While FindByName(Prefix & n) IsNot Nothing
                    n += 1
                Loop
                item.Name = Prefix & n
            End If
            item.Owner = Owner
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            item.Owner = Owner
            MyBase.SetItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(owner As Chart)
            MyBase.New(owner, "ChartArea")
        End Sub
        Public Overloads Function Add(name As String) As ChartArea
            Dim area As New ChartArea With {.Name = name}
            Add(area)
            Return area
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(owner As Chart)
            MyBase.New(owner, "Series")
        End Sub
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
        ''' <summary>
        ''' The body is empty, so every change to a series between this call and ResumeUpdates still
        ''' redraws the chart at once, unlike MS Chart, which holds back redrawing until
        ''' ResumeUpdates.
        ''' </summary>
        Public Sub SuspendUpdates()
        End Sub
        Public Sub ResumeUpdates()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(owner As Chart)
            MyBase.New(owner, "Legend")
        End Sub
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)
        Friend Sub New(owner As Chart)
            MyBase.New(owner, "Title")
        End Sub
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>A position in percent of the element that holds it.</summary>
    Public Class ElementPosition
        Private _Auto As Boolean = True
        Private _X, _Y, _Width, _Height As Single
        Public Property Auto As Boolean
            Get
                Return _Auto
            End Get
            Set(value As Boolean)
                _Auto = value
            End Set
        End Property
        Public Property X As Single
            Get
                Return _X
            End Get
            Set(value As Single)
                _X = value : _Auto = False
            End Set
        End Property
        Public Property Y As Single
            Get
                Return _Y
            End Get
            Set(value As Single)
                _Y = value : _Auto = False
            End Set
        End Property
        Public Property Width As Single
            Get
                Return _Width
            End Get
            Set(value As Single)
                _Width = value : _Auto = False
            End Set
        End Property
        Public Property Height As Single
            Get
                Return _Height
            End Get
            Set(value As Single)
                _Height = value : _Auto = False
            End Set
        End Property
        ''' <summary>Keeps a computed automatic layout readable without turning Auto off.</summary>
        Friend Sub SetAuto(x As Single, y As Single, w As Single, h As Single)
            _X = x : _Y = y : _Width = w : _Height = h
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisX2 As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property CursorX As New ChartCursor(Me)
        Public ReadOnly Property CursorY As New ChartCursor(Me)
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
        Public ReadOnly Property Position As New ElementPosition
        Public Property BackColor As Color = Color.Empty
        Public Property Visible As Boolean = True

        Public Sub New()
            AxisX = New Axis(Me, AxisName.X)
            AxisY = New Axis(Me, AxisName.Y)
            ' The secondary X axis starts with Enabled set to False, unlike MS Chart, where all
            ' four axes default to Auto and appear when a series uses them; the secondary Y axis
            ' here keeps that Auto default.
            AxisX2 = New Axis(Me, AxisName.X2) With {.Enabled = AxisEnabled.False}
            AxisY2 = New Axis(Me, AxisName.Y2)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        Public ReadOnly Property Axes As Axis()
            Get
                Return {AxisX, AxisY, AxisX2, AxisY2}
            End Get
        End Property

        ''' <summary>The series drawn in this area: those naming it, or with no area named, the first area.</summary>
        Friend Function AreaSeries() As IEnumerable(Of Series)
            If Owner Is Nothing Then Return Enumerable.Empty(Of Series)()
            Dim isFirst = Owner.ChartAreas.Count > 0 AndAlso Owner.ChartAreas(0) Is Me
            Return Owner.Series.Where(Function(s) s.ChartArea = Name OrElse (isFirst AndAlso (String.IsNullOrEmpty(s.ChartArea) OrElse Owner.ChartAreas.FindByName(s.ChartArea) Is Nothing)))
        End Function
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double = Double.NaN
        Public Property LineColor As Color = Color.Gray
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Format As String = ""
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class StripLine
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property StripWidth As Double
        Public Property Text As String = ""
        Public Property TextAlignment As StringAlignment = StringAlignment.Far
    End Class

    Public Class StripLinesCollection
        Inherits Collection(Of StripLine)
    End Class

    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String = ""
        Public Property RowIndex As Integer
        Public Property LabelMark As LabelMarkStyle
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)
        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Return Add(fromPosition, toPosition, text, 0, LabelMarkStyle.None)
        End Function
        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String, rowIndex As Integer, markStyle As LabelMarkStyle) As CustomLabel
            Dim label As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text, .RowIndex = rowIndex, .LabelMark = markStyle}
            Add(label)
            Return label
        End Function
    End Class

    ''' <summary>The scroll bar of an axis: shown while the axis is zoomed.</summary>
    Public Class AxisScrollBar
        Private ReadOnly Axis As Axis
        Friend Sub New(axis As Axis)
            Me.Axis = axis
        End Sub
        Public Property Enabled As Boolean = True
        Public Property IsPositionedInside As Boolean = True
        Public Property Size As Double = 14
        Public Property ButtonStyle As ScrollBarButtonStyles = ScrollBarButtonStyles.All
        Public Property BackColor As Color = Color.White
        Public Property ButtonColor As Color = Color.LightGray
        Public Property LineColor As Color = Color.Black
        Public ReadOnly Property IsVisible As Boolean
            Get
                Return Enabled AndAlso Axis.Enabled <> AxisEnabled.False AndAlso Axis.ScaleView.IsZoomed
            End Get
        End Property
    End Class

    ''' <summary>The visible part of an axis. Size is NaN while the axis is not zoomed.</summary>
    Public Class AxisScaleView
        Private ReadOnly Axis As Axis
        Private ReadOnly History As New Stack(Of Double())
        Friend Sub New(axis As Axis)
            Me.Axis = axis
        End Sub
        Public Property Position As Double = Double.NaN
        Public Property Size As Double = Double.NaN
        Public Property Zoomable As Boolean = True
        Public Property SmallScrollSize As Double = Double.NaN
        Public Property SmallScrollMinSize As Double = 1

        Public ReadOnly Property IsZoomed As Boolean
            Get
                Return Not Double.IsNaN(Size) AndAlso Not Double.IsNaN(Position)
            End Get
        End Property

        Public Sub Zoom(viewStart As Double, viewEnd As Double)
            History.Push({Position, Size})
            Position = Math.Min(viewStart, viewEnd)
            Size = Math.Abs(viewEnd - viewStart)
            Axis.Area?.Owner?.Invalidate()
        End Sub

        Public Sub ZoomReset()
            ZoomReset(1)
        End Sub

        ''' <summary>Undoes that many zooms; 0 undoes all of them.</summary>
        Public Sub ZoomReset(numberOfViews As Integer)
            Dim last As Double() = {Double.NaN, Double.NaN}
            Dim n = If(numberOfViews <= 0, History.Count, Math.Min(numberOfViews, History.Count))
            For i = 1 To n
                last = History.Pop()
            Next
            If numberOfViews <= 0 OrElse n = 0 Then last = {Double.NaN, Double.NaN}
            Position = last(0)
            Size = last(1)
            Axis.Area?.Owner?.Invalidate()
        End Sub

        Public ReadOnly Property ViewMinimum As Double
            Get
                If IsZoomed Then Return Position
                Return Axis.ActualMinimum
            End Get
        End Property

        Public ReadOnly Property ViewMaximum As Double
            Get
                If IsZoomed Then Return Position + Size
                Return Axis.ActualMaximum
            End Get
        End Property

        ''' <summary>Moves the view, kept inside the axis range.</summary>
        Friend Sub Scroll(newPosition As Double)
            If Not IsZoomed Then Return
            Dim lo = Axis.ActualMinimum, hi = Axis.ActualMaximum
            Position = Math.Max(lo, Math.Min(newPosition, hi - Size))
            Axis.Area?.Owner?.Invalidate()
        End Sub
    End Class

    ''' <summary>The cursor of a chart area (MS Chart's Cursor; renamed so that it does not hide Forms.Cursor).</summary>
    Public Class ChartCursor
        Private ReadOnly Area As ChartArea
        Friend Sub New(area As ChartArea)
            Me.Area = area
        End Sub
        Private _Position As Double = Double.NaN
        Public Property Position As Double
            Get
                Return _Position
            End Get
            Set(value As Double)
                _Position = value
                Area.Owner?.Invalidate()
            End Set
        End Property
        Public Property SelectionStart As Double = Double.NaN
        Public Property SelectionEnd As Double = Double.NaN
        Public Property Interval As Double = 1
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property LineWidth As Integer = 1
        Public Property LineColor As Color = Color.Red
        Public Property SelectionColor As Color = Color.LightGray
        Public Sub SetSelectionPosition(selectionStart As Double, selectionEnd As Double)
            Me.SelectionStart = selectionStart
            Me.SelectionEnd = selectionEnd
            Area.Owner?.Invalidate()
        End Sub
    End Class

    ''' <summary>The look of a point or of the empty points of a series.</summary>
    Public Class DataPointCustomProperties
        Inherits ChartNamedElement
        Protected ReadOnly Props As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderWidth As Integer = 1
        Public Property ToolTip As String = ""
        Public Property AxisLabel As String = ""
        Public Property LegendText As String = ""

        Default Public Property Item(name As String) As String
            Get
                Dim v As String = Nothing
                Return If(Props.TryGetValue(name, v), v, Nothing)
            End Get
            Set(value As String)
                Props(name) = value
            End Set
        End Property

        Public Sub SetCustomProperty(name As String, value As String)
            Props(name) = value
        End Sub

        ''' <summary>"Name1 = value1, Name2 = value2".</summary>
        Public Property CustomProperties As String
            Get
                Return String.Join(", ", Props.Select(Function(p) p.Key & "=" & p.Value))
            End Get
            Set(value As String)
                Props.Clear()
                For Each pair In If(value, "").Split(","c)
                    Dim kv = pair.Split("="c)
                    If kv.Length = 2 Then Props(kv(0).Trim) = kv(1).Trim
                Next
            End Set
        End Property
    End Class

    Public Class DataPoint
        Inherits DataPointCustomProperties
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}
        Public Property IsEmpty As Boolean
        ''' <summary>True when the point was added by Y value only, so that it sits at its index.</summary>
        Friend IsIndexed As Boolean

        Public Sub New()
        End Sub

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub

        Public Sub SetValueY(ParamArray yValue As Object())
            YValues = yValue.Select(Function(v) CDbl(v)).ToArray
        End Sub

        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            Me.XValue = CDbl(xValue)
            SetValueY(yValue)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly Series As Series
        Friend Sub New(series As Series)
            Me.Series = series
        End Sub

        ''' <summary>
        ''' A point added by Y value only gets Count + 1 as its X value, so the first is 1, the
        ''' second is 2 and so on, unlike MS Chart, which leaves the X value at 0 and places indexed
        ''' points by their position.
        ''' </summary>
        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.XValue = Count + 1, .YValues = If(y.Length = 0, {0.0}, y), .IsIndexed = True}
            Add(p)
            Return p
        End Function

        Public Function AddY(ParamArray y As Object()) As Integer
            Add(y.Select(Function(v) CDbl(v)).ToArray)
            Return Count - 1
        End Function

        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint With {.XValue = CDbl(xValue), .YValues = yValue.Select(Function(v) CDbl(v)).ToArray}
            Add(p)
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Series.Owner?.Invalidate()
        End Sub

        ''' <summary>
        ''' Only insertion and clearing redraw here; removing or replacing a single point does not
        ''' redraw the chart, unlike MS Chart, where any change to the points collection redraws it.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Series.Owner?.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits DataPointCustomProperties
        Public ReadOnly Property Points As DataPointCollection
        Public ReadOnly Property EmptyPointStyle As New DataPointCustomProperties
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property YValuesPerPoint As Integer = 1
        Public Property Enabled As Boolean = True
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property YAxisType As AxisType = AxisType.Primary
        Public Property XAxisType As AxisType = AxisType.Primary
        Public Property IsVisibleInLegend As Boolean = True

        Public Sub New()
            Points = New DataPointCollection(Me)
            BorderWidth = 1
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property Docking As Docking = Docking.Right
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property Font As Font
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Visible As Boolean = True
        Public Property Docking As Docking = Docking.Top
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class ViewEventArgs
        Inherits EventArgs
        Public Sub New(axis As Axis, newPosition As Double, newSize As Double)
            Me.Axis = axis
            Me.NewPosition = newPosition
            Me.NewSize = newSize
        End Sub
        Public ReadOnly Property Axis As Axis
        Public ReadOnly Property ChartArea As ChartArea
            Get
                Return Axis.Area
            End Get
        End Property
        Public Property NewPosition As Double
        Public Property NewSize As Double
    End Class

    Public Class ScrollBarEventArgs
        Inherits EventArgs
        Public Sub New(axis As Axis, buttonType As ScrollBarButtonType, x As Integer, y As Integer)
            Me.Axis = axis
            Me.ButtonType = buttonType
            MousePositionX = x
            MousePositionY = y
        End Sub
        Public ReadOnly Property Axis As Axis
        Public ReadOnly Property ButtonType As ScrollBarButtonType
        Public ReadOnly Property MousePositionX As Integer
        Public ReadOnly Property MousePositionY As Integer
        Public Property IsHandled As Boolean
    End Class

End Namespace
