' Manages Y-axis scaling and labels, image capture, CSV export and clipped binary reads for a main
' graph and two event graph cells, one for values and one for waveforms. Cell events are routed to
' shared helpers. A Y zoom reset picks the stored bounds for that cell and axis, passes them to
' Fnc_SetScaleY to set Minimum and Maximum, mirrors them about zero for the wave cell, and then
' has Fnc_DisplayScaleY rebuild the labels from the resulting scale view. The handlers share class
' fields such as RunMode, CursorPos, Int_Culling, the Int_Y* bounds and the Dbl_Keep* bounds.
Imports System.Data.OleDb
Imports CyteVik

Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    '*********************************************************************************
    '	Class:			Frm_FSEVMAIN
    ' 
    '	Description:	波形表示/イベント表示メインフォーム
    '	Parameter
    '		In:			なし
    '		Out:		なし
    '		Return:		なし
    ' 
    '*********************************************************************************

#Region "変数"

    '===================================================================================
    ' コントロール
    '===================================================================================

    '===================================================================================
    ' クラス変数
    '===================================================================================
#Region "Point Property"

    ''' <summary>
    ''' 走行モード設定プロパティ
    ''' 0 - オンライン　イベント
    ''' 1 - オフライン　ファイル
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RunMode() As Integer
    ''' <summary>
    ''' カーソルの位置設定プロパティ
    ''' </summary>
    ''' <remarks></remarks>

#End Region

    '===================================================================================
    ' メンバー変数
    '===================================================================================

    ' 電力　縦軸最小・最大値

#End Region

#Region "型"

    ''' <summary>
    ''' Because the DataSet is passed ByRef, a method matching this signature can replace the
    ''' caller's DataSet instance as well as change its contents.
    ''' </summary>
    Public Delegate Sub DrawChartDelegate(ByRef DS_DataSet As DataSet)

    Private Enum Enm_Column As Integer
        COL_DATE = 0
        COL_TIME = 1
        COL_ELAPSED_TIME = 2
    End Enum

    ''' <summary>
    ''' Cell indices into a Dgv_EventType row. EventDate and EventTime are read from the selected
    ''' row to build default CSV file names.
    ''' </summary>
    Private Enum Enm_EventListCol As Integer
        EventDate = 0
        EventTime = 1
        EventType = 2
        EventStatus = 3
        EventValue = 4
        EventIndex = 5
    End Enum

    ''' <summary>
    ''' Index into Ary_DataFile. Both CSV branches read the TYPE_EVENT entry.
    ''' </summary>
    Private Enum Enm_Graph As Integer
        TYPE_POWER = 0
        TYPE_EVENT = 1
    End Enum

    Private Enum Enm_Legend As Integer
        TRANSIENT = 0
        INTRUPT = 1
        DIP = 2
        SWELL = 3
        INRUSH = 4
    End Enum

    ''' <summary>
    ''' Second index of a legend entry: slot 0 holds the enable flag and slot 1 holds the value.
    ''' </summary>
    Private Enum Enm_LegendData As Integer
        DATA_ENA = 0
        DATA_VAL = 1
    End Enum

    ''' <summary>
    ''' Each category sits at twice its Enm_Legend index, with its enable slot right after it. For
    ''' example, DIP is legend 2, so its value is at 4 and DIP_ENA is at 5.
    ''' </summary>
    Private Enum Enm_Quqlity As Integer
        TRANSIENT = 0
        TRANSIENT_ENA = 1
        INTRUPT = 2
        INTRUPT_ENA = 3
        DIP = 4
        DIP_ENA = 5
        SWELL = 6
        SWELL_ENA = 7
        INRUSH = 8
        INRUSH_ENA = 9
    End Enum

#End Region

#Region "Procedure"

