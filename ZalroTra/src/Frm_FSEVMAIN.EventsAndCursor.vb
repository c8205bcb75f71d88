' Partial form code for an event viewer that pairs a trend data file, held in Ary_DataFile(0),
' with an event data file, held in Ary_DataFile(1). Fnc_GetDataPart reads the requested trend
' window into Ary_GraphData(0), and on its first call it also reads the whole event file into
' Ary_EventAllData. It then builds Ary_GraphData(1) with one summary row per trend row, counting
' the events that fall in each trend interval. Other routines fill the event list and the legend
' thresholds, keep the chart cursor, the date label and the data list in step, and drive paging
' and the full-scale view. SetRunMode must supply the file names before any data is read, because
' Fnc_GetDataPart opens DataFileName and EventDataFileName.
Imports CyteVik.Mod_MCALUTIL
Imports CyteVik.Mod_MCALKEWC
Imports System.IO

Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------
    '変数定義（共通）
    '---------------------------------------------------------------
    '日次トレンドデータを取得するためのクラス配列

    Private Const CONST_NO_THRESHOL As String = "NO"
    Private Const CONST_AXIS_Y_ZOOM_CONTROL As Integer = 20

#Region "EVENT情報をトレンドより吸い出し"
    'Frm_CSDLEGRAの閾値を取り急ぎ利用
    '前提：ダイアログが生き返った状態
    Private Sub Fnc_DisplayEventThreshol()
        ' Fills the threshold and unit cells (columns 3 and 4) of the first five legend rows from
        ' "Quality.*" lines in a settings file next to the trend file. If no matching file exists,
        ' the legend is left unchanged.
        Dim Wk_idx As Integer

        Dim Sr As IO.StreamReader
        Dim EvnThreshol(,) As String

        Dim Wk_Line As String
        Dim Wk_Data() As String
        Dim SepaData() As String
        Dim Tmp_ThresholInfo As String = String.Empty


        '閾値情報を取り出すために必要な情報
        Dim EvnInfo() As String = {"Quality.Trs", "Quality.TrsEna", "Quality.Int", "Quality.IntEna", "Quality.Dip", "Quality.DipEna", "Quality.Swl", "Quality.SwlEna", "Quality.Irc", "Quality.IrcEna"}

        '閾値情報２次元配列（[0] 種類 [1]:0=FLG 1=閾値値
        ReDim EvnThreshol(4, 1)

        'ファイルの有無をチェック後、存在する場合設定ファイルを読み込み
        'グラフと同時に読み込んで処理
        SepaData = Directory.GetFiles(Ary_DataFile(0).FolderName, My.Resources.ExtSupsName)
        ' Only the first file that matches the resource pattern is read, and any further matches
        ' are ignored.
        If SepaData.Length > 0 Then
            Sr = New System.IO.StreamReader(SepaData(0), System.Text.Encoding.UTF8)

            Do While Sr.Peek() > -1
                Wk_Line = Sr.ReadLine()
                ' Lines are split on "=", so a line such as "Quality.Dip=…" gives the key
                ' "Quality.Dip" and its value. Keys not in EvnInfo give index -1 and match no
                ' Case.
                If Wk_Line.StartsWith("Quality") Then
                    Wk_Data = Wk_Line.Split("="c)
                    Wk_idx = Array.IndexOf(EvnInfo, Wk_Data(0)) 'Arraysクラス
                    ' Even indexes are thresholds and odd indexes are enable flags, and the row is
                    ' the index divided by two. For example "Quality.Dip" is index 4, which goes
                    ' to row 2 column 1, and "Quality.DipEna" is index 5, which goes to row 2
                    ' column 0.
                    Select Case Wk_idx
                        ' Only threshold values pass through Utl_LocalizeDecSepa, so that CDbl
                        ' below can read them under the current culture. Flags are stored as read.
                        Case 0 : EvnThreshol(0, 1) = Utl_LocalizeDecSepa(Wk_Data(1))
                        Case 1 : EvnThreshol(0, 0) = Wk_Data(1)
                        Case 2 : EvnThreshol(1, 1) = Utl_LocalizeDecSepa(Wk_Data(1))
                        Case 3 : EvnThreshol(1, 0) = Wk_Data(1)
                        Case 4 : EvnThreshol(2, 1) = Utl_LocalizeDecSepa(Wk_Data(1))
                        Case 5 : EvnThreshol(2, 0) = Wk_Data(1)
                        Case 6 : EvnThreshol(3, 1) = Utl_LocalizeDecSepa(Wk_Data(1))
                        Case 7 : EvnThreshol(3, 0) = Wk_Data(1)
                        Case 8 : EvnThreshol(4, 1) = Utl_LocalizeDecSepa(Wk_Data(1))
                        Case 9 : EvnThreshol(4, 0) = Wk_Data(1)
                    End Select
                End If
            Loop
            Sr.Close()

            ' EvnThreshol is 5 by 2, so Length is 10 and the loop covers rows 0 to 4.
            For idx As Integer = 0 To (EvnThreshol.Length / 2) - 1
                ' A legend with fewer rows than the five kinds ends the loop early, so no
                ' Rows(idx) is read past the end.
                If CInt(Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.RowCount) <= idx Then
                    Exit For
                End If

                ' The flag text is converted with CBool. When it is true the threshold is shown in
                ' auto-unit format, and when it is false the row shows "NO" with an empty unit.
                If CBool(EvnThreshol(idx, 0)) Then
                    Tmp_ThresholInfo = AutoUnitFormat(CDbl(EvnThreshol(idx, 1)), CONST_FORMAT_GRAPH_NUM) '2013/02/22 Ver1.2.7.4 Upd
                    Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.Rows(idx).Cells(3).Value = Tmp_ThresholInfo
                    ' Row 4 alone takes the unit "A", and every other kind is shown in "V".
                    If idx = 4 Then 'サグ、インパルス
                        Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.Rows(idx).Cells(4).Value = "A"
                    Else
                        Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.Rows(idx).Cells(4).Value = "V"
                    End If
                Else
                    Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.Rows(idx).Cells(3).Value = CONST_NO_THRESHOL
                    Usc_GraphMain.Usc_EventGraphCell3.Dgr_Legend.Rows(idx).Cells(4).Value = ""
                End If
            Next
        End If
    End Sub
