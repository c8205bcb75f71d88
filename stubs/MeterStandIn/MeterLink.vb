' Stand-in for the power logger on the serial line (not a rebuild of the instrument): it reads
' command frames in the layout of CyteVik.Cls_CCALSRPT and answers each from its own state.
'   request  STX C0 C1 LEN(4, big-endian) payload SUM ETX
'   reply    STX C0 C1 ST LEN(4) data SUM ETX    (ST 0 = done, 1 = refused)
Imports System.IO
Imports System.Text

Public Class MeterLink

    Private Const STX As Byte = &H2
    Private Const ETX As Byte = &H3
    Public Shared ReadOnly Enc As Encoding = Encoding.GetEncoding("shift_jis")

    Private ReadOnly Port As Stream
    Private ReadOnly Meter As Meter

    Public Sub New(port As Stream, meter As Meter)
        Me.Port = port
        Me.Meter = meter
    End Sub

    Private Function ReadByte() As Integer
        Dim b = Port.ReadByte()
        If b < 0 Then Throw New EndOfStreamException()
        Return b
    End Function

    ''' <summary>Answers frames until the line closes.</summary>
    Public Sub Serve()
        Do
            If ReadByte() <> STX Then Continue Do
            Dim head(5) As Byte
            For i = 0 To 5
                head(i) = CByte(ReadByte())
            Next
            Dim length = (CInt(head(2)) << 24) Or (CInt(head(3)) << 16) Or (CInt(head(4)) << 8) Or head(5)
            If length < 0 OrElse length > 16 * 1024 * 1024 Then Continue Do
            Dim payload(length - 1) As Byte
            For i = 0 To length - 1
                payload(i) = CByte(ReadByte())
            Next
            Dim sum = ReadByte(), etx = ReadByte()
            Dim expected = head.Concat(payload).Sum(Function(b) CInt(b)) And &HFF
            If etx <> ETX OrElse sum <> expected Then Continue Do
            Dim command = Chr(head(0)) & Chr(head(1))
            Dim ok As Boolean = True
            Dim data As Byte()
            Try
                data = Meter.Answer(command, payload, ok)
            Catch ex As Exception
                Console.Error.WriteLine(command & ": " & ex.Message)
                data = Enc.GetBytes(ex.Message)
                ok = False
            End Try
            Reply(head(0), head(1), If(ok, CByte(0), CByte(1)), data)
        Loop
    End Sub

    Private Sub Reply(c0 As Byte, c1 As Byte, status As Byte, data As Byte())
        Dim frame As New List(Of Byte) From {STX, c0, c1, status}
        frame.AddRange({CByte((data.Length >> 24) And &HFF), CByte((data.Length >> 16) And &HFF), CByte((data.Length >> 8) And &HFF), CByte(data.Length And &HFF)})
        frame.AddRange(data)
        frame.Add(CByte(frame.Skip(1).Sum(Function(b) CInt(b)) And &HFF))
        frame.Add(ETX)
        Dim bytes = frame.ToArray
        Port.Write(bytes, 0, bytes.Length)
        Port.Flush()
    End Sub

End Class
