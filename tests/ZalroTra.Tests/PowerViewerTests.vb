Imports System.Drawing.Printing
Imports ZalroTra

''' <summary>The power data viewer (Mdi_FSVWMAIN / Frm_FSVWMAIN) as the data list's Power button opens it.</summary>
Public Class PowerViewerTests
    Implements IDisposable

    ''' <summary>Closes the viewers a test opened.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each viewer In Application.OpenForms.OfType(Of Mdi_FSVWMAIN).ToArray
            viewer.Close()
        Next
    End Sub

    ''' <summary>Records a data set, opens it as Usc_LocalData does (row selected, Power), and waits until the viewer is filled.</summary>
    Private Shared Function Open(span As TimeSpan, ByRef records As List(Of String())) As Frm_FSVWMAIN
        Dim folder = ProgramRun.RecordDataSet(span)
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        Dim list = CType(ProgramRun.Field(main, "Usc_LocalData"), Usc_LocalData)
        Dim before = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).ToArray
        list.SetSelection(folder, True)
        Dim viewer = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Except(before).Single
        ProgramRun.Pump(Function() viewer.Enabled, 30)
        records = IO.File.ReadAllLines(IO.Directory.GetFiles(folder, "INP*")(0)).Skip(2).Select(Function(l) l.Split(","c)).ToList
        Return viewer.Pub_FSVWMAIN
    End Function

    ''' <summary>Row r of a data list as the sheet shows it.</summary>
    Private Shared Function ListRow(frm As Frm_FSVWMAIN, r As Integer) As String()
        Dim sheet = ProgramRun.Field(ProgramRun.Field(frm, "Usc_DataList1"), "Spr_DataListSheet")
        Return Enumerable.Range(0, CInt(sheet.ColumnCount)).Select(Function(c) CStr(sheet.Cells(r, c).Text)).ToArray
    End Function

    Private Shared Function ListRows(frm As Frm_FSVWMAIN) As Integer
        Return CInt(ProgramRun.Field(ProgramRun.Field(frm, "Usc_DataList1"), "Spr_DataListSheet").RowCount)
    End Function

    ''' <summary>Answers the next save dialog (Mono's file dialog form) with the given path.</summary>
    Private Shared Sub SaveAs(path As String)
        ProgramRun.Answer(Function(f)
                              If Not f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Save") Then Return False
                              f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                              f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                              Return True
                          End Function)
    End Sub

    ''' <summary>Failures of the actions run on modal forms.</summary>
    Private Shared ReadOnly Failures As New List(Of Exception)

    ''' <summary>Runs the action on the modal form of type T once it is shown, after its opener's call has returned to the message loop.</summary>
    Private Shared Sub OnShown(Of T As Form)(action As Action(Of T))
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is T Then Return False
                              f.BeginInvoke(Sub()
                                                Try
                                                    action(CType(f, T))
                                                Catch ex As Exception
                                                    Failures.Add(ex)
                                                Finally
                                                    f.Close()
                                                End Try
                                            End Sub)
                              Return True
                          End Function)
    End Sub

    ''' <summary>Closes the print preview once shown, before its first paint renders every page (the list's run to a hundred and more).</summary>
    Private Shared Sub Unrendered(preview As PrintPreviewDialog)
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      If Not preview.Visible Then Return
                      RemoveHandler preview.VisibleChanged, handler
                      preview.BeginInvoke(New Action(AddressOf preview.Close))
                  End Sub
        AddHandler preview.VisibleChanged, handler
    End Sub

    ''' <summary>Draws one page of a print document as the preview would, on a bitmap.</summary>
    Private Shared Function PrintPage(owner As Object, handler As String, document As PrintDocument) As PrintPageEventArgs
        Dim page As New Bitmap(827, 1169)
        Dim settings = document.DefaultPageSettings
        Dim args As New PrintPageEventArgs(Graphics.FromImage(page), New Rectangle(70, 60, 687, 1059), New Rectangle(0, 0, 827, 1169), settings)
        ProgramRun.Run(owner, handler, document, args)
        Return args
    End Function

    <Fact>
    Public Sub GraphsAndListShowTheFileValues()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Assert.Equal(records.Count, ListRows(frm))
        Dim row = ListRow(frm, 0)
        Assert.Equal(records(0)(1), row(1))
        Assert.Equal(records(0).Skip(3).Take(10), row.Skip(3).Take(10))
        Dim cell = CType(ProgramRun.Field(frm.Usc_GraphMain, "Usc_GraphCell1"), CyteVik.Usc_GraphCell)
        Dim chart = CType(ProgramRun.Field(cell, "Cht_Graph"), DataVisualization.Charting.Chart)
        Dim series = chart.Series.Where(Function(s) s.Enabled AndAlso s.Points.Count > 0).ToArray
        Assert.NotEmpty(series)
        Assert.Equal(records.Count, series(0).Points.Count)
        ' The first cell's graph stands whole below the head, with the list below it.
        Assert.Equal(chart.ClientSize.Height, ProgramRun.VisibleHeight(chart))
    End Sub

    <Fact>
    Public Sub PagingAndCursorMove()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromHours(3), records)
        Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
        Dim first = start.Value
        Assert.Equal(records(0)(1), ListRow(frm, 0)(1))
        ProgramRun.Click(frm, "Btn_PageForwardLarge")
        Assert.Equal(first + frm.PageDataRecNum \ 2, start.Value)
        Assert.Equal(records(frm.PageDataRecNum \ 2)(1), ListRow(frm, 0)(1))

        Dim cursor = frm.CursorPos
        CType(ProgramRun.Field(frm.Usc_GraphMain, "Btn_CursorForward"), Button).PerformClick()
        Assert.Equal(cursor + 1, frm.CursorPos)
        Dim sheet = ProgramRun.Field(ProgramRun.Field(frm, "Usc_DataList1"), "Spr_DataListSheet")
        Assert.Equal(frm.CursorPos - 1, CInt(sheet.ActiveRowIndex))
        CType(ProgramRun.Field(frm.Usc_GraphMain, "Btn_CursorBack"), Button).PerformClick()
        Assert.Equal(cursor, frm.CursorPos)
    End Sub

    <Fact>
    Public Sub FullScaleOverviewShowsTheFileAndAClickJumpsThere()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromHours(3), records)
        CType(ProgramRun.Field(frm, "Tsb_DisplayFullScale"), ToolStripButton).PerformClick()
        Dim overview = frm.MdiParent.MdiChildren.OfType(Of Frm_FSFSMAIN).Single
        Dim cell = CType(ProgramRun.Field(overview.Usc_GraphMain, "Usc_GraphCell1"), CyteVik.Usc_GraphCell)
        Dim chart = CType(ProgramRun.Field(cell, "Cht_Graph"), DataVisualization.Charting.Chart)
        Dim shown = chart.Series.Where(Function(x) x.Enabled AndAlso x.Points.Count > 0).First.Points.Count
        Assert.InRange(shown, 2, records.Count)
        ' A click halfway along the overview moves the viewer to about the middle of the file.
        ProgramRun.Run(overview, "Usc_GraphMain_ExEventChartClick", Point.Empty, shown \ 2)
        Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar).Value
        Assert.InRange(start, records.Count \ 3, records.Count * 2 \ 3)
        Assert.Equal(records(start)(1), ListRow(frm, 0)(1))
    End Sub

    <Fact>
    Public Sub ReportSkipThinsTheRecords()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromHours(3), records)
        Dim skip = CType(ProgramRun.Field(frm, "Tsc_ReportSkip"), ToolStripComboBox)
        skip.SelectedIndex = skip.Items.Cast(Of Object).ToList.FindIndex(Function(x) x.ToString = "5")
        CType(ProgramRun.Field(frm, "Tsb_ReportSkip"), ToolStripButton).PerformClick()
        Assert.Equal(5, frm.ReportSkip)
        Assert.Equal(records(0)(1), ListRow(frm, 0)(1))
        Assert.Equal(records(5)(1), ListRow(frm, 1)(1))
        Assert.Equal(records(10)(3), ListRow(frm, 2)(3))
    End Sub

    <Fact>
    Public Sub ReportListAndCsvHoldTheData()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim header = IO.File.ReadAllLines(CType(ProgramRun.Field(frm, "Ary_DataFile"), Cls_CSALDATF())(0).FileName)(1).Split(","c)
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")
        Dim wp As String = Nothing, unit As String = Nothing, more As Boolean
        ' Report figures and the file columns they come from (powers in k).
        Dim figures = {("Prv_A1_max", "MAX_A1[A]", 1.0), ("Prv_A3_max", "MAX_A3[A]", 1.0), ("Prv_P_max", "MAX_P[W]", 1000.0), ("Prv_Q_max", "MAX_Q[var]", 1000.0),
                       ("Prv_S_max", "MAX_S[VA]", 1000.0), ("Prv_PF_max", "MAX_PF[]", 1.0), ("Prv_PF1_min", "MIN_PF1[]", 1.0)}
        Dim shown As New List(Of String)
        Dim failure As Exception = Nothing
        OnShown(Of Frm_FSPRCONF)(Sub(conf)
                                     Try
                                         ' The report: its preview computes the figures on its first page.
                                         Unrendered(CType(ProgramRun.Field(conf, "PpDia_ReportList"), PrintPreviewDialog))
                                         ProgramRun.Click(conf, "Btn_PrtRpt")
                                         PrintPage(conf, "PrDoc_Report_PrintPage", CType(ProgramRun.Field(conf, "PrDoc_Report"), PrintDocument))
                                         wp = CStr(ProgramRun.Field(conf, "Prv_WP"))
                                         shown.AddRange(figures.Select(Function(f) CStr(ProgramRun.Field(conf, f.Item1))))
                                         unit = CType(ProgramRun.Field(conf, "Cmb_EleUnit"), ComboBox).Text
                                         ' The list.
                                         Unrendered(CType(ProgramRun.Field(conf, "PpDia_ReportList"), PrintPreviewDialog))
                                         ProgramRun.Click(conf, "Btn_PrtLst")
                                         more = PrintPage(conf, "PrDoc_List_PrintPage", CType(ProgramRun.Field(conf, "PrDoc_List"), PrintDocument)).HasMorePages
                                         SaveAs(csv)
                                         ProgramRun.Click(conf, "Btn_Csv")
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        CType(ProgramRun.Field(frm, "Tsb_PrintList"), ToolStripButton).PerformClick()
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(Failures)
        ' Closing the print setup hands the viewer back.
        Assert.True(frm.MdiParent.Enabled)
        Dim value = Function(text As String) Double.Parse(text, Globalization.CultureInfo.InvariantCulture)
        ' The report's energy total is the last reading of the WP+ counter, in the chosen unit (k by default).
        Assert.Equal("k", unit)
        Assert.Equal((Fix(value(records.Last()(Array.IndexOf(header, "INTEG_WP+[Wh]"))) / 100) / 10).ToString("0.0"), wp)
        ' Its maxima and minima are those of the file's columns of the same names, read where its tables place them for 3P4W.
        Dim extreme = Function(column As String, scale As Double) As String
                          Dim values = records.Select(Function(r) value(r(Array.IndexOf(header, column))) / scale)
                          Return Math.Round(If(column.StartsWith("MIN_"), values.Min(), values.Max()), 4).ToString("0.0000")
                      End Function
        Assert.Equal(figures.Select(Function(f) extreme(f.Item2, f.Item3)), shown)
        ' The list runs on past its first page (four values a page across).
        Assert.True(more)
        ' The CSV: the average row over the data, then one numbered row per record.
        Dim lines = IO.File.ReadAllLines(csv)
        Dim average = lines.First(Function(l) l.StartsWith(",,Average,")).Split(","c)
        Assert.Equal(records.Average(Function(r) value(r(3))), value(average(3)), 3)
        Dim rows = lines.SkipWhile(Function(l) Not l.StartsWith("No,")).Skip(1).Select(Function(l) l.Split(","c)).ToList
        Assert.Equal(records.Count, rows.Count)
        Assert.Equal(value(records(0)(3)), value(rows(0)(3)))
        Assert.Equal(value(records.Last()(50)), value(rows.Last()(50)))
    End Sub

    <Fact>
    Public Sub SyncShowsAndRecordsTheMeterLive()
        Using line As New MeterLine
            Dim main = ProgramRun.Main()
            ' The meter as the main form's port probe finds it, handed to the sync frame as Tsb_RunSync_Click does for one meter.
            ProgramRun.Run(main, "GetMeterThread", line.Port)
            Dim viewer As New Mdi_FSVWMAIN
            viewer.RunMode = 1
            viewer.Meter = {main.Meter(line.Serial)}
            viewer.DataFolderName = String.Empty
            viewer.DataFileName = String.Empty
            viewer.Show(main)
            Dim frm = viewer.Pub_FSVWMAIN
            Try
                Assert.True(ProgramRun.Pump(Function() ListRows(frm) >= 3, 60), String.Join("|", ProgramRun.Messages))
                Dim row = ListRow(frm, 0)
                Dim volts As Double
                Assert.True(Double.TryParse(row(3), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, volts), row(3))
                Assert.InRange(volts, 200, 260)
                Dim recorded = IO.Path.Combine(ProgramRun.DataRoot, "Sync", line.Serial)
                Assert.NotEmpty(IO.Directory.GetFiles(recorded, "*", IO.SearchOption.AllDirectories))
            Finally
                ' Closing asks whether the meters keep measuring: Yes.
                ProgramRun.Answer(Function(f) If(TypeOf f Is Frm_FSDLCSYN, ProgramRun.Click(f, "Btn_Yes"), False))
                viewer.Close()
                main.Meter(line.Serial).Close()
            End Try
        End Using
        ' The program forgets the meter again, as after the user's next Refresh.
        CType(ProgramRun.Field(ProgramRun.Main(), "Tsb_Refresh"), ToolStripButton).PerformClick()
    End Sub

    ''' <summary>Files two data sets that two meters recorded (as sync partners, or each on its own) over the same span, as their downloads leave them; returns their folders.</summary>
    Private Shared Function RecordPair(span As TimeSpan, Optional partners As Boolean = True) As List(Of String)
        Dim serials = {ProgramRun.Serial, "23010002"}
        Dim folders As New List(Of String)
        Dim till = DateTime.Now
        For n = 0 To 1
            Dim media = IO.Path.Combine(IO.Path.GetTempPath(), "meter-" & Guid.NewGuid.ToString("N"))
            Dim meter As New MeterStandIn.Meter("PQ6315", serials(n), media)
            Call New MeterStandIn.Recording(meter, till - span, If(partners, serials(1 - n), "")).Finish(till, IO.Path.Combine(media, "MEM"))
            Dim target = IO.Path.Combine(ProgramRun.DataRoot, "PcData", serials(n), Guid.NewGuid.ToString("N").Substring(0, 8))
            IO.Directory.CreateDirectory(target)
            For Each file In IO.Directory.GetFiles(IO.Directory.GetDirectories(IO.Path.Combine(media, "MEM"))(0))
                IO.File.Copy(file, IO.Path.Combine(target, IO.Path.GetFileName(file)))
            Next
            folders.Add(target)
        Next
        Return folders
    End Function

    <Fact>
    Public Sub SumTabAddsTheTwoMetersOfASyncPair()
        Dim folders = RecordPair(TimeSpan.FromMinutes(30))
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        ' Partners are matched by start time within the shipped time lag.
        Dim before = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).ToArray
        CType(ProgramRun.Field(main, "Usc_LocalData"), Usc_LocalData).SetSelection(folders(0), True)
        Dim viewer = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Except(before).Single
        ProgramRun.Pump(Function() viewer.Enabled, 30)
        Dim frm = viewer.Pub_FSVWMAIN
        Assert.Equal({"[1]23010001", "[2]23010002"}, CType(ProgramRun.Field(frm, "Tab_DataList"), TabControl).TabPages.Cast(Of TabPage).Take(2).Select(Function(t) t.Text))
        ' The sum list's first value column is AVG_P[W] of both meters added, record by record.
        Dim power = Function(folder As String, r As Integer)
                        Dim lines = IO.File.ReadAllLines(IO.Directory.GetFiles(folder, "INP*")(0))
                        Return Double.Parse(lines(r + 2).Split(","c)(Array.IndexOf(lines(1).Split(","c), "AVG_P[W]")), Globalization.CultureInfo.InvariantCulture)
                    End Function
        Dim sum = ProgramRun.Field(ProgramRun.Field(frm, "Usc_DataListSum"), "Spr_DataListSheet")
        For r = 0 To 1
            Dim shown = Double.Parse(CStr(sum.Cells(r, 3).Text), Globalization.CultureInfo.InvariantCulture)
            Assert.Equal(power(folders(0), r) + power(folders(1), r), shown, 0.001 * shown)
        Next
    End Sub

    <Fact>
    Public Sub TwoSelectedDataSetsOpenAsAPairAndCloseIntoLinkedCopies()
        Dim folders = RecordPair(TimeSpan.FromMinutes(30), False)
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        ' Both rows selected (as with Ctrl+click), then Power.
        Dim list = CType(ProgramRun.Field(main, "Usc_LocalData"), Usc_LocalData)
        list.SetSelection(folders(0), False)
        CType(ProgramRun.Field(list, "Dgr_LocalDataList"), DataGridView).Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = IO.Path.GetFileName(folders(1))).Selected = True
        Dim before = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).ToArray
        CType(ProgramRun.Field(list, "Tsb_OpenPower"), ToolStripButton).PerformClick()
        Dim viewer = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Except(before).Single
        ProgramRun.Pump(Function() viewer.Enabled, 30)
        Assert.Equal({"[1]23010001", "[2]23010002"}, CType(ProgramRun.Field(viewer.Pub_FSVWMAIN, "Tab_DataList"), TabControl).TabPages.Cast(Of TabPage).Take(2).Select(Function(t) t.Text))
        ' Closing asks whether to merge: Yes; the tag dialog gets a tag and OK.
        Dim tag = "T" & Guid.NewGuid.ToString("N").Substring(0, 6) & "-"
        OnShown(Of Frm_FSDLITAG)(Sub(f)
                                     ' Each copy's folder name (the dated default tag) is shown whole, left of its progress bar.
                                     For Each n In {"1", "2"}
                                         Dim name = CType(ProgramRun.Field(f, "Lbl_DataFile" & n), Label)
                                         Assert.InRange(name.PreferredWidth, 1, Math.Min(name.Width, CType(ProgramRun.Field(f, "Prg_DataFile" & n), ProgressBar).Left - name.Left))
                                     Next
                                     ' OK without a tag warns and leaves the dialog open for one.
                                     CType(ProgramRun.Field(f, "Txt_FileTag"), TextBox).Text = ""
                                     ProgramRun.Click(f, "Btn_Ok")
                                     Assert.Equal(DialogResult.None, f.DialogResult)
                                     CType(ProgramRun.Field(f, "Txt_FileTag"), TextBox).Text = tag
                                     ProgramRun.Click(f, "Btn_Ok")
                                 End Sub)
        ProgramTests.Confirm(Sub() viewer.Close())
        Assert.Empty(Failures)
        Assert.True(viewer.IsDisposed)
        ' Each set is copied to PcData\<serial>\<tag><folder>\, its header naming the other meter.
        For n = 0 To 1
            Dim copy = IO.Path.Combine(IO.Path.GetDirectoryName(folders(n)), tag & IO.Path.GetFileName(folders(n)))
            Dim data = IO.Path.GetFileName(IO.Directory.GetFiles(folders(n), "INP*")(0))
            Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(folders(n), data)), IO.File.ReadAllBytes(IO.Path.Combine(copy, data)))
            Assert.Contains("REMOTE,'" & {"23010002", "23010001"}(n), IO.File.ReadAllText(IO.Directory.GetFiles(copy, "INI*")(0)))
        Next
    End Sub

    ''' <summary>Jobs the CUPS queue has taken.</summary>
    Private Shared Function PrinterJobs() As Integer
        Using lpstat = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return lpstat.StandardOutput.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function

    ''' <summary>
    ''' Opens the print setup, presses its report or list button, and once the preview has drawn its pages presses the preview's
    ''' PDF button (the PDF dialog's button, then the file name) and its print button (the print dialog's OK).
    ''' Returns the pages previewed and the pages printed.
    ''' </summary>
    Private Shared Function PreviewToPdfAndPrinter(frm As Frm_FSVWMAIN, button As String, document As String, pdf As String) As Integer()
        Dim pages = 0, previewed = 0, printed = 0, drawn = False
        Dim buttons = Sub(preview As PrintPreviewDialog)
                          previewed = pages
                          Dim strip = preview.Controls.OfType(Of ToolStrip).First
                          OnShown(Of Frm_FSDLPDFF)(Sub(f)
                                                       SaveAs(pdf)
                                                       ProgramRun.Click(f, "Btn_PdfOut")
                                                   End Sub)
                          strip.Items(1).PerformClick()
                          ProgramRun.Answer(Function(f)
                                                If f.Text <> "Print" Then Return False
                                                f.BeginInvoke(New Action(AddressOf f.AcceptButton.PerformClick))
                                                Return True
                                            End Function)
                          pages = 0
                          strip.Items(0).PerformClick()
                          printed = pages
                      End Sub
        OnShown(Of Frm_FSPRCONF)(Sub(conf)
                                     Dim doc = CType(ProgramRun.Field(conf, document), PrintDocument)
                                     AddHandler doc.PrintPage, Sub() pages += 1
                                     AddHandler doc.EndPrint, Sub() drawn = True
                                     ' The buttons are pressed once the preview has drawn its pages, not from the message pumping of a page being drawn.
                                     ProgramRun.Answer(Function(f)
                                                           If Not TypeOf f Is PrintPreviewDialog Then Return False
                                                           Dim ready As New Timer With {.Interval = 100}
                                                           AddHandler ready.Tick, Sub()
                                                                                      If Not drawn Then Return
                                                                                      ready.Dispose()
                                                                                      OnShown(Of PrintPreviewDialog)(buttons)
                                                                                  End Sub
                                                           ready.Start()
                                                           Return True
                                                       End Function)
                                     ProgramRun.Click(conf, button)
                                 End Sub)
        CType(ProgramRun.Field(frm, "Tsb_PrintList"), ToolStripButton).PerformClick()
        Assert.Empty(Failures)
        Return {previewed, printed}
    End Function

    ''' <summary>Pages of a PDF file and the height of its first, in points.</summary>
    Private Shared Function PdfPages(pdf As String) As Integer()
        Using document = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Return {document.PageCount, CInt(document.Pages(0).Height.Point)}
        End Using
    End Function

    <Fact>
    Public Sub ReportPreviewWritesItsPagesToPdfAndPrintsThem()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim before = Application.OpenForms.Cast(Of Form).ToArray
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
        Dim jobs = PrinterJobs()
        Dim pages = PreviewToPdfAndPrinter(frm, "Btn_PrtRpt", "PrDoc_Report", pdf)
        Assert.InRange(pages(0), 1, 5)
        Assert.Equal({pages(0), 842}, PdfPages(pdf))
        Assert.Equal(pages(0), pages(1))
        Assert.True(ProgramRun.Pump(Function() PrinterJobs() > jobs, 10))
        ' Once the viewer is closed, no window of the preview is left for the main window to count as open.
        frm.MdiParent.Close()
        Assert.Empty(Application.OpenForms.Cast(Of Form).Except(before))
    End Sub

    <Fact>
    Public Sub ListOfTheChosenItemsIsWrittenToPdfAndPrinted()
        ' Four items chosen for display (as the graph display editor leaves them): 30 records fit one page, a 61st starts a second.
        For Each length In {30, 61}
            Dim records As List(Of String()) = Nothing
            Dim frm = Open(TimeSpan.FromMinutes(length), records)
            Dim shown = {"AVG_V1[V]", "MAX_V1[V]", "MIN_V1[V]", "AVG_V2[V]", "SCATE_V", "CATE_MOMENT"}
            Dim wiring = CType(frm.MdiParent, Mdi_FSVWMAIN).ViewWiringIni
            For Each key In wiring.GetDictionary("3P4W").Keys.ToArray
                wiring.SetValue("3P4W", key, shown.Contains(key).ToString)
            Next
            Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
            Dim jobs = PrinterJobs()
            Dim pages = PreviewToPdfAndPrinter(frm, "Btn_PrtLst", "PrDoc_List", pdf)
            Dim expected = If(length > 60, 2, 1)
            Assert.Equal(expected, pages(0))
            Assert.Equal({expected, 842}, PdfPages(pdf))
            Assert.Equal(expected, pages(1))
            Assert.True(ProgramRun.Pump(Function() PrinterJobs() > jobs, 10))
        Next
    End Sub

    <Fact>
    Public Sub GraphIsCopiedAndPrinted()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        ' Copy: the graphs as one picture, as wide as the graph area (Mono's clipboard keeps no pictures, so it is read where it is made);
        ' the list's selected row as text, under the column names.
        CType(ProgramRun.Field(frm, "Tsb_CopyGraph"), ToolStripButton).PerformClick()
        Dim copied = CType(ProgramRun.Field(frm, "Prv_Bmp_Graph"), Bitmap)
        Assert.Equal(frm.Usc_GraphMain.Width, copied.Width)
        Assert.True(copied.Height > frm.Usc_GraphMain.Pnl_Head.Height)
        CType(ProgramRun.Field(frm, "Tsb_CopyList"), ToolStripButton).PerformClick()
        Dim lines = Clipboard.GetText().Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
        Assert.StartsWith(vbTab & vbTab & vbTab & "AVG_V1", lines(0))
        Assert.Equal(ListRow(frm, 0).Take(4), lines(1).Split(vbTab(0)).Take(4))
        ' Print: page setup OK, then the preview's print button and the print dialog's OK send one page.
        Dim pages = 0, drawn = False
        Dim document = CType(ProgramRun.Field(frm, "PrDoc_PrintGraph"), PrintDocument)
        AddHandler document.PrintPage, Sub() pages += 1
        AddHandler document.EndPrint, Sub() drawn = True
        Dim jobs = PrinterJobs()
        Dim accept = Function(title As String) Function(f As Form)
                                                    If f.Text <> title Then Return False
                                                    f.BeginInvoke(New Action(AddressOf f.AcceptButton.PerformClick))
                                                    Return True
                                                End Function
        ProgramRun.Answer(accept("Page Setup"))
        OnShown(Of PrintPreviewDialog)(Sub(preview)
                                           ProgramRun.Pump(Function() drawn, 10)
                                           Assert.Equal(1, pages)
                                           ProgramRun.Answer(accept("Print"))
                                           preview.Controls.OfType(Of ToolStrip).First.Items(0).PerformClick()
                                       End Sub)
        CType(ProgramRun.Field(frm, "Tsb_PrintGraph"), ToolStripButton).PerformClick()
        Assert.Empty(Failures)
        Assert.Equal(2, pages)
        Assert.True(ProgramRun.Pump(Function() PrinterJobs() > jobs, 10))
    End Sub

    ''' <summary>The graph cells the viewer shows.</summary>
    Private Shared Function Cells(frm As Frm_FSVWMAIN) As List(Of CyteVik.Usc_GraphCell)
        Return frm.Usc_GraphMain.Flp_Body.Controls.OfType(Of CyteVik.Usc_GraphCell).Where(Function(c) c.Visible).ToList
    End Function

    <Fact>
    Public Sub AutoPlayWalksTheCursorToTheEndAndStops()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim start = CType(ProgramRun.Field(frm, "Tsb_AutoPlayStart"), ToolStripButton)
        Dim cursor = frm.CursorPos
        start.PerformClick()
        Assert.False(start.Enabled)
        Dim timer = CType(ProgramRun.Field(frm, "Tim_AutoPlay"), Timer)
        Assert.Equal(1000, timer.Interval)
        ' A step a second as chosen; the test steps faster.
        timer.Interval = 20
        Assert.True(ProgramRun.Pump(Function() start.Enabled, 30))
        Assert.False(timer.Enabled)
        Assert.Equal(frm.PageDataRecNum, frm.CursorPos)
        Assert.True(frm.CursorPos > cursor)
    End Sub

    <Fact>
    Public Sub CheckAllMakesAGraphButtonActOnEveryGraph()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim shown = Cells(frm)
        Assert.True(shown.Count > 1)
        CType(ProgramRun.Field(frm, "Tsb_CheckAll"), ToolStripButton).PerformClick()
        Assert.All(shown, Sub(c) Assert.True(c.Chk_Select.Checked))
        CType(ProgramRun.Field(shown(0), "Btn_Min"), Button).PerformClick()
        Assert.All(shown, Sub(c) Assert.True(c.Minimize))
        CType(ProgramRun.Field(frm, "Tsb_UncheckAll"), ToolStripButton).PerformClick()
        Assert.All(shown, Sub(c) Assert.False(c.Chk_Select.Checked))
    End Sub

    <Fact>
    Public Sub GraphDisplayEditHidesAnItemAndKeepsTheChoice()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim ini = IO.Path.Combine(ProgramRun.DataRoot, "Conf", "wiring.ini")
        Dim saved = IO.File.ReadAllBytes(ini)
        Try
            ' AVG_V1 unchecked in the dialog's list, then OK.
            OnShown(Of Frm_FSDLEGRA)(Sub(f)
                                         Dim edit = CType(ProgramRun.Field(f, "Tab_Main"), TabControl).TabPages(0).Controls.OfType(Of Usc_FSDLEGRA).Single
                                         Dim grid = CType(ProgramRun.Field(edit, "Dgr_EditGraph"), DataGridView)
                                         Assert.True(grid.Visible)
                                         grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "AVG_V1[V]").Cells(0).Value = False
                                         ProgramRun.Click(f, "Btn_Ok")
                                     End Sub)
            CType(ProgramRun.Field(frm, "Tsb_DisplayEdit"), ToolStripButton).PerformClick()
            Assert.Empty(Failures)
            Dim sheet = ProgramRun.Field(ProgramRun.Field(frm, "Usc_DataList1"), "Spr_DataListSheet")
            Dim visible = Function(label As String) CBool(sheet.Columns(Enumerable.Range(0, CInt(sheet.ColumnCount)).First(Function(c) CStr(sheet.ColumnHeader.Columns(c).Label) = label)).Visible)
            Assert.False(visible("AVG_V1"))
            Assert.True(visible("MAX_V1"))
            Dim section = IO.File.ReadAllLines(ini, Text.Encoding.Unicode).SkipWhile(Function(l) l <> "[3P4W]").Skip(1).TakeWhile(Function(l) Not l.StartsWith("["))
            Assert.Contains("AVG_V1[V]=False", section)
            Assert.Contains("MAX_V1[V]=True", section)
        Finally
            IO.File.WriteAllBytes(ini, saved)
        End Try
    End Sub

    <Fact>
    Public Sub SubWindowShowsTheValuesAtTheCursorUntilClosed()
        Dim records As List(Of String()) = Nothing
        Dim frm = Open(TimeSpan.FromMinutes(30), records)
        Dim cell = Cells(frm)(0)
        CType(ProgramRun.Field(cell, "Btn_DispSub"), Button).PerformClick()
        Dim data = frm.MdiParent.MdiChildren.OfType(Of CyteVik.Frm_FCSGDATA).Single
        Assert.True(data.Visible)
        ' The voltage graph's values at the cursor, as the list's cursor row has them.
        Dim tiles = data.Flp_Main.Controls.Cast(Of CyteVik.Usc_FCSGDATA).ToArray
        Dim row = ListRow(frm, frm.CursorPos - 1)
        Dim number = Function(text As String) Double.Parse(text.Trim.Split(" "c)(0), Globalization.CultureInfo.InvariantCulture)
        Assert.Equal("[1]AVG_V1", tiles(0).Lbl_DataName.Text)
        Assert.Equal(number(row(3)), number(tiles(0).Lbl_DataValue.Text), 2)
        Assert.Equal(number(row(5)), number(tiles(2).Lbl_DataValue.Text), 2)
        CType(ProgramRun.Field(frm, "Tsb_SubGraphClose"), ToolStripButton).PerformClick()
        Assert.False(data.Visible)
    End Sub

End Class
