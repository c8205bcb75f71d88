Imports System.Threading.Thread

''' <summary>
''' Serial commands to the instrument. Each one fills the two command bytes in Ary_CMD and adds an
''' optional Shift_JIS payload. Exceptions are swallowed, and the result is Flg_ReceiveEnd, not the
''' local ret.
''' </summary>
Public Class Cls_CSALSRPT
    Inherits CyteVik.Cls_CCALSRPT

    Public GraphDataName() As String

    ''' <summary>
    ''' The inherited Obj_SerialPort is configured once here, so every command sent through this
    ''' instance uses the same line settings.
    ''' </summary>
    Public Sub New()
        ' Line settings are 57600 baud, 8 data bits, no parity, 1 stop bit.
        Me.Obj_SerialPort.BaudRate = 57600
        Me.Obj_SerialPort.DataBits = 8
        Me.Obj_SerialPort.Parity = System.IO.Ports.Parity.None
        Me.Obj_SerialPort.StopBits = System.IO.Ports.StopBits.One
    End Sub

    'メインボディ部長設定照会
    Public Overridable Function IF_CMD_GetMainBodySetting(ByRef Ret_MainBodySetting As String) As Boolean

        ' Each sending method calls IF_CMD_Init before filling Ary_CMD. The IF_CMD_R_ readers
        ' never call it, so they act on whatever state the last send left behind.
        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' The output is cleared before anything is sent, so a swallowed exception or an abnormal
        ' end leaves the caller with "" rather than a stale value.
        Ret_MainBodySetting = ""

        Try
            ' This query and IF_CMD_SetMainBodySetting share the first command byte and differ
            ' only in the second.
            Ary_CMD(0) = &H47
            Ary_CMD(1) = &H30

            Dim w_RcvData As Byte()
            ' Nothing is passed as the payload because the query carries no data of its own.
            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, Nothing)

            ' The send and the wait for the reply happen in one call here, unlike the measurement
            ' queries, which split them into an IF_Send and an IF_CMD_R_ reader.
            IF_SendReceive(w_SendData)

            If IsIF_CMD_NormalEnd() Then
                w_RcvData = IF_GetReceiveData()
                ' The output is set only when IsIF_CMD_NormalEnd is true; otherwise it stays "".
                Ret_MainBodySetting = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(w_RcvData)

            End If

        Catch ex As Exception
        End Try

        ' True alone does not prove that Ret_MainBodySetting was filled; an empty string can come
        ' back with it.
        Return Flg_ReceiveEnd

    End Function


    'メインボディ部長設定設定
    Public Overridable Function IF_CMD_SetMainBodySetting(ByVal Arg_MainBodySetting As String) As Boolean

        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False

        Try
            ' The setting text goes to the instrument as the Shift_JIS payload.
            Dim w_RcvData As Byte() = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetBytes(Arg_MainBodySetting)

            Ary_CMD(0) = &H47
            Ary_CMD(1) = &H31

            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, w_RcvData)

            ' No reply data is read for a set command; only the completion flag returned below
            ' reports the outcome.
            IF_SendReceive(w_SendData)

        Catch ex As Exception
        End Try

        Return Flg_ReceiveEnd

    End Function

    '制御リセット
    Public Overridable Function IF_CMD_Reset() As Boolean

        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False

        Try
            Ary_CMD(0) = &H47
            Ary_CMD(1) = &H33

            ' A reset carries no payload, so IF_SendMake gets Nothing, as in the other
            ' parameterless commands.
            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, Nothing)

            IF_SendReceive(w_SendData)

        Catch ex As Exception
        End Try

        Return Flg_ReceiveEnd

    End Function

    '測定操作
    Public Overridable Function IF_CMD_MeasureStart(ByVal Arg_SyncPartner As String, Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean

        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False

        Try
            ' An empty Arg_SyncPartner encodes to a zero-length array, not Nothing. A Nothing
            ' argument makes GetBytes throw; the catch swallows it, so nothing is sent and
            ' Flg_ReceiveEnd is returned as left after IF_CMD_Init.
            Dim w_RcvData As Byte() = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetBytes(Arg_SyncPartner)

            Ary_CMD(0) = &H48
            Ary_CMD(1) = &H30

            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, w_RcvData)
            ' Without waiting, the command is only sent and the method returns False. False then
            ' does not mean the command failed.
            If Arg_ReceiveWait Then
                IF_SendReceive(w_SendData)
            Else
                IF_Send(w_SendData)
            End If

        Catch ex As Exception
        End Try

        ' The return depends only on the wait mode, not on whether IF_Send succeeded.
        If Arg_ReceiveWait Then
            Return Flg_ReceiveEnd
        Else
            Return False
        End If

    End Function

    '測定停止
    Public Overridable Function IF_CMD_MeasureEnd(Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean

        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False

        Try
            ' Shares its first command byte with IF_CMD_MeasureStart but sends no payload.
            Ary_CMD(0) = &H48
            Ary_CMD(1) = &H31

            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, Nothing)

            If Arg_ReceiveWait Then
                IF_SendReceive(w_SendData)
            Else
                IF_Send(w_SendData)
            End If

        Catch ex As Exception
        End Try

        If Arg_ReceiveWait Then
            Return Flg_ReceiveEnd
        Else
            Return False
        End If

    End Function

    Public Overridable Function IF_CMD_GetMeasureState(ByRef Ret_Measure As Boolean, _
                                                       ByRef Ret_Wait As Boolean, _
                                                       ByRef Ret_StartBan As Boolean, _
                                                       ByRef Ret_EndBan As Boolean, _
                                                       ByRef Ret_SyncPartner As String, _
                                                       Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean

        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' These outputs are cleared before the send, so the no-wait path hands them back as False
        ' and "".
        Ret_Measure = False
        Ret_Wait = False
        Ret_StartBan = False
        Ret_EndBan = False
        Ret_SyncPartner = ""

        Try
            Ary_CMD(0) = &H48
            Ary_CMD(1) = &H32

            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, Nothing)

            ' Always sent without waiting. The reply is read by IF_CMD_R_GetMeasureState, which a
            ' caller passing False must call later itself.
            IF_Send(w_SendData)

        Catch ex As Exception
        End Try

        If Arg_ReceiveWait Then
            ' The same ByRef outputs are passed straight through, so the reader's results reach
            ' this method's caller.
            Return IF_CMD_R_GetMeasureState(Ret_Measure, Ret_Wait, Ret_StartBan, Ret_EndBan, Ret_SyncPartner)
        Else
            Return False
        End If

    End Function

    'IF_CMD_GetMeasureState()から呼び出す、受信処理部
    Public Overridable Function IF_CMD_R_GetMeasureState(ByRef Ret_Measure As Boolean, _
                                                         ByRef Ret_Wait As Boolean, _
                                                         ByRef Ret_StartBan As Boolean, _
                                                         ByRef Ret_EndBan As Boolean, _
                                                         ByRef Ret_SyncPartner As String) As Boolean

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' Cleared again here because this reader can be called on its own after a no-wait
        ' IF_CMD_GetMeasureState.
        Ret_Measure = False
        Ret_Wait = False
        Ret_StartBan = False
        Ret_EndBan = False
        Ret_SyncPartner = ""

        Try

            ' Blocks until the reply to the earlier IF_Send is complete; this must follow that
            ' send, or the wait has no command to match.
            IF_ReceiveEndWait()

            If IsIF_CMD_NormalEnd() Then

                ' Bytes 0 to 7 are four two-character fields, and each flag is True unless both of
                ' its characters are "0". For example, a reply starting "00010000" sets only
                ' Ret_Wait, from the "01" at bytes 2 and 3. The partner name follows from byte 8.
                Dim w_RcvData As Byte() = IF_GetReceiveData()

                '測定中(0無)
                If Not (w_RcvData(0) = CByte(Asc("0")) And w_RcvData(1) = CByte(Asc("0"))) Then
                    Ret_Measure = True
                End If
                '測定待中(0無)
                If Not (w_RcvData(2) = CByte(Asc("0")) And w_RcvData(3) = CByte(Asc("0"))) Then
                    Ret_Wait = True
                End If
                'START禁止中(0無)
                If Not (w_RcvData(4) = CByte(Asc("0")) And w_RcvData(5) = CByte(Asc("0"))) Then
                    Ret_StartBan = True
                End If
                'STOP禁止中(0無)
                If Not (w_RcvData(6) = CByte(Asc("0")) And w_RcvData(7) = CByte(Asc("0"))) Then
                    Ret_EndBan = True
                End If

                ' A reply of exactly 8 bytes gives "". A shorter reply throws inside the Try;
                ' flags already set stay set and the partner stays "".
                Ret_SyncPartner = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(w_RcvData, 8, w_RcvData.Length - 8)

            End If

        Catch ex As Exception
        End Try

        ' As in the other readers, the result is the completion flag; the outputs hold parsed
        ' values only when IsIF_CMD_NormalEnd was true.
        Return Flg_ReceiveEnd

    End Function

    '測定データ
    Public Overridable Function IF_CMD_GetMeasureHeader(ByRef Ret_Header As String, _
                                                        Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean
        IF_CMD_Init()

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' Cleared first so the no-wait path and a failed read both return "".
        Ret_Header = ""

        Try
            Ary_CMD(0) = &H48
            Ary_CMD(1) = &H33

            Dim w_SendData As Byte() = IF_SendMake(Ary_CMD, Nothing)

            ' Sent without waiting. The reply is read by IF_CMD_R_GetMeasureHeader.
            IF_Send(w_SendData)

        Catch ex As Exception
        End Try

        If Arg_ReceiveWait Then
            ' The caller's Ret_Header is passed through, so the reader fills it directly.
            Return IF_CMD_R_GetMeasureHeader(Ret_Header)
        Else
            Return False
        End If

    End Function

    'IF_CMD_GetMeasureHeader()から呼び出す、受信処理部
    Public Overridable Function IF_CMD_R_GetMeasureHeader(ByRef Ret_Header As String) As Boolean

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' Reset here as well because this reader may be called apart from IF_CMD_GetMeasureHeader.
        Ret_Header = ""

        Try
            IF_ReceiveEndWait()

            If IsIF_CMD_NormalEnd() Then

                Dim w_RcvData As Byte() = IF_GetReceiveData()

                ' The whole reply is decoded as one Shift_JIS string, with no parsing of its
                ' fields.
                Ret_Header = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(w_RcvData)
            End If

        Catch ex As Exception
        End Try

        Return Flg_ReceiveEnd

    End Function

    '測定データの1行出力
    Public Overridable Function IF_CMD_GetMeasureData(ByVal Arg_Date As DateTime, _
                                                      ByVal Arg_Elapsed As Integer, _
                                                      ByRef Ret_Data As String, _
                                                      Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean
        IF_CMD_Init()

        Const Cnst_Name As String = ""
        Dim w_SendData As Byte()
        Dim ret As Boolean = False
        Ret_Data = ""

        Try
            ' The elapsed value goes to the instrument as Shift_JIS text in the payload.
            Dim w_Param As String = Com6315.MDF_SpanToStr(Arg_Elapsed)
            ' MDF_SpanToStr turns the elapsed value into text before encoding, so the instrument
            ' receives it as characters, not as a binary integer.
            Dim w_ParamBytes As Byte() = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetBytes(w_Param)

            Ary_CMD(0) = &H48
            Ary_CMD(1) = &H34

            ' The payload here is the encoded elapsed text, unlike the header query, which sends
            ' none.
            w_SendData = IF_SendMake(Ary_CMD, w_ParamBytes)

            ' Sent without waiting. The reply is read by IF_CMD_R_GetMeasureData.
            IF_Send(w_SendData)

        Catch ex As Exception
        End Try

        If Arg_ReceiveWait Then
            ' Both the date and the elapsed value are forwarded along with Ret_Data to the reader.
            Return IF_CMD_R_GetMeasureData(Arg_Date, Arg_Elapsed, Ret_Data)
        Else
            Return False
        End If

    End Function

    'IF_CMD_GetMeasureData()から呼び出す、受信処理部
    Public Overridable Function IF_CMD_R_GetMeasureData(ByVal Arg_Date As DateTime, _
                                                        ByVal Arg_Elapsed As Integer, _
                                                        ByRef Ret_Data As String) As Boolean

        Const Cnst_Name As String = ""

        Dim ret As Boolean = False
        ' Cleared again because this reader can be called on its own after a no-wait
        ' IF_CMD_GetMeasureData.
        Ret_Data = ""

        Try


            ' Waits for the reply to the IF_Send made in IF_CMD_GetMeasureData; calling this
            ' without that send first leaves nothing matching to wait for.
            IF_ReceiveEndWait()

            If IsIF_CMD_NormalEnd() Then

                Dim w_RcvData As Byte() = IF_GetReceiveData()

                ' The reply becomes a single line of text, decoded whole from Shift_JIS.
                Ret_Data = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(w_RcvData)
            End If

        Catch ex As Exception
        End Try

        ' The caller must check Ret_Data as well as the result, since an abnormal end still
        ' returns Flg_ReceiveEnd with Ret_Data left as "".
        Return Flg_ReceiveEnd

    End Function

End Class
