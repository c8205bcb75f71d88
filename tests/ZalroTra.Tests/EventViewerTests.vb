Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalroTra

''' <summary>The event viewer, opened from the PC data list on a data set the meter stand-in recorded.</summary>
Public Class EventViewerTests

    ''' <summary>
    ''' Lazy records the four-hour set once, on first use, and every test of this class then reads
    ''' the same folder.
    ''' </summary>
    Private Shared ReadOnly Folder As New Lazy(Of String)(Function() ProgramRun.RecordDataSet(TimeSpan.FromHours(4)))

    ''' <summary>Selects the data set in the PC data list, clicks the list's button and returns the viewer it opened.</summary>
    Private Shared Function Open(Of T As Form)(button As String) As T
        ' Folder.Value is read first, so the recording exists before the list is refreshed.
        Dim data = Folder.Value
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(data, False)
        CType(ProgramRun.Field(main.Usc_LocalData, button), ToolStripButton).PerformClick()
        Dim viewer As T = Nothing
        ' Waits until the newest open form of type T exists and is enabled, not merely created.
        ' The wait is limited by 60.
        ProgramRun.Pump(Function()
                            viewer = Application.OpenForms.OfType(Of T).LastOrDefault
                            Return viewer IsNot Nothing AndAlso viewer.Enabled
                        End Function, 60)
        Return viewer
    End Function

    ''' <summary>Clicks the event graph on the first row with an event and then the first event listed; returns the list.</summary>
    Private Shared Function SelectFirstEvent(frm As Frm_FSEVMAIN) As DataGridView
        Dim marks = CType(ProgramRun.Field(frm, "Ary_GraphData"), DataSet())(1).Tables("GRAPH_DATA")
        ' In the marks table (data set 1) the first three columns are skipped, and "----" means no
        ' event. The row taken is the first with any other value.
        Dim row = Enumerable.Range(0, marks.Rows.Count).First(Function(i) marks.Rows(i).ItemArray.Skip(3).Any(Function(v) v.ToString <> "----"))
        ' The chart-click handler is passed row + 1, so table row 0 goes in as 1.
        ProgramRun.Run(frm, "Usc_GraphMain_ExEventChartClick", Drawing.Point.Empty, row + 1)
        Dim grid = CType(ProgramRun.Field(frm, "Dgv_EventType"), DataGridView)
        grid.Rows(0).Selected = True
        ' The cell-click handler is called with the grid as sender, for cell (0, 0) of the row
        ' just selected, as a user's click would trigger it.
        ProgramRun.Run(frm, "Dgv_EventType_CellClick", grid, New DataGridViewCellEventArgs(0, 0))
        Return grid
    End Function

    ''' <summary>First value of a channel block of record n in a VAL/WAV file, as the meter wrote it (Int16 times 0.01).</summary>
    Private Shared Function FirstValue(file As String, record As Integer, recordLength As Integer) As Double
        Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(Folder.Value, file))
        ' The offset is 16, plus record times recordLength, plus 64. For example, record 2 of
        ' length 1000 reads the Int16 at byte 2080, and a raw 23000 gives 230.0.
        Return BitConverter.ToInt16(bytes, 16 + record * recordLength + 64) * 0.01
    End Function

    ''' <summary>Presses, drags and releases the left button on a chart, as the mouse would.</summary>
    Private Shared Sub Drag(chart As Chart, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
        ' The chart's protected mouse handlers are called directly: a press at the start, a single
        ' move to the end and a release there.
        ProgramRun.Run(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(x1), CInt(y1), 0))
        ProgramRun.Run(chart, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, CInt(x2), CInt(y2), 0))
        ProgramRun.Run(chart, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, CInt(x2), CInt(y2), 0))
    End Sub

    ''' <summary>
    ''' Clicks a viewer's graph print button: the page setup is answered OK and, while the preview is
    ''' open, its page is drawn on a bitmap. Returns the page; more tells whether another would follow.
    ''' </summary>
    Friend Shared Function PrintGraph(viewer As Form, ByRef more As Boolean) As Bitmap
        ' The bitmap has the page bounds given below, and the 50-unit margins leave the 727 by
        ' 1069 box. That box is the same one InkOnlyWithinMargins checks.
        Dim page As New Bitmap(827, 1169)
        ' Starts as True, so if the preview never appears the caller sees another page and a
        ' one-page check fails.
        Dim hasMore As Boolean = True
        ProgramRun.Answer(Function(f)
                              ' The page-setup dialog is recognised by its caption; its OK lets
                              ' printing go on to the preview.
                              If f.Text <> "Page Setup" Then Return False
                              f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                              Return True
                          End Function)
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is PrintPreviewDialog Then Return False
                              Dim document = CType(ProgramRun.Field(viewer, "PrDoc_PrintGraph"), Printing.PrintDocument)
                              Using g = Graphics.FromImage(page)
                                  g.Clear(Color.White)
                                  Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(50, 50, 727, 1069), New Rectangle(0, 0, 827, 1169), document.DefaultPageSettings)
                                  ' The viewer's PrintPage handler is run directly on the bitmap,
                                  ' with the document's own page settings. HasMorePages is read
                                  ' back from the args.
                                  ProgramRun.Run(viewer, "PrDoc_PrintGraph_PrintPage", document, args)
                                  hasMore = args.HasMorePages
                              End Using
                              ' The close is posted, so the preview's modal loop ends after this
                              ' handler returns and the print click can return.
                              f.BeginInvoke(Sub() f.Close())
                              Return True
                          End Function)
        CType(ProgramRun.Field(viewer, "Tsb_PrintGraph"), ToolStripButton).PerformClick()
        more = hasMore
        Return page
    End Function

    ''' <summary>Whether a page has ink inside its margins (50 pixels all round) and none outside them.</summary>
    Friend Shared Function InkOnlyWithinMargins(page As Bitmap) As Boolean
        Dim inside = 0, outside = 0
        ' Every third pixel in each direction is sampled, about a ninth of the page.
        For y = 0 To page.Height - 1 Step 3
            For x = 0 To page.Width - 1 Step 3
                If page.GetPixel(x, y).ToArgb = Color.White.ToArgb Then Continue For
                ' Inside means x from 50 to 776 and y from 50 to 1118, the bounds of the margin
                ' box. Any non-white pixel counts as ink.
                If x >= 50 AndAlso x < 777 AndAlso y >= 50 AndAlso y < 1119 Then inside += 1 Else outside += 1
            Next
        Next
        ' True only with some ink inside the margins and none outside, so a blank page fails as
        ' well.
        Return inside > 0 AndAlso outside = 0
    End Function

    <Fact>
    Public Sub EventViewerCountsTheEventsAndDrawsTheSelectedOnesValuesAndWaveform()
        ' Open returns the MDI parent; the viewer itself is its Pub_FSEVMAIN.
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            Dim first = CType(ProgramRun.Field(ProgramRun.Field(frm.Usc_GraphMain, "Usc_EventGraphCell1"), "Cht_Graph"), Chart)
            ' The first graph's visible height must equal its client height, so no part of it is
            ' clipped.
            Assert.Equal(first.ClientSize.Height, ProgramRun.VisibleHeight(first))
            ' Lines starting with "20" are counted as events; any other line is left out.
            Dim evt = IO.File.ReadAllLines(IO.Path.Combine(Folder.Value, "EVTS0001.PQD")).Count(Function(l) l.StartsWith("20"))
            Dim counts = CType(ProgramRun.Field(frm, "Dgv_EventCount"), DataGridView)
            ' The second column holds each kind's count. Val turns a blank or non-numeric cell
            ' into 0, so the sum still forms.
            Assert.Equal(evt, counts.Rows.Cast(Of DataGridViewRow).Sum(Function(r) CInt(Val(r.Cells(1).Value))))

            Dim grid = SelectFirstEvent(frm)
            ' At the window's own size the event list shows every column in full, the count list beside it.
            Assert.InRange(grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Sum(Function(c) c.Width), 1, grid.DisplayRectangle.Width)
            ' The count list's left edge, in screen coordinates, must not be left of the event
            ' list's right edge.
            Assert.True(counts.RectangleToScreen(counts.ClientRectangle).Left >= grid.RectangleToScreen(grid.ClientRectangle).Right)
            ' The sixth cell of the event row is the record index used to look up the value file.
            Dim index = CInt(grid.Rows(0).Cells(5).Value)
            ' The header of data file 1 gives the value file name in VAL_DATA(0) and its record
            ' length in VAL_DATA(1), with quote marks trimmed.
            Dim head = CType(ProgramRun.Field(frm, "Ary_DataFile"), Cls_CSALDATF())(1).MeasureData.HeadInfo
            Dim values = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Value"), "Cht_Graph"), Chart)
            Assert.Equal(7, values.Series.Count)
            Assert.Equal(180, values.Series(0).Points.Count)
            ' The first plotted point must equal the first value read straight from the file, to
            ' six decimals.
            Assert.Equal(FirstValue(head.VAL_DATA(0), index, CInt(head.VAL_DATA(1).Trim("'"c))), values.Series(0).Points(0).YValues(0), 6)
            ' The waveform's time labels come from the span the header gives (18 cycles in 1920 samples).
            Dim wave = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Wave"), "Cht_Graph"), Chart)
            Assert.Equal(7, wave.Series.Count)
            Assert.EndsWith(" ms", wave.Series(0).Points.Last.AxisLabel)
            ' The number before the space in the last label is parsed and must lie between 300 and
            ' 400.
            Assert.InRange(Double.Parse(wave.Series(0).Points.Last.AxisLabel.Split(" "c)(0)), 300, 400)
            ' Each legend row shows its name, its MAX and MIN lines and their values and units in full.
            For Each legend In {"Usc_EventGraphCell_Value", "Usc_EventGraphCell_Wave"}.Select(Function(c) CType(ProgramRun.Field(ProgramRun.Field(frm, c), "Dgr_Legend"), DataGridView))
                ' The first two cells of each legend row are skipped. Each other cell's text,
                ' measured in the cell's font, must fit its width and leave 6 pixels of height
                ' spare.
                For Each cell In legend.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell).Skip(2))
                    Dim size = TextRenderer.MeasureText(CStr(cell.FormattedValue), cell.InheritedStyle.Font)
                    Assert.True(size.Width <= cell.Size.Width AndAlso size.Height + 6 <= cell.Size.Height, cell.FormattedValue.ToString)
                Next
            Next
        Finally
            ' Closing in Finally keeps a failed test from leaving this viewer open, since the next
            ' Open takes the last open form of its type.
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EventViewerPagesChecksAndFollowsTheFullScaleCursor()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            ' The full-scale form opened with the viewer; Last takes the newest one.
            Dim full = Application.OpenForms.OfType(Of Frm_FSFSEVMAIN).Last
            ' The full-scale form shows the packed power file with the events marked.
            Dim fullData = CType(ProgramRun.Field(full, "Ary_GraphData"), DataSet())
            Assert.True(fullData(0).Tables("GRAPH_DATA").Rows.Count > 0)
            ' Equal row counts in the data and marks tables give one mark row per data record.
            Assert.Equal(fullData(0).Tables("GRAPH_DATA").Rows.Count, fullData(1).Tables("GRAPH_DATA").Rows.Count)
            Assert.Contains(fullData(1).Tables("GRAPH_DATA").Rows.Cast(Of DataRow), Function(r) r.ItemArray.Skip(3).Any(Function(v) v.ToString <> "----"))

            Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
            CType(ProgramRun.Field(frm, "Btn_PageForwardLarge"), Button).PerformClick()
            ' A large forward page moves the start by half a page. For example, PageDataRecNum 100
            ' gives 50.
            Assert.Equal(frm.PageDataRecNum \ 2, start.Value)
            CType(ProgramRun.Field(frm, "Btn_PageBackSmall"), Button).PerformClick()
            ' A small back page moves by a quarter page, but never below 0. From 50 with a page of
            ' 100, that is 25.
            Assert.Equal(Math.Max(frm.PageDataRecNum \ 2 - frm.PageDataRecNum \ 4, 0), start.Value)
            frm.MoveDisplay(10, 10)
            ' Moving far forward must leave the start at the scroll bar's maximum.
            Assert.Equal(start.Maximum, start.Value)

            ' Only visible graph cells are checked; hidden ones are not expected to follow the
            ' check buttons.
            Dim cells = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_GraphMain"), "Flp_Body"), Control).Controls.OfType(Of CyteVik.Usc_EventGraphCell).Where(Function(c) c.Visible).ToList
            CType(ProgramRun.Field(frm, "Tsb_UncheckAll"), ToolStripButton).PerformClick()
            Assert.All(cells, Sub(c) Assert.False(c.Chk_Select.Checked))
            CType(ProgramRun.Field(frm, "Tsb_CheckAll"), ToolStripButton).PerformClick()
            Assert.All(cells, Sub(c) Assert.True(c.Chk_Select.Checked))
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EventCellsMarkEachEventOnItsRecordAndVoltsAndAmpsAreListedOnce()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            ' Event lines are split into fields. Kind k's flag is field 4 + 2k, so Transient is
            ' field 4 and Inrush current is field 12.
            Dim events = IO.File.ReadAllLines(IO.Path.Combine(Folder.Value, "EVTS0001.PQD")).Where(Function(l) l.StartsWith("20")).Select(Function(l) l.Split(","c)).ToList
            ' The order is both the expected legend of cell 3 and the suffix of its series names
            ' S1_<kind>.
            Dim kinds = {"Transient[S/E]", "Intrupt[S/E]", "Dip[S/E]", "Swell[S/E]", "Inrush current[S/E]"}
            Dim marked = 0
            ' The Events window and its Event graph overview.
            For Each graph In {mdi.Pub_FSEVMAIN.Usc_GraphMain, Application.OpenForms.OfType(Of Frm_FSFSEVMAIN).Last.Usc_GraphMain}
                Dim cell = graph
                ' legend(n) gives the sixth cell of each row of graph cell n's legend.
                Dim legend = Function(n As Integer) CType(ProgramRun.Field(ProgramRun.Field(cell, "Usc_EventGraphCell" & n), "Dgr_Legend"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(5).Value.ToString).ToList
                ' Cells 1 and 2 must list each entry once; Distinct equal to the list means no
                ' repeats.
                Assert.Equal(legend(1).Distinct, legend(1))
                Assert.Equal(legend(2).Distinct, legend(2))
                Assert.Equal(kinds, legend(3))
                Dim times = CType(ProgramRun.Field(graph, "Ary_GraphData"), DataSet())(0).Tables("GRAPH_DATA").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0) & " " & r(1))).ToList
                Dim chart = CType(ProgramRun.Field(ProgramRun.Field(graph, "Usc_EventGraphCell3"), "Cht_Graph"), Chart)
                ' A record's interval runs from the record before to its own time; the first record's starts one step before it, and the last record's ends one step after it.
                Dim stepTime = times(1) - times(0)
                Dim intervalStart = Function(i As Integer) If(i = 0, times(0) - stepTime, times(i - 1))
                ' With times 10:00, 10:10 and 10:20, record 0 covers 9:50 to 10:00, record 1
                ' covers 10:00 to 10:10, and record 2 covers 10:10 to 10:30. The end is excluded,
                ' so an event at exactly 10:00 marks record 1.
                Dim intervalEnd = Function(i As Integer) If(i = times.Count - 1, times(i) + stepTime, times(i))
                For k = 0 To 4
                    ' A kind is marked at its level (5 down to 1) on each record whose interval holds one of its events.
                    Dim kind = k, at = events.Where(Function(f) f(4 + 2 * kind) <> "0").Select(Function(f) CDate(f(0) & " " & f(1))).ToList
                    Dim points = chart.Series("S1_" & kinds(k)).Points
                    Dim shown = Enumerable.Range(0, points.Count).Where(Function(i) Not points(i).IsEmpty).ToList
                    ' The marked records must be exactly those whose interval holds an event of
                    ' this kind: none missing, none extra.
                    Assert.Equal(Enumerable.Range(0, times.Count).Where(Function(i) at.Any(Function(t) intervalStart(i) <= t AndAlso t < intervalEnd(i))), shown)
                    ' Transient is marked at 5 and Inrush current at 1.
                    Assert.All(shown, Sub(i) Assert.Equal(5 - kind, points(i).YValues(0)))
                    marked += shown.Count
                Next
            Next
            ' At least one mark overall, so the checks above cannot pass on empty series.
            Assert.True(marked > 0)
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EventCsvHoldsTheSelectedEventsValues()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            SelectFirstEvent(frm)
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")
            ' The CSV writer is called directly, with the value data set, the argument 1 and a
            ' temp path.
            ProgramRun.Run(frm, "Fnc_CsvOut", ProgramRun.Field(frm, "Dts_ValueData"), 1, file)
            Dim lines = IO.File.ReadAllLines(file)
            IO.File.Delete(file)
            ' The file must have a header line and seven more lines.
            Assert.Equal(8, lines.Length)
            Assert.StartsWith("DATE,TIME,ELAPSED TIME,CHANNEL,1,2,", lines(0))
            Dim first = lines(1).Split(","c)
            Assert.Equal("V1[V]", first(3))
            ' Four leading fields (date, time, elapsed time, channel) plus one per value, 180 in
            ' all, as in the values chart.
            Assert.Equal(4 + 180, first.Length)
            Dim values = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Value"), "Cht_Graph"), Chart)
            Assert.Equal(values.Series(0).Points(0).YValues(0), Double.Parse(first(4)), 6)
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EventListPrintBuildsAPageForEachBlockOfTheFile()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        ' The checks run inside the form's loop through BeginInvoke, so any exception is kept here
        ' and thrown again after the click returns.
        Dim failure As Exception = Nothing
        Dim rows, pages, expected As Integer
        Try
            ProgramRun.Answer(Function(f)
                                  If Not TypeOf f Is Frm_FSEVPRCONF Then Return False
                                  f.BeginInvoke(Sub()
                                                    Try
                                                        ProgramRun.Answer(Function(p)
                                                                              If Not TypeOf p Is PrintPreviewDialog Then Return False
                                                                              ' The preview that Btn_PrtLst opens is closed at
                                                                              ' once; the pages are drawn by hand below instead.
                                                                              p.BeginInvoke(Sub() p.Close())
                                                                              Return True
                                                                          End Function)
                                                        ProgramRun.Click(f, "Btn_PrtLst")
                                                        rows = CType(ProgramRun.Field(f, "Prv_PrintRows"), IList).Count
                                                        ' Prv_LstPrt_Page_End is the form's own last page
                                                        ' number, which the count of drawn pages must match.
                                                        expected = CInt(ProgramRun.Field(f, "Prv_LstPrt_Page_End"))
                                                        Dim document = CType(ProgramRun.Field(f, "PrDoc_List"), Printing.PrintDocument)
                                                        Dim more As Boolean
                                                        Do
                                                            Using page As New Bitmap(827, 1169), g = Graphics.FromImage(page)
                                                                Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(70, 55, 687, 1064), New Rectangle(0, 0, 827, 1169), document.DefaultPageSettings)
                                                                ' Each page is drawn by calling the list's PrintPage
                                                                ' handler on a fresh bitmap, until HasMorePages is
                                                                ' False.
                                                                ProgramRun.Run(f, "PrDoc_List_PrintPage", document, args)
                                                                more = args.HasMorePages
                                                            End Using
                                                            pages += 1
                                                        Loop While more AndAlso pages < 1000
                                                    Catch ex As Exception
                                                        failure = ex
                                                    Finally
                                                        ' Closing the form in Finally lets the Tsb_PrintList
                                                        ' click return even after a failure.
                                                        f.Close()
                                                    End Try
                                                End Sub)
                                  Return True
                              End Function)
            CType(ProgramRun.Field(mdi.Pub_FSEVMAIN, "Tsb_PrintList"), ToolStripButton).PerformClick()
            If failure IsNot Nothing Then Throw failure
            ' The whole period is printed: every record of the data file, 60 rows by 4 value columns a page.
            Dim records = IO.File.ReadAllLines(IO.Path.Combine(Folder.Value, "INPS0001.PQD")).Count(Function(l) l.StartsWith("20"))
            Assert.Equal(records, rows)
            Assert.True(expected > 1)
            Assert.Equal(expected, pages)
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DraggingOverTheWaveformZoomsItsTimeAxisAndTheResetButtonShowsAllAgain()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            SelectFirstEvent(frm)
            Dim wave = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Wave"), "Cht_Graph"), Chart)
            Dim axisX = wave.ChartAreas(0).AxisX, axisY = wave.ChartAreas(0).AxisY
            ' The sample count before zooming, which the reset must bring back.
            Dim samples = wave.Series(0).Points.Count
            ' The vertical middle of the plot in pixels, where the drag runs.
            Dim middle = (axisY.ValueToPixelPosition(axisY.ScaleView.ViewMinimum) + axisY.ValueToPixelPosition(axisY.ScaleView.ViewMaximum)) / 2
            ' The drag's ends are known to a pixel: two pixels' worth of samples either way.
            Dim slack = 2 * (axisX.ScaleView.ViewMaximum - axisX.ScaleView.ViewMinimum) / (axisX.ValueToPixelPosition(axisX.ScaleView.ViewMaximum) - axisX.ValueToPixelPosition(axisX.ScaleView.ViewMinimum))
            Drag(wave, axisX.ValueToPixelPosition(500), middle, axisX.ValueToPixelPosition(1000), middle)
            Assert.True(axisX.ScaleView.IsZoomed)
            Assert.InRange(axisX.ScaleView.ViewMinimum, 500 - slack, 500 + slack)
            Assert.InRange(axisX.ScaleView.ViewMaximum, 1000 - slack, 1000 + slack)
            ' Only the selected samples are drawn, each at its own sample number.
            Dim points = wave.Series(0).Points
            ' After the zoom the series is rebuilt, so its first and last points sit exactly at
            ' the view's ends.
            Assert.Equal(axisX.ScaleView.ViewMinimum, points(0).XValue)
            Assert.Equal(axisX.ScaleView.ViewMaximum, points.Last.XValue)
            ' One point per sample number. A view from 500 to 1000 holds 501 points.
            Assert.Equal(CInt(points.Last.XValue - points(0).XValue) + 1, points.Count)

            ' The reset button at the start of the scroll bar below the plot draws every sample again.
            Dim size = axisX.ScrollBar.Size
            ' The reset button is taken to be half a scroll-bar size right of the plot's left edge
            ' and below the plot's bottom edge.
            Dim x = axisX.ValueToPixelPosition(axisX.ScaleView.ViewMinimum) + size / 2, y = axisY.ValueToPixelPosition(axisY.ScaleView.ViewMinimum) + size / 2
            ' A press alone must reset the zoom.
            ProgramRun.Run(wave, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(x), CInt(y), 0))
            Assert.False(axisX.ScaleView.IsZoomed)
            Assert.Equal(samples, wave.Series(0).Points.Count)

            ' The values chart takes no time zoom.
            Dim values = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Value"), "Cht_Graph"), Chart)
            Dim valuesX = values.ChartAreas(0).AxisX, valuesY = values.ChartAreas(0).AxisY
            Dim valuesMiddle = (valuesY.ValueToPixelPosition(valuesY.ScaleView.ViewMinimum) + valuesY.ValueToPixelPosition(valuesY.ScaleView.ViewMaximum)) / 2
            Drag(values, valuesX.ValueToPixelPosition(20), valuesMiddle, valuesX.ValueToPixelPosition(120), valuesMiddle)
            ' The same kind of drag over the values chart must leave its X axis unzoomed.
            Assert.False(valuesX.ScaleView.IsZoomed)
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DraggingOnTheScalesZoomsVoltsAndAmpsAndTheirResetButtonsRestoreTheScale()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            SelectFirstEvent(frm)
            Dim wave = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Wave"), "Cht_Graph"), Chart)
            Dim area = wave.ChartAreas(0)
            ' The plot's left and right edges in pixels, used to place drags and clicks outside
            ' the plot.
            Dim left = area.AxisX.ValueToPixelPosition(area.AxisX.ScaleView.ViewMinimum), right = area.AxisX.ValueToPixelPosition(area.AxisX.ScaleView.ViewMaximum)
            For Each axis In {area.AxisY, area.AxisY2}
                Dim volts = axis Is area.AxisY
                ' The original limits are kept for the symmetry check and the check after reset.
                Dim scale = {axis.Minimum, axis.Maximum}
                ' The waveform's scales are symmetric about zero.
                Assert.Equal(-scale(1), scale(0))
                ' A drag over the middle half of the scale beside the plot: volts on the left, amps on the right.
                Dim beside = If(volts, left - 4, right + 4)
                ' The drag runs from half the top value to half the bottom value, in primary Y
                ' pixels. Both scales share the plot's height.
                Drag(wave, beside, area.AxisY.ValueToPixelPosition(area.AxisY.ScaleView.ViewMaximum / 2), beside, area.AxisY.ValueToPixelPosition(area.AxisY.ScaleView.ViewMinimum / 2))
                Assert.True(axis.ScaleView.IsZoomed)
                ' A 0.4 to 0.6 band around the expected half allows for rounding the drag's ends
                ' to whole pixels.
                Assert.InRange(axis.ScaleView.ViewMaximum, scale(1) * 0.4, scale(1) * 0.6)
                Assert.InRange(axis.ScaleView.ViewMinimum, scale(0) * 0.6, scale(0) * 0.4)
                Assert.All(axis.CustomLabels, Sub(l) Assert.EndsWith(If(volts, " V", " A"), l.Text))
                ' The reset button at the bottom of the scale's scroll bar gives the scale back.
                Dim size = axis.ScrollBar.Size
                ' The button is taken to be half a scroll-bar size outside the plot edge and half
                ' a size above the plot's bottom.
                Dim x = If(volts, left - size / 2, right + size / 2), y = area.AxisY.ValueToPixelPosition(area.AxisY.ScaleView.ViewMinimum) - size / 2
                ProgramRun.Run(wave, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(x), CInt(y), 0))
                ' Press and release are both sent; the check below needs the scale back at its
                ' original limits.
                ProgramRun.Run(wave, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, CInt(x), CInt(y), 0))
                Assert.False(axis.ScaleView.IsZoomed)
                Assert.Equal(scale, {axis.Minimum, axis.Maximum})
            Next
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GraphPrintDrawsTheEventGraphsOnOnePage()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim more As Boolean
            ' The graph print must fit on one page with all ink inside the margins.
            Dim page = PrintGraph(mdi.Pub_FSEVMAIN, more)
            Assert.False(more)
            Assert.True(InkOnlyWithinMargins(page))
        Finally
            mdi.Close()
        End Try
    End Sub

End Class
