Imports System.Drawing.Printing
Imports System.Globalization
Imports ZalroTra

''' <summary>The EN50160 viewer (Frm_FSENMAIN) as Usc_LocalData opens it, evaluated through the AMP2en stand-in.</summary>
Public Class EnViewerTests

    ''' <summary>
    ''' Tabs that hold the tests worked out from interval records. They must all be shown for a
    ''' 10-second recording and all be hidden for a slower one.
    ''' </summary>
    Private Shared ReadOnly IntervalTabs As String() = {"Tab_Freq_Test1", "Tab_Freq_Test2", "Tab_Volt_Test1", "Tab_Volt_Test2", "Tab_Flick_Test", "Tab_Vunb_Test", "Tab_Harm_Test1", "Tab_Harm_Test2"}
    ''' <summary>
    ''' Tabs that hold the event tests. They must be shown for both recording rates.
    ''' </summary>
    Private Shared ReadOnly EventTabs As String() = {"Tab_Swell_Test", "Tab_Dip_Test", "Tab_Int_Test"}

    ''' <summary>A data set the meter stand-in recorded every 10 sec. (interval code 3), filed in PcData.</summary>
    Private Shared Function RecordTenSeconds(span As TimeSpan) As String
        ' Each call gets its own temp folder for the meter media, so runs never read each other's
        ' records.
        Dim media = IO.Path.Combine(IO.Path.GetTempPath(), "meter-" & Guid.NewGuid.ToString("N"))
        Dim meter As New MeterStandIn.Meter("PQ6315", ProgramRun.Serial, media)
        ' Answers the settings query G1 with the default settings, changing only the Interval
        ' field from 7 to 3. The other defaults stay as they are.
        meter.Answer("G1", Text.Encoding.ASCII.GetBytes(MeterStandIn.Meter.DefaultSettings.Replace("Interval=7", "Interval=3")), True)
        ' Writes records that cover the given span into the media's MEM folder. The files are
        ' taken from there below.
        MeterStandIn.Recording.RecordPast(meter, span, IO.Path.Combine(media, "MEM"))
        ' The set is filed under PcData, then the serial, then eight hex characters of a new GUID,
        ' inside the program's data root. Open's RefreshPcMeasureData then lists it, and
        ' SetSelection picks it by this path.
        Dim target = IO.Path.Combine(ProgramRun.DataRoot, "PcData", ProgramRun.Serial, Guid.NewGuid.ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(target)
        ' Only the files of the first folder under MEM are copied. GetDirectories(...)(0) throws
        ' if the recording made no folder there.
        For Each file In IO.Directory.GetFiles(IO.Directory.GetDirectories(IO.Path.Combine(media, "MEM"))(0))
            IO.File.Copy(file, IO.Path.Combine(target, IO.Path.GetFileName(file)))
        Next
        ' The media folder is removed once copied, so every check reads the PcData copy.
        IO.Directory.Delete(media, True)
        Return target
    End Function

    ''' <summary>Selects the data set and clicks EN50160 in the data list; the report parameters asked for first are taken with OK.</summary>
    Private Shared Function Open(folder As String, Optional parameters As Func(Of Form, Boolean) = Nothing) As Frm_FSENMAIN
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(folder, False)
        ' The viewers already open are noted first, so Except leaves only the one this click
        ' opens. Single fails if the click opens none or more than one.
        Dim before = Application.OpenForms.OfType(Of Frm_FSENMAIN).ToArray
        ' The default answer clicks OK on the report-parameter form and returns False for any
        ' other form. A caller can pass its own answer to inspect the form before OK.
        ProgramRun.Answer(If(parameters, Function(f) If(TypeOf f Is Frm_FSDLREPR, ProgramRun.Click(f, "Btn_OK"), False)))
        ' The answer must be registered before this click, because the parameter form appears
        ' during it. PerformClick raises Click as a user's click would.
        CType(ProgramRun.Field(main.Usc_LocalData, "Tsb_OpenEN"), ToolStripButton).PerformClick()
        Return Application.OpenForms.OfType(Of Frm_FSENMAIN).Except(before).Single
    End Function

    Private Shared Function TabShown(en As Frm_FSENMAIN, name As String) As Boolean
        ' Visibility is read from the docking page's TabVisible, the flag the viewer sets per
        ' test.
        Return CType(ProgramRun.Field(en, name), C1.Win.C1Command.C1DockingTabPage).TabVisible
    End Function

    Private Shared Function Cell(en As Frm_FSENMAIN, table As String, label As String) As String
        ' The table is a result user control and the label is one of its fields. For example,
        ' table Usc_Interval_Freq_Test1 with label Lbl_Row2_Col2.
        Return CType(ProgramRun.Field(ProgramRun.Field(en, table), label), Label).Text
    End Function

    <Fact>
    Public Sub EvaluationFillsEachTabWithTheData()
        ' The count of records is read from the file below rather than assumed from the 30
        ' minutes.
        Dim folder = RecordTenSeconds(TimeSpan.FromMinutes(30))
        Dim en = Open(folder)
        Assert.All(IntervalTabs.Concat(EventTabs), Sub(t) Assert.True(TabShown(en, t), t))
        Dim lines = IO.File.ReadAllLines(IO.Directory.GetFiles(folder, "INP*.PQD")(0))
        ' The frequency column is found by its header, so the check does not depend on column
        ' order.
        Dim at = Array.IndexOf(lines(1).Split(","c), "AVG_f[Hz]")
        ' Parsed with the invariant culture, so a machine whose locale uses a decimal comma still
        ' reads the values.
        Dim freq = lines.Skip(2).Select(Function(l) Double.Parse(l.Split(","c)(at), CultureInfo.InvariantCulture)).ToArray
        ' Row 2 must match the lowest AVG_f and row 3 the highest, both at two decimals. Row 5
        ' must match the number of records.
        Assert.Equal(freq.Min.ToString("0.00"), Cell(en, "Usc_Interval_Freq_Test1", "Lbl_Row2_Col2"))
        Assert.Equal(freq.Max.ToString("0.00"), Cell(en, "Usc_Interval_Freq_Test1", "Lbl_Row3_Col2"))
        Assert.Equal(freq.Length.ToString, Cell(en, "Usc_Interval_Freq_Test1", "Lbl_Row5_Col2"))
        ' V1's dips (65.2 %) fall in the 40 row of the classes 5 < 40 < 70 < 80.
        Dim dipRows = IO.File.ReadAllLines(IO.Path.Combine(folder, "en", "en_dip.txt")).SkipWhile(Function(l) l <> "[V1]").Skip(1).Take(4)
        ' Each of the four class lines after [V1] is summed over all its fields. The expected
        ' array puts the viewer's dip count in the second position and zero in the others.
        Assert.Equal({0, CInt(Cell(en, "Usc_Event_Dip_Test", "Lbl_Row1_Col1")), 0, 0}, dipRows.Select(Function(l) l.Split(","c).Sum(Function(n) CInt(n))))
    End Sub

    ''' <summary>Data recorded less often than every 10 sec. has no interval parameters, so only the event tests are evaluated;
    ''' the data check refuses an event period that ends where it starts.</summary>
    <Fact>
    Public Sub SlowRecordsGetOnlyTheEventTests()
        ' Each default is the opposite of what the asserts expect, so the test fails if the
        ' parameter form never reaches the answer.
        Dim intervalPage As Boolean = True, dipEditShown As Boolean, emptyPeriodTaken As Boolean = True
        Dim en = Open(ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30)),
                      Function(f)
                          If Not TypeOf f Is Frm_FSDLREPR Then Return False
                          ' The interval page is looked up by its key; a slow recording must not
                          ' offer it.
                          intervalPage = CType(ProgramRun.Field(f, "Tab_Control"), TabControl).TabPages.ContainsKey(CONST_TAB_INTE_NAM)
                          dipEditShown = CType(ProgramRun.Field(f, "Btn_Dip_Value_Edit"), Button).Visible
                          ' The original From time is kept so it can be restored before OK, which
                          ' then runs on the real period.
                          Dim from = CType(ProgramRun.Field(f, "Dtp_Event_From_HMS"), DateTimePicker), start = from.Value
                          ' Copying the To time into From makes the event period start and end at
                          ' the same time.
                          from.Value = CType(ProgramRun.Field(f, "Dtp_Event_To_HMS"), DateTimePicker).Value
                          ' FrmDataCheck is called directly and its Boolean result is kept. False
                          ' means the form refused the empty period.
                          emptyPeriodTaken = CBool(ProgramRun.Run(f, "FrmDataCheck"))
                          from.Value = start
                          ' The result of clicking OK becomes the answer's handled flag.
                          Return ProgramRun.Click(f, "Btn_OK")
                      End Function)
        Assert.False(intervalPage)
        Assert.True(dipEditShown)
        Assert.False(emptyPeriodTaken)
        Assert.All(IntervalTabs, Sub(t) Assert.False(TabShown(en, t), t))
        Assert.All(EventTabs, Sub(t) Assert.True(TabShown(en, t), t))
    End Sub

    ''' <summary>A narrower voltage range and a dip duration taken out in the list editor, saved and re-evaluated.</summary>
    <Fact>
    Public Sub ChangedParameterChangesTheVerdict()
        Dim folder = RecordTenSeconds(TimeSpan.FromMinutes(30))
        Dim en = Open(folder)
        ' The verdict is read before any change, so the end can show that the re-evaluation moved
        ' it.
        Dim verdict = Cell(en, "Usc_Interval_Volt_Test1", "Lbl_Result_Col2")
        ' The answer posts its steps with BeginInvoke, so they run inside the parameter form's own
        ' message loop after it shows. Return True marks the form as handled at once.
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLREPR Then Return False
                              f.BeginInvoke(New Action(Sub()
                                                           Dim pages = CType(ProgramRun.Field(f, "Tab_Control"), TabControl)
                                                           ' Switches to the event page before clicking the
                                                           ' dip-duration button that sits on it.
                                                           pages.SelectedTab = pages.TabPages(CONST_TAB_EVEN_NAM)
                                                           ' This click opens the list editor. Its answer and
                                                           ' the edit dialog's answer are registered below,
                                                           ' before Tsb_DisplayEdit is clicked, so they are in
                                                           ' place when this runs.
                                                           ProgramRun.Click(f, "Btn_Dip_Kikan_Edit")
                                                           CType(ProgramRun.Field(f, "Num_Voltage_Range1_From"), NumericUpDown).Value = -1
                                                           ' The range becomes -1 to 1, which the saved
                                                           ' parameter file must show as "-1,1".
                                                           CType(ProgramRun.Field(f, "Num_Voltage_Range1_To"), NumericUpDown).Value = 1
                                                           ProgramRun.Click(f, "Btn_OK")
                                                       End Sub))
                              Return True
                          End Function)
        ' The dip times: the last deleted, the first edited (a value out of range keeps the editor open).
        Dim refused = False
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLEDIT Then Return False
                              Dim text = CType(ProgramRun.Field(f, "Txt_Data"), TextBox)
                              ' 99999 is out of range, so OK must leave the editor open and put
                              ' 0.01 back in the box.
                              text.Text = "99999"
                              ProgramRun.Click(f, "Btn_OK")
                              ' Both conditions must hold after the refused OK: the form is still
                              ' visible and the box reads 0.01.
                              refused = f.Visible AndAlso text.Text = "0.01"
                              ' 0.02 is in range, so this OK closes the editor with the new first
                              ' time.
                              text.Text = "0.02"
                              Return ProgramRun.Click(f, "Btn_OK")
                          End Function)
        OnShown(Of Frm_FSDLLIST)(Sub(f)
                                     Dim list = CType(ProgramRun.Field(f, "Lst_Data"), ListBox)
                                     ' The last entry is deleted before the first is edited, so
                                     ' the deletion cannot shift the index being edited.
                                     list.SelectedIndex = list.Items.Count - 1
                                     ProgramRun.Click(f, "Btn_Delete")
                                     list.SelectedIndex = 0
                                     ProgramRun.Click(f, "Btn_Edit")
                                     ' OK on the list hands the edited times back to the parameter
                                     ' form, whose OK then saves them.
                                     ProgramRun.Click(f, "Btn_OK")
                                 End Sub)
        ' This click runs the whole chain: the parameter form, then the list editor, then the edit
        ' dialog. When it returns, the parameter file in the data folder holds the saved values.
        CType(ProgramRun.Field(en, "Tsb_DisplayEdit"), ToolStripButton).PerformClick()
        Dim saved = IO.File.ReadAllLines(IO.Path.Combine(folder, STR_RPT_PRM_FNAM))
        Assert.Contains(INTERVAL_VOLTAGE_TEST1_RANGE & "=-1,1", saved)
        Assert.True(refused)
        ' Five times remain: the first changed to 0.02, the rest kept, the last one removed.
        Assert.Contains(EVENT_DIP_TEST1_TIME & "=0.02,0.20,0.50,1.00,5.00", saved)
        Assert.NotEqual(verdict, Cell(en, "Usc_Interval_Volt_Test1", "Lbl_Result_Col2"))
    End Sub

    ''' <summary>Answers the next form of type T, once it is shown, with the action, run from its own message loop.</summary>
    Private Shared Sub OnShown(Of T As Form)(action As Action(Of T))
        ' The handler only posts the action and returns True. BeginInvoke queues it, so it runs
        ' after the form is shown and inside the form's own message loop.
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is T Then Return False
                              f.BeginInvoke(Sub() action(CType(f, T)))
                              Return True
                          End Function)
    End Sub

    ''' <summary>
    ''' Print from the tool bar: the header dialog, then the preview with its print and PDF buttons.
    ''' Print sends every page of the report to the printer, and the PDF holds the same pages.
    ''' Cancel in the dialog hands the viewer back.
    ''' </summary>
    <Fact>
    Public Sub PrintAndPdfHoldTheReportPages()
        ' A shorter 20-minute recording is enough here; the report only has to span more pages
        ' than there are tabs.
        Dim en = Open(RecordTenSeconds(TimeSpan.FromMinutes(20)))
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
        Dim buttons As String() = Nothing
        Dim printed = 0
        ' Pages the printer gets: not drawn by a preview controller, alone or inside Mono's status-dialog wrapper.
        AddHandler CType(ProgramRun.Field(en, "PrDoc_List"), PrintDocument).PrintPage, Sub(s, e)
                                                                                        ' The controller is unwrapped until it is no longer
                                                                                        ' a status-dialog wrapper. A page drawn for the
                                                                                        ' preview then shows up as PreviewPrintController
                                                                                        ' and is not counted.
                                                                                        Dim c = CType(s, PrintDocument).PrintController
                                                                                        Do While TypeOf c Is PrintControllerWithStatusDialog
                                                                                            c = CType(ProgramRun.Field(c, "underlyingController"), PrintController)
                                                                                        Loop
                                                                                        If Not TypeOf c Is PreviewPrintController Then printed += 1
                                                                                    End Sub
        ' Cancel in the header dialog (Print > Report...) leaves the viewer working.
        ProgramRun.Answer(Function(f) If(TypeOf f Is Frm_FSENPRCONF, ProgramRun.Click(f, "Btn_Cancel"), False))
        CType(ProgramRun.Field(en, "Tmi_Print_Menu_Report"), ToolStripMenuItem).PerformClick()
        ' The viewer must be enabled again after Cancel, and not left blocked by the dialog.
        Assert.True(en.Enabled)
        ProgramRun.Answer(Function(f) If(TypeOf f Is Frm_FSENPRCONF, ProgramRun.Click(f, "Btn_OK"), False))
        OnShown(Of PrintPreviewDialog)(Sub(p)
                                           ' The preview has one tool strip; the tooltips of its
                                           ' items are recorded for the check below.
                                           Dim tools = p.Controls.OfType(Of ToolStrip).Single
                                           buttons = tools.Items.Cast(Of ToolStripItem).Select(Function(i) i.ToolTipText).ToArray
                                           ProgramRun.Answer(Function(f)
                                                                 ' The print dialog shows as a form whose type is
                                                                 ' named DialogForm, with a private owner field set
                                                                 ' to the PrintDialog. Only that form has its accept
                                                                 ' button clicked.
                                                                 If f.GetType.Name <> "DialogForm" OrElse Not TypeOf ProgramRun.Field(f, "owner") Is PrintDialog Then Return False
                                                                 CType(ProgramRun.Field(ProgramRun.Field(f, "owner"), "accept_button"), Button).PerformClick()
                                                                 Return True
                                                             End Function)
                                           ' Item 0 is Print. The answer above accepts the print
                                           ' dialog, and each page it sends raises PrintPage with
                                           ' a non-preview controller.
                                           tools.Items(0).PerformClick()
                                           OnShown(Of Frm_FSDLPDFF)(Sub(d)
                                                                        ' The save-file answer from ProgramTests.Pick is
                                                                        ' registered before Btn_PdfOut opens the file
                                                                        ' dialog, so the PDF is written to the pdf path.
                                                                        ProgramRun.Answer(ProgramTests.Pick(pdf))
                                                                        ProgramRun.Click(d, "Btn_PdfOut")
                                                                    End Sub)
                                           tools.Items(1).PerformClick()
                                           ' Closing the preview lets the Tsb_PrintList click
                                           ' below return.
                                           p.Close()
                                       End Sub)
        CType(ProgramRun.Field(en, "Tsb_PrintList"), ToolStripButton).PerformClick()
        Assert.Equal({"Print", "PDF output"}, buttons.Take(2))
        ' Int_AllPageCount is the viewer's total page count. It must exceed eleven, the number of
        ' tabs.
        Dim pages = CInt(ProgramRun.Field(en, "Int_AllPageCount"))
        Assert.True(pages > IntervalTabs.Length + EventTabs.Length)
        ' Equal counts mean that every report page reached the printer once, with preview pages
        ' left out.
        Assert.Equal(pages, printed)
        Using document = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Assert.Equal(pages, document.PageCount)
            ' Each Flate stream is whole: it ends with the Adler-32 of what it inflates to.
            For Each item In document.Internals.GetAllObjects.OfType(Of PdfSharp.Pdf.PdfDictionary).Where(Function(o) o.Elements.GetName("/Filter") = "/FlateDecode")
                Dim value = item.Stream.Value
                ' The last four bytes are stored high byte first. They are reversed so
                ' BitConverter, on a little-endian machine, reads them as the Adler-32 worked out
                ' from the inflated data.
                Assert.Equal(PdfSharp.Internal.Png.BigGustave.Adler32Checksum.Calculate(item.Stream.UnfilteredValue), BitConverter.ToInt32(value.Skip(value.Length - 4).Reverse.ToArray, 0))
            Next
        End Using
    End Sub

End Class
