''' <summary>
''' A WinForms user control that plots series from one or more DataTables in a chart, beside a
''' legend grid with a visibility toggle, colour, value at the cursor and unit for each series.
''' Callers fill it with SetGraphData, SetDicGraphDisplay and AddGraphSeries and then call
''' RefreshGraph, which rebuilds the legend and chart series when asked, plots points, sets both
''' axes, styles special text values and re-applies CursorPos to fill the value column. Dragging the
''' bottom edge resizes the cell and dragging its left strip reorders it through ExEventResize and
''' ExEventMove. Dragging on the Y scale zooms through Fnc_SetScaleY and Fnc_DisplayScaleY, and the
''' header buttons only raise events for the host.
''' </summary>
Public Class Usc_EventGraphCell

#Region "Const & Enum & Struct"

    '系列データベース
    Private Const CONST_SERIES_BASE_TIME As String = "BASETIME"

    '単位制御
    Private Const CONST_UNIT_CONTROL_INIT As Int32 = 8
    Private Const CONST_UNIT_CONTROL_MIN As Int32 = 0
    Private Const CONST_UNIT_CONTROL_MAX As Int32 = 9

    '軸メモリめり込み回避（以下２つは、一つの変更でもう一つも変わらないようにする）
    Private Const CONST_AXIS_Y_ZOOM_CONTROL As Int32 = 20
    ''' <summary>
    ''' Fnc_DisplayScaleY adds labels for indexes 0 through this value, six labels for 5, and steps
    ''' them by the view range divided by a literal 5.
    ''' </summary>
    Private Const CONST_AXIS_Y_INTERVAL_NUM As Int32 = 5
    ''' <summary>
    ''' Format string handed to AutoUnitFormat for legend values in Fnc_DispValue and for point
    ''' tooltips of line graphs in RefreshGraph.
    ''' </summary>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "#,##0.00000"

    'スケーリングカテゴリコード
    Private Const CONST_SCATE_E As String = "SCATE_E"

    ''' <summary>
    ''' Passed as the position argument of ExEventMove: UPPER when the drop lands in the top half of
    ''' the client area, BOTTOM otherwise.
    ''' </summary>
    Public Enum MovePosition
        [UPPER]
        [BOTTOM]
    End Enum

    ''' <summary>
    ''' ドラッグモード
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DragMode
        OFF
        MOVE
        RESIZE
    End Enum

    ''' <summary>
    ''' ドラッグ位置
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum VerticalPosition
        'OUTSIDE領域（見た目上はマスク）
        [OUTSIDE]
        'ドラッグラインの上半分
        [UPPER_LINE]
        '判定領域上半分
        [UPPER_HALF]
        '判定領域下半分
        [BOTTOM_HALF]
        'ドラッグラインの下半分
        [BOTTOM_LINE]
    End Enum

    '値の単位と制御ステップ
    Public Structure Struct_UnitControl
        Dim Incremental As Decimal
        Dim DisplayFormat As String
        Dim RowndDown As Integer
    End Structure

    ''' <summary>
    ''' ドラッグモードinGraph
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum DragModeInGraph
        [OFF]
        [SCALE_CHANGE]
    End Enum

    ''' <summary>
    ''' ドラッグ位置inGraph
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum HorizontalPositionInGraph
        'OUTSIDE領域（見た目上はマスク）
        [OUTSIDE]
        [SCALE]
        [SCROLLBAR]
        [CHART]
    End Enum

    ''' <summary>
    ''' DGRがグラフセル時に使う列定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum LegendColumns
        [VISIBLE]
        [COLOR]
        [DISPLAYNAME]
        [VALUE]
        [UNIT]
        [NAME]
        [SERIES_INDEX]
        [GRAPH_DATA_NO]
    End Enum

#End Region

#Region "Variable"

    '移動／リサイズ系
    Private Prv_VerticalPosition As Int32 = 0
    Private Prv_Draging As Boolean = False
    Private Prv_DragMode As Int32 = DragMode.OFF
    Private Pos_Sta As Point
    ''' <summary>
    ''' Starts at -1, which no row count can equal, so the first RefreshGraph that draws always sets
    ''' the X-axis range.
    ''' </summary>
    Private Prv_GraphDataCount As Int32 = -1

    'グラフ内ドラッグ
    Private Prv_HorizontalPositionInGraph As Int32 = 0
    Private Prv_DragingInGraph As Boolean = False
    Private Prv_DragModeInGraph As Int32 = DragModeInGraph.OFF
    ''' <summary>
    ''' Y-axis values at the press and at the current or release point of a scale drag, each clamped
    ''' to the axis range by Fnc_GetPixToVal.
    ''' </summary>
    Private Prv_CursorY1 As Double
    Private Prv_CursorY2 As Double

    '値の単位と制御ステップ
    Private Prv_UnitControl() As Struct_UnitControl = {}
    Private Prv_UnitControlLB, Prv_UnitControlUB As Int32

    '表示値の調整
    Private Prv_DisplayAdjust As Boolean = True
    ''' <summary>
    ''' Extremes of the parsed values plotted by RefreshGraph across all displayed series; both stay
    ''' 0 when no value parses.
    ''' </summary>
    Private Prv_MaxValue, Prv_MinValue As Double
    Private Prv_LabelUnitAdjust As Decimal = 1
    Private Prv_LabelUnitMark As String = ""