#Region "CommonSubRoutine"
    ''' <summary>Y軸のスケール設定
    ''' </summary>
    ''' <param name="Arg_AxisY">対象Y軸</param>
    ''' <param name="Arg_Max">最大値</param>
    ''' <param name="Arg_Min">最小値</param>
    ''' <remarks></remarks>
    Private Sub Fnc_SetScaleY(ByRef Arg_AxisY As System.Windows.Forms.DataVisualization.Charting.Axis, ByVal Arg_Max As Double, ByVal Arg_Min As Double)
        ' Widens the data range by 5%, rounds the bounds and step to a precision that fits the
        ' span, adds one step of margin on each side, and keeps all-positive data off negative
        ' values (and all-negative data off positive values). For example, Max 100 and Min 50 pad
        ' to 105 and 47.5. The span is 57.5, so the step is 5.75, which rounds to 6. The axis
        ' becomes 41.5 to 111.
        Dim dblLength As Double                         'スケール表示幅
        Dim dblView As Double                           '有効データ幅
        Dim dblHi As Double
        Dim dblLow As Double
        Dim dblInterval As Double

        ' The padding scales each value's own magnitude, not the span, so negative inputs move the
        ' other way. For example, Min -10 becomes -9.5. With Max -10 and Min -10.2, the result is
        ' -10.5 and -9.69, so Max ends up below Min. The branches below handle that case.
        Arg_Max += Arg_Max * 0.05
        Arg_Min -= Arg_Min * 0.05

        ' The padded pair can be equal, for example when both inputs are zero. The axis then keeps
        ' its current Minimum and Maximum.
        If Arg_Max = Arg_Min Then
            GoTo EndLine
        End If

        'スケールの再設定前の表示幅と新しいデータの表示幅を求める
        dblView = Math.Abs(Arg_AxisY.Maximum - Arg_AxisY.Minimum)
        dblLength = Math.Abs(Arg_Max - Arg_Min)

        ' The step is a tenth of the padded span. Each band rounds the bounds two digits finer
        ' than the step and never lets the step fall below that band's unit. For example, a span
        ' of 0.5 gives a raw step of 0.05, and the Max call lifts it to at least 0.1.
        dblInterval = dblLength / 10
        If dblLength > 1 Then
            Arg_Max = Math.Round(Arg_Max, 2)
            Arg_Min = Math.Round(Arg_Min, 2)
            dblInterval = Math.Max(Math.Round(dblInterval, 0), 1)
        ElseIf dblLength > 0.1 Then
            Arg_Max = Math.Round(Arg_Max, 3)
            Arg_Min = Math.Round(Arg_Min, 3)
            dblInterval = Math.Max(Math.Round(dblInterval, 1), 0.1)
        ElseIf dblLength > 0.01 Then
            Arg_Max = Math.Round(Arg_Max, 4)
            Arg_Min = Math.Round(Arg_Min, 4)
            dblInterval = Math.Max(Math.Round(dblInterval, 2), 0.01)
        ElseIf dblLength > 0.001 Then
            Arg_Max = Math.Round(Arg_Max, 5)
            Arg_Min = Math.Round(Arg_Min, 5)
            dblInterval = Math.Max(Math.Round(dblInterval, 3), 0.001)
        Else
            Arg_Max = Math.Round(Arg_Max, 6)
            Arg_Min = Math.Round(Arg_Min, 6)
            dblInterval = Math.Max(Math.Round(dblInterval, 4), 0.0001)
        End If

        ' The first branch covers padding that swapped the order. The last branch covers bounds
        ' that rounding made equal. In every case the axis extends one step beyond the outer
        ' value.
        If Arg_Max < Arg_Min Then
            dblLow = Arg_Max - dblInterval
            dblHi = Arg_Min + dblInterval
        ElseIf Arg_Max > Arg_Min Then
            dblLow = Arg_Min - dblInterval
            dblHi = Arg_Max + dblInterval
        Else
            If Arg_Max >= 0 And Arg_Min >= 0 Then
                dblLow = Arg_Max - dblInterval
                dblHi = Arg_Min + dblInterval
            ElseIf Arg_Max <= 0 And Arg_Min <= 0 Then
                dblLow = Arg_Min - dblInterval
                dblHi = Arg_Max + dblInterval
            End If
        End If
        ' Data of one sign never shows the other sign. For example, Max 5 and Min 0.2 pad to 5.25
        ' and 0.19. The step rounds to 1, so the low bound is -0.81, which is raised to 0.
        If Arg_Max >= 0 And Arg_Min >= 0 Then
            If dblLow < 0 Then dblLow = 0
        ElseIf Arg_Max <= 0 And Arg_Min <= 0 Then
            If dblHi > 0 Then dblHi = 0
        End If

        ' Bounds are written only after all branches are done. The early exit above skips this,
        ' which leaves the axis as it was.
        Arg_AxisY.Minimum = dblLow
        Arg_AxisY.Maximum = dblHi

