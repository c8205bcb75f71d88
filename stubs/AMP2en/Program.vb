' Stand-in for AMP2en.exe, the EN50160 evaluator: "AMP2en <data folder>/en.properties" reads the
' report parameters (key=value1,value2 lines, keys of Mod_Def_PDFREPORT; missing keys take the
' EN50160 defaults; no INTERVAL_ key at all: no interval tests) and the data set in the same folder (INI header, INP power records, INH
' harmonic blocks, EVT events with their VAL half-cycle RMS records, SUP thresholds; layout as
' stubs/MeterStandIn/Recording.vb writes it), evaluates each enabled test and writes the result
' files the viewer Frm_FSENMAIN reads, into the folder "en" in that folder (Str_ENPath):
'   en_data.txt            [INFO] and one section per test ([FREQ1] ... [INT1]: VALUE, REQUEST,
'                          COUNT, TIME, RESULT)
'   en_<test>.txt          [PARAM] [RESULT] [DATA] (interval tests) or [PARAM] [RESULT] [V1]-[V3]
'                          (swell, dip, interruption)
'   en_<trend>.plt         one line per interval record in the test period ("-" = no value)
' Result files of an earlier run are deleted first, so a disabled test has no file (no tab).
' Progress goes to standard output as "progress <n>%"; the viewer's Frm_FSENPROG waits for the exit.
' Exit code 0 = done, 1 = usage, 2 = error (message on standard error).
Imports System.Globalization
Imports System.IO
Imports System.Text