#End Region



#Region "表示している区間でのEVENT情報のカウント"
    ''' <summary>
    ''' Adds one per record to Arg_EventCount for each event kind flagged in the newest event
    ''' dataset. The array must already hold at least one slot per kind, because existing entries
    ''' are parsed as running totals. Slots that are empty or not numeric start from 0.
    ''' </summary>
    Private Sub Fnc_GetEventCount(ByRef Arg_EventCount() As String)
        Dim Wk_EvnKindNo As Integer   'イベント種類
        Dim Wk_EvnFlg As Integer      '発生有無
        Dim Wk_EvnSum As Integer

        '取得するEVENT情報を格納する配列
        'イベントグラフのヘッダー情報としてもカウント
        For Each Row As DataRow In Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA").Rows
            ' Flag columns are 4, 6, 8 and so on, each followed by its value column. The last
            ' column is excluded, because the bound stops at Length - 2.
            For Wk_ValuePos As Integer = 4 To Row.ItemArray.Length - 2 Step 2
                ' Column 4 maps to kind 0, column 6 to kind 1, and so on.
                Wk_EvnKindNo = (Wk_ValuePos - 4) / 2
                ' Any positive flag counts as a single occurrence. Integer.TryParse leaves 0 when
                ' the text is not a number, so such a cell adds nothing.
                If Integer.TryParse(Row.Item(Wk_ValuePos), Wk_EvnFlg) Then
                    If 0 < Wk_EvnFlg Then
                        Wk_EvnFlg = 1
                    End If
                End If
                ' If the slot does not parse, Wk_EvnSum becomes 0 and the count restarts from this
                ' record. The sum is written back as text.
                Integer.TryParse(Arg_EventCount(Wk_EvnKindNo), Wk_EvnSum)
                Arg_EventCount(Wk_EvnKindNo) = Wk_EvnFlg + Wk_EvnSum
            Next
        Next
    End Sub
#End Region


#Region "EVENT一覧の表示"
    ''' <summary>
    ''' Appends one Dgv_EventType row for every flag cell holding 1, 2 or 3. A record with two
    ''' flagged kinds therefore gives two rows, and rows already in the grid are kept.
    ''' </summary>
    Private Sub Fnc_GetEventList(ByRef Arg_SelectEventData As DataTable)
        Dim Wk_Num As Double
        Dim Wk_RowIdx As Integer
        Dim Wk_Text As String
        Dim Wk_Value As String
        Dim Wk_Status() As String
        Dim Wk_Type() As String
        Dim Wk_Units() As String
        Dim Wk_Table As New DataTable

        Wk_Text = String.Empty
        Wk_Type = {}
        Wk_Units = {}
        Wk_Status = {}

        'イベント種類、単位、状態の名称を取得
        Wk_Type = My.Resources.EventType.Split(","c)
        ' Type names and units are indexed by event kind and status names by flag value minus one,
        ' so each resource list must follow the column order of the event table.
        Wk_Units = My.Resources.EventUnits.Split(","c)
        Wk_Status = My.Resources.EventStatus.Split(","c)

        For Each Row As DataRow In Arg_SelectEventData.Rows
            ' Same column layout as Fnc_GetEventCount: the flag is at Wk_Pos and its measured
            ' value at Wk_Pos + 1.
            For Wk_Pos As Integer = 4 To Row.ItemArray.Length - 2 Step 2
                Select Case CStr(Row.ItemArray(Wk_Pos))
                    ' Other flag values, such as "0", produce no list row.
                    Case "1", "2", "3"
                        Wk_RowIdx = Dgv_EventType.Rows.Add()
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(0).Value = Row.ItemArray(0)
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(1).Value = Row.ItemArray(1)
                        ' For example, a flag in column 8 with value "3" gives type name index 2
                        ' and status name index 2.
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(2).Value = Wk_Type(CInt((Wk_Pos - 4) / 2))
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(3).Value = Wk_Status(CInt(Row.ItemArray(Wk_Pos)) - 1)

                        Wk_Value = Trim(Row.ItemArray(Wk_Pos + 1).ToString())
                        ' The value is reformatted only when the list number format setting is not
                        ' "0" and the text parses as a number. Otherwise the raw trimmed text is
                        ' shown, with the unit appended in both cases.
                        If SettingListNumberFormat <> "0" AndAlso Utl_TryParseDouble(Wk_Value, Wk_Num) Then
                            Wk_Value = AutoUnitFormat(Wk_Num, CONST_FORMAT_GRAPH_NUM)
                        End If
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(4).Value = Wk_Value & Wk_Units(CInt((Wk_Pos - 4) / 2))
                        ' The last column of the event row is kept in a hidden cell.
                        ' Fnc_GetDataPart stores in that column the record's index in the
                        ' elapsed-time array.
                        Dgv_EventType.Rows(Wk_RowIdx).Cells(5).Value = Row(Row.ItemArray.Length - 1)
                End Select
            Next
        Next

        ' The column is hidden even when no rows were added.
        Dgv_EventType.Columns(5).Visible = False
        Dgv_EventType.ClearSelection()
    End Sub
#End Region


#Region "戻り値のあるバイナリReadサブルーチン  rev 1.2"
    ''' <summary>
    ''' Returns the 11 characters at offsets 20 to 30 of each fixed-size record in a binary file,
    ''' one string per record. Fnc_GetDataPart compares these strings with the event table's ELAPSED
    ''' TIME column.
    ''' </summary>
    Private Function Fnc_GetETimeStrings(ByVal path As String, ByVal recsz As Integer) As String()
        Dim fs As System.IO.FileStream = Nothing
        Dim bytes As Byte() = Nothing
        Dim i, j As Integer
        Dim startpos As New Long
        Dim etimes() As String

        ' Records start after the 16-byte header and are recsz bytes apart.
        startpos = 16   '先頭の16byteは固定ヘッダー部なのでそこを読み飛ばす.

        ' The array size is CInt(file length / recsz), which rounds. For example, with length 1016
        ' and recsz 100 it holds 10 entries, read at offsets 16, 116 and so on up to 916.
        fs = New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        '総データサイズを１データサイズで割り総データ数を算出し配列の大きさを確定する.
        ReDim etimes(CInt(fs.Length / recsz) - 1)

        For i = 0 To etimes.Length - 1
            ' A read shorter than 32 bytes ends the loop, and the remaining entries stay Nothing.
            bytes = Fnc_BinaryRead(fs, startpos, 32)    '空きの18byteも読む
            If bytes.Length <> 32 Then Exit For
            etimes(i) = ""

            ' Each byte is turned into a character with Chr and appended.
            For j = 20 To 30        '1980/01/01 00:00:00
                etimes(i) &= Chr(bytes(j))
            Next
            ' The next record starts recsz bytes further on, whatever recsz is relative to the 32
            ' bytes read.
            startpos += recsz
        Next

        fs.Close()
        fs.Dispose()

        Return etimes
    End Function
