Imports System.Reflection
Imports System.Text
Imports ZalroTra

''' <summary>The preset editor (Usc_Preset) on the main form's setup page, with a meter on a serial line.</summary>
Public Class PresetTests
    Implements IClassFixture(Of MeterOnPort), IDisposable

    ''' <summary>
    ''' Serial number of the meter on the shared serial line, taken from the class fixture; the
    ''' picker dialogs are answered with it and the main form's Meter lookup is keyed by it.
    ''' </summary>
    Private ReadOnly Serial As String
    ''' <summary>
    ''' Preset files that tests created, registered so Dispose removes them after the test,
    ''' including files whose test failed partway.
    ''' </summary>
    Private ReadOnly Written As New List(Of String)

    Public Sub New(line As MeterOnPort)
        Serial = line.Line.Serial
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' IO.File.Delete does not throw for a missing file, so a file the delete test already
        ' removed is passed over quietly.
        For Each file In Written
            IO.File.Delete(file)
        Next
    End Sub

#Region "helpers"
    ''' <summary>The preset editor, shown as the main form's setup node shows it.</summary>
    Private Shared Function Editor() As Usc_Preset
        Dim main = ProgramRun.Main()
        Dim navi = CType(ProgramRun.Field(main, "Trv_MainNavi"), TreeView)
        ' Selecting the "PQ6315" node of the main navigation tree is what brings the preset editor
        ' up, and the assert below checks that it did.
        navi.SelectedNode = navi.Nodes("PQ6315")
        Dim preset = CType(ProgramRun.Field(main, "Usc_Preset"), Usc_Preset)
        Assert.True(preset.Visible)
        ' On the Basic page, where the editor opens (another test may have left another page shown).
        Dim pages = CType(ProgramRun.Field(preset, "Trv_PresetNavi"), TreeView)
        ' Pages are chosen through Trv_PresetNavi, so setting its selected node to "Basic" resets
        ' the editor to its first page before each test.
        pages.SelectedNode = pages.Nodes("Basic")
        Return preset
    End Function

    ''' <summary>The meter as the program found it (the main form's Refresh button, once).</summary>
    Private Function Meter() As Cls_CSALSRPT
        Dim main = ProgramRun.Main()
        ' Refresh is clicked only while the serial is unknown, so later calls within a run reuse
        ' the meter already found instead of scanning again.
        If main.Meter(Serial) Is Nothing Then CType(ProgramRun.Field(main, "Tsb_Refresh"), ToolStripButton).PerformClick()
        Assert.NotNull(main.Meter(Serial))
        Return main.Meter(Serial)
    End Function

    Private Shared Function Msg(name As String) As String
        ' Expected messages come from the program's own resource table in Usc_Preset's assembly,
        ' so the assertions compare against the exact text the editor shows, whatever it is.
        Return New Resources.ResourceManager("ZalroTra.Resources", GetType(Usc_Preset).Assembly).GetString(name)
    End Function

    Private Shared Function Ctl(Of T)(owner As Object, name As String) As T
        ' Reaches a named control or field on a form or user control through ProgramRun.Field and
        ' casts it to T; a wrong T fails the cast here.
        Return CType(ProgramRun.Field(owner, name), T)
    End Function

    Private Shared Sub Press(page As Usc_Preset, button As String)
        Ctl(Of ToolStripButton)(page, button).PerformClick()
    End Sub

    Private Shared Function Key(page As Usc_Preset, combo As String) As String
        ' The wiring combo's items are DictionaryEntry values, so the test compares the code in
        ' Key (such as "11" or "15") rather than the shown text.
        Return CType(Ctl(Of ComboBox)(page, combo).SelectedItem, DictionaryEntry).Key.ToString
    End Function

    ''' <summary>Runs a step of a dialog after the watcher's turn, so a message box it opens can be closed.</summary>
    Private Shared Function Later(form As Form, steps As Action) As Boolean
        ' BeginInvoke only queues the steps on the form's UI thread and returns at once; True then
        ' tells the answer loop the form is handled, while the steps run later inside the dialog's
        ' own modal loop.
        form.BeginInvoke(steps)
        Return True
    End Function

    ''' <summary>The serial picker (send, receive, reset) answered with the meter.</summary>
    Private Sub PickMeter()
        ProgramRun.Answer(Function(f)
                              ' Only the send, receive and reset pickers are answered here; any
                              ' other form gets False so another answer can take it.
                              If Not (TypeOf f Is Frm_FSPSSEND OrElse TypeOf f Is Frm_FSPSRECV OrElse TypeOf f Is Frm_FSPSREST) Then Return False
                              Ctl(Of ListBox)(f, "Lst_MachineSerial").SelectedItem = Serial
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
    End Sub

    ''' <summary>A preset file in the program's preset folder, from preset.def with one line changed; listed by the page's Refresh.</summary>
    Private Function WritePreset(page As Usc_Preset, name As String, line As String) As String
        ' Files go in the program's own preset folder, the one the editor's list shows.
        Dim file = IO.Path.Combine(Com6315.Env.Path.Preset, name & ".pre")
        Dim def = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "preset.def"))
        ' The key is the text before "=", and the multiline pattern rewrites that key's whole
        ' line; for "ID=00-077" the pattern is "(?m)^ID=[^\r\n]*", which becomes "ID=00-077". The
        ' file is written in Shift-JIS, the encoding the send test reads it back with.
        IO.File.WriteAllText(file, RegularExpressions.Regex.Replace(def, "(?m)^" & line.Split("="c)(0) & "=[^\r\n]*", line), Text.Encoding.GetEncoding("SHIFT-JIS"))
        ' Registered before Refresh, so the file is cleaned up even if listing it fails.
        Written.Add(file)
        Press(page, "Tsb_Refresh")
        Return file
    End Function

    Private Shared Sub SelectRow(page As Usc_Preset, fileName As String)
        Dim grid = Ctl(Of DataGridView)(page, "Dgr_PresetList")
        ' First throws when no row carries that file name, which fails the test at once.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("FileName").Value) = fileName)
        ' Clearing the current cell first makes the next assignment a real change even when this
        ' row is already current, so the editor loads the file again.
        grid.CurrentCell = Nothing
        grid.CurrentCell = row.Cells("FileName")
    End Sub

    Private Function MeterSettings() As String
        Dim settings As String = ""
        ' The settings text comes back through the ByRef argument, so it starts as an empty
        ' string.
        Meter().IF_CMD_GetMainBodySetting(settings)
        Return settings
    End Function
