Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalroTra

''' <summary>The harmonic viewer, opened from the PC data list on a data set the meter stand-in recorded.</summary>
Public Class HarmonicViewerTests

    ''' <summary>
    ''' Lazy records the four-hour data set once, on first use, and every test in the class then
    ''' reads that same folder. Lazy's default mode lets only one thread run the recording.
    ''' </summary>
    Private Shared ReadOnly Folder As New Lazy(Of String)(Function() ProgramRun.RecordDataSet(TimeSpan.FromHours(4)))

    ''' <summary>Selects the data set in the PC data list, clicks Harmonic and returns the viewer once its temporary files are made.</summary>
    Private Shared Function Open() As Frm_FSHMMAIN
        Dim data = Folder.Value
        Dim main = ProgramRun.Main()
        ' Refreshing first lists the folder so SetSelection can find it. The full-scale test
        ' passes True here instead, and then expects a power frame to be open.
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(data, False)
        CType(ProgramRun.Field(main.Usc_LocalData, "Tsb_OpenHarmonic"), ToolStripButton).PerformClick()
        Dim viewer As Mdi_FSHMMAIN = Nothing
        ' Pump returns True once the function does within its limit of 60. The newest harmonic
        ' frame counts only once it is enabled, and after that its form must report through
        ' Bol_MakeTempFile that its temporary files are made.
        Assert.True(ProgramRun.Pump(Function()
                                        viewer = Application.OpenForms.OfType(Of Mdi_FSHMMAIN).LastOrDefault
                                        Return viewer IsNot Nothing AndAlso viewer.Enabled
                                    End Function, 60))
        Dim frm = viewer.Pub_FSHMMAIN
        Assert.True(ProgramRun.Pump(Function() CBool(ProgramRun.Field(frm, "Bol_MakeTempFile")), 60))
        Return frm
    End Function

    Private Shared Function Cell(frm As Frm_FSHMMAIN, name As String) As Chart
        ' Walks private fields: from the form to its graph main, then to the named cell, then to
        ' the cell's chart.
        Return CType(ProgramRun.Field(ProgramRun.Field(ProgramRun.Field(frm, "Usc_HarmonicGraphMain"), name), "Cht_Graph"), Chart)
    End Function

    ''' <summary>Value of order n of table block b of record r in the INH file, as the meter wrote it (Int16 times the block's factor).</summary>
    Private Shared Function FileValue(record As Integer, block As Integer, order As Integer) As Double
        ' Only the first INH*.PQD file in the folder is used, and it is read whole on every call.
        Dim bytes = IO.File.ReadAllBytes(IO.Directory.GetFiles(Folder.Value, "INH*.PQD")(0))
        Dim header = Text.Encoding.ASCII.GetString(bytes, 0, 4096)
        ' Data starts after the second CRLF of the header. Records are 21 blocks of 366 bytes,
        ' 7686 bytes in all, so block 14 of record 2 starts 2 * 7686 + 14 * 366 = 20496 bytes
        ' after that point.
        Dim at = header.IndexOf(vbCrLf, header.IndexOf(vbCrLf) + 2) + 2 + record * 21 * 366 + block * 366
        ' A block's first 64 bytes are ASCII text, and its fifth comma-separated field is the
        ' factor. It is parsed with the invariant culture so that '.' is the decimal mark.
        Dim factor = Double.Parse(Text.Encoding.ASCII.GetString(bytes, at, 64).Split(","c)(4), Globalization.CultureInfo.InvariantCulture)
        ' Order n is the Int16 at byte 64 + 2(n - 1) of the block, read in the machine's byte
        ' order; order 50 is at byte 162.
        Return BitConverter.ToInt16(bytes, at + 64 + 2 * (order - 1)) * factor
    End Function

    ''' <summary>A list's first row, order 1 (column 6).</summary>
    Private Shared Function ListValue(frm As Frm_FSHMMAIN, list As String) As Double
        ' Val reads the leading number and ignores what follows. Order 1 is column 6 here, as in
        ' the printed rows, where order n is column n + 5 and order 50 is column 55.
        Return Val(CType(ProgramRun.Field(ProgramRun.Field(frm, list), "Spr_DataListSheet"), FarPoint.Win.Spread.SheetView).Cells(0, 6).Text)
    End Function

    <Fact>
    Public Sub HarmonicViewerShowsEachOrdersValuesFromTheFile()
        Dim frm = Open()
        Try
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            ' The V1 chart must be fully on screen, with its whole client height visible.
            Assert.Equal(v1.ClientSize.Height, ProgramRun.VisibleHeight(v1))
            ' Series names are S0_AVG_, then the two-digit order, the channel and the unit. Block
            ' 0 holds V1, block 10 P and block 14 A1[deg]; the chart values are compared with the
            ' file's to six decimal places.
            Assert.Equal(FileValue(0, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
            Assert.Equal(FileValue(1, 0, 3), v1.Series("S0_AVG_03V1[V]").Points(1).YValues(0), 6)
            Assert.Equal(FileValue(0, 0, 50), v1.Series("S0_AVG_50V1[V]").Points(0).YValues(0), 6)
            Dim p = Cell(frm, "Usc_GraphCell_P_W")
            Assert.Equal(FileValue(0, 10, 5), p.Series("S0_AVG_05P[W]").Points(0).YValues(0), 6)
            Dim a1deg = Cell(frm, "Usc_GraphCell_A1_deg")
            Assert.Equal(FileValue(2, 14, 7), a1deg.Series("S0_AVG_07A1[deg]").Points(2).YValues(0), 6)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TogglesSwitchTheListBetweenChannelsAndQuantities()
        Dim frm = Open()
        Try
            ' The list text is rounded, so the comparison uses two decimal places. Each toggle's
            ' click handler runs with that toggle as sender: V2 moves list 1 to block 1, A3 moves
            ' list 2 to block 5, P1 moves list 3 to block 7, and A2[deg] moves list 5 to block 15.
            Assert.Equal(FileValue(0, 0, 1), ListValue(frm, "Usc_DataList1"), 2)
            ProgramRun.Run(frm, "Tgl_V_Click", ProgramRun.Field(frm, "Tgl_V2_V"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 1, 1), ListValue(frm, "Usc_DataList1"), 2)
            ProgramRun.Run(frm, "Tgl_A_Click", ProgramRun.Field(frm, "Tgl_A3_A"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 5, 1), ListValue(frm, "Usc_DataList2"), 2)
            ProgramRun.Run(frm, "Tgl_P_Click", ProgramRun.Field(frm, "Tgl_P1_W"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 7, 1), ListValue(frm, "Usc_DataList3"), 2)
            ProgramRun.Run(frm, "Tgl_Adeg_Click", ProgramRun.Field(frm, "Tgl_A2_deg"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 15, 1), ListValue(frm, "Usc_DataList5"), 2)
            ' Choosing A2[deg] checks it and unchecks A1[deg].
            Assert.True(CType(ProgramRun.Field(frm, "Tgl_A2_deg"), CheckBox).Checked)
            Assert.False(CType(ProgramRun.Field(frm, "Tgl_A1_deg"), CheckBox).Checked)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ListAndGraphsPageThroughTheRecords()
        Dim frm = Open()
        Try
            Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            CType(ProgramRun.Field(frm, "Btn_PageForwardLarge"), Button).PerformClick()
            ' The large forward step moves the start by half a page and the small back step by a
            ' quarter, in integer division. With a page of 10 records, 0 goes to 5, then to 5 - 2
            ' = 3.
            Assert.Equal(frm.PageDataRecNum \ 2, start.Value)
            ' The first point of the page is the record at the new start.
            Assert.Equal(FileValue(start.Value, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
            Assert.Equal(FileValue(start.Value, 0, 1), ListValue(frm, "Usc_DataList1"), 2)
            CType(ProgramRun.Field(frm, "Btn_PageBackSmall"), Button).PerformClick()
            Assert.Equal(frm.PageDataRecNum \ 2 - frm.PageDataRecNum \ 4, start.Value)
            Assert.Equal(FileValue(start.Value, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReportSkipReadsAPackedCopyWithAFifthOfTheRecords()
        Dim frm = Open()
        Try
            ' Report skip 5 reads a packed copy with a fifth of the records.
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            ' Record count of the full file, worked out as in Records.
            Dim all = CInt(New IO.FileInfo(IO.Directory.GetFiles(Folder.Value, "INH*.PQD")(0)).Length \ (21 * 366))
            Dim combo = CType(ProgramRun.Field(frm, "Tsc_ReportSkip"), ToolStripComboBox)
            ' The skip is picked by its text "5" and applied with the button.
            combo.SelectedIndex = combo.Items.IndexOf("5")
            CType(ProgramRun.Field(frm, "Tsb_ReportSkip"), ToolStripButton).PerformClick()
            Assert.Equal(5, frm.ReportSkip)
            ' The first data file now ends in .int, the packed copy, and the graph holds all \ 5
            ' points.
            Assert.EndsWith(".int", CType(ProgramRun.Field(frm, "Ary_DataFile"), Cls_CSALDATF())(0).FileName)
            Assert.Equal(all \ 5, v1.Series("S0_AVG_01V1[V]").Points.Count)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    ''' <summary>Records of the INH file: 21 table blocks of 366 bytes each.</summary>
    Private Shared Function Records() As Integer
        ' The whole file length integer-divided by the record size of 7686 bytes.
        Return CInt(New IO.FileInfo(IO.Directory.GetFiles(Folder.Value, "INH*.PQD")(0)).Length \ (21 * 366))
    End Function

    <Fact>
    Public Sub FullScaleShowsAllRecordsAndAClickJumpsThere()
        ' The power viewer of the data set was opened first: the overview still takes the harmonic columns.
        Dim data = Folder.Value
        ' True is passed here, and a power frame is then expected open. Pump's result goes
        ' unchecked, so this only waits up to 30 for the frame to be enabled before Open adds the
        ' harmonic viewer.
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(data, True)
        Dim power = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Last
        ProgramRun.Pump(Function() power.Enabled, 30)
        Dim frm = Open()
        Try
            CType(ProgramRun.Field(frm, "Tsb_DisplayFullScale"), ToolStripButton).PerformClick()
            Dim full = frm.MdiParent.MdiChildren.OfType(Of Frm_FSFSHMMAIN).Single
            ' The full-scale window has its own harmonic graph, and its V1 chart covers every
            ' record, first to last.
            Dim v1 = CType(ProgramRun.Field(ProgramRun.Field(full.Usc_HarmonicGraphMain, "Usc_GraphCell_V1_V"), "Cht_Graph"), Chart)
            Dim points = v1.Series("S0_AVG_01V1[V]").Points
            Assert.Equal(Records(), points.Count)
            Assert.Equal(FileValue(0, 0, 1), points(0).YValues(0), 6)
            Assert.Equal(FileValue(Records() - 1, 0, 1), points.Last.YValues(0), 6)
            ' A click halfway along the overview starts the viewer's page at the middle record.
            ProgramRun.Run(full, "Usc_HarmonicGraphMain_ExEventChartClick", Point.Empty, Records() \ 2)
            Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
            Assert.Equal(Records() \ 2, start.Value)
            Assert.Equal(FileValue(start.Value, 0, 1), ListValue(frm, "Usc_DataList1"), 2)
        Finally
            frm.MdiParent.Close()
            ' The power frame stands apart from the harmonic viewer's frame, so it is closed on
            ' its own.
            power.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GraphPrintDrawsTheGraphsOnOnePage()
        Dim frm = Open()
        Try
            Dim more As Boolean
            ' PrintGraph and InkOnlyWithinMargins come from EventViewerTests; more stays False
            ' when the graphs fit on one page.
            Dim page = EventViewerTests.PrintGraph(frm, more)
            Assert.False(more)
            Assert.True(EventViewerTests.InkOnlyWithinMargins(page))
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ListPrintPrintsEveryRecordOfTheShownTable()
        Dim frm = Open()
        Dim failure As Exception = Nothing
        Dim rows As List(Of String()) = Nothing
        Dim pages, expected As Integer
        Try
            ' The answer claims the print settings form by returning True. Its work is deferred
            ' with BeginInvoke so that it runs once that form processes messages, while
            ' PerformClick is still under way.
            ProgramRun.Answer(Function(f)
                                  If Not TypeOf f Is Frm_FSHMPRCONF Then Return False
                                  f.BeginInvoke(Sub()
                                                    Try
                                                        ' A second answer closes the print preview that
                                                        ' Btn_PrtLst opens, once that preview runs its
                                                        ' messages.
                                                        ProgramRun.Answer(Function(p)
                                                                              If Not TypeOf p Is PrintPreviewDialog Then Return False
                                                                              p.BeginInvoke(Sub() p.Close())
                                                                              Return True
                                                                          End Function)
                                                        ProgramRun.Click(f, "Btn_PrtLst")
                                                        rows = CType(ProgramRun.Field(f, "Prv_PrintRows"), List(Of String()))
                                                        expected = CInt(ProgramRun.Field(f, "Prv_LstPrt_Page_End"))
                                                        ' The form's page handler (that of Frm_FSEVPRCONF) draws page after page.
                                                        Dim document = CType(ProgramRun.Field(f, "PrDoc_List"), Printing.PrintDocument)
                                                        ' The handler is looked up on Frm_FSEVPRCONF because
                                                        ' reflection on a derived type does not return a
                                                        ' base type's private methods.
                                                        Dim handler = GetType(Frm_FSEVPRCONF).GetMethod("PrDoc_List_PrintPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                                        Dim more As Boolean
                                                        ' The page count of 1000 ends the loop even if
                                                        ' HasMorePages never turns False.
                                                        Do
                                                            ' Pages are A4, 827 by 1169 hundredths of an inch.
                                                            ' The margin box starts at (70, 55) and is 687 wide
                                                            ' and 1064 high, which leaves 70 on the right and 50
                                                            ' at the bottom.
                                                            Using page As New Bitmap(827, 1169), g = Graphics.FromImage(page)
                                                                Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(70, 55, 687, 1064), New Rectangle(0, 0, 827, 1169), document.DefaultPageSettings)
                                                                handler.Invoke(f, {document, args})
                                                                more = args.HasMorePages
                                                            End Using
                                                            pages += 1
                                                        Loop While more AndAlso pages < 1000
                                                    Catch ex As Exception
                                                        ' An exception here is raised on the message loop,
                                                        ' not on the test's own stack, so it is kept and
                                                        ' rethrown after the click.
                                                        failure = ex
                                                    Finally
                                                        ' Closing f ends the settings form whatever
                                                        ' happened, which lets PerformClick return.
                                                        f.Close()
                                                    End Try
                                                End Sub)
                                  Return True
                              End Function)
            CType(ProgramRun.Field(frm, "Tsb_PrintList"), ToolStripButton).PerformClick()
            If failure IsNot Nothing Then Throw failure
            ' The shown table (V1[V]) over the whole period: its orders, record by record.
            Assert.Equal(Records(), rows.Count)
            ' The rows hold every record of V1[V]: column 3 is the table name, column 6 order 1
            ' and column 55 order 50. expected is the last page number the form worked out; it
            ' must be more than one, and the loop must have drawn exactly that many pages.
            Assert.Equal("V1[V]", rows(0)(3).Trim)
            Assert.Equal(FileValue(0, 0, 1), Double.Parse(rows(0)(6), Globalization.CultureInfo.InvariantCulture), 6)
            Assert.Equal(FileValue(Records() - 1, 0, 50), Double.Parse(rows.Last()(55), Globalization.CultureInfo.InvariantCulture), 6)
            Assert.True(expected > 1)
            Assert.Equal(expected, pages)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AutoPlayStepsTheCursorUntilStopped()
        Dim frm = Open()
        Try
            Dim play = CType(ProgramRun.Field(frm, "Tsb_AutoPlayStart"), ToolStripButton)
            Dim halt = CType(ProgramRun.Field(frm, "Tsb_AutoPlayStop"), ToolStripButton)
            ' Before playing, only the start button is enabled.
            Assert.False(halt.Enabled)
            Dim timer = CType(ProgramRun.Field(frm, "Tim_AutoPlay"), Timer)
            Dim cursor = frm.CursorPos
            play.PerformClick()
            Assert.True(halt.Enabled)
            Assert.False(play.Enabled)
            ' One record a second (the speed list's "1").
            Assert.True(timer.Enabled)
            Assert.Equal(1000, timer.Interval)
            ' Two ticks are raised here: where a page takes longer than the interval to draw, Mono's
            ' DoEvents keeps running overdue ticks and returns only when playing has ended.
            ProgramRun.Run(timer, "OnTick", EventArgs.Empty)
            ProgramRun.Run(timer, "OnTick", EventArgs.Empty)
            ' Each OnTick moves the cursor on by one record.
            Assert.Equal(cursor + 2, frm.CursorPos)
            halt.PerformClick()
            Assert.False(timer.Enabled)
            Assert.True(play.Enabled)
            Assert.False(halt.Enabled)
            cursor = frm.CursorPos
            ' Pump with an always-False function only waits out its limit of 2, and the stopped
            ' timer must leave the cursor where it was.
            ProgramRun.Pump(Function() False, 2)
            Assert.Equal(cursor, frm.CursorPos)
            ' Cursor positions count from 1, so cursor c shows point c - 1 and record c - 1.
            Assert.Equal(FileValue(cursor - 1, 0, 1), Cell(frm, "Usc_GraphCell_V1_V").Series("S0_AVG_01V1[V]").Points(cursor - 1).YValues(0), 6)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GraphDisplayEditingHidesAnUncheckedOrder()
        Dim frm = Open()
        ' The display choice is written into this wiring file, so its bytes are saved first and
        ' written back in Finally.
        Dim ini = IO.Path.Combine(ProgramRun.DataRoot, "Conf", "wiring_harmonic_3P4W.ini")
        Dim saved = IO.File.ReadAllBytes(ini)
        Try
            ProgramRun.Answer(Function(f)
                                  If Not TypeOf f Is Frm_FSDLEGRA Then Return False
                                  Dim edit = CType(ProgramRun.Field(f, "Tab_Main"), TabControl).TabPages(0).Controls.OfType(Of Usc_FSDLEGRA).Single
                                  Dim grid = CType(ProgramRun.Field(edit, "Dgr_EditGraph"), DataGridView)
                                  ' Clears the first-column check of the AVG_49V1[V] row and
                                  ' presses OK; the result of that click becomes the answer's
                                  ' result.
                                  grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "AVG_49V1[V]").Cells(0).Value = False
                                  Return ProgramRun.Click(f, "Btn_Ok")
                              End Function)
            CType(ProgramRun.Field(frm, "Tsb_DisplayEdit"), ToolStripButton).PerformClick()
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            ' Only order 49 is dropped from the V1 chart, and order 48 stays.
            Assert.Equal(-1, v1.Series.IndexOf("S0_AVG_49V1[V]"))
            Assert.NotEqual(-1, v1.Series.IndexOf("S0_AVG_48V1[V]"))
            ' The choice is kept for the wiring.
            Assert.Contains("AVG_49V1[V]=False", IO.File.ReadAllLines(ini))
        Finally
            frm.MdiParent.Close()
            IO.File.WriteAllBytes(ini, saved)
        End Try
    End Sub

    <Fact>
    Public Sub SubWindowShowsTheOrdersAtTheCursor()
        Dim frm = Open()
        Try
            Dim graph = ProgramRun.Field(frm, "Usc_HarmonicGraphMain")
            ' The V1 cell's sub button opens the bar window as an MDI child of the same frame.
            CType(ProgramRun.Field(ProgramRun.Field(graph, "Usc_GraphCell_V1_V"), "Btn_DispSub"), Button).PerformClick()
            Dim bars = frm.MdiParent.MdiChildren.OfType(Of CyteVik.Frm_FCSGCOLM).Single
            Assert.True(bars.Visible)
            Assert.EndsWith(": V1[V]", bars.Text)
            ' The bars follow the cursor: one per order, the first the record's order 1.
            CType(ProgramRun.Field(graph, "Btn_CursorForward"), Button).PerformClick()
            ' One step forward from cursor 1 gives cursor 2, which is record index 1. Bar value 0
            ' is that record's order 1 and value 49 its order 50, and the last series has 50
            ' points, one per order.
            Assert.Equal(2, frm.CursorPos)
            Assert.Equal(FileValue(1, 0, 1), Double.Parse(bars.DisplayData(0), Globalization.CultureInfo.InvariantCulture), 6)
            Assert.Equal(FileValue(1, 0, 50), Double.Parse(bars.DisplayData(49), Globalization.CultureInfo.InvariantCulture), 6)
            Assert.Equal(50, CType(ProgramRun.Field(bars, "Cht_Colm"), Chart).Series.Last.Points.Count)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CopyTakesTheListAsTextAndEveryShownGraph()
        Dim frm = Open()
        Try
            CType(ProgramRun.Field(frm, "Tsb_CopyList"), ToolStripButton).PerformClick()
            ' The list's selection (the cursor's row) under the column names.
            Dim lines = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Splitting on CRLF or LF and dropping empty entries leaves the header and the one
            ' selected row. Column 3 is order 1 of V1.
            Assert.Equal(2, lines.Length)
            Assert.Equal("AVG_01V1", lines(0).Split(vbTab(0))(3))
            ' The row is the cursor's record, at index CursorPos - 1.
            Assert.Equal(FileValue(frm.CursorPos - 1, 0, 1), Double.Parse(lines(1).Split(vbTab(0))(3), Globalization.CultureInfo.InvariantCulture), 6)
            ' The graph image (Mono's clipboard keeps no images): the header and every shown graph, stacked.
            CType(ProgramRun.Field(frm, "Tsb_CopyGraph"), ToolStripButton).PerformClick()
            Dim graph = CType(ProgramRun.Field(frm, "Usc_HarmonicGraphMain"), Usc_HarmonicGraph)
            ' Hidden cells add nothing, so the image height is the head's height plus the heights
            ' of the visible cells.
            Dim shown = graph.Flp_Body.Controls.Cast(Of Control).Where(Function(c) c.Visible).Sum(Function(c) c.Height)
            Assert.Equal(graph.Pnl_Head.Height + shown, CType(ProgramRun.Field(frm, "Prv_Bmp_Graph"), Bitmap).Height)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

End Class
