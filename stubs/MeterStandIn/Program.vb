' Stand-in for the power logger: "MeterStandIn --port <device> --serial <number> [--model <name>]
' [--root <folder>]" answers the serial link on <device> (for example the meter's end of a socat pty
' pair). Its media (MEM, SD) live under <folder>, by default ~/.meterstandin/<number>. When both are
' empty it first records a simulated measurement of the last hour, so that there is data to list
' and download.
Imports System.IO

Module Program

    Function Main(args As String()) As Integer
        Dim options As New Dictionary(Of String, String)
        For i = 0 To args.Length - 2 Step 2
            options(args(i).TrimStart("-"c).ToLowerInvariant) = args(i + 1)
        Next
        If Not options.ContainsKey("port") OrElse Not options.ContainsKey("serial") Then
            Console.Error.WriteLine("usage: MeterStandIn --port <device> --serial <number> [--model <name>] [--root <folder>]")
            Return 1
        End If
        Dim serial = options("serial")
        Dim model = If(options.ContainsKey("model"), options("model"), "PQ6315")
        Dim root = If(options.ContainsKey("root"), options("root"), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".meterstandin", serial))
        Dim meter As New Meter(model, serial, root)
        If Not Directory.EnumerateFileSystemEntries(Path.Combine(root, "MEM")).Any AndAlso Not Directory.EnumerateFileSystemEntries(Path.Combine(root, "SD")).Any Then
            Recording.RecordPast(meter, TimeSpan.FromHours(1), Path.Combine(root, "SD"))
        End If
        Console.WriteLine("meter " & model & " #" & serial & " on " & options("port") & ", media in " & root)
        Using port As New FileStream(options("port"), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Try
                Call New MeterLink(port, meter).Serve()
            Catch ex As EndOfStreamException
            End Try
        End Using
        Return 0
    End Function

End Module
