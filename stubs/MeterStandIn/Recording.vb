' Stand-in for the power logger: a measurement of a simulated 3P4W circuit (230 V, 50 Hz, a slowly
' varying load, a voltage dip every 20 minutes and a swell every 25). It gives the live header (H3)
' and the newest one-second record (H4), and when it ends it writes a data set folder S<nnnn> in
' the layout the program's readers take: INI header, INP power records, INH harmonic blocks, EVT
' events with their VAL (RMS) and WAV (waveform) records, and the SUPS settings file.
Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Simulates a three-phase four-wire circuit as functions of seconds since midnight of the start
''' day, and turns it into the logger's outputs. The live path gives the header tags with the column
''' line (HeaderText) and a one-second record from PowerRecord, whose energy totals build up in
''' LiveEnergy across calls. Finish, which RecordPast calls, takes the first free S&lt;nnnn&gt;
''' folder under the media folder and writes one power record per interval, then the harmonic
''' blocks, then the dips and swells. Those events are found by a 10 ms scan and written with their
''' RMS and waveform blocks. Next comes the INI header, which needs the record lengths and event
''' counts gathered by the earlier writers, and last the SUP settings. The interval comes from the
''' meter's "Interval" setting as an index into Intervals, falling back to 7 ("1 min.") when it is
''' missing or out of range. Binary values are written as Int16, divided by a coefficient and
''' clamped to the Int16 range.
''' </summary>
Public Class Recording

    Public Const FileId As String = "PQ6315"
    Public Const Extension As String = ".PQD"
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Intervals As String() = {"1 sec.", "2 sec.", "5 sec.", "10 sec.", "15 sec.", "20 sec.", "30 sec.", "1 min.", "2 min.", "5 min.", "10 min.", "15 min.", "20 min.", "30 min."}
    Private Shared ReadOnly Phases As String() = {"1", "2", "3"}
    Private Const DipThreshold As Double = 207
    Private Const SwellThreshold As Double = 253

    Private ReadOnly Meter As Meter
    Private ReadOnly Start As DateTime
    Private ReadOnly Partner As String
    Private ReadOnly IntervalText As String
    Private ReadOnly IntervalSeconds As Integer

    Public Sub New(meter As Meter, start As DateTime, partner As String)
        Me.Meter = meter
        Me.Start = New DateTime(start.Ticks - start.Ticks Mod TimeSpan.TicksPerSecond)
        Me.Partner = partner
        Dim code As Integer
        If Not Integer.TryParse(meter.Setting("Interval", "7"), code) OrElse code < 0 OrElse code >= Intervals.Length Then code = 7
        IntervalText = Intervals(code)
        Dim parts = IntervalText.Split(" "c)
        IntervalSeconds = CInt(parts(0)) * If(parts(1) = "min.", 60, 1)
    End Sub

#Region "Simulated circuit"
    ''' <summary>Seconds since midnight of the start day: the simulation's time axis.</summary>
    Private Function Clock(at As DateTime) As Double
        Return (at - Start.Date).TotalSeconds
    End Function

    ''' <summary>RMS voltage of phase k (0-2) at time t, with the dips and swells.</summary>
    Private Shared Function Volt(k As Integer, t As Double) As Double
        Dim v = 230 + 3 * Math.Sin(2 * Math.PI * t / 600 + k)
        If k = 0 AndAlso t Mod 1200 >= 300 AndAlso t Mod 1200 < 300.2 Then v = 150
        If k = 1 AndAlso t Mod 1500 >= 900 AndAlso t Mod 1500 < 900.1 Then v = 262
        Return v
    End Function

    Private Shared Function Amp(k As Integer, t As Double) As Double
        Return 12 + 4 * Math.Sin(2 * Math.PI * t / 1800 + 2 * k) + 0.5 * Math.Sin(2 * Math.PI * t / 97)
    End Function

    Private Shared Function PowerFactor(k As Integer, t As Double) As Double
        Return 0.93 + 0.04 * Math.Sin(2 * Math.PI * t / 3600 + k)
    End Function

    ''' <summary>Content in % of harmonic order n of phase k's voltage (volts) or current (amps).</summary>
    Private Shared Function HarmonicPercent(n As Integer, current As Boolean, k As Integer, t As Double) As Double
        If n = 1 Then Return 100
        Dim odd = If(n Mod 2 = 1, 1.0, 0.15)
        Return odd * If(current, 18, 3.5) / n * (1 + 0.2 * Math.Sin(2 * Math.PI * t / 900 + k + n))
    End Function

    ''' <summary>Every measured quantity at one instant, by the name used in the column line.</summary>
    Private Shared Function Instant(t As Double) As Dictionary(Of String, Double)
        Dim q As New Dictionary(Of String, Double)
        Dim sumP = 0.0, sumQ = 0.0, sumS = 0.0
        For k = 0 To 2
            Dim p = Phases(k)
            Dim v = Volt(k, t), a = Amp(k, t), pf = PowerFactor(k, t)
            q("V" & p) = v
            q("VL" & p) = Math.Sqrt(3) * (v + Volt((k + 1) Mod 3, t)) / 2
            q("A" & p) = a
            q("P" & p) = v * a * pf
            q("Q" & p) = v * a * Math.Sin(Math.Acos(pf))
            q("S" & p) = v * a
            q("PF" & p) = pf
            q("V" & p & "deg") = {0, -120, 120}(k)
            q("A" & p & "deg") = {0, -120, 120}(k) - Math.Acos(pf) * 180 / Math.PI
            q("THDV" & p) = Math.Sqrt(Enumerable.Range(2, 49).Sum(Function(n) HarmonicPercent(n, False, k, t) ^ 2))
            q("THDA" & p) = Math.Sqrt(Enumerable.Range(2, 49).Sum(Function(n) HarmonicPercent(n, True, k, t) ^ 2))
            q("CFV" & p) = 1.41 + q("THDV" & p) / 500
            q("CFA" & p) = 1.41 + q("THDA" & p) / 200
            q("DC" & p) = 0.01 * Math.Sin(t / 50 + k)
            sumP += q("P" & p) : sumQ += q("Q" & p) : sumS += q("S" & p)
        Next
        q("A4") = 0.5 + 0.1 * Math.Sin(t / 300)
        q("DC4") = 0
        q("P") = sumP : q("Q") = sumQ : q("S") = sumS
        q("PF") = sumP / sumS
        q("f") = 50 + 0.02 * Math.Sin(2 * Math.PI * t / 420)
        q("An") = Math.Abs(q("A1") - q("A2")) / 2
        q("UV") = 100 * (Enumerable.Range(0, 3).Max(Function(k) Volt(k, t)) - Enumerable.Range(0, 3).Min(Function(k) Volt(k, t))) / 230
        q("UA") = 100 * (Enumerable.Range(0, 3).Max(Function(k) Amp(k, t)) - Enumerable.Range(0, 3).Min(Function(k) Amp(k, t))) / 12
        Return q
    End Function
#End Region

#Region "Columns and records"
    ' The record's columns (0 DATE, 1 TIME, 2 ELAPSED TIME) where the report (Frm_FSPRCONF) reads a 3P4W
    ' file, whose WIRING has no clamp part: the iNrm_* tables at WiringCode index 9, SetIntegratedVal
    ' and WiringHeadCount. AVG, MAX, MIN of V1 3, V2 6, V3 9, A1 12, A2 15, A3 18, P1 21, P2 24, P3 27,
    ' P 30, Q1 33, Q2 36, Q3 39, Q 42, S1 45, S2 48, S3 51, S 54, PF1 57, PF2 60, PF3 63, PF 66; the
    ' other quantities 69-158; the energies, each total then phases 1-3, WP+ 159, WP- 163, WQi+ 167,
    ' WQc+ 171, WQi- 175, WQc- 179, WS+ 183, WS- 187; demand, target and flicker 191-200: 201 columns.
    Private Shared ReadOnly Quantities As String() = {"V1[V]", "V2[V]", "V3[V]", "A1[A]", "A2[A]", "A3[A]",
        "P1[W]", "P2[W]", "P3[W]", "P[W]", "Q1[var]", "Q2[var]", "Q3[var]", "Q[var]", "S1[VA]", "S2[VA]", "S3[VA]", "S[VA]",
        "PF1[]", "PF2[]", "PF3[]", "PF[]", "VL1[V]", "VL2[V]", "VL3[V]", "A4[A]", "f[Hz]", "An[A]", "V1[deg]", "V2[deg]", "V3[deg]", "A1[deg]", "A2[deg]", "A3[deg]",
        "THDV1[%]", "THDV2[%]", "THDV3[%]", "THDA1[%]", "THDA2[%]", "THDA3[%]", "UV[%]", "UA[%]",
        "CFV1[]", "CFV2[]", "CFV3[]", "CFA1[]", "CFA2[]", "CFA3[]", "DC1[V]", "DC2[V]", "DC3[V]", "DC4[V]"}
    Private Shared ReadOnly Energies As String() = {"WP+[Wh]", "WP-[Wh]", "WQi+[varh]", "WQc+[varh]", "WQi-[varh]", "WQc-[varh]", "WS+[VAh]", "WS-[VAh]"}

    ''' <summary>The power columns after DATE, TIME and ELAPSED TIME.</summary>
    Private Shared Function PowerColumns() As List(Of String)
        Dim names As New List(Of String)
        For Each quantity In Quantities
            names.AddRange({"AVG_", "MAX_", "MIN_"}.Select(Function(s) s & quantity))
        Next
        For Each energy In Energies
            ' The total first, then the phases: "WP+[Wh]" gives WP+, WP1+, WP2+, WP3+.
            Dim at = energy.IndexOfAny({"+"c, "-"c})
            names.Add("INTEG_" & energy)
            names.AddRange(Phases.Select(Function(p) "INTEG_" & energy.Substring(0, at) & p & energy.Substring(at)))
        Next
        names.AddRange({"DEM[W]", "DEM[VA]", "DEM[var]", "TARGET[W]", "Pst1", "Pst2", "Pst3", "Plt1", "Plt2", "Plt3"})
        Return names
    End Function

    Private Shared Function Number(value As Double, width As Integer) As String
        Return value.ToString(If(width = 13, "+0.000000E+00;-0.000000E+00", "+0.000E+00;-0.000E+00"), Inv)
    End Function

    Private Shared Function Width(column As String) As Integer
        Return If(column.StartsWith("INTEG") OrElse column.StartsWith("DEM"), 13, 10)
    End Function

    Private Shared Function Elapsed(seconds As Integer) As String
        Return (seconds \ 3600).ToString("D5") & ":" & ((seconds Mod 3600) \ 60).ToString("D2") & ":" & (seconds Mod 60).ToString("D2")
    End Function

    Private Shared Function Got(values As Dictionary(Of String, Double), key As String) As Double
        Dim value As Double
        Return If(values.TryGetValue(key, value), value, 0)
    End Function

    ''' <summary>One record over the seconds (from, till]: averages, extremes and integrated energy.</summary>
    Private Function PowerRecord(columns As List(Of String), from As DateTime, till As DateTime, energy As Dictionary(Of String, Double)) As String
        Dim samples = Enumerable.Range(1, Math.Max(1, CInt((till - from).TotalSeconds))).Select(Function(s) Instant(Clock(from.AddSeconds(s)))).ToList
        Dim hours = samples.Count / 3600.0
        For Each p In {""}.Concat(Phases)
            Dim pp = p, avgP = samples.Average(Function(x) x("P" & pp)), avgQ = samples.Average(Function(x) x("Q" & pp)), avgS = samples.Average(Function(x) x("S" & pp))
            energy("WP" & p & "+") = Got(energy, "WP" & p & "+") + avgP * hours
            energy("WQi" & p & "+") = Got(energy, "WQi" & p & "+") + avgQ * hours
            energy("WS" & p & "+") = Got(energy, "WS" & p & "+") + avgS * hours
        Next
        Dim sb As New StringBuilder
        sb.Append(till.ToString("yyyy/MM/dd,HH:mm:ss", Inv)).Append(","c).Append(Elapsed(CInt((till - Start).TotalSeconds))).Append(","c)
        For Each column In columns
            Dim value As Double = 0
            Dim name = column.Split("["c)(0)
            If name.StartsWith("AVG_") OrElse name.StartsWith("MAX_") OrElse name.StartsWith("MIN_") Then
                Dim key = name.Substring(4) & If(column.Contains("[deg]"), "deg", "")
                Dim values = samples.Select(Function(x) x(key))
                value = If(name.StartsWith("AVG_"), values.Average(), If(name.StartsWith("MAX_"), values.Max(), values.Min()))
            ElseIf name.StartsWith("INTEG_") Then
                value = Got(energy, name.Substring(6))
            ElseIf name = "DEM" Then
                value = samples.Average(Function(x) x(If(column.Contains("[W]"), "P", If(column.Contains("[VA]"), "S", "Q"))))
            ElseIf name = "TARGET" Then
                value = 10000
            Else
                value = 0.3 + 0.05 * Math.Sin(Clock(till) / 777)
            End If
            sb.Append(Number(value, Width(column)).PadRight(Width(column))).Append(","c)
        Next
        Return sb.Append(vbCrLf).ToString
    End Function
#End Region

#Region "Serial link"
    Private Function HeaderTags(stopAt As String, files As Dictionary(Of String, Tuple(Of String, Integer)), events As Integer()) As String
        Dim dataLine = Function(kind As String) kind & "-DATA,:,'" & If(files.ContainsKey(kind), files(kind).Item1 & ",'" & files(kind).Item2, ",'0") & "," & vbCrLf
        Dim sb As New StringBuilder
        For Each tag In {"FILE ID," & FileId, "VERSION,1.00", "SERIAL NUMBER," & Meter.Serial, "MAC ADDRESS,00:00:5E:00:53:01",
                         "ID NUMBER,00-001", "CONDITION," & If(Partner = "", "NORMAL", "REMOTE,'" & Partner), "WIRING,3P4W", "VOLT RANGE,600V", "VT RATIO,1.00",
                         "SENSOR TYPE,8128,'8128,'8128,'8128", "CURRENT RANGE,50A,'50A,'50A,'50A", "CT RATIO,1.00,'1.00,'1.00,'1.00", "DC RANGE,----",
                         "INTERVAL," & IntervalText, "DEMAND TARGET,10.0kW", "DEMAND INTERVAL,30 min.", "NOMINAL VOLTAGE,230V", "FREQUENCY,50Hz",
                         "VOLT MEASURE,ON", "THD,THD-F", "START," & Start.ToString("yyyy/MM/dd_HH:mm:ss", Inv)}
            Dim at = tag.IndexOf(","c)
            sb.Append(tag.Substring(0, at)).Append(",:,'").Append(tag.Substring(at + 1)).Append(","c).Append(vbCrLf)
        Next
        For Each kind In {"INP", "INH", "EVT", "WAV", "VAL"}
            sb.Append(dataLine(kind))
        Next
        Dim counts = If(events, New Integer() {0, 0, 0, 0, 0})
        Dim countTags = {"TRANSIENT", "INTRUPT", "DIP", "SWELL", "INRUSH CURRENT"}
        For i = 0 To 4
            sb.Append(countTags(i)).Append(",:,'").Append(counts(i)).Append(","c).Append(vbCrLf)
        Next
        Return sb.Append("STOP,:,'").Append(stopAt).Append(","c).Append(vbCrLf).ToString
    End Function

    Private Shared Function ColumnLine(columns As IEnumerable(Of String)) As String
        Return "DATE,TIME,ELAPSED TIME," & String.Join(",", columns) & "," & vbCrLf
    End Function

    ''' <summary>H3: the header of the measurement in progress and its column line.</summary>
    Public Function HeaderText() As String
        Return HeaderTags("", New Dictionary(Of String, Tuple(Of String, Integer)), Nothing) & ColumnLine(PowerColumns())
    End Function

    Private ReadOnly LiveEnergy As New Dictionary(Of String, Double)

    ''' <summary>H4: the newest one-second record.</summary>
    Public Function NewestRecord(now As DateTime) As String
        Dim till = New DateTime(now.Ticks - now.Ticks Mod TimeSpan.TicksPerSecond)
        Return PowerRecord(PowerColumns(), till.AddSeconds(-1), till, LiveEnergy)
    End Function
#End Region

#Region "Data set"
    ''' <summary>Records a measurement that ran for the given span up to now.</summary>
    Public Shared Sub RecordPast(meter As Meter, span As TimeSpan, media As String)
        Call New Recording(meter, meter.Now - span, "").Finish(meter.Now, media)
    End Sub

    Private Shared Function NameLine(fileName As String) As String
        Return fileName.PadRight(14).Substring(0, 14) & vbCrLf
    End Function

    ''' <summary>Ends the measurement: writes the data set into the media folder.</summary>
    Public Sub Finish(now As DateTime, media As String)
        Dim number = 1
        Do While Directory.Exists(Path.Combine(media, "S" & number.ToString("D4")))
            number += 1
        Loop
        Dim folderName = "S" & number.ToString("D4")
        Dim folder = Directory.CreateDirectory(Path.Combine(media, folderName)).FullName
        Dim fileOf = Function(kind As String) kind & folderName & Extension
        Dim files As New Dictionary(Of String, Tuple(Of String, Integer))
        Dim ascii = Encoding.ASCII

        ' Power records, one per interval.
        Dim columns = PowerColumns()
        Dim energy As New Dictionary(Of String, Double)
        Dim times As New List(Of DateTime)
        Dim at = Start.AddSeconds(IntervalSeconds)
        Do While at <= now
            times.Add(at)
            at = at.AddSeconds(IntervalSeconds)
        Loop
        If times.Count = 0 Then times.Add(Start.AddSeconds(IntervalSeconds))
        Using w As New StreamWriter(Path.Combine(folder, fileOf("INP")), False, ascii)
            w.Write(NameLine(fileOf("INP")) & ColumnLine(columns))
            For Each till In times
                Dim record = PowerRecord(columns, till.AddSeconds(-IntervalSeconds), till, energy)
                files("INP") = Tuple.Create(fileOf("INP"), record.Length)
                w.Write(record)
            Next
        End Using

        files("INH") = Tuple.Create(fileOf("INH"), WriteHarmonics(Path.Combine(folder, fileOf("INH")), fileOf("INH"), times))
        Dim counts = WriteEvents(folder, fileOf, files, now)

        File.WriteAllText(Path.Combine(folder, fileOf("INI")), HeaderTags(now.ToString("yyyy/MM/dd_HH:mm:ss", Inv), files, counts), ascii)
        File.WriteAllText(Path.Combine(folder, fileOf("SUP")), String.Join(vbCrLf, {"[Measurement]",
            "Harm.Vacc=" & String.Join(",", Enumerable.Range(1, 50).Select(Function(n) If(n = 1, "100.0", (If(n Mod 2 = 1, 5.0, 2.0) - n / 50).ToString("0.0", Inv)))),
            "Harm.Aacc=" & String.Join(",", Enumerable.Range(1, 50).Select(Function(n) If(n = 1, "100.0", (If(n Mod 2 = 1, 20.0, 8.0) - n / 10).ToString("0.0", Inv)))),
            "Quality.TrsEna=0", "Quality.Trs=600", "Quality.IntEna=1", "Quality.Int=23", "Quality.DipEna=1", "Quality.Dip=" & DipThreshold,
            "Quality.SwlEna=1", "Quality.Swl=" & SwellThreshold, "Quality.IrcEna=0", "Quality.Irc=100", ""}), ascii)
    End Sub

    Private Shared ReadOnly HarmonicTables As String() = {"V1[V]", "V2[V]", "V3[V]", "A1[A]", "A2[A]", "A3[A]", "A4[A]", "P1[W]", "P2[W]", "P3[W]", "P[W]",
        "V1[deg]", "V2[deg]", "V3[deg]", "A1[deg]", "A2[deg]", "A3[deg]", "VA1[deg]", "VA2[deg]", "VA3[deg]", "VA[deg]"}

    ''' <summary>Harmonic value of order n (1-50) in table at time t, in the table's unit.</summary>
    Private Shared Function Harmonic(table As String, n As Integer, t As Double) As Double
        Dim name = table.Split("["c)(0)
        Dim k = If(Char.IsDigit(name.Last), AscW(name.Last) - AscW("1"c), 0)
        Select Case True
            Case table.EndsWith("[deg]")
                Return If(n = 1, If(name.StartsWith("A"), -20, 0) + {0, -120, 120}(Math.Min(k, 2)), ((n * 37 + k * 11) Mod 360) - 180)
            Case table.StartsWith("P")
                Dim phases = If(name = "P", {0, 1, 2}, {k})
                Return phases.Sum(Function(i) Volt(i, t) * HarmonicPercent(n, False, i, t) / 100 * Amp(i, t) * HarmonicPercent(n, True, i, t) / 100 * PowerFactor(i, t))
            Case table.StartsWith("V")
                Return Volt(k, t) * HarmonicPercent(n, False, k, t) / 100
            Case Else
                Return If(k = 3, 0.5, Amp(k, t)) * HarmonicPercent(n, True, Math.Min(k, 2), t) / 100
        End Select
    End Function

    ''' <summary>Writes the INH file; returns its record length (one 64-byte headed block per table).</summary>
    Private Function WriteHarmonics(fullPath As String, fileName As String, times As List(Of DateTime)) As Integer
        Dim m = If(IntervalSeconds = 1, 50, 150)
        Dim names = Enumerable.Range(1, 50).Select(Function(n) "AVG_" & n.ToString("D2"))
        If m = 150 Then names = names.Concat(Enumerable.Range(1, 50).Select(Function(n) "MAX_" & n.ToString("D2"))).Concat(Enumerable.Range(1, 50).Select(Function(n) "MIN_" & n.ToString("D2")))
        Dim recordLength = 0
        Using s = File.Create(fullPath), w As New BinaryWriter(s)
            w.Write(Encoding.ASCII.GetBytes(NameLine(fileName) & "DATE,TIME,ELAPSED TIME,CH,K,SIZE," & String.Join(",", names) & "," & vbCrLf))
            For Each till In times
                Dim start = s.Position
                For Each table In HarmonicTables
                    ' K in exponent form: the text records the harmonic viewer writes from these blocks then have a 64-character head.
                    Dim k = If(table.StartsWith("P"), 1.0, 0.01)
                    Dim head = till.ToString("yyyy/MM/dd,HH:mm:ss", Inv) & "," & Elapsed(CInt((till - Me.Start).TotalSeconds)) & "," & table & "," & k.ToString("+0.000000E+00", Inv) & ",2,"
                    w.Write(Encoding.ASCII.GetBytes(head.PadRight(64)))
                    Dim seconds = Enumerable.Range(0, Math.Min(IntervalSeconds, 10)).Select(Function(x) Clock(till.AddSeconds(-x * IntervalSeconds / Math.Min(IntervalSeconds, 10)))).ToList
                    For Each stat In If(m = 150, {"AVG", "MAX", "MIN"}, {"AVG"})
                        For n = 1 To 50
                            Dim nn = n, tb = table
                            Dim values = seconds.Select(Function(t) Harmonic(tb, nn, t))
                            Dim value = If(stat = "AVG", values.Average(), If(stat = "MAX", values.Max(), values.Min()))
                            w.Write(CShort(Math.Max(Short.MinValue, Math.Min(Short.MaxValue, Math.Round(value / k)))))
                        Next
                    Next
                    w.Write(New Byte() {13, 10})
                Next
                recordLength = CInt(s.Position - start)
            Next
        End Using
        Return recordLength
    End Function

    ''' <summary>
    ''' Finds the dips and swells of the measurement and writes EVT, VAL and WAV; returns the event
    ''' counts (transient, interruption, dip, swell, inrush).
    ''' </summary>
    Private Function WriteEvents(folder As String, fileOf As Func(Of String, String), files As Dictionary(Of String, Tuple(Of String, Integer)), now As DateTime) As Integer()
        ' Scan in 10 ms steps around the times the simulation can leave the band.
        Dim found As New List(Of Tuple(Of DateTime, Integer, Double))    'time, pair (2 dip, 3 swell), extreme
        Dim second = Start
        Do While second < now
            Dim t0 = Clock(second)
            If (t0 Mod 1200 >= 299 AndAlso t0 Mod 1200 < 301) OrElse (t0 Mod 1500 >= 899 AndAlso t0 Mod 1500 < 901) Then
                For step10 = 0 To 99
                    Dim t = t0 + step10 / 100
                    For k = 0 To 2
                        Dim v = Volt(k, t)
                        If v < DipThreshold OrElse v > SwellThreshold Then
                            Dim pair = If(v < DipThreshold, 2, 3)
                            If found.Count = 0 OrElse (second.AddMilliseconds(step10 * 10) - found.Last.Item1).TotalSeconds > 1 Then
                                found.Add(Tuple.Create(second.AddMilliseconds(step10 * 10), pair, v))
                            End If
                        End If
                    Next
                Next
            End If
            second = second.AddSeconds(1)
        Loop
        Dim counts = {0, 0, 0, 0, 0}
        If found.Count = 0 Then Return counts

        Dim channels = {"V1[V]", "V2[V]", "V3[V]", "A1[A]", "A2[A]", "A3[A]", "A4[A]"}
        Using evt As New StreamWriter(Path.Combine(folder, fileOf("EVT")), False, Encoding.ASCII),
              val = File.Create(Path.Combine(folder, fileOf("VAL"))), wav = File.Create(Path.Combine(folder, fileOf("WAV")))
            evt.Write(NameLine(fileOf("EVT")) & "DATE,TIME,ELAPSED TIME,EVENT NO,Transient[S/E],Transient[V],Intrupt[S/E],Intrupt[V],Dip[S/E],Dip[V],Swell[S/E],Swell[V],Inrush current[S/E],Inrush current[A]," & vbCrLf)
            For Each stream In {val, wav}
                Dim nameBytes = Encoding.ASCII.GetBytes(NameLine(fileOf(If(stream Is val, "VAL", "WAV"))))
                stream.Write(nameBytes, 0, nameBytes.Length)
            Next
            For i = 0 To found.Count - 1
                Dim e = found(i)
                counts(e.Item2) += 1
                Dim whole = New DateTime(e.Item1.Ticks - e.Item1.Ticks Mod TimeSpan.TicksPerSecond)
                Dim stamp = whole.ToString("yyyy/MM/dd,HH:mm:ss", Inv) & "," & Elapsed(CInt((whole - Start).TotalSeconds))
                Dim fields = Enumerable.Range(0, 5).Select(Function(p) If(p = e.Item2, "3," & Number(e.Item3, 10), "0," & "----".PadRight(10)))
                Dim record = stamp & "," & (i + 1).ToString("D4") & "," & String.Join(",", fields) & "," & vbCrLf
                files("EVT") = Tuple.Create(fileOf("EVT"), record.Length)
                evt.Write(record)
                ' One block per channel: 180 half-cycle RMS values (VAL) from 0.9 s before the event
                ' and 1920 samples (WAV, 18 cycles) from 0.1 s before it.
                Dim from = Clock(e.Item1) - 0.9
                files("VAL") = Tuple.Create(fileOf("VAL"), WriteBlocks(val, stamp, channels, 180, 10000000, Function(c, j) Rms(c, from + j * 0.01)))
                files("WAV") = Tuple.Create(fileOf("WAV"), WriteBlocks(wav, stamp, channels, 1920, 187500, Function(c, j) Sample(c, from + 0.8 + j * 0.0001875)))
            Next
        End Using
        Return counts
    End Function

    Private Shared Function Rms(channel As String, t As Double) As Double
        Dim k = AscW(channel(1)) - AscW("1"c)
        Return If(channel(0) = "V"c, Volt(k, t), If(k = 3, 0.5, Amp(k, t)))
    End Function

    Private Shared Function Sample(channel As String, t As Double) As Double
        Dim k = AscW(channel(1)) - AscW("1"c)
        Dim angle = 2 * Math.PI * 50 * t - {0, 2, 4, 0}(k) * Math.PI / 3
        If channel(0) = "A"c Then angle -= Math.Acos(PowerFactor(Math.Min(k, 2), t))
        Return Math.Sqrt(2) * Rms(channel, t) * Math.Sin(angle)
    End Function

    ''' <summary>Writes one record (per channel a 64-byte header: date, time, elapsed, channel, coefficient, period [ns], span [ns], count; then Int16 values); returns its length.</summary>
    Private Shared Function WriteBlocks(stream As Stream, stamp As String, channels As String(), count As Integer, periodNs As Integer, value As Func(Of String, Integer, Double)) As Integer
        Dim start = stream.Position
        Using w As New BinaryWriter(stream, Encoding.ASCII, True)
            For Each channel In channels
                w.Write(Encoding.ASCII.GetBytes((stamp & "," & channel & ",1E-2," & periodNs & "," & (CDbl(periodNs) * count).ToString("G3", Inv) & "," & count & ",").PadRight(64)))
                For j = 0 To count - 1
                    w.Write(CShort(Math.Max(Short.MinValue, Math.Min(Short.MaxValue, Math.Round(value(channel, j) * 100)))))
                Next
                w.Write(New Byte() {13, 10})
            Next
        End Using
        Return CInt(stream.Position - start)
    End Function
#End Region

End Class
