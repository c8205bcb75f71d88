' Stand-in for the outside port-list program ports.com.exe: "ports.com /file=<path>" writes one
' Shift_JIS line per serial port with four comma fields, the port name first, as Frm_FSDMMAIN
' reads them.
Module PortsCom

    Function Main(ByVal args As String()) As Integer
        Dim target As String = Nothing
        For Each arg In args
            If arg.StartsWith("/file=", StringComparison.OrdinalIgnoreCase) Then target = arg.Substring(6)
        Next
        If String.IsNullOrEmpty(target) Then
            Console.Error.WriteLine("usage: ports.com /file=<path>")
            Return 1
        End If
        Dim lines As New List(Of String)
        For Each name In IO.Ports.SerialPort.GetPortNames()
            lines.Add(name & ",Serial port,,")
        Next
        IO.File.WriteAllLines(target, lines, Text.Encoding.GetEncoding("shift_jis"))
        Return 0
    End Function

End Module
