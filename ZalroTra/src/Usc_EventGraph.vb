' Presents a stack of event graph cells in a flow panel beneath a header chart that shows only
' axis labels, feeds every cell the same data sets and relays the cells' events to the owner. The
' owner stores data sets with SetGraphData and then calls RefreshDisplay, which rebuilds the
' header labels from the first data set and pushes every table to each cell. Close, minimise,
' maximise, resize and reset act on every checked cell when the sender is checked, and on the
' sender alone otherwise. Moves reorder child indexes so that the flow panel lays the cells out
' again. In the work-graph run mode, a left drag across the header chart becomes a signed
' scale-change step count.
Imports CyteVik

Public Class Usc_EventGraph
#Region "定数定義"
    '--------------------定数定義--------------------
    Private Const CONST_AXIS_X_CONTROL_PIXEL As Integer = 10        '01.08.05 追加
    ''' <summary>
    ''' Name of the only series in the header chart; Load recreates it and RefreshDisplay refills
    ''' its points, so both must use this same key.
    ''' </summary>
    Private Const CONST_SERIES_HEAD As String = "HEAD"              '02.02.05 追加
    ''' <summary>
    ''' Horizontal gap in pixels: it is subtracted from each cell's width when the panel resizes,
    ''' and it is the header chart's left edge in menu-graph mode.
    ''' </summary>
    Private Const CONST_FLP_MAIN_MARGIN_H As Integer = 2            '06.20.01 追加
    ''' <summary>
    ''' Added to a cell's Top before that value is formatted as six digits in a move sort key, so
    ''' moderately negative Top values after scrolling still format as positive numbers and sort as
    ''' strings in numeric order.
    ''' </summary>
    Private Const CONST_FLP_SORT_ADJUST As Integer = 500000

    '--------------------定数定義--------------------
#End Region

#Region "変数定義"
    '--------------------変数定義--------------------
    Private Prv_GraphDataCount As Integer = -1                  '01.07.05 追加
    ''' <summary>
    ''' Mouse position where the current scale drag began on the header chart; MouseUp compares its
    ''' X with the release point.
    ''' </summary>
    Private Pos_StaInGraph As Point

    ''' <summary>
    ''' Last horizontal zone computed by MouseMove; MouseDown reads it, so a drag can only start
    ''' where the pointer was last classified as CHART.
    ''' </summary>
    Private Prv_HorizontalPositionInGraphHead As Integer = 0    '01.08.05 追加

    ''' <summary>
    ''' Zones of the header chart from left to right: the scale labels, the strip one Y scrollbar
    ''' wide just left of the first X value, and the plot area; OUTSIDE means the pointer is beyond
    ''' the client area.
    ''' </summary>
    Private Enum HorizontalPositionInGraphHead          '01.08.05 追加
        OUTSIDE = 0
        SCALE
        SCROLLBAR
        CHART
    End Enum

    Private Prv_DragingInGraphHead As Boolean = False
    ''' <summary>
    ''' MouseDown sets this to SCALE_CHANGE and MouseUp sets it back to OFF; MouseUp raises a scale
    ''' change only in SCALE_CHANGE.
    ''' </summary>
    Private Prv_DragModeInGraphHead As Integer = DragModeInGraphHead.OFF
    Private Enum DragModeInGraphHead
        OFF = 0
        SCALE_CHANGE
    End Enum


    '以下タイムスケール変更イベント
    'イベント定義：コード 宣言セクション
    Public Event ExEventScaleChangeX(ByVal Arg_Move As Integer)
    ''' <summary>
    ''' Raised after each header chart resize, once its inner plot position has been recomputed.
    ''' </summary>
    Public Event ExEventScaleResize()

    ''' <summary>
    ''' Raised only by the cursor forward and back buttons, which menu-graph mode hides.
    ''' </summary>
    Public Event ExEventCursorForward()
    Public Event ExEventCursorBack()
    Public Event ExEventChartClick(ByVal Poi_Screen As Point, ByVal Int_PosX As Integer)
    Public Event ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
    ''' <summary>
    ''' These four are raised after this control has applied the min, max, close or reset-size
    ''' action to the affected cells.
    ''' </summary>
    Public Event ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)


    Protected Prv_RunMode As Integer
    Protected Prv_CallMdiEv As Mdi_FSEVMAIN
    Protected Prv_CallMdiHm As Mdi_FSHMMAIN

    '--------------------変数定義--------------------
#End Region

    Public Sub New()
        InitializeComponent()
        ' MouseDown is attached here with AddHandler, while the other header mouse handlers use
        ' Handles clauses; without this line a scale drag can never start.
        AddHandler Cht_GraphHead.MouseDown, AddressOf Cht_GraphHead_MouseDown
    End Sub

#Region "プロパティ、フィールド定義"

#Region "プロパティ処理"
    '--------------------プロパティ処理--------------------
