' Builds the full-scale view from temp data files, parses fixed-layout binary records, writes
' DataTables as comma-separated text, and handles paging and the toggle groups that choose which
' table each data list shows. The full-scale button reuses temp files that already exist.
' Otherwise it waits for Bol_MakeTempFile, converts each file in TempDir through NormalDataPack
' and passes the results to the full-scale form. Fnc_WriteDataSet and Fnc_MakeDataSet read the
' same record layout. The first sends scaled values to one writer per record position, and the
' second fills one DataTable per key in DS_HarmonicsData. Fnc_TempHeaderWrite and
' Fnc_TempDataWrite turn such a table into text and store its size details in a dictionary.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports CyteVik.Mod_MCALUTIL
Imports ZalroTra.Mod_MCALMAIN
Imports CyteVik.Mod_MCALKEWC

Imports System
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Partial Public Class Frm_FSHMMAIN
    Inherits Form

    ''' <summary>
    ''' Opens the full-scale form with one entry per data file. Files matching CONST_HM_SEARCH_FILE
    ''' are reused as they are, and otherwise each file in TempDir is converted first. On success
    ''' the sub-graph sort button is clicked. On a cancel or a failed conversion a message is shown
    ''' instead and the sort is skipped.
    ''' </summary>
    Private Sub Tsb_DisplayFullScale_Click(sender As System.Object, e As System.EventArgs) Handles Tsb_DisplayFullScale.Click

        Dim Flg_Continue As Boolean = True
        Dim Flg_Cancel As Boolean = False

        Dim Sb_TempFile As Text.StringBuilder
        Dim Sb_OrgFile As Text.StringBuilder
        Dim Sb_CasFile As Text.StringBuilder

        Dim Int_Result As Integer
        Dim Str_CasFileInfo(-1) As String

        Dim DirTempFiles(-1) As String
        Dim DirFullTempFiles(-1) As String
        Dim TempDir As String
        Dim OriginalDir As String

        Dim TempHmFile As String = String.Empty
        Dim CasFileName As String = String.Empty

        Dim htTime As Integer = 0
        Dim HeadLen As Integer = 0
        Dim htRead As Integer = 0


        ' The MDI parent stays disabled for the whole lookup and conversion, and the Finally block
        ' turns it back on even when an exception escapes.
        MdiParent.Enabled = False
        Try

        Sb_CasFile = New Text.StringBuilder(Com6315.Env.PathApplication)

        OriginalDir = IO.Path.GetDirectoryName(Ary_DataFile(0).FileName)

        'テンポラリファイル確認
        DirTempFiles = IO.Directory.GetFiles(OriginalDir, CONST_HM_SEARCH_FILE, IO.SearchOption.AllDirectories)
        TempDir = OriginalDir + IO.Path.DirectorySeparatorChar + CONST_TEMP_FOLDER

        ' The search covers every folder below OriginalDir, TempDir included. With no match, the
        ' handler waits for temp file creation to finish and then converts each file in TempDir.
        ' The wait blocks the UI thread in 500 ms steps until the worker thread sets
        ' Bol_MakeTempFile, and no messages are processed meanwhile.
        If DirTempFiles.Length <= 0 Then
            'フルスケール描画チェック
            While Bol_MakeTempFile = False
                '排他制御
                Threading.Thread.CurrentThread.Sleep(500)
            End While

            Dim Frm_Full As Frm_FSFSHMMAIN = Instance_Frm_FSFSHMMAIN
            Frm_Full.MdiParent = Me.MdiParent
            Frm_Full.RunMode = Me.RunMode

            DirFullTempFiles = IO.Directory.GetFiles(TempDir, My.Resources.ConstHMFile, IO.SearchOption.AllDirectories)

            'フルスケールデータ描画
            For i As Integer = 0 To DirFullTempFiles.Length - 1

                'コンバート
                Sb_OrgFile = New Text.StringBuilder(DirFullTempFiles(i))

                'テンポラリファイル
                TempHmFile = IO.Path.GetFileNameWithoutExtension(DirFullTempFiles(i)) + ".cas"
                ' The converted file is written into OriginalDir as the temp name with a .cas
                ' extension; the full-scale form labels it with its table name (CasFileName).
                Sb_TempFile = New Text.StringBuilder(OriginalDir + IO.Path.DirectorySeparatorChar + TempHmFile)

                ' The info entry is looked up by file name and holds four strings: the label, then
                ' values that go to HeadLen, htRead and htTime. Under Option Strict Off these
                ' convert to Integer implicitly.
                Str_CasFileInfo = Dic_CasFileInfo.Item(IO.Path.GetFileName(DirFullTempFiles(i)))

                CasFileName = Str_CasFileInfo(0)
                HeadLen = Str_CasFileInfo(1)
                htRead = Str_CasFileInfo(2)
                htTime = Str_CasFileInfo(3)

                'フルスケールデータコンバート
                htTime = 500
                ' A result of 0 adds the converted file, 1 is treated as a cancel, and any other
                ' value as an error. The latter two stop the loop at the first such file.
                Int_Result = NormalDataPack(Sb_CasFile, Sb_OrgFile, htRead, htTime, HeadLen, htTime, Sb_TempFile, 0)

                If Int_Result = 0 Then
                    Frm_Full.AddDataFile(Sb_TempFile.ToString, CasFileName)

                ElseIf Int_Result = 1 Then
                    '再生中のキャンセル時
                    Flg_Continue = False
                    Flg_Cancel = True
                    Exit For

                Else
                    Flg_Continue = False
                    Exit For

                End If

            Next

            ' The form is shown only if every conversion returned 0. Files added before a failure
            ' stay added to Frm_Full, but the form is not shown.
            If Flg_Continue Then
                'フルスケール描画open
                Frm_Full.Show()
                Frm_Full.RefreshDisplay()
            End If

            Frm_Full = Nothing

        Else
            Dim Frm_Full As Frm_FSFSHMMAIN = Instance_Frm_FSFSHMMAIN
            Frm_Full.MdiParent = Me.MdiParent
            Frm_Full.RunMode = Me.RunMode

            'フルスケールデータ描画
            For i As Integer = 0 To DirTempFiles.Length - 1

                ' The label is the table name: the file name without CONST_HM_TEMP.
                TempHmFile = IO.Path.GetFileNameWithoutExtension(DirTempFiles(i)).Replace(CONST_HM_TEMP, "")
                Frm_Full.AddDataFile(DirTempFiles(i), TempHmFile)
            Next

            Frm_Full.Show()
            Frm_Full.RefreshDisplay()

            Frm_Full = Nothing
        End If

        Finally
            MdiParent.Enabled = True
        End Try

        ' The messages come after the Finally block, so the parent is enabled again before a modal
        ' box appears. On the reuse branch Flg_Continue stays True, so that path always reaches
        ' the sort click.
        If Flg_Continue = False Then
            If Flg_Cancel Then
                MessageBox.Show(My.Resources.ExecuteCancel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.FullScaleError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        Else
            Tsb_SubGraphSort.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Returns up to Arg_1RS bytes starting at absolute offset Arg_RSA of the stream. The result is
    ''' shorter near the end and empty when the start is at or past the end.
    ''' </summary>
    Private Function Fnc_BinaryRead(ByVal Arg_FS As System.IO.FileStream, ByVal Arg_RSA As Long, ByVal Arg_1RS As Integer) As Byte()

        Dim BR As System.IO.BinaryReader
        Dim readByte As Integer
        Dim Lst_FileOpenData As New List(Of Byte)

        If Arg_RSA > Arg_FS.Length - 1 Then
            'データなし
            Return Lst_FileOpenData.ToArray
        End If

        ' For example, with a 1000-byte file, Arg_RSA 900 and Arg_1RS 200, only 100 bytes are
        ' read. With Arg_RSA 1000 the method has already returned an empty array.
        If Arg_RSA + Arg_1RS > Arg_FS.Length Then
            'データない
            readByte = Arg_FS.Length - Arg_RSA
        Else
            readByte = Arg_1RS
        End If

        BR = New System.IO.BinaryReader(Arg_FS)
        ' The reader takes bytes from the stream's current position, so the seek must come before
        ' ReadBytes. The stream is left positioned after the bytes read.
        Arg_FS.Seek(Arg_RSA, IO.SeekOrigin.Begin)
        '指定レコードから一定数分読み込む。
        Lst_FileOpenData.AddRange(BR.ReadBytes(readByte))

        Return Lst_FileOpenData.ToArray
    End Function

    ''' <summary>
    ''' Parses records from Arg_Binary and passes each record's six trimmed header fields and its
    ''' scaled values to a Clz_TempFileWriter. The Nth record of this buffer goes to writer N of
    ''' Rry_TFRLst. Writers are created on first need and appended, and the caller sees this through
    ''' ByRef. Any exception ends the loop and returns without rethrowing, so later records are not
    ''' processed.
    ''' </summary>
    Private Sub Fnc_WriteDataSet(ByRef Rry_TFRLst() As Clz_TempFileWriter, ByVal Arg_Path As String, ByVal Arg_Binary As Byte(), ByVal Cnt_ReadHeader As Integer, ByVal Arg_ColName() As String)

        Dim Wk_1Byte As Byte
        Dim Wk_4Byte() As Byte

        Dim WkHeader As String = ""

        Dim Wk_RMS As Double
        Dim Rry_DataRMS(Cnt_ReadHeader - 1) As Double
        Dim Cnt_DataSize As Integer

        Dim Cnt_NumOfHeader As Integer = 0
        Dim WK_Header() As String
        Dim CNT_head As Integer
        Dim CNT_data As Integer
        Dim int_pos As Integer = 0
        Dim Wk_CasInfo(5) As String
        Dim WkDate As String

        Dim Wk_TFR As Clz_TempFileWriter

        Try

            While int_pos < Arg_Binary.Length
                'ヘッダー情報取得
                WkHeader = String.Empty

                ' Each header byte becomes one character through Chr, so the
                ' CONST_DATA_HEAD_LEN-byte header is read as single-byte text and then split on
                ' commas.
                For CNT_head = int_pos To int_pos + CONST_DATA_HEAD_LEN - 1
                    Wk_1Byte = Arg_Binary(CNT_head)
                    WkHeader = WkHeader & Chr(Wk_1Byte)
                Next

                WK_Header = WkHeader.Split(",")
                int_pos += CONST_DATA_HEAD_LEN

                ' Field 3 is the key. Here it names a new writer, and in Fnc_MakeDataSet it
                ' selects the table.
                WkDate = WK_Header(3).Trim

                ' Field 4 is the scale factor applied to every raw value of the record.
                ' Utl_LocalizeDecSepa adjusts its decimal separator before CDbl parses it.
                Wk_RMS = CDbl(Utl_LocalizeDecSepa(WK_Header(4)))
                ' Field 5 gives the byte width of each value. A width of 2 is read as Int16, and
                ' any other width takes the four-byte Int32 path.
                Cnt_DataSize = WK_Header(5)

                For CNT_head = 0 To UBound(Wk_CasInfo)
                    Wk_CasInfo(CNT_head) = WK_Header(CNT_head).Trim
                Next

                ' Appending CONST_BLANK and taking the first 15 characters fixes field 3 at 15
                ' characters. Longer values are cut, and shorter ones are padded as far as
                ' CONST_BLANK reaches.
                Wk_CasInfo(3) = (Wk_CasInfo(3) & CONST_BLANK).Substring(0, 15)

                ' Exactly Cnt_ReadHeader values follow each header. BitConverter decodes them in
                ' the platform's byte order.
                For Cnt_NumOfHeader = 0 To Cnt_ReadHeader - 1
                    ReDim Wk_4Byte(Cnt_DataSize - 1)

                    If Cnt_DataSize = 2 Then
                        Wk_4Byte(0) = Arg_Binary(int_pos)
                        Wk_4Byte(1) = Arg_Binary(int_pos + 1)
                        Rry_DataRMS(Cnt_NumOfHeader) = BitConverter.ToInt16(Wk_4Byte, 0) * Wk_RMS
                    Else
                        Wk_4Byte(0) = Arg_Binary(int_pos)
                        Wk_4Byte(1) = Arg_Binary(int_pos + 1)
                        Wk_4Byte(2) = Arg_Binary(int_pos + 2)
                        Wk_4Byte(3) = Arg_Binary(int_pos + 3)
                        Rry_DataRMS(Cnt_NumOfHeader) = BitConverter.ToInt32(Wk_4Byte, 0) * Wk_RMS
                    End If

                    int_pos += Cnt_DataSize

                Next

                ' Two bytes after the values are skipped. A record therefore spans
                ' CONST_DATA_HEAD_LEN + Cnt_ReadHeader × width + 2 bytes, for example
                ' CONST_DATA_HEAD_LEN + 3 × 2 + 2 for three 2-byte values.
                int_pos += 2

                ' CNT_data starts at 0 on each call, so record positions restart per buffer. A
                ' writer reused for position N keeps the key it was created with.
                If CNT_data = Rry_TFRLst.Length Then
                    Wk_TFR = New Clz_TempFileWriter(Arg_Path, WkDate, Arg_ColName)
                    ReDim Preserve Rry_TFRLst(Rry_TFRLst.Length)
                    Rry_TFRLst(CNT_data) = Wk_TFR
                Else
                    Wk_TFR = Rry_TFRLst(CNT_data)
                End If

                Wk_TFR.Write(Wk_CasInfo, Rry_DataRMS)

                CNT_data += 1
            End While

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Parses the same record layout as Fnc_WriteDataSet and adds one row per record to the
    ''' DataTable for its key. The table is created in DS_HarmonicsData and cached in Prv_TmpTables
    ''' the first time a key appears.
    ''' </summary>
    Private Sub Fnc_MakeDataSet(ByVal Arg_Binary As Byte(), ByVal Cnt_ReadHeader As Integer, ByVal Arg_ColName() As String)

        Dim Wk_1Byte As Byte
        Dim Wk_4Byte() As Byte

        Dim WkHeader As String = ""

        Dim Wk_RMS As Double
        Dim Rry_DataRMS() As Int32
        Dim Cnt_DataSize As Integer
        Dim Cnt_NumOfHeader As Integer = 0
        Dim WK_Header() As String
        Dim CNT_head As Integer
        Dim int_pos As Integer = 0
        Dim WkDate As String

        Dim Wk_DataTable As DataTable
        Dim Wk_DataRow As DataRow

        ' Same record layout as Fnc_WriteDataSet. Any exception ends parsing and is passed to the
        ' caller, and rows already added remain.
        Try

            While int_pos < Arg_Binary.Length
                'ヘッダー情報取得
                WkHeader = String.Empty

                For CNT_head = int_pos To int_pos + CONST_DATA_HEAD_LEN - 1
                    Wk_1Byte = Arg_Binary(CNT_head)
                    WkHeader = WkHeader & Chr(Wk_1Byte)
                Next

                WK_Header = WkHeader.Split(",")
                int_pos += CONST_DATA_HEAD_LEN

                WkDate = WK_Header(3).Trim

                Wk_RMS = CDbl(Utl_LocalizeDecSepa(WK_Header(4)))
                Cnt_DataSize = WK_Header(5)

                ' Each record gets a new array of raw integers. They are scaled only when copied
                ' into the row, so the product is a Double.
                ReDim Rry_DataRMS(Cnt_ReadHeader - 1)

                For Cnt_NumOfHeader = 0 To Cnt_ReadHeader - 1
                    ReDim Wk_4Byte(Cnt_DataSize - 1)

                    If Cnt_DataSize = 2 Then
                        Wk_4Byte(0) = Arg_Binary(int_pos)
                        Wk_4Byte(1) = Arg_Binary(int_pos + 1)
                        Rry_DataRMS(Cnt_NumOfHeader) = BitConverter.ToInt16(Wk_4Byte, 0)
                    Else
                        Wk_4Byte(0) = Arg_Binary(int_pos)
                        Wk_4Byte(1) = Arg_Binary(int_pos + 1)
                        Wk_4Byte(2) = Arg_Binary(int_pos + 2)
                        Wk_4Byte(3) = Arg_Binary(int_pos + 3)
                        Rry_DataRMS(Cnt_NumOfHeader) = BitConverter.ToInt32(Wk_4Byte, 0)
                    End If

                    int_pos += Cnt_DataSize

                Next
                int_pos += 2

                ' A lookup that gives Nothing means the key is new. Fnc_MakeDataTable must run
                ' before the table can be fetched from DS_HarmonicsData and cached.
                Wk_DataTable = Prv_TmpTables(WkDate)
                If Wk_DataTable Is Nothing Then
                    Fnc_MakeDataTable(WkDate, Cnt_ReadHeader, Arg_ColName)
                    Wk_DataTable = DS_HarmonicsData.Tables(WkDate)
                    Prv_TmpTables.Add(WkDate, Wk_DataTable)
                End If

                Wk_DataRow = Wk_DataTable.NewRow

                ' Columns 0 to 5 take the header fields. Blank fields are skipped, so those cells
                ' keep their default DBNull.
                For CNT_head = 0 To 5
                    If Not String.IsNullOrEmpty(WK_Header(CNT_head).Trim) Then
                        Wk_DataRow(CNT_head) = WK_Header(CNT_head).Trim
                    End If
                Next

                For CNT_head = 0 To Rry_DataRMS.Length - 1
                    ' Value i goes into column i + 6, so the table needs six leading columns plus
                    ' one per value.
                    Wk_DataRow(CNT_head + 6) = Rry_DataRMS(CNT_head) * Wk_RMS
                Next

                Wk_DataTable.Rows.Add(Wk_DataRow)

            End While

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Adds a table named Arg_DTName with one column per non-blank name. Blank names add no column
    ''' but still advance Cnt_rec, so they shift which names count as position 6 or later.
    ''' </summary>
    Private Sub Fnc_MakeDataTable(ByVal Arg_DTName As String, ByVal Cnt_ReadData As Integer, ByVal Arg_ColName() As String)

        Dim Cnt_rec As Integer = 0
        Dim Wk_ColName As String

        DS_HarmonicsData.Tables.Add(Arg_DTName)

        For Each Wk_ColName In Arg_ColName
            If Not String.IsNullOrEmpty(Wk_ColName.Trim) Then
                ' From position 6 on, the name is trimmed and the table name appended. The Replace
                ' below removes every occurrence again. For example, "V1" with table name "K"
                ' becomes "V1K" and then "V1".
                If 6 <= Cnt_rec Then
                    Wk_ColName = Wk_ColName.Trim & Arg_DTName
                End If
                ' For the first six names Replace also runs, untrimmed, so any text equal to the
                ' table name is removed from every column name.
                DS_HarmonicsData.Tables(Arg_DTName).Columns.Add(Wk_ColName.Replace(Arg_DTName, ""))
            End If
            Cnt_rec += 1
        Next

    End Sub

    ''' <summary>
    ''' Writes one line with every column caption, each followed by a comma, so the line ends with a
    ''' comma before the line break.
    ''' </summary>
    Private Sub Fnc_TempHeaderWrite(ByVal Arg_WS As IO.StreamWriter, ByRef Arg_DT As DataTable)

        Dim Wk_Data As String = String.Empty
        Dim Wk_Rec As Integer = 0
        Dim Cnt_rec As Integer = 0
        Dim EndRec As Integer = 0

        Wk_Rec = Arg_DT.Columns.Count
        EndRec = Wk_Rec - 1

        For Cnt_rec = 0 To Wk_Rec - 1
            Wk_Data = Arg_DT.Columns(Cnt_rec).Caption

            Arg_WS.Write(Wk_Data & ",")
        Next

        Arg_WS.Write(Environment.NewLine)

    End Sub

    ''' <summary>
    ''' Writes each row of Arg_DT as one comma-separated line and stores a four-string entry under
    ''' Arg_DicKey. The entry holds the table name, the number of fields per row, Arg_HeaderLen and
    ''' the character length of one row.
    ''' </summary>
    Private Sub Fnc_TempDataWrite(ByVal Arg_SW As IO.StreamWriter, ByVal Arg_DicKey As String, ByVal Arg_HeaderLen As Integer, ByRef Arg_DT As DataTable, ByRef Arg_Dic As Dictionary(Of String, String()))

        Dim Wk_DataRow As DataRow
        Dim Wk_ColCount As Integer
        Dim Wk_Data As String = String.Empty
        Dim Wk_Sign As String = String.Empty
        Dim CNT_Col As Integer = 0
        Dim Cnt_NumOfData As Integer = 0
        Dim Cnt_CsvData As Integer = 0
        Dim Flg_GetNumOfData As Boolean = True
        Dim Str_DicValue(3) As String

        Wk_ColCount = -1

        Wk_ColCount = Arg_DT.Columns.Count

        For Each Wk_DataRow In Arg_DT.Rows

            For CNT_Col = 0 To Wk_ColCount - 1
                If CNT_Col < 6 Then
                    Wk_Data = Wk_DataRow(CNT_Col).ToString

                    If CNT_Col = 3 Then
                        ' Column 3 is fixed to 15 characters the same way as in Fnc_WriteDataSet,
                        ' so this text column keeps a constant width.
                        Wk_Data = (Wk_Data & CONST_BLANK).Substring(0, 15)
                    End If
                Else
                    ' Non-negative values get an explicit "+" and Format supplies "-" for
                    ' negatives, so every value has a leading sign.
                    If CDbl(Wk_DataRow(CNT_Col)) >= 0 Then
                        Wk_Sign = "+"
                    Else
                        Wk_Sign = String.Empty
                    End If

                    ' For example, 12.5 becomes "+1.250000E+01" and -0.003 becomes
                    ' "-3.000000E-03".
                    Wk_Data = Wk_Sign & Format(CDbl(Wk_DataRow(CNT_Col)), "0.000000E+00")
                End If

                Arg_SW.Write(Wk_Data & ",")
                ' Only the first row is measured. The field count and row length assume every
                ' later row has the same width. With no rows both counts stay 0 apart from the
                ' added 2.
                If Flg_GetNumOfData Then
                    Cnt_NumOfData += 1
                    Cnt_CsvData += Wk_Data.Length + 1
                End If
            Next

            Arg_SW.Write(Environment.NewLine)

            Flg_GetNumOfData = False

        Next

        ' The 2 covers the line break. For example, fields "A" and "+1.000000E+00" with their
        ' commas give 2 + 14 + 2 = 18.
        Cnt_CsvData += 2

        Str_DicValue(0) = Arg_DT.TableName
        Str_DicValue(1) = Cnt_NumOfData.ToString
        Str_DicValue(2) = Arg_HeaderLen.ToString
        Str_DicValue(3) = Cnt_CsvData.ToString

        ' Assigning through Item replaces any earlier entry for the same key instead of throwing.
        Arg_Dic.Item(Arg_DicKey) = Str_DicValue

    End Sub

    ''' <summary>
    ''' Moves the start scrollbar by half a page (large buttons) or a quarter page (small buttons),
    ''' clamped to its range, and redraws. With _PageDataRecNum 100, Value 30 and Minimum 0, a large
    ''' step back gives Max(30 - 50, 0) = 0.
    ''' </summary>
    Private Sub Btn_PageBack_Click(sender As System.Object, e As System.EventArgs) Handles Btn_PageForwardLarge.Click, Btn_PageForwardSmall.Click, Btn_PageBackLarge.Click, Btn_PageBackSmall.Click

        Dim cursor_dum As Integer

        If CObj(sender) Is Btn_PageBackLarge Then
            'ページバック
            cursor_dum = Math.Max(Hsc_FileDataRecSta.Value - (_PageDataRecNum \ 2), Hsc_FileDataRecSta.Minimum)

        ElseIf CObj(sender) Is Btn_PageBackSmall Then
            'スモールページバック
            cursor_dum = Math.Max(Hsc_FileDataRecSta.Value - (_PageDataRecNum \ 4), Hsc_FileDataRecSta.Minimum)

        ElseIf CObj(sender) Is Btn_PageForwardLarge Then
            'ページ送り
            cursor_dum = Math.Min(Hsc_FileDataRecSta.Value + (_PageDataRecNum \ 2), Hsc_FileDataRecSta.Maximum)

        ElseIf CObj(sender) Is Btn_PageForwardSmall Then
            'スモールページ送り
            cursor_dum = Math.Min(Hsc_FileDataRecSta.Value + (_PageDataRecNum \ 4), Hsc_FileDataRecSta.Maximum)

        Else
            ' Any other sender keeps the current position but still triggers the redraw.
            cursor_dum = Hsc_FileDataRecSta.Value
        End If

        Hsc_FileDataRecSta.Value = cursor_dum

        'データ表示
        Call Fnc_DisplayDataFromFile(False)

    End Sub


    '********************************************************************************
    '　機能：フルスケールからのカーソル同期
    '　引数：ARG1 - (In)Int    フルスケールポイント
    '　　　：ARG2 - (In)Int    フルスケールレコード数
    '　戻値：なし
    '　備考：
    '********************************************************************************
    Public Sub MoveDisplay(ByVal Arg_FullScaleCursorPos As Integer, ByVal Arg_FullScaleRecNum As Integer)

        Dim Wk_dblRate As Double        'フルスケールカーソルの位置の割合(%)
        Dim Wk_Shift As Integer

        '再生モード時は実行しない
        If RunMode <> MCALMAIN.RunModes.Normal Then
            ' Outside normal run mode the full-scale cursor does not move this view.
            Exit Sub
        End If

        '位置の割合を計算
        Wk_dblRate = Arg_FullScaleCursorPos / Arg_FullScaleRecNum

        ' The cursor's fraction of the full-scale records is mapped onto this file's records. For
        ' example, 250 of 1000 with FileRec 4000 gives 1000 before clamping. A record count of 0
        ' makes the ratio infinite or NaN, which CInt cannot convert.
        Wk_Shift = CInt(Ary_DataFile(0).FileRec * (Wk_dblRate))

        ' The result is clamped so that setting the scrollbar value cannot go out of its range.
        If Wk_Shift < Me.Hsc_FileDataRecSta.Minimum Then
            Wk_Shift = Me.Hsc_FileDataRecSta.Minimum
        ElseIf Wk_Shift > Me.Hsc_FileDataRecSta.Maximum Then
            Wk_Shift = Me.Hsc_FileDataRecSta.Maximum
        End If

        'スクロールバーからスクリーン位置を取得
        Hsc_FileDataRecSta.Value = Wk_Shift

        'データを読み込み直して表示
        Call Fnc_DisplayDataFromFile(False)

    End Sub

    ''' <summary>
    ''' A wait cursor is set while the form is hidden and the default cursor is restored when it
    ''' becomes visible.
    ''' </summary>
    Private Sub Frm_FSHMMAIN_visibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub Tsb_CheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_CheckAll.Click
        ' Checks every item of the main graph.
        Usc_HarmonicGraphMain.SetAllCheck(True)
    End Sub

    Private Sub Tsb_UncheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_UncheckAll.Click
        ' Unchecks every item of the main graph.
        Usc_HarmonicGraphMain.SetAllCheck(False)
    End Sub

    Private Sub Usc_GraphMain_ExEventScaleResize() Handles Usc_HarmonicGraphMain.ExEventScaleResize
        ' Pending messages are processed first, so the cursor is drawn after the rescale has been
        ' handled.
        Application.DoEvents()
        Fnc_DisplayCursor(CursorPos)
    End Sub

    Private Sub Frm_FSHMMAIN_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Maximizing happens when the form is first shown, not at construction.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Makes the three voltage toggles act as one single choice. The clicked box's Tag names the
    ''' table in Ary_GraphData(0) that Usc_DataList1 shows, and its columns are set up once for each
    ''' data file's wiring.
    ''' </summary>
    Private Sub Tgl_V_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_V1_V.Click, Tgl_V2_V.Click, Tgl_V3_V.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable

        'ボタンのチェック
        Tgl_V1_V.Checked = False
        Tgl_V2_V.Checked = False
        Tgl_V3_V.Checked = False

        Tgl_V1_V.FlatAppearance.CheckedBackColor = Color.White
        Tgl_V2_V.FlatAppearance.CheckedBackColor = Color.White
        Tgl_V3_V.FlatAppearance.CheckedBackColor = Color.White

        ' Clicking a CheckBox toggles it, so checking the sender again after clearing the group
        ' keeps exactly one box checked, even when the box clicked was already checked.
        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro

        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)

        Usc_DataList1.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            ' The column settings come from the MDI parent's wiring dictionary for the first
            ' WIRING entry of each data file, so the parent must be a Mdi_FSHMMAIN.
            Usc_DataList1.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        ' The table is filled only after the list has been initialized and its columns set.
        Usc_DataList1.DisplayDataList(DtTable)

    End Sub
    ''' <summary>
    ''' Same single-choice pattern for the four current toggles, feeding Usc_DataList2.
    ''' </summary>
    Private Sub Tgl_A_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_A1_A.Click, Tgl_A2_A.Click, Tgl_A3_A.Click, Tgl_A4_A.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable


        'ボタンのチェック
        Tgl_A1_A.Checked = False
        Tgl_A2_A.Checked = False
        Tgl_A3_A.Checked = False
        Tgl_A4_A.Checked = False

        Tgl_A1_A.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A2_A.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A3_A.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A4_A.FlatAppearance.CheckedBackColor = Color.White

        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro
        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)

        Usc_DataList2.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            Usc_DataList2.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        Usc_DataList2.DisplayDataList(DtTable)

    End Sub

    ''' <summary>
    ''' Same single-choice pattern across all twelve power toggles, which are cleared together even
    ''' though they sit in several groups, feeding Usc_DataList3.
    ''' </summary>
    Private Sub Tgl_P_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_P_W.Click, Tgl_P1_W.Click, Tgl_P2_W.Click, Tgl_P3_W.Click, Tgl_P_W_1.Click, Tgl_P1_W_1.Click _
                                                               , Tgl_P2_W_1.Click, Tgl_P_W_2.Click, Tgl_P1_W_2.Click, Tgl_P2_W_2.Click, Tgl_P_W_3.Click, Tgl_P_W_4.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable

        'ボタンのチェック
        Tgl_P_W.Checked = False
        Tgl_P1_W.Checked = False
        Tgl_P2_W.Checked = False
        Tgl_P3_W.Checked = False
        Tgl_P_W_1.Checked = False
        Tgl_P1_W_1.Checked = False
        Tgl_P2_W_1.Checked = False
        Tgl_P_W_2.Checked = False
        Tgl_P1_W_2.Checked = False
        Tgl_P2_W_2.Checked = False
        Tgl_P_W_3.Checked = False
        Tgl_P_W_4.Checked = False

        Tgl_P_W.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P1_W.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P2_W.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P3_W.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P_W_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P1_W_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P2_W_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P_W_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P1_W_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P2_W_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P_W_3.FlatAppearance.CheckedBackColor = Color.White
        Tgl_P_W_4.FlatAppearance.CheckedBackColor = Color.White

        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro
        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)

        Usc_DataList3.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            Usc_DataList3.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        Usc_DataList3.DisplayDataList(DtTable)

    End Sub
    ''' <summary>
    ''' Same single-choice pattern for the three voltage-angle toggles, feeding Usc_DataList4.
    ''' </summary>
    Private Sub Tgl_Vdeg_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_V1_deg.Click, Tgl_V2_deg.Click, Tgl_V3_deg.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable

        'ボタンのチェック
        Tgl_V1_deg.Checked = False
        Tgl_V2_deg.Checked = False
        Tgl_V3_deg.Checked = False

        Tgl_V1_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_V2_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_V3_deg.FlatAppearance.CheckedBackColor = Color.White

        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro

        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)


        Usc_DataList4.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            Usc_DataList4.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        Usc_DataList4.DisplayDataList(DtTable)
    End Sub
    ''' <summary>
    ''' Same single-choice pattern for the four current-angle toggles, feeding Usc_DataList5.
    ''' </summary>
    Private Sub Tgl_Adeg_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_A1_deg.Click, Tgl_A2_deg.Click, Tgl_A3_deg.Click, Tgl_A4_deg.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable

        Tgl_A1_deg.Checked = False
        Tgl_A2_deg.Checked = False
        Tgl_A3_deg.Checked = False
        Tgl_A4_deg.Checked = False

        Tgl_A1_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A2_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A3_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_A4_deg.FlatAppearance.CheckedBackColor = Color.White

        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro

        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)

        Usc_DataList5.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            Usc_DataList5.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        Usc_DataList5.DisplayDataList(DtTable)
    End Sub
    ''' <summary>
    ''' Same single-choice pattern across all twelve toggles listed here, which are cleared
    ''' together, feeding Usc_DataList6.
    ''' </summary>
    Private Sub Tgl_VAdeg_Click(sender As System.Object, e As System.EventArgs) Handles Tgl_VA_deg.Click, Tgl_VA1_deg.Click, Tgl_VA2_deg.Click, Tgl_VA3_deg.Click, Tgl_VA_deg_1.Click, Tgl_VA1_deg_1.Click _
                                                                                      , Tgl_VA2_deg_1.Click, Tgl_VA_deg_2.Click, Tgl_VA1_deg_2.Click, Tgl_VA2_deg_2.Click, Tgl_VA_deg_3.Click, Tgl_VA_deg_4.Click

        Dim objThis As CheckBox = CType(sender, CheckBox)
        Dim DtTable As DataTable


        Tgl_VA_deg.Checked = False
        Tgl_VA1_deg.Checked = False
        Tgl_VA2_deg.Checked = False
        Tgl_VA3_deg.Checked = False
        Tgl_VA_deg_1.Checked = False
        Tgl_VA1_deg_1.Checked = False
        Tgl_VA2_deg_1.Checked = False
        Tgl_VA_deg_2.Checked = False
        Tgl_VA1_deg_2.Checked = False
        Tgl_VA2_deg_2.Checked = False
        Tgl_VA_deg_3.Checked = False
        Tgl_VA_deg_4.Checked = False


        Tgl_VA_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA1_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA2_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA3_deg.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA_deg_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA1_deg_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA2_deg_1.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA_deg_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA1_deg_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA2_deg_2.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA_deg_3.FlatAppearance.CheckedBackColor = Color.White
        Tgl_VA_deg_4.FlatAppearance.CheckedBackColor = Color.White


        objThis.Checked = True
        objThis.FlatAppearance.CheckedBackColor = Color.Gainsboro

        DtTable = Ary_GraphData(0).Tables(objThis.Tag.ToString)

        Usc_DataList6.InitializeDataList(DtTable)

        For CntNum As Integer = 0 To Ary_DataFile.Length - 1
            Usc_DataList6.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(CntNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
        Next

        Usc_DataList6.DisplayDataList(DtTable)


    End Sub

End Class
