Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting
Imports CyteVik

''' <summary>
''' CyteVik's trend graph cell as a viewer hosts it: on an MDI child of the power (Mdi_FSVWMAIN) or
''' harmonic (Mdi_FSHMMAIN) frame, with its sub-windows.
''' </summary>
Public Class GraphCellTests
    Implements IDisposable

    ''' <summary>
    ''' Frame and Child are built once per instance: HostCell makes Child an MDI child of Frame and
    ''' puts the cell on it, and Dispose releases Frame when the test ends.
    ''' </summary>
    Private ReadOnly Frame As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
    Private ReadOnly Child As New Form With {.Size = New Size(800, 400)}

    ''' <summary>
    ''' Frame.Name is set before anything is shown, to the name of the viewer frame that hosts the
    ''' cell in the program (Mdi_FSVWMAIN or Mdi_FSHMMAIN); the data and display map go in only
    ''' after the cell sits on a shown MDI child.
    ''' </summary>
    Private Function HostCell(frameName As String, subCategory As String, ParamArray columns As String()) As Usc_GraphCell
        Frame.Name = frameName
        Child.MdiParent = Frame
        Dim cell As New Usc_GraphCell With {.Name = "Usc_Graph_Cell", .Dock = DockStyle.Fill}
        Child.Controls.Add(cell)
        Frame.Show()
        Child.Show()

        Dim table As New DataTable("T")
        For Each c In columns
            table.Columns.Add(c)
        Next
        ' Gives 120 rows where column k of row i holds 100*(k+1)+i as text. With two columns, row
        ' 29 holds 129 and 229, the numbers the cursor checks look for.
        For i = 0 To 119
            table.Rows.Add(columns.Select(Function(c, k) CObj((100 * (k + 1) + i).ToString)).ToArray)
        Next
        ' Marks every column, the category code and the sub-category code "True". When subCategory
        ' is also a column name, the indexer overwrites that entry instead of adding a duplicate
        ' key.
        Dim display = columns.ToDictionary(Function(c) c, Function(c) "True")
        display("CATE") = "True"
        display(subCategory) = "True"
        cell.CategoryCode = "CATE"
        cell.SubCategoryCode = subCategory
        cell.SubCategoryName = subCategory
        cell.Unit = "V"
        cell.GraphType = Mod_MCALKEWC.GraphType.LINE.ToString
        ' Index 0 here is the same index AddGraphSeries gets, and the drawn series carry the
        ' matching "S0_" prefix, as in "S0_V1".
        cell.SetGraphData(0, table)
        cell.SetDicGraphDisplay(0, display)
        Return cell
    End Function

    ''' <summary>A voltage cell of the power viewer with one series per column, drawn.</summary>
    Private Function VoltageCell(ParamArray columns As String()) As Usc_GraphCell
        Dim cell = HostCell("Mdi_FSVWMAIN", "SCATE_V", columns)
        ' There are only two colours, so VoltageCell takes one or two columns. Colour i goes to
        ' column i, which makes V1 red, and the pixel scan relies on that.
        Dim colours = {Color.Red, Color.Blue}
        For i = 0 To columns.Length - 1
            cell.AddGraphSeries(columns(i), columns(i) & "[V]", colours(i), 0)
        Next
        cell.RefreshGraph(True)
        Return cell
    End Function

    ''' <summary>
    ''' Control's OnMouseMove, OnMouseDown, OnMouseUp and OnMouseClick are protected, so they are
    ''' found by name through reflection. The name must match a non-public instance method taking
    ''' exactly a MouseEventArgs; otherwise GetMethod yields Nothing and Invoke fails. CInt rounds
    ''' the coordinates to whole pixels.
    ''' </summary>
    Private Shared Sub Mouse(target As Control, what As String, x As Double, y As Double)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(x), CInt(y), 0)
        GetType(Control).GetMethod(what, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so each test starts
    ''' with fresh forms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Frame.Dispose()
    End Sub

    <Fact>
    Public Sub CellDrawsItsSeriesAndShowsTheValuesAtTheCursor()
        Dim cell = VoltageCell("V1", "V2")

        ' There is one point per row, so 120. A cursor of 30 shows row index 29, where V1 reads
        ' 129 and V2 reads 229. A cursor of 500 is held at 120, the row count.
        Assert.Equal(120, cell.Cht_Graph.Series("S0_V1").Points.Count)
        Assert.Equal("[1]V1", cell.Dgr_Legend.Rows(0).Cells(2).Value)
        cell.CursorPos = 30
        Assert.Contains("129", CStr(cell.Dgr_Legend.Rows(0).Cells(3).Value))
        Assert.Contains("229", CStr(cell.Dgr_Legend.Rows(1).Cells(3).Value))
        cell.CursorPos = 500
        Assert.Equal(120, cell.CursorPos)

        ' Red is V1's colour from VoltageCell. The exact ARGB match requires at least one pixel of
        ' the line in the pure colour.
        Using bmp As New Bitmap(cell.Cht_Graph.Width, cell.Cht_Graph.Height)
            cell.Cht_Graph.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
            Dim red = Enumerable.Range(0, bmp.Width).Any(Function(x) Enumerable.Range(0, bmp.Height).Any(Function(y) bmp.GetPixel(x, y).ToArgb = Color.Red.ToArgb))
            Assert.True(red)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingThePlotReportsThePointUnderTheMouse()
        Dim cell = VoltageCell("V1")
        Dim clicked As Integer = -1
        ' pos is the point position the chart click reports; the handler keeps it for the
        ' assertion.
        AddHandler cell.ExEventChartClick, Sub(p, pos) clicked = pos
        Dim axisX = cell.Cht_Graph.ChartAreas(0).AxisX
        ' The click's x is the pixel of X value 30 and its y is 50, inside the plot. A reported
        ' position of 30 shows that X values and point positions agree.
        Mouse(cell.Cht_Graph, "OnMouseClick", axisX.ValueToPixelPosition(30), 50)
        Assert.Equal(30, clicked)
    End Sub

    <Fact>
    Public Sub DraggingOnTheScaleZoomsTheValueAxisAndItsResetButtonUndoesIt()
        Dim cell = VoltageCell("V1")
        Dim chart = cell.Cht_Graph
        Dim axisY = chart.ChartAreas(0).AxisY
        Assert.False(axisY.ScaleView.IsZoomed)

        ' Pixel y grows downwards, so top (value 200) lies above bottom (value 150). x 3 is at the
        ' chart's left edge, over the value scale, and the first move brings the pointer onto the
        ' scale before the press.
        Dim top = axisY.ValueToPixelPosition(200), bottom = axisY.ValueToPixelPosition(150)
        Mouse(chart, "OnMouseMove", 3, top)
        Mouse(chart, "OnMouseDown", 3, top)
        Mouse(chart, "OnMouseMove", 3, bottom)
        Mouse(chart, "OnMouseUp", 3, bottom)

        Assert.True(axisY.ScaleView.IsZoomed)
        ' The view ends come back from rounded pixel positions, so 5 either side is allowed.
        Assert.InRange(axisY.ScaleView.ViewMinimum, 145, 155)
        Assert.InRange(axisY.ScaleView.ViewMaximum, 195, 205)
        Assert.True(axisY.ScrollBar.IsVisible)

        ' The reset button sits at the bottom of the scroll bar, left of the plot.
        Dim plotLeft = chart.ChartAreas(0).AxisX.ValueToPixelPosition(chart.ChartAreas(0).AxisX.ScaleView.ViewMinimum)
        ' The press lands half the scroll bar's size left of the plot's left edge and above its
        ' bottom, the centre of a square of that size.
        Dim plotBottom = axisY.ValueToPixelPosition(axisY.ScaleView.ViewMinimum)
        Mouse(chart, "OnMouseDown", plotLeft - axisY.ScrollBar.Size / 2, plotBottom - axisY.ScrollBar.Size / 2)
        Assert.False(axisY.ScaleView.IsZoomed)
    End Sub

    <Fact>
    Public Sub SubWindowShowsTheValuesAtTheCursor()
        Dim cell = VoltageCell("V1", "V2")
        ' Showing the sub-window and then moving the cursor to 11 puts row index 10 in it: 110 for
        ' V1 and 210 for V2.
        cell.DisplaySub = True
        cell.CursorPos = 11

        ' Single fails if the frame holds no data window or more than one.
        Dim data = Frame.MdiChildren.OfType(Of Frm_FCSGDATA).Single
        Assert.True(data.Visible)
        Dim tiles = data.Flp_Main.Controls.Cast(Of Usc_FCSGDATA).ToArray
        Assert.Equal("[1]V1", tiles(0).Lbl_DataName.Text)
        Assert.Contains("110", tiles(0).Lbl_DataValue.Text)
        Assert.Contains("210", tiles(1).Lbl_DataValue.Text)
        ' The window keeps more tiles than there are series; the third has no series and is
        ' hidden.
        Assert.False(tiles(2).Visible)
    End Sub

    <Fact>
    Public Sub VectorWindowDrawsASpokePerAverageChannel()
        ' Phase angles in AVG_V1deg..; the voltage of each channel in the column named with
        ' "deg" replaced by "V".
        Dim cell = HostCell("Mdi_FSVWMAIN", "SCATE_Vdeg", "AVG_V1deg", "AVG_V2deg", "MAX_V1deg", "AVG_V1V", "AVG_V2V", "MAX_V1V")
        ' Cursor 1 is row index 0, where the six columns hold 100 to 600 in steps of 100. The V1
        ' spoke therefore ends at angle 90 + 100 with length 400 from AVG_V1V, and V2's at angle
        ' 90 + 200.
        cell.AddGraphSeries("AVG_V1deg", "V1deg", Color.Red, 0)
        cell.AddGraphSeries("AVG_V2deg", "V2deg", Color.Blue, 0)
        cell.AddGraphSeries("MAX_V1deg", "V1deg max", Color.Green, 0)
        cell.RefreshGraph(True, "1 min.", "600V")
        cell.DisplaySub = True
        cell.CursorPos = 1

        Dim vector = Frame.MdiChildren.OfType(Of Frm_FCSGRADR).Single
        Dim radar = vector.Cht_Radar
        ' 720 is the radial axis top asserted for the range passed as "600V".
        Assert.Equal(720, radar.ChartAreas(0).AxisY.Maximum)
        ' Each shown channel is a spoke from the centre to (90 + angle, voltage).
        Dim spoke = radar.Series(0).Points
        ' A spoke has two points, the centre and the tip.
        Assert.Equal(2, spoke.Count)
        Assert.Equal(90 + 100, spoke(1).XValue)
        Assert.Equal(400, spoke(1).YValues(0))
        Assert.Equal(90 + 200, radar.Series(1).Points(1).XValue)
        ' Only the AVG channels are drawn in the power viewer.
        Assert.Equal(0, radar.Series(2).Points.Count)
    End Sub

    <Fact>
    Public Sub HarmonicBarsSwitchBetweenValuesAndContentWithTheThreshold()
        ' The bar window is built straight on a frame named as the harmonic viewer, with no graph
        ' cell. DspDataCount 3 goes with three name lists, of which only the first is filled.
        Frame.Name = "Mdi_FSHMMAIN"
        Frame.Show()
        Dim bars As New Frm_FCSGCOLM With {.MdiParent = Frame, .DisplayItemCode = "SCATE_V", .Interval = "1 min.", .DspDataCount = 3}
        bars.DspDataName = {New String() {"AVG_01V", "AVG_02V", "AVG_03V", "AVG_04V"}, Nothing, Nothing}
        ' There is one threshold per order, in the same order as the names and the values.
        bars.Threshold = {"100", "2", "5", "1"}
        bars.DisplayData = {"234.5", "4.69", "23.45", "1.1725"}
        bars.Show()

        Dim chart = bars.Cht_Colm
        Dim values = chart.Series.Single(Function(s) s.ChartType = SeriesChartType.Column)
        ' In values mode the four orders are plotted as given, the axis top of 240 lies above the
        ' largest value, 234.5, and Msi_Max is disabled.
        Assert.Equal(4, values.Points.Count)
        Assert.Equal(240, chart.ChartAreas(0).AxisY.Maximum)
        Assert.False(bars.Msi_Max.Enabled)

        bars.Msi_ContentPer.PerformClick()
        values = chart.Series.Single(Function(s) s.ChartType = SeriesChartType.Column)
        ' Content is each value over order 1's value: 23.45 / 234.5 = 0.1. The limit bars give the
        ' threshold as a fraction, so "5" becomes 0.05, and the axis stops at 1.0, order 1 itself.
        Assert.Equal(0.1, values.Points(2).YValues(0), 6)
        Dim limits = chart.Series.Single(Function(s) s.ChartType = SeriesChartType.RangeColumn)
        Assert.True(limits.Enabled)
        Assert.Equal(0.05, limits.Points(2).YValues(1), 6)
        Assert.Equal(1.0, chart.ChartAreas(0).AxisY.Maximum)

        bars.Msi_Logarithm.PerformClick()
        ' A logarithmic axis cannot reach zero, so its floor moves to a positive 0.001.
        Assert.True(chart.ChartAreas(0).AxisY.IsLogarithmic)
        Assert.Equal(0.001, chart.ChartAreas(0).AxisY.Minimum, 6)
    End Sub

End Class