#End Region

    ''' <summary>
    ''' MouseDown is wired here by AddHandler, not by a Handles clause; Pic_Grip_MouseDown also
    ''' forwards to the same handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf Usc_EventGraphCell_MouseDown
    End Sub

#Region "Event"

    ''' <summary>
    ''' Raised on left button release after a bottom-edge drag; the control has already changed its
    ''' own Height while the mouse moved.
    ''' </summary>
    Public Event ExEventResize(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised from DragDrop on the target cell; e carries the data given to DoDragDrop, which is
    ''' the dragged cell's Name string.
    ''' </summary>
    Public Event ExEventMove(ByVal sender As Object, ByVal e As System.EventArgs, ByVal position As Int32)
    ''' <summary>
    ''' Int_PosX is the clicked X-axis value rounded to an integer, and the point is the screen
    ''' position of that value's pixel at the clicked height.
    ''' </summary>
    Public Event ExEventChartClick(ByVal Poi_Screen As Point, ByVal Int_PosX As Int32)
    Public Event ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
    ''' <summary>
    ''' The Min, Max, Close and ResetSize events only report the button press; resizing or closing
    ''' is left to the handler.
    ''' </summary>
    Public Event ExEventMin(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventMax(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventClose(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventResetSize(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Property"

    '   GraphCellHeight
    '       機能    :   [R/W]グラフセルの高さのメモリ
    '       備考    :
    Private Prv_GraphCellHeight As Int32
    ''' <summary>
    ''' Height to return to: Load stores the initial height, SetHeight stores a new one when asked,
    ''' and ResetHeight applies it.
    ''' </summary>
    Public Property GraphCellHeight() As Int32
        Get
            Return Prv_GraphCellHeight
        End Get
        Set(ByVal value As Int32)
            Prv_GraphCellHeight = value
        End Set
    End Property

    '   CategoryCode
    '       機能    :   [R/W]カテゴリコード
    '       備考    :
    Protected Prv_CategoryCode As String
    Public Property CategoryCode() As String
        Get
            Return Prv_CategoryCode
        End Get
        Set(ByVal value As String)
            Prv_CategoryCode = value
        End Set
    End Property

    '   SubCategoryCode
    '       機能    :   [R/W]サブカテゴリコード
    '       備考    :
    Protected Prv_SubCategoryCode As String
    Public Property SubCategoryCode() As String
        Get
            Return Prv_SubCategoryCode
        End Get
        Set(ByVal value As String)
            Prv_SubCategoryCode = value
        End Set
    End Property

    '   SubCategoryName
    '       機能    :   [R/W]サブカテゴリ名
    '       備考    :
    Protected Prv_SubCategoryName As String
    ''' <summary>
    ''' Setting the name also writes it to Chk_Select's text and tooltip; RefreshGraph shows it as
    ''' the chart title in full scale mode.
    ''' </summary>
    Public Property SubCategoryName() As String
        Get
            Return Prv_SubCategoryName
        End Get
        Set(ByVal value As String)
            Prv_SubCategoryName = value
            Chk_Select.Text = value

            Tip_Main.SetToolTip(Chk_Select, value)
        End Set
    End Property

    '   GraphType
    '       機能    :   [R/W]グラフタイプ
    '       備考    :
    Protected Prv_GraphType As String
    ''' <summary>
    ''' Compared with the ToString of Mod_MCALKEWC.GraphType members to pick the chart type, the Y
    ''' scale and whether Y-scale dragging works.
    ''' </summary>
    Public Property GraphType() As String
        Get
            Return Prv_GraphType
        End Get
        Set(ByVal value As String)
            Prv_GraphType = value
        End Set
    End Property

    '   Unit
    '       機能    :   [R/W]系列データの単位
    '       備考    :
    Protected Prv_Unit As String = ""
    ''' <summary>
    ''' Written into every legend unit cell and appended after each Y-axis label by
    ''' Fnc_DisplayScaleY.
    ''' </summary>
    Public Property Unit() As String
        Get
            Return Prv_Unit
        End Get
        Set(ByVal value As String)
            Prv_Unit = value
        End Set
    End Property

    '   Ary_GraphData
    '       機能    :   [R]グラフ用データテーブル（複数対応）
    '       備考    :
    Protected Ary_GraphData() As DataTable = {}
    ''' <summary>
    ''' Grows the array when the index is past its end, keeping earlier entries; skipped slots stay
    ''' Nothing. For example, with one table stored, SetGraphData(3, t) makes the length 4 with
    ''' slots 1 and 2 empty. Table 0 sets the row count used for the X axis, the cursor limit and
    ''' the legend filter.
    ''' </summary>
    Public Sub SetGraphData(ByVal Arg_Idx As Int32, ByRef Arg_GraphData As DataTable)
        If Not (Arg_Idx < Ary_GraphData.Length) Then
            ReDim Preserve Ary_GraphData(Arg_Idx)
        End If
        Ary_GraphData(Arg_Idx) = Arg_GraphData
    End Sub
    ''' <summary>
    ''' ReDim to -1 leaves a zero-length array, which the Length checks in CursorPos and
    ''' RefreshGraph treat as having no data.
    ''' </summary>
    Public Sub ClearGraphData()
        ReDim Ary_GraphData(-1)
    End Sub

    '   Ary_DicGraphDisplay
    '       機能    :   [R]表示制御（複数対応）
    '       備考    :
    Protected Ary_DicGraphDisplay() As Dictionary(Of String, String) = {}
    ''' <summary>
    ''' Grows like SetGraphData. The dictionary at index n is queried in RefreshGraph through
    ''' DicValue with the category code, sub-category code and series name for table n, each with
    ''' Boolean.FalseString as third argument.
    ''' </summary>
    Public Sub SetDicGraphDisplay(ByVal Arg_Idx As Int32, ByRef Arg_DicGraphDisplay As Dictionary(Of String, String))
        If Not (Arg_Idx < Ary_DicGraphDisplay.Length) Then
            ReDim Preserve Ary_DicGraphDisplay(Arg_Idx)
        End If
        Ary_DicGraphDisplay(Arg_Idx) = Arg_DicGraphDisplay
    End Sub
    Public Sub ClearDicGraphDisplay()
        ReDim Ary_DicGraphDisplay(-1)
    End Sub

    '   Ary_GraphSeries
    '       機能    :   [RW]系列一覧
    '       備考    :
    Protected Ary_GraphSeries() As Cls_GraphSereis = {}
    ''' <summary>
    ''' Appends one series. Index is set to its array position, which the legend's SERIES_INDEX
    ''' column stores to map a row back here. The chart series name joins "S", the data number and
    ''' the name: data number 1 with name "Temp" gives "S1_Temp", so two adds with the same number
    ''' and name give the same chart series name.
    ''' </summary>
    Public Sub AddGraphSeries(ByVal Arg_Name As String, ByVal Arg_DisplayName As String, ByVal Arg_Color As Color, ByVal Arg_GraphDataNo As Int32)
        Dim Int_tmp As Int32

        Int_tmp = Ary_GraphSeries.Length

        ReDim Preserve Ary_GraphSeries(Int_tmp)
        Ary_GraphSeries(Int_tmp) = New Cls_GraphSereis

        Ary_GraphSeries(Int_tmp).GraphDataNo = Arg_GraphDataNo
        Ary_GraphSeries(Int_tmp).Index = Int_tmp
        Ary_GraphSeries(Int_tmp).Enabled = True
        Ary_GraphSeries(Int_tmp).Name = Arg_Name
        Ary_GraphSeries(Int_tmp).DisplayName = Arg_DisplayName
        Ary_GraphSeries(Int_tmp).Color = Arg_Color
        Ary_GraphSeries(Int_tmp).Series = "S" & Arg_GraphDataNo & "_" & Arg_Name
    End Sub

    Public Sub ClearGraphSeries()
        ReDim Ary_GraphSeries(-1)
    End Sub

    Protected Prv_CursorPos As Int32 = 1
    ''' <summary>
    ''' With no tables or no series the value is only stored. Otherwise it is clamped to 1 through
    ''' the row count of table 0 and the legend values are redrawn; with 120 rows, 500 becomes 120
    ''' and 0 becomes 1. The position is 1-based, as Fnc_DispValue subtracts 1 to get the row.
    ''' </summary>
    Public Property CursorPos() As Int32
        Get
            Return Prv_CursorPos
        End Get
        Set(ByVal value As Int32)
            If ((Ary_GraphData.Length <= 0) Or (Ary_GraphSeries.Length <= 0)) Then
                Prv_CursorPos = value
            Else
                'データ数でリミット
                If value < 1 Then
                    value = 1
                ElseIf value > Ary_GraphData(0).Rows.Count Then
                    value = Ary_GraphData(0).Rows.Count
                End If
                '保持
                Prv_CursorPos = value

                '表示
                Fnc_DispValue(Prv_CursorPos)
            End If
        End Set
    End Property

    Protected Prv_Minimize As Boolean = False
    ''' <summary>
    ''' True shrinks the control to MinimumSize height and hides the chart; False only shows the
    ''' chart again without changing the height. The Resize handler sets it to False whenever the
    ''' height moves off the minimum.
    ''' </summary>
    Public Property Minimize() As Boolean
        Get
            Return Prv_Minimize
        End Get
        Set(ByVal value As Boolean)
            Prv_Minimize = value
            If Prv_Minimize Then
                Me.Height = Me.MinimumSize.Height
                Cht_Graph.Visible = False
            Else
                Cht_Graph.Visible = True
            End If
        End Set
    End Property

    '   DisplayGraphDataNum
    '       機能    :   [R/W]表示するグラフデータ数
    '       備考    :
    Protected Prv_DisplayGraphDataNum As Int32
    ''' <summary>
    ''' Lower bound for the X-axis maximum when RefreshGraph resets the X range after the row count
    ''' changes.
    ''' </summary>
    Public Property DisplayGraphDataNum() As Int32
        Get
            Return Prv_DisplayGraphDataNum
        End Get
        Set(ByVal value As Int32)
            Prv_DisplayGraphDataNum = value
        End Set
    End Property

    '   VisibleButtons
    '       機能    :   [R/W]ボタン表示
    '       備考    :
    Protected Prv_VisibleButtons As Boolean = True
    ''' <summary>
    ''' Shows or hides all five header buttons together.
    ''' </summary>
    Public Property VisibleButtons() As Boolean
        Get
            Return Prv_VisibleButtons
        End Get
        Set(ByVal value As Boolean)
            Prv_VisibleButtons = value
            Btn_EditGraph.Visible = Prv_VisibleButtons
            Btn_Min.Visible = Prv_VisibleButtons
            Btn_ResetSize.Visible = Prv_VisibleButtons
            Btn_Max.Visible = Prv_VisibleButtons
            Btn_Close.Visible = Prv_VisibleButtons
        End Set
    End Property

    '   FullScaleMode
    '       機能    :   [R/W]フルスケールモード
    '       備考    :   Timeline用に作成
    '                   可変処理をなくす
    '                   項目名表示を左に持ってくる
    Protected Prv_FullScaleMode As Boolean = False
    ''' <summary>
    ''' True hides the grip, the chart and the buttons, collapses the legend to zero width docked
    ''' left and stretches the chart bounds to start at x 0. False restores visibility only, not the
    ''' legend's width or dock. In this mode most mouse handlers return at once and legend values
    ''' are not written.
    ''' </summary>
    Public Property FullScaleMode() As Boolean
        Get
            Return Prv_FullScaleMode
        End Get
        Set(ByVal value As Boolean)
            Prv_FullScaleMode = value

            'フルスケールモードコントロール
            Pic_Grip.Visible = Not (Prv_FullScaleMode)
            Cht_Graph.Visible = Not (Prv_FullScaleMode)
            Btn_EditGraph.Visible = Not (Prv_FullScaleMode)
            Btn_Min.Visible = Not (Prv_FullScaleMode)
            Btn_ResetSize.Visible = Not (Prv_FullScaleMode)
            Btn_Max.Visible = Not (Prv_FullScaleMode)
            Btn_Close.Visible = Not (Prv_FullScaleMode)
            If Prv_FullScaleMode Then

                '項目名
                Dgr_Legend.Width = 0
                Dgr_Legend.Dock = DockStyle.Left

                'グラフエリアを決定
                With Cht_Graph
                    .SetBounds(0, .Top, .Right - 0, .Height)
                End With
            End If
        End Set
    End Property

    Protected Prv_GraphCodeForMark As String = "V1"
    Public Property GraphCodeForMark() As String
        Get
            Return Prv_GraphCodeForMark
        End Get
        Set(ByVal value As String)
            Prv_GraphCodeForMark = value
        End Set
    End Property

    '   ZeroBase
    '       機能    :   offで0でないところの値から表示
    '       備考    :   
    Protected Prv_ZeroBase As Boolean = True
    ''' <summary>
    ''' Read by Fnc_SetScaleY outside zooming: when all data lies on one side of zero, the range is
    ''' stretched to reach zero.
    ''' </summary>
    Public Property ZeroBase() As Boolean
        Get
            Return Prv_ZeroBase
        End Get
        Set(ByVal Arg_On As Boolean)
            Prv_ZeroBase = Arg_On
        End Set
    End Property

#End Region

#Region "User_Event"

    ''' <summary>
    ''' Chooses upper or lower from the cursor position at the drop, the same split DragOver uses
    ''' for its indicator lines. The drag state is reset here too, since the drop target need not be
    ''' the cell that started the drag.
    ''' </summary>
    Private Sub Usc_EventGraphCell_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim int_Position As Int32
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Pic_LineTop.Visible = False
        Pic_LineBtm.Visible = False

        ' Integer division: for a client height of 101 the split is at 50, so y 0 to 49 means
        ' UPPER.
        If Me.PointToClient(Cursor.Position).Y < (Me.ClientSize.Height \ 2) Then
            int_Position = MovePosition.UPPER
            RaiseEvent ExEventMove(sender, e, int_Position)
        Else
            int_Position = MovePosition.BOTTOM
            RaiseEvent ExEventMove(sender, e, int_Position)
        End If


        Prv_Draging = False
        Prv_DragMode = DragMode.OFF
        Cursor = Cursors.Default
    End Sub

    Private Sub Usc_EventGraphCell_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DragLeave
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Pic_LineTop.Visible = False
        Pic_LineBtm.Visible = False
    End Sub

    ''' <summary>
    ''' Always allows a Move effect, and shows the top line for the upper half or the bottom line
    ''' for the lower half to mark where the dragged cell will go.
    ''' </summary>
    Private Sub Usc_EventGraphCell_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        e.Effect = DragDropEffects.Move
        If Me.PointToClient(Cursor.Position).Y < (Me.ClientSize.Height \ 2) Then
            Pic_LineTop.Visible = True
            Pic_LineBtm.Visible = False
        Else
            Pic_LineTop.Visible = False
            Pic_LineBtm.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Zones for a client height of 100: y 0 is UPPER_LINE, 1 to 49 UPPER_HALF, 50 to 96
    ''' BOTTOM_HALF and 97 to 100 BOTTOM_LINE. While resizing, Height follows the pointer's y but
    ''' never falls below MinimumSize height. A move begins with the first mouse move after the
    ''' press.
    ''' </summary>
    Private Sub Usc_EventGraphCell_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim tmp_ResultEffect As DragDropEffects
        Dim tmp_PositionY As Int32
        Dim HorizontalPosition As Int32

        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Prv_VerticalPosition = VerticalPosition.OUTSIDE

        tmp_PositionY = e.Y
        HorizontalPosition = e.X
        If tmp_PositionY < 0 Or tmp_PositionY > Me.ClientSize.Height Then
            Prv_VerticalPosition = VerticalPosition.OUTSIDE
        ElseIf tmp_PositionY = 0 Then
            Prv_VerticalPosition = VerticalPosition.UPPER_LINE
        ElseIf tmp_PositionY >= Me.ClientSize.Height - 3 Then
            Prv_VerticalPosition = VerticalPosition.BOTTOM_LINE
        ElseIf tmp_PositionY < Me.ClientSize.Height \ 2 Then
            Prv_VerticalPosition = VerticalPosition.UPPER_HALF
        Else
            Prv_VerticalPosition = VerticalPosition.BOTTOM_HALF
        End If

        Select Case Prv_DragMode
            Case Is = DragMode.RESIZE
                Height = Math.Max(tmp_PositionY, MinimumSize.Height)
            Case Is = DragMode.MOVE
                Chk_Select.Checked = True   'ALTキーを押した際のSelectionChangedイベント発火防止
                ' DoDragDrop does not return until the drop ends, so the state reset after it runs
                ' once per drag whatever the outcome.
                tmp_ResultEffect = DoDragDrop(Name.ToString, DragDropEffects.Move)
                Prv_Draging = False
                Prv_DragMode = DragMode.OFF
                Cursor = Cursors.Default
            Case Else
                Select Case Prv_VerticalPosition
                    Case VerticalPosition.BOTTOM_LINE
                        Cursor = Cursors.HSplit
                    Case Else
                        ' The hand cursor marks the same strip left of Chk_Select where a press
                        ' starts a move.
                        If HorizontalPosition < Chk_Select.Left Then
                            Cursor = Cursors.Hand
                        Else
                            Cursor = Cursors.Default
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The bottom 3 pixels start a resize and the area left of Chk_Select starts a move, the same
    ''' zones as Usc_EventGraphCell_MouseMove.
    ''' </summary>
    Private Sub Usc_EventGraphCell_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        ' The resize test comes first, so a press in the bottom 3 pixels that is also left of
        ' Chk_Select resizes rather than moves.
        If e.Y >= Me.ClientSize.Height - 3 Then
            Prv_DragMode = DragMode.RESIZE
        ElseIf e.X < Chk_Select.Left Then
            Prv_DragMode = DragMode.MOVE
        Else
            Exit Sub
        End If
        Pos_Sta = e.Location
        Prv_Draging = True
    End Sub

    ''' <summary>
    ''' Only a resize raises an event here; a move has already finished inside MouseMove when
    ''' DoDragDrop returned. Any left release clears the drag mode.
    ''' </summary>
    Private Sub Usc_EventGraphCell_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            '移動状態の終了
            Select Case Prv_DragMode
                Case Is = DragMode.RESIZE
                    RaiseEvent ExEventResize(sender, e)

            End Select
            Prv_Draging = False
            Prv_DragMode = DragMode.OFF
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Usc_EventGraphCell_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Int_ScrollBarWidth As Int32

        ' Records the designed height as the size ResetHeight returns to.
        GraphCellHeight = Me.Height
        'ラベルが反転しないバックカラーを使用
        Dgr_Legend.BackgroundColor = Me.BackColor
        Dgr_Legend.GridColor = Me.BackColor
        Dgr_Legend.DefaultCellStyle.BackColor = Me.BackColor
        Dgr_Legend.DefaultCellStyle.SelectionBackColor = Me.BackColor

        ' Rebuilds a single chart area; all other code addresses ChartAreas(0). Titles are not
        ' cleared here, and RefreshGraph reads a title named Title_Main.
        With Cht_Graph
            .Series.Clear()
            .ChartAreas.Clear()
            .ChartAreas.Add(New DataVisualization.Charting.ChartArea)
            .Legends.Clear()
            With .ChartAreas(0)

                With .InnerPlotPosition


                    ' Inner plot position is in percent of the chart area; Cht_Graph_Resize later
                    ' rewrites X and Width from the chart's pixel width.
                    .Auto = False
                    .Height = 100.0
                    .Width = 95.0
                    .X = 10.0
                    .Y = 5.0
                End With

                'X軸メモリ
                .AxisX.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisX.MajorTickMark.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisX.MajorGrid.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisX.LabelStyle.Enabled = False       'ラベル
                .AxisX.IsMarginVisible = False
                .AxisX.IsStartedFromZero = True

                'Y軸メモリ
                .AxisY.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisY.MajorTickMark.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisY.MajorGrid.LineColor = Color.FromArgb(128, Color.Gray)
                .AxisY.LabelAutoFitMinFontSize = 5
                .AxisY.LabelAutoFitMaxFontSize = 7
                With .AxisY.ScrollBar
                    .IsPositionedInside = True
                    ' The system scroll bar width is clamped to 5 through
                    ' CONST_AXIS_Y_ZOOM_CONTROL: 17 stays 17, 25 becomes 20, 3 becomes 5.
                    Int_ScrollBarWidth = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
                    If (Int_ScrollBarWidth < 5) Then
                        Int_ScrollBarWidth = 5
                    ElseIf (CONST_AXIS_Y_ZOOM_CONTROL < Int_ScrollBarWidth) Then
                        Int_ScrollBarWidth = CONST_AXIS_Y_ZOOM_CONTROL
                    End If
                    .Size = Int_ScrollBarWidth
                    .ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
                    .BackColor = Color.White
                    .ButtonColor = Color.FromArgb(70, Color.Silver)
                    .LineColor = Color.Black
                End With

                'カーソル
                With .CursorY
                    .IsUserEnabled = False
                    .IsUserSelectionEnabled = False
                    .LineWidth = 0
                    .SelectionColor = Color.Yellow
                End With
            End With
        End With
    End Sub

    ''' <summary>
    ''' Any height other than the minimum counts as restored, so manual resizing also shows the
    ''' chart again through the Minimize setter.
    ''' </summary>
    Private Sub Usc_EventGraphCell_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Height <> Me.MinimumSize.Height Then
            Minimize = False
        End If
    End Sub

    ''' <summary>
    ''' Clicks outside the pixel span from the X-axis minimum to maximum are ignored. Inside it, the
    ''' value is rounded by CInt, so 12.4 becomes 12, and the reported point moves to the pixel of
    ''' 12 at the clicked height. This handler runs in full scale mode too.
    ''' </summary>
    Private Sub Cht_Graph_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseClick
        Dim Int_PosX As Int32
        Dim Poi_Chart As Point = Nothing
        Dim Poi_Screen As Point = Nothing
        Dim DB_AxisstartX, DB_AxisendX As Double

        DB_AxisstartX = Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Cht_Graph.ChartAreas(0).AxisX.Minimum)
        DB_AxisendX = Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Cht_Graph.ChartAreas(0).AxisX.Maximum)
        If Not (e.X >= DB_AxisstartX AndAlso e.X <= DB_AxisendX) Then
            Exit Sub
        End If

        Int_PosX = CInt(Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X))

        Poi_Chart.X = CInt(Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_PosX))
        Poi_Chart.Y = e.Y
        Poi_Screen = Cht_Graph.PointToScreen(Poi_Chart)

        RaiseEvent ExEventChartClick(Poi_Screen, Int_PosX)
    End Sub

    ''' <summary>
    ''' Presses, moves and releases on the grip run through the control's own handlers with Me as
    ''' sender, so the same zone tests and drag state apply.
    ''' </summary>
    Private Sub Pic_Grip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseDown
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Usc_EventGraphCell_MouseDown(Me, e)
    End Sub

    Private Sub Pic_Grip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseMove
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Usc_EventGraphCell_MouseMove(Me, e)
    End Sub

    Private Sub Pic_Grip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseUp
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        Usc_EventGraphCell_MouseUp(Me, e)
    End Sub

    Private Sub Btn_EditGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_EditGraph.Click
        ' Carries the sub-category code so the handler knows which graph to edit.
        RaiseEvent ExEventEditGraph(Prv_SubCategoryCode)
    End Sub

    Private Sub Btn_Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Min.Click
        RaiseEvent ExEventMin(Me, e)
    End Sub

    Private Sub Btn_Max_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Max.Click
        RaiseEvent ExEventMax(Me, e)
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        RaiseEvent ExEventClose(Me, e)
    End Sub

    ''' <summary>
    ''' For each legend row, reads the series name and table number from the row, collects that
    ''' table's column names and takes the value at row Arg_CursorPos - 1 (cursor 1 reads row 0).
    ''' Text that parses as a Double goes through AutoUnitFormat; other text is shown as read.
    ''' </summary>
    Private Sub Fnc_DispValue(ByVal Arg_CursorPos As Int32)
        Dim Str_Value As String = String.Empty
        Dim Ary_GraphColumn(-1) As String
        Dim DB_Value As Double
        Dim Int_Column As Int32
        Dim Int_Row, Int_RowCount As Int32
        Dim Int_SeriesIndex As Int32
        Dim Int_FindIndex As Int32
        Dim Str_Name As String

        Int_RowCount = Dgr_Legend.RowCount - 1
        Int_Row = Arg_CursorPos - 1
        For Int_SeriesIndex = 0 To Int_RowCount
            ' The NAME cell holds the series name, which is also the column name looked up in the
            ' series' table.
            Str_Name = Dgr_Legend.Rows(Int_SeriesIndex).Cells(LegendColumns.NAME).Value.ToString
            Int_Column = CInt(Dgr_Legend.Rows(Int_SeriesIndex).Cells(LegendColumns.GRAPH_DATA_NO).Value)

            ' The column list is rebuilt for each row because rows may point at different tables.
            ReDim Ary_GraphColumn(-1)
            For Int_FindIndex = 0 To Ary_GraphData(Int_Column).Columns.Count - 1
                ReDim Preserve Ary_GraphColumn(Int_FindIndex)
                Ary_GraphColumn(Int_FindIndex) = Ary_GraphData(Int_Column).Columns(Int_FindIndex).ColumnName
            Next

            ' A table shorter than the cursor row shows an empty value. If the named column is
            ' missing, the value is also empty.
            If (Int_Row < Ary_GraphData(Int_Column).Rows.Count) Then
                Str_Value = ""
                Int_FindIndex = Array.IndexOf(Ary_GraphColumn, Str_Name)
                If (Int_FindIndex >= 0) Then
                    Str_Value = Ary_GraphData(Int_Column).Rows(Int_Row)(Str_Name).ToString
                    If (Double.TryParse(Str_Value, DB_Value)) Then
                        Str_Value = AutoUnitFormat(DB_Value, CONST_FORMAT_GRAPH_NUM)
                    End If
                End If
            Else
                Str_Value = ""
            End If
            If Not (Prv_FullScaleMode) Then
                If Not (Prv_SubCategoryCode = CONST_SCATE_E) Then
                    Dgr_Legend.Rows(Int_SeriesIndex).Cells(LegendColumns.VALUE).Value = Str_Value
                End If
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Column 0 toggles a series on or off and column 1 opens a colour picker; clicks on other
    ''' columns do nothing. The dialog is created on every click and disposed at the end either way.
    ''' </summary>
    Private Sub Dgr_Legend_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_Legend.CellClick
        Dim Dia_ColorDialog As New ColorDialog
        If e.ColumnIndex = 0 Then
            Dim Int_Row As Int32 = e.RowIndex
            ' SERIES_INDEX maps the row to its Ary_GraphSeries entry, whose Series name finds the
            ' chart series to enable or disable.
            Dim Int_GraphNo As Int32 = CType(Dgr_Legend.Rows(Int_Row).Cells(LegendColumns.SERIES_INDEX).Value, Int32)
            '○選択／×選択の切り替え
            Ary_GraphSeries(Int_GraphNo).Enabled = Not Ary_GraphSeries(Int_GraphNo).Enabled
            Cht_Graph.Series(Ary_GraphSeries(Int_GraphNo).Series).Enabled = Ary_GraphSeries(Int_GraphNo).Enabled

            If Ary_GraphSeries(Int_GraphNo).Enabled Then
                Fnc_SetCellImage(Dgr_Legend.Rows(Int_Row).Cells(0), My.Resources.select_on)
            Else
                Fnc_SetCellImage(Dgr_Legend.Rows(Int_Row).Cells(0), My.Resources.select_off)
            End If

        ElseIf e.ColumnIndex = 1 Then
            '色の変更
            Dia_ColorDialog.Color = Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor
            Dia_ColorDialog.AllowFullOpen = True
            Dia_ColorDialog.FullOpen = True
            Dia_ColorDialog.AnyColor = True
            Dia_ColorDialog.SolidColorOnly = False
            ' The current colour is seeded as the only custom colour, converted to a Win32 colour
            ' value.
            Dia_ColorDialog.CustomColors = New Int32() {ColorTranslator.ToWin32(Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor)}
            Dia_ColorDialog.ShowHelp = False
            If Dia_ColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The legend cell, the chart series and the colour held in Ary_GraphSeries change
                ' here, so the chosen colour survives a rebuild of the list. The visibility toggle
                ' in column 0 also updates Ary_GraphSeries, so it survives a rebuild.
                Dim Int_SeriesNo As Int32 = CType(Dgr_Legend.Rows(e.RowIndex).Cells(LegendColumns.SERIES_INDEX).Value, Int32)
                Ary_GraphSeries(Int_SeriesNo).Color = Dia_ColorDialog.Color
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Dia_ColorDialog.Color
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = Dia_ColorDialog.Color
                ' The cell text becomes the colour as six hex digits: R 255, G 128, B 0 gives
                ' "FF8000".
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = String.Format("{0:X2}{1:X2}{2:X2}", Dia_ColorDialog.Color.R, Dia_ColorDialog.Color.G, Dia_ColorDialog.Color.B)
                ' The chart series is found by the name held for this row's series, as the column
                ' 0 click does.
                Cht_Graph.Series(Ary_GraphSeries(Int_SeriesNo).Series).Color = Dia_ColorDialog.Color
            End If

        End If
        Dia_ColorDialog.Dispose()
    End Sub

