' Stand-in for the power logger: its state (settings text, clock, measurement, the data sets it
' recorded under MEM and SD) and its answer to each command of the serial link.
Imports System.Globalization
Imports System.IO

Public Class Meter

    Public ReadOnly Model As String
    Public ReadOnly Serial As String
    ''' <summary>The folder holding the meter's media: MEM and SD.</summary>
    Public ReadOnly Root As String

    Private Settings As String
    Private ClockOffset As TimeSpan
    Private DataMode As Boolean
    Private WorkDir As String = "/"
    Private Measurement As Recording
    Private Partner As String = ""

    Public Sub New(model As String, serial As String, root As String)
        Me.Model = model
        Me.Serial = serial
        Me.Root = root
        Settings = DefaultSettings
        For Each mediaName In {"MEM", "SD"}
            Directory.CreateDirectory(Path.Combine(root, mediaName))
        Next
    End Sub

    ''' <summary>The settings after a reset: 3P4W, 600V, 50Hz, 30 min. demand cycle, 1 min. interval, harmonics and events recorded; the values are the list codes the program's preset files use (preset.def; Interval = index into the INTERVAL list of Recording).</summary>
    Public Shared ReadOnly Property DefaultSettings As String
        Get
            Return String.Join(vbCrLf, {"[Basic]", "Wiring=11", "VoltRange=0", "NominalVoltage=230", "Freq=0",
                                         "[Measurement]", "Dem.MCyc=13", "Dem.WCyc=11",
                                         "[Rec]", "Item.Harm=1", "Item.Events=1", "Interval=7", "Media=1", "Type=0", ""})
        End Get
    End Property

    Public ReadOnly Property Now As DateTime
        Get
            Return DateTime.Now + ClockOffset
        End Get
    End Property

    ''' <summary>A value of the settings text, or the default.</summary>
    Public Function Setting(key As String, fallback As String) As String
        For Each line In Settings.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim at = line.IndexOf("="c)
            If at > 0 AndAlso line.Substring(0, at).Trim = key Then Return line.Substring(at + 1).Trim
        Next
        Return fallback
    End Function

    Private Shared Function Text(value As String) As Byte()
        Return MeterLink.Enc.GetBytes(value)
    End Function

    Public Function Answer(command As String, payload As Byte(), ByRef ok As Boolean) As Byte()
        Dim arg = MeterLink.Enc.GetString(payload)
        Select Case command
            Case "A0", "A1"
                DataMode = False
                Return {}
            Case "B0" : Return Text(Model)
            Case "B1" : Return Text(Serial)
            Case "C0"
                ClockOffset = DateTime.ParseExact(arg, "yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) - DateTime.Now
                Return {}
            Case "D0", "D1"
                DataMode = command = "D0"
                WorkDir = "/"
                Return {}
            Case "E0", "E1", "E2", "E3"
                If Not DataMode Then Return Refuse(ok, "not in data mode")
                Return Files(command, arg, ok)
            Case "G0" : Return Text(Settings)
            Case "G1"
                If Measurement IsNot Nothing Then Return Refuse(ok, "measuring")
                Settings = arg
                Return {}
            Case "G3"
                If Measurement IsNot Nothing Then Return Refuse(ok, "measuring")
                Settings = DefaultSettings
                ClockOffset = TimeSpan.Zero
                Return {}
            Case "H0"
                If Measurement IsNot Nothing Then Return Refuse(ok, "already measuring")
                Partner = arg
                Measurement = New Recording(Me, Now, Partner)
                Return {}
            Case "H1"
                If Measurement IsNot Nothing Then
                    Measurement.Finish(Now, MediaFolder())
                    Measurement = Nothing
                End If
                Return {}
            Case "H2"
                Dim measuring = If(Measurement Is Nothing, "00", "01")
                Return Text(measuring & "000000" & If(Measurement Is Nothing, "", Partner))
            Case "H3"
                If Measurement Is Nothing Then Return Refuse(ok, "not measuring")
                Return Text(Measurement.HeaderText())
            Case "H4"
                If Measurement Is Nothing Then Return Refuse(ok, "not measuring")
                Return Text(Measurement.NewestRecord(Now))
        End Select
        Return Refuse(ok, "unknown command " & command)
    End Function

    Private Shared Function Refuse(ByRef ok As Boolean, why As String) As Byte()
        ok = False
        Return Text(why)
    End Function

    ''' <summary>Where a finished measurement is stored: SD for Rec Media 1, else MEM.</summary>
    Private Function MediaFolder() As String
        Return Path.Combine(Root, If(Setting("Media", "1") = "1", "SD", "MEM"))
    End Function