#End Region

    <Fact>
    Public Sub EditedPresetIsSavedUnderTheGivenNameAndLoadedBackFromTheList()
        Dim page = Editor()
        Press(page, "Tsb_PresetNew")
        ' The swell limit is entered as a percentage of the nominal voltage.
        Ctl(Of NumericUpDown)(page, "Num_Swell").Value = 120
        Ctl(Of DateTimePicker)(page, "Dtp_JknStaDate").Value = New Date(2027, 3, 4)
        ProgramRun.Answer(Function(f)
                              If TypeOf f IsNot Frm_FSPSNAME Then Return False
                              Ctl(Of TextBox)(f, "Txt_SaveFileName").Text = "swell120"
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
        ' Saved under a culture whose dates and times are laid out otherwise.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' fi-FI writes dates and times with dots, so slashes and colons in the saved file show
        ' that the layout does not follow the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fi-FI")
        Try
            Press(page, "Tsb_PresetSave")
        Finally
            ' The culture is restored in Finally so that later tests run under the original
            ' culture.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' 120 % of the 230 V nominal voltage is 230 × 1.2 = 276, the volts value expected in the
        ' file.
        Dim file = IO.Path.Combine(Com6315.Env.Path.Preset, "swell120.pre")
        Written.Add(file)
        ' The screen's percentage of the nominal voltage (230 V) is saved in volts; dates and times in the meter's layout.
        Assert.Contains("Quality.Swl=276" & vbCrLf, IO.File.ReadAllText(file))
        Assert.Contains("Date.Start=2027/03/04" & vbCrLf, IO.File.ReadAllText(file))
        ' The file ends its lines with CRLF, so under (?m) the \r comes just before $; each time
        ' part must be exactly two digits.
        Assert.Matches("(?m)^Time.Start=\d\d:\d\d:\d\d\r$", IO.File.ReadAllText(file))

        ' New puts the default 110 back, so the 120 read after the row is selected can only come
        ' from the saved file.
        Press(page, "Tsb_PresetNew")
        Assert.Equal(110D, Ctl(Of NumericUpDown)(page, "Num_Swell").Value)
        SelectRow(page, "swell120.pre")
        Assert.Equal(120D, Ctl(Of NumericUpDown)(page, "Num_Swell").Value)
        Assert.Equal(New Date(2027, 3, 4), Ctl(Of DateTimePicker)(page, "Dtp_JknStaDate").Value.Date)
        Dim name = Ctl(Of Label)(page, "Lbl_FileName")
        Assert.Equal("swell120", name.Text)
        ' The name shows in full above the page, clear of its group's caption.
        Assert.True(name.Width >= name.PreferredWidth)
        Assert.True(name.Bottom <= Ctl(Of Panel)(page, "Pnl_PresetEdit1").Top)
        ' A freshly loaded preset has no edits, so Save stays off until a value changes.
        Assert.False(Ctl(Of ToolStripButton)(page, "Tsb_PresetSave").Enabled)
        Dim dip = Ctl(Of NumericUpDown)(page, "Num_Dip")
        ' Steps one away from the current value in whichever direction stays inside
        ' Minimum..Maximum, so the change is always accepted.
        dip.Value = If(dip.Value = dip.Minimum, dip.Value + 1, dip.Value - 1)
        Assert.True(Ctl(Of ToolStripButton)(page, "Tsb_PresetSave").Enabled)
    End Sub

    <Fact>
    Public Sub NameDialogRefusesAnEmptyOrInvalidNameAndCancelSavesNothing()
        Dim page = Editor()
        Press(page, "Tsb_PresetNew")
        ' The folder's file count before saving; Cancel must leave it unchanged.
        Dim before = IO.Directory.GetFiles(Com6315.Env.Path.Preset).Length
        Dim stayedOpen As Boolean
        ProgramRun.Messages.Clear()
        ' The steps run through Later, so the message box each refused OK opens can be closed and
        ' the dialog reached again.
        ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSPSNAME AndAlso Later(f, Sub()
                                                                                    ' The slash makes the name invalid, and the empty
                                                                                    ' name below is refused as well.
                                                                                    Ctl(Of TextBox)(f, "Txt_SaveFileName").Text = "a/b"
                                                                                    ProgramRun.Click(f, "Btn_Ok")
                                                                                    Ctl(Of TextBox)(f, "Txt_SaveFileName").Text = ""
                                                                                    ProgramRun.Click(f, "Btn_Ok")
                                                                                    ' Sampled after both refusals, so it shows the
                                                                                    ' dialog stayed open rather than closing on a bad
                                                                                    ' name.
                                                                                    stayedOpen = f.Visible
                                                                                    ProgramRun.Click(f, "Btn_Cancel")
                                                                                End Sub))
        Press(page, "Tsb_PresetSave")
        ' Exactly these two messages, in this order, across the two refused OK presses and Cancel.
        Assert.Equal({Msg("FileNameError"), Msg("FileSaveMsg")}, ProgramRun.Messages)
        Assert.True(stayedOpen)
        Assert.Equal(before, IO.Directory.GetFiles(Com6315.Env.Path.Preset).Length)
    End Sub

    <Fact>
    Public Sub FailedCheckShowsItsPageAndOpensNoNameDialog()
        Dim page = Editor()
        Press(page, "Tsb_PresetNew")
        Dim navi = Ctl(Of TreeView)(page, "Trv_PresetNavi")
        ' Node 0 is the page that shows Pnl_PresetEdit1, so the failing field starts out on
        ' another page.
        navi.SelectedNode = navi.Nodes(0)
        Assert.True(Ctl(Of Panel)(page, "Pnl_PresetEdit1").Visible)
        ' Timed recording whose daily start is after its end.
        Ctl(Of RadioButton)(page, "Rad_JknFlg").Checked = True
        ' Noon as the daily start and 8:00 as the end puts the start after the end.
        Ctl(Of DateTimePicker)(page, "Dtp_JknStaTime").Value = Date.Today.AddHours(12)
        Ctl(Of DateTimePicker)(page, "Dtp_JknEndTime").Value = Date.Today.AddHours(8)
        ProgramRun.Messages.Clear()
        Press(page, "Tsb_PresetSave")
        Assert.Equal({Msg("PresetRangeError")}, ProgramRun.Messages)
        ' The failed check switches the editor to Pnl_PresetEdit3, the page holding the failing
        ' times.
        Assert.True(Ctl(Of Panel)(page, "Pnl_PresetEdit3").Visible)
        Assert.False(Ctl(Of Panel)(page, "Pnl_PresetEdit1").Visible)
        Assert.False(Application.OpenForms.OfType(Of Frm_FSPSNAME).Any)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedPresetOnlyWhenConfirmed()
        Dim page = Editor()
        ' A copy of preset.def with its ID line changed, listed by the page's Refresh.
        Dim file = WritePreset(page, "todelete", "ID=00-077")
        SelectRow(page, "todelete.pre")
        ProgramRun.Messages.Clear()
        Press(page, "Tsb_PresetDel")             ' the question closed unanswered: No
        Assert.Equal({Msg("DeleteFile") & vbCrLf & "（todelete.pre）"}, ProgramRun.Messages)
        Assert.True(IO.File.Exists(file))

        ' The row is selected again before the second delete, so the delete acts on it a second
        ' time.
        SelectRow(page, "todelete.pre")
        ' ProgramRun's private _Watch timer is read by reflection; it is the watcher that
        ' otherwise closes the question box unanswered (No).
        Dim watch = CType(GetType(ProgramRun).GetField("_Watch", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Timer)
        Dim yes As New Timer With {.Interval = 50}
        AddHandler yes.Tick, Sub()
                                 ' The open forms are copied with ToArray because pressing Yes
                                 ' closes the box and would change Application.OpenForms during
                                 ' the loop.
                                 For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType.Name.Contains("MessageBox")).ToArray
                                     box.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
                                 Next
                             End Sub
        ' The watcher stops before the Yes timer starts, so only the Yes timer answers this
        ' question.
        watch.Stop()
        yes.Start()
        Try
            Press(page, "Tsb_PresetDel")
        Finally
            yes.Stop()
            ' Finally restarts the watcher even on failure, so later tests still have their
            ' message boxes closed.
            watch.Start()
        End Try
        Assert.False(IO.File.Exists(file))
        Assert.DoesNotContain(Ctl(Of DataGridView)(page, "Dgr_PresetList").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("FileName").Value) = "todelete.pre")
    End Sub

    <Fact>
    Public Sub SendWritesTheSelectedPresetFileToTheMeter()
        Dim page = Editor()
        Dim file = WritePreset(page, "tosend", "ID=00-042")
        SelectRow(page, "tosend.pre")
        ' The main form must already know the meter before its serial is picked in the send
        ' dialog.
        Meter()
        PickMeter()
        ProgramRun.Messages.Clear()
        Press(page, "Tsb_PresetExp")
        Assert.Equal({Msg("IfCmdNormalEnd")}, ProgramRun.Messages)
        ' The meter's settings text must equal the file's text exactly, read back in the same
        ' Shift-JIS encoding it was written in.
        Assert.Equal(IO.File.ReadAllText(file, Text.Encoding.GetEncoding("SHIFT-JIS")), MeterSettings())
    End Sub

    <Fact>
    Public Sub SendToAMeasuringMeterReportsTheFailure()
        Dim page = Editor()
        WritePreset(page, "refused", "ID=00-043")
        SelectRow(page, "refused.pre")
        ' The settings before the refused send, compared at the end to show the meter kept them.
        Dim before = MeterSettings()
        ' A measurement running on the meter is what makes it refuse the send.
        Meter().IF_CMD_MeasureStart("")
        Try
            PickMeter()
            ProgramRun.Messages.Clear()
            Press(page, "Tsb_PresetExp")
            Assert.Equal({Msg("IfCmdError")}, ProgramRun.Messages)
        Finally
            ' Ending the measurement in Finally leaves the meter idle for the next test, even when
            ' the assert fails.
            Meter().IF_CMD_MeasureEnd()
        End Try
        Assert.Equal(before, MeterSettings())
    End Sub

    <Fact>
    Public Sub ReceiveFillsTheEditorWithTheMeterSettings()
        Dim page = Editor()
        ' The settings go straight onto the meter, set off from the editor's defaults; the ID
        ' "12-345" is expected back split at its hyphen into two boxes.
        Meter().IF_CMD_SetMainBodySetting(String.Join(vbCrLf, {"[Basic]", "Wiring=04", "NominalVoltage=100", "[Measurement]", "Quality.Swl=120", "[Other]", "ID=12-345", ""}))
        ' New sets the defaults first (swell 110), so 120 after the receive shows that the value
        ' came from the meter.
        Press(page, "Tsb_PresetNew")
        PickMeter()
        Press(page, "Tsb_PresetImp")
        Assert.Equal("04", Key(page, "Cmb_Wiring"))
        Assert.Equal(100D, Ctl(Of NumericUpDown)(page, "Num_NominalVoltage").Value)
        Assert.Equal(120D, Ctl(Of NumericUpDown)(page, "Num_Swell").Value)
        Assert.Equal("12", Ctl(Of TextBox)(page, "Txt_IdNumber1").Text)
        Assert.Equal("345", Ctl(Of TextBox)(page, "Txt_IdNumber2").Text)
    End Sub

    <Fact>
    Public Sub ResetMeterReadsBackAsTheDefaultSettings()
        Dim page = Editor()
        ' Values set off from the defaults so that the reset is visible when the settings are read
        ' back.
        Meter().IF_CMD_SetMainBodySetting(String.Join(vbCrLf, {"[Basic]", "Wiring=04", "VoltRange=1", "Freq=1", "[Measurement]", "Dem.MCyc=7", ""}))
        PickMeter()
        ProgramRun.Messages.Clear()
        Press(page, "Tsb_PresetReset")
        Assert.Equal({Msg("IfCmdNormalEnd")}, ProgramRun.Messages)
        ' Each meter command opens its own picker, so the receive after the reset needs a fresh
        ' answer.
        PickMeter()
        Press(page, "Tsb_PresetImp")
        Assert.Equal("3P4W", Ctl(Of ComboBox)(page, "Cmb_Wiring").Text)
        Assert.Equal("600V", Ctl(Of ComboBox)(page, "Cmb_VoltRange").Text)
        Assert.Equal("50Hz", Ctl(Of ComboBox)(page, "Cmb_Frequency").Text)
        Assert.Equal("30 min.", Ctl(Of ComboBox)(page, "Cmb_DemandMeasureCycle").Text)
    End Sub

    <Fact>
    Public Sub ClockIsSetToThePcTime()
        Dim page = Editor()
        ' The clock is set far in the past, so only setting it to PC time can make the header
        ' carry today's date.
        Meter().IF_CMD_SetTimeNow(New DateTime(2001, 1, 1))
        PickMeter()
        ProgramRun.Messages.Clear()
        Press(page, "Tsb_PCTimeSet")
        Assert.Equal({Msg("IfCmdNormalEnd")}, ProgramRun.Messages)
        ' A measurement started now carries the meter's clock in its header.
        Dim header As String = ""
        Meter().IF_CMD_MeasureStart("")
        Meter().IF_CMD_GetMeasureHeader(header)
        Meter().IF_CMD_MeasureEnd()
        ' Today's date is written with the invariant culture to match the header's yyyy/MM/dd
        ' layout, whatever the thread culture.
        Assert.Contains("START,:,'" & Date.Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), header)
    End Sub

    <Fact>
    Public Sub WiringIsPickedFromTheDiagrams()
        Dim page = Editor()
        Press(page, "Tsb_PresetNew")
        ' A new preset starts with wiring code "11".
        Assert.Equal("11", Key(page, "Cmb_Wiring"))
        Dim shown3P4W As Boolean, enlarged As String = Nothing
        ' Records the caption of the enlarged diagram view and closes it; Picture_Click in the
        ' picker below opens it.
        ProgramRun.Answer(Function(f)
                              If TypeOf f IsNot Frm_FSWIMFSV Then Return False
                              enlarged = f.Text
                              Return ProgramRun.Click(f, "Btn_Close")
                          End Function)
        ' The diagram picker's steps run through Later, so the enlarged view it opens can be
        ' answered while the picker waits.
        ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSWIRIMG AndAlso Later(f, Sub()
                                                                                   shown3P4W = Ctl(Of RadioButton)(f, "Rad_3P4W").Checked
                                                                                   ' Picture_Click is called by name with Pic_4A as its
                                                                                   ' sender, standing in for a click on that diagram.
                                                                                   ProgramRun.Run(f, "Picture_Click", Ctl(Of PictureBox)(f, "Pic_4A"), EventArgs.Empty)
                                                                                   ProgramRun.Click(f, "Btn_OK")
                                                                               End Sub))
        Ctl(Of Button)(page, "Btn_WiringImg").PerformClick()
        Assert.True(shown3P4W)
        Assert.Equal("4A", enlarged)
        ' Picking diagram 4A sets wiring code "15" in the combo, and that change turns Save on.
        Assert.Equal("15", Key(page, "Cmb_Wiring"))
        Assert.True(Ctl(Of ToolStripButton)(page, "Tsb_PresetSave").Enabled)
    End Sub

End Class
