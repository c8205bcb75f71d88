' Plots one measured power data file next to event counts on a shared time axis, with a vertical
' cursor line that can be dragged or clicked. AddDataFile registers the file and builds graph set
' 0 from its columns. A second AddGraphData call builds set 1 for events, and the caller must fill
' Ary_EventAllData. RefreshDisplay reads the page into set 0 and counts every event from
' Ary_EventAllData(0) into the time slot of each power row to fill set 1. It then hands both sets
' to Usc_GraphMain and redraws the cursor. Cursor moves pass through the CursorPos clamp and are
' forwarded to the MDI parent only when RunMode is 0.
Option Explicit On

Imports FenvilorData
Imports FenvilorCalc0611

Imports CyteVik
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Index 0 of Ary_DataFile and Ary_GraphData is the power file, and index 1 of Ary_GraphData is the
''' event table, as Enm_Graph names them.
''' </summary>
Public Class Frm_FSFSEVMAIN
#Region "定数宣言"
    '***********************************************************************
    '* ID         : 
    '*
    '* Fanction   : GRAPH_BODYセル管理クラス
    '***********************************************************************
    ''' <summary>
    ''' データの種類(GRAPH制御用)
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enm_Graph
        ''' <summary>電力</summary>
        TYPE_POWER = 0
        ''' <summary>イベント</summary>
        TYPE_EVENT = 1
    End Enum
    ''' <summary>
    ''' 列(GRAPH_DATA)の項目位置定数
    ''' </summary>
    ''' <remarks>0～</remarks>
    Private Enum Enm_Column
        ''' <summary>年月日</summary>
        COL_DATE = 0
        ''' <summary>時刻</summary>
        COL_TIME
        ''' <summary>経過時間</summary>
        COL_ELAPSED_TIME
    End Enum
    ''' <summary>
    ''' Default page size. RefreshDisplay replaces it with the file's FileRec before loading.
    ''' </summary>
    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 1000
    Private Const CONST_FILE_DATA_STA_INIT As Integer = 0
    ''' <summary>
    ''' -1 marks that no cursor is placed. Fnc_DisplayCursor returns at once for it, but the
    ''' CursorPos setter keeps it only while no graph sets exist.
    ''' </summary>
    Private Const CONST_CURSOR_POSITION_INIT As Integer = -1