Module Program

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const DateFormat As String = "yyyy/MM/dd HH:mm:ss"
    ' The ANSI code page the viewer reads with (Encoding.Default); UTF-8 without a byte order mark where that is UTF-8.
    Private ReadOnly Enc As Encoding = If(Encoding.Default.CodePage = 65001, New UTF8Encoding(False), Encoding.Default)

    ' Result files: the same names as Frm_FSENMAIN's Str_FilePath_* and CONST_STR_DATA_FILE.
    Private Const FileData As String = "en_data.txt"
    Private Const FileFreq1 As String = "en_freq1.txt"
    Private Const FileFreq2 As String = "en_freq2.txt"
    Private Const FileVolt1 As String = "en_volt1.txt"
    Private Const FileVolt2 As String = "en_volt2.txt"
    Private Const FileFlicker As String = "en_flicker.txt"
    Private Const FileVunb As String = "en_vunb.txt"
    Private Const FileHarm1 As String = "en_harm1.txt"
    Private Const FileHarm2 As String = "en_harm2.txt"
    Private Const FileSwell As String = "en_swell.txt"
    Private Const FileDip As String = "en_dip.txt"
    Private Const FileInt As String = "en_int.txt"
    Private Const TrendFreq As String = "en_freq.plt"
    Private Const TrendVolt As String = "en_volt.plt"
    Private Const TrendFlicker As String = "en_flicker.plt"
    Private Const TrendVunb As String = "en_vunb.plt"
    Private Const TrendThdv As String = "en_thdv.plt"
    Private ReadOnly AllFiles As String() = {FileData, FileFreq1, FileFreq2, FileVolt1, FileVolt2, FileFlicker, FileVunb, FileHarm1, FileHarm2,
        FileSwell, FileDip, FileInt, TrendFreq, TrendVolt, TrendFlicker, TrendVunb, TrendThdv}

    ' EN50160 limits of the harmonic voltages of order 2 to 25 (% of the fundamental).
    Private ReadOnly HarmLimits As Double() = {2, 5, 1, 6, 0.5, 5, 0.5, 1.5, 0.5, 3.5, 0.5, 3, 0.5, 0.5, 0.5, 2, 0.5, 1.5, 0.5, 0.5, 0.5, 1.5, 0.5, 1.5}

    Private Folder As String
    Private OutFolder As String
    Private ReadOnly Prm As New Dictionary(Of String, String())
    Private ReadOnly Head As New Dictionary(Of String, String())
    Private Columns As New Dictionary(Of String, Integer)
    Private ReadOnly Records As New List(Of Tuple(Of DateTime, String()))
    Private NominalVolt As Double = 230
    Private NominalFreq As Double = 50
    Private ReadOnly Info As New List(Of String)
    Private ReadOnly Sections As New List(Of String)
    Private AllOk As Boolean = True

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: AMP2en <data folder>/en.properties")
            Return 1
        End If
        Try
            Dim prmFile = Path.GetFullPath(args(0).Trim(""""c))
            Folder = Path.GetDirectoryName(prmFile)
            OutFolder = Path.Combine(Folder, "en")
            Directory.CreateDirectory(OutFolder)
            Progress(0)
            For Each name In AllFiles
                If File.Exists(Path.Combine(OutFolder, name)) Then File.Delete(Path.Combine(OutFolder, name))
            Next
            If File.Exists(prmFile) Then ReadParameters(prmFile)
            ReadHeader()
            ReadPower()
            Progress(20)
            IntervalTests()
            Progress(60)
            HarmonicTest2()
            Progress(80)
            EventTests()
            WriteData()
            Progress(100)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("AMP2en: " & ex.Message)
            Return 2
        End Try
    End Function

    Private Sub Progress(percent As Integer)
        Console.WriteLine("progress " & percent & "%")
    End Sub

#Region "Input"
    Private Sub ReadParameters(prmFile As String)
        For Each line In File.ReadAllLines(prmFile, Enc)
            Dim at = line.IndexOf("="c)
            If at > 0 Then Prm(line.Substring(0, at)) = line.Substring(at + 1).Split(","c)
        Next
    End Sub

    ''' <summary>A parameter's values, or the default when the key is missing or empty.</summary>
    Private Function Param(key As String, ParamArray defaults As String()) As String()
        Dim values As String() = Nothing
        If Prm.TryGetValue(key, values) AndAlso values.Any(Function(v) v.Trim <> "") Then Return values.Where(Function(v) v.Trim <> "").ToArray
        Return defaults
    End Function

    Private Function Enabled(ParamArray keys As String()) As Boolean
        Return keys.All(Function(k) Param(k, "1")(0).Trim = "1")
    End Function

    Private Function Num(text As String) As Double
        Dim value As Double
        If Double.TryParse(text.Trim, NumberStyles.Float, Inv, value) Then Return value
        Return Double.NaN
    End Function

    Private Function FindFile(kind As String) As String
        Dim name As String() = Nothing
        If Head.TryGetValue(kind & "-DATA", name) AndAlso name(0).Trim <> "" AndAlso File.Exists(Path.Combine(Folder, name(0).Trim)) Then
            Return Path.Combine(Folder, name(0).Trim)
        End If
        Dim found = Directory.GetFiles(Folder, kind & "*.PQD")
        Return If(found.Length > 0, found(0), Nothing)
    End Function

    ''' <summary>INI header: "TAG,:,'value,'value," lines.</summary>
    Private Sub ReadHeader()
        Dim ini = Directory.GetFiles(Folder, "INI*.PQD")
        If ini.Length = 0 Then Exit Sub
        For Each line In File.ReadAllLines(ini(0), Encoding.ASCII)
            Dim at = line.IndexOf(",:,'")
            If at > 0 Then Head(line.Substring(0, at)) = line.Substring(at + 4).TrimEnd(","c).Split({",'"}, StringSplitOptions.None)
        Next
        If Head.ContainsKey("NOMINAL VOLTAGE") AndAlso Not Double.IsNaN(Num(Head("NOMINAL VOLTAGE")(0).TrimEnd("V"c))) Then NominalVolt = Num(Head("NOMINAL VOLTAGE")(0).TrimEnd("V"c))
        If Head.ContainsKey("FREQUENCY") AndAlso Not Double.IsNaN(Num(Head("FREQUENCY")(0).Replace("Hz", ""))) Then NominalFreq = Num(Head("FREQUENCY")(0).Replace("Hz", ""))
    End Sub

    Private Function HeadText(tag As String, fallback As String) As String
        Return If(Head.ContainsKey(tag), Head(tag)(0).Trim, fallback)
    End Function

    ''' <summary>INP: name line, column line, then "date,time,elapsed,values" records.</summary>
    Private Sub ReadPower()
        Dim inp = FindFile("INP")
        If inp Is Nothing Then Exit Sub
        Dim lines = File.ReadAllLines(inp, Encoding.ASCII)
        If lines.Length < 2 Then Exit Sub
        Dim names = lines(1).Split(","c)
        For i = 0 To names.Length - 1
            Columns(names(i).Trim) = i
        Next
        For Each line In lines.Skip(2)
            Dim fields = line.Split(","c)
            Dim time As DateTime
            If fields.Length > 3 AndAlso DateTime.TryParseExact(fields(0) & " " & fields(1), DateFormat, Inv, DateTimeStyles.None, time) Then
                Records.Add(Tuple.Create(time, fields))
            End If
        Next
    End Sub

    Private Function Value(record As Tuple(Of DateTime, String()), column As String) As Double
        Dim at As Integer
        If Not Columns.TryGetValue(column, at) OrElse at >= record.Item2.Length Then Return Double.NaN
        Return Num(record.Item2(at))
    End Function

    ''' <summary>The period (start, end) of a PERIOD parameter; by default the given extent.</summary>
    Private Function Period(key As String, first As DateTime, last As DateTime) As DateTime()
        Dim values = Param(key)
        Dim from, till As DateTime
        If values.Length >= 2 AndAlso ParseTime(values(0), from) AndAlso ParseTime(values(1), till) Then Return {from, till}
        Return {first, last}
    End Function

    Private Function ParseTime(text As String, ByRef time As DateTime) As Boolean
        Return DateTime.TryParseExact(text.Trim, {DateFormat, "yyyy/MM/dd H:mm:ss", "yyyy/MM/dd HH:mm"}, Inv, DateTimeStyles.None, time) OrElse
               DateTime.TryParse(text.Trim, CultureInfo.CurrentCulture, DateTimeStyles.None, time)
    End Function

    Private Function Text(value As Double, Optional format As String = "0.0##") As String
        Return If(Double.IsNaN(value), "-", value.ToString(format, Inv))
    End Function

    Private Function Join(values As IEnumerable(Of String)) As String
        Return String.Join(",", values)
    End Function
#End Region

#Region "Interval tests"
    Private Sub IntervalTests()
        Dim first = If(Records.Count > 0, Records.First.Item1, DateTime.Now)
        Dim last = If(Records.Count > 0, Records.Last.Item1, DateTime.Now)
        Dim span = Period(INTERVAL_PERIOD, first, last)
        Dim inPeriod = Records.Where(Function(r) r.Item1 >= span(0) AndAlso r.Item1 <= span(1)).ToList
        Info.Add("INTERVAL=" & span(0).ToString(DateFormat, Inv) & "," & span(1).ToString(DateFormat, Inv))
        ' Frm_FSDLREPR writes INTERVAL_ keys only for data recorded every 10 sec. or faster.
        If Records.Count = 0 OrElse Not Prm.Keys.Any(Function(k) k.StartsWith(INTERVAL_SELECT_KEY)) Then Exit Sub

        Dim volts = {"AVG_V1[V]", "AVG_V2[V]", "AVG_V3[V]"}
        If Enabled(INTERVAL_FREQUENCY_ENABLE) Then
            Trend(TrendFreq, inPeriod, {"AVG_f[Hz]"})
            If Enabled(INTERVAL_FREQUENCY_TEST1_ENABLE) Then
                IntervalTest(FileFreq1, "[FREQ1]", inPeriod, span, {"AVG_f[Hz]"}, Range(INTERVAL_FREQUENCY_TEST1_RANGE, NominalFreq, "-1", "1"), Param(INTERVAL_FREQUENCY_TEST1_PERIOD, "99.5")(0), Text(NominalFreq) & " Hz", "0.00#")
            End If
            If Enabled(INTERVAL_FREQUENCY_TEST2_ENABLE) Then
                IntervalTest(FileFreq2, "[FREQ2]", inPeriod, span, {"AVG_f[Hz]"}, Range(INTERVAL_FREQUENCY_TEST2_RANGE, NominalFreq, "-6", "4"), Param(INTERVAL_FREQUENCY_TEST2_PERIOD, "100")(0), Text(NominalFreq) & " Hz", "0.00#")
            End If
        End If
        If Enabled(INTERVAL_VOLTAGE_ENABLE) Then
            Trend(TrendVolt, inPeriod, volts)
            If Enabled(INTERVAL_VOLTAGE_TEST1_ENABLE) Then
                IntervalTest(FileVolt1, "[VOLT1]", inPeriod, span, volts, Range(INTERVAL_VOLTAGE_TEST1_RANGE, NominalVolt, "-10", "10"), Param(INTERVAL_VOLTAGE_TEST1_PERIOD, "95")(0), Text(NominalVolt) & " V", "0.0#")
            End If
            If Enabled(INTERVAL_VOLTAGE_TEST2_ENABLE) Then
                IntervalTest(FileVolt2, "[VOLT2]", inPeriod, span, volts, Range(INTERVAL_VOLTAGE_TEST2_RANGE, NominalVolt, "-15", "10"), Param(INTERVAL_VOLTAGE_TEST2_PERIOD, "100")(0), Text(NominalVolt) & " V", "0.0#")
            End If
        End If
        If Enabled(INTERVAL_FLICKER1_ENABLE) Then
            Dim plt = {"Plt1", "Plt2", "Plt3"}
            Trend(TrendFlicker, inPeriod, plt)
            If Enabled(INTERVAL_FLICKER_TEST1_ENABLE) Then
                IntervalTest(FileFlicker, "[FLICKER1]", inPeriod, span, plt, Range(INTERVAL_FLICKER_TEST1_RANGE, Double.NaN, "0", "1"), Param(INTERVAL_FLICKER_TEST1_PERIOD, "95")(0), "Plt", "0.00#")
            End If
        End If
        If Enabled(INTERVAL_UNBALANCE_ENABLE) Then
            Trend(TrendVunb, inPeriod, {"AVG_UV[%]"})
            If Enabled(INTERVAL_UNBALANCE_TEST1_ENABLE) Then
                IntervalTest(FileVunb, "[VUNB1]", inPeriod, span, {"AVG_UV[%]"}, Range(INTERVAL_UNBALANCE_TEST1_RANGE, Double.NaN, "0", "2"), Param(INTERVAL_UNBALANCE_TEST1_PERIOD, "95")(0), "%", "0.00#")
            End If
        End If
        If Enabled(INTERVAL_HARMONICS_ENABLE) Then
            Dim thd = {"AVG_THDV1[%]", "AVG_THDV2[%]", "AVG_THDV3[%]"}
            Trend(TrendThdv, inPeriod, thd)
            If Enabled(INTERVAL_HARMONICS_TEST1_ENABLE) Then
                IntervalTest(FileHarm1, "[HARM1]", inPeriod, span, thd, Range(INTERVAL_HARMONICS_TEST1_RANGE, Double.NaN, "0", "8"), Param(INTERVAL_HARMONICS_TEST1_PERIOD, "95")(0), "THD %", "0.00#")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Low and high limit of a RANGE parameter. Against a nominal value, small values are taken as
    ''' a deviation in % ("-10,10" is 207-253 V at 230 V) and others as absolute limits.
    ''' </summary>
    Private Function Range(key As String, nominal As Double, lowDefault As String, highDefault As String) As Double()
        Dim values = Param(key, lowDefault, highDefault)
        Dim low = Num(values(0)), high = If(values.Length > 1, Num(values(1)), Num(highDefault))
        If Double.IsNaN(low) Then low = Num(lowDefault)
        If Double.IsNaN(high) Then high = Num(highDefault)
        If Not Double.IsNaN(nominal) AndAlso Math.Abs(low) < 50 AndAlso Math.Abs(high) < 50 Then
            low = nominal * (1 + low / 100)
            high = nominal * (1 + high / 100)
        End If
        Return {Math.Min(low, high), Math.Max(low, high)}
    End Function

    Private Sub Trend(fileName As String, records As List(Of Tuple(Of DateTime, String())), phases As String())
        Using w As New StreamWriter(Path.Combine(OutFolder, fileName), False, Enc)
            For Each r In records
                Dim values = phases.Select(Function(p) Text(Value(r, p), "0.0####")).ToList
                w.WriteLine(Join(values) & ",0")
            Next
        End Using
    End Sub

    ''' <summary>
    ''' One interval test: per phase the share of records within [low, high], minimum, maximum and
    ''' average, judged against the required share; a histogram of the values for the graph.
    ''' </summary>
    Private Sub IntervalTest(fileName As String, section As String, records As List(Of Tuple(Of DateTime, String())), span As DateTime(),
                             phases As String(), limits As Double(), requestText As String, nominalText As String, format As String)
        Dim request = Num(requestText)
        If Double.IsNaN(request) Then request = 95
        Dim nominal As New List(Of String) From {nominalText}, lower As New List(Of String) From {Text(limits(0), format)},
            upper As New List(Of String) From {Text(limits(1), format)}, good As New List(Of String) From {Text(request, "0.0##")},
            samples As New List(Of String) From {"-"}, inRange As New List(Of String) From {"-"}, result As New List(Of String) From {"-"}
        Dim shares As New List(Of String)
        Dim series As New List(Of List(Of Double))
        Dim ok = True
        For Each p In phases
            Dim pp = p
            Dim values = records.Select(Function(r) Value(r, pp)).Where(Function(v) Not Double.IsNaN(v)).ToList
            series.Add(values)
            If values.Count = 0 Then
                For Each l In {nominal, lower, upper, good, samples, inRange}
                    l.Add("-")
                Next
                result.Add("-")
                shares.Add("-")
                Continue For
            End If
            Dim within = values.Where(Function(v) v >= limits(0) AndAlso v <= limits(1)).Count
            Dim share = 100.0 * within / values.Count
            nominal.Add(Text(values.Average(), format))
            lower.Add(Text(values.Min(), format))
            upper.Add(Text(values.Max(), format))
            good.Add(Text(share, "0.0#"))
            samples.Add(values.Count.ToString(Inv))
            inRange.Add(within.ToString(Inv))
            result.Add(If(share >= request, "OK", "NG"))
            shares.Add(Text(share, "0.0#"))
            ok = ok AndAlso share >= request
        Next
        If series.All(Function(s) s.Count = 0) Then ok = False

        ' Histogram: 20 classes over the limits and the values, in % of the records per phase.
        Dim all = series.SelectMany(Function(s) s).Concat(limits).ToList
        Dim lo = all.Min(), hi = all.Max()
        If hi <= lo Then hi = lo + 1
        Dim width = (hi - lo) / 20
        Using w As New StreamWriter(Path.Combine(OutFolder, fileName), False, Enc)
            w.WriteLine("[PARAM]")
            w.WriteLine("PERIOD=" & span(0).ToString(DateFormat, Inv) & "," & span(1).ToString(DateFormat, Inv))
            w.WriteLine("REQUEST=" & Text(request, "0.0##"))
            w.WriteLine("RANGE=" & Text(limits(0), format) & "," & Text(limits(1), format))
            w.WriteLine("[RESULT]")
            w.WriteLine("NOMINAL=" & Join(nominal))
            w.WriteLine("LOWER=" & Join(lower))
            w.WriteLine("UPPER=" & Join(upper))
            w.WriteLine("GOOD=" & Join(good))
            w.WriteLine("SAMPLES=" & Join(samples))
            w.WriteLine("INRANGE=" & Join(inRange))
            w.WriteLine("RESULT=" & Join(result))
            w.WriteLine("[DATA]")
            For c = 0 To 19
                Dim from = lo + c * width, till = from + width, last = (c = 19)
                Dim cells = series.Select(Function(s) If(s.Count = 0, "0", Text(100.0 * s.Where(Function(v) v >= from AndAlso (v < till OrElse last)).Count / s.Count, "0.0##")))
                w.WriteLine(Text(from + width / 2, "0.0####") & "," & Join(cells))
            Next
        End Using

        AddSection(section, {"VALUE=" & Join(shares), "REQUEST=" & Text(request, "0.0##")}, ok)
    End Sub

    Private Sub AddSection(section As String, lines As IEnumerable(Of String), ok As Boolean)
        Sections.Add(section)
        Sections.AddRange(lines)
        Sections.Add("RESULT=" & If(ok, "OK", "NG"))
        AllOk = AllOk AndAlso ok
    End Sub
#End Region

#Region "Harmonics per order"
    ''' <summary>
    ''' INH: name line, column line, then per record one block per table (64-byte ASCII head
    ''' "date,time,elapsed,table,k,size," and Int16 values AVG 1-50 [MAX, MIN], CR LF).
    ''' Returns per phase the content in % of orders 2-25 of each record in the period.
    ''' </summary>
    Private Function ReadHarmonics(span As DateTime()) As List(Of Double())()
        Dim result = {New List(Of Double()), New List(Of Double()), New List(Of Double())}
        Dim inh = FindFile("INH")
        If inh Is Nothing Then Return result
        Dim bytes = File.ReadAllBytes(inh)
        Dim pos = 0
        Dim lines As New List(Of String)
        For i = 0 To 1
            Dim start = pos
            Do While pos < bytes.Length - 1 AndAlso Not (bytes(pos) = 13 AndAlso bytes(pos + 1) = 10)
                pos += 1
            Loop
            lines.Add(Encoding.ASCII.GetString(bytes, start, pos - start))
            pos += 2
        Next
        Dim count = lines(1).Split(","c).Count(Function(n) n.StartsWith("AVG_") OrElse n.StartsWith("MAX_") OrElse n.StartsWith("MIN_"))
        If count = 0 Then Return result
        Do While pos + 64 + count * 2 <= bytes.Length
            Dim headFields = Encoding.ASCII.GetString(bytes, pos, 64).Split(","c)
            pos += 64
            Dim values(count - 1) As Double
            Dim k = Num(headFields(4))
            For n = 0 To count - 1
                values(n) = BitConverter.ToInt16(bytes, pos + n * 2) * k
            Next
            pos += count * 2 + 2
            Dim time As DateTime
            Dim phase = Array.IndexOf({"V1[V]", "V2[V]", "V3[V]"}, headFields(3))
            If phase >= 0 AndAlso DateTime.TryParseExact(headFields(0) & " " & headFields(1), DateFormat, Inv, DateTimeStyles.None, time) AndAlso
               time >= span(0) AndAlso time <= span(1) AndAlso values(0) > 0 Then
                result(phase).Add(Enumerable.Range(2, 24).Select(Function(n) 100 * values(n - 1) / values(0)).ToArray)
            End If
        Loop
        Return result
    End Function

    Private Sub HarmonicTest2()
        If Not Enabled(INTERVAL_HARMONICS_ENABLE, INTERVAL_HARMONICS_TEST2_ENABLE) OrElse Not Prm.Keys.Any(Function(k) k.StartsWith(INTERVAL_SELECT_KEY)) Then Exit Sub
        Dim first = If(Records.Count > 0, Records.First.Item1, DateTime.MinValue)
        Dim last = If(Records.Count > 0, Records.Last.Item1, DateTime.MaxValue)
        Dim span = Period(INTERVAL_PERIOD, first, last)
        Dim contents = ReadHarmonics(span)
        If contents.All(Function(c) c.Count = 0) Then Exit Sub
        Dim request = Num(Param(INTERVAL_HARMONICS_TEST2_PERIOD, "95")(0))
        If Double.IsNaN(request) Then request = 95
        Dim limitTexts = Param(INTERVAL_HARMONICS_TEST2_RANGE)
        Dim phaseOk = {True, True, True}
        Dim lowest = {100.0, 100.0, 100.0}
        Using w As New StreamWriter(Path.Combine(OutFolder, FileHarm2), False, Enc)
            w.WriteLine("[PARAM]")
            w.WriteLine("PERIOD=" & span(0).ToString(DateFormat, Inv) & "," & span(1).ToString(DateFormat, Inv))
            w.WriteLine("REQUEST=" & Text(request, "0.0##"))
            w.WriteLine("[RESULT]")
            For i = 0 To 23
                Dim limit = If(i < limitTexts.Length AndAlso Not Double.IsNaN(Num(limitTexts(i))), Num(limitTexts(i)), HarmLimits(i))
                Dim cells As New List(Of String) From {Text(limit, "0.0##")}
                For p = 0 To 2
                    Dim ii = i
                    If contents(p).Count = 0 Then
                        cells.Add("-")
                        Continue For
                    End If
                    Dim share = 100.0 * contents(p).Where(Function(c) c(ii) <= limit).Count / contents(p).Count
                    cells.Add(Text(share, "0.0#"))
                    lowest(p) = Math.Min(lowest(p), share)
                    If share < request Then phaseOk(p) = False
                Next
                w.WriteLine("[" & (i + 2).ToString(Inv) & "]=" & Join(cells))
            Next
            Dim verdicts = Enumerable.Range(0, 3).Select(Function(p) If(contents(p).Count = 0, "-", If(phaseOk(p), "OK", "NG")))
            w.WriteLine("RESULT=-," & Join(verdicts))
            w.WriteLine("[DATA]")
            For i = 0 To 23
                Dim ii = i
                Dim cells = Enumerable.Range(0, 3).Select(Function(p) If(contents(p).Count = 0, "0", Text(contents(p).Max(Function(c) c(ii)), "0.0##")))
                w.WriteLine((i + 2).ToString(Inv) & "," & Join(cells))
            Next
        End Using
        Dim shares = Enumerable.Range(0, 3).Where(Function(p) contents(p).Count > 0).Select(Function(p) Text(lowest(p), "0.0#"))
        AddSection("[HARM2]", {"VALUE=" & Join(shares), "REQUEST=" & Text(request, "0.0##")},
                   Enumerable.Range(0, 3).All(Function(p) contents(p).Count = 0 OrElse phaseOk(p)))
    End Sub
#End Region

#Region "Event tests"
    ''' <summary>One event of one phase: time, extreme voltage, duration in seconds.</summary>
    Private Class PhaseEvent
        Public Time As DateTime
        Public Phase As Integer
        Public Volt As Double
        Public Seconds As Double
    End Class

    Private Function Threshold(key As String, fallback As Double) As Double
        Dim sup = Directory.GetFiles(Folder, "SUP*.PQD")
        If sup.Length > 0 Then
            For Each line In File.ReadAllLines(sup(0), Encoding.ASCII)
                If line.StartsWith(key & "=") AndAlso Not Double.IsNaN(Num(line.Substring(key.Length + 1))) Then Return Num(line.Substring(key.Length + 1))
            Next
        End If
        Return fallback
    End Function

    ''' <summary>
    ''' EVT records with their VAL blocks (one per channel: 64-byte head "date,time,elapsed,channel,
    ''' k,period ns,size,count," and count Int16 half-cycle RMS values). kind: Intrupt, Dip, Swell.
    ''' </summary>
    Private Function ReadEvents(kind As String, limit As Double, below As Boolean) As List(Of PhaseEvent)
        Dim found As New List(Of PhaseEvent)
        Dim evt = FindFile("EVT")
        If evt Is Nothing Then Return found
        Dim lines = File.ReadAllLines(evt, Encoding.ASCII)
        If lines.Length < 2 Then Return found
        Dim names = lines(1).Split(","c).Select(Function(n) n.Trim).ToList
        Dim kindAt = names.IndexOf(kind & "[S/E]")
        If kindAt < 0 Then Return found
        Dim val = FindFile("VAL")
        Dim bytes = If(val Is Nothing, New Byte() {}, File.ReadAllBytes(val))
        Dim pos = 16
        For Each line In lines.Skip(2)
            Dim fields = line.Split(","c)
            If fields.Length <= kindAt + 1 Then Continue For
            Dim time As DateTime
            If Not DateTime.TryParseExact(fields(0) & " " & fields(1), DateFormat, Inv, DateTimeStyles.None, time) Then Continue For
            Dim stamp = fields(0) & "," & fields(1) & "," & fields(2)
            ' The VAL blocks of this record (they follow the records in EVT order).
            Dim blocks As New Dictionary(Of String, Tuple(Of Double(), Double))
            Do While pos + 64 <= bytes.Length AndAlso Encoding.ASCII.GetString(bytes, pos, 64).StartsWith(stamp)
                Dim headFields = Encoding.ASCII.GetString(bytes, pos, 64).Split(","c)
                Dim count = CInt(Num(headFields(7))), k = Num(headFields(4)), seconds = Num(headFields(5)) / 1000000000.0
                Dim values(count - 1) As Double
                For n = 0 To count - 1
                    values(n) = BitConverter.ToInt16(bytes, pos + 64 + n * 2) * k
                Next
                blocks(headFields(3)) = Tuple.Create(values, seconds)
                pos += 64 + count * 2 + 2
            Loop
            If Num(fields(kindAt)) = 0 OrElse Double.IsNaN(Num(fields(kindAt))) Then Continue For
            Dim any = False
            For p = 0 To 2
                Dim block As Tuple(Of Double(), Double) = Nothing
                If Not blocks.TryGetValue("V" & (p + 1) & "[V]", block) Then Continue For
                Dim beyond = block.Item1.Where(Function(v) If(below, v < limit, v > limit)).ToList
                If beyond.Count = 0 Then Continue For
                found.Add(New PhaseEvent With {.Time = time, .Phase = p, .Volt = If(below, beyond.Min(), beyond.Max()), .Seconds = beyond.Count * block.Item2})
                any = True
            Next
            If Not any Then
                ' No VAL record: the event counts for V1 with the EVT value.
                found.Add(New PhaseEvent With {.Time = time, .Phase = 0, .Volt = Num(fields(kindAt + 1)), .Seconds = 0})
            End If
        Next
        Return found
    End Function

    Private Sub EventTests()
        Dim startText = HeadText("START", "").Replace("_", " ")
        Dim stopText = HeadText("STOP", "").Replace("_", " ")
        Dim first, last As DateTime
        If Not ParseTime(startText, first) Then first = If(Records.Count > 0, Records.First.Item1, DateTime.Now)
        If Not ParseTime(stopText, last) Then last = If(Records.Count > 0, Records.Last.Item1, first)
        Dim span = Period(EVENT_PERIOD, first, last)
        Info.Add("EVENT=" & span(0).ToString(DateFormat, Inv) & "," & span(1).ToString(DateFormat, Inv))

        Dim swellV = Threshold("Quality.Swl", NominalVolt * 1.1)
        Dim dipV = Threshold("Quality.Dip", NominalVolt * 0.9)
        Dim intV = Threshold("Quality.Int", NominalVolt * 0.1)
        Info.Add("SWELL=" & Text(100 * swellV / NominalVolt, "0.#") & " %," & Text(swellV, "0.0") & " V")
        Info.Add("DIP=" & Text(100 * dipV / NominalVolt, "0.#") & " %," & Text(dipV, "0.0") & " V")
        Info.Add("INTERRUPTION=" & Text(100 * intV / NominalVolt, "0.#") & " %," & Text(intV, "0.0") & " V")

        If Enabled(EVENT_SWELL_TEST1_ENABLE) Then
            EventTest(FileSwell, "[SWELL1]", span, ReadEvents("Swell", swellV, False), swellV, False,
                      Param(EVENT_SWELL_TEST1_TIME, "0.01", "0.5", "5", "60"), Param(EVENT_SWELL_TEST1_VOLTAGE, "110", "120"))
        End If
        If Enabled(EVENT_DIP_TEST1_ENABLE) Then
            EventTest(FileDip, "[DIP1]", span, ReadEvents("Dip", dipV, True), dipV, True,
                      Param(EVENT_DIP_TEST1_TIME, "0.01", "0.2", "0.5", "1", "5", "60"), Param(EVENT_DIP_TEST1_VOLTAGE, "5", "40", "70", "80", "90"))
        End If
        If Enabled(EVENT_INTERRUPTION_TEST1_ENABLE) Then
            EventTest(FileInt, "[INT1]", span, ReadEvents("Intrupt", intV, True), intV, True,
                      Param(EVENT_INTERRUPTION_TEST1_TIME, "0.01", "1", "180"), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' One event test: per phase the count, extreme (V and % of nominal) and longest duration, and
    ''' the counts by residual (or swell) voltage class and duration class ([V1]-[V3]). Judged NG1
    ''' when an event falls into the longest duration class (for interruptions: NG1 short, NG2 long
    ''' interruptions).
    ''' </summary>
    Private Sub EventTest(fileName As String, section As String, span As DateTime(), found As List(Of PhaseEvent), limit As Double, below As Boolean,
                          times As String(), levels As String())
        Dim isInt = (levels Is Nothing)
        Dim timeClasses = times.Select(Function(t) Num(t)).Where(Function(t) Not Double.IsNaN(t)).ToArray
        If timeClasses.Length < 2 Then timeClasses = {0.01, 1, 180}
        Dim levelClasses = If(isInt, {0.0}, levels.Select(Function(l) Num(l)).Where(Function(l) Not Double.IsNaN(l)).ToArray)
        found = found.Where(Function(e) e.Time >= span(0) AndAlso e.Time <= span(1)).ToList

        Dim counts, extremeV, extremeP, longest, shortCnt, longCnt, verdicts, sectionVerdict As New List(Of String)
        Dim matrices As New List(Of Integer(,))
        Dim ok = True
        For p = 0 To 2
            Dim pp = p
            Dim mine = found.Where(Function(e) e.Phase = pp).ToList
            counts.Add(mine.Count.ToString(Inv))
            If mine.Count = 0 Then
                extremeV.Add("-") : extremeP.Add("-") : longest.Add("-")
            Else
                Dim v = If(below, mine.Min(Function(e) e.Volt), mine.Max(Function(e) e.Volt))
                extremeV.Add(Text(v, "0.0"))
                extremeP.Add(Text(100 * v / NominalVolt, "0.0"))
                longest.Add(Text(mine.Max(Function(e) e.Seconds), "0.0##"))
            End If
            Dim matrix(levelClasses.Length - 1, timeClasses.Length - 1) As Integer
            For Each e In mine
                Dim c = Array.FindLastIndex(timeClasses, Function(t) e.Seconds >= t)
                If c < 0 Then c = 0
                Dim percent = 100 * e.Volt / NominalVolt
                Dim r = 0
                If Not isInt Then
                    ' Residual (dip: 5, 40, ...) and swell classes (110, 120, ...) rise; like the durations, the row of the largest class at or below the event's voltage.
                    r = Array.FindLastIndex(levelClasses, Function(l) percent >= l)
                    If r < 0 Then r = 0
                End If
                matrix(r, c) += 1
            Next
            matrices.Add(matrix)
            Dim longCount = mine.Where(Function(e) e.Seconds > 180).Count
            shortCnt.Add((mine.Count - longCount).ToString(Inv))
            longCnt.Add(longCount.ToString(Inv))
            Dim lastColumn = Enumerable.Range(0, levelClasses.Length).Sum(Function(r) matrix(r, timeClasses.Length - 1))
            Dim verdict = If(isInt, If(longCount > 0, "NG2", If(mine.Count > 0, "NG1", "OK")), If(lastColumn > 0, "NG1", "OK"))
            verdicts.Add(verdict)
            ok = ok AndAlso verdict = "OK"
        Next

        Using w As New StreamWriter(Path.Combine(OutFolder, fileName), False, Enc)
            w.WriteLine("[PARAM]")
            w.WriteLine("PERIOD=" & span(0).ToString(DateFormat, Inv) & "," & span(1).ToString(DateFormat, Inv))
            w.WriteLine("TIME=" & Join(timeClasses.Select(Function(t) Text(t, "0.0##"))))
            If isInt Then
                w.WriteLine("LONG=180")
            Else
                w.WriteLine("VOLTAGE=" & Join(levelClasses.Select(Function(l) Text(l, "0.#"))))
            End If
            w.WriteLine("THRESHOLD=" & Text(limit, "0.0") & " V")
            w.WriteLine("[RESULT]")
            w.WriteLine("COUNT=" & Join(counts))
            If isInt Then
                w.WriteLine("SHORT=" & Join(shortCnt))
                w.WriteLine("LONG=" & Join(longCnt))
                w.WriteLine("MINP=" & Join(extremeP))
            Else
                w.WriteLine(If(below, "MINV=", "MAXV=") & Join(extremeV))
                w.WriteLine(If(below, "MINP=", "MAXP=") & Join(extremeP))
            End If
            w.WriteLine("TIME=" & Join(longest))
            w.WriteLine("RESULT=" & Join(verdicts))
            For p = 0 To 2
                w.WriteLine("[V" & (p + 1) & "]")
                For r = 0 To levelClasses.Length - 1
                    Dim rr = r, m = matrices(p)
                    w.WriteLine(Join(Enumerable.Range(0, timeClasses.Length).Select(Function(c) m(rr, c).ToString(Inv))))
                Next
            Next
        End Using

        AddSection(section, {"COUNT=" & Join(counts), "VALUE=" & Join(extremeP), "TIME=" & Join(longest)}, ok)
    End Sub
#End Region

#Region "EN data file"
    Private Sub WriteData()
        Dim lines As New List(Of String) From {"[INFO]"}
        For Each key In {DATA_INFO_SITE, DATA_INFO_OPERATOR, DATA_INFO_NOTES}
            Dim values As String() = Nothing
            ' Already Base64 (UTF-8) in the parameter file, as the viewer reads them.
            If Prm.TryGetValue(key, values) AndAlso values(0) <> "" Then lines.Add(key.Substring("DATA_INFO_".Length) & "=" & values(0))
        Next
        lines.Add("TARGET=" & HeadText("FILE ID", "PQ6315") & " " & HeadText("SERIAL NUMBER", ""))
        lines.AddRange(Info.Where(Function(l) l.StartsWith("INTERVAL=") OrElse l.StartsWith("EVENT=")))
        lines.Add("WITHEVENT=" & Param(INTERVAL_WITHEVENT, "0")(0))
        For Each kind In {"INP", "INH", "EVT"}
            Dim found = FindFile(kind)
            lines.Add(kind & "=" & If(found Is Nothing, "-", Path.GetFileName(found)))
        Next
        lines.Add("WIRING=" & HeadText("WIRING", "-"))
        lines.Add("FREQ=" & Text(NominalFreq, "0.##") & " Hz")
        lines.Add("VOLT=" & Text(NominalVolt, "0.##") & " V")
        lines.Add("THD=" & HeadText("THD", "-"))
        lines.Add("HYSTERESIS=2 %")
        lines.AddRange(Info.Where(Function(l) l.StartsWith("SWELL=") OrElse l.StartsWith("DIP=") OrElse l.StartsWith("INTERRUPTION=")))
        lines.Add("EN=1")
        lines.Add("JUDGMENT=" & If(AllOk AndAlso Sections.Count > 0, "OK", "NG"))
        lines.AddRange(Sections)
        File.WriteAllLines(Path.Combine(OutFolder, FileData), lines, Enc)
    End Sub
#End Region

End Module