#End Region

#Region "一部データセットの読み込み"
    ''' <summary>
    ''' Reads Arg_RecCnt trend records from Arg_StaPos into Ary_GraphData(0). It then rebuilds
    ''' Ary_GraphData(1) so that it has the same rows, each holding, for five event kinds, whether
    ''' any event occurred in that row's interval. The full event file is loaded and indexed only
    ''' when Ary_EventAllData is still empty.
    ''' </summary>
    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)
        Dim Row As DataRow     '集計後レコード格納用
        Dim ArySum_size As Integer = 0
        Dim sum_sz As Integer
        Dim Kt As Integer
        Dim Kt_s As Integer
        Dim EventSample As Integer
        Dim Fi As System.IO.FileInfo             'イベント用ファイル
        Dim COL_SAG As Integer
        Dim ETArr() As String
        Dim FirstFind As Integer
        Dim BaseDate As String = "9999/99/99"
        Dim BaseTime As String = "99:99:99"
        Dim WkDateTime As String = String.Empty
        Dim WkEvTime As String = String.Empty
        Dim EvType As String = String.Empty
        Dim EventPos As Integer
        Dim Re_arg As Integer
        Dim Rv_Row As EnumerableRowCollection(Of DataRow)

        '取得するEVENT情報を格納する配列
        Dim EventCount() As String

        EventCount = {}
        Dim TerLim As DateTime
        Dim NowTim As DateTime

        'ファイル毎にファイル位置情報を取得する
        Dim Wk_Idx As Integer 'Boxのファイル情報


        '日次トレンド開始位置取得(データファイル)
        Wk_Idx = 0
        EventPos = 0

        EventPos = Fnc_GetStartPos(DataFileName)

        '//////////////////////////////////////////////////////////////////////////
        '//  各種データ取得
        '//////////////////////////////////////////////////////////////////////////
        '---------------------------------------------------------------
        '   トレンド用データセットの取得
        '---------------------------------------------------------------
        With Ary_DataFile(Wk_Idx)
            ' Fills the trend table with the visible window of records. Every later step aligns to
            ' the rows it returns.
            .GetDataPart(Arg_StaPos, Arg_RecCnt, Ary_GraphData(Wk_Idx).Tables("GRAPH_DATA"), True, 0)
        End With

        ' For this wiring, the AVG_V1 to AVG_V3 columns are overwritten with the line voltages
        ' AVG_VL1 to AVG_VL3, so that graphs bound to the V columns show the VL values.
        If "3P3W3A" = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0) Then
            For Each Wk_Row As DataRow In Ary_GraphData(Wk_Idx).Tables("GRAPH_DATA").Rows
                'イベント列より
                '2016/03/18 コンフィグ復活
                Wk_Row.Item("AVG_V1[V]") = Wk_Row.Item("AVG_VL1[V]")
                Wk_Row.Item("AVG_V2[V]") = Wk_Row.Item("AVG_VL2[V]")
                Wk_Row.Item("AVG_V3[V]") = Wk_Row.Item("AVG_VL3[V]")
                '-------------

            Next
        End If

        '---------------------------------------------------------------
        '   イベント用データセットの取得（初回時のみ処理）
        '---------------------------------------------------------------
        If Ary_EventAllData.Length = 0 Then
            ' The event file's start offset is subtracted from its length below, so header bytes
            ' are not counted as records.
            EventPos = Fnc_GetStartPos(EventDataFileName)
            ' The code that follows indexes Ary_EventAllData(Length - 1), so this call must leave
            ' at least one dataset in it.
            AddEventGraphData()

            Ary_DataFile(1).FileName = EventDataFileName
            ' The record size comes from the event header with its quotes removed. The whole file
            ' is then read as (file length - start offset) / record size records, rounded to an
            ' Integer.
            Ary_DataFile(1).RecSize = Ary_DataFile(1).MeasureData.HeadInfo.EVT_DATA(1).Replace("'", "") '2008/02/05 Add
            '/////////////////////////////////////////////////////////////////////////
            'データ数の算出とレイアウトの選択
            '/////////////////////////////////////////////////////////////////////////
            Fi = New IO.FileInfo(EventDataFileName)
            'バイナリーのロングデータを1データサイズで割れば総データ数が算出される.
            Kt = (Fi.Length - EventPos) / Ary_DataFile(1).RecSize
            'データセットの取得 -- イベント。
            Ary_DataFile(1).GetDataPart(0, Kt, Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA"), True, 0)


            '先頭と最終EVENT時間の検査の為、取得イベントファイル配列(GRAPH_DATA配列)をポインタにする.
            'イベントフィールン"EVENT(||| )"を100ミリ秒区間の時刻と検査する為、allのGRAPH_DATA配列
            '以外に、EVTTIMEより給電開始からの経過秒数のみを抽出した文字列配列 ETArrを作る必要がある.
            COL_SAG = Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA").Columns.Count - 1
            ' Kt_s holds the match index, and FirstFind is where the next search in ETArr begins.
            Kt_s = -1
            FirstFind = 0

            ' The elapsed-time array is read from the file named in the event header's VAL_DATA,
            ' with that header's record size.
            ETArr = Fnc_GetETimeStrings(Ary_DataFile(1).MeasureData.FolderName & Path.DirectorySeparatorChar & Ary_DataFile(1).MeasureData.HeadInfo.VAL_DATA(0), Ary_DataFile(1).MeasureData.HeadInfo.VAL_DATA(1).Replace("'", ""))
            For Kt = 0 To Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA").Rows.Count - 1
                Row = Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA").Rows(Kt)
                WkEvTime = Row("DATE,TIME,ELAPSED TIME".Split(","c)(2)).ToString
                ' The search starts at the previous match, so matches only move forward. For
                ' example, with ETArr = [a,b,c,d], rows "b", "d", "b" give 1, 3, -1, because the
                ' third search starts at index 3.
                Kt_s = Array.IndexOf(ETArr, WkEvTime, FirstFind)

                ' A miss keeps FirstFind unchanged, so the next row is still searched from the
                ' last good match.
                If Kt_s >= 0 Then
                    FirstFind = Kt_s

                End If

                ' The match index, or -1 when there is no match, is stored in the table's last
                ' column. Fnc_GetEventList later shows this column as the hidden cell 5.
                Ary_EventAllData(Ary_EventAllData.Length - 1).Tables("GRAPH_DATA").Rows(Kt).Item(COL_SAG) = Kt_s
            Next
        Else
            ' On later calls the event file is not reread, and only the summary table is cleared
            ' for the rebuild.
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows.Clear()
        End If

        '10017/2015/02/26 修正開始
        '<Rev1.3.4>--------------------------------------------------------------
        '計算サンプル数は秒数で表す。３分は１８０秒
        Dim data As String() = Ary_DataFile(1).MeasureData.HeadInfo.INTERVAL.Split(" "c)
        ' An INTERVAL of "3 min." gives 180 seconds. Any other unit word takes the number as
        ' seconds, so "10 sec." gives 10. The header must contain a space, or data(1) does not
        ' exist.
        If data(1) = "min." Then
            EventSample = CInt(data(0)) * 60
        Else
            EventSample = CInt(data(0))
        End If
        '</Rev1.3.4>--------------------------------------------------------------
        '10017/2015/02/26 修正終了
        For Counter As Integer = 0 To Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count - 1  '互いのDateTimeが近くてかつ空区間を埋めるためには

            Row = Ary_GraphData(1).Tables("GRAPH_DATA").NewRow
            ' Each summary row counts events in [TerLim, NowTim). With a 180-second interval and
            ' rows at 10:00, 10:03 and 10:06, the windows are [09:57,10:00), [10:00,10:03) and
            ' [10:03,10:09).
            If 0 = Counter Then
                TerLim = CDate(Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter).Item(0).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter).Item(1).ToString)

                '■最初のデータから-EventSample.この方が良いかもしれない.何故ならもし-4分前までデータがないならば-4分前にデータがない状態でEVENTが発見されるから.
                TerLim = TerLim.AddSeconds(-EventSample)

                NowTim = TerLim.AddSeconds(EventSample)

            ElseIf Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count - 1 = Counter Then
                ' The last row's window runs two intervals from the previous row, so events after
                ' the final trend record are still counted. A single-row table takes the Counter =
                ' 0 branch instead.
                TerLim = CDate(Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter - 1).Item(0).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter - 1).Item(1).ToString)

                NowTim = TerLim.AddSeconds(EventSample * 2)

            Else
                ' Middle rows count from the previous row's time up to one interval later.
                TerLim = CDate(Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter - 1).Item(0).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter - 1).Item(1).ToString)

                NowTim = TerLim.AddSeconds(EventSample)
            End If

            '1011 2015/02/26 修正開始

            'イベント列が存在する区間をまとめて新配列に取得.

            'この行でイベントが存在ない=単一データ時間/Noneイベントレコード時間と判断する
            Rv_Row = From Rs_Das In Ary_EventAllData(0).Tables("GRAPH_DATA") _
                     Where TerLim <= CDate(Rs_Das.Item("DATE") & " " & Rs_Das.Item("TIME")) _
                         And CDate(Rs_Das.Item("DATE") & " " & Rs_Das.Item("TIME")) < NowTim

            ' Rv_Row is a deferred query over Ary_EventAllData(0). Count and each
            ' ElementAtOrDefault call below enumerate the event table again.
            Row(0) = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter).Item(0)
            Row(1) = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter).Item(1)
            Row(2) = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Counter).Item(2)

            ' Date, time and the third column are copied from the trend row, so both tables stay
            ' aligned row for row.
            If Rv_Row.Count > 0 Then
                'イベントフラグのサマリ処理。
                For Cc As Integer = 0 To Rv_Row.Count - 1
                    For Ev As Integer = 4 To Rv_Row.ElementAtOrDefault(Cc).ItemArray.Length - 2 Step 2
                        ' (Ev - Ev / 2) + 1 equals Ev / 2 + 1, so flag column 4 sums into column
                        ' 3, 6 into 4, and so on up to 12 into 7.
                        Re_arg = (Ev - (Ev / 2)) + 1
                        ' A new cell is DBNull, which does not parse, so the sum starts at 0. Raw
                        ' flag values 1 to 3 are added, not occurrences.
                        Integer.TryParse(Row(Re_arg).ToString, ArySum_size)
                        Integer.TryParse(Rv_Row(Cc)(Ev).ToString, sum_sz)

                        Row(Re_arg) = ArySum_size + sum_sz


                    Next
                Next
            Else
                ' With no events in the window, every column from 3 onward is set to 0.
                For Scnt As Integer = 3 To Row.ItemArray.Length - 1
                    Row(Scnt) = 0
                Next
            End If

            Ary_GraphData(1).Tables("GRAPH_DATA").Rows.Add(Row)
        Next
        ' AcceptChanges marks all the new rows unchanged before the cells are rewritten below.
        Ary_GraphData(1).Tables("GRAPH_DATA").AcceptChanges()

        For Cc As Integer = 0 To Ary_GraphData(1).Tables("GRAPH_DATA").Rows.Count - 1

            ' Columns 3 to 7 become the fixed levels 5 down to 1 when any event was summed, and
            ' "----" otherwise. A cell that was never summed stays DBNull, and its empty text also
            ' counts as non-zero.
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc)(3) = If(Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc).Item(3).ToString <> "0", "5", "----")
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc)(4) = If(Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc).Item(4).ToString <> "0", "4", "----")
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc)(5) = If(Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc).Item(5).ToString <> "0", "3", "----")
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc)(6) = If(Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc).Item(6).ToString <> "0", "2", "----")
            Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc)(7) = If(Ary_GraphData(1).Tables("GRAPH_DATA").Rows(Cc).Item(7).ToString <> "0", "1", "----")

        Next
        '1011 2015/02/26 修正終了

    End Sub