#End Region
#Region "プロパティ"
    ''' <summary>
    ''' Zero enables the cursor line and the mouse and click handlers. Any other value hides the
    ''' line and makes those handlers return at once.
    ''' </summary>
    Protected _RunMode As Integer
    ''' <summary>実行モード</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''<history>
    '''</history>
    ''' 
    Public Property RunMode() As Integer
        Get
            Return _RunMode
        End Get
        Set(ByVal value As Integer)
            _RunMode = value
            ' Changing the mode discards every registered file and graph set, so AddDataFile and
            ' AddGraphData must be called again after setting RunMode.
            ReDim Ary_DataFile(-1)
            ReDim Ary_GraphData(-1)
        End Set
    End Property
    ''' <summary>処理対象のデータファイル情報</summary>
    ''' <remarks>配列でもつことはないが一応</remarks>
    ''' 
    Protected Ary_DataFile() As Cls_CSALDATF = {}
    ''' <summary>処理対象のGRAPH_DATA</summary>
    ''' <remarks>配列でもつことはないが一応</remarks>
    ''' 
    Protected Ary_GraphData() As DataSet = {}
    ''' <summary>全てのイベントデータ</summary>
    ''' <remarks>Form_MainからセットされるDataSet</remarks>
    ''' 
    Public Ary_EventAllData() As DataSet = {}
    ''' <summary>データファイルによる追加</summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub AddDataFile(ByVal Arg_FileName As String)
        '
        Dim I_Cnt As Integer = Ary_DataFile.Length
        ' Grows the array by one. The first file lands at index 0, which AddGraphData and the
        ' display code read.
        ReDim Preserve Ary_DataFile(I_Cnt)
        Ary_DataFile(I_Cnt) = New Cls_CSALDATF
        Ary_DataFile(I_Cnt).FolderName = IO.Path.GetDirectoryName(Arg_FileName)
        Ary_DataFile(I_Cnt).FileName = Arg_FileName
        'GRAPH_DATA追加
        AddGraphData()
    End Sub
    ''' <summary>
    ''' Ary_DataFileに対応したGraphデータ枠を追加(DataTableの骨格を作成)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddGraphData()
        ' The new set's index decides its layout. Index 0 gets power columns and any later index
        ' is built as the event set.
        Dim I_Cnt As Integer = Ary_GraphData.Length
        ReDim Preserve Ary_GraphData(I_Cnt)
        Ary_GraphData(I_Cnt) = New DataSet
        Ary_GraphData(I_Cnt).Tables.Add(New DataTable("GRAPH_DATA"))
        Dim Ary_ColumnName() As String
        ' This branch needs Ary_DataFile(0) to exist already, so the first call must come through
        ' AddDataFile.
        If I_Cnt = Enm_Graph.TYPE_POWER Then
            '電力系
            Ary_ColumnName = Com6315.GetGraphDataNames(Ary_DataFile(0).FileName)
            ' Keeps only the Str_EventPower names that also appear in the file's column list, in
            ' Str_EventPower order. Names missing from the file get no column.
            For i As Integer = 0 To Com6315.Str_EventPower.Length - 1
                If Ary_ColumnName.Contains(Com6315.Str_EventPower(i)) = True Then
                    Ary_GraphData(0).Tables("GRAPH_DATA").Columns.Add(Com6315.Str_EventPower(i))
                End If
            Next
        Else
            ' The event layout takes every Str_Event name without checking the file.
            For i As Integer = 0 To Com6315.Str_Event.Length - 1
                Ary_GraphData(1).Tables("GRAPH_DATA").Columns.Add(Com6315.Str_Event(i))
            Next
        End If
    End Sub
    ''' <summary>Ary_DataFile, Ary_GraphDataの2つを書き換えることができる</summary>
    ''' <param name="Arg_Idx">Ary_DataFile, Ary_GraphData いずれもIDX数は2つなので対応している</param>
    ''' <param name="Arg_GraphData"></param>
    ''' <remarks></remarks>
    ''' 
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataTable)
        ' The new table must itself be named "GRAPH_DATA", since every later lookup goes by that
        ' name. A DataTable that already belongs to another DataSet cannot be added here.
        Ary_GraphData(Arg_Idx).Tables.Remove("GRAPH_DATA")
        Ary_GraphData(Arg_Idx).Tables.Add(Arg_GraphData)
    End Sub
    Protected _PageDataRecNum As Integer = CONST_PAGE_DATA_REC_INIT
    ''' <summary>1Pageで表示するデータ数</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' 
    Public Property PageDataRecNum() As Integer
        Get
            Return _PageDataRecNum
        End Get
        Set(ByVal value As Integer)
            _PageDataRecNum = value
        End Set
    End Property
    ''' <summary>ファイルのデータ取り出し開始位置</summary>
    Protected _FileDataRecSta As Integer = CONST_FILE_DATA_STA_INIT
    ''' <summary>ファイルのデータ取り出し開始位置</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' 
    Public Property FileDataRecSta() As Integer
        Get
            Return _FileDataRecSta
        End Get
        Set(ByVal value As Integer)
            _FileDataRecSta = value
        End Set
    End Property
    Private _CursorPos As Integer = CONST_CURSOR_POSITION_INIT
    ''' <summary>ｶｰｿﾙ位置</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' 
    Public Property CursorPos() As Integer
        Get
            Return _CursorPos
        End Get
        Set(ByVal value As Integer)
            ' With no graph sets the value is stored unclamped, which is the only way -1 survives.
            If Ary_GraphData.Length <= 0 Then
                _CursorPos = value
                Exit Property
            End If
            ' Cursor positions are 1-based row numbers within the page. For example, with a page
            ' of 1000, setting 0 gives 1 and setting 1200 gives 1000.
            If value < 1 Then
                value = 1
            ElseIf value > _PageDataRecNum Then
                value = _PageDataRecNum
            End If
            _CursorPos = value
        End Set
    End Property
    Private _CursorPosSave As Integer = 1
    ''' <summary>CursorPos保存用</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' 
    Public Property CursorPosSave() As Integer
        Get
            Return _CursorPosSave
        End Get
        Set(ByVal value As Integer)
            _CursorPosSave = value
        End Set
    End Property
#End Region
    ''' <summary>表示をリフレッシュする</summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub RefreshDisplay()
        ' Reset to the defaults first, so a failed status check below leaves the form with empty
        ' paging and no cursor.
        PageDataRecNum = CONST_PAGE_DATA_REC_INIT
        FileDataRecSta = CONST_FILE_DATA_STA_INIT
        CursorPos = CONST_CURSOR_POSITION_INIT
        Usc_GraphMain.DisplayGraphDataNum = 0        'グラフ表示数初期化
        If Ary_DataFile.Length > 0 AndAlso Ary_DataFile(0).Status = True Then
            ' The page size becomes the file's FileRec, so a single page is read from start 0.
            PageDataRecNum = Ary_DataFile(0).FileRec '最新メモリに変更
            For i As Integer = 0 To Ary_DataFile.Length - 1
                Ary_DataFile(i).RunMode = 0
                ' Every graph cell gets the display dictionary picked by the wiring type in the
                ' file header, keyed by file index i.
                For Each cnt In Usc_GraphMain.Flp_Body.Controls
                    'グラフ表示項目を制御
                    CType(cnt, Usc_EventGraphCell).SetDicGraphDisplay(i, CType(MdiParent, Mdi_FSEVMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(i).MeasureData.HeadInfo.WIRING(0)))
                Next
            Next
            Fnc_DisplayDataFromFile()
            Me.BringToFront()
            ' Only mode 0 shows the draggable line.
            If Me.RunMode = 0 Then
                Pic_LinePoint.Visible = True
            Else
                Pic_LinePoint.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the event table to match the power rows. Each power row gets a time window, and the
    ''' event rows falling in that window are summed per event column. The counts are then turned
    ''' into fixed plot levels.
    ''' </summary>
    Private Sub Fnc_DisplayDataFromFile()
        Dim Dtm_Ele_Start, Dtm_Ele_End As DateTime
        Dim Pat_Dr As DataRow
        '
        Dim stc As New Stopwatch
        stc.Start()
        '
        Fnc_GetDataPart(_FileDataRecSta, _PageDataRecNum)
        '
        Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows.Clear()
        Dim Ary_EleTime As TimeSpan
        ' The sample step Δ is taken from the first two rows, e.g. 10:00:00 and 10:01:00 give Δ =
        ' 60 s. The step is assumed uniform for the whole page.
        If Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows.Count > 1 Then
            Ary_EleTime = CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(1).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(1).Item(Enm_Column.COL_TIME).ToString, DateTime) - CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(0).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(0).Item(Enm_Column.COL_TIME).ToString, DateTime)
        ElseIf Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows.Count = 1 Then
            ' With only one row, a fixed date literal stands in for the second sample when forming
            ' Δ.
            Ary_EleTime = CType("1978/05/07 00:00:00", DateTime) - CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(0).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(0).Item(Enm_Column.COL_TIME).ToString, DateTime)
        Else
            Ary_EleTime = CType("1978/05/07 00:00:00", DateTime) - CType("2100/01/01 00:00:00", DateTime)
        End If
        '
        ' データ数分繰り返し
        For i As Integer = 0 To Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows.Count - 1
            '
            ' １行新規作成
            Pat_Dr = Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").NewRow()
            ' First row window is [t0 − Δ, t0). With Δ = 60 s and t0 = 10:00:00, events from
            ' 09:59:00 up to, but not including, 10:00:00 count for row 0.
            If i = 0 Then
                Dtm_Ele_Start = CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i).Item(Enm_Column.COL_TIME).ToString, DateTime)
                Dtm_Ele_Start = Dtm_Ele_Start.AddSeconds(-Ary_EleTime.TotalSeconds)
                Dtm_Ele_End = Dtm_Ele_Start.AddSeconds(Ary_EleTime.TotalSeconds)
            ElseIf i = Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows.Count - 1 Then
                ' The last row's window starts at the previous row's time and spans 2Δ, so events
                ' at or after the last sample still count.
                Dtm_Ele_Start = CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i - 1).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i - 1).Item(Enm_Column.COL_TIME).ToString, DateTime)
                Dtm_Ele_End = Dtm_Ele_Start.AddSeconds(Ary_EleTime.TotalSeconds * 2)
            Else
                ' Middle row i covers [t(i−1), t(i−1) + Δ), the interval just before its own
                ' sample. Windows are half-open, so no event is counted twice.
                Dtm_Ele_Start = CType(Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i - 1).Item(Enm_Column.COL_DATE).ToString + " " + Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i - 1).Item(Enm_Column.COL_TIME).ToString, DateTime)
                Dtm_Ele_End = Dtm_Ele_Start.AddSeconds(Ary_EleTime.TotalSeconds)
            End If
            '
            ' 現在データを検索する日付範囲イベントデータを抽出
            Dim Pat_Dr_ele = From SelectData In Ary_EventAllData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA")
                             Where CType(SelectData.Item(Enm_Column.COL_DATE).ToString + " " + SelectData.Item(Enm_Column.COL_TIME).ToString, DateTime) >= Dtm_Ele_Start _
                                 And CType(SelectData.Item(Enm_Column.COL_DATE).ToString + " " + SelectData.Item(Enm_Column.COL_TIME).ToString, DateTime) < Dtm_Ele_End
            '
            ' 日付項目設定
            Pat_Dr.Item(0) = Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i).Item(Enm_Column.COL_DATE)
            ' Columns 0 to 2 (date, time and elapsed time) are copied from the power row, so both
            ' tables line up row for row.
            Pat_Dr.Item(1) = Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i).Item(Enm_Column.COL_TIME)
            Pat_Dr.Item(2) = Ary_GraphData(Enm_Graph.TYPE_POWER).Tables("GRAPH_DATA").Rows(i).Item(Enm_Column.COL_ELAPSED_TIME)
            '
            ' 検索されたイベントデータがある場合、加算する
            If Pat_Dr_ele.Count > 0 Then
                ' The matches come from the event rows in Ary_EventAllData(0) whose date and time
                ' fall inside the window. The counts of every matching row are added together.
                For j As Integer = 0 To Pat_Dr_ele.Count() - 1
                    ' GraphのColumn項目数であるPat_Dr.ItemArray.Length分繰り返し(X点)
                    For k As Integer = 4 To Pat_Dr_ele(j).ItemArray.Length - 2 Step 2
                        ' イベントデータのインデックスを算出
                        Dim Idx1 As Integer = CInt(k - k / 2 + 1)
                        ' 集計を行う２件分のイベントデータの発生個数を取得（文字列）
                        Dim Ele_Graph_Value1 As String = Pat_Dr(Idx1).ToString()
                        ' Source counts sit at every second column from 4. Idx1 = k − k/2 + 1 maps
                        ' 4→3, 6→4 and 8→5, packing them into consecutive target columns. A cell
                        ' not yet set parses as 0 through TryParse, so the first event simply sets
                        ' the count.
                        Dim Ele_Graph_Value2 As String = Pat_Dr_ele(j).Item(k).ToString()
                        ' グラフ用変数
                        Dim Num_Graph_Value1 As Integer
                        Dim Num_Graph_Value2 As Integer
                        ' 文字列を数値に変換
                        Integer.TryParse(Ele_Graph_Value1, Num_Graph_Value1)
                        Integer.TryParse(Ele_Graph_Value2, Num_Graph_Value2)
                        '
                        ' 結果を1件分のイベントデータとし加算(１項目増えるのでIdx1)
                        Pat_Dr.Item(Idx1) = (Num_Graph_Value1 + Num_Graph_Value2)
                    Next
                Next
            Else
                '一致するデータがない場合
                For k As Integer = 3 To Pat_Dr.ItemArray.Length - 1
                    ' With no events in the window, every count column from 3 onward is set to 0
                    ' explicitly.
                    Pat_Dr.Item(k) = 0
                Next
            End If
            ' 結果を格納
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows.Add(Pat_Dr)
        Next
        ' Commits the rows built above.
        Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").AcceptChanges()
        'グラフ用に数値を修正
        For i As Integer = 0 To Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows.Count - 1
            ' Columns 3 to 7 are turned into fixed levels 5 down to 1 when their count is
            ' non-zero, and into "----" when it is zero. Each event column thus plots on its own
            ' horizontal line, and the raw counts are not kept.
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(3) = If(Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(3).ToString <> "0", "5", "----")
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(4) = If(Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(4).ToString <> "0", "4", "----")
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(5) = If(Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(5).ToString <> "0", "3", "----")
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(6) = If(Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(6).ToString <> "0", "2", "----")
            Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(7) = If(Ary_GraphData(Enm_Graph.TYPE_EVENT).Tables("GRAPH_DATA").Rows(i).Item(7).ToString <> "0", "1", "----")
        Next
        '
        ' 表示データ更新
        If Ary_GraphData.Length > 0 Then
            ' Passes both sets, power at 0 and events at 1, to the graph control before redrawing
            ' it.
            For i As Integer = 0 To Enm_Graph.TYPE_EVENT
                Usc_GraphMain.SetGraphData(i, Ary_GraphData(i))
            Next
            Usc_GraphMain.RefreshDisplay(True)
            '
            ' カーソルを再表示する
            CursorPos = CursorPos       'Property内参照
            Fnc_DisplayCursor(CursorPos)
        End If
        '
        stc.Stop()
        ' ステータスバー書き換え
        Sts_Msg.Text = Format(stc.Elapsed.TotalMilliseconds, "#,##0") + "ms/flame"

    End Sub

    ''' <summary>
    ''' Each file fills the GRAPH_DATA table at its own index with Arg_RecCnt records starting at
    ''' Arg_StaPos.
    ''' </summary>
    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)
        Dim J As Integer = Ary_DataFile.Length - 1
        For i As Integer = 0 To Ary_DataFile.Length - 1
            Ary_DataFile(i).GetDataPart(Arg_StaPos, Arg_RecCnt, Ary_GraphData(i).Tables("GRAPH_DATA"), True, 0)
        Next
        '3P3W3Aの場合、線間をそのまま相変にコピー
        Dim WorK_STR As String
        WorK_STR = "3P3W3A"
        ' Only the first file's first wiring entry is checked, and only set 0 is rewritten.
        If WorK_STR = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0) Then
            Dim Wk_Dr As DataRow
            For Each Wk_Dr In Ary_GraphData(0).Tables("GRAPH_DATA").Rows
                Wk_Dr.Item("AVG_V1[V]") = Wk_Dr.Item("AVG_VL1[V]")
                Wk_Dr.Item("AVG_V2[V]") = Wk_Dr.Item("AVG_VL2[V]")
                Wk_Dr.Item("AVG_V3[V]") = Wk_Dr.Item("AVG_VL3[V]")
            Next
        End If
    End Sub
    ''' <summary>カーソル表示</summary>
    ''' <param name="Arg_CursorPos">カーソル配置位置</param>
    ''' <remarks></remarks>
    ''' 
    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)
        ' Nothing is drawn while no cursor is placed.
        If Arg_CursorPos = CONST_CURSOR_POSITION_INIT Then Exit Sub
        If Ary_GraphData.Length > 0 Then
            ' Every graph cell gets the same 1-based cursor position.
            For Each cnt As Usc_EventGraphCell In Usc_GraphMain.Flp_Body.Controls
                cnt.CursorPos = Arg_CursorPos
            Next
            Dim Chart_DataGrid As Chart = Usc_GraphMain.Cht_GraphHead

            Try
                Dim convPoint As Point
                ' The axis value is turned into a chart pixel, then into screen coordinates, then
                ' into Usc_GraphMain client coordinates. The Y is reset to the line's own Top, so
                ' the line only moves sideways. Any failure leaves the line where it was.
                convPoint.X = CInt(Chart_DataGrid.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_CursorPos))
                convPoint.Y = 0
                Dim positionOnScreen As Point = Chart_DataGrid.PointToScreen(convPoint)
                Dim positionOnForm As Point = Usc_GraphMain.PointToClient(positionOnScreen)
                positionOnForm.X = positionOnForm.X
                positionOnForm.Y = Pic_LinePoint.Top
                Pic_LinePoint.Location = positionOnForm
            Catch ex As Exception
            End Try
            Chart_DataGrid = Nothing
            Try
                ' "DATE,TIME," splits into the column names DATE and TIME. The row index is the
                ' cursor minus 1, and the label is cleared if the row does not exist.
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1).Item("DATE,TIME,".Split(","c)(0)).ToString + " " + Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1).Item("DATE,TIME,".Split(","c)(1)).ToString
            Catch ex As Exception
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try
        End If
    End Sub
    ''' <summary>マウス用カーソル表示</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Pic_LinePoint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove

        ' Dragging works only while the left button is held.
        If Me.RunMode <> 0 Then Exit Sub 'FSEVMAINフォーム以外は抜ける
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Screen X limits of the chart's X axis minimum and maximum. The mouse X is clamped to
            ' them, so the cursor cannot leave the plotted range.
            Dim Pot_Limit1 As Drawing.Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Minimum)
            Dim Pot_Limit2 As Drawing.Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Maximum)
            Dim Pot As Drawing.Point = Windows.Forms.Cursor.Position
            Dim positionOnForm As Point
            '
            If Pot.X > Pot_Limit2.X Then
                positionOnForm = Usc_GraphMain.Cht_GraphHead.PointToClient(Pot_Limit2)
            ElseIf Pot.X < Pot_Limit1.X Then
                positionOnForm = Usc_GraphMain.Cht_GraphHead.PointToClient(Pot_Limit1)
            Else
                positionOnForm = Usc_GraphMain.Cht_GraphHead.PointToClient(Pot)
            End If
            '
            CursorPos = CInt(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.PixelPositionToValue(positionOnForm.X))
            Fnc_DisplayCursor(CursorPos)
            ' Passes the new cursor and page size to the parent's Pub_FSEVMAIN.
            CType(Me.MdiParent, Mdi_FSEVMAIN).Pub_FSEVMAIN.MoveDisplay(CursorPos, _PageDataRecNum)
        End If
    End Sub
    Private Sub Usc_GraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) Handles Usc_GraphMain.ExEventChartClick
        If Me.RunMode <> 0 Then Exit Sub 'FSEVMAINフォーム以外は抜ける
        ' The clicked X value goes through the same clamp and redraw as a drag, then is forwarded
        ' to the parent.
        CursorPos = Arg_PosX
        Fnc_DisplayCursor(CursorPos)
        CType(Me.MdiParent, Mdi_FSEVMAIN).Pub_FSEVMAIN.MoveDisplay(CursorPos, _PageDataRecNum)
    End Sub
    ''' <summary>ChartのClient座標系をScreen座標系に変換</summary>
    ''' <param name="Arg_ClientPos"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Drawing.Point
        Dim convPoint As Point
        Dim Chart_DataGrid As Chart = Usc_GraphMain.Cht_GraphHead
        convPoint.X = CInt(Chart_DataGrid.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos))
        convPoint.Y = 0
        Dim positionOnScreen As Point = Chart_DataGrid.PointToScreen(convPoint)
        Chart_DataGrid = Nothing
        Return positionOnScreen
    End Function

    Private Sub Frm_FSFSEVMAIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The graph control is put into mode 3 and set to fill the form before any data arrives.
        Usc_GraphMain.RunMode = 3
        Usc_GraphMain.Dock = DockStyle.Fill
    End Sub

    Private Sub Frm_FSFSEVMAIN_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Stretches the cursor line down to the status bar and never lets the height go negative.
        Pic_LinePoint.Height = Math.Max(ClientSize.Height - Pic_LinePoint.Location.Y - Sts_Main.Height, 0)
    End Sub

    Private Sub Usc_GraphMain_Resize(sender As Object, e As EventArgs) Handles Usc_GraphMain.Resize
        ' Lets pending layout finish so the chart's pixel positions are current before the cursor
        ' line is placed again.
        Application.DoEvents()
        Fnc_DisplayCursor(CursorPos)
    End Sub

End Class