EndLine:
    End Sub

    ''' <summary>Y軸表示スケール設定
    ''' </summary>
    ''' <param name="Arg_AxisY">対象Y軸</param>
    ''' <param name="Arg_Unit">単位</param>
    ''' <remarks></remarks>
    Private Sub Fnc_DisplayScaleY(ByRef Arg_AxisY As System.Windows.Forms.DataVisualization.Charting.Axis, ByVal Arg_Unit As String)
        ' Builds custom labels from the current scale view rather than from Minimum and Maximum,
        ' so after a zoom the labels describe only the visible part. Numeric precision comes from
        ' the visible span scaled by AutoUnitValue. Each label text is AutoUnitFormat's output
        ' plus a space and the unit.
        Dim dblMaxSize As Double
        Dim dblMinSize As Double
        Dim dblDisMaxSize As Double
        Dim dblDisMinSize As Double
        Dim dblInterval As Double
        Dim dblDispRange As Double
        Dim dblViewWidth As Double
        Dim dblScale As Double
        Dim strUnit As String
        Dim lngCts As Integer
        With Arg_AxisY
            ' NaN here means the view bounds are not yet known. The method leaves the interval,
            ' scroll sizes and labels untouched in that case.
            If Double.IsNaN(.ScaleView.ViewMaximum) = True Or Double.IsNaN(.ScaleView.ViewMinimum) = True Then
                Exit Sub
            End If
            '(1)スクロールなしの最大最小値を求める
            dblMaxSize = .ScaleView.ViewMaximum
            dblMinSize = .ScaleView.ViewMinimum
            dblDispRange = Math.Abs(dblMaxSize - dblMinSize)

            '(2)1スクロールの幅を求める
            dblInterval = dblDispRange / 20
            .Interval = dblInterval
            With .ScaleView
                .SmallScrollSize = dblInterval
                .SmallScrollMinSize = dblInterval
            End With

            If dblDispRange > 0 Then
                '(3)表示幅を求める
                If Double.IsNaN(.ScaleView.Size) = True Then
                    dblViewWidth = dblDispRange
                Else
                    dblViewWidth = .ScaleView.Size
                End If

                '(5)カスタムキャプション描画
                dblInterval = dblDispRange / 4
                ' The grid is four steps. For example, a view from -20 to 20 gets an interval of
                ' 10.
                .Interval = dblInterval

                'キャプション初期化
                .CustomLabels.Clear()

                dblDisMinSize = .ScaleView.ViewMinimum
                dblDisMaxSize = .ScaleView.ViewMaximum

                ' One tenth of the scaled visible span chooses the number format. For example, a
                ' scaled span of 50 gives 5, which selects N2. A span of 5 gives 0.5, which
                ' selects N3. A span of 0 falls back to N3.
                dblScale = Math.Abs(AutoUnitValue(dblDisMaxSize - dblDisMinSize)) / 10

                If dblScale = 0 Then
                    strUnit = "N3"
                ElseIf dblScale > 1 Then
                    strUnit = "N2"
                ElseIf dblScale > 0.1 Then
                    strUnit = "N3"
                ElseIf dblScale > 0.01 Then
                    strUnit = "N4"
                ElseIf dblScale > 0.001 Then
                    strUnit = "N5"
                ElseIf dblScale > 0.0001 Then
                    strUnit = "N6"
                Else
                    strUnit = "N7"
                End If

                dblMinSize = dblDisMinSize
                ' Six labels are placed at the view minimum and then in quarter steps. The fifth
                ' lands on the maximum, and the sixth is clamped to the maximum. For a view from
                ' -20 to 20 this gives -20, -10, 0, 10, 20 and 20.
                For lngCts = 0 To 5
                    'カスタムキャプションを設定
                    .CustomLabels.Add(dblMinSize - dblViewWidth, dblMinSize + dblViewWidth, _
                                      AutoUnitFormat(dblMinSize, strUnit) & " " & Arg_Unit)
                    dblMinSize = dblMinSize + dblInterval
                    If dblMinSize > dblDisMaxSize Then dblMinSize = dblDisMaxSize
                Next
                ' A view that crosses zero always gets a label at 0. Depending on where the
                ' quarter steps fall, this can match one of the step labels.
                If dblDisMinSize < 0 And 0 < dblDisMaxSize Then
                    dblMinSize = 0
                    'カスタムキャプションを設定
                    .CustomLabels.Add(dblMinSize - dblViewWidth, dblMinSize + dblViewWidth, _
                                      AutoUnitFormat(dblMinSize, strUnit) & " " & Arg_Unit)
                End If
            End If
        End With
    End Sub

    ''' <summary>クライアントX座標からDeskTop座標に変換する
    ''' </summary>
    ''' <param name="Arg_ClientPos">クライアント座標</param>
    ''' <returns>DeskTop座標</returns>
    ''' <remarks></remarks>
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Point
        ' Arg_ClientPos is an X-axis data value, not a pixel. It becomes a pixel in
        ' Cht_GraphHead's client area at the top edge (Y = 0), then a screen point. The pixel
        ' Double is converted to an Integer by VB's implicit conversion.
        Dim PointClient As Point
        Dim PointScreen As Point
        With Usc_GraphMain.Cht_GraphHead
            PointClient.X = .ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos)
            PointClient.Y = 0
            PointScreen = .PointToScreen(PointClient)
        End With

        Return PointScreen
    End Function

    ''' <summary>現在表示されているイベントの画像を作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Fnc_MakeGraphImage() As Bitmap
        ' Stacks a capture of the header panel and then each visible graph cell, ordered by Top,
        ' into one bitmap as wide as Usc_GraphMain. The cursor buttons and the cell buttons are
        ' hidden while they are drawn. The returned bitmap belongs to the caller, who must dispose
        ' it.
        Dim Img_Map As Bitmap
        Dim Img_Body As Bitmap
        Dim Int_Row As Integer
        Dim Int_Body As Integer
        Dim Int_Point As Integer
        Dim Int_Sum As Integer
        Dim Int_Top As Integer
        Dim MyG As Graphics
        Dim Srt_Control As New SortedList(Of Integer, Control)

        Int_Point = 0
        Int_Row = 0
        Int_Body = 0

        ' Every child of Flp_Body must be a Usc_EventGraphCell, or the cast fails. Visible cells
        ' must have distinct Top values, because SortedList.Add throws on a duplicate key.
        For Each Usc_Item As Usc_EventGraphCell In Usc_GraphMain.Flp_Body.Controls
            If Usc_Item.Visible = True Then
                '一番上にあるグラフのTopポジションを求める
                Int_Top = Usc_Item.Top
                'すべてのグラフの高さの合計を求める
                Int_Sum += Usc_Item.Height
                'グラフのTopをキーとしてSortedListにAddする
                Srt_Control.Add(Int_Top, Usc_Item)
            End If
        Next
        'すべてのグラフの高さの合計＋ヘッダーの高さが画像の高さとなる
        Int_Sum += Usc_GraphMain.Pnl_Head.Height
        '高さが分かったのでBitmapをグラフの数分作成する（縦に表示されるイメージ）
        Img_Map = New Bitmap(Usc_GraphMain.Width, Int_Sum)
        'Bitmapを書き込むためのクラスを作成しBitmapと同じ大きさのクリアされた画像とする
        MyG = Graphics.FromImage(Img_Map)
        ' The image may be wider than the panels drawn into it. Anything not covered stays white.
        MyG.Clear(Color.White)

        Int_Point = 0
        '表示しようとしているGraphのスクロールバーとカーソルのボタンをインビジブルにしてBMPをキャプチャする
        Usc_GraphMain.Btn_CursorForward.Visible = False
        Usc_GraphMain.Btn_CursorBack.Visible = False
        ' The header is drawn into a temporary bitmap, copied in at the top, and disposed.
        ' Int_Point then moves down by the header height, so the cells start below it.
        Img_Body = New Bitmap(Usc_GraphMain.Pnl_Head.Width, Usc_GraphMain.Pnl_Head.Height)
        Usc_GraphMain.Pnl_Head.DrawToBitmap(Img_Body, New Rectangle(0, 0, Img_Body.Width, Img_Body.Height))
        MyG.DrawImage(Img_Body, 0, Int_Point, Img_Body.Width, Img_Body.Height)
        Img_Body.Dispose()
        Int_Point += Usc_GraphMain.Pnl_Head.Height

        '再生モードならばスクロールバーとカーソルのボタンは再度表示にする
        If RunMode = 0 Then
            ' The buttons come back only in RunMode 0. In any other mode they stay hidden after
            ' the capture.
            Usc_GraphMain.Btn_CursorForward.Visible = True
            Usc_GraphMain.Btn_CursorBack.Visible = True
        End If

        ' Int_Sum is reused here as a running child index.
        Int_Sum = 0

        'Sorted順にSortedListから取り出しグラフをキャプチャする
        For Each Keys As KeyValuePair(Of Integer, Control) In Srt_Control
            'Zオーダーを設定
            Usc_GraphMain.Flp_Body.Controls.SetChildIndex(Keys.Value, Int_Sum)
            ' Each cell gets child index 0, 1, 2 and so on in ascending Top order. This makes
            ' Flp_Body's control order follow the order of the image.
            With Keys.Value
                Dim Cl_Item As Usc_EventGraphCell
                Dim Img_Map2 As Bitmap
                Cl_Item = CType(Keys.Value, Usc_EventGraphCell)
                '表示の時だけグラフボタン削除
                Cl_Item.VisibleButtons = False
                'Keysで取得したUSC_EventGraphCellをキャプチャしビットマップ化する
                Img_Map2 = New Bitmap(Keys.Value.Width, Keys.Value.Height)
                ' The capture happens while the cell's buttons are hidden. The buttons are shown
                ' again right after the copy.
                Keys.Value.DrawToBitmap(Img_Map2, New Rectangle(0, 0, Img_Map2.Width, Img_Map2.Height))
                MyG.DrawImage(Img_Map2, 0, Int_Point, Img_Map2.Width, Img_Map2.Height)
                Img_Map2.Dispose()
                '次のグラフの開始ポジションまで移動
                Int_Point += Keys.Value.Height
                Cl_Item.VisibleButtons = True
            End With
            Int_Sum += 1
        Next

        ' Only the Graphics is released. Img_Map goes back to the caller undisposed.
        MyG.Dispose()

        Return Img_Map
    End Function

    ''' <summary>SortedListからキーが一致するデータを取り出し指定値を返す（無ければ指定されたエラー値を返す）
    ''' </summary>
    ''' <param name="Arg_Dic">SortedList</param>
    ''' <param name="Arg_Key">キー値</param>
    ''' <param name="Arg_Def">エラー値</param>
    ''' <returns>データ</returns>
    ''' <remarks></remarks>
    Private Function DicValue(ByRef Arg_Dic As Dictionary(Of String, String), ByVal Arg_Key As String, ByVal Arg_Def As String) As String
        ' Matching is by substring, not equality: the first key in enumeration order that contains
        ' Arg_Key wins. For example, Arg_Key "Max" would match a key "Voltage Max". Dictionary
        ' enumeration order is not defined, so when several keys match, which one wins is not
        ' fixed. Any exception, including a Nothing dictionary, returns Arg_Def.
        Dim result As String = String.Empty
        Dim key As String = String.Empty
        Try
            result = Arg_Def
            For Each key In Arg_Dic.Keys
                If key.IndexOf(Arg_Key) >= 0 Then
                    result = Arg_Dic.Item(key)
                    Exit For
                End If
            Next
        Catch ex As Exception
            result = Arg_Def
        End Try

        Return result
    End Function

    ''' <summary>指定されたファイルをバイナリ読み込みする
    ''' </summary>
    ''' <returns>読み込んだバイト配列</returns>
    ''' <remarks></remarks>
    Private Function Fnc_BinaryRead(ByVal Arg_FileStream As IO.FileStream, ByVal Arg_StartAddress As Long, ByVal Arg_Length As Integer) As Byte()
        ' Returns up to Arg_Length bytes from Arg_StartAddress, cut off at the end of the file.
        ' For example, with a 100-byte file, start 90 and length 20 read 10 bytes. A start past
        ' the last byte returns an empty array.
        Dim Rt_Data As New List(Of Byte)
        Dim Int_Length As Integer
        Dim fbr As IO.BinaryReader
        '総バイト数
        If Arg_StartAddress > Arg_FileStream.Length - 1 Then
            '先頭よりも後ろを読もうとした場合
            Return Rt_Data.ToArray
        End If
        If Arg_StartAddress + Arg_Length > Arg_FileStream.Length Then
            Int_Length = CInt(Arg_FileStream.Length - Arg_StartAddress)
        Else
            Int_Length = Arg_Length
        End If

        ' The BinaryReader is never disposed, so the caller's stream stays open. Its position is
        ' left just after the bytes read.
        fbr = New IO.BinaryReader(Arg_FileStream)
        With Arg_FileStream
            'シーク
            .Seek(Arg_StartAddress, IO.SeekOrigin.Begin)
            '読み込み
            Rt_Data.AddRange(fbr.ReadBytes(Int_Length))
        End With
        Return Rt_Data.ToArray
    End Function