#End Region

    ''' <summary>
    ''' Sets Arg_KeepStartTime to Arg_TargetTime and Arg_KeepEndTime to one interval later, where
    ''' the interval is written as "&lt;number&gt; &lt;unit&gt;".
    ''' </summary>
    Private Sub Fnc_MergeTime(ByVal Arg_Interval As String, ByVal Arg_TargetTime As DateTime, _
                             ByRef Arg_KeepStartTime As DateTime, ByRef Arg_KeepEndTime As DateTime)

        Dim IntervalNum As Integer
        Dim IntervalUnit As String
        Dim Wk_Interval() As String

        Arg_KeepStartTime = Arg_TargetTime

        Wk_Interval = Arg_Interval.Split(" "c)

        ' A number that does not parse counts as 1, so "x min." gives one minute.
        If Integer.TryParse(Wk_Interval(0), IntervalNum) = False Then
            IntervalNum = 1
        End If


        ' Only the first letter of the unit matters, compared in upper case. The text needs a
        ' space and a non-empty unit, or this line throws.
        IntervalUnit = (Wk_Interval(1).Substring(0, 1)).ToUpper()

        ' For example, "15 min." adds 15 minutes, "2 hour" adds 2 hours, and any other letter adds
        ' seconds.
        Select Case IntervalUnit
            Case "M"
                Arg_KeepEndTime = Arg_KeepStartTime.AddMinutes(CDbl(IntervalNum))
            Case "H"
                Arg_KeepEndTime = Arg_KeepStartTime.AddHours(CDbl(IntervalNum))
            Case Else
                Arg_KeepEndTime = Arg_KeepStartTime.AddSeconds(CDbl(IntervalNum))
        End Select
    End Sub

