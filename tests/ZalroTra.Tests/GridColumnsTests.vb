Imports CyteVik

''' <summary>CyteVik's file list grid: size, date and colour cells, sorting and check boxes.</summary>
Public Class GridColumnsTests

    ''' <summary>Exposes the protected click so a test can click a cell as a user would.</summary>
    Private Class ClickableGrid
        Inherits Cst_DataGridView
        ''' <summary>
        ''' Raises the grid's cell click for the given column and row, as a mouse click on that cell
        ''' would.
        ''' </summary>
        Public Sub ClickCell(col As Integer, row As Integer)
            OnCellClick(New DataGridViewCellEventArgs(col, row))
        End Sub
        ''' <summary>Mono's Sort does not raise SortCompare, so the comparison is asked for directly.</summary>
        Public Function CompareCells(col As Integer, a As Object, b As Object) As Integer
            ' The row indexes 0 and 1 only fill the arguments. The grid's own comparison must set
            ' Handled, so any column it leaves to the default comparison fails the assertion.
            Dim e As New DataGridViewSortCompareEventArgs(Columns(col), a, b, 0, 1)
            OnSortCompare(e)
            Assert.True(e.Handled)
            Return e.SortResult
        End Function
    End Class

    Private Shared Function NewFileGrid() As ClickableGrid
        ' Without the new-row line, the grid holds only the added rows and SetAllCheck meets no
        ' extra row.
        Dim grid As New ClickableGrid With {.AllowUserToAddRows = False}
        ' The column order fixes the indexes used throughout: 0 check, 1 size, 2 date, 3 colour.
        grid.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Check"})
        grid.Columns.Add(New DataGridViewFileSizeColumn With {.Name = "Size"})
        grid.Columns.Add(New DataGridViewDateTimeColumn With {.Name = "Date"})
        grid.Columns.Add(New DataGridViewColorColumn With {.Name = "Color"})
        Dim form As New Form
        form.Controls.Add(grid)
        ' CreateControl creates the handles without showing the form, which is enough for
        ' formatted values, display rectangles and drawing.
        form.CreateControl()
        Return grid
    End Function

    <Fact>
    Public Sub SizeAndDateCellsShowKilobytesAndDates()
        Dim grid = NewFileGrid()
        Dim stamp As New DateTime(2024, 3, 5, 10, 20, 30)
        grid.Rows.Add(False, 1536L, stamp, "------")
        grid.Rows.Add(False, "100", DBNull.Value, "ff0000")
        grid.Rows.Add(False, 0L, "not a date", "")

        ' Sizes round up to whole kilobytes. 1536 bytes is 1.5 KB and shows as 2 KB; the text
        ' "100" is read as 100 bytes and shows as 1 KB; 0 stays 0 KB.
        Assert.Equal("2 KB", grid.Rows(0).Cells(1).FormattedValue)
        Assert.Equal("1 KB", grid.Rows(1).Cells(1).FormattedValue)
        Assert.Equal("0 KB", grid.Rows(2).Cells(1).FormattedValue)
        ' A DateTime shows through its own ToString, while DBNull and text that is not a date both
        ' show as empty.
        Assert.Equal(stamp.ToString, grid.Rows(0).Cells(2).FormattedValue)
        Assert.Equal("", grid.Rows(1).Cells(2).FormattedValue)
        Assert.Equal("", grid.Rows(2).Cells(2).FormattedValue)
    End Sub

    <Fact>
    Public Sub SizeAndDateColumnsSortByValueNotByText()
        Dim grid = NewFileGrid()
        ' Size compares by value, so 1536 sorts before 2000 and 900000 after it; dates compare by
        ' time.
        Assert.True(grid.CompareCells(1, 1536L, 2000L) < 0)
        Assert.True(grid.CompareCells(1, 900000L, 2000L) > 0)
        Assert.True(grid.CompareCells(2, #1/2/2024#, #1/10/2023#) > 0)
        ' Check boxes sort False before True. A value that is not a number against a number
        ' compares as equal, giving 0.
        Assert.True(grid.CompareCells(0, False, True) < 0)
        Assert.Equal(0, grid.CompareCells(1, "x", 5L))
    End Sub

    <Fact>
    Public Sub ColorCellDrawsACrossForADisabledColour()
        Dim grid = NewFileGrid()
        grid.Size = New Size(400, 100)
        ' "------" marks a disabled colour and "" a plain cell. All other cells match, so the two
        ' centres can differ only through the colour cell's drawing.
        grid.Rows.Add(False, 0L, Now, "------")
        grid.Rows.Add(False, 0L, Now, "")
        Dim cell = grid.GetCellDisplayRectangle(3, 0, False)
        Dim plain = grid.GetCellDisplayRectangle(3, 1, False)
        Using bmp As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Dim centre = bmp.GetPixel(cell.Left + cell.Width \ 2, cell.Top + cell.Height \ 2)
            Dim plainCentre = bmp.GetPixel(plain.Left + plain.Width \ 2, plain.Top + plain.Height \ 2)
            ' The diagonals of the cross meet in the middle of the cell.
            Assert.NotEqual(plainCentre.ToArgb, centre.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnsAcceptOnlyTheirOwnCellType()
        Dim column As New DataGridViewFileSizeColumn
        ' The size column's template setter takes only its own cell type. The exception message
        ' begins with that type's name and carries further text after it.
        Dim ex = Assert.Throws(Of InvalidCastException)(Sub() column.CellTemplate = New DataGridViewTextBoxCell)
        Assert.StartsWith("DataGridViewFileSizeCell", ex.Message)
        Assert.True(ex.Message.Length > "DataGridViewFileSizeCell".Length)
    End Sub

    <Fact>
    Public Sub ClickingARowTogglesItsCheckAndRaisesTheEvent()
        Dim grid = NewFileGrid()
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grid.Rows.Add(False, 1L, Now, "")
        grid.Rows.Add(False, 2L, Now, "")
        Dim raised As New List(Of Integer)
        AddHandler grid.ExEventCheckChanged, Sub(s, e, row) raised.Add(row)

        ' Before AutoCheck is turned off, a click on any cell of row 1 toggles its check and
        ' raises the event with the row index: first on, then off through the check column itself.
        ' With AutoCheck off, the click on row 0 changes nothing and raises nothing, so there are
        ' two events, both for row 1.
        grid.ClickCell(1, 1)
        Assert.True(CBool(grid.Rows(1).Cells(0).Value))
        grid.ClickCell(0, 1)
        Assert.False(CBool(grid.Rows(1).Cells(0).Value))
        grid.AutoCheck = False
        grid.ClickCell(1, 0)
        Assert.False(CBool(grid.Rows(0).Cells(0).Value))
        Assert.Equal({1, 1}, raised.ToArray)

        ' SetAllCheck sets the given column in every row, but only when it is a check box column;
        ' on the size column the value 1 stays.
        grid.SetAllCheck(0, True)
        Assert.True(grid.Rows.Cast(Of DataGridViewRow).All(Function(r) CBool(r.Cells(0).Value)))
        grid.SetAllCheck(1, True)
        Assert.Equal(1L, grid.Rows(0).Cells(1).Value)
    End Sub

End Class
