' Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid): a read-only grid control that keeps rows,
' columns, cell data, cell styles and custom merged ranges, and draws them, so that the screen and
' DrawToBitmap show the cells. Only the members ZalroTra uses.
Imports System.ComponentModel

Namespace C1.Win.C1FlexGrid

    Public Enum AllowDraggingEnum
        None
        Columns
        Rows
        Both
    End Enum
    Public Enum HighLightEnum
        Never
        Always
        WithFocus
    End Enum
    Public Enum AllowMergingEnum
        None
        Free
        Custom
    End Enum
    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum
    Public Enum BorderStyleEnum
        None
        Flat
        [Double]
        Raised
        Inset
        Groove
        Fillet
        Dotted
    End Enum
    Public Enum SelectionModeEnum
        [Default]
        Cell
        CellRange
        Row
        RowRange
        Column
        ColumnRange
        ListBox
    End Enum
    Public Enum FocusRectEnum
        None
        Light
        Heavy
        Solid
        Raised
        Inset
    End Enum
    Public Enum AllowResizingEnum
        None
        Columns
        Rows
        Both
    End Enum
    Public Enum AllowSortingEnum
        None
        [Default]
        SingleColumn
        MultiColumn
    End Enum

    Public Class CellBorder
        Public Property Color As Color = Color.DarkGray
        Public Property Style As BorderStyleEnum = BorderStyleEnum.Flat
    End Class

    Public Class CellStyle
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = Control.DefaultFont
        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public ReadOnly Property Border As New CellBorder
        Friend Function Copy() As CellStyle
            Dim c = DirectCast(MemberwiseClone(), CellStyle)
            c._Border = New CellBorder With {.Color = Border.Color, .Style = Border.Style}
            Return c
        End Function
    End Class

    Public Class CellStyleCollection
        Public ReadOnly Property Normal As New CellStyle
        Public ReadOnly Property Fixed As New CellStyle With {.BackColor = SystemColors.Control}
        Public ReadOnly Property Alternate As New CellStyle
    End Class

    ''' <summary>A block of cells; its Data and style go to every cell of it.</summary>
    Public Structure CellRange
        Friend Grid As C1FlexGrid
        Public r1, c1, r2, c2 As Integer

        Public Property Data As Object
            Get
                Return Grid.GetData(r1, c1)
            End Get
            Set(value As Object)
                For r = Math.Min(r1, r2) To Math.Max(r1, r2)
                    For c = Math.Min(c1, c2) To Math.Max(c1, c2)
                        Grid.SetData(r, c, value)
                    Next
                Next
            End Set
        End Property

        ''' <summary>A new style for the range, copied from the normal style.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Dim style = Grid.Styles.Normal.Copy()
                For r = Math.Min(r1, r2) To Math.Max(r1, r2)
                    For c = Math.Min(c1, c2) To Math.Max(c1, c2)
                        Grid.CellStyles((r, c)) = style
                    Next
                Next
                Grid.Invalidate()
                Return style
            End Get
        End Property

        Public ReadOnly Property Style As CellStyle
            Get
                Dim s As CellStyle = Nothing
                Return If(Grid.CellStyles.TryGetValue((r1, c1), s), s, Nothing)
            End Get
        End Property

        Friend Function Contains(r As Integer, c As Integer) As Boolean
            Return r >= Math.Min(r1, r2) AndAlso r <= Math.Max(r1, r2) AndAlso c >= Math.Min(c1, c2) AndAlso c <= Math.Max(c1, c2)
        End Function
    End Structure

    Public Class CellRangeCollection
        Inherits List(Of CellRange)
        Private ReadOnly Grid As C1FlexGrid
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        Public Shadows Sub Add(range As CellRange)
            MyBase.Add(range)
            Grid.Invalidate()
        End Sub
    End Class

    Public Class Row
        Private ReadOnly Grid As C1FlexGrid
        Friend ReadOnly Index As Integer
        Friend Sub New(grid As C1FlexGrid, index As Integer)
            Me.Grid = grid
            Me.Index = index
        End Sub
        Default Public Property Item(col As Integer) As Object
            Get
                Return Grid.GetData(Index, col)
            End Get
            Set(value As Object)
                Grid.SetData(Index, col, value)
            End Set
        End Property
        ''' <summary>-1 = the rows' default size.</summary>
        Public Property Height As Integer = -1
        Public Property HeightDisplay As Integer
            Get
                Return If(Height < 0, Grid.Rows.DefaultSize, Height)
            End Get
            Set(value As Integer)
                Height = value
            End Set
        End Property
    End Class

    Public Class Column
        Public Property Width As Integer = -1
        Friend DefaultWidth As Integer = 60
        Public Property WidthDisplay As Integer
            Get
                Return If(Width < 0, DefaultWidth, Width)
            End Get
            Set(value As Integer)
                Width = value
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly Grid As C1FlexGrid
        Private ReadOnly Items As New List(Of Row)
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        Public Property Fixed As Integer = 1
        Public Property DefaultSize As Integer = 18
        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                Do While Items.Count < value
                    Items.Add(New Row(Grid, Items.Count))
                Loop
                If Items.Count > value Then RemoveRange(value, Items.Count - value)
                Grid.Invalidate()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return Items(index)
            End Get
        End Property
        Public Function Add() As Row
            Count += 1
            Return Items.Last
        End Function
        Public Sub RemoveRange(index As Integer, count As Integer)
            Items.RemoveRange(index, count)
            Grid.RemoveRows(index, count)
            For i = 0 To Items.Count - 1
                Dim h = Items(i).Height
                Items(i) = New Row(Grid, i) With {.Height = h}
            Next
            Grid.Invalidate()
        End Sub
    End Class

    Public Class ColumnCollection
        Private ReadOnly Grid As C1FlexGrid
        Private ReadOnly Items As New List(Of Column)
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        Public Property Fixed As Integer = 1
        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                Do While Items.Count < value
                    Items.Add(New Column)
                Loop
                If Items.Count > value Then Items.RemoveRange(value, Items.Count - value)
                Grid.Invalidate()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly Data As New Dictionary(Of (Integer, Integer), Object)
        Friend ReadOnly CellStyles As New Dictionary(Of (Integer, Integer), CellStyle)

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property MergedRanges As CellRangeCollection
        Public ReadOnly Property Styles As New CellStyleCollection
        Public Property AllowMerging As AllowMergingEnum
        ''' <summary>
        ''' AllowDragging, AllowEditing, AllowResizing, AllowSorting, HighLight, FocusRect and
        ''' SelectionMode are only stored in this stub, which has no cell editor, selection,
        ''' highlight, focus rectangle, sorting, or mouse resizing and dragging, unlike C1FlexGrid,
        ''' which acts on these settings.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowEditing As Boolean = True
        Public Property AllowResizing As AllowResizingEnum
        Public Property AllowSorting As AllowSortingEnum
        Public Property HighLight As HighLightEnum
        Public Property FocusRect As FocusRectEnum
        Public Property SelectionMode As SelectionModeEnum
        ''' <summary>
        ''' ScrollBars is only stored here: the stub never scrolls and stops drawing at the
        ''' control's edge, unlike C1FlexGrid, which shows scroll bars when the cells are larger
        ''' than the control.
        ''' </summary>
        Public Property ScrollBars As ScrollBars = ScrollBars.Both

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            MergedRanges = New CellRangeCollection(Me)
            Rows.Count = 50
            Cols.Count = 10
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Friend Function GetData(r As Integer, c As Integer) As Object
            Dim v As Object = Nothing
            Return If(Data.TryGetValue((r, c), v), v, Nothing)
        End Function

        Friend Sub SetData(r As Integer, c As Integer, value As Object)
            Data((r, c)) = value
            Invalidate()
        End Sub

        Friend Sub RemoveRows(index As Integer, count As Integer)
            Dim moved = Data.Where(Function(kv) kv.Key.Item1 >= index).ToList
            Dim styled = CellStyles.Where(Function(kv) kv.Key.Item1 >= index).ToList
            For Each kv In moved
                Data.Remove(kv.Key)
            Next
            For Each kv In styled
                CellStyles.Remove(kv.Key)
            Next
            For Each kv In moved.Where(Function(x) x.Key.Item1 >= index + count)
                Data((kv.Key.Item1 - count, kv.Key.Item2)) = kv.Value
            Next
            For Each kv In styled.Where(Function(x) x.Key.Item1 >= index + count)
                CellStyles((kv.Key.Item1 - count, kv.Key.Item2)) = kv.Value
            Next
        End Sub

        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return GetCellRange(row, col, row, col)
        End Function

        Public Function GetCellRange(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As CellRange
            Return New CellRange With {.Grid = Me, .r1 = r1, .c1 = c1, .r2 = r2, .c2 = c2}
        End Function

        Private Function StyleOf(r As Integer, c As Integer) As CellStyle
            Dim s As CellStyle = Nothing
            If CellStyles.TryGetValue((r, c), s) Then Return s
            If r < Rows.Fixed OrElse c < Cols.Fixed Then Return Styles.Fixed
            Return Styles.Normal
        End Function

        Private Function Edges(count As Integer, size As Func(Of Integer, Integer)) As Integer()
            Dim at(count) As Integer
            For i = 0 To count - 1
                at(i + 1) = at(i) + size(i)
            Next
            Return at
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim ys = Edges(Rows.Count, Function(i) Rows(i).HeightDisplay)
            Dim xs = Edges(Cols.Count, Function(i) Cols(i).WidthDisplay)
            Dim drawn As New HashSet(Of (Integer, Integer))
            For r = 0 To Rows.Count - 1
                If ys(r) > Height Then Exit For
                For c = 0 To Cols.Count - 1
                    If drawn.Contains((r, c)) OrElse xs(c) > Width Then Continue For
                    Dim r2 = r, c2 = c
                    ' This stub treats Free like Custom and merges only the ranges in
                    ' MergedRanges. In C1FlexGrid, Free merges neighbouring cells that hold equal
                    ' values, and MergedRanges applies only to Custom.
                    If AllowMerging <> AllowMergingEnum.None Then
                        For Each m In MergedRanges
                            If m.Contains(r, c) Then
                                r2 = Math.Min(Math.Max(m.r1, m.r2), Rows.Count - 1) : c2 = Math.Min(Math.Max(m.c1, m.c2), Cols.Count - 1)
                                Exit For
                            End If
                        Next
                    End If
                    For rr = r To r2
                        For cc = c To c2
                            drawn.Add((rr, cc))
                        Next
                    Next
                    DrawCell(g, r, c, New Rectangle(xs(c), ys(r), xs(c2 + 1) - xs(c), ys(r2 + 1) - ys(r)))
                Next
            Next
        End Sub

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, bounds As Rectangle)
            Dim style = StyleOf(r, c)
            Dim back = style.BackColor
            If back.IsEmpty AndAlso r >= Rows.Fixed AndAlso (r - Rows.Fixed) Mod 2 = 1 Then back = Styles.Alternate.BackColor
            If Not back.IsEmpty Then
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, bounds)
                End Using
            End If
            Using p As New Pen(style.Border.Color) With {.DashStyle = If(style.Border.Style = BorderStyleEnum.Dotted, Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.Solid)}
                g.DrawRectangle(p, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            End Using
            Dim value = GetData(r, c)
            If value Is Nothing Then Return
            ' In this stub every text is centred vertically, so the Top and Bottom alignments act
            ' like Center. C1FlexGrid places such text at the top or bottom of the cell.
            Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak
            Select Case style.TextAlign
                Case TextAlignEnum.CenterTop, TextAlignEnum.CenterCenter, TextAlignEnum.CenterBottom : flags = flags Or TextFormatFlags.HorizontalCenter
                Case TextAlignEnum.RightTop, TextAlignEnum.RightCenter, TextAlignEnum.RightBottom : flags = flags Or TextFormatFlags.Right
                Case TextAlignEnum.GeneralTop, TextAlignEnum.GeneralCenter, TextAlignEnum.GeneralBottom
                    If TypeOf value Is Double OrElse TypeOf value Is Integer OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then flags = flags Or TextFormatFlags.Right
            End Select
            TextRenderer.DrawText(g, Convert.ToString(value), style.Font, bounds, style.ForeColor, flags)
        End Sub
    End Class

End Namespace
