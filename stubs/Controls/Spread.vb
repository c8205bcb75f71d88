' Stand-in for FarPoint Spread (FarPoint.Win.Spread, .Model, .CellType): a sheet model of cell texts,
' columns (label, width, visibility, tag, alignment), active cell and selections, shown by the
' FpSpread control through a read-only virtual DataGridView (header row, frozen columns, row
' selection). Only the members ZalroTra uses.
Imports System.ComponentModel

Namespace FarPoint.Win
    ' Imported by ZalroTra; no member of its own is used.
    Friend Module WinNamespace
    End Module
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    ''' <summary>A block of cells; -1 for Row or Column means the whole column or row.</summary>
    Public Class CellRange
        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Class TextCellType
    End Class

    Public Class EnhancedColumnHeaderRenderer
        Public Property SelectedActiveBackgroundColor As Color
        Public Property SelectedBackgroundColor As Color
        Public Property SelectedGridLineColor As Color
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits EnhancedColumnHeaderRenderer
    End Class
End Namespace

Namespace FarPoint.Win.Spread

    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum
    Public Enum SplitBoxPolicy
        Always
        AsNeeded
        Never
    End Enum
    Public Enum HeaderAutoText
        Blank
        Numbers
        Letters
    End Enum
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum
    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum
    <Flags>
    Public Enum SelectionStyles
        None = 0
        SelectionColors = 1
        SelectionRenderer = 2
        Both = 3
    End Enum
    Public Enum VerticalPosition
        Top
        Center
        Bottom
        Nearest
    End Enum

    Public Class StyleInfo
        Public Property Renderer As Object
    End Class

    Public Class Cell
        Private ReadOnly Sheet As SheetView
        Private ReadOnly RowIndex, ColumnIndex As Integer
        Friend Sub New(sheet As SheetView, row As Integer, column As Integer)
            Me.Sheet = sheet : RowIndex = row : ColumnIndex = column
        End Sub
        Public Property Locked As Boolean
        ''' <summary>The text shown in the cell.</summary>
        Public Property Text As String
            Get
                Return Sheet.GetText(RowIndex, ColumnIndex)
            End Get
            Set(value As String)
                Sheet.SetText(RowIndex, ColumnIndex, value)
            End Set
        End Property
    End Class

    Public Class Cells
        Private ReadOnly Sheet As SheetView
        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return New Cell(Sheet, row, column)
        End Function
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Sheet, row, column)
            End Get
        End Property
    End Class

    Public Class Column
        Friend Owner As SheetView
        Private _Label As String = ""
        Private _Width As Single = 60
        Private _Visible As Boolean = True
        Public Property CellType As Object
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        Public Property Resizable As Boolean = True
        Public Property Tag As Object
        Public Property Label As String
            Get
                Return _Label
            End Get
            Set(value As String)
                _Label = value
                Owner?.Changed()
            End Set
        End Property
        Public Property Width As Single
            Get
                Return _Width
            End Get
            Set(value As Single)
                _Width = value
                Owner?.Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Owner?.Changed()
            End Set
        End Property
    End Class

    Public Class Columns
        Private ReadOnly Sheet As SheetView
        Private ReadOnly Items As New List(Of Column)
        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub
        Public ReadOnly Property [Default] As New Column
        ''' <summary>Any index is accepted: columns are made as they are asked for.</summary>
        Public Function [Get](index As Integer) As Column
            Do While Items.Count <= index
                Items.Add(New Column With {.Owner = Sheet})
            Loop
            Return Items(index)
        End Function
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return [Get](index)
            End Get
        End Property
    End Class

    Public Class Row
        Public Property Height As Single = 20
        Public Property Resizable As Boolean = True
        Friend Font As Font = Control.DefaultFont
        Public Function GetPreferredHeight() As Single
            Return Font.Height + 6
        End Function
    End Class

    Public Class Rows
        Private ReadOnly Items As New List(Of Row)
        Public ReadOnly Property [Default] As New Row
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Do While Items.Count <= index
                    Items.Add(New Row)
                Loop
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class ColumnHeader
        Friend Sub New(columns As Columns)
            Me.Columns = columns
        End Sub
        Public Property AutoText As HeaderAutoText = HeaderAutoText.Letters
        Public ReadOnly Property Rows As New Rows
        ''' <summary>The sheet's own columns: a header label is the column's label.</summary>
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class RowHeader
        Public Property AutoText As HeaderAutoText = HeaderAutoText.Numbers
        Public ReadOnly Property Rows As New Rows
        Public ReadOnly Property Columns As New Columns(Nothing)
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class SheetView
        Implements ISupportInitialize

        Private Texts As New Dictionary(Of (Integer, Integer), String)
        Private ReadOnly Selections As New List(Of Model.CellRange)
        Private _RowCount As Integer
        Private _ColumnCount As Integer = 4
        Private Initializing As Boolean
        Friend Event SheetChanged()

        Public Sub New()
            Columns = New Columns(Me)
            Cells = New Cells(Me)
            ColumnHeader = New ColumnHeader(Columns)
        End Sub

        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Rows As New Rows
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As New RowHeader
        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property SelectionBackColor As Color = SystemColors.Highlight
        Public Property SelectionForeColor As Color = SystemColors.HighlightText
        Public Property SelectionStyle As SelectionStyles
        Public Property GrayAreaBackColor As Color = SystemColors.ControlDark
        Public Property OperationMode As OperationMode
        Public Property FrozenColumnCount As Integer
        Public ReadOnly Property ActiveRowIndex As Integer = -1
        Public ReadOnly Property ActiveColumnIndex As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            Changed()
        End Sub

        Friend Sub Changed()
            If Not Initializing Then RaiseEvent SheetChanged()
        End Sub

        ''' <summary>Empties the sheet.</summary>
        Public Sub Reset()
            ' Columns and their settings, ColumnCount, the active column and the rows' settings
            ' all survive this reset, whereas Spread's Reset returns the whole sheet to its
            ' default state.
            Texts.Clear()
            Selections.Clear()
            _RowCount = 0
            _ActiveRowIndex = -1
            Changed()
        End Sub

        Public Property RowCount As Integer
            Get
                Return _RowCount
            End Get
            Set(value As Integer)
                _RowCount = value
                Texts = Texts.Where(Function(kv) kv.Key.Item1 < value).ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _ColumnCount
            End Get
            Set(value As Integer)
                _ColumnCount = value
                Changed()
            End Set
        End Property

        Friend Function GetText(row As Integer, column As Integer) As String
            Dim text As String = Nothing
            Return If(Texts.TryGetValue((row, column), text), text, "")
        End Function

        Friend Sub SetText(row As Integer, column As Integer, value As String)
            Texts((row, column)) = value
            Changed()
        End Sub

        ''' <summary>Writes a block of texts with its top left cell at (row, column).</summary>
        Public Sub SetArray(row As Integer, column As Integer, value As Object(,))
            For r = 0 To value.GetLength(0) - 1
                For c = 0 To value.GetLength(1) - 1
                    Texts((row + r, column + c)) = Convert.ToString(value(r, c))
                Next
            Next
            Changed()
        End Sub

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return If(_ActiveRowIndex < 0, Nothing, New Cell(Me, _ActiveRowIndex, _ActiveColumnIndex))
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            _ActiveRowIndex = row
            _ActiveColumnIndex = column
            Changed()
        End Sub

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Selections.Add(New Model.CellRange(row, column, rowCount, columnCount))
            Changed()
        End Sub

        Public Sub ClearSelection()
            Selections.Clear()
            Changed()
        End Sub

        ''' <summary>The selection at that index, or Nothing.</summary>
        Public Function GetSelection(index As Integer) As Model.CellRange
            Return If(index < Selections.Count, Selections(index), Nothing)
        End Function

        Friend ReadOnly Property SelectionCount As Integer
            Get
                Return Selections.Count
            End Get
        End Property
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly Owner As FpSpread
        Friend Sub New(owner As FpSpread)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            AddHandler item.SheetChanged, AddressOf Owner.Sync
            Owner.Sync()
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' The grid is always read-only, selects whole rows and hides row headers, whatever
        ''' OperationMode, SelectionStyle, SelectionBackColor or GrayAreaBackColor the sheet sets.
        ''' In Spread those properties change how the sheet is edited, selected and painted, and it
        ''' shows row headers by default.
        ''' </summary>
        Private ReadOnly View As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False,
            .BackgroundColor = SystemColors.ControlDark}
        Private Syncing As Boolean

        Public ReadOnly Property Sheets As SheetViewCollection
        Public Property AllowUserZoom As Boolean = True
        Public Property AutoClipboard As Boolean = True
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            Controls.Add(View)
            AddHandler View.CellValueNeeded, Sub(s, e) e.Value = If(Sheets.Count = 0, "", Sheets(0).GetText(e.RowIndex, e.ColumnIndex))
            AddHandler View.CellMouseUp, AddressOf ViewSelectionChanged
            AddHandler View.KeyUp, AddressOf ViewSelectionChanged
            AddHandler View.HandleCreated, Sub(s, e) BeginInvoke(New MethodInvoker(AddressOf Sync))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Sync()
        End Sub

        ''' <summary>Shows the sheet: columns, rows, active cell and selection.</summary>
        Friend Sub Sync()
            If Sheets.Count = 0 OrElse Syncing Then Return
            Syncing = True
            Try
                ' Only the first sheet is ever shown or updated here, unlike Spread, which shows
                ' whichever sheet is active.
                Dim sheet = Sheets(0)
                If View.ColumnCount <> sheet.ColumnCount Then View.ColumnCount = sheet.ColumnCount
                For c = 0 To sheet.ColumnCount - 1
                    Dim col = sheet.Columns(c)
                    With View.Columns(c)
                        ' The header shows only the column's label and ignores AutoText, so an
                        ' unlabelled column has an empty header in this stub, while Spread fills
                        ' it with letters or numbers.
                        .HeaderText = col.Label
                        .Width = Math.Max(2, CInt(col.Width))
                        .Visible = col.Visible
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .Frozen = c < sheet.FrozenColumnCount
                        ' Only Right alignment is honoured, and Center shows left-aligned, unlike
                        ' Spread. The column's Font, VerticalAlignment and CellType are not
                        ' applied at all.
                        .DefaultCellStyle.Alignment = If(col.HorizontalAlignment = CellHorizontalAlignment.Right, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
                    End With
                Next
                ' Row heights set through Rows are never applied, so every row keeps the grid's
                ' own height, unlike Spread.
                If View.RowCount <> sheet.RowCount Then View.RowCount = sheet.RowCount
                View.ClearSelection()
                For i = 0 To sheet.SelectionCount - 1
                    Dim range = sheet.GetSelection(i)
                    For r = Math.Max(0, range.Row) To Math.Min(View.RowCount - 1, If(range.Row < 0, View.RowCount - 1, range.Row + range.RowCount - 1))
                        View.Rows(r).Selected = True
                    Next
                Next
                View.Invalidate()
            Finally
                Syncing = False
            End Try
        End Sub

        ''' <summary>A row the user clicks or moves to becomes the sheet's active cell and selection.</summary>
        Private Sub ViewSelectionChanged(sender As Object, e As EventArgs)
            If Syncing OrElse Sheets.Count = 0 OrElse View.SelectedRows.Count = 0 Then Return
            Syncing = True
            Try
                Dim sheet = Sheets(0)
                Dim rows = View.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToList
                sheet.ClearSelection()
                sheet.AddSelection(rows.Min, 0, rows.Max - rows.Min + 1, sheet.ColumnCount)
                sheet.SetActiveCell(rows.Min, sheet.ActiveColumnIndex)
            Finally
                Syncing = False
            End Try
        End Sub

        ''' <summary>Scrolls so that the row is in view.</summary>
        Public Sub ShowRow(rowViewportIndex As Integer, row As Integer, position As VerticalPosition)
            ' rowViewportIndex and position are ignored, and the row is always scrolled to the top
            ' of the view, where Spread places it as the position asks.
            If row >= 0 AndAlso row < View.RowCount Then
                Try
                    View.FirstDisplayedScrollingRowIndex = row
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub
    End Class

End Namespace