#Region "RunMode"
    Public Property RunMode As Integer
        Get
            Return Prv_RunMode
        End Get
        Set(ByVal Arg_RunMode As Integer)
            Prv_RunMode = Arg_RunMode
            ' Menu-graph mode hides the cursor buttons and the timestamp label, stretches the
            ' header chart to the margin and sets FullScaleMode on each cell. Any other mode only
            ' shows the two buttons again: the label stays hidden and FullScaleMode stays on if
            ' menu-graph mode was set earlier.
            Select Case RunMode
                Case Mod_Graph6315.RunModeCategory.CATE_MENUGRAPH
                    Btn_CursorBack.Visible = False              '08.02.05 モニタ用起動時用に追加
                    Btn_CursorForward.Visible = False           '08.02.05 モニタ用起動時用に追加
                    Lbl_FileDateTimeTop.Visible = False         '08.02.05 モニタ用起動時用に追加
                    With Cht_GraphHead                          '08.02.05 モニタ用起動時用に追加
                        ' The left edge moves to the margin and the width becomes the old right
                        ' edge minus the margin, so the right edge stays where it was.
                        .SetBounds(CONST_FLP_MAIN_MARGIN_H, .Top, .Right - CONST_FLP_MAIN_MARGIN_H, .Height)
                    End With  '08.02.05 モニタ用起動時用に追加
                    For Each CtlSelected In Flp_Body.Controls
                        If TypeOf CtlSelected Is Usc_EventGraphCell Then
                            With CType(CtlSelected, Usc_EventGraphCell)
                                .FullScaleMode = True
                            End With
                        End If
                    Next CtlSelected
                Case Else
                    Btn_CursorBack.Visible = True
                    Btn_CursorForward.Visible = True
            End Select

        End Set
    End Property
#End Region

#Region "CallEvMdi"
    Public Property CallMdiEv As Mdi_FSEVMAIN
        Get
            Return Prv_CallMdiEv
        End Get
        Set(ByVal Arg_Mdi_FSEVMAIN As Mdi_FSEVMAIN)
            Prv_CallMdiEv = Arg_Mdi_FSEVMAIN
        End Set
    End Property
#End Region

#Region "CallHmMdi"
    Public Property CallMdiHm As Mdi_FSHMMAIN
        Get
            Return Prv_CallMdiHm
        End Get
        Set(ByVal Arg_Mdi_FSHMMAIN As Mdi_FSHMMAIN)
            Prv_CallMdiHm = Arg_Mdi_FSHMMAIN
        End Set
    End Property
#End Region

#Region "グラフデータ"
    ''' <summary>
    ''' Data sets by index. Each must contain a GRAPH_DATA table, which RefreshDisplay reads by
    ''' name, and index 0 also supplies the header labels.
    ''' </summary>
    Protected Ary_GraphData As DataSet() = New DataSet() {}
    ''' <summary>
    ''' Grows the array to Arg_Idx + 1 entries when needed and keeps the existing ones. Storing at
    ''' index 2 into an empty array gives length 3, with entries 0 and 1 left Nothing. Cells get the
    ''' data only on the next RefreshDisplay.
    ''' </summary>
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataSet)
        If Arg_Idx >= Ary_GraphData.Length Then
            ReDim Preserve Ary_GraphData(Arg_Idx)
        End If
        Ary_GraphData(Arg_Idx) = Arg_GraphData
    End Sub
    ''' <summary>
    ''' After this, RefreshDisplay and SetAllCheck do nothing until data is stored again.
    ''' </summary>
    Public Sub ClearGraphData()
        Ary_GraphData = New DataSet() {}
    End Sub
#End Region