#Region "Function"

    ''' <summary>
    ''' Two phases. If Arg_SeriesRefresh or Prv_DisplayAdjust is set, the chart series and legend
    ''' rows are rebuilt from Ary_GraphSeries filtered by the display dictionaries. Then, if any
    ''' series was counted, points are plotted per legend row, the axes are set, special text values
    ''' are styled and the cursor is re-applied; otherwise the control is hidden.
    ''' </summary>
    Public Sub RefreshGraph(ByVal Arg_SeriesRefresh As Boolean)
        Dim DB_Tmp As Double
        Dim Bln_First As Boolean = True
        Dim Bln_DispCategory, Bln_DispSubCategory, Bln_DispSeries As Boolean
        Dim Str_Series, Str_Name As String
        Dim Int_RowCount, Int_Row, Int_GraphNo, Int_DataRow As Int32
        Dim Int_ColumnCount, Int_Column, Int_ColumnIndex As Int32
        Dim Tag_RowsColumnMatcher As New Hashtable
        Dim Ary_TMP_UnitGraphCulumn() As String = {}

        'データなし処理
        Prv_MaxValue = 0.0
        Prv_MinValue = 0.0


        Cht_Graph.SuspendLayout()
        Dgr_Legend.SuspendLayout()
        With Cht_Graph

            ' Without both tables and series nothing happens at all: the control is not hidden and
            ' Prv_DisplayAdjust keeps its value.
            If Not ((Ary_GraphData.Length <= 0) Or (Ary_GraphSeries.Length <= 0)) Then

                '一覧編成
                If (Arg_SeriesRefresh = True) Or (Prv_DisplayAdjust = True) Then

                    '系列有り無しの数
                    DisplayGraphSeriesCount = 0

                    If (Prv_FullScaleMode) Then
                        .Titles("Title_Main").Text = Prv_SubCategoryName
                        .Titles("Title_Main").Visible = True
                    Else
                        .Titles("Title_Main").Text = ""
                        .Titles("Title_Main").Visible = False
                    End If

                    .Series.Clear()
                    ' Images in column 0 are disposed before the rows go, since Rows.Clear alone
                    ' would leave them to the garbage collector.
                    For Each Dgr_Row As DataGridViewRow In Dgr_Legend.Rows
                        Dim Img_Old As Image = TryCast(Dgr_Row.Cells(0).Value, Image)
                        If Img_Old IsNot Nothing Then
                            Img_Old.Dispose()
                        End If
                    Next
                    Dgr_Legend.Rows.Clear()

                    ' The band series is added before any data series, so it is always the first
                    ' in the collection.
                    With .Series.Add(CONST_SERIES_BASE_TIME)
                        .ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
                        .Enabled = True
                        .Color = Color.FromArgb(255, Color.LightGray)
                        .SetCustomProperty("PointWidth", "2.0") 'Barの太さ
                    End With

                    For Int_Column = 0 To Ary_GraphSeries.Length - 1
                        With (Ary_GraphSeries(Int_Column))
                            Str_Series = .Series
                            Str_Name = .Name
                            Int_GraphNo = .GraphDataNo

                            ' A series is skipped when its table number has no table or the table
                            ' has no rows.
                            If (Int_GraphNo < Ary_GraphData.Length) Then
                                If (Ary_GraphData(Int_GraphNo).Rows.Count > 0) Then

                                    ' For table 2 the display flags are not looked up, so they
                                    ' keep the values left by the previous series in this loop,
                                    ' False before the first.
                                    If (Int_GraphNo <> 2) Then
                                        Bln_DispCategory = DicValue(Ary_DicGraphDisplay(Int_GraphNo), Prv_CategoryCode, Boolean.FalseString)
                                        Bln_DispSubCategory = DicValue(Ary_DicGraphDisplay(Int_GraphNo), Prv_SubCategoryCode, Boolean.FalseString)
                                    End If

                                    If (Bln_DispCategory = True) Then
                                        If (Bln_DispSubCategory = True) Then

                                            'グループ単位で不要なデータ系系列を追加させない
                                            If (Int_GraphNo <> 2) Then
                                                Bln_DispSeries = DicValue(Ary_DicGraphDisplay(Int_GraphNo), Str_Name, Boolean.FalseString)
                                                If (Bln_DispSeries = True) Then
                                                    Tag_RowsColumnMatcher(Str_Name) = True
                                                End If
                                            End If
                                            If (Bln_DispSeries = True) Then

                                                '有効なグラフ数
                                                DisplayGraphSeriesCount = DisplayGraphSeriesCount + 1

                                                'ラフ
                                                With Cht_Graph.Series.Add(Str_Series)
                                                    Select Case Prv_GraphType
                                                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString
                                                            .ChartType = DataVisualization.Charting.SeriesChartType.Line
                                                        Case Mod_MCALKEWC.GraphType.GRAS_POINT.ToString
                                                            .ChartType = DataVisualization.Charting.SeriesChartType.Point
                                                        Case Else
                                                            .ChartType = DataVisualization.Charting.SeriesChartType.Line
                                                    End Select
                                                    .Color = Ary_GraphSeries(Int_Column).Color
                                                    .Enabled = Ary_GraphSeries(Int_Column).Enabled
                                                    '欠損値のとき補完しない
                                                    .CustomProperties = "EmptyPointValue = Zero"
                                                    With .EmptyPointStyle
                                                        .Color = Color.LightGray
                                                        .BorderWidth = 1
                                                        .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                                                    End With
                                                End With

                                                'ポイント系かADGデータシートに存在する場合に行を追加する
                                                With Dgr_Legend
                                                    ' A legend row is added only for point graphs, or
                                                    ' when table 0 has a column named like the series
                                                    ' name with table 0's TableName removed; with table
                                                    ' name "T0" and series name "T0Speed" it looks for
                                                    ' "Speed". Series added to the chart without a row
                                                    ' get no points, since plotting walks the legend
                                                    ' rows.
                                                    If Mod_MCALKEWC.GraphType.GRAS_POINT.ToString = Prv_GraphType Or _
                                                        Ary_GraphData(0).Columns.Contains(Ary_GraphSeries(Int_Column).Name.Replace(Ary_GraphData(0).TableName, "")) Then
                                                        ' Cells are filled by index in LegendColumns order;
                                                        ' the value cell stays blank until CursorPos runs at
                                                        ' the end.
                                                        Int_Row = .Rows.Add
                                                        '$毎使用
                                                        If Ary_GraphSeries(Int_Column).Enabled Then
                                                            Fnc_SetCellImage(.Rows(Int_Row).Cells(0), My.Resources.select_on)
                                                        Else
                                                            Fnc_SetCellImage(.Rows(Int_Row).Cells(0), My.Resources.select_off)
                                                        End If
                                                        .Rows(Int_Row).Cells(1).Style.BackColor = Ary_GraphSeries(Int_Column).Color
                                                        .Rows(Int_Row).Cells(1).Style.SelectionBackColor = Ary_GraphSeries(Int_Column).Color
                                                        .Rows(Int_Row).Cells(2).Value = Ary_GraphSeries(Int_Column).DisplayName
                                                        .Rows(Int_Row).Cells(3).Value = ""
                                                        .Rows(Int_Row).Cells(4).Value = Prv_Unit
                                                        .Rows(Int_Row).Cells(5).Value = Ary_GraphSeries(Int_Column).Name
                                                        .Rows(Int_Row).Cells(6).Value = Ary_GraphSeries(Int_Column).Index
                                                        .Rows(Int_Row).Cells(7).Value = Int_GraphNo
                                                    End If

                                                End With
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End With
                    Next
                End If

                '描画
                If DisplayGraphSeriesCount > 0 Then
                    'グラフ系列の数だけrowがある
                    Int_RowCount = Dgr_Legend.RowCount - 1
                    ' Every series is plotted over the row count of table 0. A row past its own
                    ' table's end, or text that does not parse, adds 0, so point index equals row
                    ' index, which the marking pass relies on. If the series' column is absent, no
                    ' points are added.
                    Int_ColumnCount = Ary_GraphData(0).Rows.Count - 1
                    For Int_Row = 0 To Int_RowCount

                        'rowから基本データを取得
                        Int_GraphNo = CType(Dgr_Legend.Rows(Int_Row).Cells(LegendColumns.SERIES_INDEX).Value, Int32)
                        Int_DataRow = Ary_GraphSeries(Int_GraphNo).GraphDataNo
                        Str_Series = Ary_GraphSeries(Int_GraphNo).Series
                        Str_Name = Ary_GraphSeries(Int_GraphNo).Name
                        .Series(Str_Series).Points.Clear()
                        ReDim Ary_TMP_UnitGraphCulumn(-1)
                        For Int_ColumnIndex = 0 To Ary_GraphData(Int_DataRow).Columns.Count - 1
                            ReDim Preserve Ary_TMP_UnitGraphCulumn(Int_ColumnIndex)
                            Ary_TMP_UnitGraphCulumn(Int_ColumnIndex) = Ary_GraphData(Int_DataRow).Columns(Int_ColumnIndex).ColumnName
                        Next

                        For Int_Column = 0 To Int_ColumnCount
                            ' The column index lookup gives the same result on every pass of this
                            ' loop.
                            Int_ColumnIndex = Array.IndexOf(Ary_TMP_UnitGraphCulumn, Str_Name)
                            If (Int_ColumnIndex >= 0) Then
                                If (Int_Column < Ary_GraphData(Int_DataRow).Rows.Count) AndAlso _
                                    (Double.TryParse(Ary_GraphData(Int_DataRow).Rows(Int_Column).Item(Str_Name).ToString, DB_Tmp) = True) Then

                                    Dim DB_dus As Double = DB_Tmp
                                    Dim Dtp_Tmp As DataVisualization.Charting.DataPoint
                                    Dtp_Tmp = .Series(Str_Series).Points.Add(DB_Tmp)
                                    ' Tooltips are set only for GRAS_LINE graphs.
                                    If (Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE.ToString) Then
                                        Dtp_Tmp.ToolTip = AutoUnitFormat(DB_Tmp, CONST_FORMAT_GRAPH_NUM)
                                    End If
                                    '最大値到達
                                    If (DB_dus > Prv_MaxValue) Or (Bln_First = True) Then
                                        Prv_MaxValue = DB_dus
                                    End If

                                    '最小値到達
                                    If (DB_dus < Prv_MinValue) Or (Bln_First = True) Then
                                        Prv_MinValue = DB_dus
                                    End If
                                    Bln_First = False
                                Else
                                    .Series(Str_Series).Points.Add(0)
                                End If
                            End If

                        Next
                    Next

                    'グラフデータ数が更新された場合
                    If (Ary_GraphData(0).Rows.Count <> Prv_GraphDataCount) Then
                        Prv_GraphDataCount = Ary_GraphData(0).Rows.Count
                        With .ChartAreas(0)

                            '初期画面でのX軸レンジを、データ数か表示数の大きい方に、
                            .AxisX.Minimum = 1
                            .AxisX.Maximum = Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum)

                            'X軸目盛り線を5分割する
                            .AxisX.MajorGrid.Interval = Math.Max(Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum) \ 5, 1)

                        End With

                    End If

                    'scale Y設定
                    Select Case Prv_GraphType
                        ' PF graphs use a fixed Y range of 1 to 3 with hand-written labels.
                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString
                            .ChartAreas(0).AxisY.Minimum = 1
                            .ChartAreas(0).AxisY.Maximum = 3
                            With .ChartAreas(0).AxisY
                                .Interval = 0.5
                                .CustomLabels.Clear()
                                .CustomLabels.Add(6, 0, "-0.0")
                                .CustomLabels.Add(5, 0, "-0.5")
                                .CustomLabels.Add(4, 0, "1.0")
                                .CustomLabels.Add(3, 0, "+0.5")
                                .CustomLabels.Add(2, 0, "+0.0")
                            End With
                        ' Point graphs use a fixed range of 0 to 6 and take labels from the first
                        ' five series' display names, so Ary_GraphSeries must hold at least five
                        ' entries here. Legend columns 5 to 7 are hidden.
                        Case Mod_MCALKEWC.GraphType.GRAS_POINT.ToString
                            With .ChartAreas(0).AxisY
                                .Maximum = 6
                                .Minimum = 0
                                .Interval = 1
                                .CustomLabels.Clear()
                                .CustomLabels.Add(2, 0, Ary_GraphSeries(4).DisplayName)
                                .CustomLabels.Add(4, 0, Ary_GraphSeries(3).DisplayName)
                                .CustomLabels.Add(6, 0, Ary_GraphSeries(2).DisplayName)
                                .CustomLabels.Add(8, 0, Ary_GraphSeries(1).DisplayName)
                                .CustomLabels.Add(10, 0, Ary_GraphSeries(0).DisplayName)
                            End With
                            For Int_ColumnIndex = 5 To 7
                                Dgr_Legend.Columns(Int_ColumnIndex).Visible = False
                            Next
                        Case Else
                            ' All other types fit the Y axis to the plotted extremes, then relabel
                            ' it.
                            Fnc_SetScaleY(Prv_MinValue, Prv_MaxValue, False)
                            Fnc_DisplayScaleY()
                    End Select
                    'バンドのX軸を設定（仮）
                    With .Series(CONST_SERIES_BASE_TIME)
                        Dim Ary_Tmp() As Double
                        .Points.Clear()
                        For Int_Column = 0 To Ary_GraphData(0).Rows.Count - 1
                            Ary_Tmp = {0.0, 0.0}

                            .Points.Add(Ary_Tmp)
                        Next
                    End With

                    ',和集合データ編成
                    For Int_Row = 0 To Int_RowCount

                        'rowから基本データを取得
                        Int_GraphNo = CType(Dgr_Legend.Rows(Int_Row).Cells(LegendColumns.SERIES_INDEX).Value, Int32)
                        Int_DataRow = Ary_GraphSeries(Int_GraphNo).GraphDataNo
                        Str_Series = Ary_GraphSeries(Int_GraphNo).Series
                        Str_Name = Ary_GraphSeries(Int_GraphNo).Name

                        'rowから実データ取得
                        ReDim Ary_TMP_UnitGraphCulumn(-1)
                        For Int_ColumnIndex = 0 To Ary_GraphData(Int_DataRow).Columns.Count - 1
                            ReDim Preserve Ary_TMP_UnitGraphCulumn(Int_ColumnIndex)
                            Ary_TMP_UnitGraphCulumn(Int_ColumnIndex) = Ary_GraphData(Int_DataRow).Columns(Int_ColumnIndex).ColumnName
                        Next

                        For Int_Column = 0 To Int_ColumnCount
                            Int_ColumnIndex = Array.IndexOf(Ary_TMP_UnitGraphCulumn, Str_Name)
                            If (Int_ColumnIndex >= 0) Then

                                'エモノ
                                If (Int_Column < Ary_GraphData(Int_DataRow).Rows.Count) Then
                                    Dim Str_Tmp As String = Trim(Ary_GraphData(Int_DataRow).Rows(Int_Column).Item(Str_Name).ToString)

                                    '特殊符号
                                    If (Str_Tmp = "----") Then
                                        If (Int_DataRow = 0) Then
                                            .Series(Str_Series).Points(Int_Column).IsEmpty = True
                                            .Series(Str_Series).Points(Int_Column).MarkerColor = Color.Gray
                                            .Series(Str_Series).Points(Int_Column).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_Column).MarkerSize = 7
                                            .Series(Str_Series).Points(Int_Column).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                            .Series(Str_Series).Points(Int_Column).ToolTip = "----"
                                        Else
                                            .Series(Str_Series).Points(Int_Column).IsEmpty = True
                                            .Series(Str_Series).Points(Int_Column).MarkerColor = Color.Transparent
                                            .Series(Str_Series).Points(Int_Column).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                                        End If
                                    ElseIf (Str_Tmp = "OL") Then
                                        .Series(Str_Series).Points(Int_Column).MarkerBorderWidth = 0
                                        .Series(Str_Series).Points(Int_Column).MarkerSize = 7
                                        .Series(Str_Series).Points(Int_Column).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                        .Series(Str_Series).Points(Int_Column).SetValueY(Cht_Graph.ChartAreas(0).AxisY.Maximum)
                                        .Series(Str_Series).Points(Int_Column).ToolTip = "OL"
                                    ElseIf (Str_Tmp = "TZBG") OrElse Str_Tmp = "TZED" OrElse Str_Tmp = "LWBT" OrElse Str_Tmp = "PWON" OrElse _
                                           Str_Tmp = "PWOF" OrElse Str_Tmp = "SDIN" OrElse Str_Tmp = "STBY" Then
                                        .Series(Str_Series).Points(Int_Column).IsEmpty = True
                                        If Int_Row = 0 Then
                                            .Series(CONST_SERIES_BASE_TIME).Points(Int_Column).SetValueY( _
                                                .ChartAreas(0).AxisY.Minimum, .ChartAreas(0).AxisY.Maximum)
                                        End If
                                    Else
                                        ' Ordinary values: table 0 gets small circles, other
                                        ' tables larger diamonds.
                                        If (Int_DataRow = 0) Then
                                            .Series(Str_Series).Points(Int_Column).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_Column).MarkerSize = 3
                                            .Series(Str_Series).Points(Int_Column).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                                        Else
                                            .Series(Str_Series).Points(Int_Column).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_Column).MarkerSize = 5
                                            .Series(Str_Series).Points(Int_Column).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
                                        End If
                                    End If
                                Else
                                    ' Rows past this table's end are emptied so no line is drawn
                                    ' to the 0 added in the first pass.
                                    .Series(Str_Series).Points(Int_Column).IsEmpty = True
                                End If

                            End If

                        Next
                    Next
                    '一覧編成
                    If (Arg_SeriesRefresh = True) Or (Prv_DisplayAdjust = True) Then
                        ' Assigning CursorPos to itself re-runs the clamp against the new row
                        ' count and refills the value column after the rebuild.
                        CursorPos = Prv_CursorPos
                    End If

                    Me.Visible = True

                    'スケール調整時は反映
                    If (Prv_DisplayAdjust = True) Then
                        ' Processes pending messages so the rescaled chart paints before the
                        ' method returns.
                        Application.DoEvents()
                    End If

                Else
                    ' With no displayable series the cell hides itself and clears its selection
                    ' check.
                    Me.Visible = False
                    Chk_Select.Checked = False
                End If
                Prv_DisplayAdjust = False

            End If

        End With

        Cht_Graph.ResumeLayout()
        Dgr_Legend.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Point and PF graphs ignore chart presses. Any left press sets Prv_DragingInGraph, but only a
    ''' press in the SCALE zone starts a scale drag and places the cursor line at the pressed value.
    ''' </summary>
    Private Sub Cht_Graph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseDown
        If Prv_FullScaleMode Then
            Exit Sub
        End If
        If Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_POINT.ToString OrElse Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then
            Exit Sub
        End If
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Prv_DragingInGraph = True
            Select Case Prv_HorizontalPositionInGraph
                Case Is = HorizontalPositionInGraph.SCALE
                    Prv_DragModeInGraph = DragModeInGraph.SCALE_CHANGE
                    Prv_CursorY1 = Fnc_GetPixToVal(e.Y)
                    Cht_Graph.ChartAreas(0).CursorY.Position = Prv_CursorY1
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Zones use the pixel of X value 1 as the plot's left edge. With that edge at 60 and a
    ''' 17-pixel scroll bar, x over 60 is CHART, 44 to 60 SCROLLBAR and 43 or less SCALE. Point
    ''' graphs return early; PF graphs are classified but their presses are ignored.
    ''' </summary>
    Private Sub Cht_Graph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseMove
        Dim Int_PositionY, Int_PositionX As Int32
        Dim Int_ChartAreaX As Int32

        If Prv_FullScaleMode Then
            Exit Sub
        End If
        If Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_POINT.ToString Then
            Exit Sub
        End If

        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.OUTSIDE

        Int_PositionY = e.Y
        Int_PositionX = e.X
        With Cht_Graph

            If Int_PositionY < 0 Or Int_PositionY > .ClientSize.Height Then
                Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.OUTSIDE
            ElseIf (Int_PositionX < 0) OrElse (Int_PositionX > .ClientSize.Width) Then
                Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.OUTSIDE
            Else
                ' If the pixel lookup throws, the edge falls back to the inner plot's X percent of
                ' the width: 10 percent of 400 pixels gives 40.
                Try
                    'X軸原点
                    Int_ChartAreaX = CInt(.ChartAreas(0).AxisX.ValueToPixelPosition(1))
                Catch ex As Exception
                    Int_ChartAreaX = Math.Max(CInt(Cht_Graph.ClientSize.Width * (.ChartAreas(0).InnerPlotPosition.X / 100.0F)), 0)
                End Try

                If (Int_PositionX > Int_ChartAreaX) Then
                    Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.CHART
                Else
                    Int_ChartAreaX = Int_ChartAreaX - CInt(.ChartAreas(0).AxisY.ScrollBar.Size)
                    If (Int_PositionX > Int_ChartAreaX) Then
                        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.SCROLLBAR
                    Else
                        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.SCALE
                    End If

                End If
            End If

        End With

        ' During a scale drag the cursor follows the pointer and the selection spans from the
        ' press value to the current value.
        Select Case Prv_DragModeInGraph
            Case Is = DragModeInGraph.SCALE_CHANGE
                Prv_CursorY2 = Fnc_GetPixToVal(e.Y)
                Cht_Graph.ChartAreas(0).CursorY.Position = Prv_CursorY2
                Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(Prv_CursorY1, Prv_CursorY2)
            Case Else

                '１つ目のGripAreaに入った場合、カーソルを変える
                Select Case Prv_HorizontalPositionInGraph
                    Case Is = HorizontalPositionInGraph.SCALE
                        If Not Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then
                            Cursor = Cursors.NoMoveVert
                        Else
                            Cursor = Cursors.Default
                        End If
                    Case Else
                        Cursor = Cursors.Default
                End Select
        End Select

    End Sub


    ''' <summary>
    ''' Ending a scale drag zooms to the values at press and release, relabels the axis and clears
    ''' the selection. A release without a scale drag only resets the cursor.
    ''' </summary>
    Private Sub Cht_Graph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseUp

        If Prv_FullScaleMode Then
            Exit Sub
        End If
        If (e.Button = Windows.Forms.MouseButtons.Left) Then

            '移動状態の終了
            Select Case Prv_DragModeInGraph
                Case Is = DragModeInGraph.SCALE_CHANGE
                    Prv_CursorY2 = Fnc_GetPixToVal(e.Y)
                    Fnc_SetScaleY(Prv_CursorY1, Prv_CursorY2, True)
                    Fnc_DisplayScaleY()
                    Cht_Graph.ChartAreas(0).CursorY.LineWidth = 0
                    Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(0.0, 0.0)
                    Prv_DragingInGraph = False
                    Prv_DragModeInGraph = DragModeInGraph.OFF
            End Select
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Sets the left plot margin so it stays about 100 pixels wide: a 400-pixel chart gives 25
    ''' percent, while 150 pixels would give 66.7 and is capped at 50. A width of 0 divides to
    ''' infinity, which the cap also turns into 50. Any exception is swallowed.
    ''' </summary>
    Private Sub Cht_Graph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_Graph.Resize
        Dim Siz_Main As Single
        Dim Ex As Exception
        Try
            With Cht_Graph
                If .ChartAreas.Count > 0 Then
                    With .ChartAreas(0).InnerPlotPosition
                        Siz_Main = CType(Math.Min(100.0 / (Cht_Graph.ClientSize.Width) * (100.0), 50), Single)
                        .X = Siz_Main

                        .Width = 100.0F - Siz_Main
                    End With
                End If
            End With

        Catch Ex
        End Try
    End Sub

    Private Sub Tmi_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Cht_Graph
            With .ChartAreas(0)
                .AxisY.ScaleView.ZoomReset(0)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Clamps the pixel to 0 through Height - 1 (250 becomes 199 for a height of 200), converts it
    ''' to an axis value, then clamps that to the axis Minimum and Maximum, since the plot margin
    ''' can map to values beyond them.
    ''' </summary>
    Private Function Fnc_GetPixToVal(ByVal Arg_Pixel As Double) As Double
        Fnc_GetPixToVal = Arg_Pixel
        With Cht_Graph
            If (Fnc_GetPixToVal >= .Height) Then
                Fnc_GetPixToVal = .Height - 1
            ElseIf Fnc_GetPixToVal < 0 Then
                Fnc_GetPixToVal = 0
            End If
            Fnc_GetPixToVal = .ChartAreas(0).AxisY.PixelPositionToValue(Fnc_GetPixToVal)
            'マージン削除対応
            If (Fnc_GetPixToVal > .ChartAreas(0).AxisY.Maximum) Then
                Fnc_GetPixToVal = .ChartAreas(0).AxisY.Maximum
            ElseIf (Fnc_GetPixToVal < .ChartAreas(0).AxisY.Minimum) Then
                Fnc_GetPixToVal = .ChartAreas(0).AxisY.Minimum
            End If
        End With

    End Function

    ''' <summary>
    ''' Stores a new Bitmap copy in the cell, then disposes the passed image and the cell's previous
    ''' image, so a caller must not use the passed image afterwards.
    ''' </summary>
    Private Sub Fnc_SetCellImage(ByVal Arg_Cell As DataGridViewCell, ByVal Arg_Resource As Image)
        Dim Img_Old As Image = TryCast(Arg_Cell.Value, Image)
        Arg_Cell.Value = New Bitmap(Arg_Resource)
        Arg_Resource.Dispose()
        If Img_Old IsNot Nothing Then
            Img_Old.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Set by the rebuild phase of RefreshGraph and zeroed by CloseGraph; when RefreshGraph does
    ''' not rebuild, it decides whether the cell draws or hides.
    ''' </summary>
    Public DisplayGraphSeriesCount As Integer = 0

    ''' <summary>
    ''' With the count at 0, a later RefreshGraph that does not rebuild takes the hide branch until
    ''' a rebuild adds series again.
    ''' </summary>
    Public Sub CloseGraph()
        Me.Visible = False
        Chk_Select.Checked = False

        DisplayGraphSeriesCount = 0
    End Sub

    '   軸変更イベント
    '       機能    :   軸が変わったときスケール調整
    '       備考    :
    Private Sub Cht_Graph_AxisViewChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Cht_Graph.AxisViewChanged
        ' Any zoom or scroll of an axis relabels the Y axis for the new view.
        Fnc_DisplayScaleY()
    End Sub

    '   Fnc_SetScaleY
    '       機能    :   スケール調整（軸レンジを着る）
    '       備考    :   最小値が0．0で最大値が0．0ときの調整も合わせて行う
    Private Sub Fnc_SetScaleY(ByVal Arg_Y1 As Double, ByVal Arg_Y2 As Double, ByVal Arg_Zoom As Boolean)
        Dim DB_Interval As Double
        Dim DB_Max, DB_Min As Double

        If (Arg_Zoom = False) And (Arg_Y1 = Arg_Y2) Then
            '0も同じ場合
            If Arg_Y1 = 0 Then
                Arg_Y1 = 1
                Arg_Y2 = -1
            Else
                Arg_Y1 = Arg_Y1 + Arg_Y1 * 0.05
                Arg_Y2 = Arg_Y2 - Arg_Y2 * 0.05
            End If
        End If

        If (Arg_Zoom = False) And (Prv_ZeroBase = True) Then
            If ((Arg_Y1 >= 0) And (Arg_Y2 >= 0)) Then
                '0より上にある場合
                If (Arg_Y1 > Arg_Y2) Then
                    '初期スケールの値に変化ない限り0ベース
                    Arg_Y2 = 0
                Else
                    Arg_Y1 = 0
                End If
            ElseIf ((Arg_Y1 <= 0) And (Arg_Y2 <= 0)) Then
                '0より下にある場合
                If (Arg_Y1 > Arg_Y2) Then
                    '初期スケールの値に変化ない限り0ベース
                    Arg_Y1 = 0
                Else
                    Arg_Y2 = 0
                End If
            End If
        End If

        If Not (Arg_Y1 = Arg_Y2) Then
            Dim DB_GraphLen As Double
            Dim DB_ScaleLen As Double
            Dim DB_GraphNum As Double

            ' The current full axis length, used only when zooming to reject a selection shorter
            ' than a thousandth of it.
            DB_GraphLen = Math.Abs(Cht_Graph.ChartAreas(0).AxisY.Maximum - Cht_Graph.ChartAreas(0).AxisY.Minimum)
            DB_ScaleLen = Math.Abs(Arg_Y1 - Arg_Y2)
            DB_Interval = DB_ScaleLen / 10
            ' The step is taken from the unrounded span, then rounded to the same precision and
            ' floored at one unit of it: a span of 2 gives 0.2, rounded to 0 and raised to 1.
            If (DB_ScaleLen > 1) Then
                Arg_Y1 = Math.Round(Arg_Y1, 0)
                Arg_Y2 = Math.Round(Arg_Y2, 0)
                DB_Interval = Math.Max(Math.Round(DB_Interval, 0), 1)
            ElseIf (DB_ScaleLen > 0.1) Then
                Arg_Y1 = Math.Round(Arg_Y1, 1)
                Arg_Y2 = Math.Round(Arg_Y2, 1)
                DB_Interval = Math.Max(Math.Round(DB_Interval, 1), 0.1)
            ElseIf (DB_ScaleLen > 0.01) Then
                Arg_Y1 = Math.Round(Arg_Y1, 2)
                Arg_Y2 = Math.Round(Arg_Y2, 2)
                DB_Interval = Math.Max(Math.Round(DB_Interval, 2), 0.01)
            ElseIf (DB_ScaleLen > 0.001) Then
                Arg_Y1 = Math.Round(Arg_Y1, 3)
                Arg_Y2 = Math.Round(Arg_Y2, 3)
                DB_Interval = Math.Max(Math.Round(DB_Interval, 3), 0.001)
            Else
                Arg_Y1 = Math.Round(Arg_Y1, 4)
                Arg_Y2 = Math.Round(Arg_Y2, 4)
                DB_Interval = Math.Max(Math.Round(DB_Interval, 4), 0.0001)
            End If


            If (Arg_Zoom = True) Then
                'サイズOK
                '一定まで縮小可能
                DB_GraphNum = DB_GraphLen / DB_ScaleLen
                ' With an axis of 0 to 53, selecting 10 to 20 gives a ratio of 5.3 and zooms; a
                ' selection narrower than 0.053 is ignored. The two values may come in either
                ' order.
                If (DB_GraphNum <= 1000) Then
                    If (Arg_Y1 < Arg_Y2) Then
                        Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Arg_Y1, Arg_Y2)
                    ElseIf (Arg_Y1 > Arg_Y2) Then
                        Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Arg_Y2, Arg_Y1)
                    End If
                End If
            Else
                ' The last two branches are reached only when rounding made the ends equal, for
                ' example 1.00001 and 1.00002 both becoming 1, and then one step pads each side.
                If (Arg_Y1 < Arg_Y2) Then
                    '軸最小値が正規軸最小値より大きいとき
                    DB_Min = Arg_Y1 - DB_Interval
                    DB_Max = Arg_Y2 + DB_Interval
                ElseIf (Arg_Y1 > Arg_Y2) Then
                    '軸最大値が正規軸最大値より大きいとき
                    DB_Min = Arg_Y2 - DB_Interval
                    DB_Max = Arg_Y1 + DB_Interval
                ElseIf (Arg_Y1 >= 0) And (Arg_Y2 >= 0) Then
                    '0より上にある場合
                    DB_Min = Arg_Y1 - DB_Interval
                    DB_Max = Arg_Y2 + DB_Interval
                ElseIf (Arg_Y1 <= 0) And (Arg_Y2 <= 0) Then
                    '0より下にある場合
                    DB_Min = Arg_Y2 - DB_Interval
                    DB_Max = Arg_Y1 + DB_Interval
                End If

                ' Data on one side of zero keeps its padded range from crossing zero; data
                ' spanning zero keeps both paddings, so 1 and -1 with step 1 give -2 to 2.
                If (Arg_Y1 >= 0) And (Arg_Y2 >= 0) Then
                    '0より上にある場合
                    If (DB_Min < 0) Then
                        DB_Min = 0
                    End If
                ElseIf (Arg_Y1 <= 0) And (Arg_Y2 <= 0) Then
                    '0より下にある場合
                    If (DB_Max > 0) Then
                        DB_Max = 0
                    End If
                End If
                Cht_Graph.ChartAreas(0).AxisY.Minimum = DB_Min
                Cht_Graph.ChartAreas(0).AxisY.Maximum = DB_Max

            End If
        End If
    End Sub

    '   Fnc_DisplayScaleY
    '       機能    :   レンジ範囲を表す文字列表示を行う
    '       備考    :   
    Private Sub Fnc_DisplayScaleY()
        Dim DB_Max, DB_Value As Double
        Dim DB_GraphLength As Double
        Dim DB_GraphInterval As Double
        Dim DB_GraphScaleLength As Double
        Dim Int_Label As Int32
        Dim Str_ToStringPara As String
        Dim DB_Tmp2 As Double
        Dim DB_Offset As Double

        With Cht_Graph.ChartAreas(0)
            '最大描画値
            If (Double.IsNaN(.AxisY.ScaleView.ViewMaximum) = True) Or (Double.IsNaN(.AxisY.ScaleView.ViewMinimum)) Then
                Exit Sub
            End If
            DB_GraphInterval = Math.Abs((.AxisY.ScaleView.ViewMaximum - .AxisY.ScaleView.ViewMinimum))
            DB_GraphLength = DB_GraphInterval / 20
            .CursorY.Interval = DB_GraphLength
            With .AxisY.ScaleView
                .SmallScrollSize = DB_GraphLength
                .SmallScrollMinSize = DB_GraphLength
            End With
            If DB_GraphInterval > 0 Then

                ' A NaN view size means no zoom is active, so the whole range is used as the label
                ' width.
                If Double.IsNaN(.AxisY.ScaleView.Size) = True Then
                    '全データ状態
                    DB_GraphScaleLength = DB_GraphInterval
                Else
                    'ズーム中
                    DB_GraphScaleLength = .AxisY.ScaleView.Size
                End If
                DB_GraphLength = DB_GraphInterval / 5
                .AxisY.Interval = DB_GraphLength

                '桁数サフィックス用に設定を戻す
                .AxisY.CustomLabels.Clear()

                '値計算用を元に戻す
                DB_Offset = .AxisY.ScaleView.ViewMinimum
                DB_Max = .AxisY.ScaleView.ViewMaximum

                '単位自動切り替え適用後の値の表示桁数を決める
                DB_Tmp2 = Math.Abs(AutoUnitValue(DB_Max) - AutoUnitValue(DB_Offset)) / 10

                If DB_Tmp2 = 0 Then
                    Str_ToStringPara = "N1"
                ElseIf DB_Tmp2 > 1 Then
                    Str_ToStringPara = "N0"
                ElseIf DB_Tmp2 > 0.1 Then
                    Str_ToStringPara = "N1"
                ElseIf DB_Tmp2 > 0.01 Then
                    Str_ToStringPara = "N2"
                ElseIf DB_Tmp2 > 0.001 Then
                    Str_ToStringPara = "N3"
                ElseIf DB_Tmp2 > 0.0001 Then
                    Str_ToStringPara = "N4"
                Else
                    Str_ToStringPara = "N5"
                End If

                DB_Value = DB_Offset
                .AxisY.CustomLabels.Clear()
                For Int_Label = 0 To CONST_AXIS_Y_INTERVAL_NUM
                    ' Each label's range reaches a full view length either side of its value, wide
                    ' enough that the chart shows every label.
                    .AxisY.CustomLabels.Add(DB_Value - DB_GraphScaleLength, DB_Value + DB_GraphScaleLength, AutoUnitFormat(DB_Value, Str_ToStringPara) & " " & Prv_Unit)
                    DB_Value = DB_Value + DB_GraphLength
                    If DB_Value > DB_Max Then
                        DB_Value = DB_Max
                    End If
                Next
            End If
        End With

    End Sub

    '   Sub SetHeight
    '       機能    :   グラフセルのサイズ設定
    '       備考    :
    Public Sub SetHeight(ByVal Arg_Height As Int32, ByVal Arg_MemoryHeight As Boolean)
        If (Arg_MemoryHeight = True) Then
            GraphCellHeight = Arg_Height
        End If
        Me.Height = Arg_Height
    End Sub

    '   Sub ResetHeight
    '       機能    :   グラフセルのサイズリセット
    '       備考    :
    Public Sub ResetHeight()
        Me.Height = GraphCellHeight
    End Sub

    ''' <summary>
    ''' サイズリセットボタン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Btn_ResetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ResetSize.Click
        RaiseEvent ExEventResetSize(Me, e)
    End Sub

#End Region

#Region "Class"

    '   Cls_GraphSereis
    '       機能    :   グラフ系列データ
    '       備考    :
    Public Class Cls_GraphSereis
        Protected _GraphdataNo As Int32 = 0
        Protected _Index As Int32 = 0
        Protected _Enabled As Boolean = True
        Protected _Name As String = ""
        Protected _DisplayName As String = ""
        Protected _Color As Color = Color.Red
        Protected _Series As String = ""

        'Property GraphDataNo
        Public Property GraphDataNo() As Int32
            Get
                Return _GraphdataNo
            End Get
            Set(ByVal Value As Int32)
                _GraphdataNo = Value
            End Set
        End Property

        'Property Index
        Public Property Index() As Int32
            Get
                Return _Index
            End Get
            Set(ByVal Value As Int32)
                _Index = Value
            End Set
        End Property

        'Property Enabled
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal Value As Boolean)
                _Enabled = Value
            End Set
        End Property

        'Property Name
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property

        'Property DisplayName
        Public Property DisplayName() As String
            Get
                Return _DisplayName
            End Get
            Set(ByVal Value As String)
                _DisplayName = Value
            End Set
        End Property

        'Property Color
        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal Value As Color)
                _Color = Value
            End Set
        End Property

        'Property Series
        Public Property Series() As String
            Get
                Return _Series
            End Get
            Set(ByVal Value As String)
                _Series = Value
            End Set
        End Property

    End Class

#End Region

End Class
