' Reads measurement data records, either from a file on disk or from an in-memory text buffer,
' into DataTable and DataSet objects. With RunMode 0, assigning FileName loads MeasureData from
' the main form and runs GetDataFileInfo, which sets RecSize, FileRec, the first and last record
' timestamps, and Status. In RunMode 1 or 2, SetHeader parses a header and sets Status, and
' AddRecord appends records to FileDataBuff, which keeps at most FileRecLimit records. GetDataPart
' and GetDataSetPart read only while Status is True. GetDataSetPart's file path finds where the
' data starts, reads raw bytes and hands them to MakeDataSet, which decodes each block into a
' table named after the block.
Option Explicit On
Option Strict Off

Imports System.IO
Public Class Cls_CSALDATF
   ''' <summary>
   ''' Placeholder timestamp. AddRecord tests for it to know that the first record has not yet been
   ''' seen.
   ''' </summary>
   Private Const FILE_DATE_TIME_INI As String = "----/--/-- --:--:--"
   ''' <summary>
   ''' Bytes for the CRLF that MakeDataSet skips after each binary block.
   ''' </summary>
   Private Const Cst_EnterLen As Integer = 2  '改行コード長
   Private Const Cst_InhHeaderLen As Integer = 1083 'INHヘッダー
   Private Const Cst_InhHeaderLen1 As Integer = 383 'INHヘッダー
   Private Const Cst_FileNameLen As Integer = 14    'fileFileName "SAMPLE.INH"
   ''' <summary>
   ''' Every binary block in MakeDataSet starts with a text header of this many bytes.
   ''' </summary>
   Private Const Cst_DataHeadLen As Integer = 64    'データヘッダー
   Private Const Cst_ReadDataCnt As Integer = 150
   Private Const Cst_ReadDataCnt1 As Integer = 50

   ''' <summary>
   ''' Indices into the comma-split block header: block name at 3, coefficient at 4, bytes per value
   ''' at 5. Decoded values are written from column 6 onward.
   ''' </summary>
   Private Const Cst_NamePos As Integer = 3        'ナンバ位置
   Private Const Cst_Coefficient As Integer = 4    '係数位置
   Private Const Cst_SizePos As Integer = 5        'データサイズ
   Private Const Cst_DataHeadcnt As Integer = 6    'データヘッダー

   ''サンプリングが1秒の時、ｸﾞﾗﾌ=200分で1秒
   Private Const Cst_Interval1 As String = "1 sec."

   ''' <summary>
   ''' Replaced with a new DataSet on each file read in GetDataSetPart. MakeDataSet and
   ''' MakeDataTable add tables to it, so it must exist before they run.
   ''' </summary>
   Public DS_HarmonicsData As DataSet     '高調波データ
   Private Str_TblDeg() As String = {"V1[deg]", "V2[deg]", "V3[deg]", _
                                                  "A1[deg]", "A2[deg]", "A3[deg]", "A4[deg]"}  '(読込んだファイルのデータ単位)
   Private Str_TblVal() As String = {"V1[V]", "V2[V]", "V3[V]", _
                                                  "A1[A]", "A2[A]", "A3[A]", "A4[A]"}  '(読込んだファイルのデータ単位)
   Protected _RunMode As Integer
   Public Property RunMode() As Integer
      Get
         Return _RunMode
      End Get
      Set(ByVal Value As Integer)
         _RunMode = Value
      End Set
   End Property
   Protected _FolderName As String
   Public Property FolderName() As String
      Get
         Return _FolderName
      End Get
      Set(ByVal Value As String)
         _FolderName = Value
      End Set
   End Property
   Protected _FileName As String
   Public Property FileName() As String
      Get
         Return _FileName
      End Get
      Set(ByVal Value As String)
         ' In RunMode 0 this assignment refreshes MeasureData and recomputes Status and the file
         ' metrics. RunMode must therefore be set before FileName.
         _FileName = Value
         If RunMode = 0 Then
            Frm_FSDMMAIN.GetMeasureDataFromFile(FileName, MeasureData) 'メインから常に最新の_MeasureDataを読み込む
            Status = GetDataFileInfo() 'データファイル情報取得
         End If
      End Set
   End Property
   Protected _MeasureData As New Frm_FSDMMAIN.Struct_MeasureData
   Public Property MeasureData() As Frm_FSDMMAIN.Struct_MeasureData
      Get
         Return _MeasureData
      End Get
      Set(ByVal Value As Frm_FSDMMAIN.Struct_MeasureData)
         _MeasureData = Value
      End Set
   End Property
   ''' <summary>
   ''' Gates GetDataPart and GetDataSetPart. It is set by GetDataFileInfo through FileName, or by
   ''' SetHeader.
   ''' </summary>
   Public Status As Boolean = False
   ''' <summary>
   ''' Bytes or characters per record, CRLF included. Every offset is computed as a multiple of this
   ''' value.
   ''' </summary>
   Public RecSize As Integer = 0
   Public FileSize As Integer = 0
   Public FileRec As Integer = 0
   ''' <summary>
   ''' Upper bound on the records AddRecord keeps in FileDataBuff. Older records are dropped from
   ''' the front.
   ''' </summary>
   Public FileRecLimit As Integer = 1000
   Public FileDataBuff As String = ""
   Public FileDateTimeTop As String = ""
   Public FileDateTimeBtm As String = ""
   '-----------------------------------------------
   Public CacheDateTime As String = ""
   Public CacheElapsedTime As String = ""

   ''' <summary>
   ''' データファイル情報取得（差分実測用）
   ''' </summary>
   Private Function GetDataFileInfo() As Boolean

      Dim Str_HeaderMsg As String
      Dim MHead() As String
      Dim DataHead() As String

      Dim iRet As Boolean = True
      ' The -1 values and the placeholder timestamps are what remains if any later step throws and
      ' the method returns False.
      RecSize = -1
      FileSize = -1
      FileRec = -1
      FileDateTimeTop = FILE_DATE_TIME_INI
      FileDateTimeBtm = FILE_DATE_TIME_INI
      Try
         Dim Idx As Integer
         ' A wiring value of "----" means the header has no wiring. In that case RecSize comes
         ' from a fixed record template plus 2 for CRLF.
         If _MeasureData.HeadInfo.WIRING(0) <> "----" Then

            ' A known wiring code takes its size from INP_DATA(1) with apostrophes removed,
            ' converted implicitly because Option Strict is Off. "INH" or "EVT" anywhere in
            ' FileName overrides this. An unknown code throws, and the method returns False.
            Idx = System.Array.IndexOf(Com6315.WiringCode, _MeasureData.HeadInfo.WIRING(0))
            If Idx <> -1 Then
               ''２DW".INP"データスペース数(カンマ区切りブロック数)
               RecSize = _MeasureData.HeadInfo.INP_DATA(1).Replace("'", "")
               If FileName.IndexOf("INH") >= 0 Then
                  ''ＭＯ".INH"データスペース数(カンマ区切りブロック数)
                  RecSize = _MeasureData.HeadInfo.INH_DATA(1).Replace("'", "")
               ElseIf FileName.IndexOf("EVT") >= 0 Then
                  ''event.csa
                  ''３＆４.EVT"データスペース数(カンマ区切りブロック数)
                  RecSize = _MeasureData.HeadInfo.EVT_DATA(1).Replace("'", "")
               End If
            Else
               Throw New Exception("File Header Error:Wiring=" + _MeasureData.HeadInfo.WIRING(0))
            End If
         Else
            RecSize = 32 + "+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00".Length + 2
         End If

         Dim Ret As Integer
         Dim Pos As Integer
         Dim RecNoTop, RecNoBtm As Integer
         Dim Fs As FileStream
         Dim BfTop() As Byte
         Dim BfBtm() As Byte
         Dim StrLine As String = String.Empty

         ' Monitor and Sync folders are read through their full.cas file. INH files always use
         ' MeasureData.FileName.
         If _MeasureData.FolderName.Contains("Monitor") OrElse _MeasureData.FolderName.Contains("Sync") Then
            StrLine = _MeasureData.FolderName & Path.DirectorySeparatorChar & "full.cas"
         Else
            StrLine = _MeasureData.FileName
         End If
         If FileName.IndexOf("INH") >= 0 Then
            StrLine = _MeasureData.FileName
         End If


         Fs = New FileStream(StrLine, FileMode.Open, FileAccess.Read)
         '上段
         Try
            FileSize = CInt(Fs.Length)
            ' Whole records after START_POS; integer division drops a trailing partial record.
            ' Example: length 1100, START_POS 100, RecSize 200 gives 5 records, so the last record
            ' starts at 100 + 4*200 = 900.
            FileRec = (FileSize - _MeasureData.HeadInfo.START_POS) \ RecSize
            BfTop = New Byte(RecSize - 1) {}
            BfBtm = New Byte(RecSize - 1) {}
            RecNoTop = 0
            Pos = _MeasureData.HeadInfo.START_POS + (RecSize * RecNoTop)
            Fs.Seek(Pos, SeekOrigin.Begin)
            Ret = Fs.Read(BfTop, 0, RecSize)
            RecNoBtm = FileRec - 1
            Pos = _MeasureData.HeadInfo.START_POS + (RecSize * RecNoBtm)
            Fs.Seek(Pos, SeekOrigin.Begin)
            Ret = Fs.Read(BfBtm, 0, RecSize)
            ' Each timestamp is the first two comma fields of the record's first line, decoded as
            ' Shift-JIS.
            Str_HeaderMsg = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(BfTop)
            MHead = Split(Str_HeaderMsg, vbCrLf)
            If MHead.Length > 0 Then
               DataHead = Split(MHead(0), ",")
               If DataHead.Length > 1 Then
                  FileDateTimeTop = DataHead(0) & " " & DataHead(1)
               End If
            End If
            Str_HeaderMsg = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(BfBtm)
            MHead = Split(Str_HeaderMsg, vbCrLf)
            If MHead.Length > 0 Then
               DataHead = Split(MHead(0), ",")
               If DataHead.Length > 1 Then
                  FileDateTimeBtm = DataHead(0) & " " & DataHead(1)
               End If
            End If
         Finally
            ' Disposes the stream even when a read fails. The outer Catch then turns any failure
            ' into False.
            If Fs IsNot Nothing Then DirectCast(Fs, IDisposable).Dispose()
         End Try

      Catch ex As Exception
         iRet = False
      End Try
      Return iRet
   End Function

   Public Function GetDataPart(ByVal Arg_LineSta As Integer, _
                     ByVal Arg_LineNum As Integer, _
                     ByRef Arg_DataTable As System.Data.DataTable, _
                     Optional ByVal Arg_Localize As Boolean = True, _
                     Optional ByVal Arg_GrIdex As Integer = 0) As Boolean

      Dim vData() As String = {}
      Dim vVal() As String = {}
      Dim SData() As String = Nothing
      Dim StrLine As String

      Dim iRet As Boolean = True
      Dim I, P, Q As Integer
      Dim J As Integer = 0
      Dim K As Integer = 0
      Dim NF As Integer = 0

      ' Rows are cleared first, so a failure leaves the table empty or partly filled.
      Arg_DataTable.Rows.Clear()
      Try
         If Status Then
            ''データサイズ数分(列数）のヘッムデータ配列を作成
            Dim FSize As Integer
            Dim Bytepos As Integer
            Dim Ret As Integer
            Dim Bf() As Byte
            Dim CBdata As String
            Dim DRow As System.Data.DataRow

            Select Case RunMode
               Case 1, 2
                  ' Buffered reads start Arg_LineSta records into the buffer; the length is
                  ' capped at FileRec records.
                  Bytepos = Arg_LineSta
                  ' Mid is 1-based. Example: RecSize 100, Arg_LineSta 2, Arg_LineNum 5, FileRec 3
                  ' takes characters 201 to 500.
                  StrLine = Mid(FileDataBuff, 1 + Bytepos * RecSize, Math.Min(Arg_LineNum, FileRec) * RecSize)
                  vVal = Split(StrLine, vbCrLf)
               Case Else
                  Using Fs As New FileStream(_MeasureData.FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                     FSize = CInt(Fs.Length)
                     ' A negative Arg_LineNum reads every record after START_POS and also updates
                     ' FileRec.
                     If Arg_LineNum < 0 Then
                        Arg_LineNum = ((FSize - _MeasureData.HeadInfo.START_POS) \ RecSize)
                        FileRec = Arg_LineNum
                     End If
                     ' The buffer is sized for the full request. Bytes not filled by Read stay
                     ' zero, decode as NUL characters, and are turned into "----" further on.
                     Bf = New Byte(Arg_LineNum * RecSize - 1) {}   ''読込んだデータの内容

                     Bytepos = _MeasureData.HeadInfo.START_POS + (Arg_LineSta * RecSize)
                     Fs.Seek(Bytepos, SeekOrigin.Begin)
                     Ret = CInt(Arg_LineNum * RecSize)
                     Ret = Fs.Read(Bf, 0, Ret)
                     StrLine = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(Bf)
                     vVal = Split(StrLine, vbCrLf)
                     ' Column names come from the file name. If none are found, or in buffered
                     ' mode, they come from Arg_GrIdex instead.
                     SData = Com6315.GetGraphDataNames(_MeasureData.FileName)
                  End Using
            End Select
            If (SData Is Nothing) OrElse (SData.Length = 0) Then
               SData = Com6315.GetGraphDataNames(Arg_GrIdex)
            End If
            K = vVal.GetUpperBound(0)
            ' Stops before the last split element, which is the remainder after the final CRLF
            ' rather than a full line.
            For I = J To K - 1
               CBdata = Trim(vVal(I))
               vData = Split(CBdata, ",") 'ヘッダーを分離する
               P = vData.GetUpperBound(0)
               DRow = Arg_DataTable.Rows.Add() '新しい行を作成
               If Arg_Localize Then
                  ' The date field is shortened to the local short date format only when it parses
                  ' as a date.
                  If IsDate(vData(0)) Then vData(0) = (CDate(vData(0))).ToShortDateString
               End If
               ' Each table column whose name appears in SData takes the field at the same index
               ' in the split line. Other columns keep their defaults.
               For Q = 0 To Arg_DataTable.Columns.Count - 1 '(隙間は０で埋める 既存の日付時刻もクリア)
                  If SData.Contains(Arg_DataTable.Columns(Q).ColumnName) Then
                     NF = Array.IndexOf(SData, Arg_DataTable.Columns(Q).ColumnName)
                     If InStr(vData(NF), Chr(0)) > 0 Then vData(NF) = "----"
                     ' Field 1, the time, is copied as is. All other fields pass through decimal
                     ' separator localization.
                     If NF = 1 Then
                        DRow.Item(Arg_DataTable.Columns(Q).ColumnName) = vData(NF)
                     Else
                        DRow.Item(Arg_DataTable.Columns(Q).ColumnName) = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(vData(NF))
                     End If
                  End If
               Next
            Next
         End If
      Catch ex As Exception
         iRet = False
      End Try

      Return iRet
   End Function

   ''' <summary>
   ''' データセットの取出し
   ''' </summary>
   ''' <param name="Arg_LineSta">データ開始位置</param>
   ''' <param name="Arg_LineNum">データ取出し数</param>
   Public Function GetDataSetPart(ByVal Arg_LineSta As Integer, _
                                  ByVal Arg_LineNum As Integer, _
                                  ByRef Arg_DataSet As System.Data.DataSet, _
                                  Optional ByVal Arg_Localize As Boolean = True) As Boolean

      Dim vData() As String = {}
      Dim vVal() As String = {}
      Dim StrLine As String = String.Empty
      ' Bytes per harmonic record: the second INH_DATA entry with apostrophes removed.
      Dim RDataSize As Integer = Integer.Parse(MeasureData.HeadInfo.INH_DATA(1).Replace("'", ""))
      Dim DataSplit() As String = {}
      Dim Data() As String = {}
      Dim iRet As Boolean = True
      Dim FileStartPos As Integer = 0
      Dim ReadSize As Integer = 0
      Dim Ret As Integer = 0
      Dim BytePos As Integer = 0
      Dim Bf() As Byte = Nothing
      Dim CBdata As String
      Dim Reader As StreamReader
      Try
         If Status Then
            ''データサイズ数分(列数）のヘッムデータ配列を作成
            Select Case RunMode
               Case 1, 2
                  CBdata = Mid(FileDataBuff, 1 + FileStartPos * RecSize, Math.Min(Arg_LineNum, FileRec) * RecSize)
                  vVal = Split(CBdata, vbCrLf)
               Case Else
                  ''ヘッダーの空行のバイト数位置を求める
                  Reader = New StreamReader(_MeasureData.FileName, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
                  While Reader.Peek() > -1
                     StrLine = Reader.ReadLine()
                     DataSplit = StrLine.Split(",")

                     Dim d As Date = New Date

                     If Date.TryParse(DataSplit(0), d) Then
                        Exit While
                     Else
                        Data = DataSplit
                     End If
                     ' Adds the line's bytes in the file's encoding and 2 for CRLF.
                     FileStartPos += Reader.CurrentEncoding.GetByteCount(StrLine) + 2
                  End While
                  Reader.Close()
                  ' Skips Arg_LineSta records past the start of the data.
                  FileStartPos += (Arg_LineSta * RDataSize)

                  Using Fs As New FileStream(_MeasureData.FileName, FileMode.Open, FileAccess.Read, FileShare.Read)

                     ' The read size is capped at the file length. Bytes of the buffer left unread
                     ' stay zero.
                     ReadSize = Math.Min(Arg_LineNum * RDataSize, Fs.Length)
                     Bf = New Byte(Arg_LineNum * RDataSize - 1) {}   ''読込んだデータの内容
                     Fs.Seek(FileStartPos, SeekOrigin.Begin)
                     Fs.Read(Bf, 0, ReadSize)

                  End Using
                  ' A fresh DataSet discards tables from earlier calls. It is then handed back
                  ' through the ByRef argument.
                  DS_HarmonicsData = New DataSet()
                  MakeDataSet(Bf, Data)
                  Arg_DataSet = DS_HarmonicsData
            End Select
         End If
      Catch ex As Exception
         iRet = False
      End Try
      Return iRet
   End Function
   Public Function SetHeader(ByVal Arg_Header As String) As Boolean
      Dim iRet As Boolean = True
      Dim Ret As Integer
      ' Resets like GetDataFileInfo, except FileRec starts at 0 so AddRecord can count upward from
      ' it.
      RecSize = -1
      FileSize = -1
      FileRec = 0
      FileDateTimeTop = FILE_DATE_TIME_INI
      FileDateTimeBtm = FILE_DATE_TIME_INI
      Try
         ''File Header
         _MeasureData.HeadInfo = Com6315.GetHeadInf(Arg_Header)
         Ret = System.Array.IndexOf(Com6315.WiringCode, _MeasureData.HeadInfo.WIRING(0))
         ' An unknown wiring code throws, which leaves Status False and blocks buffered reads.
         If Ret = -1 Then Throw New Exception(My.Resources.FileHeadError & _MeasureData.HeadInfo.WIRING(0))  'ファイルヘッダーエラー
         RecSize = _MeasureData.HeadInfo.INP_DATA(1).Replace("'", "")

      Catch ex As Exception
         iRet = False
      End Try
      Status = iRet
      Return iRet
   End Function
   Public Sub AddRecord(ByVal Arg_Rec As String)
      Dim DataHead() As String
      FileDataBuff &= Arg_Rec
      ' Assumes every record has the same length. Each appended record resets RecSize to its own
      ' length.
      RecSize = Arg_Rec.Length
      If FileRec < FileRecLimit Then
         FileRec += 1
      Else
         ' At the limit, drops one record's worth of characters from the front, so FileRec stays
         ' at FileRecLimit. Example: with a limit of 1000, record 1001 pushes out record 1.
         FileDataBuff = Mid(FileDataBuff, 1 + RecSize)
      End If
      FileSize = FileRec * RecSize
      DataHead = Arg_Rec.Split(",")
      ' Top is set only while it still holds the placeholder. Bottom follows every record.
      If DataHead.Length > 2 Then
         Dim TimeStr As String = DataHead(0) & " " & DataHead(1)
         If FileDateTimeTop = FILE_DATE_TIME_INI Then FileDateTimeTop = TimeStr
         FileDateTimeBtm = TimeStr
      End If
   End Sub

   ''' <summary>
   ''' Returns an empty array when Arg_RSA is past the last byte, and otherwise reads at most one
   ''' record. Example: length 1000, Arg_RSA 950, Arg_1RS 100 reads 50 bytes.
   ''' </summary>
   Public Function Fnc_BinaryRead(ByVal Arg_FS As FileStream, ByVal Arg_RSA As Long, ByVal Arg_1RS As Integer) As Byte()
      Dim _Buff As New List(Of Byte)
      '読み込みバイト数
      Dim _ReadByte As Integer
      '-------------------------------------------------------------------
      'ファイルサイズを越える場合は空データを返す
      '-------------------------------------------------------------------
      If (Arg_RSA > Arg_FS.Length - 1) Then Return _Buff.ToArray
      '-------------------------------------------------------------------
      '読み込み開始位置＋１行のバイト数がファイルサイズを超える場合
      '-------------------------------------------------------------------
      If (Arg_RSA + Arg_1RS) > Arg_FS.Length Then
         '残りのファイルサイズを読み込みサイズとする
         _ReadByte = CInt(Arg_FS.Length - Arg_RSA)
      Else
         '１行のバイト数を読み込みサイズとする
         _ReadByte = Arg_1RS
      End If
      Dim _br As New BinaryReader(Arg_FS)
      '読み込み位置へシーク
      Arg_FS.Seek(Arg_RSA, SeekOrigin.Begin)
      '指定バイト数読み込み
      _Buff.AddRange(_br.ReadBytes(_ReadByte))
      Return _Buff.ToArray
   End Function

   Public Sub MakeDataSet(ByVal Arg_Binary() As Byte, ByVal Arg_Header() As String)
      Dim _Binary As Byte
      Dim _BData As Byte()
      Dim _cnt As Integer = 0
      Dim _Val As Double
      Dim _Row As DataRow
      Dim _Coefficient As Double
      Dim _cnv() As Integer
      Dim _cf As Boolean
      Dim _StrData As String
      Dim _Date() As String
      Dim _DateTxt As String
      Dim _SignData As String
      Dim _DataSize As Integer
      Dim _fieldno As Integer
      Dim _Table As DataTable
      Dim _w As Integer
      Try
         '----------------------------------------------------------------------------------
         '取得データの数分ループ
         '----------------------------------------------------------------------------------
         Do While _cnt < Arg_Binary.Length
            '-------------------------------------------------------------------------------
            '全ての項目で共通のデータ・ヘッダー分の値を取得
            '-------------------------------------------------------------------------------
            _StrData = String.Empty
            ' Each header byte becomes one character through Chr, and the result is split on
            ' commas.
            For _w = _cnt To _cnt + (Cst_DataHeadLen - 1)
               _Binary = Arg_Binary(_w)
               _StrData &= Chr(_Binary)
            Next
            _Date = _StrData.Split(",")
            '共通データ先頭バイトからデータブロックの数を調べる
            _cnt += Cst_DataHeadLen
            '①データブロック名を取得”ＶＡＬＵＥ”
            _DateTxt = _Date(Cst_NamePos).Trim
            '②データブロックの係数,
            _Coefficient = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(_Date(Cst_Coefficient))
            '③データブロックのサイズ
            _DataSize = CInt(_Date(Cst_SizePos))
            ' Upper bound Arg_Header.Length - 8, so 7 header entries are not counted as values.
            ' Example: 20 header entries give 13 values.
            ReDim _cnv(Arg_Header.Length - 1 - 1 - Cst_DataHeadcnt)
            '各項目のデータを取得
            For _fieldno = 0 To _cnv.Length - 1
               _BData = New Byte(_DataSize - 1) {}
               'バイト数による変換
               If _DataSize = 2 Then
                  _BData(0) = Arg_Binary(_cnt)
                  _BData(1) = Arg_Binary(_cnt + 1)
                  _cnv(_fieldno) = System.BitConverter.ToInt16(_BData, 0)
               Else
                  _BData(0) = Arg_Binary(_cnt)
                  _BData(1) = Arg_Binary(_cnt + 1)
                  _BData(2) = Arg_Binary(_cnt + 2)
                  _BData(3) = Arg_Binary(_cnt + 3)
                  _cnv(_fieldno) = System.BitConverter.ToInt32(_BData, 0)
               End If
               _cnt += _DataSize
            Next  'データサイズの数分
            _cnt += Cst_EnterLen
            _cf = True
            ' The first block with a new name creates its table, with columns taken from
            ' Arg_Header.
            For Each _Table In DS_HarmonicsData.Tables
               If _Table.TableName = _DateTxt Then
                  _cf = False
                  Exit For
               End If
            Next
            If _cf Then MakeDataTable(_DateTxt, Arg_Header)
            _Row = DS_HarmonicsData.Tables(_DateTxt).NewRow
            For _w = 0 To _Date.Length - 1
               ' Block header fields fill the leading columns by position. Blank fields are left
               ' unset.
               If Not String.IsNullOrEmpty(_Date(_w).Trim) Then _Row(_w) = _Date(_w).Trim
            Next
            If IsDate(_Row(0)) Then _Row(0) = CDate(_Row(0)).ToShortDateString
            For _w = 0 To _cnv.Length - 1
               '③データの値に②係数をかけて、新たな変数に入れる。
               _Val = _cnv(_w) * _Coefficient
               If _Val >= 0 Then _SignData = "+" Else _SignData = String.Empty
               _Row(_w + Cst_DataHeadcnt) = _SignData & Format(_Val, "0.000000E+00")
            Next
            DS_HarmonicsData.Tables(_DateTxt).Rows.Add(_Row)
            ' Rows are accepted at once, so the tables report no pending changes.
            DS_HarmonicsData.Tables(_DateTxt).AcceptChanges()
         Loop 'データの数分
      Catch ex As Exception
      End Try
   End Sub
   ''' <summary>
   ''' Adds a table named after the block, with one column per non-blank header entry in order.
   ''' Blank entries are skipped, so later columns move up one position each.
   ''' </summary>
   Private Sub MakeDataTable(ByVal Arg_DTName As String, ByVal Arg_Header As String())
      Dim _Header As String
      DS_HarmonicsData.Tables.Add(Arg_DTName)
      For Each _Header In Arg_Header
         ' Columns are added without a type, so each one holds strings.
         If Not String.IsNullOrEmpty(_Header.Trim) Then DS_HarmonicsData.Tables(Arg_DTName).Columns.Add(_Header)
      Next
   End Sub
End Class
