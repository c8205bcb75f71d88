' Hosts a header chart above a vertical flow panel of harmonic graph cells, arranges and sizes
' those cells, and passes their actions on to the owner through its own events. On Load each child
' cell's events are wired to handlers here, each listed cell is hidden and set up from dictionary
' lookups and the "GraphCodeInfoHarmonic" entries, and the header chart is rebuilt with a single
' HEAD series. Data arrives through SetGraphData into Ary_GraphData, and RefreshDisplay reads only
' slot 0: its rows label the header axis, and each table goes to the cell whose name maps to the
' table name. Close, minimize, maximize, resize, reset and sub-display requests act on every
' checked cell when the requesting cell is checked, and otherwise on that cell alone. The header
' mouse handlers share the position and drag fields, so that in NORMAL mode a left drag in the
' plot area becomes a signed ExEventScaleChangeX step.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Drawing
Imports System.Collections.Generic

Imports CyteVik
Imports Com6315

Public Class Usc_HarmonicGraph

    ''' <summary>
    ''' Drag distance on the header is divided by this many pixels before squaring in
    ''' Cht_GraphHead_MouseUp. A drag shorter than 10 pixels therefore yields a step of 0.
    ''' </summary>
    Private Const CONST_AXIS_X_CONTROL_PIXEL As Integer = 10 '軸ドラッグ譲歩移動ピクセル数

    ''' <summary>
    ''' Name of the only series on the header chart. Load adds it under this name and RefreshDisplay
    ''' looks it up by the same name, so the two must match.
    ''' </summary>
    Private Const CONST_SERIES_HEAD As String = "HEAD"

    ''' <summary>
    ''' Subtracted from every cell width in Flp_Body_Resize. In print preview it also becomes the
    ''' header chart's left edge.
    ''' </summary>
    Private Const CONST_FLP_MAIN_MARGIN_H As Integer = 2 'Flp_Main左右マージン

    ''' <summary>
    ''' Added to a cell's Top in Usc_GraphCell_ExEventMove so that negative Tops of scrolled-off
    ''' cells become positive before "000000" formatting. For example, Top -120 gives "499880" and
    ''' Top 300 gives "500300". While the sum stays within 0 to 999999, the six-digit text sorts in
    ''' the same order as the numbers.
    ''' </summary>
    Private Const CONST_FLP_SORT_ADJUST As Integer = 500000


    ''' <summary>
    ''' グラフ描画用データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Prv_GraphDataCount As Integer = -1

    ''' <summary>
    ''' Written by Cht_GraphHead_MouseMove and read by Cht_GraphHead_MouseDown, which starts a drag
    ''' only when this holds CHART.
    ''' </summary>
    Private Prv_HorizontalPositionInGraphHead As Integer = 0  '横軸上のマウスポインタ位置
    ''' <summary>
    ''' Set to SCALE_CHANGE on a left MouseDown in the plot area. MouseUp acts only in that mode and
    ''' then sets it back to OFF.
    ''' </summary>
    Private Prv_DragModeInGraphHead As Integer = 0   'ドラッグモード
    ''' <summary>
    ''' Mouse location at MouseDown. MouseUp measures the horizontal drag from its X.
    ''' </summary>
    Private Pos_StaInGraph As Point   'ドラッグ開始時座標
    ''' <summary>
    ''' Set together with the drag mode at MouseDown and cleared with it at MouseUp.
    ''' </summary>
    Private Prv_DragingInGraphHead As Boolean = False  'ドラッグ中か否かフラグ

    ''' <summary>
    ''' Result of hit-testing the pointer's X position over the header. Only CHART changes the
    ''' cursor or allows a drag; SCALE and SCROLLBAR behave like OUTSIDE.
    ''' </summary>
    Private Enum HorizontalPositionInGraphHead
        OUTSIDE = 0        '外
        SCALE              '目盛上
        SCROLLBAR          'スクロールバー上
        CHART              'チャートエリア上
    End Enum

    Private Enum DragModeInGraphHead
        OFF = 0            '通常モード
        SCALE_CHANGE       '軸拡大縮小
    End Enum

    ''' <summary>
    ''' 動作モード (RunMode)。NORMAL はファイル表示、PRINT_PREVIEW はフルスケール表示 (Frm_FSFSHMMAIN)
    ''' </summary>
    Public Enum FUNCTION_MODE
        ''' <summary>
        ''' Values are taken from Com6315.RunMode, so the integer RunMode can be compared directly
        ''' with these members in the Select Case blocks.
        ''' </summary>
        NORMAL = Com6315.RunMode.FILE
        PRINT_PREVIEW = Com6315.RunMode.FULLSCALE
    End Enum

    ''' <summary>
    ''' グラフ移動先 (Usc_GraphCell.ExEventMove の position)
    ''' </summary>
    Private Enum ScaleCellMovePosition
        ''' <summary>
        ''' Mirrors Usc_GraphCell.MovePosition, so the integer position passed with ExEventMove
        ''' compares directly against these members.
        ''' </summary>
        CellTop = Usc_GraphCell.MovePosition.UPPER
        CellBottom = Usc_GraphCell.MovePosition.BOTTOM
    End Enum

    ''' <summary>
    ''' Carries the signed, squared step that Cht_GraphHead_MouseUp computes from a horizontal drag.
    ''' </summary>
    Public Event ExEventScaleChangeX(ByVal Arg_Move As Integer)
    ''' <summary>
    ''' Raised after Cht_GraphHead_Resize has recomputed the header plot position.
    ''' </summary>
    Public Event ExEventScaleResize()

    ''' <summary>
    ''' Raised by the two cursor buttons. This control only passes the click on to the owner.
    ''' </summary>
    Public Event ExEventCursorForward()
    Public Event ExEventCursorBack()
    ''' <summary>
    ''' Passed on unchanged from any child cell's ExEventChartClick.
    ''' </summary>
    Public Event ExEventChartClick(Poi_Screen As Point, Int_PosX As Integer)

    ''' <summary>
    ''' This event and the ones below are raised only after the matching handler has already applied
    ''' the action to the cells.
    ''' </summary>
    Public Event ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventEditGraph(Arg_SubCategoryCode As String)
    Public Event ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' MouseDown is attached here by AddHandler, while the other header mouse handlers use Handles
    ''' clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Cht_GraphHead.MouseDown, AddressOf Cht_GraphHead_MouseDown
    End Sub

    Protected Prv_RunMode As Integer
    ''' <summary>
    ''' Stores the mode and then applies it to the UI. The setter also runs the Select below, so
    ''' assigning the same value again repeats that work.
    ''' </summary>
    Public Property RunMode As Integer
        Get
            Return Prv_RunMode
        End Get
        Set(value As Integer)
            Prv_RunMode = value

            ' Reads back through the property getter, i.e. the value just stored.
            Select Case RunMode
                Case FUNCTION_MODE.PRINT_PREVIEW
                    Btn_CursorBack.Visible = False
                    Btn_CursorForward.Visible = False
                    Lbl_FileDateTimeTop.Visible = False
                    With Cht_GraphHead
                        ' Left edge moves to the margin and width becomes the old Right minus the
                        ' margin, so the right edge stays where it was. For example, Left 100 and
                        ' Right 900 become Left 2, Width 898, Right 900.
                        .SetBounds(CONST_FLP_MAIN_MARGIN_H, .Top, .Right - CONST_FLP_MAIN_MARGIN_H, .Height)
                    End With
                    ' Typed check so that any non-cell child of Flp_Body is skipped.
                    For Each obj In Flp_Body.Controls
                        If TypeOf obj Is Usc_GraphCell Then
                            With DirectCast(obj, Usc_GraphCell)
                                .FullScaleMode = True
                            End With
                        End If
                    Next

                ' Other modes show only the two cursor buttons again; the date label, header
                ' bounds and cells' FullScaleMode keep the values they already had.
                Case Else
                    Btn_CursorBack.Visible = True
                    Btn_CursorForward.Visible = True
            End Select
        End Set
    End Property

    Protected Prv_CallMdiHm As Mdi_FSHMMAIN
    Public Property CallMdiHm As Mdi_FSHMMAIN
        Get
            Return Prv_CallMdiHm
        End Get
        Set(value As Mdi_FSHMMAIN)
            Prv_CallMdiHm = value
        End Set
    End Property

   
    ''' <summary>
    ''' データ格納用(実データ部分の保存領域)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Ary_GraphData() As DataSet = New DataSet(-1) {}
    '添え字はファイル読込(0)/時間変換(1)/単位変換(2)/演算結果表示？(3)
    '演算結果表示はグラフの右側で表示する倍率/移動平均数などの数値

    ''' <summary>
    ''' グラフデータセット
    ''' </summary>
    ''' <param name="Arg_Idx"></param>
    ''' <param name="Arg_GraphData"></param>
    ''' <remarks></remarks>
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataSet)
        ' Grows the array while preserving existing slots. SetGraphData(2, ds) on an empty array
        ' leaves length 3 with slots 0 and 1 set to Nothing.
        If Arg_Idx >= Ary_GraphData.Length Then
            ReDim Preserve Ary_GraphData(Arg_Idx)
        End If

        ' Stores the DataSet reference itself, so later changes made by the caller are seen by the
        ' next RefreshDisplay, which reads only slot 0.
        Ary_GraphData(Arg_Idx) = Arg_GraphData

    End Sub

    ''' <summary>
    ''' 格納データクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearGraphData()
        ' An upper bound of -1 gives an empty array. While it is empty, RefreshDisplay and
        ' SetAllCheck do nothing.
        ReDim Ary_GraphData(-1)
    End Sub

    ''' <summary>
    ''' 表示可能データ数
    ''' </summary>
    ''' <remarks></remarks>
    Protected Prv_DisplayGraphDataNum As Integer
    ''' <summary>
    ''' Besides reaching every cell, this value is the minimum number of header points and the
    ''' minimum axis maximum in RefreshDisplay.
    ''' </summary>
    Public Property DisplayGraphDataNum As Integer
        Get
            Return Prv_DisplayGraphDataNum
        End Get
        Set(value As Integer)
            ' Stored before the loop so that cells added later can still read the value through
            ' the getter.
            Prv_DisplayGraphDataNum = value
            For Each Obj In Flp_Body.Controls
                If TypeOf Obj Is Usc_GraphCell Then
                    With DirectCast(Obj, Usc_GraphCell)
                        .DisplayGraphDataNum = Prv_DisplayGraphDataNum
                    End With
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' グラフ再表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshDisplay(ByVal Arg_Interval As String, _
                              ByVal Arg_Threshold_V() As String, _
                              ByVal Arg_Threshold_A() As String, _
                              Optional ByVal Arg_SeriesRefresh As Boolean = False)

        ' Layout of this control and of the header is suspended during the rebuild and resumed at
        ' the end of the method.
        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()

        ' With no data sets stored, the header and cells keep what they already show.
        If Ary_GraphData.Length > 0 Then

            'ヘッダー更新
            With Cht_GraphHead.Series.Item(CONST_SERIES_HEAD)
                ' Header points are rebuilt from scratch on each refresh.
                .Points.Clear()
                For Tbl_Idx = 0 To Ary_GraphData(0).Tables.Count - 1
                    ' Pads to at least DisplayGraphDataNum points. With 3 rows and
                    ' DisplayGraphDataNum 5, points 0-2 get row labels and points 3-4 get blank
                    ' labels.
                    For Row_Idx = 0 To System.Math.Max(Ary_GraphData(0).Tables(Tbl_Idx).Rows.Count, Prv_DisplayGraphDataNum) - 1
                        .Points.Add(New Double() {0})
                        If Row_Idx < Ary_GraphData(0).Tables(Tbl_Idx).Rows.Count Then
                            ' Two-line axis label: the value of column GraphDataName(0), a
                            ' newline, then the value of column GraphDataName(1).
                            .Points(Row_Idx).AxisLabel = Ary_GraphData(0).Tables(Tbl_Idx).Rows(Row_Idx)(GraphDataName(0)).ToString _
                                    & System.Environment.NewLine _
                                    & Ary_GraphData(0).Tables(Tbl_Idx).Rows(Row_Idx)(GraphDataName(1)).ToString
                        Else
                            ' Padding points get a single-space label, so they show no text.
                            .Points(Row_Idx).AxisLabel = " "
                        End If
                    Next
                Next
            End With

            'データ件数が変わった場合は軸のMax/Minを変更
            If Ary_GraphData(0).Tables.Count > 0 AndAlso Ary_GraphData(0).Tables(0).Rows.Count <> Prv_GraphDataCount Then
                ' Prv_GraphDataCount starts at -1, so the first refresh that has a table always
                ' sets the axis. After that the axis changes only when the row count of table 0
                ' differs from the previous refresh.
                Prv_GraphDataCount = Ary_GraphData(0).Tables(0).Rows.Count
                With DirectCast(Cht_GraphHead.ChartAreas(0), DataVisualization.Charting.ChartArea)
                    .AxisX.Minimum = 1
                    ' Axis spans 1 to the larger of the row count and DisplayGraphDataNum,
                    ' matching the number of padded points.
                    .AxisX.Maximum = System.Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum)
                    ' Label interval is one fifth of the span, with a floor of 2. For example,
                    ' span 24 gives 24\5 = 4, and span 7 gives 7\5 = 1, raised to 2.
                    .AxisX.Interval = System.Math.Max(System.Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum) \ 5, 2)
                End With
            End If
            
            'データ表示
            Dim Int_Count As Integer = 0
            ' Cells whose name maps to no table in slot 0 are left as they were.
            For Each Obj In Flp_Body.Controls
                If TypeOf Obj Is Usc_GraphCell Then

                    '描画データに該当するテーブルがあるか検索後、そのテーブルインデックスをもらう
                    Dim Usc_Gc As Usc_GraphCell = DirectCast(Obj, Usc_GraphCell)
                    ' Maps a cell name to its table name by dropping the prefix, turning every
                    ' underscore into "[" and appending "]". "Usc_GraphCell_V1_V" becomes "V1[V]",
                    ' and "Usc_GraphCell_P_W_1" becomes "P[W[1]".
                    Dim Str_GraphCode As String = Usc_Gc.Name.Replace("Usc_GraphCell_", "").Replace("_", "[") & "]"
                    For Each data As DataTable In Ary_GraphData(0).Tables
                        If data.TableName = Str_GraphCode Then                 ''描画データと一致したテーブルのインデックス 
                            ' Matching table goes into the cell's slot 0 and the cell redraws with
                            ' the interval and thresholds. Exit For stops the search after the
                            ' first match.
                            Usc_Gc.SetGraphData(0, Ary_GraphData(0).Tables(Str_GraphCode))
                            Usc_Gc.RefreshGraph(Arg_SeriesRefresh, Arg_Interval, String.Empty, String.Empty, String.Empty, _
                                                Arg_Threshold_V, Arg_Threshold_A)
                            Exit For
                        End If
                    Next
                End If
            Next
        End If

        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' グラフレイアウトが変わった時に、スクロールバー表示制御を行います
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Flp_Body_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles Flp_Body.Layout
        ' Sums heights of every child, hidden ones included, to decide whether the panel needs to
        ' scroll.
        Dim GraphTotalHeight As Integer = 0
        For Each Ctrl As Control In Flp_Body.Controls
            GraphTotalHeight += Ctrl.Height
        Next

        ' When all cells fit, AutoScroll and the vertical bar's Enabled are turned off; otherwise
        ' both are turned on. VerticalScroll.Visible is set to the opposite of Enabled in each
        ' branch.
        If Flp_Body.Height > GraphTotalHeight Then
            'スクロールバー非表示
            Flp_Body.VerticalScroll.Visible = True
            Flp_Body.VerticalScroll.Enabled = False
            Flp_Body.AutoScroll = False
        Else
            'スクロールバー表示
            Flp_Body.VerticalScroll.Visible = False
            Flp_Body.VerticalScroll.Enabled = True
            Flp_Body.AutoScroll = True
        End If
    End Sub

    ''' <summary>
    ''' グラフコントロール領域の幅を設定します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Flp_Body_Resize(sender As Object, e As System.EventArgs) Handles Flp_Body.Resize
        ' Width left after the vertical scroll bar, the 3D border and the margin. For example, a
        ' panel 800 wide with a 17-pixel bar and a 2-pixel border gives 800-17-2-2 = 779 per cell.
        Dim ScrollBarAdjust As Integer = Flp_Body.Width - SystemInformation.VerticalScrollBarWidth     'スクロールバー分を引く
        Dim ContainerWidth As Integer = ScrollBarAdjust - SystemInformation.Border3DSize.Width
        With Flp_Body
            Me.SuspendLayout()
            For Each ctrl As Control In .Controls
                ctrl.Width = ContainerWidth - CONST_FLP_MAIN_MARGIN_H
            Next
            ' Re-flows the cells once after all widths have changed.
            .PerformLayout()
            Me.ResumeLayout()
        End With


    End Sub

    ''' <summary>
    ''' Wiring happens before the cells are configured and the header is built. Each Usc_GraphCell
    ''' child gets the same nine handlers, so every cell's requests go through this control.
    ''' </summary>
    Private Sub Usc_Graph_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '子ユーザーコントロールのイベント設定

        For Each obj In Flp_Body.Controls
            If TypeOf obj Is Usc_GraphCell Then
                With DirectCast(obj, Usc_GraphCell)
                    AddHandler .ExEventChartClick, AddressOf Usc_GraphCell_ExEventChartClick
                    AddHandler .ExEventClose, AddressOf Usc_GraphCell_ExEventClose
                    AddHandler .ExEventDispSub, AddressOf Usc_GraphCell_ExEventDispSub
                    AddHandler .ExEventEditGraph, AddressOf Usc_GraphCell_ExEventEditGraph
                    AddHandler .ExEventMax, AddressOf Usc_GraphCell_ExEventMax
                    AddHandler .ExEventMin, AddressOf Usc_GraphCell_ExEventMin
                    AddHandler .ExEventMove, AddressOf Usc_GraphCell_ExEventMove
                    AddHandler .ExEventResize, AddressOf Usc_GraphCell_ExEventResize
                    AddHandler .ExEventResetSize, AddressOf Usc_GraphCell_ExEventResetSize
                End With
            End If
        Next

        'ユーザー設定ファイル[GraphCodeInfoHarmonic]から以下の情報を取得
        ' ①グラフコード(Category/SubCategory/Item)
        ' ②Y軸最大最小
        ' ③色
        Dim Ary_GraphCodeInfo As String() = {} 'ユーザー設定ファイルから取得した情報コードの格納先
        ' The array is passed to Env.GetKeyValueArray under the key "GraphCodeInfoHarmonic". If it
        ' stays empty, Fnc_InitGraphCell adds no series to any cell.
        Env.GetKeyValueArray("GraphCodeInfoHarmonic", Ary_GraphCodeInfo)

        'グラフコントロールセット(Nameで判断)
        Fnc_InitGraphCell(Usc_GraphCell_V1_V, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(0), HigherHarmonicsName(0))
        ' Each cell is paired with a subcategory code from SubCategoryCodeHarmonic and a measure
        ' name from HigherHarmonicsName. The name indexes run 0 to 37 in call order.
        Fnc_InitGraphCell(Usc_GraphCell_V2_V, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(0), HigherHarmonicsName(1))
        Fnc_InitGraphCell(Usc_GraphCell_V3_V, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(0), HigherHarmonicsName(2))

        ' Cells named A* use subcategory index 1.
        Fnc_InitGraphCell(Usc_GraphCell_A1_A, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(1), HigherHarmonicsName(3))
        Fnc_InitGraphCell(Usc_GraphCell_A2_A, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(1), HigherHarmonicsName(4))
        Fnc_InitGraphCell(Usc_GraphCell_A3_A, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(1), HigherHarmonicsName(5))
        Fnc_InitGraphCell(Usc_GraphCell_A4_A, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(1), HigherHarmonicsName(6))


        ' All P* cells share subcategory index 2. Each uses its own measure name, indexes 7 to 18.
        Fnc_InitGraphCell(Usc_GraphCell_P1_W, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(7))
        Fnc_InitGraphCell(Usc_GraphCell_P2_W, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(8))
        Fnc_InitGraphCell(Usc_GraphCell_P3_W, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(9))
        Fnc_InitGraphCell(Usc_GraphCell_P_W, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(10))
        Fnc_InitGraphCell(Usc_GraphCell_P_W_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(11))
        Fnc_InitGraphCell(Usc_GraphCell_P1_W_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(12))
        Fnc_InitGraphCell(Usc_GraphCell_P2_W_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(13))
        Fnc_InitGraphCell(Usc_GraphCell_P_W_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(14))
        Fnc_InitGraphCell(Usc_GraphCell_P1_W_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(15))
        Fnc_InitGraphCell(Usc_GraphCell_P2_W_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(16))
        Fnc_InitGraphCell(Usc_GraphCell_P_W_3, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(17))
        Fnc_InitGraphCell(Usc_GraphCell_P_W_4, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(2), HigherHarmonicsName(18))


        ' Phase cells use subcategory indexes 3, 4 and 5 for the V, A and VA groups.
        Fnc_InitGraphCell(Usc_GraphCell_V1_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(3), HigherHarmonicsName(19))
        Fnc_InitGraphCell(Usc_GraphCell_V2_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(3), HigherHarmonicsName(20))
        Fnc_InitGraphCell(Usc_GraphCell_V3_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(3), HigherHarmonicsName(21))
        Fnc_InitGraphCell(Usc_GraphCell_A1_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(4), HigherHarmonicsName(22))
        Fnc_InitGraphCell(Usc_GraphCell_A2_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(4), HigherHarmonicsName(23))
        Fnc_InitGraphCell(Usc_GraphCell_A3_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(4), HigherHarmonicsName(24))
        Fnc_InitGraphCell(Usc_GraphCell_A4_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(4), HigherHarmonicsName(25))
        Fnc_InitGraphCell(Usc_GraphCell_VA1_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(26))
        Fnc_InitGraphCell(Usc_GraphCell_VA2_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(27))
        Fnc_InitGraphCell(Usc_GraphCell_VA3_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(28))
        Fnc_InitGraphCell(Usc_GraphCell_VA_deg, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(29))
        Fnc_InitGraphCell(Usc_GraphCell_VA_deg_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(30))
        Fnc_InitGraphCell(Usc_GraphCell_VA1_deg_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(31))
        Fnc_InitGraphCell(Usc_GraphCell_VA2_deg_1, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(32))
        Fnc_InitGraphCell(Usc_GraphCell_VA_deg_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(33))
        Fnc_InitGraphCell(Usc_GraphCell_VA1_deg_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(34))
        Fnc_InitGraphCell(Usc_GraphCell_VA2_deg_2, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(35))
        Fnc_InitGraphCell(Usc_GraphCell_VA_deg_3, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(36))
        Fnc_InitGraphCell(Usc_GraphCell_VA_deg_4, Ary_GraphCodeInfo, SubCategoryCodeHarmonic(5), HigherHarmonicsName(37))

        'ヘッダー初期化
        With Cht_GraphHead
            ' Header chart is rebuilt from scratch, so any designer series or chart areas are
            ' replaced.
            .TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.Normal

            'データをクリア
            .Series.Clear()
            ' Re-added under CONST_SERIES_HEAD, the name RefreshDisplay looks up.
            .Series.Add(CONST_SERIES_HEAD)
            .ChartAreas.Clear()
            .ChartAreas.Add(New DataVisualization.Charting.ChartArea())
            ' Legends(0) must exist, because the index is used without a check.
            .Legends(0).Enabled = False
            With DirectCast(.ChartAreas(0), DataVisualization.Charting.ChartArea)
                .AxisX.IsMarginVisible = False
                .AxisX.IsStartedFromZero = False

                'プロットエリアをX軸以外当接させる
                With .InnerPlotPosition
                    .Auto = False
                    ' Plot height 0 leaves only the X-axis labels visible on the header.
                    .Height = 0
                    ' Copies the V1_V cell's plot X and width so header labels line up with cell
                    ' plots. Cht_GraphHead_Resize later overwrites both whenever the header is
                    ' resized.
                    .Width = Usc_GraphCell_V1_V.Cht_Graph.ChartAreas(0).InnerPlotPosition.Width
                    .X = Usc_GraphCell_V1_V.Cht_Graph.ChartAreas(0).InnerPlotPosition.X
                    .Y = 0
                End With

                ' Labels shrink or grow between 5 and 7 points and may rotate in 30, 45 or 90
                ' degree steps to fit.
                .AxisX.IsLabelAutoFit = True
                .AxisX.LabelAutoFitMinFontSize = 5
                .AxisX.LabelAutoFitMaxFontSize = 7
                .AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont _
                                    Or DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont _
                                    Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 _
                                    Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 _
                                    Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90

                ' Axis line and tick marks take the chart area's back color, so only the label
                ' text shows.
                .AxisX.LineColor = .BackColor
                .AxisX.MajorTickMark.LineColor = .BackColor
                .AxisY.MajorTickMark.LineColor = .BackColor
            End With
            ' One zero-value point is added so the series holds a point before the first
            ' RefreshDisplay.
            .Series.Item(CONST_SERIES_HEAD).Points.Add(New Double() {0})
        End With

    End Sub
    ''' <summary>
    ''' Hides the cell, fills its category, name, graph type, unit and ZeroBase from the Harmonic
    ''' dictionaries (using "***" or NORMAL when a key is missing), then adds a series for each
    ''' matching settings entry.
    ''' </summary>
    Private Sub Fnc_InitGraphCell(ByRef Arg_GraphCell As Usc_GraphCell, ByRef Arg_KeyValue() As String, _
                                  ByVal Arg_SubCategoryCode As String, ByVal Arg_MeasureItem As String)

        Dim BufVal() As String  'Splitした結果(Value部分)
        ' Number of settings entries; the scan loop below runs over indexes 0 to this minus 1.
        Dim int_ary As Integer = Arg_KeyValue.Length    'ユーザー設定データは全てStringなので項目数が最後のデータになる
        Dim ColorVal As String
        Dim HEX_Code As String
        Dim ColorName As String


        With Arg_GraphCell
            ' Every cell passed in starts hidden.
            .Visible = False

            ''サブカテゴリーコード設定
            .SubCategoryCode = Arg_SubCategoryCode

            '' サブカテゴリー名称設定
            .SubCategoryName = DicValue(Env.DicSubCategoryAliasHarmonic, Arg_SubCategoryCode, "***")
            .CategoryCode = DicValue(Env.DicSubCategoryCategoryCodeHarmonic, Arg_SubCategoryCode, "***")
            .GraphType = DicValue(Env.DicSubCategoryGraphTypeHarmonic, Arg_SubCategoryCode, GraphType.NORMAL.ToString)

            .Unit = DicValue(Env.DicGraphUnitHarmonic, Arg_SubCategoryCode, "***")

            ' All cells share the single SettingZeroBase value.
            .ZeroBase = SettingZeroBase

            ' Runs once with target 0, so only the Case 0 branch below ever executes.
            For int_target = 0 To 0
                For int_axis = 0 To int_ary - 1 Step 1
                    ' Each entry is comma-separated text, and its first field names the series.
                    BufVal = Split(Arg_KeyValue(int_axis), ",")
                    ' Entries with fewer than four fields are skipped. Fields 1 to 3 are not read
                    ' here.
                    If BufVal.Count >= 4 Then
                        ' IndexOf is a substring test, so any entry whose first field contains the
                        ' measure name anywhere adds a series, not just an exact match.
                        If BufVal(0).IndexOf(Arg_MeasureItem) >= 0 Then
                            ColorName = BufVal(0)
                            Select Case int_target
                                Case 0

                                    ' The color looked up by series name falls back to "888888".
                                    ' It is prefixed with "0x" and converted by
                                    ' ColorTranslator.FromHtml.
                                    ColorVal = DicValue(Env.DicGraphColor1Harmonic, ColorName, "888888")
                                    HEX_Code = String.Concat("0x", ColorVal)
                                    ' The series name is the first field, and its display alias
                                    ' comes from DicGraphAliasHarmonic, with "***" when missing.
                                    .AddGraphSeries(ColorName, _
                                                     DicValue(Env.DicGraphAliasHarmonic, ColorName, "***"), _
                                                     ColorTranslator.FromHtml(HEX_Code), int_target)

                            End Select

                        End If
                    End If
                Next
            Next


        End With


    End Sub

    ''' <summary>
    ''' 時間前進ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_CursorForward_Click(sender As Object, e As System.EventArgs) Handles Btn_CursorForward.Click
        ' Only notifies the owner; this control moves no cursor itself.
        RaiseEvent ExEventCursorForward()
    End Sub


    ''' <summary>
    ''' 時間後退ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_CursorBack_Click(sender As Object, e As System.EventArgs) Handles Btn_CursorBack.Click
        RaiseEvent ExEventCursorBack()
    End Sub

    ''' <summary>
    ''' グラフコントロールのグラフをクリック時
    ''' </summary>
    ''' <param name="Poi_Screen"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventChartClick(Poi_Screen As System.Drawing.Point, Int_PosX As Integer)
        ' Screen point and X position are passed on unchanged.
        RaiseEvent ExEventChartClick(Poi_Screen, Int_PosX)
    End Sub

    ''' <summary>
    ''' 閉じるイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The panel's layout is suspended so that closing several cells re-flows only once, at
        ' PerformLayout below.
        Flp_Body.SuspendLayout()
        ' Group rule shared by the cell handlers: a checked sender acts on every checked cell, and
        ' an unchecked sender acts on itself only.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            ' The typed loop casts every child, so Flp_Body must hold only Usc_GraphCell controls.
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Chk_Select.Checked = True Then
                    obj.CloseGraph()
                End If
            Next
        Else
            With DirectCast(sender, Usc_GraphCell)
                .CloseGraph()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()

        ' Raised after closing and re-layout, so the owner sees the updated panel.
        RaiseEvent ExEventClose(sender, e)

    End Sub


    ''' <summary>
    ''' サブ表示イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same group rule as Close, but applied without suspending layout.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Chk_Select.Checked = True Then
                    ' Unchecked cells keep their DisplaySub value.
                    obj.DisplaySub = True
                End If
            Next
        Else
            With DirectCast(sender, Usc_GraphCell)
                .DisplaySub = True
            End With
        End If

        RaiseEvent ExEventDispSub(sender, e)

    End Sub


    ''' <summary>
    ''' グラフ編集イベント
    ''' </summary>
    ''' <param name="Arg_SubCategoryCode"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventEditGraph(Arg_SubCategoryCode As String)
        ' The subcategory code comes from the cell and is passed on unchanged.
        RaiseEvent ExEventEditGraph(Arg_SubCategoryCode)
    End Sub


    ''' <summary>
    ''' 最大化イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)

        'Flp_Bodyの新しいy座標をキーに、Insert順にGraphCellを格納。
        '次に、選択されているGraphCellを右クリックした場合、
        'A。1つのGraphCellのみ選択状態にして新しいY座標をキーにInsert。小さい順にGraphCellを並び替え
        ' 　選択状態ないため、並び替えによる順番変更なし→最大化対象インデックス＝選択数。
        'B。複数選択している場合。→新しいY座標をキーにInsert。小さい順にGraphCellを並び替え。
        ' 　選択状態で並び替ため、並び替えによる順番変更あり→選択されたGraphCellだけ並びを調査。
        ' 　選択されたGraphCell数と最大化対象インデックスは異なる。幅計算にはGraphCell数を使うことに注意。
        Dim SelectCount As Integer
        ' Visible cells keyed by Top give their on-screen order. Add throws if two visible cells
        ' share the same Top.
        Dim Sid_Cell As New SortedDictionary(Of Integer, Control)
        Dim IndexCounter As Integer = 0
        SelectCount = 0
        Dim NewLocationStart As Integer = 0
        Dim FirstSelectIndex As Integer = -1
        Dim LastSelectIndex As Integer = -1
        Dim NewTop As Integer = 0
        ' Defaults to the panel's client height, which is the height an unchecked sender gets.
        Dim NewLocationEnd As Integer = Flp_Body.ClientSize.Height
        ' A checked sender stretches the block from the first to the last checked cell to fill the
        ' viewport. An unchecked sender alone takes the full client height.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            '右クリックGraphCellは選択状態
            '1。操作対象のコントロールTopと表示順を取得
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Visible = True Then
                    Sid_Cell.Add(obj.Top, obj)
                End If
            Next

            '2。選択範囲の先頭・末尾インデックスと選択数、先頭より上のGraphCellの高さ合計を取得
            IndexCounter = 0
            SelectCount = 0
            For Each item As KeyValuePair(Of Integer, Control) In Sid_Cell
                Dim Cell As Usc_GraphCell = DirectCast(item.Value, Usc_GraphCell)
                If Cell.Chk_Select.Checked = True Then
                    If FirstSelectIndex = -1 Then
                        FirstSelectIndex = IndexCounter
                    End If
                    LastSelectIndex = IndexCounter
                    SelectCount += 1
                ElseIf FirstSelectIndex = -1 Then
                    ' Heights of unchecked cells above the first checked one, used later as the
                    ' scroll offset.
                    NewLocationStart += Cell.Height
                End If

                Cell = Nothing

                IndexCounter += 1                   '通算インデックス更新

            Next

            '3。選択範囲内にある未選択GraphCellの高さ合計を算出
            IndexCounter = 0
            For Each item As KeyValuePair(Of Integer, Control) In Sid_Cell
                Dim Cell As Usc_GraphCell = DirectCast(item.Value, Usc_GraphCell)

                ' Only unchecked cells lying between the first and last checked cells count,
                ' because they stay inside the block.
                If IndexCounter >= FirstSelectIndex And IndexCounter <= LastSelectIndex Then
                    If Cell.Chk_Select.Checked = False Then
                        NewTop += Cell.Height
                    End If
                End If

                Cell = Nothing

                IndexCounter += 1
            Next

            ' Checked cells share whatever height the unchecked cells inside the block leave. If
            ' those alone fill the viewport, a message is shown and nothing changes.
            If Flp_Body.ClientSize.Height > NewTop Then

                Flp_Body.SuspendLayout()

                NewLocationEnd = Flp_Body.ClientSize.Height - NewTop
                ' For example, client height 600 with a 100-pixel unchecked cell between two
                ' checked ones gives (600-100)\2 = 250 each.
                Dim NewHeight As Integer = NewLocationEnd \ SelectCount

                ' Never smaller than the sender's minimum height, so the block may then exceed the
                ' viewport.
                NewLocationEnd = System.Math.Max(NewHeight, DirectCast(sender, Usc_GraphCell).MinimumSize.Height)

                For Each item As KeyValuePair(Of Integer, Control) In Sid_Cell
                    Dim Cell As Usc_GraphCell = DirectCast(item.Value, Usc_GraphCell)
                    If Cell.Chk_Select.Checked = True Then
                        ' Only checked cells change height; unchecked cells inside the block keep
                        ' theirs.
                        Cell.SetHeight(NewLocationEnd, False)
                    End If
                    Cell = Nothing
                Next

                Flp_Body.ResumeLayout()
                Flp_Body.PerformLayout()

                ' Scrolls after layout so the first checked cell sits at the top. Continuing the
                ' example, a 150-pixel cell above it gives Y 150.
                Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, NewLocationStart)

            Else
                MessageBox.Show(My.Resources.GraphToMaxSizeError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

        Else
            '右クリックGraphCellは未選択状態
            Dim Cell As Usc_GraphCell = DirectCast(sender, Usc_GraphCell)

            Flp_Body.SuspendLayout()
            ' Height is set while layout is suspended. Cells above the sender keep their Tops, so
            ' the sum below still holds.
            Cell.SetHeight(NewLocationEnd, False)

            '自分より上にGraphCell全件の高さ
            For Each GraphCell As Usc_GraphCell In Flp_Body.Controls
                If GraphCell.Visible = True Then
                    If GraphCell.Top < Cell.Top Then
                        ' Only visible cells above the sender count toward the scroll offset.
                        NewLocationStart += GraphCell.Height
                    End If
                End If
            Next
            Flp_Body.ResumeLayout()
            Flp_Body.PerformLayout()

            ' X is taken from this control's own AutoScrollPosition, not from Flp_Body.
            Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, NewLocationStart)

            Cell = Nothing

        End If

        RaiseEvent ExEventMax(sender, e)

    End Sub


    ''' <summary>
    ''' 最小化イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        ' Same group rule as Close; the Minimize flag is set on each target cell.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Chk_Select.Checked = True Then
                    With obj
                        .Minimize = True
                    End With
                End If
            Next
        Else
            With DirectCast(sender, Usc_GraphCell)
                .Minimize = True
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()

        RaiseEvent ExEventMin(sender, e)

    End Sub


    ''' <summary>
    ''' 移動イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventMove(ByVal sender As Object, ByVal e As System.EventArgs, position As Integer)

        'Sid_Cell・・GraphCellコントロールをソートキー順に格納
        'ソートキー: 1=移動先より上の未選択 / 2=選択状態 / 3=移動先より下の未選択 / 4=非表示 + (Top + 補正値)
        Dim Sid_Cell As New SortedDictionary(Of String, Control)
        ' 1-based position of each child in Flp_Body.Controls, used to keep hidden cells' keys
        ' distinct.
        Dim OffsetCount As Integer = 0

        Flp_Body.SuspendLayout()

        '移動先座標決定(移動元の上端または下端を区切りとする)
        Dim PosY As Integer
        If position = ScaleCellMovePosition.CellTop Then
            ' Split just above the sender: an unchecked sender falls in group 3, so the checked
            ' block lands above it.
            PosY = (DirectCast(sender, Usc_GraphCell).Top - 1)
        Else
            ' Split at the sender's bottom row: an unchecked sender has Top at or below PosY,
            ' falls in group 1, and the checked block lands below it. For example, Top 200 and
            ' Height 150 give PosY 349.
            PosY = DirectCast(sender, Usc_GraphCell).Top + DirectCast(sender, Usc_GraphCell).Height - 1
        End If

        OffsetCount = 0

        For Each obj As Usc_GraphCell In Flp_Body.Controls
            OffsetCount += 1
            If obj.Visible = True Then
                Dim SortKey As String
                If obj.Chk_Select.Checked = True Then
                    ' Checked cells all go into group 2 regardless of PosY. Visible cells' keys
                    ' depend on Top alone, so two visible cells with equal Tops would make Add
                    ' throw.
                    SortKey = ("2" & Format(obj.Top + CONST_FLP_SORT_ADJUST, "000000").ToString)
                Else
                    Dim Top As Integer = obj.Top
                    If Top <= PosY Then
                        SortKey = ("1" & Format(Top + CONST_FLP_SORT_ADJUST, "000000").ToString)
                    Else
                        SortKey = ("3" & Format(Top + CONST_FLP_SORT_ADJUST, "000000").ToString)
                    End If
                End If
                Sid_Cell.Add(SortKey, obj)

            Else
                ' Hidden cells may share a Top, so their position number is added. For example,
                ' Top 0 at positions 5 and 6 gives "4500005" and "4500006".
                Sid_Cell.Add(("4" & Format(obj.Top + OffsetCount + CONST_FLP_SORT_ADJUST, "000000").ToString), obj)
            End If
        Next

        OffsetCount = 0
        For Each item As KeyValuePair(Of String, Control) In Sid_Cell
            ' Placing each control at index 0, 1, 2 and so on in key order leaves the child order
            ' identical to the sorted order.
            Flp_Body.Controls.SetChildIndex(item.Value, OffsetCount)
            OffsetCount += 1
        Next

        '全体のレイアウトを更新
        Flp_Body.ResumeLayout()
        ' Unlike the other cell handlers, this one raises no event to the owner.
        Flp_Body.PerformLayout()

    End Sub


    ''' <summary>
    ''' サイズ変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventResize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' When the resized cell is checked, every checked cell, the sender included, gets its new
        ' height through SetHeight with True.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            Flp_Body.SuspendLayout()
            Dim NewHeight As Integer = (DirectCast(sender, Usc_GraphCell).Height)
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Chk_Select.Checked = True Then
                    obj.SetHeight(NewHeight, True)
                End If
            Next
            Flp_Body.ResumeLayout()
            Flp_Body.PerformLayout()
        Else
            ' An unchecked cell only records its own current height in GraphCellHeight.
            DirectCast(sender, Usc_GraphCell).GraphCellHeight = (DirectCast(sender, Usc_GraphCell).Height)
        End If

    End Sub


    ''' <summary>
    ''' リサイズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)
        '高さをリセット

        Flp_Body.SuspendLayout()
        ' Same group rule as Close, using each target cell's ResetHeight.
        If DirectCast(sender, Usc_GraphCell).Chk_Select.Checked = True Then
            For Each obj As Usc_GraphCell In Flp_Body.Controls
                If obj.Chk_Select.Checked = True Then
                    obj.ResetHeight()
                End If
            Next
        Else
            With DirectCast(sender, Usc_GraphCell)
                .ResetHeight()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()

        RaiseEvent ExEventResetSize(sender, e)

    End Sub

    ''' <summary>
    ''' グラフヘッダーエリアからマウスが離れた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_GraphHead_MouseLeave(sender As Object, e As System.EventArgs) Handles Cht_GraphHead.MouseLeave
        ' Cursor is reset only in NORMAL mode; in print preview the cursor is left unchanged.
        Select Case RunMode
            Case FUNCTION_MODE.NORMAL
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' グラフヘッダーエリアでマウス移動時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_GraphHead_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseMove
        Select Case RunMode
            Case FUNCTION_MODE.NORMAL

                '横軸上のマウスポインタ位置を判定
                Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.OUTSIDE
                ' Sets the hit-test field that MouseDown reads, and the cursor, only in NORMAL
                ' mode.
                Dim yPos As Integer = e.Y
                Dim xPos As Integer = e.X
                Dim WidthOfY As Integer

                ' A point outside the client area counts as OUTSIDE.
                If yPos < 0 Or yPos > Cht_GraphHead.ClientSize.Height Or xPos < 0 Or xPos > Cht_GraphHead.ClientSize.Width Then
                    Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.OUTSIDE
                Else

                    Try
                        ' Pixel of axis value 1, i.e. the left end of the plot, since
                        ' AxisX.Minimum is set to 1.
                        WidthOfY = CInt(DirectCast(Cht_GraphHead.ChartAreas(0), DataVisualization.Charting.ChartArea).AxisX.ValueToPixelPosition(1))
                    Catch ex As Exception
                        ' If the pixel lookup throws, the left plot edge is estimated from
                        ' InnerPlotPosition.X as a percentage of the client width. For example,
                        ' width 800 and X 12.5 give 100. The result is never below 0.
                        WidthOfY = System.Math.Max(CInt(Cht_GraphHead.ClientSize.Width * (DirectCast(Cht_GraphHead.ChartAreas(0), DataVisualization.Charting.ChartArea).InnerPlotPosition.X / 100)), 0)
                    End Try

                    ' Right of the plot's left edge counts as CHART.
                    If xPos > WidthOfY Then
                        'チャートエリア上
                        Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.CHART
                    Else
                        '軸のスクロールバー上かを調べる
                        WidthOfY = WidthOfY - CInt(DirectCast(Cht_GraphHead.ChartAreas(0), DataVisualization.Charting.ChartArea).AxisY.ScrollBar.Size)
                        ' The strip as wide as the Y-axis scroll bar just left of the plot is
                        ' SCROLLBAR, and anything further left is SCALE.
                        If xPos > WidthOfY Then
                            Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.SCROLLBAR
                        Else
                            Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.SCALE
                        End If
                    End If

                End If

                Select Case Prv_HorizontalPositionInGraphHead
                    Case HorizontalPositionInGraphHead.CHART
                        'マウスカーソル上下線
                        Me.Cursor = Cursors.NoMoveHoriz
                    ' The horizontal-move cursor shows only over CHART.
                    Case Else
                        '上記を外れた場合
                        Me.Cursor = Cursors.Default
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' グラフヘッダーエリアでマウスクリックアップ時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_GraphHead_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Select Case RunMode
            Case FUNCTION_MODE.NORMAL
                'チャートエリア上で左ボタンを押したら目盛変更のドラッグを開始する(MouseUpで終了)
                If e.Button = MouseButtons.Left And _
                   Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.CHART Then
                    ' Start point is kept for MouseUp, where the drag distance is measured.
                    Pos_StaInGraph = e.Location
                    Prv_DragingInGraphHead = True
                    Prv_DragModeInGraphHead = DragModeInGraphHead.SCALE_CHANGE
                End If
        End Select
    End Sub

    Private Sub Cht_GraphHead_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseUp
        Select Case RunMode
            Case FUNCTION_MODE.NORMAL
                If e.Button = MouseButtons.Left Then

                    Select Case Prv_DragModeInGraphHead
                        Case DragModeInGraphHead.SCALE_CHANGE
                            ' Whole 10-pixel steps of the drag, squared. A 35-pixel drag to the
                            ' left gives 35\10 = 3, squared = 9. Integer division truncates toward
                            ' zero, so a drag of under 10 pixels gives 0.
                            Dim Int_IntervalX As Integer = CInt(((Pos_StaInGraph.X - e.X) \ CONST_AXIS_X_CONTROL_PIXEL) ^ 2)

                            ' Squaring loses the sign, so a drag to the right is negated. 35
                            ' pixels to the right gives -9.
                            If Pos_StaInGraph.X < e.X Then
                                Int_IntervalX = Int_IntervalX * -1
                            End If

                            'イベント領域へ移動量を引き渡し
                            RaiseEvent ExEventScaleChangeX(Int_IntervalX)

                            Prv_DragingInGraphHead = False
                            Prv_DragModeInGraphHead = DragModeInGraphHead.OFF
                    End Select
                    ' Cursor is reset on every left button release in NORMAL mode, even when no
                    ' drag was active.
                    Me.Cursor = Cursors.Default
                End If
        End Select
    End Sub

    Private Sub Cht_GraphHead_Resize(sender As Object, e As System.EventArgs) Handles Cht_GraphHead.Resize
        Try
            If Cht_GraphHead.ChartAreas.Count > 0 Then
                With Cht_GraphHead.ChartAreas(0).InnerPlotPosition
                    Dim ScalWidth As Single
                    ' Keeps a 100-pixel left gap as a percentage of the header width, capped at
                    ' 50. Width 800 gives 12.5 and plot width 87.5. Width 150 gives 66.7, which
                    ' the cap reduces to 50. Width 0 yields Infinity from the division and also
                    ' ends at 50.
                    ScalWidth = System.Math.Min((100 / Cht_GraphHead.ClientSize.Width) * 100, 50)
                    ' This replaces the X and width that Load copied from the V1_V cell.
                    .X = ScalWidth
                    .Width = 100 - ScalWidth
                End With
            End If
            ' If anything above throws, the Catch returns without raising this event.
            RaiseEvent ExEventScaleResize()
        Catch ex As Exception
            Return
        End Try

    End Sub

    ''' <summary>
    ''' チェックボックス一括操作
    ''' </summary>
    ''' <param name="Arg_Check"></param>
    ''' <remarks></remarks>
    Public Sub SetAllCheck(ByVal Arg_Check As Boolean)
        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()
        ' Does nothing until data has been stored through SetGraphData.
        If Ary_GraphData.Length > 0 Then
            For Each Obj In Flp_Body.Controls
                If TypeOf Obj Is Usc_GraphCell Then
                    With DirectCast(Obj, Usc_GraphCell)
                        ' Hidden cells keep their check state, so group actions never reach them
                        ' through this method.
                        If .Visible = True Then
                            .Chk_Select.Checked = Arg_Check
                        End If
                    End With
                End If
            Next
        End If
        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()

    End Sub

End Class