#End Region

#Region "EventHandler"

#Region "Graph Event"

    Private Sub Usc_EventGraphCell_Wave_ExEventDrowSelectData(ByVal Arg_StartPos As Integer, ByVal Arg_EndPos As Integer) Handles Usc_EventGraphCell_Wave.ExEventDrowSelectData
        ' Passes the selected range straight to DrowChart, with no reordering and no culling
        ' conversion.
        Me.DrowChart(Arg_StartPos, Arg_EndPos)
    End Sub

    Private Sub Usc_EventGraphCell_Wave_ExEventX_Zooming(ByVal Arg_StartPos As Integer, ByVal Arg_EndPos As Integer, _
                                                         ByVal Arg_SelectMinSize As Integer, ByRef Arg_SelectWidth As Integer) _
                                                                 Handles Usc_EventGraphCell_Wave.ExEventX_Zooming
        ' Sorts the two positions into order and takes one of two paths. With the X scrollbar
        ' visible, the positions are zoomed as they are, after a minimum-width check. Otherwise
        ' the X axis is rebuilt from the sample count, and the positions are scaled by the culling
        ' factor. Both paths save the Y bounds, zoom and redraw. Arg_SelectWidth is returned ByRef
        ' to the caller.
        Dim Int_End As Integer
        Dim Int_Start As Integer
        With Usc_EventGraphCell_Wave.Cht_Graph
            If Arg_StartPos <= Arg_EndPos Then
                Int_Start = Arg_StartPos
                Int_End = Arg_EndPos
            Else
                Int_End = Arg_StartPos
                Int_Start = Arg_EndPos
            End If

            If .ChartAreas(0).AxisX.ScrollBar.IsVisible Then
                Arg_SelectWidth = Math.Abs(Int_Start - Int_End)

                ' A selection narrower than the minimum reports the current view width back
                ' through Arg_SelectWidth. It returns without zooming or redrawing.
                If Arg_SelectWidth < Arg_SelectMinSize Then
                    Arg_SelectWidth = CInt(.ChartAreas(0).AxisX.ScaleView.ViewMaximum - .ChartAreas(0).AxisX.ScaleView.ViewMinimum)
                    Exit Sub
                End If

                If Int_Start > Int_End Then
                    '入れ替え
                    Int_Start = Arg_EndPos
                    Int_End = Arg_StartPos
                End If
            Else
                ' Clicking exactly at the axis maximum would give an empty range. Moving the start
                ' back one gives a range one position wide.
                If Int_Start = Int_End AndAlso Int_Start = .ChartAreas(0).AxisX.Maximum Then
                    '表示範囲が決まっているのでその範囲を超えない範囲でミリポジションを決定する
                    Int_Start = Int_Start - 1
                    Arg_StartPos = Arg_StartPos - 1
                End If

                .ChartAreas(0).AxisX.Minimum = 1
                ' The axis length is the number of columns in the first data row minus the header
                ' columns. For example, 1010 columns with a 10-column header gives 1000. At least
                ' one row is required.
                .ChartAreas(0).AxisX.Maximum = Me.Dts_WaveData.Tables(0).Rows(0).ItemArray.Count - Str_BinaryHeader.Length
                ' The culling setting defaults to "0", which gives (0+2)/2 = 1. Math.Round uses
                ' banker's rounding, so a setting of 3 gives 2.5, which rounds to 2, while 5 gives
                ' 3.5, which rounds to 4. The positions then become (pos-1) times the factor,
                ' floored at 1. With a factor of 2, 1 to 50 becomes 1 to 98.
                Int_Culling = Math.Round((CInt(Com6315.Env.GetValue("Setting", "Culling", "0")) + 2) / 2)
                Int_Start = (Int_Start - 1) * Int_Culling
                Int_End = (Int_End - 1) * Int_Culling
                If Int_Start < 1 Then
                    Int_Start = 1
                End If

                Arg_SelectWidth = Math.Abs(Int_Start - Int_End)
            End If

            ' The current Y bounds are stored in class fields before the zoom, rounded to integers
            ' by CInt.
            Int_Y1Max = CInt(.ChartAreas(0).AxisY.Maximum)
            Int_Y1Min = CInt(.ChartAreas(0).AxisY.Minimum)
            Int_Y2Max = CInt(.ChartAreas(0).AxisY2.Maximum)
            Int_Y2Min = CInt(.ChartAreas(0).AxisY2.Minimum)

            ' The zoom and DrowChart receive the same converted positions.
            .ChartAreas(0).AxisX.ScaleView.Zoom(Int_Start, Int_End)
            Me.DrowChart(Int_Start, Int_End)
        End With
    End Sub

    Private Sub Usc_GraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) _
                                                        Handles Usc_GraphMain.ExEventChartClick
        'オフラインモードならば何もせず脱出する
        If RunMode <> 0 Then Exit Sub
        ' Runs only in RunMode 0. It records the clicked X position and disables both CSV buttons
        ' before Fnc_DisplayDataFromFile reloads the data.
        CursorPos = Arg_PosX
        'CSVボタンの効き止め
        Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False
        Fnc_DisplayDataFromFile()

    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventMinButton(ByVal Arg_GraphTitle As String) _
                        Handles Usc_EventGraphCell_Value.ExEventMinButton, Usc_EventGraphCell_Wave.ExEventMinButton
        ' Any title other than EventTitleValue is treated as the wave cell. Minimizing the value
        ' cell hides its chart and moves the splitter to Panel1MinSize. Minimizing the wave cell
        ' does the opposite.
        If Arg_GraphTitle = My.Resources.EventTitleValue Then
            '値表示機能を停止
            Usc_EventGraphCell_Value.Cht_Graph.Visible = False
            Usc_EventGraphCell_Wave.Cht_Graph.Visible = True
            Spc_EventGraph.SplitterDistance = Spc_EventGraph.Panel1MinSize

        Else
            '波形表示機能を停止
            Usc_EventGraphCell_Value.Cht_Graph.Visible = True
            Usc_EventGraphCell_Wave.Cht_Graph.Visible = False
            Spc_EventGraph.SplitterDistance = Spc_EventGraph.Height - Spc_EventGraph.Panel2MinSize
        End If
    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventMaxButton(ByVal Arg_GraphTitle As String) _
                        Handles Usc_EventGraphCell_Value.ExEventMaxButton, Usc_EventGraphCell_Wave.ExEventMaxButton
        ' This mirrors the minimize handler: maximizing one cell produces the same layout as
        ' minimizing the other.
        If Arg_GraphTitle = My.Resources.EventTitleValue Then
            '波形表示機能を停止
            Usc_EventGraphCell_Value.Cht_Graph.Visible = True
            Usc_EventGraphCell_Wave.Cht_Graph.Visible = False
            Spc_EventGraph.SplitterDistance = Spc_EventGraph.Height - Spc_EventGraph.Panel2MinSize

        Else
            '値表示機能を停止
            Usc_EventGraphCell_Value.Cht_Graph.Visible = False
            Usc_EventGraphCell_Wave.Cht_Graph.Visible = True
            Spc_EventGraph.SplitterDistance = Spc_EventGraph.Panel1MinSize
        End If
    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventResetSizeButton(ByVal Arg_GraphTitle As String) _
                    Handles Usc_EventGraphCell_Value.ExEventResetSizeButton, Usc_EventGraphCell_Wave.ExEventResetSizeButton
        '共通機能を開始
        Usc_EventGraphCell_Value.Cht_Graph.Visible = True
        Usc_EventGraphCell_Wave.Cht_Graph.Visible = True
        ' Both charts are shown and the splitter is centred. The Double from Height / 2 is
        ' converted to an Integer implicitly.
        Spc_EventGraph.SplitterDistance = Spc_EventGraph.Height / 2
    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventCsvButton(ByVal Arg_GraphTitle As String) _
                            Handles Usc_EventGraphCell_Value.ExEventCsvButtton, Usc_EventGraphCell_Wave.ExEventCsvButtton
        ' The default name is the data file name without its extension, then the selected event's
        ' date and time, joined by "_" and passed through ValidFileName. A row must be selected in
        ' Dgv_EventType, because SelectedRows.Item(0) is read. Both branches use the TYPE_EVENT
        ' entry, taking VAL_DATA(0) for values and WAV_DATA(0) for waves.
        Dim strFile As String = String.Empty
        Dim intFilter As Integer = Integer.MinValue

        With Me.Sfd_CsvOut
            .Title = My.Resources.FileSaveMsg
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            .RestoreDirectory = True
            .OverwritePrompt = True
            .CheckPathExists = True
            .Filter = My.Resources.TitleSaveFileTypeCsvComma & "(*.csv)|*.csv|" & _
                      My.Resources.TitleSaveFileTypeCsvSemi & "(*.csv)|*.csv"
            .FilterIndex = 1

            Dim DataInfo As Frm_FSDMMAIN.Struct_MeasureData
            If Arg_GraphTitle = My.Resources.EventTitleValue Then
                'ファイル名を作る
                DataInfo = Me.Ary_DataFile(Enm_Graph.TYPE_EVENT).MeasureData
                strFile = System.IO.Path.GetFileNameWithoutExtension(DataInfo.HeadInfo.VAL_DATA(0))
                strFile &= "_" & Me.Dgv_EventType.SelectedRows.Item(0).Cells(Enm_EventListCol.EventDate).Value.ToString
                strFile &= "_" & Me.Dgv_EventType.SelectedRows.Item(0).Cells(Enm_EventListCol.EventTime).Value.ToString
                strFile = Mod_MCALKEWC.ValidFileName(strFile, "_")
            Else
                'ファイル名を作る
                DataInfo = Me.Ary_DataFile(Enm_Graph.TYPE_EVENT).MeasureData
                strFile = System.IO.Path.GetFileNameWithoutExtension(DataInfo.HeadInfo.WAV_DATA(0))
                strFile &= "_" & Me.Dgv_EventType.SelectedRows.Item(0).Cells(Enm_EventListCol.EventDate).Value.ToString
                strFile &= "_" & Me.Dgv_EventType.SelectedRows.Item(0).Cells(Enm_EventListCol.EventTime).Value.ToString
                strFile = Mod_MCALKEWC.ValidFileName(strFile, "_")
            End If

            .FileName = strFile & ".csv"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strFile = .FileName
                ' FilterIndex is 1-based. Filter 1 becomes Arg_Type 1, a comma, and filter 2
                ' becomes a semicolon.
                intFilter = .FilterIndex

                If Arg_GraphTitle = My.Resources.EventTitleValue Then
                    Call Fnc_CsvOut(Me.Dts_ValueData, intFilter, strFile)
                Else
                    Call Fnc_CsvOut(Me.Dts_WaveData, intFilter, strFile)
                End If
            End If
        End With
    End Sub

    ''' <summary>CSVを出力する
    ''' </summary>
    ''' <param name="Arg_DS">データ</param>
    ''' <remarks></remarks>
    Private Sub Fnc_CsvOut(ByVal Arg_DS As DataSet, ByVal Arg_Type As Integer, ByVal Arg_FileName As String)
        ' Overwrites the file using the system default ANSI encoding. Item 7 of the first row of
        ' table 0 holds the count of trailing data columns, so intMaxCol is that count plus 7.
        ' Columns 4 to 7 are left out of both the header and the rows. For example, a count of 3
        ' gives intMaxCol 10, and the output has columns 0 to 3 and 8 to 10.
        Dim writer As New System.IO.StreamWriter(Arg_FileName, False, System.Text.Encoding.Default)
        Try
        Dim line As String
        Dim wk As String
        Dim dblWK As Double
        Dim intColCts As Integer
        Dim intRowCts As Integer
        Dim intMaxCol As Integer
        Dim strDelimitedChar As String

        '出力行デリミタ設定
        If Arg_Type = 1 Then
            strDelimitedChar = ","
        Else
            strDelimitedChar = ";"
        End If

        '列数を求める
        intMaxCol = CInt(Arg_DS.Tables(0).Rows(0).Item(7).ToString) + 8 - 1
        line = String.Empty

        'ヘッダー部のデータを作成
        For intColCts = 0 To intMaxCol
            ' A delimiter follows every emitted column except column intMaxCol, so no line ends
            ' with a delimiter.
            If intColCts < 4 OrElse intColCts > 7 Then
                '納められているキャプションの取得
                wk = Arg_DS.Tables(0).Columns(intColCts).Caption
                line &= wk
                If intMaxCol > intColCts Then
                    'デリミタの設定
                    line &= strDelimitedChar
                End If
            End If
        Next
        writer.WriteLine(line)

        'データ部のデータを作成
        'データセットのテーブル全てを取り込む
        For Each Tb_Item As DataTable In Arg_DS.Tables
            For intRowCts = 0 To Tb_Item.Rows.Count - 1
                line = String.Empty
                For intColCts = 0 To intMaxCol
                    If intColCts < 4 OrElse intColCts > 7 Then
                        ' Numeric cells are rewritten in "E" notation with six decimals using the
                        ' current culture. For example, 230.5 becomes 2.305000E+002. Other cells
                        ' are written as their raw text, without quoting.
                        If Double.TryParse(CStr(Tb_Item.Rows(intRowCts)(intColCts)), dblWK) = True Then
                            dblWK = CDbl(Tb_Item.Rows(intRowCts)(intColCts))
                            wk = dblWK.ToString("E")
                        Else
                            wk = CStr(Tb_Item.Rows(intRowCts)(intColCts))
                        End If
                        line &= wk

                        If intMaxCol > intColCts Then
                            'デリミタの設定
                            line &= strDelimitedChar
                        End If
                    End If
                Next
                writer.WriteLine(line)
            Next
        Next

        Finally
            ' The file is closed even if writing fails. The completion message appears only when
            ' no exception escaped.
            writer.Close()
        End Try

        '終了メッセージ表示
        MessageBox.Show(My.Resources.CsvSaveNormalEnd, My.Resources.AppName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventCustomLabelY(ByRef Arg_AxisY As System.Windows.Forms.DataVisualization.Charting.Axis) _
                            Handles Usc_EventGraphCell_Value.ExEventCustomLabelY, Usc_EventGraphCell_Wave.ExEventCustomLabelY
        Dim strUnit As String = String.Empty

        ' The primary Y axis is labelled in V. Any other axis, in practice Y2, is labelled in A.
        If Arg_AxisY.AxisName = System.Windows.Forms.DataVisualization.Charting.AxisName.Y Then
            strUnit = "V"
        Else
            strUnit = "A"
        End If

        Fnc_DisplayScaleY(Arg_AxisY, strUnit)
    End Sub

    Private Sub Usc_BinaryGraphCell_ExEventZoomResetY(ByRef Arg_AxisY As System.Windows.Forms.DataVisualization.Charting.Axis, _
                                                    ByVal Arg_ControlName As String) _
                            Handles Usc_EventGraphCell_Value.ExEventZoomResetY, Usc_EventGraphCell_Wave.ExEventZoomResetY
        ' Clears any Y zoom and then rebuilds the scale from the bounds kept for this control and
        ' axis. There are four pairs: value or wave, times Y or Y2.
        Dim dblMax As Double = 0
        Dim dblMin As Double = 0
        Dim strUnit As String = String.Empty

        Arg_AxisY.ScaleView.ZoomReset()

        If Arg_AxisY.AxisName = System.Windows.Forms.DataVisualization.Charting.AxisName.Y Then
            If Arg_ControlName = Usc_EventGraphCell_Value.Name Then
                dblMax = Dbl_KeepMaxY_Val
                dblMin = Dbl_KeepMinY_Val
            Else
                dblMax = Dbl_KeepMaxY_Wav
                dblMin = Dbl_KeepMinY_Wav
            End If
            strUnit = "V"
        Else
            If Arg_ControlName = Usc_EventGraphCell_Value.Name Then
                dblMax = Dbl_KeepMaxY2_Val
                dblMin = Dbl_KeepMinY2_Val
            Else
                dblMax = Dbl_KeepMaxY2_Wav
                dblMin = Dbl_KeepMinY2_Wav
            End If
            strUnit = "A"
        End If

        Call Fnc_SetScaleY(Arg_AxisY, dblMax, dblMin)
        '交流波形だったら0を中心に振る
        If Arg_ControlName = Usc_EventGraphCell_Wave.Name Then
            ' For the wave cell the axis is mirrored around zero using the larger magnitude. For
            ' example, -3 to 5 becomes -5 to 5.
            If Math.Abs(Arg_AxisY.Maximum) > Math.Abs(Arg_AxisY.Minimum) Then
                Arg_AxisY.Minimum = Arg_AxisY.Maximum * (-1)
            Else
                Arg_AxisY.Maximum = Arg_AxisY.Minimum * (-1)
            End If
        End If
        Call Fnc_DisplayScaleY(Arg_AxisY, strUnit)

    End Sub

    ''' <summary>
    ''' Uses the same unit rule as the custom label handler and recomputes the labels from the
    ''' current view.
    ''' </summary>
    Private Sub Usc_BinaryGraphCell_ExEventDisplayScaleY(ByRef Arg_AxisY As System.Windows.Forms.DataVisualization.Charting.Axis) _
                            Handles Usc_EventGraphCell_Value.ExEventDisplayScaleY, Usc_EventGraphCell_Wave.ExEventDisplayScaleY
        Dim strUnit As String = String.Empty

        If Arg_AxisY.AxisName = System.Windows.Forms.DataVisualization.Charting.AxisName.Y Then
            strUnit = "V"
        Else
            strUnit = "A"
        End If

        Fnc_DisplayScaleY(Arg_AxisY, strUnit)
    End Sub

#End Region

#Region "Visible Changed"
    '---------------------------------------------------------------------------------------
    '	Function:		Sub Frm_FSEVMAIN_VisibleChanged()
    ' 
    '	Description:	フォームVisibleChangedイベント処理
    '	Parameter
    '		In:			sender:	イベントソース　Object
    '					e:		イベント引数　EventArgs
    '		Out:		なし
    '	Return:			なし
    '---------------------------------------------------------------------------------------
    Private Sub Frm_FSEVMAIN_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Cursor変更処理
        If Me.Visible = True Then
            ' 表示Visible=Trueの場合
            Me.Cursor = Windows.Forms.Cursors.Default
        Else
            ' 非表示Visible=Falseの場合
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
        End If
    End Sub
#End Region

#End Region

#End Region


End Class