#Region "Files"
    ''' <summary>The local folder of a meter path such as /SD or /SD/name; Nothing outside MEM and SD.</summary>
    Private Function LocalFolder(meterPath As String) As String
        Dim parts = meterPath.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
        If parts.Length = 0 OrElse (parts(0) <> "MEM" AndAlso parts(0) <> "SD") Then Return Nothing
        If parts.Any(Function(p) p = "." OrElse p = "..") Then Return Nothing
        Dim local = Path.Combine({Root}.Concat(parts).ToArray)
        Return If(Directory.Exists(local), local, Nothing)
    End Function

    ''' <summary>
    ''' Entries of the working folder in a stable order: files first, then folders. A folder in
    ''' MEM or SD is a recorded data set (type 3); a folder deeper down is a plain folder (type 2).
    ''' </summary>
    Private Function Entries() As List(Of Tuple(Of Integer, Long, DateTime, String))
        Dim local = LocalFolder(WorkDir)
        Dim list As New List(Of Tuple(Of Integer, Long, DateTime, String))
        If local Is Nothing Then Return list
        Dim topLevel = WorkDir.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries).Length = 1
        For Each f In New DirectoryInfo(local).GetFiles().OrderBy(Function(x) x.Name, StringComparer.Ordinal)
            list.Add(Tuple.Create(1, f.Length, f.LastWriteTime, f.Name))
        Next
        For Each d In New DirectoryInfo(local).GetDirectories().OrderBy(Function(x) x.Name, StringComparer.Ordinal)
            Dim size = d.GetFiles("*", SearchOption.AllDirectories).Sum(Function(x) x.Length)
            list.Add(Tuple.Create(If(topLevel, 3, 2), size, d.LastWriteTime, d.Name))
        Next
        Return list
    End Function

    Private Function Files(command As String, arg As String, ByRef ok As Boolean) As Byte()
        Select Case command
            Case "E0"
                If LocalFolder(arg) Is Nothing Then Return Refuse(ok, "no folder " & arg)
                WorkDir = "/" & String.Join("/", arg.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries))
                Return Text(WorkDir)
            Case "E1"
                Return Text(Entries().Count.ToString(CultureInfo.InvariantCulture))
            Case "E2"
                Dim list = Entries()
                Dim index = Integer.Parse(arg, CultureInfo.InvariantCulture)
                If index < 0 OrElse index >= list.Count Then Return Refuse(ok, "no entry " & arg)
                Dim e = list(index)
                Return Text(e.Item1 & "," & e.Item2 & "," & e.Item3.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & "," & e.Item4)
            Case Else
                Dim fields = arg.Split(","c).Select(Function(x) Integer.Parse(x, CultureInfo.InvariantCulture)).ToArray
                Dim list = Entries()
                If fields(0) < 0 OrElse fields(0) >= list.Count OrElse list(fields(0)).Item1 <> 1 Then Return Refuse(ok, "not a file")
                Dim max = If(fields.Length > 2 AndAlso fields(2) > 0, fields(2), 17408)
                Using stream = File.OpenRead(Path.Combine(LocalFolder(WorkDir), list(fields(0)).Item4))
                    If fields(1) > stream.Length Then Return Refuse(ok, "offset past the end")
                    stream.Position = fields(1)
                    Dim chunk(CInt(Math.Min(max, stream.Length - fields(1))) - 1) As Byte
                    Dim read = stream.Read(chunk, 0, chunk.Length)
                    Return chunk.Take(read).ToArray
                End Using
        End Select
    End Function
#End Region

End Class
