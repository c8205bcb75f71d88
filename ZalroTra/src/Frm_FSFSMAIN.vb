' Shows measurement data files as graphs on an MDI child form and moves a vertical cursor line
' across them. Callers add files with AddDataFile, which keeps the file list and the graph data
' list in step by index, and then call RefreshDisplay. RefreshDisplay loads one page per file into
' those graph tables, adds up the numeric cells of all files into a combined table, and hands
' every table to the graph control. In RunMode 0, dragging the line or clicking the chart moves
' the cursor, and the new position is passed to the MDI parent's MoveDisplay.
Imports System.Windows.Forms.DataVisualization.Charting

Imports ZalroTra.CyteVik.Mod_MCALUTIL
Public Class Frm_FSFSMAIN

    Protected _RunMode As Integer
    Public Property RunMode() As Integer
        Get
            RunMode = _RunMode
        End Get
        Set(ByVal Value As Integer)
            ' Setting RunMode empties both data arrays, so it must be set before files are added
            ' or the files are lost.
            _RunMode = Value

            'データ格納変数初期化
            ReDim Ary_DataFile(-1)
            ReDim Ary_GraphData(-1)

        End Set
    End Property

    Public Ary_DataFile(-1) As Cls_CSALDATF 'データファイル
    Protected Ary_GraphData(-1) As DataSet 'グラフデータ

    ''' <summary>
    ''' Grows the array by one slot through ReDim Preserve, so a length of 2 becomes indexes 0 to 2
    ''' with the new file at 2. It then adds the matching graph DataSet so both arrays stay the same
    ''' length.
    ''' </summary>
    Public Sub AddDataFile(ByVal Arg_FileName As String)

        Dim IntDataNum As Integer
        IntDataNum = Ary_DataFile.Length
        ReDim Preserve Ary_DataFile(IntDataNum)
        Ary_DataFile(IntDataNum) = New Cls_CSALDATF

        Ary_DataFile(IntDataNum).FolderName = System.IO.Path.GetDirectoryName(Arg_FileName)
        Ary_DataFile(IntDataNum).FileName = Arg_FileName

        AddGraphData()

    End Sub

    ''' <summary>
    ''' Each call adds one empty DataSet holding a GRAPH_DATA table, with its columns named from
    ''' Com6315.GraphDataName.
    ''' </summary>
    Public Sub AddGraphData()
        Dim IntDataNum As Integer

        IntDataNum = Ary_GraphData.Length
        ReDim Preserve Ary_GraphData(IntDataNum)
        Ary_GraphData(IntDataNum) = New DataSet

        Ary_GraphData(IntDataNum).Tables.Add(New DataTable("GRAPH_DATA"))

        '列追加
        For Each Str_ColName As String In Com6315.GraphDataName
            Ary_GraphData(IntDataNum).Tables("GRAPH_DATA").Columns.Add(Str_ColName)
        Next

    End Sub

    ''' <summary>
    ''' Swaps the GRAPH_DATA table at Arg_Idx for the given one. Later lookups use the name
    ''' GRAPH_DATA, so the new table must carry that name. DataTables.Add throws if the table
    ''' already belongs to another DataSet.
    ''' </summary>
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataTable)

        '既存データテーブル及び保存されているデータを削除
        Ary_GraphData(Arg_Idx).Tables.Remove("GRAPH_DATA")

        '対象インデックスにデータテーブルを新設定
        Ary_GraphData(Arg_Idx).Tables.Add(Arg_GraphData)

    End Sub

    '//---------------------------------------------------
    '// Argument Property
    '//---------------------------------------------------
    '//---------------------------------------------------

    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 1000 'ページ内のデータ数（デフォルト）
    Protected _PageDataRecNum As Integer = CONST_PAGE_DATA_REC_INIT 'ページ内のデータ数
    Public Property PageDataRecNum() As Integer
        Get
            PageDataRecNum = _PageDataRecNum
        End Get
        Set(ByVal Value As Integer)
            _PageDataRecNum = Value
        End Set
    End Property

    Private Const CONST_FILE_DATA_STA_INIT As Integer = 0 'ファイル内のデータ位置（デフォルト）
    Protected _FileDataRecSta As Integer = 0 'ファイル内のデータ位置
    Public Property FileDataRecSta() As Integer
        Get
            FileDataRecSta = _FileDataRecSta
        End Get
        Set(ByVal Value As Integer)
            _FileDataRecSta = Value
        End Set
    End Property


    Private Const CONST_CURSOR_POSITION_INIT As Integer = -1 'カーソルポジション

    Private _CursorPos As Integer = CONST_CURSOR_POSITION_INIT 'カーソルポジション
    Public Property CursorPos() As Integer
        Get
            CursorPos = _CursorPos
        End Get
        Set(ByVal Value As Integer)
            ' With no graph data the raw value is stored unchanged, even -1. Otherwise the cursor
            ' is clamped to 1..PageDataRecNum: with 1000 records, 1500 becomes 1000 and -1 becomes
            ' 1.
            If Ary_GraphData.Length <= 0 Then
                _CursorPos = Value
                Exit Property
            End If
            If Value < 1 Then
                Value = 1
            ElseIf Value > _PageDataRecNum Then
                Value = _PageDataRecNum
            End If
            _CursorPos = Value
        End Set
    End Property


    Private _CursorPosSave As Integer = 1 'カーソルポジション:[Ctrl]+[F8]
    Public Property CursorPosSave() As Integer
        Get
            CursorPosSave = _CursorPosSave
        End Get
        Set(ByVal Value As Integer)
            _CursorPosSave = Value
        End Set
    End Property

    '//---------------------------------------------------
    '// Form Event
    '//---------------------------------------------------
    '//---------------------------------------------------
    Private Sub Frm_FSFSMAIN_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Frm_FSFSMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needs at least one data file, because Ary_DataFile(0) is read below. Only the first
        ' space-separated token of INTERVAL is checked.
        Dim Ary_GraphDataItem(-1) As String

        Usc_GraphMain.RunMode = Usc_Graph.Enm_DisplayMode.MonitorR
        Usc_GraphMain.Dock = DockStyle.Fill

        ' add datatable
        Prv_GraphDataSum = New DataSet

        Prv_GraphDataSum.Tables.Add(New DataTable("GRAPH_DATA"))

        '列追加
        Dim Struct_MemFileHeadInfo As Frm_FSDMMAIN.Struct_MeasureData = Ary_DataFile(0).MeasureData
        Dim Ary_Interval() As String = Struct_MemFileHeadInfo.HeadInfo.INTERVAL.Split(" ")

        If RunMode = 1 OrElse RunMode = 2 Then
            '１秒固定の場合
            Ary_Interval(0) = "1"
        End If

        ' An interval of "1" (forced for RunMode 1 and 2) gives 12 columns without the MAX/MIN
        ' items, and any other interval gives 18. Fnc_GetDataPart later replaces this DataSet with
        ' a copy of the first file's data.
        If Ary_Interval(0) = "1" Then
            'インターバル１秒の時
            Ary_GraphDataItem = "DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(",")
        Else
            Ary_GraphDataItem = "DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(",")
        End If


        'renew when interval appointment changed
        For Each Str_Name As String In Ary_GraphDataItem
            Prv_GraphDataSum.Tables("GRAPH_DATA").Columns.Add(Str_Name)
        Next

    End Sub

    '//---------------------------------------------------
    '// Original Function
    '//---------------------------------------------------
    '//---------------------------------------------------
    Public Sub RefreshDisplay()
        Dim I As Integer
        Dim Usc_GraphCell As CyteVik.Usc_GraphCell
        ' グラフデータ初期化

        PageDataRecNum = CONST_PAGE_DATA_REC_INIT '//グラフ１ページあたりのデータ数
        FileDataRecSta = CONST_FILE_DATA_STA_INIT
        CursorPos = CONST_CURSOR_POSITION_INIT

        Usc_GraphMain.DisplayGraphDataNum = 0 'グラフ表示データ数

        If Ary_DataFile.Length > 0 Then
            If (Ary_DataFile(0).Status = True) Then '//ファイルが正しくオープンできている場合
                ' The page size becomes the first file's record count, so the whole of that file
                ' is shown as one page starting at record 0.
                PageDataRecNum = Ary_DataFile(0).FileRec
                For I = 0 To Ary_DataFile.Length - 1
                    Ary_DataFile(I).RunMode = 0

                    For Each Usc_GraphCell1 As System.Windows.Forms.Control In Usc_GraphMain.Flp_Body.Controls
                        Usc_GraphCell = Usc_GraphCell1

                        Dim Struct_MemFileHeadInfo As Frm_FSDMMAIN.Struct_MeasureData = Ary_DataFile(I).MeasureData
                        ' Each graph cell gets, for file index I, the dictionary the MDI parent's
                        ' wiring settings return for that file's first WIRING entry. This requires
                        ' MdiParent to be Mdi_FSVWMAIN, or CType throws.
                        Usc_GraphCell.SetDicGraphDisplay(I, (CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni).GetDictionary(Struct_MemFileHeadInfo.HeadInfo.WIRING(0)))
                    Next

                Next

                Call Fnc_DisplayDataFromFile()

                Me.BringToFront()

                '-----20181214-----------------------------------------------START
                If RunMode = 0 Then
                    ' The line marker shows only in RunMode 0, matching the mouse handlers, which
                    ' ignore every other mode.
                    Pic_LinePoint.Visible = True
                Else
                    Pic_LinePoint.Visible = False
                End If
                '-----20181214-----------------------------------------------E N D


            End If

        End If

    End Sub

    Private Sub Fnc_DisplayDataFromFile()
        Dim StpWch As New Stopwatch()
        StpWch.Start()

        'データとりこみ-- 
        Call Fnc_GetDataPart(_FileDataRecSta, _PageDataRecNum) '//ファイルから必要な位置のみ取得

        If Ary_GraphData.Length > 0 Then
            Dim I As Integer

            'add to FlowLayoutPanel
            'and set data for graph display.
            For I = 0 To Ary_GraphData.Length - 1
                ' File I's DataSet goes to graph slot I. When there are two or more files, the
                ' combined table takes the next slot, Ary_GraphData.Length.
                Usc_GraphMain.SetGraphData(I, Ary_GraphData(I))
            Next
            If Ary_GraphData.Length > 1 Then
                Usc_GraphMain.SetGraphData(Ary_GraphData.Length, Prv_GraphDataSum)
            End If

            '//グラフ表示用にＰＣＫＷ、ＢＡＨシェルにデータ登録 (Usc_GraphMain.RefreshDisplayの為）
            Usc_GraphMain.RefreshDisplay(Ary_DataFile(0).MeasureData.HeadInfo.VOLT_RANGE, _
                                        Ary_DataFile(0).MeasureData.HeadInfo.CURRENT_RANGE, _
                                        Ary_DataFile(0).MeasureData.HeadInfo.SENSOR_TYPE, _
                                        Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, True)

            'Display cursor
            CursorPos = CursorPos
            Call Fnc_DisplayCursor(CursorPos)

        End If

        StpWch.Stop()
        ' Shows the load and draw time with thousands separators, for example 1234.6 becomes
        ' "1,235ms/flame".
        Sts_Msg.Text = Format(StpWch.Elapsed.TotalMilliseconds, "#,##0") & "ms/flame"

    End Sub

    Private Prv_GraphDataSum As DataSet
    ''' <summary>
    ''' Reads the same record range from every file into its own GRAPH_DATA table. With two or more
    ''' files it then builds Prv_GraphDataSum as their cell-by-cell sum.
    ''' </summary>
    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)

        Dim I As Integer
        Dim J As Integer
        Dim X As Integer

        Dim SumDblVal As Double
        Dim CalcDblVal As Double
        Dim IsNumSum As Boolean
        Dim IsNumCalc As Boolean

        Dim CalcStrVal As String
        Dim SumStrVal As String

        'データ読込-------------------------------------------------------
        For I = 0 To Ary_DataFile.Length - 1
            '※デフォルトのArguments:Time位置0,データ位置No 有効
            Ary_DataFile(I).GetDataPart(Arg_StaPos, Arg_RecCnt, Ary_GraphData(I).Tables("GRAPH_DATA"), True, 0)

        Next

        If I <= 1 Then
            Exit Sub
        End If

        ' The first three columns are never added, so they keep the first file's values from the
        ' copy below.
        Dim StartCol As Integer = 3
        Dim EndCol As Integer = Ary_GraphData(0).Tables("GRAPH_DATA").Columns.Count - 1

        Dim StartRow As Integer
        Dim EndRow As Integer = Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count - 1
        Dim ArrY As Integer


        Prv_GraphDataSum.Tables("GRAPH_DATA").Rows.Clear()
        ' The combined table starts as a full copy of file 0, with structure and data, and every
        ' other file is added onto it.
        Prv_GraphDataSum = Ary_GraphData(0).Copy()

        For J = 1 To I - 1
            StartRow = Ary_GraphData(J).Tables("GRAPH_DATA").Rows.Count - 1


            ' Only rows that exist in both file 0 and file J are added. Rows past file J's end
            ' keep their current totals.
            For ArrY = 0 To EndRow
                'row direction
                If ArrY > StartRow Then Exit For

                For X = StartCol To EndCol
                    'col direction end with ColCount
                    CalcStrVal = Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(ArrY).Item(X).ToString
                    IsNumSum = Utl_TryParseDouble(CalcStrVal, SumDblVal)

                    SumStrVal = Ary_GraphData(J).Tables("GRAPH_DATA").Rows(ArrY).Item(X).ToString
                    IsNumCalc = Utl_TryParseDouble(SumStrVal, CalcDblVal)

                    ' Two numbers are added ("1.5" and "2" give "3.5"). If only one is numeric, it
                    ' is kept ("1.5" and "" give "1.5"). If neither is numeric, the cell is left
                    ' unchanged.
                    If IsNumSum And IsNumCalc Then
                        Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(ArrY).Item(X) = (SumDblVal + CalcDblVal).ToString
                    ElseIf IsNumSum And (IsNumCalc = 0) Then
                        Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(ArrY).Item(X) = SumDblVal.ToString
                    ElseIf (IsNumSum = 0) And IsNumCalc Then
                        Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(ArrY).Item(X) = CalcDblVal.ToString
                    End If

                Next X
            Next ArrY
        Next J


    End Sub

    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)

        ' -1 means no cursor is set, so nothing is drawn.
        If Arg_CursorPos = CONST_CURSOR_POSITION_INIT Then Exit Sub

        If (Ary_GraphData.Length > 0) Then '//データ読込が終了している場合

            For Each Usc_GraphCell1 As System.Windows.Forms.Control In Usc_GraphMain.Flp_Body.Controls
                Dim Usc_GraphCell1_ As CyteVik.Usc_GraphCell
                Usc_GraphCell1_ = Usc_GraphCell1

                Usc_GraphCell1_.CursorPos = Arg_CursorPos

            Next

            '//現在時間テキスト更新、ラインポイント位置更新

            With Usc_GraphMain.Cht_GraphHead

                '//棒グラフ座標からクライアント座標を求める

                Dim ScreenPos As Point
                Dim ClientPos As Point

                Try
                    ' The cursor's X-axis value is turned into a chart pixel, then into screen
                    ' coordinates, then into Usc_GraphMain client coordinates. The marker's Top is
                    ' kept, so only its X moves. Any failure leaves the line where it was.
                    ClientPos.X = .ChartAreas(0).AxisX.ValueToPixelPosition((Arg_CursorPos))
                    ClientPos.Y = 0
                    ScreenPos = .PointToScreen(ClientPos)
                    ClientPos = Usc_GraphMain.PointToClient(ScreenPos)

                    ClientPos.X = ClientPos.X
                    ClientPos.Y = Pic_LinePoint.Top

                    'ラインポイント位置変更 ※横幅：３ピクセル
                    Pic_LinePoint.Location = ClientPos
                Catch Ex As Exception
                End Try

            End With

            Try
                '//時間テキストを更新
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CChar(","))(0)).ToString & " " & Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CChar(","))(1)).ToString
            Catch ex As Exception
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try


        End If

    End Sub

    '//---------------------------------------------------

    Private Sub Pic_LinePoint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove
        If RunMode = 0 Then
            '普通の表示の時だけマウスを検知する
        Else
            Exit Sub
        End If

        ' Only a left-button drag moves the cursor. The pointer's screen X is held between the
        ' pixels of the axis Minimum and Maximum.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim FromPoint As Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Minimum)
            Dim ToPoint As Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Maximum)
            Dim PointeePos As Point = System.Windows.Forms.Cursor.Position
            Dim Point As Point

            If PointeePos.X > (ToPoint.X) Then
                Point = Usc_GraphMain.Cht_GraphHead.PointToClient(ToPoint)
            ElseIf PointeePos.X < (FromPoint.X) Then
                Point = Usc_GraphMain.Cht_GraphHead.PointToClient(FromPoint)
            Else
                Point = Usc_GraphMain.Cht_GraphHead.PointToClient(PointeePos)
            End If

            ' CInt rounds the axis value to the nearest record, and the CursorPos setter then
            ' clamps it to 1..PageDataRecNum.
            CursorPos = CInt(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.PixelPositionToValue(Point.X))

            Fnc_DisplayCursor(CursorPos)

            '//測定データの更新
            CType(MdiParent, Mdi_FSVWMAIN).Pub_FSVWMAIN.MoveDisplay(CursorPos, _PageDataRecNum)
        End If


    End Sub


    Private Sub Usc_GraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) Handles Usc_GraphMain.ExEventChartClick
        If RunMode = 0 Then

        Else
            Exit Sub
        End If


        ' The value from the chart event becomes the cursor directly, and it is clamped by the
        ' same setter.
        CursorPos = Arg_PosX

        '//PicもしくはChartをマウスクリックされた場合、（Chart内のラインをクリックされた場合を含む）
        Call Fnc_DisplayCursor(CursorPos)

        '//測定データの更新
        CType(MdiParent, Mdi_FSVWMAIN).Pub_FSVWMAIN.MoveDisplay(CursorPos, _PageDataRecNum)

    End Sub

    ''' <summary>
    ''' Takes an X-axis value, despite its name, and returns the screen point of that value at the
    ''' chart's top edge (Y = 0).
    ''' </summary>
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Point
        With Usc_GraphMain.Cht_GraphHead
            'ＸＹ座標からスクリーン座標に変換／ここから
            Dim ClientPos As Point
            ClientPos.X = .ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos)
            ClientPos.Y = 0
            Fnc_ClientPosToScreenPoint = .PointToScreen(ClientPos)
            'ＸＹ座標からスクリーン座標に変換／ここまで
        End With

    End Function

    Private Sub Frm_FSFSMAIN_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        '//ラインポイントの高さはステータスバーを考慮しマウスの追跡可能範囲とする
        Pic_LinePoint.Height = Math.Max(Me.ClientSize.Height - Pic_LinePoint.Location.Y - Sts_Main.Height, 0)

    End Sub

    Private Sub Usc_GraphMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usc_GraphMain.Resize
        ' DoEvents runs queued messages, such as layout, before the cursor line is placed again
        ' with the chart's new pixel mapping.
        Application.DoEvents() : Call Fnc_DisplayCursor(CursorPos)
    End Sub

End Class
