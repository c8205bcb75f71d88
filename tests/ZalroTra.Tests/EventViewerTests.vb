Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalroTra

''' <summary>The event viewer, opened from the PC data list on a data set the meter stand-in recorded.</summary>
Public Class EventViewerTests

    Private Shared ReadOnly Folder As New Lazy(Of String)(Function() ProgramRun.RecordDataSet(TimeSpan.FromHours(4)))

    ''' <summary>Selects the data set in the PC data list, clicks the list's button and returns the viewer it opened.</summary>
    Private Shared Function Open(Of T As Form)(button As String) As T
        Dim data = Folder.Value
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(data, False)
        CType(ProgramRun.Field(main.Usc_LocalData, button), ToolStripButton).PerformClick()
        Dim viewer As T = Nothing
        ProgramRun.Pump(Function()
                            viewer = Application.OpenForms.OfType(Of T).LastOrDefault
                            Return viewer IsNot Nothing AndAlso viewer.Enabled
                        End Function, 60)
        Return viewer
    End Function

    ''' <summary>Clicks the event graph on the first row with an event and then the first event listed; returns the list.</summary>
    Private Shared Function SelectFirstEvent(frm As Frm_FSEVMAIN) As DataGridView
        Dim marks = CType(ProgramRun.Field(frm, "Ary_GraphData"), DataSet())(1).Tables("GRAPH_DATA")
        Dim row = Enumerable.Range(0, marks.Rows.Count).First(Function(i) marks.Rows(i).ItemArray.Skip(3).Any(Function(v) v.ToString <> "----"))
        ProgramRun.Run(frm, "Usc_GraphMain_ExEventChartClick", Drawing.Point.Empty, row + 1)
        Dim grid = CType(ProgramRun.Field(frm, "Dgv_EventType"), DataGridView)
        grid.Rows(0).Selected = True
        ProgramRun.Run(frm, "Dgv_EventType_CellClick", grid, New DataGridViewCellEventArgs(0, 0))
        Return grid
    End Function

    ''' <summary>First value of a channel block of record n in a VAL/WAV file, as the meter wrote it (Int16 times 0.01).</summary>
    Private Shared Function FirstValue(file As String, record As Integer, recordLength As Integer) As Double
        Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(Folder.Value, file))
        Return BitConverter.ToInt16(bytes, 16 + record * recordLength + 64) * 0.01
    End Function

    <Fact>
    Public Sub EventViewerCountsTheEventsAndDrawsTheSelectedOnesValuesAndWaveform()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            Dim evt = IO.File.ReadAllLines(IO.Path.Combine(Folder.Value, "EVTS0001.PQD")).Count(Function(l) l.StartsWith("20"))
            Dim counts = CType(ProgramRun.Field(frm, "Dgv_EventCount"), DataGridView)
            Assert.Equal(evt, counts.Rows.Cast(Of DataGridViewRow).Sum(Function(r) CInt(Val(r.Cells(1).Value))))

            Dim grid = SelectFirstEvent(frm)
            Dim index = CInt(grid.Rows(0).Cells(5).Value)
            Dim head = CType(ProgramRun.Field(frm, "Ary_DataFile"), Cls_CSALDATF())(1).MeasureData.HeadInfo
            Dim values = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Value"), "Cht_Graph"), Chart)
            Assert.Equal(7, values.Series.Count)
            Assert.Equal(180, values.Series(0).Points.Count)
            Assert.Equal(FirstValue(head.VAL_DATA(0), index, CInt(head.VAL_DATA(1).Trim("'"c))), values.Series(0).Points(0).YValues(0), 6)
            ' The waveform's time labels come from the span the header gives (18 cycles in 1920 samples).
            Dim wave = CType(ProgramRun.Field(ProgramRun.Field(frm, "Usc_EventGraphCell_Wave"), "Cht_Graph"), Chart)
            Assert.Equal(7, wave.Series.Count)
            Assert.EndsWith(" ms", wave.Series(0).Points.Last.AxisLabel)
            Assert.InRange(Double.Parse(wave.Series(0).Points.Last.AxisLabel.Split(" "c)(0)), 300, 400)
        Finally
            mdi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EventViewerPagesChecksAndFollowsTheFullScaleCursor()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            Dim full = Application.OpenForms.OfType(Of Frm_FSFSEVMAIN).Last
            ' The full-scale form shows the packed power file with the events marked.
            Dim fullData = CType(ProgramRun.Field(full, "Ary_GraphData"), DataSet())
            Assert.True(fullData(0).Tables("GRAPH_DATA").Rows.Count > 0)
            Assert.Equal(fullData(0).Tables("GRAPH_DATA").Rows.Count, fullData(1).Tables("GRAPH_DATA").Rows.Count)
            Assert.Contains(fullData(1).Tables("GRAPH_DATA").Rows.Cast(Of DataRow), Function(r) r.ItemArray.Skip(3).Any(Function(v) v.ToString <> "----"))

            Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
            CType(ProgramRun.Field(frm, "Btn_PageForwardLarge"), Button).PerformClick()
            Assert.Equal(frm.PageDataRecNum \ 2, start.Value)
            CType(ProgramRun.Field(frm, "Btn_PageBackSmall"), Button).PerformClick()
            Assert.Equal(Math.Max(frm.PageDataRecNum \ 2 - frm.PageDataRecNum \ 4, 0), start.Value)
            frm.MoveDisplay(10, 10)
            Assert.Equal(start.Maximum, start.Value)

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
    Public Sub EventCsvHoldsTheSelectedEventsValues()
        Dim mdi = Open(Of Mdi_FSEVMAIN)("Tsb_OpenEvent")
        Try
            Dim frm = mdi.Pub_FSEVMAIN
            SelectFirstEvent(frm)
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")
            ProgramRun.Run(frm, "Fnc_CsvOut", ProgramRun.Field(frm, "Dts_ValueData"), 1, file)
            Dim lines = IO.File.ReadAllLines(file)
            IO.File.Delete(file)
            Assert.Equal(8, lines.Length)
            Assert.StartsWith("DATE,TIME,ELAPSED TIME,CHANNEL,1,2,", lines(0))
            Dim first = lines(1).Split(","c)
            Assert.Equal("V1[V]", first(3))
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
        Dim failure As Exception = Nothing
        Dim rows, pages, expected As Integer
        Try
            ProgramRun.Answer(Function(f)
                                  If Not TypeOf f Is Frm_FSEVPRCONF Then Return False
                                  f.BeginInvoke(Sub()
                                                    Try
                                                        ProgramRun.Answer(Function(p)
                                                                              If Not TypeOf p Is PrintPreviewDialog Then Return False
                                                                              p.BeginInvoke(Sub() p.Close())
                                                                              Return True
                                                                          End Function)
                                                        ProgramRun.Click(f, "Btn_PrtLst")
                                                        rows = CType(ProgramRun.Field(f, "Prv_PrintRows"), IList).Count
                                                        expected = CInt(ProgramRun.Field(f, "Prv_LstPrt_Page_End"))
                                                        Dim document = CType(ProgramRun.Field(f, "PrDoc_List"), Printing.PrintDocument)
                                                        Dim more As Boolean
                                                        Do
                                                            Using page As New Bitmap(827, 1169), g = Graphics.FromImage(page)
                                                                Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(70, 55, 687, 1064), New Rectangle(0, 0, 827, 1169), document.DefaultPageSettings)
                                                                ProgramRun.Run(f, "PrDoc_List_PrintPage", document, args)
                                                                more = args.HasMorePages
                                                            End Using
                                                            pages += 1
                                                        Loop While more AndAlso pages < 1000
                                                    Catch ex As Exception
                                                        failure = ex
                                                    Finally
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

End Class
