Imports System.Diagnostics

''' <summary>
''' A serial line for the tests: a socat pty pair whose far end is answered by the meter stand-in
''' (or by nothing, for the timeout cases). The near end is the port the program opens.
''' </summary>
Public Class MeterLine
    Implements IDisposable

    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "meterline-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Serial As String = "23010001"
    Private ReadOnly Processes As New List(Of Process)

    ''' <summary>The port the program opens.</summary>
    Public ReadOnly Property Port As String
        Get
            Return IO.Path.Combine(Folder, "ttyApp")
        End Get
    End Property

    ''' <summary>The meter's media folder (MEM, SD).</summary>
    Public ReadOnly Property Media As String
        Get
            Return IO.Path.Combine(Folder, "meter")
        End Get
    End Property

    Public Sub New(Optional withMeter As Boolean = True)
        IO.Directory.CreateDirectory(Folder)
        Dim meterEnd = IO.Path.Combine(Folder, "ttyMeter")
        Call Start("socat", "pty,raw,echo=0,link=" & meterEnd & " pty,raw,echo=0,link=" & Port)
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do Until (IO.File.Exists(meterEnd) AndAlso IO.File.Exists(Port)) OrElse DateTime.Now > deadline
            Threading.Thread.Sleep(50)
        Loop
        If withMeter Then
            Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MeterStandIn.exe")
            Dim meter = Start("mono", """" & exe & """ --port " & meterEnd & " --serial " & Serial & " --root " & Media)
            ' The meter records its first data set, then says where it listens.
            Dim ready = meter.StandardOutput.ReadLineAsync()
            ready.Wait(60000)
        End If
    End Sub

    Private Function Start(file As String, args As String) As Process
        Dim info As New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        Dim started = Process.Start(info)
        Processes.Add(started)
        Return started
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In Processes
            Try
                If Not p.HasExited Then p.Kill()
            Catch ex As Exception
            End Try
        Next
        Try
            IO.Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub

End Class
