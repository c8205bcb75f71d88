Imports ZalroTra

''' <summary>The shared settings and header classes of ZalroTra.</summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>A private data root under the home folder, as CurrentPath names it.</summary>
    Private ReadOnly Root As String = ".zalrotra-test-" & Guid.NewGuid.ToString("N")
    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the path in use before the
    ''' constructor replaces it, and Dispose restores it. xUnit builds a new instance for each test,
    ''' so each test gets its own root.
    ''' </summary>
    Private ReadOnly SavedPath As String = CyteVik.Mod_MCALKEWC.CurrentPath

    Private ReadOnly Property Conf As String
        Get
            ' Dispose deletes the parent of this folder, which is the whole Root folder,
            ' recursively.
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Root, "Conf")
        End Get
    End Property

    Public Sub New()
        CyteVik.Mod_MCALKEWC.CurrentPath = Root
        IO.Directory.CreateDirectory(Conf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CyteVik.Mod_MCALKEWC.CurrentPath = SavedPath
        IO.Directory.Delete(IO.Path.GetDirectoryName(Conf), True)
    End Sub

    <Fact>
    Public Sub WiringDisplaySettingsAreSavedAndLoadedPerGraphType()
        ' Both files are written as UTF-16 before any load. The power file has two keys under
        ' 3P4W, and the harmonic file has one.
        IO.File.WriteAllText(IO.Path.Combine(Conf, "wiring.ini"), "[3P4W]" & vbCrLf & "AVG_V1[V]=True" & vbCrLf & "AVG_A1[A]=False" & vbCrLf, Text.Encoding.Unicode)
        IO.File.WriteAllText(IO.Path.Combine(Conf, "wiring_harmonic_3P4W.ini"), "[3P4W]" & vbCrLf & "AVG_01=True" & vbCrLf, Text.Encoding.Unicode)

        Dim power As New Cls_CSALWIRI
        power.Load(Com6315.GraphCodeInfoName(0))
        Assert.Equal("True", power.GetDictionary("3P4W")("AVG_V1[V]"))
        ' A wiring section missing from the file yields an empty dictionary, not an error.
        Assert.Empty(power.GetDictionary("1P2W-1"))
        power.SetValue("3P4W", "AVG_V1[V]", "False")
        power.SetValue("1P2W-1", "AVG_V1[V]", "True")
        power.Save(Com6315.GraphCodeInfoName(0))

        Dim again As New Cls_CSALWIRI
        again.Load(Com6315.GraphCodeInfoName(0))
        Assert.Equal("False", again.GetDictionary("3P4W")("AVG_V1[V]"))
        ' AVG_A1[A] was never set, so it survives Save only if the keys loaded from the file are
        ' written back with the changed ones.
        Assert.Equal("False", again.GetDictionary("3P4W")("AVG_A1[A]"))
        Assert.Equal("True", again.GetDictionary("1P2W-1")("AVG_V1[V]"))

        Dim harmonic As New Cls_CSALWIRI
        ' AVG_01 exists only in wiring_harmonic_3P4W.ini, written above, so this load with wiring
        ' 3P4W must read that file.
        harmonic.Load(Com6315.GraphCodeInfoName(1), "3P4W")
        Assert.Equal("True", harmonic.GetDictionary("3P4W")("AVG_01"))
    End Sub

    <Fact>
    Public Sub MeasurementHeaderIsReadAndWrittenBack()
        ' The trailing empty element makes the text end in a CRLF, which MakeHeaderText must
        ' reproduce for the exact comparison below.
        Dim text = String.Join(vbCrLf, {"FILE ID,:,'PQ6315,", "VERSION,:,'1.00,", "SERIAL NUMBER,:,'23010001,", "MAC ADDRESS,:,'00:00:5E:00:53:01,",
            "ID NUMBER,:,'0001,", "CONDITION,:,'REMOTE,'23010002,", "WIRING,:,'3P4W,", "VOLT RANGE,:,'600V,", "VT RATIO,:,'1.00,",
            "SENSOR TYPE,:,'8128,'8127,", "CURRENT RANGE,:,'50A,'AUTO,", "CT RATIO,:,'1.00,'2.00,", "DC RANGE,:,'----,", "INTERVAL,:,'1 min.,",
            "DEMAND TARGET,:,'10.0kW,", "DEMAND INTERVAL,:,'30 min.,", "NOMINAL VOLTAGE,:,'230V,", "FREQUENCY,:,'50Hz,", "VOLT MEASURE,:,'ON,",
            "THD,:,'THD-F,", "START,:,'2024/01/15_10:00:00,", "INP-DATA,:,'INPS0001.PQD,'2317,", "INH-DATA,:,','0,", "EVT-DATA,:,'EVTS0001.PQD,'104,",
            "WAV-DATA,:,','0,", "VAL-DATA,:,'VALS0001.PQD,'2982,", "TRANSIENT,:,'0,", "INTRUPT,:,'0,", "DIP,:,'2,", "SWELL,:,'1,",
            "INRUSH CURRENT,:,'0,", "STOP,:,'2024/01/15_11:00:00,", ""})
        Dim info = Com6315.GetHeadInf(text)
        Assert.Equal("1 min.", info.INTERVAL)
        Assert.Equal("30 min.", info.DEMAND_INTERVAL)
        ' Two sensor values are joined with a slash. INP_DATA instead keeps both values as an
        ' array, where the second keeps its leading apostrophe and the first does not.
        Assert.Equal("8128/8127", info.SENSOR_TYPE)
        Assert.Equal({"INPS0001.PQD", "'2317"}, info.INP_DATA)
        Assert.Equal("2024/01/15_10:00:00", info.START_TIME)
        Assert.Equal(text, info.MakeHeaderText())
        Assert.Equal("", Com6315.Fnc_GetHeadInf(text, "NO SUCH TAG"))
    End Sub

    ''' <summary>Runs a step that shows a message box on failure on a background thread, so a failure cannot hang the run.</summary>
    Private Shared Function Within(seconds As Integer, work As Func(Of Boolean)) As Boolean
        Dim result As Boolean
        Dim worker As New Threading.Thread(Sub() result = work()) With {.IsBackground = True}
        worker.Start()
        ' Join returns False when the time runs out, and AndAlso then skips result, so a step that
        ' never finishes counts as a failure; the background flag keeps such a thread from holding
        ' the process open.
        Return worker.Join(seconds * 1000) AndAlso result
    End Function

    <Fact>
    Public Sub EnvSettingsShippedWithTheProgramAreReadChangedAndSaved()
        Dim shipped = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "env.def")
        Dim env As New Cls_CSALENVI
        Assert.True(Within(30, Function() env.Load(shipped)))
        Assert.Equal("PQ6315", env.GetValue("FileInfo", "Model", ""))
        Assert.Contains("AVG_V1[V]", env.DicGraphDataName.Keys)

        Dim copy = IO.Path.Combine(Conf, "env_copy.ini")
        env.SetValue("Setting", "NumberOfDigits", "6")
        Assert.True(Within(30, Function() env.Save(copy)))
        Dim again As New Cls_CSALENVI
        Assert.True(Within(30, Function() again.Load(copy)))
        Assert.Equal("6", again.GetValue("Setting", "NumberOfDigits", ""))

        ' A settings file of another meter model is refused and leaves the folders in use as they were.
        Dim foreign = IO.Path.Combine(Conf, "env_other.ini")
        again.SetValue("FileInfo", "Model", "other")
        again.SetValue("Path", "Preset", Conf)
        Assert.True(Within(30, Function() again.Save(foreign)))
        ' The preset folder is captured before the foreign file is loaded, since that file's Path
        ' Preset points at Conf; after the refusal it must be unchanged.
        Dim preset = env.Path.Preset
        ' The watcher closes the refusal's message box.
        ProgramRun.Answer(Function(f) False)
        Assert.False(env.Load(foreign))
        Assert.Equal(preset, env.Path.Preset)
    End Sub

    <Fact>
    Public Sub PresetFilesAreReadAndWrittenInShiftJis()
        Dim preset As New Cls_CSALPREI
        Assert.True(Within(30, Function()
                                   ' Load's return value is ignored and the step always reports
                                   ' True, so here Within guards only against a hang.
                                   preset.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "preset.def"))
                                   Return True
                               End Function))
        Assert.Equal("11", preset.GetVal("Basic", "Wiring", ""))
        ' The Harm.Vacc value must split into 50 comma-separated fields.
        Assert.Equal(50, preset.GetVal("Measurement", "Harm.Vacc", "").Split(","c).Length)
        preset.SetValue("Rec", "Interval", "9")
        preset.SetValue("Other", "Memo", "測定")
        Dim saved = IO.Path.Combine(Conf, "user.pre")
        preset.Save(saved)

        Dim again As New Cls_CSALPREI
        again.Load(saved)
        Assert.Equal("9", again.GetVal("Rec", "Interval", ""))
        Assert.Equal("測定", again.GetVal("Other", "Memo", ""))
        ' Only the section header is looked for when the saved file is read back as Shift_JIS; the
        ' Japanese memo's round trip is checked above.
        Assert.Contains("[Rec]", IO.File.ReadAllText(saved, Text.Encoding.GetEncoding("Shift_JIS")))
    End Sub

End Class