#Region "表示データ数"
    Protected Prv_DisplayGraphDataNum As Integer
    ''' <summary>
    ''' Minimum number of X slots: the header axis spans the larger of this value and the row count
    ''' of data set 0. Setting it forwards the value to every cell but does not redraw, so
    ''' RefreshDisplay must follow.
    ''' </summary>
    Public Property DisplayGraphDataNum As Integer
        Get
            Return Prv_DisplayGraphDataNum
        End Get
        Set(ByVal Arg_DisplayGraphDataNum As Integer)
            Prv_DisplayGraphDataNum = Arg_DisplayGraphDataNum
            'グラフセルにも、同一情報設定
            For Each CtlSelected In Flp_Body.Controls
                If TypeOf CtlSelected Is Usc_EventGraphCell Then
                    With CType(CtlSelected, Usc_EventGraphCell)
                        .DisplayGraphDataNum = Prv_DisplayGraphDataNum
                    End With
                End If
            Next CtlSelected
        End Set
    End Property
#End Region

    '--------------------プロパティ処理--------------------
#End Region

#End Region

#Region "メソッド処理"

#Region "RefreshDisplay"
    ''' <summary>
    ''' Rebuilds the header labels and axis from data set 0, then hands every stored GRAPH_DATA
    ''' table to each graph cell in index order and asks the cell to redraw with Arg_SeriesRefresh.
    ''' With no data set stored, only the layout suspend and resume run.
    ''' </summary>
    Public Sub RefreshDisplay(Optional ByVal Arg_SeriesRefresh As Boolean = False) '01.07.05 修正　02.02.05 修正
        Dim ChildCtl As Object
        Dim IdxCh As Integer
        Dim IdxGd As Integer
        ' Layout is suspended for both this control and the header chart and resumed at the end,
        ' so the many point and data changes below are laid out once.
        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()

        If Ary_GraphData.Length > 0 Then
            '------グラフヘッダ行設定：start------
            'グラフヘッダ作成用データをクリアしておく

            'グラフヘッダ作成用データを設定
            With Cht_GraphHead.Series(CONST_SERIES_HEAD)
                ' Clearing first keeps the point count equal to the slot count below instead of
                ' growing on each refresh.
                .Points.Clear()

                ' One zero-valued point per slot. With 3 rows and DisplayGraphDataNum 5 there are
                ' 5 points: rows 0 to 2 are labelled from the data, and slots 3 and 4 get a single
                ' space so they stay blank.
                For IdxCh = 0 To Math.Max(Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count, Prv_DisplayGraphDataNum) - 1 '01.07.05 修正
                    .Points.Add(New Double() {0})               '01.07.05 追加
                    If Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count > IdxCh Then
                        ' Two-line label made of the row's values in the two columns named by
                        ' GraphDataName(0) and GraphDataName(1).
                        .Points(IdxCh).AxisLabel = _
                                Ary_GraphData(0).Tables("GRAPH_DATA").Rows(IdxCh).Item(Com6315.GraphDataName(0)).ToString & _
                                Environment.NewLine & _
                                Ary_GraphData(0).Tables("GRAPH_DATA").Rows(IdxCh).Item(Com6315.GraphDataName(1)).ToString
                    Else                                        '01.07.05 追加
                        .Points(IdxCh).AxisLabel = " "          '01.07.05 追加
                    End If                                      '01.07.05 追加

                Next IdxCh
            End With

            'グラフデータ数に変更がある場合は、軸の範囲も変更する
            '01.07.05 修正 以下行を修正------------------
            If Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count <> Prv_GraphDataCount OrElse _
                    Cht_GraphHead.ChartAreas(0).AxisX.Maximum <> Math.Max(Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count, Prv_DisplayGraphDataNum) Then
                ' The axis range is recomputed when the row count or the slot count changes. Prv_GraphDataCount
                ' starts at -1, so the first call always sets it. A change to DisplayGraphDataNum
                ' alone also updates the range.
                Prv_GraphDataCount = Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count     '01.07.05 追加 
                With Cht_GraphHead.ChartAreas(0)
                    ' The axis starts at 1, so the first point sits at X = 1; MouseMove uses that
                    ' value as the left boundary of the chart zone.
                    .AxisX.Minimum = 1
                    .AxisX.Maximum = Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum)
                    ' The label interval is a fifth of the slot count but at least 2: 30 slots
                    ' give 6, and 7 slots give 1.4, which is raised to 2.
                    .AxisX.Interval = Math.Max(Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum) / 5, 2)
                End With
            End If
            '01.07.05 修正 ここまで
            '------グラフヘッダ行設定：end------

            '各グラフセルをデータベースから検索を実行
            For Each ChildCtl In Flp_Body.Controls
                If TypeOf ChildCtl Is Usc_EventGraphCell Then
                    With CType(ChildCtl, Usc_EventGraphCell)
                        ' Every cell gets every data set, whatever its visibility.
                        For IdxGd = 0 To Ary_GraphData.Length - 1
                            .SetGraphData(IdxGd, Ary_GraphData(IdxGd).Tables("GRAPH_DATA"))
                        Next IdxGd
                        .RefreshGraph(Arg_SeriesRefresh)
                    End With
                End If
            Next ChildCtl
        End If
        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()
    End Sub
