' Displays graphs of one or more measurement data files in a hosted harmonic-graph control and
' lets the user move a vertical cursor line across them. Callers set RunMode, which empties the
' file list and the dataset. They then call AddDataFile once per file, so that file index i and
' table index i in the single shared DataSet line up, and finally call RefreshDisplay.
' RefreshDisplay resets paging and cursor state, reads every file into its table through
' Fnc_GetDataPart, pushes the tables to the graph control and places the cursor. In single mode,
' dragging the line marker or clicking the chart updates CursorPos, redraws the cursor and reports
' the position to the parent MDI window.
Option Explicit On

Imports System.Math
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Frm_FSFSHMMAIN

    '-------------------------------------------------------------------------------
    '   定数宣言
    '-------------------------------------------------------------------------------
    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 1000

    ''' <summary>
    ''' Start record offset that RefreshDisplay restores; it is passed to each file's GetDataPart as
    ''' the read start.
    ''' </summary>
    Private Const CONST_FILE_DATA_STA_INIT As Integer = 0

    ''' <summary>
    ''' -1 means no cursor: Fnc_DisplayCursor exits early on it, and the CursorPos setter lifts it
    ''' to 1 once graph data exists.
    ''' </summary>
    Private Const CONST_CURSOR_POSITION_INIT As Integer = -1

    ''' <summary>
    ''' Number of leading columns left out of the per-field width when Fnc_GetDataPart computes a
    ''' record size.
    ''' </summary>
    Private Const CONST_HEAD_DATA As Integer = 6

    ''' <summary>
    ''' Record size = 64 + (column count - 6) * 14 + 2; for example, 18 columns give 64 + 12*14 + 2
    ''' = 234.
    ''' </summary>
    Private Const CONST_HEADER_LEN As Integer = 64
    '   f:FORMAT_LEN その他データのフォーマット
    Private Const CONST_FORMAT_LEN As Integer = 14
    '   ENTER文字
    Private Const CONST_ENTER_LEN As Integer = 2

    '-------------------------------------------------------------------------------
    '   変数宣言
    '-------------------------------------------------------------------------------
    '   RunMode
    '       0: シングル
    '       1: マルチ
    Protected _RunMode As Integer

    '   表示データファイル個数
    Protected Ary_DataFile() As Cls_CSALDATF = New Cls_CSALDATF() {}

    '   グラフ表示データセット配列
    '   注)高調波のデータセットを借用
    Protected Ary_GraphData() As DataSet = New DataSet() {}

    '   1ページ当たり表示データ数
    Protected _PageDataRecNum As Integer = CONST_PAGE_DATA_REC_INIT
    '   ファイル内取得開始位置
    Protected _FileDataRecSta As Integer = CONST_FILE_DATA_STA_INIT

    '   ----- 現在のカーソル位置
    Private _CursorPos As Integer = CONST_CURSOR_POSITION_INIT
    '   ----- 一時的に保存しているカーソル位置
    Private _CursorPosSave As Integer = 1

    '------------------------------------------------------------------------------------------------------
    '   RunMode 
    '------------------------------------------------------------------------------------------------------
    '   シングル(0)、マルチ(1)
    Public Property RunMode() As Integer
        Get
            Return _RunMode
        End Get
        Set(ByVal value As Integer)
            ' Setting the mode discards every added file and the dataset, so files must be added
            ' again after it is set.
            _RunMode = value

            '   データファイル配列初期化
            ReDim Ary_DataFile(-1)
            'データセットの初期化
            ReDim Ary_GraphData(-1)

        End Set
    End Property


    '------------------------------------------------------------------------------------------------------
    '   データファイルの追加
    '       Arg_FileName    ： 
    '------------------------------------------------------------------------------------------------------
    Public Sub AddDataFile(ByVal Arg_FileName As String, ByVal Arg_TableName As String)
        Dim Wk_Cnt As Integer
        ' The array grows by one so the new file sits at the old Length; its folder name is taken
        ' from the full path.
        Wk_Cnt = Ary_DataFile.Length
        '   
        ReDim Preserve Ary_DataFile(Wk_Cnt)
        Ary_DataFile(Wk_Cnt) = New Cls_CSALDATF
        Ary_DataFile(Wk_Cnt).FolderName = IO.Path.GetDirectoryName(Arg_FileName)
        Ary_DataFile(Wk_Cnt).FileName = Arg_FileName

        ' The matching table is created only after the file is stored, because AddGraphData takes
        ' its column names from the last entry in Ary_DataFile.
        AddGraphData(Arg_TableName)

    End Sub
    Public Sub AddGraphData(ByVal Arg_TableName As String)
        Dim Wk_Cnt As Integer
        Dim WK_F_Name As String

        Wk_Cnt = Ary_GraphData.Length
        ' Only one DataSet is ever created here (index 0); each later call adds another table to
        ' it, so table order follows file order.
        If Wk_Cnt = 0 Then
            '   
            ReDim Preserve Ary_GraphData(Wk_Cnt)
            'データセット生成
            Ary_GraphData(Wk_Cnt) = New DataSet
        End If
        'テーブル生成
        Ary_GraphData(0).Tables.Add(New DataTable(Arg_TableName))

        ' Column names come from the file via Com6315.GetGraphDataNames and empty names are
        ' skipped; a name already in the table makes Columns.Add throw, and calling this before
        ' any AddDataFile indexes position -1.
        For Each WK_F_Name In Com6315.GetGraphDataNames(Ary_DataFile(Ary_DataFile.Length - 1).FileName)
            'レコード名
            If Not String.IsNullOrEmpty(WK_F_Name) Then
                'カラム生成
                '１カラム目のName は KEY
                Ary_GraphData(0).Tables(Arg_TableName).Columns.Add(WK_F_Name)
            End If
        Next
    End Sub

    '------------------------------------------------------------------------------------------------------
    '   グラフデータ配列セット
    '       Arg_Idx         ： 配列位置
    '       Arg_GraphData   ： 
    '   注) 高調波のデータセットを借用
    '------------------------------------------------------------------------------------------------------
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataTable)
        ' Replaces the table named GRAPH_DATA in the DataSet at Arg_Idx; Remove throws if no such
        ' table exists. Fnc_DisplayCursor reads the cursor's date and time from a table with this
        ' name in DataSet 0.
        Ary_GraphData(Arg_Idx).Tables.Remove("GRAPH_DATA")
        Ary_GraphData(Arg_Idx).Tables.Add(Arg_GraphData)

    End Sub

    '------------------------------------------------------------------------------------------------------
    '   Ary_DataFileに入っているデータをもとにデータを表示する
    '   データ格納元ファイルオブジェクトへのアクセスは行わない
    '------------------------------------------------------------------------------------------------------
    Public Sub RefreshDisplay()

        ' Paging and cursor values are reset first, so even when no usable file is present the
        ' form is left with no cursor and the default page size.
        Dim Wk_Cnt As Integer

        '   1ページ表示データ数
        PageDataRecNum = CONST_PAGE_DATA_REC_INIT
        '   ファイル内取得開始位置
        FileDataRecSta = CONST_FILE_DATA_STA_INIT
        '   カーソル表示位置
        CursorPos = CONST_CURSOR_POSITION_INIT
        '   グラフ表示中データ数
        Usc_HarmonicGraphMain.DisplayGraphDataNum = 0

        If Ary_DataFile.Length > 0 Then
            ' Only the first file's Status gates the whole refresh, and that file's FileRec
            ' becomes the page size that bounds CursorPos.
            If Ary_DataFile(0).Status = True Then
                '   格納されているファイルの総レコード数
                PageDataRecNum = Ary_DataFile(0).FileRec

                '   グラフ情報設定
                For Wk_Cnt = 0 To Ary_DataFile.Length - 1

                    ' Each file's own RunMode is forced to 0, whatever this form's RunMode is.
                    Ary_DataFile(Wk_Cnt).RunMode = 0

                    '   結線図情報・プロパティ(名称、カーソルパターン)設定
                    For Each WK_Usc As Control In Usc_HarmonicGraphMain.Flp_Body.Controls
                        ' For file index Wk_Cnt, each graph cell receives the dictionary that the
                        ' parent MDI window's ViewWiringIni returns for that file's first WIRING
                        ' entry; any control in Flp_Body that is not a Usc_GraphCell makes
                        ' DirectCast throw.
                        DirectCast(WK_Usc, CyteVik.Usc_GraphCell).SetDicGraphDisplay(Wk_Cnt, ((DirectCast(MdiParent, Mdi_FSHMMAIN)).ViewWiringIni.GetDictionary(Ary_DataFile(Wk_Cnt).MeasureData.HeadInfo.WIRING(0))))
                    Next


                Next

                '   データをファイルから取得し、グラフ表示
                Call Fnc_DisplayDataFromFile()

                '   アクティブにする
                Me.BringToFront()

                ' The draggable line marker is shown only in single mode; the mouse and click
                ' handlers also ignore input in multi mode.
                If RunMode = 0 Then
                    '   マウスでカーソルを動かすポインタを表示するか決定
                    '   0: シングル，1：マルチ
                    Pic_LinePoint.Visible = True
                Else
                    Pic_LinePoint.Visible = False
                End If


            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------
    '   データをファイルから取得し、グラフ表示
    '------------------------------------------------------------------------------------------------------
    Private Sub Fnc_DisplayDataFromFile()

        '   時間計測
        Dim sw As New System.Diagnostics.Stopwatch()
        ' The measured time covers both loading and drawing, and it is shown in the status bar as
        ' milliseconds per frame.
        sw.Start()

        '   DBからデータを取得し、データ配列に格納する

        '   初期の取得位置:FileDataStaPos, 取得レコード数:Frm_FSGPHSIMP.PageDataRecNum
        Call Fnc_GetDataPart(_FileDataRecSta, _PageDataRecNum)

        ' With no DataSet nothing is drawn and no cursor is placed, but the timing is still
        ' reported.
        If Ary_GraphData.Length > 0 Then

            '   取得したデータをグラフ表示
            For Wk_Cnt As Integer = 0 To Ary_GraphData.Length - 1
                '   データ部の更新
                Usc_HarmonicGraphMain.SetGraphData(Wk_Cnt, Ary_GraphData(Wk_Cnt))
            Next
            
            '   グラフの再表示
            '   表示データ間隔を求めるため、先頭サンプリング間隔を設定（先頭のデータファイルより）
            '   警報域情報も設定
            Usc_HarmonicGraphMain.RefreshDisplay(Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, _
            DirectCast(MdiParent, Mdi_FSHMMAIN).Pub_FSHMMAIN.Ary_Threshold_V, _
            DirectCast(MdiParent, Mdi_FSHMMAIN).Pub_FSHMMAIN.Ary_Threshold_A, True)

            ' This self-assignment re-runs the CursorPos setter against the newly loaded page
            ' size. After RefreshDisplay's reset, -1 becomes 1, so the cursor starts on the first
            ' record, and a position past the last record is pulled down to it.
            CursorPos = CursorPos

            Call Fnc_DisplayCursor(CursorPos)

        End If

        sw.Stop()
        ' For example, 1234.6 ms is shown as "1,235ms/flame".
        Sts_Msg.Text = Format(sw.Elapsed.TotalMilliseconds, "#,##0") & "ms/flame"

    End Sub

    '------------------------------------------------------------------------------------------------------
    '   データの部分を取得し、Dataset に格納
    '       Arg_StaPos  : 取得レコード開始位置
    '       Arg_RecCnt  : 取得レコード数
    '------------------------------------------------------------------------------------------------------
    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)
        Dim Wk_Arry() As String = {}
        Dim Wk_Ary_Length As Integer
        Dim WK_TableCnt As Integer


        Wk_Ary_Length = Ary_DataFile.Length - 1
        '   レコード長の計算
        Dim WK_Headder As String = "2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00"
        Wk_Arry = WK_Headder.Split(CType(",", Char))
        '   データ先頭は時間
        For WK_TableCnt = 0 To Wk_Ary_Length
            ' The record size is derived from each table's column count, so table WK_TableCnt must
            ' belong to file WK_TableCnt, which is the order AddDataFile sets up.
            Ary_DataFile(WK_TableCnt).RecSize = CONST_HEADER_LEN + ((Ary_GraphData(0).Tables(WK_TableCnt).Columns.Count - CONST_HEAD_DATA) * CONST_FORMAT_LEN) + CONST_ENTER_LEN
            ' The caller's record count is replaced with -1 before each read, so only Arg_StaPos
            ' from the caller reaches GetDataPart.
            Arg_RecCnt = -1
            '   データセットよりデータを取得し、データセットへ追加処理
            Ary_DataFile(WK_TableCnt).GetDataPart(Arg_StaPos, Arg_RecCnt, Ary_GraphData(0).Tables(WK_TableCnt), True, 0)
        Next

        '   総データ数の取得
        PageDataRecNum = Ary_DataFile(0).FileRec

    End Sub


    '------------------------------------------------------------------------------------------------------
    '   カーソル表示
    '       Arg_CursorPos   :カーソル位置
    '------------------------------------------------------------------------------------------------------
    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)
        Dim Poi_Screen As Point
        Dim WK_GraphCell As CyteVik.Usc_GraphCell

        Dim Chr_Head As Chart
        Dim Lbl_FileDateTimeTop As Label

        If Arg_CursorPos = CONST_CURSOR_POSITION_INIT Then Exit Sub

        If Ary_GraphData.Length > 0 Then
            ' Every control in Flp_Body is treated as a Usc_GraphCell, and each one draws its own
            ' cursor at the same record position.
            For Each WK_GraphCell In Usc_HarmonicGraphMain.Flp_Body.Controls
                'カーソル設定
                WK_GraphCell.CursorPos = Arg_CursorPos
            Next

            '横軸位置算出
            Chr_Head = Usc_HarmonicGraphMain.Cht_GraphHead
            ' Any exception during the pixel conversion is ignored, and the marker then stays
            ' where it was.
            Try
                ' The record position becomes a pixel on the header chart's X axis and is then
                ' taken through screen coordinates into the graph control's client space; only X
                ' is used, and the marker keeps its own Top.
                Poi_Screen.X = Chr_Head.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_CursorPos)
                Poi_Screen.Y = 0
                Poi_Screen = Chr_Head.PointToScreen(Poi_Screen)
                Poi_Screen = Usc_HarmonicGraphMain.PointToClient(Poi_Screen)
                Poi_Screen.X = Poi_Screen.X
                Poi_Screen.Y = Pic_LinePoint.Top
                Pic_LinePoint.Location = Poi_Screen
            Catch ex As Exception

            End Try
            Chr_Head = Nothing

            Try
                Lbl_FileDateTimeTop = Usc_HarmonicGraphMain.Lbl_FileDateTimeTop

                ' CursorPos is 1-based and rows are 0-based, so record 1 reads row 0; the label
                ' shows the DATE value, a space, then the TIME value from GRAPH_DATA.
                Lbl_FileDateTimeTop.Text = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CType(",", Char))(0)).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CType(",", Char))(1)).ToString
            Catch ex As Exception
                ' A missing GRAPH_DATA table or a row out of range blanks the label instead of
                ' failing.
                Usc_HarmonicGraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------
    '   カーソルライン移動
    '------------------------------------------------------------------------------------------------------
    Private Sub Pic_LinePoint_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove
        Dim Cus_ScreenPos2 As Point
        Dim Cus_MaxScreenPos2 As Point
        Dim Cus_MinScreenPos2 As Point
        Dim Chr_Head As Chart

        '   シングルの場合
        If RunMode <> 0 Then Exit Sub
        ' Only a drag with the left button held moves the cursor; multi mode has already been
        ' rejected above.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then   '   左クリック時のみ有効
            '   カーソル枠外時制御
            Chr_Head = Usc_HarmonicGraphMain.Cht_GraphHead
            ' Mouse X is clamped between the screen X of the axis minimum and maximum, so dragging
            ' past either end pins the cursor to the first or last plotted value.
            Cus_MinScreenPos2 = Fnc_ClientPosToScreenPoint(Chr_Head.ChartAreas(0).AxisX.Minimum)
            Cus_MaxScreenPos2 = Fnc_ClientPosToScreenPoint(Chr_Head.ChartAreas(0).AxisX.Maximum)
            Cus_ScreenPos2 = Cursor.Position
            If Cus_ScreenPos2.X > Cus_MaxScreenPos2.X Then
                Cus_ScreenPos2 = Chr_Head.PointToClient(Cus_MaxScreenPos2)
            ElseIf Cus_ScreenPos2.X < Cus_MinScreenPos2.X Then
                Cus_ScreenPos2 = Chr_Head.PointToClient(Cus_MinScreenPos2)
            Else
                Cus_ScreenPos2 = Chr_Head.PointToClient(Cus_ScreenPos2)
            End If

            ' The pixel is turned back into an axis value. Assigning the Double to the Integer
            ' property rounds it, and the setter then clamps it to 1..PageDataRecNum; for example,
            ' 0.4 becomes 0 and then 1.
            CursorPos = Chr_Head.ChartAreas(0).AxisX.PixelPositionToValue(Cus_ScreenPos2.X)

            '   カーソル表示
            Call Fnc_DisplayCursor(CursorPos)

            '   ダウンロードデータ時間位置表示
            '   無視する

            '   カーソル制御
            '   Style： カーソル制御（Csr_Queue_Move）（Ctrl_FSHMMAIN）
            '   引数
            '       カーソル位置    ： CursorPos
            '       データ総数      ： FileDataTotalNum
            DirectCast(MdiParent, Mdi_FSHMMAIN).Pub_FSHMMAIN.MoveDisplay(CursorPos, _PageDataRecNum)

        End If

    End Sub

    ''' <summary>
    ''' Same flow as a drag, except the record position comes from the graph control's click event
    ''' and is bounded only by the CursorPos setter; the parent is then given the new position and
    ''' the page size.
    ''' </summary>
    Private Sub Usc_HarmonicGraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) Handles Usc_HarmonicGraphMain.ExEventChartClick

        '   シングルの場合
        If RunMode <> 0 Then Exit Sub

        'クリック位置を現在のカーソル位置とする
        CursorPos = Arg_PosX

        '   カーソル表示
        Call Fnc_DisplayCursor(CursorPos)

        '   ダウンロードデータ時間位置表示
        '   無視する

        '   カーソル制御
        '   Style： カーソル制御（Csr_Queue_Move）（Ctrl_FSHMMAIN）
        '   引数
        '       カーソル位置    ： CursorPos
        '       データ総数      ： FileDataTotalNum
        DirectCast(MdiParent, Mdi_FSHMMAIN).Pub_FSHMMAIN.MoveDisplay(CursorPos, _PageDataRecNum)


    End Sub
    '------------------------------------------------------------------------------------------------------
    '   ClinetPointからScreenPointに変換する
    '       Arg_ClientPos   :ClientPos
    '       Ret_ScreenPoint :ScreenPoint
    '------------------------------------------------------------------------------------------------------
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Point
        ' Despite the argument name, the input is an X-axis value, and the result is the screen
        ' point of that value at the top edge (Y = 0) of the header chart.
        Dim Poi_Client As Point
        Dim Poi_Screen As Point
        Dim Chr_Head As Chart

        Chr_Head = Usc_HarmonicGraphMain.Cht_GraphHead
        Poi_Client.X = Chr_Head.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos)
        Poi_Client.Y = 0
        Poi_Screen = Chr_Head.PointToScreen(Poi_Client)
        Chr_Head = Nothing

        Fnc_ClientPosToScreenPoint = Poi_Screen
    End Function


    '------------------------------------------------------------------------------------------------------
    '   コントロールサイズを変更
    '------------------------------------------------------------------------------------------------------
    Private Sub Frm_FSFSHMMAIN_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Stretches the line marker from its top down to the status bar and never below zero; for
        ' example, client height 600, top 40 and status bar 22 give 538.
        Pic_LinePoint.Height = Math.Max(Me.ClientSize.Height - Pic_LinePoint.Location.Y - Sts_Main.Height, 0)
    End Sub


    Private Sub Frm_FSFSHMMAIN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The graph control is switched to full-scale mode (PRINT_PREVIEW) at load, overriding the designer's NORMAL,
        ' independent of this form's RunMode.
        Usc_HarmonicGraphMain.RunMode = Usc_HarmonicGraph.FUNCTION_MODE.PRINT_PREVIEW
        ' Filling the form keeps the graph control sized with the window, which raises its Resize
        ' handler below.
        Usc_HarmonicGraphMain.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

    Private Sub Frm_FSFSHMMAIN_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Usc_HarmonicGraphMain_Resize(sender As Object, e As System.EventArgs) Handles Usc_HarmonicGraphMain.Resize

        '   グラフ上でリサイズタイミング
        Application.DoEvents()
        ' DoEvents first lets pending window messages run, so the axis reflects the new size
        ' before the cursor pixel is recomputed.
        Call Fnc_DisplayCursor(CursorPos)
    End Sub

    ''' <summary>
    ''' The highest record the cursor may reach; it is set from the first file's FileRec during a
    ''' refresh and passed to the parent as the data total.
    ''' </summary>
    Public Property PageDataRecNum() As Integer
        Get
            PageDataRecNum = _PageDataRecNum
        End Get
        Set(ByVal value As Integer)
            _PageDataRecNum = value
        End Set
    End Property

    ''' <summary>
    ''' Read start passed to every file's GetDataPart; RefreshDisplay always resets it to 0.
    ''' </summary>
    Public Property FileDataRecSta() As Integer
        Get
            FileDataRecSta = _FileDataRecSta
        End Get
        Set(ByVal value As Integer)
            _FileDataRecSta = value
        End Set
    End Property

    Public Property CursorPos() As Integer
        Get
            CursorPos = _CursorPos
        End Get
        Set(ByVal Value As Integer)
            ' Without graph data, any value, including -1, is stored as given; otherwise it is
            ' clamped to 1..PageDataRecNum, so with 500 records 0 becomes 1 and 620 becomes 500.
            If Ary_GraphData.Length <= 0 Then
                '   表示データ無しの場合は処理終了（エラーとしない）
                _CursorPos = Value
            Else
                If Value < 1 Then
                    Value = 1
                ElseIf Value > _PageDataRecNum Then
                    Value = _PageDataRecNum
                End If
                _CursorPos = Value
            End If
        End Set
    End Property
    '------------------------------------------------------------------------------------------------------
    '   CursorPosSaveプロパティ
    '       Arg_CursorPos:一時記憶するカーソル位置
    '------------------------------------------------------------------------------------------------------
    Public Property CursorPosSave() As Integer
        Get
            ' Plain storage with no clamping, unlike CursorPos; it starts at 1.
            Return _CursorPosSave
        End Get
        Set(ByVal Value As Integer)
            _CursorPosSave = Value
        End Set
    End Property
End Class
