Imports System.IO.Ports
Imports System.Text

''' <summary>
''' シリアル通信(計測器とのコマンド送受信)の基本クラス
''' </summary>
''' <remarks>
''' Frame layout (all lengths big-endian):
'''   request  STX(02h) C0 C1 LEN(4) payload SUM ETX(03h)
'''   reply    STX(02h) C0 C1 ST LEN(4) data SUM ETX(03h)
''' C0 C1 are the two ASCII command bytes, echoed in the reply. ST is the reply status: 0 = done,
''' anything else = the meter refused the command. SUM is the low byte of the sum of every byte
''' from C0 to the last payload/data byte.
''' Base commands: A0/A1 communicate start/end, B0 model name, B1 serial number, C0 set clock
''' ("yyyy/MM/dd HH:mm:ss"), D0/D1 data connect start/end, E0 change working folder (path), E1 entry
''' count of the working folder (decimal), E2 entry (index; reply "type,size,yyyy/MM/dd HH:mm:ss,name",
''' type = IF_GetFileList_Type as a number), E3 file chunk ("index,offset,max length"; reply = the
''' bytes). Nothing here throws to the caller: a failure ends as a status.
''' </remarks>
Public Class Cls_CCALSRPT

    ''' <summary>コマンド状態</summary>
    Public Enum IF_CMD_STS
        NONE
        OK
        ''' <summary>正常終了(リトライ後)</summary>
        RETRY_OK
        TIMEOUT
        NAK
        FRAME_ERR
        [STOP]
        PORT_ERR
    End Enum

    ''' <summary>ファイル一覧の種別</summary>
    Public Enum IF_GetFileList_Type
        NONE
        ''' <summary>ファイル</summary>
        FILE
        ''' <summary>フォルダ</summary>
        DIR
        ''' <summary>測定データ(フォルダ)</summary>
        TYPE_FILE
    End Enum

    Private Const CONST_STX As Byte = &H2
    Private Const CONST_ETX As Byte = &H3
    ''' <summary>
    ''' Reply header: STX at 0, C0 C1 at 1-2, ST at 3, LEN at 4-7. A request has no ST byte, and
    ''' IF_SendMake builds its shorter header directly.
    ''' </summary>
    Private Const CONST_HEAD_SIZE As Integer = 8    'STX C0 C1 ST LEN(4)
    Private Const CONST_DEFAULT_TIMEOUT As Integer = 2000
    ''' <summary>
    ''' E3 asks for this many bytes per chunk whenever Prv_FixSize is 0 or negative.
    ''' </summary>
    Private Const CONST_DEFAULT_CHUNK As Integer = 17408
    ''' <summary>
    ''' Every command payload and every reply text is encoded and decoded with this one encoding.
    ''' </summary>
    Private Shared ReadOnly Enc As Encoding = Encoding.GetEncoding("SHIFT-JIS")

    Protected Obj_SerialPort As New SerialPort
    ''' <summary>
    ''' Holds the two command bytes of the current command. IF_CMD_Init clears them and Command
    ''' fills them.
    ''' </summary>
    Protected Ary_CMD As Byte() = New Byte(1) {}
    ''' <summary>
    ''' Set True for any well-formed reply with matching command bytes, including a refusal (ST not
    ''' 0). So True means a reply arrived, not that the meter accepted the command;
    ''' IsIF_CMD_NormalEnd checks both.
    ''' </summary>
    Protected Flg_ReceiveEnd As Boolean

    Private Prv_CMD_Sts As IF_CMD_STS = IF_CMD_STS.NONE
    Private Prv_ModelName As String = ""
    Private Prv_SerialNo As String = ""
    Private Prv_FixSize As Integer
    ''' <summary>
    ''' Kept so resends repeat the same bytes, and so ReceiveFrame can compare the reply's C0 C1
    ''' with bytes 1 and 2 of it.
    ''' </summary>
    Private Prv_LastSend As Byte() = New Byte() {}
    Private Prv_Reply As Byte() = Nothing
    Private Prv_ReplyStatus As Byte
    ''' <summary>
    ''' Makes IF_ReceiveEndWait run at most once per send. IF_Send sets it on a failed write so that
    ''' no wait follows.
    ''' </summary>
    Private Prv_Waited As Boolean
    ''' <summary>
    ''' Gathers bytes across reads until a whole frame is present. Bytes after a frame stay here
    ''' until IF_CMD_Init or a resend clears them.
    ''' </summary>
    Private ReadOnly Prv_Buffer As New List(Of Byte)
    ''' <summary>
    ''' An Integer so Interlocked can be used on it. It is 1 after IF_ReceiveStop; IF_CMD_Init
    ''' resets it, so a stop requested before a command starts is discarded.
    ''' </summary>
    Private Prv_StopRequest As Integer

    ''' <summary>タイムアウト・フレーム異常時の再送回数</summary>
    Public Property Retry As Integer
    ''' <summary>応答待ち時間(ms)</summary>
    Public Property Timeout As Integer = CONST_DEFAULT_TIMEOUT
    ''' <summary>送信前の待ち時間(ms)</summary>
    Public Property Wait As Integer
    ''' <summary>ファイル取得失敗時に再要求を続ける時間(ms)</summary>
    Public Property LoopRetryTime As Integer

    Public ReadOnly Property CMD_Sts As IF_CMD_STS
        Get
            Return Prv_CMD_Sts
        End Get
    End Property

    Public ReadOnly Property ModelName As String
        Get
            Return Prv_ModelName
        End Get
    End Property

    Public ReadOnly Property SerialNo As String
        Get
            Return Prv_SerialNo
        End Get
    End Property

    ''' <summary>
    ''' Exact, case-sensitive comparison with the serial number from the last successful
    ''' IF_CMD_GetSerialNo; the stored value is empty until one succeeds.
    ''' </summary>
    Public Function IsSerialNo(ByVal Arg_SerialNo As String) As Boolean
        Return Prv_SerialNo = Arg_SerialNo
    End Function

    ''' <summary>ファイル取得の1回の最大サイズ(0 = 計測器まかせ)</summary>
    Public Sub SetFixSize(ByVal Arg_Size As Integer)
        ' Read by each later IF_CMD_GetFile; 0 or a negative value means CONST_DEFAULT_CHUNK.
        Prv_FixSize = Arg_Size
    End Sub

    ''' <summary>通信設定を初期値に戻す</summary>
    Public Sub SetDefault()
        ' Retry 0 means one send and no resend.
        Retry = 0
        Timeout = CONST_DEFAULT_TIMEOUT
        Wait = 0
        LoopRetryTime = 0
        Prv_FixSize = 0
    End Sub

#Region "ポート"
    Public Function Open(ByVal Arg_PortName As String) As Boolean
        Try
            ' Reopening an open port closes it first. Any failure returns False instead of
            ' throwing.
            If Obj_SerialPort.IsOpen Then Obj_SerialPort.Close()
            Obj_SerialPort.PortName = Arg_PortName
            ' The short read timeout lets ReceiveFrame come back often to check its deadline and
            ' the stop flag.
            Obj_SerialPort.ReadTimeout = 50
            Obj_SerialPort.WriteTimeout = 1000
            Obj_SerialPort.Open()
            ' Drops bytes that were waiting before the port was opened.
            Obj_SerialPort.DiscardInBuffer()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Close()
        Try
            If Obj_SerialPort.IsOpen Then Obj_SerialPort.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "送受信"
    ''' <summary>コマンド開始前の初期化</summary>
    Protected Sub IF_CMD_Init()
        ' Command calls this first, so nothing from the previous command's status, reply or stop
        ' request survives.
        Flg_ReceiveEnd = False
        Prv_CMD_Sts = IF_CMD_STS.NONE
        Prv_Reply = Nothing
        Prv_Waited = False
        Prv_Buffer.Clear()
        Threading.Interlocked.Exchange(Prv_StopRequest, 0)
        Array.Clear(Ary_CMD, 0, Ary_CMD.Length)
        Try
            ' Discards bytes that arrived since the last command, so a late reply is not taken as
            ' this command's reply.
            If Obj_SerialPort.IsOpen Then Obj_SerialPort.DiscardInBuffer()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>送信フレーム作成。Arg_Data が Nothing または空ならデータなし</summary>
    Protected Function IF_SendMake(ByVal Arg_CMD As Byte(), ByVal Arg_Data As Byte()) As Byte()
        ' Nothing and an empty array build the same frame with LEN 0. Example: A0 gives 02 41 30
        ' 00 00 00 00 71 03, 9 bytes, where 71h = (41h + 30h) And FFh.
        Dim data As Byte() = If(Arg_Data, New Byte() {})
        Dim frame As New List(Of Byte)(data.Length + 9)
        frame.Add(CONST_STX)
        frame.Add(Arg_CMD(0))
        frame.Add(Arg_CMD(1))
        frame.AddRange(LengthBytes(data.Length))
        frame.AddRange(data)
        ' The sum starts at index 1 (C0) and covers everything added so far except STX.
        frame.Add(CheckSum(frame, 1, frame.Count - 1))
        frame.Add(CONST_ETX)
        Return frame.ToArray
    End Function

    Private Shared Function LengthBytes(ByVal Arg_Length As Integer) As Byte()
        ' Big-endian, so 17408 becomes 00 00 44 00.
        Return {CByte((Arg_Length >> 24) And &HFF), CByte((Arg_Length >> 16) And &HFF), CByte((Arg_Length >> 8) And &HFF), CByte(Arg_Length And &HFF)}
    End Function

    Private Shared Function CheckSum(ByVal Arg_Bytes As IList(Of Byte), ByVal Arg_Start As Integer, ByVal Arg_Count As Integer) As Byte
        Dim sum As Integer = 0
        For i As Integer = Arg_Start To Arg_Start + Arg_Count - 1
            ' Keeps only the low byte at every step; F0h plus 20h gives 10h.
            sum = (sum + Arg_Bytes(i)) And &HFF
        Next
        Return CByte(sum)
    End Function

    ''' <summary>送信のみ(応答は IF_ReceiveEndWait で待つ)</summary>
    Protected Sub IF_Send(ByVal Arg_Send As Byte())
        Prv_LastSend = Arg_Send
        Prv_Waited = False
        Flg_ReceiveEnd = False
        Prv_Reply = Nothing
        ' The Wait delay applies only before the first send, not before the resends in
        ' IF_ReceiveEndWait.
        If Wait > 0 Then Threading.Thread.Sleep(Wait)
        Try
            Obj_SerialPort.Write(Arg_Send, 0, Arg_Send.Length)
        Catch ex As Exception
            Prv_CMD_Sts = IF_CMD_STS.PORT_ERR
            ' Marking the send as waited makes the following IF_ReceiveEndWait return at once and
            ' keep PORT_ERR.
            Prv_Waited = True
        End Try
    End Sub

    Protected Sub IF_SendReceive(ByVal Arg_Send As Byte())
        IF_Send(Arg_Send)
        IF_ReceiveEndWait()
    End Sub

    ''' <summary>
    ''' 応答受信待ち。タイムアウト・フレーム異常では Retry 回まで再送する。受信済みなら何もしない
    ''' </summary>
    Public Sub IF_ReceiveEndWait()
        ' A repeated call after the reply has been handled returns without reading. This lets
        ' callers pair IF_Send with a later wait.
        If Prv_Waited Then Return
        Try
            ' Counts resends. With Retry 2 there are up to three sends, and each gets a full
            ' Timeout.
            Dim attempt As Integer = 0
            Do
                Dim result = ReceiveFrame()
                If result = IF_CMD_STS.OK OrElse result = IF_CMD_STS.NAK OrElse result = IF_CMD_STS.STOP OrElse result = IF_CMD_STS.PORT_ERR Then
                    ' OK after at least one resend is reported as RETRY_OK; the other final
                    ' results pass through unchanged.
                    Prv_CMD_Sts = If(result = IF_CMD_STS.OK AndAlso attempt > 0, IF_CMD_STS.RETRY_OK, result)
                    Exit Do
                End If
                ' Once resends are used up, the last TIMEOUT or FRAME_ERR becomes the status.
                If attempt >= Retry Then
                    Prv_CMD_Sts = result
                    Exit Do
                End If
                attempt += 1
                ' Both buffers are emptied before resending, so a partial frame from the earlier
                ' attempt is not joined to the new reply.
                Prv_Buffer.Clear()
                Obj_SerialPort.DiscardInBuffer()
                Obj_SerialPort.Write(Prv_LastSend, 0, Prv_LastSend.Length)
            Loop
        Catch ex As Exception
            Prv_CMD_Sts = IF_CMD_STS.PORT_ERR
        End Try
        Prv_Waited = True
    End Sub

    ''' <summary>1フレームを受信する。戻り値は OK(応答あり、状態は Prv_ReplyStatus)、TIMEOUT、FRAME_ERR、STOP、NAK</summary>
    Private Function ReceiveFrame() As IF_CMD_STS
        ' The deadline is per call, and Math.Max keeps it at least 1 ms when Timeout is 0 or
        ' negative.
        Dim deadline As DateTime = DateTime.Now.AddMilliseconds(Math.Max(1, Timeout))
        Dim chunk(4095) As Byte
        Do
            ' CompareExchange with 0 and 0 reads the flag atomically without changing it.
            If Threading.Interlocked.CompareExchange(Prv_StopRequest, 0, 0) <> 0 Then Return IF_CMD_STS.STOP
            ' 先頭の STX まで読み捨てる
            Dim start = Prv_Buffer.IndexOf(CONST_STX)
            If start < 0 Then
                Prv_Buffer.Clear()
            ElseIf start > 0 Then
                Prv_Buffer.RemoveRange(0, start)
            End If
            If Prv_Buffer.Count >= CONST_HEAD_SIZE Then
                ' LEN is read into a Long so that a top bit of 1 cannot turn it negative.
                Dim length As Long = (CLng(Prv_Buffer(4)) << 24) Or (CLng(Prv_Buffer(5)) << 16) Or (CLng(Prv_Buffer(6)) << 8) Or Prv_Buffer(7)
                ' Lengths over 64 MiB count as a frame error, and the buffer is dropped. This
                ' bounds the allocation below.
                If length > 64 * 1024 * 1024 Then
                    Prv_Buffer.Clear()
                    Return IF_CMD_STS.FRAME_ERR
                End If
                ' Header, data, SUM and ETX; 3 data bytes give a 13-byte frame.
                Dim total = CONST_HEAD_SIZE + CInt(length) + 2
                If Prv_Buffer.Count >= total Then
                    Dim frame = Prv_Buffer.GetRange(0, total).ToArray
                    ' The frame is removed before it is checked, so a bad frame is not parsed
                    ' again.
                    Prv_Buffer.RemoveRange(0, total)
                    ' The sum covers indices 1 to total-3, which are C0, C1, ST, LEN and the data,
                    ' ending just before SUM at total-2. The command bytes must echo the request.
                    If frame(1) <> Prv_LastSend(1) OrElse frame(2) <> Prv_LastSend(2) OrElse frame(total - 1) <> CONST_ETX OrElse frame(total - 2) <> CheckSum(frame, 1, total - 3) Then
                        Return IF_CMD_STS.FRAME_ERR
                    End If
                    Prv_ReplyStatus = frame(3)
                    Prv_Reply = New Byte(CInt(length) - 1) {}
                    Array.Copy(frame, CONST_HEAD_SIZE, Prv_Reply, 0, CInt(length))
                    ' Set for a refused command as well, and its data is still kept in Prv_Reply.
                    Flg_ReceiveEnd = True
                    Return If(Prv_ReplyStatus = 0, IF_CMD_STS.OK, IF_CMD_STS.NAK)
                End If
            End If
            ' The deadline is checked only when no whole frame is buffered, so a complete frame
            ' already received is still returned late.
            If DateTime.Now > deadline Then Return IF_CMD_STS.TIMEOUT
            Try
                ' Blocks for at most the 50 ms ReadTimeout. The TimeoutException only means no
                ' bytes came, and the loop goes on.
                Dim n = Obj_SerialPort.Read(chunk, 0, chunk.Length)
                For i As Integer = 0 To n - 1
                    Prv_Buffer.Add(chunk(i))
                Next
            Catch ex As TimeoutException
            End Try
        Loop
    End Function

    ''' <summary>受信待ちを中止させる(別スレッドから呼ばれる)</summary>
    Public Sub IF_ReceiveStop()
        ' Only raises the flag; ReceiveFrame sees it on its next pass, within about one read
        ' timeout.
        Threading.Interlocked.Exchange(Prv_StopRequest, 1)
    End Sub

    ''' <summary>最後の応答のデータ部</summary>
    Protected Function IF_GetReceiveData() As Byte()
        ' Returns an empty array, never Nothing, when no reply has been received.
        Return If(Prv_Reply, New Byte() {})
    End Function

    ''' <summary>応答を受信し、計測器が正常に処理した</summary>
    Public Function IsIF_CMD_NormalEnd() As Boolean
        ' Needs both a received frame and a status of OK or RETRY_OK, so a refused reply gives
        ' False.
        Return Flg_ReceiveEnd AndAlso (Prv_CMD_Sts = IF_CMD_STS.OK OrElse Prv_CMD_Sts = IF_CMD_STS.RETRY_OK)
    End Function

    ''' <summary>コマンドを送り応答を待つ。正常終了ならデータ部を返す</summary>
    Private Function Command(ByVal Arg_C0 As Char, ByVal Arg_C1 As Char, ByVal Arg_Data As String, Optional ByVal Arg_ReceiveWait As Boolean = True) As Byte()
        IF_CMD_Init()
        Try
            Ary_CMD(0) = CByte(AscW(Arg_C0))
            Ary_CMD(1) = CByte(AscW(Arg_C1))
            Dim w_SendData = IF_SendMake(Ary_CMD, If(Arg_Data Is Nothing, Nothing, Enc.GetBytes(Arg_Data)))
            ' Send only: the call returns Nothing with Flg_ReceiveEnd still False. The reply can
            ' be collected later with IF_ReceiveEndWait.
            If Not Arg_ReceiveWait Then
                IF_Send(w_SendData)
                Return Nothing
            End If
            IF_SendReceive(w_SendData)
            ' Data comes back only on a normal end. A refusal, timeout or exception gives Nothing.
            If IsIF_CMD_NormalEnd() Then Return IF_GetReceiveData()
        Catch ex As Exception
        End Try
        Return Nothing
    End Function
#End Region

#Region "基本コマンド"
    Public Function IF_CMD_CommunicateStart() As Boolean
        Command("A"c, "0"c, Nothing)
        ' This and the other base commands return Flg_ReceiveEnd, which is True even when the
        ' meter refuses; IsIF_CMD_NormalEnd tells the two apart.
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_CommunicateEnd() As Boolean
        Command("A"c, "1"c, Nothing)
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_GetModelName() As Boolean
        Dim w_RcvData = Command("B"c, "0"c, Nothing)
        ' On failure the model name from an earlier success is kept.
        If w_RcvData IsNot Nothing Then Prv_ModelName = Enc.GetString(w_RcvData).Trim()
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_GetSerialNo() As Boolean
        Dim w_RcvData = Command("B"c, "1"c, Nothing)
        If w_RcvData IsNot Nothing Then Prv_SerialNo = Enc.GetString(w_RcvData).Trim()
        Return Flg_ReceiveEnd
    End Function

    ''' <summary>時刻設定。Arg_ReceiveWait が False なら送信のみ</summary>
    Public Function IF_CMD_SetTimeNow(ByVal Arg_Time As DateTime, Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean
        ' InvariantCulture keeps "/" and ":" literal whatever the current culture.
        Command("C"c, "0"c, Arg_Time.ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), Arg_ReceiveWait)
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_DataConnectStart() As Boolean
        Command("D"c, "0"c, Nothing)
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_DataConnectEnd() As Boolean
        Command("D"c, "1"c, Nothing)
        Return Flg_ReceiveEnd
    End Function

    ''' <summary>作業フォルダ変更。Ret_Dir に変更後のフォルダ</summary>
    Public Function IF_CMD_ChangeWorkingDir(ByVal Arg_Dir As String, ByRef Ret_Dir As String) As Boolean
        Dim w_RcvData = Command("E"c, "0"c, Arg_Dir)
        ' Ret_Dir is left unchanged when no data comes back.
        If w_RcvData IsNot Nothing Then Ret_Dir = Enc.GetString(w_RcvData)
        Return Flg_ReceiveEnd
    End Function

    Public Function IF_CMD_GetFileCount(ByRef Ret_Count As Integer) As Boolean
        ' The count is 0 on any failure. A reply that is not decimal sets FRAME_ERR, while the
        ' returned Flg_ReceiveEnd stays True.
        Ret_Count = 0
        Dim w_RcvData = Command("E"c, "1"c, Nothing)
        If w_RcvData IsNot Nothing AndAlso Not Integer.TryParse(Enc.GetString(w_RcvData), Ret_Count) Then
            Prv_CMD_Sts = IF_CMD_STS.FRAME_ERR
        End If
        Return Flg_ReceiveEnd
    End Function

    ''' <summary>作業フォルダの Arg_Index 番目(0～)の項目</summary>
    Public Function IF_CMD_GetFileList(ByVal Arg_Index As Integer, ByRef Ret_Type As IF_GetFileList_Type, ByRef Ret_Size As Integer, ByRef Ret_Date As DateTime, ByRef Ret_Name As String) As Boolean
        Dim w_RcvData = Command("E"c, "2"c, Arg_Index.ToString)
        Try
            If w_RcvData IsNot Nothing Then
                ' type,size,date,name (the name may hold commas)
                Dim w_Fields = Enc.GetString(w_RcvData).Split({","c}, 4)
                Ret_Type = CType(Integer.Parse(w_Fields(0)), IF_GetFileList_Type)
                Ret_Size = Integer.Parse(w_Fields(1))
                Ret_Date = DateTime.ParseExact(w_Fields(2), "yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Ret_Name = w_Fields(3)
            End If
        Catch ex As Exception
            ' Outputs assigned before the failing field keep their new values, and the return
            ' value can still be True.
            Prv_CMD_Sts = IF_CMD_STS.FRAME_ERR
        End Try
        Return Flg_ReceiveEnd
    End Function

    ''' <summary>
    ''' Arg_Index 番目のファイルの Arg_Offset からのデータ。失敗時は LoopRetryTime の間再要求する
    ''' </summary>
    Public Function IF_CMD_GetFile(ByVal Arg_Index As Integer, ByVal Arg_Offset As Integer, ByRef Ret_Data As Byte(), Optional ByVal Arg_ReceiveWait As Boolean = True) As Boolean
        ' Index 3 at offset 17408 with no fixed size sends "3,17408,17408".
        Dim w_Param = Arg_Index.ToString & "," & Arg_Offset.ToString & "," & If(Prv_FixSize > 0, Prv_FixSize, CONST_DEFAULT_CHUNK).ToString
        ' The re-request window starts before the first request, so LoopRetryTime 0 allows no
        ' re-request.
        Dim w_Until = DateTime.Now.AddMilliseconds(LoopRetryTime)
        Ret_Data = New Byte() {}
        Dim w_RcvData = Command("E"c, "3"c, w_Param, Arg_ReceiveWait)
        ' Re-requests only when a reply is awaited, and stops on STOP or PORT_ERR. Refusals,
        ' timeouts and frame errors repeat until the window passes.
        Do While w_RcvData Is Nothing AndAlso Arg_ReceiveWait AndAlso Prv_CMD_Sts <> IF_CMD_STS.STOP AndAlso Prv_CMD_Sts <> IF_CMD_STS.PORT_ERR AndAlso DateTime.Now < w_Until
            w_RcvData = Command("E"c, "3"c, w_Param)
            ' A success after re-requesting is reported as RETRY_OK, whatever status the final
            ' Command set.
            If w_RcvData IsNot Nothing Then Prv_CMD_Sts = IF_CMD_STS.RETRY_OK
        Loop
        ' On failure Ret_Data stays an empty array, never Nothing.
        If w_RcvData IsNot Nothing Then Ret_Data = w_RcvData
        Return Flg_ReceiveEnd
    End Function
#End Region

End Class