#Region "カーソル表示"
    '********************************************************************************
    '機能      :カーソル表示を行う。
    '関数名　　:Fnc_DisplayCursor
    '-------------------------------------------------------------------------------
    '更新      :2006/08/25 初動摩擦
    '********************************************************************************
    ''' <summary>
    ''' カーソル表示を行う
    ''' </summary>
    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)
        Dim CursorPoint As New Point
        Dim ScreenPoint As Point
        Dim ClientPoint As Point

        ' -1 means no cursor, and nothing is moved or relabelled.
        If Arg_CursorPos = -1 Then
            Return
        End If

        If Ary_GraphData.Length > 0 Then

            ' Every control in Flp_Body is cast to Usc_EventGraphCell, so any other control type
            ' there raises an InvalidCastException.
            For Each Ctrl As CyteVik.Usc_EventGraphCell In Usc_GraphMain.Flp_Body.Controls
                Ctrl.CursorPos = Arg_CursorPos
            Next

            With Usc_GraphMain.Cht_GraphHead

                Try

                    'チャートから渡されたカーソル位置をピクセル値から座標に変換する。
                    CursorPoint.X = .ChartAreas(0).AxisX.ValueToPixelPosition(Arg_CursorPos)
                    ' Only X comes from the axis value. Y is replaced below by the marker's own
                    ' Top.
                    CursorPoint.Y = 0

                    'チャートの座標からスクリーン上での絶対的な座標に変換。
                    ScreenPoint = .PointToScreen(CursorPoint)

                    'スクリーン上の座標からUsc_GraphAll内部での座標に再変換する。
                    ClientPoint = Usc_GraphMain.PointToClient(ScreenPoint)

                    'カーソル位置にMoveで移動する。
                    ClientPoint.X = ClientPoint.X

                    ' The marker keeps its height and moves only sideways, into Usc_GraphMain's
                    ' coordinate space.
                    ClientPoint.Y = Pic_LinePoint.Top
                    Pic_LinePoint.Location = ClientPoint

                Catch ex As Exception
                    ' Conversion failures, for example while the chart is not laid out, are
                    ' logged, and the label and list updates still run.
                    SystemLog("Fnc_DisplayCursor[Exception]" & Arg_CursorPos)
                    SystemLog(ex.ToString())
                End Try
            End With

            ' Cursor positions are one-based against the trend rows, so row Arg_CursorPos - 1
            ' gives the date and time. An out-of-range position blanks the label instead of
            ' throwing.
            Try
                'カーソル位置から時間を特定する。
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1).Item("DATE,TIME,".Split(","c)(0)).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1).Item("DATE,TIME,".Split(","c)(1)).ToString
            Catch ex As Exception
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try

            '一覧パネルも連動してカーソルを出す。
            Usc_DataList1.SetRowPosition(Arg_CursorPos - 1)
        End If
    End Sub
#End Region

#Region "設定編集"
    ''' <summary>
    ''' Shows the legend settings dialog modally. Only on OK does it push the wiring display
    ''' dictionaries to every graph cell and the data list, save the wiring settings and reload the
    ''' thresholds.
    ''' </summary>
    Private Sub Fnc_DisplayEdit(ByVal Arg_SubCategory As String)
        Dim Cancel As Boolean
        Dim Dialog_Legend As Frm_FSDLEGRA
        Dim UscDialog_Legend As Usc_FSDLEGRA
        Dim Ctrl As Windows.Forms.Control
        Dim idx As Integer
        Dim Wk_Jdx As Integer

        Dialog_Legend = New Frm_FSDLEGRA
        UscDialog_Legend = New Usc_FSDLEGRA

        Cancel = False

        If Not Cancel Then

            Dialog_Legend.CallMdi = CType(MdiParent, Mdi_FSEVMAIN)
            UscDialog_Legend.CallMdi = CType(MdiParent, Mdi_FSEVMAIN)


            Dialog_Legend.SubCategoryCode = Arg_SubCategory
            UscDialog_Legend.SubCategoryCode = Arg_SubCategory

            ' Math.Min(1, 1) is 1, so both files 0 and 1 are visited. UscDialog_Legend.Wiring ends
            ' up with file 1's wiring.
            For idx = 0 To Math.Min(1, 1)
                Dialog_Legend.Wiring(idx) = Ary_DataFile(idx).MeasureData.HeadInfo.WIRING(0)
                UscDialog_Legend.Wiring = Ary_DataFile(idx).MeasureData.HeadInfo.WIRING(0)
            Next idx

            ' Any result other than OK, including closing the dialog, skips all updates below.
            If Not (Dialog_Legend.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Cancel = True
            End If
        End If

        If Not Cancel Then

            For Each Ctrl In Usc_GraphMain.Flp_Body.Controls
                With CType(Ctrl, CyteVik.Usc_EventGraphCell)
                    For Wk_Jdx = 0 To Math.Min(1, 1)
                        ' Each graph cell gets two dictionaries, index 0 from the trend file's
                        ' wiring and index 1 from the event file's wiring. RefreshGraph(True) then
                        ' redraws the cell.
                        .SetDicGraphDisplay(Wk_Jdx, CType(CType(MdiParent, Mdi_FSEVMAIN).ViewWiringIni, Cls_CSALWIRI).GetDictionary(Ary_DataFile(Wk_Jdx).MeasureData.HeadInfo.WIRING(0)))
                    Next Wk_Jdx
                    .RefreshGraph(True)
                End With
            Next

            For Wk_Jdx = 0 To Math.Min(1, 1)
                Usc_DataList1.DisplayDataListColumn(CType(CType(MdiParent, Mdi_FSEVMAIN).ViewWiringIni, Cls_CSALWIRI).GetDictionary(Ary_DataFile(Wk_Jdx).MeasureData.HeadInfo.WIRING(0)), GraphCodeInfoName(2))
            Next Wk_Jdx

            ' The settings are saved only after the graphs and list have been updated from them.
            CType(MdiParent, Mdi_FSEVMAIN).ViewWiringIni.Save(GraphCodeInfoName(2), "")

            ' The thresholds are reloaded last, because the legend rows are refilled by
            ' RefreshGraph.
            Fnc_DisplayEventThreshol()

        End If

        ' Both dialog objects are disposed whether or not the edit was cancelled.
        UscDialog_Legend.Dispose()
        Dialog_Legend.Dispose()

    End Sub
#End Region


    ''' <summary>
    ''' Stores the mode and the file names that Fnc_GetDataPart later opens, so it must run before
    ''' any data is read. It also passes the mode on to the graph control.
    ''' </summary>
    Public Sub SetRunMode(ByVal Arg_RunMode As Integer, ByVal Arg_DataFolderName As String, ByVal Arg_DataFileName As String, ByVal Arg_EventDataFileName As String)
        RunMode = Arg_RunMode
        DataFolderName = Arg_DataFolderName
        DataFileName = Arg_DataFileName
        EventDataFileName = Arg_EventDataFileName
        Pic_LinePoint.Cursor = Cursors.Hand
        Usc_GraphMain.RunMode = Arg_RunMode

    End Sub

    Private Sub Fnc_Initialize()
        Lbl_SyncErrMsg.Visible = False
    End Sub


    '========================================================================================
    '   Event Handle
    '========================================================================================
#Region "ソートボタン"
    ''' <summary>
    ''' After the parent arranges the windows, DoEvents lets the resize finish. The cursor's pixel
    ''' position is then recomputed from the new chart size.
    ''' </summary>
    Private Sub Tsb_SubGraphSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_SubGraphSort.Click
        'ウィンドウ整列
        CType(MdiParent, Mdi_FSEVMAIN).Mni_SortWindow.PerformClick()
        'ウィンドウが整列し終わるまで制御を返さない
        Application.DoEvents()

        Fnc_DisplayCursor(CursorPos)
    End Sub
#End Region

#Region "閉じるボタン"
    Private Sub Tsb_SubGraphClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_SubGraphClose.Click
        CType(MdiParent, Mdi_FSEVMAIN).Mni_CloseAll.PerformClick()
    End Sub
#End Region


    ''' <summary>
    ''' Only index 0, the trend table, is sent to the data list. Index 1 is passed over.
    ''' </summary>
    Private Sub Fnc_RefreshDataList()
        '表示情報変更
        For Wk_Idx As Integer = 0 To Math.Min(1, 1)
            If Wk_Idx = 0 Then
                Usc_DataList1.DisplayDataList(Ary_GraphData(Wk_Idx).Tables("GRAPH_DATA"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Public entry used at start-up. True leaves enabling and disabling of the MDI parent to the
    ''' caller.
    ''' </summary>
    Public Sub DisplayFullScale()
        Call Tsb_DisplayFullScale_Click(Tsb_DisplayFullScale, Nothing, True)

    End Sub

#Region "フルスケール表示"
    Private Sub Tsb_DisplayFullScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayFullScale.Click
        Call Tsb_DisplayFullScale_Click(sender, e, False)
    End Sub

    ''' <summary>
    ''' 電力データを縮小(full scale)し、イベント発生状況と共にフルスケール画面に表示する
    ''' </summary>
    ''' <param name="Arg_Init">True: 起動時の表示 (MDI親の有効/無効は呼び出し元が行う)</param>
    Private Sub Tsb_DisplayFullScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal Arg_Init As Boolean)
        ' Packs the trend file into a ".cas" file with the same base name. On success it opens the
        ' full-scale form with that file and the shared event data, and it reports cancel or error
        ' by message box.
        Dim Process_Result As Integer
        Dim SystemPath As New System.Text.StringBuilder(Com6315.Env.PathApplication)
        Dim PackFileName As System.Text.StringBuilder
        Dim FullScalName As System.Text.StringBuilder
        Dim NewFrm_FSFSEVMAIN As Frm_FSFSEVMAIN

        ' Nothing happens without a loaded trend file whose Status is True, and the parent's
        ' enabled state is then left untouched.
        If Ary_DataFile.Length <= 0 OrElse Ary_DataFile(0).Status = False Then Exit Sub

        If Not Arg_Init Then
            MdiParent.Enabled = False
        End If

        ' Instance_Frm_FSFSEVMAIN supplies the form. Setting the local to Nothing at the end drops
        ' only this reference.
        NewFrm_FSFSEVMAIN = Me.Instance_Frm_FSFSEVMAIN
        NewFrm_FSFSEVMAIN.MdiParent = Me.MdiParent
        ' RunMode empties the full-scale form's arrays, so it is set before the files are added.
        NewFrm_FSFSEVMAIN.RunMode = RunMode

        '電力データ(0番目)を縮小する
        PackFileName = New System.Text.StringBuilder(Ary_DataFile(0).FileName)
        ' The output path is the trend file's path with its extension replaced by "cas".
        FullScalName = New System.Text.StringBuilder(Path.ChangeExtension(Ary_DataFile(0).FileName, "cas"))
        ' The packer receives the trend file's start offset and record size, and the count of
        ' graph data names minus one.
        Process_Result = NormalDataPack(SystemPath, PackFileName, Ary_DataFile(0).MeasureData.HeadInfo.START_POS, Ary_DataFile(0).RecSize, GetGraphDataNames(PackFileName.ToString).Length - 1, 500, FullScalName, 0)

        ' 0 is success, 1 a cancel and any other value an error, as in the other viewers.
        If Process_Result = 0 Then
            ' The packed file is added first, then the graph frame, and then the event datasets,
            ' so the frame exists before event data is attached.
            NewFrm_FSFSEVMAIN.AddDataFile(FullScalName.ToString)
            'イベント発生状況の枠と全イベントデータを渡す
            NewFrm_FSFSEVMAIN.AddGraphData()
            NewFrm_FSFSEVMAIN.Ary_EventAllData = Me.Ary_EventAllData
            ' The full-scale form holds only the packed power file, so the event frame's display
            ' settings are given here from the event file, as RefreshData gives them.
            For Each Cnt As Usc_EventGraphCell In NewFrm_FSFSEVMAIN.Usc_GraphMain.Flp_Body.Controls
                ' Index 1 of each graph cell is given the event file's wiring dictionary.
                Cnt.SetDicGraphDisplay(1, CType(MdiParent, Mdi_FSEVMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)))
            Next
            ' The form is shown before RefreshDisplay, so the drawing happens on a visible form.
            NewFrm_FSFSEVMAIN.Show()
            NewFrm_FSFSEVMAIN.RefreshDisplay()
        End If
        NewFrm_FSFSEVMAIN = Nothing

        ' The parent is re-enabled before any message box below is shown.
        If Not Arg_Init Then
            MdiParent.Enabled = True
        End If

        ' On success, the sort click arranges the windows and redraws this form's cursor.
        If Process_Result = 0 Then
            Tsb_SubGraphSort.PerformClick()
        ElseIf Process_Result = 1 Then
            MessageBox.Show(My.Resources.ExecuteCancel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.FullScaleError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' フルスケール画面のカーソル位置へ表示開始位置を移動する
    ''' </summary>
    Public Sub MoveDisplay(ByVal Arg_FullScaleCursorPos As Integer, ByVal Arg_FullScaleRecNum As Integer)
        ' Only file mode follows the full-scale cursor.
        If RunMode <> 0 Then Exit Sub
        ' For example, FileRec 10000 with cursor 250 of 500 records gives start record 5000. A
        ' record count of 0 makes the ratio non-finite, and CInt then throws an OverflowException.
        Dim DisplayStartRecNo As Integer
        ' The full-scale cursor is mapped proportionally onto the file's records.
        DisplayStartRecNo = CInt(Ary_DataFile(0).FileRec * (Arg_FullScaleCursorPos / Arg_FullScaleRecNum))
        ' The result is clamped to the scroll bar's range before it is assigned, because Value
        ' rejects out-of-range numbers.
        If DisplayStartRecNo < Hsc_FileDataRecSta.Minimum Then
            DisplayStartRecNo = Hsc_FileDataRecSta.Minimum
        ElseIf DisplayStartRecNo > Hsc_FileDataRecSta.Maximum Then
            DisplayStartRecNo = Hsc_FileDataRecSta.Maximum
        End If
        Hsc_FileDataRecSta.Value = DisplayStartRecNo
        Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False
        Fnc_DisplayDataFromFile()
    End Sub
#End Region

#Region "ページ送り"
    ''' <summary>
    ''' With PageDataRecNum 400 and a current start of 1000, the large and small back buttons go to
    ''' 800 and 900. Forward goes to 1200 or 1100, each capped at Maximum. The CSV buttons are
    ''' disabled before the redisplay.
    ''' </summary>
    Private Sub Btn_PageBack_Click(sender As Object, e As EventArgs) Handles Btn_PageBackLarge.Click, Btn_PageBackSmall.Click, Btn_PageForwardLarge.Click, Btn_PageForwardSmall.Click
        Dim DisplayStartRecNo As Integer
        ' Large buttons move half a page and small buttons a quarter, clamped to the scroll range.
        If CType(sender, Control) Is Btn_PageBackLarge Then
            DisplayStartRecNo = Math.Max(Hsc_FileDataRecSta.Value - PageDataRecNum \ 2, Hsc_FileDataRecSta.Minimum)
        ElseIf CType(sender, Control) Is Btn_PageBackSmall Then
            DisplayStartRecNo = Math.Max(Hsc_FileDataRecSta.Value - PageDataRecNum \ 4, Hsc_FileDataRecSta.Minimum)
        ElseIf CType(sender, Control) Is Btn_PageForwardLarge Then
            DisplayStartRecNo = Math.Min(Hsc_FileDataRecSta.Value + PageDataRecNum \ 2, Hsc_FileDataRecSta.Maximum)
        ElseIf CType(sender, Control) Is Btn_PageForwardSmall Then
            DisplayStartRecNo = Math.Min(Hsc_FileDataRecSta.Value + PageDataRecNum \ 4, Hsc_FileDataRecSta.Maximum)
        Else
            DisplayStartRecNo = Hsc_FileDataRecSta.Value
        End If
        Hsc_FileDataRecSta.Value = DisplayStartRecNo
        Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False
        Fnc_DisplayDataFromFile()
    End Sub
#End Region

    ''' <summary>
    ''' A wait cursor is shown whenever this form is disabled, and the default cursor returns when
    ''' it is enabled again.
    ''' </summary>
    Private Sub Frm_FSEVMAIN_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Private Sub Tsb_CheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_CheckAll.Click
        Usc_GraphMain.SetAllCheck(True)
    End Sub

    Private Sub Tsb_UncheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_UncheckAll.Click
        Usc_GraphMain.SetAllCheck(False)
    End Sub

    ''' <summary>
    ''' DoEvents lets the resized scale finish its layout, so the cursor is placed against the new
    ''' axis.
    ''' </summary>
    Private Sub Usc_GraphMain_ExEventScaleResize() Handles Usc_GraphMain.ExEventScaleResize
        Application.DoEvents()
        Call Fnc_DisplayCursor(CursorPos)
    End Sub

    ''' <summary>
    ''' The form is maximized each time it is first shown.
    ''' </summary>
    Private Sub Frm_FSEVMAIN_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

End Class
