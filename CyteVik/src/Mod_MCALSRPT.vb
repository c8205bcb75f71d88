' Helpers that find a serial-port object by serial number and convert sync-partner lists between
' arrays and one "/"-delimited string. GetSyncPartnerStr joins serial numbers and leaves out the
' caller's own, and GetSyncPartnerAry splits such a string back into the remaining partners.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Module Mod_MCALSRPT

    '  オンラインデータ送受信リトライ時間（ミリ秒 ）！必ず送受信リトライ回数以下にすること！
    Public Const CONST_COM_DL_RETRY_TIME As Integer = 3000

    ' 同期デリミタ文字
    Public Const CONST_SYNC_SEPARATOR As String = "/"

    ''' <summary>
    ''' Returns the first element whose IsSerialNo accepts Str_SerialNo, or Nothing when none
    ''' matches or the array is empty.
    ''' </summary>
    Public Function GetSerial(Str_SerialNo As String, Ary_SerialPort() As Cls_CCALSRPT) As Cls_CCALSRPT

        Dim Col_Serial As Cls_CCALSRPT = Nothing
        Dim Cal_SerialPort As Cls_CCALSRPT

        For Each Cal_SerialPort In Ary_SerialPort
            If Cal_SerialPort.IsSerialNo(Str_SerialNo) Then
                Col_Serial = Cal_SerialPort
                Exit For
            End If
        Next

        Return Col_Serial

    End Function


    ''' <summary>
    ''' SerialNo配列
    ''' </summary>
    ''' <param name="Ary_SerialPort">SerialPort配列</param>
    ''' <returns>string配列(SerialNo配列)</returns>
    Public Function SerialPortToSerialNo(Ary_SerialPort As Cls_CCALSRPT()) As String()

        Dim i As Integer
        Dim ret As String()
        ' The upper bound is Length - 1, so an empty input gives an empty array, and output order
        ' follows input order.
        ret = New String(Ary_SerialPort.Length - 1) {}
        For i = 0 To Ary_SerialPort.Length - 1
            ret(i) = Ary_SerialPort(i).SerialNo
        Next
        Return ret
    End Function

    Public Function GetSyncPartnerStr(Ary_SyncPartner As String(), Str_Me As String) As String

        Dim Str_Sync As String = ""
        Dim Str_SerialNo As String

        For Each Str_SerialNo In Ary_SyncPartner
            ' Every entry equal to Str_Me is skipped, e.g. {"A","B","C"} with Str_Me "B" gives
            ' "A/C".
            If Str_SerialNo = Str_Me Then
                Continue For
            End If
            If Str_Sync = "" Then
                Str_Sync = Str_SerialNo
            Else
                Str_Sync = Str_Sync + CONST_SYNC_SEPARATOR + Str_SerialNo
            End If
        Next

        Return Str_Sync

    End Function

    Public Function GetSyncPartnerAry(Str_SyncPartner As String) As String()

        Dim Ary_SyncPartner() As String = New String() {}
        Dim Ary_String() As String = New String() {}
        Dim Str_SerialNo As String

        ' Split can yield empty pieces, e.g. "/A//B" gives "", "A", "", "B", and only "A" and "B"
        ' are kept.
        Ary_String = Str_SyncPartner.Split(CONST_SYNC_SEPARATOR)

        For Each Str_SerialNo In Ary_String
            If Not String.IsNullOrEmpty(Str_SerialNo) Then
                ' The array grows by one slot per kept entry, with earlier values preserved.
                ReDim Preserve Ary_SyncPartner(Ary_SyncPartner.Length)
                Ary_SyncPartner(Ary_SyncPartner.Length - 1) = Str_SerialNo
            End If
        Next

        Return Ary_SyncPartner

    End Function

End Module