#End Region

    ''' <summary>
    ''' Sums the heights of all body controls, hidden ones included. When the panel is taller than
    ''' that total, autoscroll is turned off and the vertical bar is left visible but disabled;
    ''' otherwise autoscroll takes over the bar.
    ''' </summary>
    Private Sub Flp_Body_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Flp_Body.Layout
        Dim IntHight As Integer = 0
        For Each CtlLoop As Control In Flp_Body.Controls
            IntHight += CtlLoop.Height
        Next
        If Flp_Body.Height > IntHight Then
            Flp_Body.VerticalScroll.Visible = True
            Flp_Body.VerticalScroll.Enabled = False
            Flp_Body.AutoScroll = False
        Else
            Flp_Body.VerticalScroll.Visible = False
            Flp_Body.VerticalScroll.Enabled = True
            Flp_Body.AutoScroll = True
        End If
    End Sub

    Private Sub Flp_Body_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Flp_Body.Resize
        ' Widths are computed as if a vertical scrollbar were always present. For a 500-pixel
        ' panel, a 17-pixel bar and a 2-pixel 3D border, each cell becomes 500 - 17 - 2 - 2 = 479
        ' pixels wide.
        Dim Int_Width As Integer = Flp_Body.Width - SystemInformation.VerticalScrollBarWidth
        Dim Int_CellWidth As Integer = Int_Width - SystemInformation.Border3DSize.Width
        Me.SuspendLayout()
        For Each FlpControl As Control In Flp_Body.Controls
            FlpControl.Width = Int_CellWidth - CONST_FLP_MAIN_MARGIN_H
        Next
        Flp_Body.PerformLayout()
        Me.ResumeLayout()

    End Sub

#Region "GraphTemplate"
    ''' <summary>
    ''' Wires each cell's events to the relay handlers, sets up the three fixed cells from the
    ''' GraphCodeInfoEvent key list, and builds the header chart from scratch with one series, one
    ''' chart area and no legend.
    ''' </summary>
    Private Sub Usc_Graph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '各種初期化処理
        'GraphCodeInfo取得
        Dim KeyValueArray(-1) As String
        For Each GraphCellControl In Flp_Body.Controls
            If TypeOf GraphCellControl Is Usc_EventGraphCell Then
                With CType(GraphCellControl, Usc_EventGraphCell)
                    AddHandler .ExEventChartClick, AddressOf Usc_EventGraphCell_ExEventChartClick
                    AddHandler .ExEventClose, AddressOf Usc_EventGraphCell_ExEventClose
                    AddHandler .ExEventEditGraph, AddressOf Usc_EventGraphCell_ExEventEditGraph
                    AddHandler .ExEventMax, AddressOf Usc_EventGraphCell_ExEventMax
                    AddHandler .ExEventMin, AddressOf Usc_EventGraphCell_ExEventMin
                    AddHandler .ExEventMove, AddressOf Usc_EventGraphCell_ExEventMove
                    AddHandler .ExEventResize, AddressOf Usc_EventGraphCell_ExEventResize
                    AddHandler .ExEventResetSize, AddressOf Usc_EventGraphCell_ExEventResetSize
                End With
            End If
        Next GraphCellControl
        ' KeyValueArray is shared by all three cells, and each one filters it by its own
        ' sub-category code.
        Com6315.Env.GetKeyValueArray("GraphCodeInfoEvent", KeyValueArray)

        ' Cells 1 to 3 take sub-category codes 0 to 2 in that order.
        Fnc_InitGraphCell(Usc_EventGraphCell1, KeyValueArray, Com6315.SubCategoryCodeEvent(0))
        Fnc_InitGraphCell(Usc_EventGraphCell2, KeyValueArray, Com6315.SubCategoryCodeEvent(1))
        Fnc_InitGraphCell(Usc_EventGraphCell3, KeyValueArray, Com6315.SubCategoryCodeEvent(2))

        With Cht_GraphHead
            '------------------------------------------------------------------------------------------
            '01.30.01追加 ↓
            .TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.Normal
            .Series.Clear()
            .Series.Add(CONST_SERIES_HEAD)
            .ChartAreas.Clear()
            ' Replacing the chart area drops any designer settings, so every area setting below
            ' has to be applied here.
            .ChartAreas.Add(New DataVisualization.Charting.ChartArea)
            '左上の説明欄の非表示設定
            .Legends(0).Enabled = False

            With .ChartAreas(0)
                .AxisX.IsMarginVisible = False
                .AxisX.IsStartedFromZero = False

                'InnerPlotPositionの設定を行う。01.09.05追加 ↓-------------------
                Dim objElementPosition As DataVisualization.Charting.ElementPosition _
                        = .InnerPlotPosition
                objElementPosition.Auto = False
                ' Zero plot height leaves only the X axis labels visible. X and Width are copied
                ' from cell 1's inner plot so the header labels line up over the cells' plots,
                ' until Cht_GraphHead_Resize overwrites them with its own formula.
                objElementPosition.Height = 0
                objElementPosition.Width = Usc_EventGraphCell1.Cht_Graph.ChartAreas(0).InnerPlotPosition.Width
                objElementPosition.X = Usc_EventGraphCell1.Cht_Graph.ChartAreas(0).InnerPlotPosition.X
                objElementPosition.Y = 0


                .AxisX.IsLabelAutoFit = True
                .AxisX.LabelAutoFitMinFontSize = 5
                .AxisX.LabelAutoFitMaxFontSize = 7
                .AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or _
                                        DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont Or _
                                        DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 Or _
                                        DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 Or _
                                        DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90
                ' The axis line and tick marks are drawn in the area's background colour, which
                ' hides them so only the labels show.
                .AxisX.LineColor = .BackColor
                .AxisX.MajorTickMark.LineColor = .BackColor
                .AxisY.MajorTickMark.LineColor = .BackColor

            End With
            '01.30.01追加 ↑
            '------------------------------------------------------------------------------------------
            'シリーズを作成
            .Series(CONST_SERIES_HEAD).Points.Add(New Double() {0})

        End With

    End Sub

    ''' <summary>
    ''' Sets the cell's names, category, graph type, unit and zero-base from the sub-category
    ''' dictionaries, then adds series from the key list in passes. Pass 0 adds keys that have a
    ''' first colour and pass 1 keys that have a second colour, each passing its pass number as the
    ''' last argument; pass 2 adds nothing.
    ''' </summary>
    Private Sub Fnc_InitGraphCell(ByRef Arg_GraphCell As Usc_EventGraphCell, ByRef Arg_KeyValue() As String, ByVal Arg_SubCategoryCode As String)
        Dim IntKeyNum As Integer = Arg_KeyValue.Length
        Dim Idx As Integer, IdxCnt As Integer, KeySplitValue() As String
        Dim StrDicValue As String, StrDicKey As String

        'Subカテゴリ、グラフレジェンド設定
        With Arg_GraphCell
            .SubCategoryCode = Arg_SubCategoryCode
            .SubCategoryName = DicValue(Com6315.Env.DicSubCategoryAliasEvent, Arg_SubCategoryCode, "***")
            .CategoryCode = DicValue(Com6315.Env.DicSubCategoryCategoryCodeEvent, Arg_SubCategoryCode, "***")
            .GraphType = DicValue(Com6315.Env.DicSubCategoryGraphTypeEvent, Arg_SubCategoryCode, Mod_MCALKEWC.GraphType.VALUE.ToString)
            .Unit = DicValue(Com6315.Env.DicGraphUnitEvent, Arg_SubCategoryCode, "***")
            .ZeroBase = Com6315.SettingZeroBase
            For IdxCnt = 0 To 2
                For Idx = 0 To IntKeyNum - 1
                    ' Entries are comma separated. Only entries with at least four fields whose
                    ' third field equals the sub-category code are used, and their first field
                    ' becomes the series key: for "A,B,SC,D" with code "SC", key A is looked up.
                    KeySplitValue = Split(Arg_KeyValue(Idx), ",")
                    If KeySplitValue.Count >= 4 Then
                        If KeySplitValue(2) = Arg_SubCategoryCode Then
                            StrDicKey = KeySplitValue(0)
                            Select Case IdxCnt
                                Case 0
                                    StrDicValue = DicValue(Com6315.Env.DicGraphColor1Event, StrDicKey, "------")
                                    ' A lookup result equal to the "------" argument skips the key
                                    ' for this pass. Any other result gets a 0x prefix and is read
                                    ' with ColorTranslator.FromHtml.
                                    If StrDicValue = "------" Then
                                        Continue For
                                    Else
                                        .AddGraphSeries(StrDicKey, DicValue(Com6315.Env.DicGraphAliasEvent, StrDicKey, "***"), ColorTranslator.FromHtml("0x" & StrDicValue), IdxCnt)
                                    End If
                                Case 1
                                    StrDicValue = DicValue(Com6315.Env.DicGraphColor2Event, StrDicKey, "------")
                                    If StrDicValue = "------" Then
                                        Continue For
                                    Else
                                        .AddGraphSeries(StrDicKey, DicValue(Com6315.Env.DicGraphAliasEvent, StrDicKey, "***"), ColorTranslator.FromHtml("0x" & StrDicValue), IdxCnt)
                                    End If
                                Case Else
                                    Continue For
                            End Select
                        End If
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' The cursor buttons only raise events; the owner must act on them.
    ''' </summary>
    Private Sub Btn_CursorForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CursorForward.Click
        RaiseEvent ExEventCursorForward()
    End Sub

    Private Sub Btn_CursorBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CursorBack.Click
        RaiseEvent ExEventCursorBack()
    End Sub

    Private Sub Usc_EventGraphCell_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Int_PosX As Integer)
        RaiseEvent ExEventChartClick(Poi_Screen, Int_PosX)
    End Sub

    ''' <summary>
    ''' A checked sender closes every checked cell, itself included, and an unchecked sender closes
    ''' only itself. Layout runs once afterwards and the owner is notified with the original sender.
    ''' The loop casts each body control to Usc_EventGraphCell, so the body must hold only graph
    ''' cells.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        If CType(sender, Usc_EventGraphCell).Chk_Select.Checked = True Then
            For Each Grp_Control As Usc_EventGraphCell In Flp_Body.Controls
                If Grp_Control.Chk_Select.Checked = True Then
                    Grp_Control.CloseGraph()
                End If
            Next Grp_Control
        Else
            With CType(sender, Usc_EventGraphCell)
                .CloseGraph()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventClose(sender, e)
    End Sub

    Private Sub Usc_EventGraphCell_ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
        RaiseEvent ExEventEditGraph(Arg_SubCategoryCode)
    End Sub

    ''' <summary>
    ''' Maximises the checked group or the single sender so that it fills the visible body, then
    ''' scrolls the panel to it and relays the event.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sortMax As New SortedDictionary(Of Integer, Control)
        Dim Int_MaxNum As Integer
        Dim Int_CheckCnt As Integer
        Dim Int_Height As Integer
        Dim Int_MaxHeight As Integer
        Dim Int_ScrollPos As Integer
        Dim Int_ListMaxNum As Integer
        Dim Int_StartPointMin As Integer
        Dim Int_EndPointMin As Integer
        Dim CntDic As KeyValuePair(Of Integer, Control)
        Dim GrpCell As Usc_EventGraphCell
        Dim GrpCellLoop As Usc_EventGraphCell
        Dim FlpMax As New Size


        Int_Height = 0
        Int_ScrollPos = 0
        Int_StartPointMin = 0
        Int_EndPointMin = -1
        Int_StartPointMin = -1
        Int_MaxHeight = Flp_Body.ClientSize.Height

        'サブカテゴリが複数分表示されている可能性を考慮
        If CType(sender, Usc_EventGraphCell).Chk_Select.Checked = True Then
            ' Visible cells keyed by Top give top-to-bottom order; their Top values must differ,
            ' because Add rejects duplicate keys.
            For Each Grp_Control As Usc_EventGraphCell In Flp_Body.Controls
                If Grp_Control.Visible = True Then
                    sortMax.Add(Grp_Control.Top, Grp_Control)
                End If
            Next Grp_Control
            'check数カウント、if内の値算出
            Int_ListMaxNum = 0
            Int_CheckCnt = 0
            ' The first pass records the list positions of the first and last checked cells and
            ' counts checked cells. The heights of unchecked cells above the first checked one are
            ' summed as the scroll offset.
            For Each CntDic In sortMax
                GrpCell = CType(CntDic.Value, Usc_EventGraphCell)
                If GrpCell.Chk_Select.Checked = True Then
                    If Int_StartPointMin = -1 Then
                        Int_StartPointMin = Int_ListMaxNum
                    End If
                    Int_EndPointMin = Int_ListMaxNum
                    Int_CheckCnt = Int_CheckCnt + 1
                Else
                    If Int_StartPointMin = -1 Then
                        Int_ScrollPos = Int_ScrollPos + CntDic.Value.Height
                    End If
                End If
                GrpCell = Nothing
                Int_ListMaxNum = Int_ListMaxNum + 1
            Next CntDic

            Int_ListMaxNum = 0
            ' The second pass sums the heights of unchecked cells between the first and last
            ' checked cells; those keep their size and take space from the checked ones.
            For Each CntDic In sortMax
                GrpCellLoop = CType(CntDic.Value, Usc_EventGraphCell)
                If Int_ListMaxNum >= Int_StartPointMin And _
                        Int_ListMaxNum <= Int_EndPointMin Then
                    If GrpCellLoop.Chk_Select.Checked = False Then
                        Int_Height = Int_Height + CntDic.Value.Height
                    End If
                End If
                GrpCellLoop = Nothing
                Int_ListMaxNum = Int_ListMaxNum + 1
            Next CntDic

            If Flp_Body.ClientSize.Height > Int_Height Then
                Flp_Body.SuspendLayout()
                Int_MaxHeight = Flp_Body.ClientSize.Height - Int_Height
                ' The remaining height is split evenly, with the sender's minimum height as a
                ' floor. A 600-pixel client with one 100-pixel unchecked cell between two checked
                ' cells gives (600 - 100) \ 2 = 250 each.
                Int_MaxNum = Int_MaxHeight \ Int_CheckCnt
                FlpMax = CType(sender, Usc_EventGraphCell).MinimumSize
                Int_MaxHeight = Math.Max(Int_MaxNum, FlpMax.Height)

                For Each CntDic In sortMax
                    GrpCell = CType(CntDic.Value, Usc_EventGraphCell)
                    If GrpCell.Chk_Select.Checked Then
                        GrpCell.SetHeight(Int_MaxHeight, False)
                    End If
                    GrpCell = Nothing
                Next CntDic
                Flp_Body.ResumeLayout()
                Flp_Body.PerformLayout()
                ' Scrolling by the heights above the first checked cell brings the checked block
                ' to the top of the view.
                Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, Int_ScrollPos)
            Else
                ' Reached when the unchecked cells between the checked ones are at least as tall
                ' as the client area; no cell is resized.
                MessageBox.Show(My.Resources.GraphToMaxSizeError, My.Resources.AppName, _
                                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            With CType(sender, Usc_EventGraphCell)
                Flp_Body.SuspendLayout()
                ' An unchecked sender alone takes the full client height, and the panel scrolls by
                ' the heights of the visible cells above it.
                .SetHeight(Int_MaxHeight, False)
                '前に位置する場合のみ処理を行う
                For Each GrpCell In Flp_Body.Controls
                    If GrpCell.Visible = True Then
                        If GrpCell.Top < .Top Then
                            Int_ScrollPos = Int_ScrollPos + GrpCell.Height
                        End If
                    End If
                Next GrpCell
                Flp_Body.ResumeLayout()
                Flp_Body.PerformLayout()
                Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, Int_ScrollPos)
            End With
        End If
        RaiseEvent ExEventMax(sender, e)

    End Sub

    ''' <summary>
    ''' Sets Minimize on every checked cell when the sender is checked, otherwise on the sender
    ''' only, then lays out once and relays the event.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        Dim GrpCell As Usc_EventGraphCell
        If CType(sender, Usc_EventGraphCell).Chk_Select.Checked = True Then
            For Each Grp_Control As Usc_EventGraphCell In Flp_Body.Controls
                If Grp_Control.Chk_Select.Checked = True Then
                    GrpCell = Grp_Control
                    GrpCell.Minimize = True
                    GrpCell = Nothing
                End If
            Next Grp_Control
        Else
            With CType(sender, Usc_EventGraphCell)
                .Minimize = True
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventMin(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds the body's child order so that checked cells move as one block next to the sender,
    ''' above or below it depending on position.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventMove(ByVal sender As Object, ByVal e As System.EventArgs, ByVal position As Integer)
        Dim sortMove As New SortedDictionary(Of String, Control)
        Dim IntPosition As Integer
        Dim GrpCell As Usc_EventGraphCell
        Dim sortKey As String
        Dim ControlNum As Integer

        ControlNum = 0

        Flp_Body.SuspendLayout()
        ' Reference line: one pixel above the sender's top for position 0, otherwise the last
        ' pixel row of the sender.
        If position = 0 Then
            IntPosition = CType(sender, Usc_EventGraphCell).Top - 1
        Else
            IntPosition = CType(sender, Usc_EventGraphCell).Top + CType(sender, Usc_EventGraphCell).Height - 1
        End If

        ControlNum = 0
        For Each GrpCell In Flp_Body.Controls
            Dim puralCtlTop As Integer

            ControlNum = ControlNum + 1

            ' Keys are a group digit followed by the offset Top: 1 for visible unchecked cells at
            ' or above the reference, 2 for visible checked cells, 3 for visible unchecked cells
            ' below it, and 4 for hidden cells, which also add their enumeration order.
            If GrpCell.Visible = False Then
                sortKey = "4" + Format(GrpCell.Top + ControlNum + CONST_FLP_SORT_ADJUST, "000000").ToString
            Else
                If GrpCell.Chk_Select.Checked = True Then
                    ' A checked cell at Top -120 gets "2" & "499880", which sorts before a checked
                    ' cell at Top 40 with "2500040".
                    sortKey = "2" + Format(GrpCell.Top + CONST_FLP_SORT_ADJUST, "000000").ToString
                Else
                    puralCtlTop = GrpCell.Top
                    If puralCtlTop <= IntPosition Then
                        sortKey = "1" + Format(puralCtlTop + CONST_FLP_SORT_ADJUST, "000000").ToString
                    Else
                        sortKey = "3" + Format(puralCtlTop + CONST_FLP_SORT_ADJUST, "000000").ToString
                    End If
                End If
            End If

            sortMove.Add(sortKey, GrpCell)

        Next GrpCell

        ControlNum = 0
        ' Child indexes are assigned in key order, and the flow panel places cells by child index.
        ' The checked cells become one block after the cells at or above the reference, keep their
        ' previous top-to-bottom order, and hidden cells go last.
        For Each CntDic In sortMove
            Flp_Body.Controls.SetChildIndex(CntDic.Value, ControlNum)
            ControlNum = ControlNum + 1
        Next

        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()

    End Sub

    ''' <summary>
    ''' For a checked sender, its new height is applied through SetHeight to every checked cell.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventResize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim IntHeight As Integer
        Dim thisGrpCell As Usc_EventGraphCell
        If CType(sender, Usc_EventGraphCell).Chk_Select.Checked = True Then
            Flp_Body.SuspendLayout()
            IntHeight = CType(sender, Usc_EventGraphCell).Height
            For Each Grp_Control As Usc_EventGraphCell In Flp_Body.Controls
                If Grp_Control.Chk_Select.Checked = True Then
                    thisGrpCell = Grp_Control
                    thisGrpCell.SetHeight(IntHeight, True)
                    thisGrpCell = Nothing
                End If
            Next Grp_Control
            Flp_Body.ResumeLayout()
            Flp_Body.PerformLayout()
        Else
            With CType(sender, Usc_EventGraphCell)
                ' An unchecked sender only records its new height in GraphCellHeight; no other
                ' cell changes and no event is relayed.
                .GraphCellHeight = .Height
            End With
        End If

    End Sub

    ''' <summary>
    ''' Calls ResetHeight on every checked cell when the sender is checked, otherwise on the sender
    ''' only, then lays out once and relays the event.
    ''' </summary>
    Private Sub Usc_EventGraphCell_ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        Dim GrpCell As Usc_EventGraphCell
        If CType(sender, Usc_EventGraphCell).Chk_Select.Checked = True Then
            For Each Grp_Control As Usc_EventGraphCell In Flp_Body.Controls
                If Grp_Control.Chk_Select.Checked = True Then
                    GrpCell = Grp_Control
                    GrpCell.ResetHeight()
                    GrpCell = Nothing
                End If
            Next Grp_Control
        Else
            With CType(sender, Usc_EventGraphCell)
                .ResetHeight()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventResetSize(sender, e)
    End Sub

    ''' <summary>
    ''' Restores the default cursor on leaving the header, in work-graph mode only.
    ''' </summary>
    Private Sub Cht_GraphHead_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_GraphHead.MouseLeave
        If RunMode <> Mod_Graph6315.RunModeCategory.CATE_WORKGRAPH Then Exit Sub
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' In work-graph mode, classifies the pointer into a horizontal zone of the header chart and
    ''' shows the horizontal-move cursor over the chart zone.
    ''' </summary>
    Private Sub Cht_GraphHead_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseMove
        Dim X_Pos As Integer
        Dim Y_Pos As Integer
        Dim AreaX_Pos As Integer

        If RunMode <> Mod_Graph6315.RunModeCategory.CATE_WORKGRAPH Then Exit Sub

        Prv_HorizontalPositionInGraphHead = Usc_EventGraph.HorizontalPositionInGraphHead.OUTSIDE
        Y_Pos = e.Y
        X_Pos = e.X
        With Cht_GraphHead
            If (Y_Pos < 0) Or (Y_Pos > .ClientSize.Height) Or (X_Pos < 0) Or (X_Pos > .ClientSize.Width) Then
                Prv_HorizontalPositionInGraphHead = Usc_EventGraph.HorizontalPositionInGraphHead.OUTSIDE
            Else
                Try
                    ' The pixel of X value 1 is the left boundary of the chart zone. If the
                    ' conversion throws, the inner plot's left edge, a percentage of the client
                    ' width, is used instead and clamped at 0.
                    AreaX_Pos = CInt(.ChartAreas(0).AxisX.ValueToPixelPosition(1))

                Catch ex As Exception
                    AreaX_Pos = Math.Max(CInt(Cht_GraphHead.ClientSize.Width * (.ChartAreas(0).InnerPlotPosition.X / 100)), 0)
                End Try

                If X_Pos > AreaX_Pos Then
                    Prv_HorizontalPositionInGraphHead = Usc_EventGraph.HorizontalPositionInGraphHead.CHART
                Else
                    ' The strip one Y scrollbar width to the left of that boundary is the
                    ' scrollbar zone, and anything further left is the scale zone.
                    AreaX_Pos -= CInt(.ChartAreas(0).AxisY.ScrollBar.Size)
                    If X_Pos > AreaX_Pos Then
                        Prv_HorizontalPositionInGraphHead = Usc_EventGraph.HorizontalPositionInGraphHead.SCROLLBAR
                    Else
                        Prv_HorizontalPositionInGraphHead = Usc_EventGraph.HorizontalPositionInGraphHead.SCALE
                    End If
                End If
            End If
        End With
        ' Both drag modes reach Case Else, so the cursor follows the zone even during a drag.
        Select Case Prv_DragModeInGraphHead
            Case Else
                Select Case Prv_HorizontalPositionInGraphHead
                    Case Usc_EventGraph.HorizontalPositionInGraphHead.CHART
                        Me.Cursor = Cursors.NoMoveHoriz
                    Case Else
                        Me.Cursor = Cursors.Default
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Starts a scale drag without testing the position itself, relying on the zone that MouseMove
    ''' last stored.
    ''' </summary>
    Private Sub Cht_GraphHead_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If RunMode <> Mod_Graph6315.RunModeCategory.CATE_WORKGRAPH Then Exit Sub

        'チャートエリア上で左ボタンを押したら目盛変更のドラッグを開始する(MouseUpで終了)
        If e.Button = MouseButtons.Left And _
           Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.CHART Then
            Pos_StaInGraph = e.Location
            Prv_DragingInGraphHead = True
            Prv_DragModeInGraphHead = DragModeInGraphHead.SCALE_CHANGE
        End If
    End Sub

    Private Sub Cht_GraphHead_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseUp
        Dim X_Difference As Integer

        If RunMode <> Mod_Graph6315.RunModeCategory.CATE_WORKGRAPH Then Exit Sub

        If e.Button = MouseButtons.Left Then
            Select Case Prv_DragModeInGraphHead
                Case Usc_EventGraph.DragModeInGraphHead.SCALE_CHANGE
                    ' The drag distance is integer-divided into 10-pixel steps, squared, and made
                    ' negative for a rightward drag. Pressing at 100 and releasing at 135 gives
                    ' -35 \ 10 = -3, squared 9, sent as -9; the reverse drag sends 9, and drags
                    ' under 10 pixels send 0.
                    X_Difference = CInt(((Pos_StaInGraph.X - e.X) \ CONST_AXIS_X_CONTROL_PIXEL) ^ 2)
                    If Pos_StaInGraph.X < e.X Then X_Difference = X_Difference * -1
                    RaiseEvent ExEventScaleChangeX(X_Difference)
                    Prv_DragingInGraphHead = False
                    Prv_DragModeInGraphHead = DragModeInGraphHead.OFF

            End Select
            ' The cursor resets on any left release in work-graph mode, whether or not a drag was
            ' active.
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub Cht_GraphHead_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_GraphHead.Resize
        Dim RetVal As Single

        ' Any exception while repositioning ends the handler without raising ExEventScaleResize.
        Try
            If Cht_GraphHead.ChartAreas.Count > 0 Then
                With Cht_GraphHead.ChartAreas(0).InnerPlotPosition
                    ' X is the percentage that 100 pixels make of the client width, capped at 50.
                    ' A 1000-pixel chart gets X = 10 and Width = 90, so the plot starts 100 pixels
                    ' in; below 200 pixels the cap gives 50 and 50.
                    RetVal = CSng(Math.Min((100 / Cht_GraphHead.ClientSize.Width * 100), 50))
                    .X = RetVal
                    .Width = 100 - RetVal
                End With
            End If

            RaiseEvent ExEventScaleResize()

        Catch ex As Exception
            '処理終了
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sets the checkbox of each visible cell to Arg_Check, but only once data has been stored;
    ''' hidden cells keep their current state.
    ''' </summary>
    Public Sub SetAllCheck(ByVal Arg_Check As Boolean)
        Dim CtlLoop As Object

        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()

        If Ary_GraphData.Length > 0 Then
            For Each CtlLoop In Flp_Body.Controls
                If TypeOf CtlLoop Is Usc_EventGraphCell Then
                    With CType(CtlLoop, Usc_EventGraphCell)
                        If .Visible Then .Chk_Select.Checked = Arg_Check
                    End With
                End If
            Next CtlLoop
        End If


        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()
    End Sub

#End Region

#End Region

End Class
