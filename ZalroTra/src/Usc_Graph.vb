' Drives a header chart and a vertical stack of graph cells inside a flow panel. The header chart
' shows only the X-axis labels taken from the first data set. Callers store data sets with
' SetGraphData and then call RefreshDisplay, which rebuilds the header labels and pushes every
' table into each cell. Cell events are wired up on Load. Close, minimize, maximize, resize, move
' and sub-display events act either on the sender alone or on every checked cell, and are then
' raised again to the owner. In RunMode 0, a left drag across the header chart becomes a signed
' X-scale change event.
Option Strict On
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports CyteVik

''' <summary>
''' Apart from Cht_GraphHead, every child of Flp_Body is handled as a Usc_GraphCell. Several loops
''' cast each child without a type check, so another control type in the panel would throw
''' InvalidCastException.
''' </summary>
Public Class Usc_Graph

#Region "定数定義"

    ''' <summary>
    ''' Number of dragged pixels per scale step in Cht_GraphHead_MouseUp; the step count is then
    ''' squared.
    ''' </summary>
    Private Const CONST_AXIS_X_CONTROL_PIXEL As Integer = 10

    ''' <summary>
    ''' Name of the only series in the header chart, created in Usc_Graph_Load and refilled in
    ''' RefreshDisplay.
    ''' </summary>
    Private Const CONST_SERIES_HEAD As String = "HEAD"
    ''' <summary>
    ''' Horizontal gap in pixels, kept between the flow panel's client width and each cell, and used
    ''' as the header chart's left edge in RunMode 3.
    ''' </summary>
    Private Const CONST_FLP_MAIN_MARGIN_H As Integer = 2
    ''' <summary>
    ''' Offset added to a cell's Top before it is formatted as six digits in
    ''' Usc_GraphCell_ExEventMove. It keeps negative Tops of scrolled cells positive and of equal
    ''' length, so the string keys sort in numeric order.
    ''' </summary>
    Private Const CONST_FLP_SORT_ADJUST As Integer = 500000

#End Region

#Region "列挙体"

    ''' <summary>
    ''' Zone of the header chart under the pointer, set by Cht_GraphHead_MouseMove from left to
    ''' right: SCALE, then SCROLLBAR, then CHART.
    ''' </summary>
    Private Enum HorizontalPositionInGraphHead As Integer
        OUTSIDE = 0
        SCALE
        SCROLLBAR
        CHART
    End Enum

    ''' <summary>
    ''' Drag state of the header chart: SCALE_CHANGE lasts from a left press in the CHART zone until
    ''' the matching left release.
    ''' </summary>
    Private Enum DragModeInGraphHead As Integer
        OFF = 0
        SCALE_CHANGE
    End Enum

    ''' <summary>RunMode の値（Normal：ファイル表示．MonitorR：全体表示）</summary>
    Public Enum Enm_DisplayMode As Integer
        Normal = 0
        MonitorR = 3
    End Enum
#End Region

#Region "呼び出し元共通"
    ''' <summary>
    ''' Raw mode value: 0 enables header dragging, 1 and 2 hide the cursor buttons, and 3 also
    ''' switches the cells to full-scale layout.
    ''' </summary>
    Protected Prv_RunMode As Integer
    Protected Prv_CallMdi As Mdi_FSVWMAIN
    Protected Prv_CallMdiEv As Mdi_FSEVMAIN
    ''' <summary>
    ''' One DataSet per index, each holding a "GRAPH_DATA" table. An empty array means no data is
    ''' loaded, and RefreshDisplay and SetAllCheck then do nothing.
    ''' </summary>
    Protected Ary_GraphData() As DataSet = {}

    ''' <summary>
    ''' Minimum number of X positions to show, so the axis can be wider than the data row count.
    ''' </summary>
    Protected Prv_DisplayGraphDataNum As Integer

#End Region

#Region "変数定義"

    ''' <summary>
    ''' Row count used for the last axis setup. It starts at -1 so the first RefreshDisplay with
    ''' data always sets the axis.
    ''' </summary>
    Private Prv_GraphDataCount As Integer = -1
    ''' <summary>
    ''' Mouse-down location in the header chart. Its X is compared with the release X to get the
    ''' drag distance.
    ''' </summary>
    Private Pos_StaInGraph As Point
    Private Prv_HorizontalPositionInGraphHead As Integer = 0
    Private Prv_DragingInGraphHead As Boolean = False
    Private Prv_DragModeInGraphHead As Integer = 0

#End Region

#Region "コンストラクタ"
    Public Sub New()
        InitializeComponent()
        ' MouseDown is attached here by hand instead of through a Handles clause.
        ' Cht_GraphHead_MouseDown has no Handles clause, so this line is its only wiring.
        AddHandler Cht_GraphHead.MouseDown, AddressOf Cht_GraphHead_MouseDown
    End Sub
#End Region

#Region "イベント定義"

    ''' <summary>
    ''' Arg_Move is the squared number of 10-pixel steps of a header drag. It is positive for a
    ''' leftward drag and negative for a rightward one.
    ''' </summary>
    Public Event ExEventScaleChangeX(ByVal Arg_Move As Integer)
    Public Event ExEventScaleResize()
    Public Event ExEventCursorForward()
    Public Event ExEventCursorBack()
    Public Event ExEventChartClick(ByVal Poi_Screen As Point, ByVal Int_PosX As Integer)
    Public Event ExEventDispSub(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
    Public Event ExEventMin(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventMax(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventClose(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExEventResetSize(ByVal sender As Object, ByVal e As EventArgs)


#End Region

#Region "プロパティ定義"
    ''' <summary>
    ''' The setter applies visibility and layout at once. Setting mode 3 and later setting another
    ''' mode shows the cursor buttons again, but does not restore the label, the chart bounds or
    ''' FullScaleMode.
    ''' </summary>
    Public Property RunMode() As Integer
        Get
            Return Prv_RunMode
        End Get
        Set(ByVal value As Integer)
            Prv_RunMode = value

            Select Case RunMode
                Case 1, 2
                    Btn_CursorBack.Visible = False
                    Btn_CursorForward.Visible = False
                Case 3
                    Btn_CursorBack.Visible = False
                    Btn_CursorForward.Visible = False
                    Lbl_FileDateTimeTop.Visible = False
                    With Cht_GraphHead
                        ' Moves the left edge to the margin while keeping the right edge. For
                        ' example, Left 80 and Width 500 (Right 580) become Left 2 and Width 578,
                        ' so Right stays 580.
                        .SetBounds(CONST_FLP_MAIN_MARGIN_H, .Top, .Right - CONST_FLP_MAIN_MARGIN_H, .Height)
                    End With
                    For Each CurControl As Object In Flp_Body.Controls
                        If TypeOf CurControl Is Usc_GraphCell Then
                            With CType(CurControl, Usc_GraphCell)
                                .FullScaleMode = True
                            End With
                        End If
                    Next
                Case Else
                    Btn_CursorBack.Visible = True
                    Btn_CursorForward.Visible = True

            End Select
        End Set
    End Property

    Public Property CallMdi() As Mdi_FSVWMAIN
        Get
            Return Prv_CallMdi
        End Get
        Set(ByVal value As Mdi_FSVWMAIN)
            Prv_CallMdi = value
        End Set
    End Property

    Public Property CallMdiEv() As Mdi_FSEVMAIN
        Get
            Return Prv_CallMdiEv
        End Get
        Set(ByVal value As Mdi_FSEVMAIN)
            Prv_CallMdiEv = value
        End Set
    End Property

    ''' <summary>
    ''' Grows the array with ReDim Preserve when the index is past its end. For example, index 2 on
    ''' an empty array gives length 3, and slots 0 and 1 stay Nothing until they are set. An index
    ''' inside the array replaces its entry.
    ''' </summary>
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataSet)
        If Arg_Idx >= Ary_GraphData.Length Then
            ReDim Preserve Ary_GraphData(Arg_Idx)
        End If
        Ary_GraphData(Arg_Idx) = Arg_GraphData

    End Sub
    Public Sub ClearGraphData()
        ' ReDim to -1 leaves a zero-length array, which RefreshDisplay and SetAllCheck read as "no
        ' data".
        ReDim Ary_GraphData(-1)
    End Sub

    Public Property DisplayGraphDataNum() As Integer
        Get
            Return Prv_DisplayGraphDataNum
        End Get
        Set(ByVal value As Integer)
            ' The new value is copied into every cell at once. The header axis picks it up only on
            ' the next RefreshDisplay.
            Prv_DisplayGraphDataNum = value
            For Each CurControl As Object In Flp_Body.Controls
                If TypeOf CurControl Is Usc_GraphCell Then
                    With CType(CurControl, Usc_GraphCell)
                        .DisplayGraphDataNum = Prv_DisplayGraphDataNum
                    End With
                End If
            Next
        End Set
    End Property

#End Region

#Region "全体描画"
    ''' <summary>
    ''' Only data set 0 drives the header chart. The axis length is the larger of its row count and
    ''' DisplayGraphDataNum. The range strings, sensor type and interval are passed through
    ''' unchanged to each cell's RefreshGraph. Without data, only the layout suspend and resume take
    ''' place.
    ''' </summary>
    Public Sub RefreshDisplay(ByVal Arg_VoltRange As String, ByVal Arg_CurrentRange As String, ByVal Arg_SensorType As String, ByVal Arg_Interval As String, Optional Arg_SeriesRefresh As Boolean = False)

        ' Layout of the control and the header chart is suspended while points and cells are
        ' rebuilt. Both resume at the end, whether or not data is present.
        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()

        Dim Int_Loop As Integer
        Dim CurControl As Object
        Dim Int_GraphData As Integer

        If Ary_GraphData.Length > 0 Then
            Dim CurSeries As DataVisualization.Charting.Series
            CurSeries = Cht_GraphHead.Series(CONST_SERIES_HEAD)
            CurSeries.Points.Clear()
            ' Adds one zero-valued point per X position; the points serve only to carry axis
            ' labels. Each label is the two GraphDataName columns of the row, joined by a line
            ' break. Positions past the last row get a single-space label. For example, 8 rows
            ' with DisplayGraphDataNum 12 give 12 points, and the last 4 have blank labels.
            For Int_Loop = 0 To Math.Max(Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count, Prv_DisplayGraphDataNum) - 1
                CurSeries.Points.Add(New Double() {0})
                If Int_Loop < Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count Then
                    CurSeries.Points(Int_Loop).AxisLabel = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Int_Loop).Item(Com6315.GraphDataName(0)).ToString & _
                                                            Environment.NewLine & _
                                                            Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Int_Loop).Item(Com6315.GraphDataName(1)).ToString
                Else
                    CurSeries.Points(Int_Loop).AxisLabel = " "
                End If
            Next

            ' Axis limits are recomputed when the row count or the resulting axis maximum changes.
            ' The -1 start value forces setup on the first call.
            If Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count <> Prv_GraphDataCount OrElse _
               Cht_GraphHead.ChartAreas(0).AxisX.Maximum <> Math.Max(Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count, Prv_DisplayGraphDataNum) Then
                Prv_GraphDataCount = Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count
                With Cht_GraphHead.ChartAreas(0)
                    .AxisX.Minimum = 1
                    .AxisX.Maximum = Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum)
                    ' The label interval is a fifth of the axis length, but no less than 2. For
                    ' example, 23 positions give 23\5 = 4, and 7 positions give 7\5 = 1, which is
                    ' raised to 2.
                    .AxisX.Interval = Math.Max(Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum) \ 5, 2)
                End With
            End If

            For Each CurControl In Flp_Body.Controls

                If TypeOf (CurControl) Is Usc_GraphCell Then

                    With CType(CurControl, Usc_GraphCell)

                        ' Each cell receives every data set's table at its own index before it
                        ' redraws, so all cells share the same data.
                        For Int_GraphData = 0 To Ary_GraphData.Length - 1
                            .SetGraphData(Int_GraphData, Ary_GraphData(Int_GraphData).Tables("GRAPH_DATA"))
                        Next

                        .RefreshGraph(Arg_SeriesRefresh, Arg_Interval, _
                                      Arg_VoltRange, Arg_CurrentRange, Arg_SensorType, Nothing, Nothing)
                    End With
                End If
            Next
        End If
        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()

    End Sub

    Private Sub Flp_Body_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Flp_Body.Resize

        Me.SuspendLayout()
        Dim CurControl As Windows.Forms.Control

        For Each CurControl In Flp_Body.Controls
            ' Stretches every child to the panel's client width minus the margin. The explicit
            ' PerformLayout lets the flow panel rewrap at the new widths.
            CurControl.Width = Flp_Body.ClientSize.Width - CONST_FLP_MAIN_MARGIN_H
        Next

        Flp_Body.PerformLayout()
        Me.ResumeLayout()

    End Sub
#End Region


#Region "Usc_Graph_Load"
    Private Sub Usc_Graph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ary_KeyValue() As String = {}

        ' Cell events are hooked here instead of in the constructor, so they are attached once,
        ' when the control loads.
        For Each As_Object In Flp_Body.Controls
            If TypeOf As_Object Is Usc_GraphCell Then
                With CType(As_Object, Usc_GraphCell)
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


        ' Fills Ary_KeyValue with the "GraphCodeInfoPower" entries. Fnc_InitGraphCell scans these
        ' entries to find the series of each cell.
        Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", Ary_KeyValue)
        ' Cells 1 to 30 are bound in order to SubCategoryCodePower indexes 0 to 29, so that array
        ' needs at least 30 entries.
        Fnc_InitGraphCell(Usc_GraphCell1, Ary_KeyValue, Com6315.SubCategoryCodePower(0))
        Fnc_InitGraphCell(Usc_GraphCell2, Ary_KeyValue, Com6315.SubCategoryCodePower(1))
        Fnc_InitGraphCell(Usc_GraphCell3, Ary_KeyValue, Com6315.SubCategoryCodePower(2))
        Fnc_InitGraphCell(Usc_GraphCell4, Ary_KeyValue, Com6315.SubCategoryCodePower(3))
        Fnc_InitGraphCell(Usc_GraphCell5, Ary_KeyValue, Com6315.SubCategoryCodePower(4))
        Fnc_InitGraphCell(Usc_GraphCell6, Ary_KeyValue, Com6315.SubCategoryCodePower(5))
        Fnc_InitGraphCell(Usc_GraphCell7, Ary_KeyValue, Com6315.SubCategoryCodePower(6))
        Fnc_InitGraphCell(Usc_GraphCell8, Ary_KeyValue, Com6315.SubCategoryCodePower(7))
        Fnc_InitGraphCell(Usc_GraphCell9, Ary_KeyValue, Com6315.SubCategoryCodePower(8))
        Fnc_InitGraphCell(Usc_GraphCell10, Ary_KeyValue, Com6315.SubCategoryCodePower(9))
        Fnc_InitGraphCell(Usc_GraphCell11, Ary_KeyValue, Com6315.SubCategoryCodePower(10))
        Fnc_InitGraphCell(Usc_GraphCell12, Ary_KeyValue, Com6315.SubCategoryCodePower(11))
        Fnc_InitGraphCell(Usc_GraphCell13, Ary_KeyValue, Com6315.SubCategoryCodePower(12))
        Fnc_InitGraphCell(Usc_GraphCell14, Ary_KeyValue, Com6315.SubCategoryCodePower(13))
        Fnc_InitGraphCell(Usc_GraphCell15, Ary_KeyValue, Com6315.SubCategoryCodePower(14))
        Fnc_InitGraphCell(Usc_GraphCell16, Ary_KeyValue, Com6315.SubCategoryCodePower(15))
        Fnc_InitGraphCell(Usc_GraphCell17, Ary_KeyValue, Com6315.SubCategoryCodePower(16))
        Fnc_InitGraphCell(Usc_GraphCell18, Ary_KeyValue, Com6315.SubCategoryCodePower(17))
        Fnc_InitGraphCell(Usc_GraphCell19, Ary_KeyValue, Com6315.SubCategoryCodePower(18))
        Fnc_InitGraphCell(Usc_GraphCell20, Ary_KeyValue, Com6315.SubCategoryCodePower(19))
        Fnc_InitGraphCell(Usc_GraphCell21, Ary_KeyValue, Com6315.SubCategoryCodePower(20))
        Fnc_InitGraphCell(Usc_GraphCell22, Ary_KeyValue, Com6315.SubCategoryCodePower(21))
        Fnc_InitGraphCell(Usc_GraphCell23, Ary_KeyValue, Com6315.SubCategoryCodePower(22))
        Fnc_InitGraphCell(Usc_GraphCell24, Ary_KeyValue, Com6315.SubCategoryCodePower(23))
        Fnc_InitGraphCell(Usc_GraphCell25, Ary_KeyValue, Com6315.SubCategoryCodePower(24))
        Fnc_InitGraphCell(Usc_GraphCell26, Ary_KeyValue, Com6315.SubCategoryCodePower(25))
        Fnc_InitGraphCell(Usc_GraphCell27, Ary_KeyValue, Com6315.SubCategoryCodePower(26))
        Fnc_InitGraphCell(Usc_GraphCell28, Ary_KeyValue, Com6315.SubCategoryCodePower(27))
        Fnc_InitGraphCell(Usc_GraphCell29, Ary_KeyValue, Com6315.SubCategoryCodePower(28))
        Fnc_InitGraphCell(Usc_GraphCell30, Ary_KeyValue, Com6315.SubCategoryCodePower(29))
        ' Cell 28 is hidden right after it is set up. Visibility is checked by the maximize, move
        ' and check-all logic, so this cell takes no part in them.
        Usc_GraphCell28.Visible = False

        With Cht_GraphHead

            .TextAntiAliasingQuality = DataVisualization.Charting.TextAntiAliasingQuality.Normal
            ' The header chart is rebuilt with one named series and one new chart area.
            ' Legends.Item(0) requires a legend to already exist, since none is added here.
            .Series.Clear()
            .Series.Add(CONST_SERIES_HEAD)
            .ChartAreas.Clear()
            .ChartAreas.Add(New DataVisualization.Charting.ChartArea)
            .Legends.Item(0).Enabled = False

            With .ChartAreas(0)
                .AxisX.IsMarginVisible = False
                .AxisX.IsStartedFromZero = False
                ' The inner plot height is set to zero so only the X-axis labels take up room. X
                ' and Width are copied from cell 1's plot so the header labels line up with the
                ' cell plots, until Cht_GraphHead_Resize recalculates them.
                With .InnerPlotPosition
                    .Auto = False
                    .Height = 0
                    .Width = Usc_GraphCell1.Cht_Graph.ChartAreas(0).InnerPlotPosition.Width
                    .X = Usc_GraphCell1.Cht_Graph.ChartAreas(0).InnerPlotPosition.X
                    .Y = 0
                End With
                .AxisX.IsLabelAutoFit = True
                .AxisX.LabelAutoFitMinFontSize = 5
                .AxisX.LabelAutoFitMaxFontSize = 7
                .AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont Or _
                DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or _
                DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 Or _
                DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 Or _
                DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90
                ' The axis line and major tick marks are drawn in the area's back color, which
                ' hides them and leaves only the labels visible.
                .AxisX.LineColor = .BackColor
                .AxisX.MajorTickMark.LineColor = .BackColor
                .AxisY.MajorTickMark.LineColor = .BackColor
            End With

            ' Gives the header series a single point until RefreshDisplay replaces its points.
            .Series(CONST_SERIES_HEAD).Points.Add(New Double() {0})

        End With
    End Sub
#End Region

    ''' <summary>
    ''' Sets the cell's code, name, category, graph type and unit from dictionaries, falling back to
    ''' "***" or LINE when a key is missing. Then it adds series in three passes over the key-value
    ''' list, so a cell gets all pass-0 series first, then pass 1, then pass 2.
    ''' </summary>
    Private Sub Fnc_InitGraphCell(ByRef Arg_GraphCell As Usc_GraphCell, ByRef Arg_KeyValue() As String, ByVal Arg_SubCategoryCode As String)

        Dim AryStr_Cut() As String
        Dim str_GraphCode As String
        Dim str_Cut_GraphData As String

        Dim Int_KeyValue As Integer = Arg_KeyValue.Length

        Arg_GraphCell.SubCategoryCode = Arg_SubCategoryCode
        Arg_GraphCell.SubCategoryName = Mod_MCALKEWC.DicValue(Com6315.Env.DicSubCategoryAlias, Arg_SubCategoryCode, "***")
        Arg_GraphCell.CategoryCode = Mod_MCALKEWC.DicValue(Com6315.Env.DicSubCategoryCategoryCode, Arg_SubCategoryCode, "***")
        Arg_GraphCell.GraphType = Mod_MCALKEWC.DicValue(Com6315.Env.DicSubCategoryGraphType, Arg_SubCategoryCode, Mod_MCALKEWC.GraphType.LINE.ToString())
        Arg_GraphCell.Unit = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphUnit, Arg_SubCategoryCode, "***")
        Arg_GraphCell.ZeroBase = Com6315.SettingZeroBase

        For Int_GraphNumber As Integer = 0 To 2
            For Int_loop As Integer = 0 To Int_KeyValue - 1

                ' An entry is used only when it has at least four comma-separated fields and its
                ' third field equals the cell's sub-category code. Its first field is the graph
                ' data key. For example, an entry "K1,a,S1,b" adds series K1 to the cell whose
                ' code is S1.
                AryStr_Cut = Split(Arg_KeyValue(Int_loop), ",")
                If AryStr_Cut.Count >= 4 Then
                    If AryStr_Cut(2) = Arg_SubCategoryCode Then
                        str_Cut_GraphData = AryStr_Cut(0)

                        Select Case Int_GraphNumber
                            Case 0
                                ' Passes 0 and 1 always add a series, using a fixed default color
                                ' code when the key is missing. The code is prefixed with "0x"
                                ' before ColorTranslator.FromHtml parses it.
                                str_GraphCode = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphColor1, str_Cut_GraphData, "888888")
                                Arg_GraphCell.AddGraphSeries(str_Cut_GraphData, Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, str_Cut_GraphData, "***"), System.Drawing.ColorTranslator.FromHtml("0x" & str_GraphCode), Int_GraphNumber)

                            Case 1
                                str_GraphCode = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphColor2, str_Cut_GraphData, "888888")
                                Arg_GraphCell.AddGraphSeries(str_Cut_GraphData, Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, str_Cut_GraphData, "***"), System.Drawing.ColorTranslator.FromHtml("0x" & str_GraphCode), Int_GraphNumber)

                            Case 2
                                ' In the sum pass, the default "------" marks a key with no sum
                                ' color. Such keys are skipped, so only configured keys get a
                                ' third series.
                                str_GraphCode = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphColorSum, str_Cut_GraphData, "------")
                                If str_GraphCode <> "------" Then
                                    Arg_GraphCell.AddGraphSeries(str_Cut_GraphData, Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, str_Cut_GraphData, "***"), System.Drawing.ColorTranslator.FromHtml("0x" & str_GraphCode), Int_GraphNumber)
                                End If
                        End Select

                    End If
                End If
            Next
        Next
    End Sub

#Region "カーソルフォワード／バック"
    Private Sub Btn_CursorForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_CursorForward.Click
        ' The button only raises the event; the owner of this control moves the cursor.
        RaiseEvent ExEventCursorForward()
    End Sub

    Private Sub Btn_CursorBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_CursorBack.Click
        RaiseEvent ExEventCursorBack()
    End Sub

#End Region

#Region "カーソルライン描画"
    Private Sub Usc_GraphCell_ExEventChartClick(Poi_Screen As Point, ByVal Int_PosX As Integer)
        ' Forwards a cell's click, with its screen point and X position, unchanged to the owner.
        RaiseEvent ExEventChartClick(Poi_Screen, Int_PosX)
    End Sub
#End Region

#Region "UserControl閉じるボタン処理"
    Private Sub Usc_GraphCell_ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)

        Flp_Body.SuspendLayout()
        ' If the sender is checked, all checked cells close together; otherwise only the sender
        ' closes. Layout is suspended around the closes and forced once at the end.
        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then
            For Each CurControl As Usc_GraphCell In Flp_Body.Controls
                If CurControl.Chk_Select.Checked Then
                    CurControl.CloseGraph()
                End If
            Next
        Else
            With CType(sender, Usc_GraphCell)
                .CloseGraph()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventClose(sender, e)

    End Sub

#End Region

#Region "サブグラフ表示処理"
    Private Sub Usc_GraphCell_ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shows the sub display on the sender alone or on every checked cell, following the same
        ' checked-group rule as close, and then notifies the owner.
        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then
            For Each CurControl As Usc_GraphCell In Flp_Body.Controls
                If CurControl.Chk_Select.Checked Then
                    CurControl.DisplaySub = True
                End If
            Next
        Else
            With CType(sender, Usc_GraphCell)
                .DisplaySub = True
            End With
        End If
        RaiseEvent ExEventDispSub(sender, e)

    End Sub
#End Region

#Region "グラフ編集処理"
    Private Sub Usc_GraphCell_ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
        RaiseEvent ExEventEditGraph(Arg_SubCategoryCode)
    End Sub
#End Region

#Region "ユーザーコントロール最大化処理"
    ''' <summary>
    ''' If the sender is checked, the checked cells share the panel height, and the unchecked cells
    ''' lying between the first and last checked ones keep their height. Otherwise the sender alone
    ''' takes the full client height. In both cases the panel then scrolls so that the first
    ''' enlarged cell is at the top.
    ''' </summary>
    Private Sub Usc_GraphCell_ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Dic_Flp_Sort As New SortedDictionary(Of Integer, Windows.Forms.Control)
        Dim CurControl As Windows.Forms.Control
        Dim Int_Flp_Height As Integer = Flp_Body.ClientSize.Height
        Dim Int_Flp_Height_Sel As Integer = 0
        Dim CurUsc_Graph As Usc_GraphCell
        Dim idx As Integer = 0
        Dim Int_AutoScrollPositionHead As Integer = 0
        Dim Int_HeadUsc As Integer = -1
        Dim Int_TailUsc As Integer = -1

        Dim Int_HeightUsc As Integer = 0
        Dim Ite_Dic_Flp_Sort_Def As KeyValuePair(Of Integer, Windows.Forms.Control)

        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then

            For Each CurControl In Flp_Body.Controls
                If CType(CurControl, Usc_GraphCell).Visible Then
                    ' Visible cells are keyed by their Top, so this dictionary lists them in
                    ' screen order from top to bottom.
                    Dic_Flp_Sort.Add(CurControl.Top, CurControl)
                End If
            Next
            idx = 0
            Int_Flp_Height_Sel = 0
            ' This pass finds the first and last checked positions in screen order and counts the
            ' checked cells. It also adds up the heights of the unchecked cells above the first
            ' checked one, which later gives the scroll offset.
            For Each Ite_Dic_Flp_Sort_Def In Dic_Flp_Sort
                CurUsc_Graph = CType(Ite_Dic_Flp_Sort_Def.Value, Usc_GraphCell)

                If CurUsc_Graph.Chk_Select.Checked Then
                    If Int_HeadUsc = -1 Then
                        Int_HeadUsc = idx
                    End If
                    Int_TailUsc = idx
                    Int_Flp_Height_Sel += 1
                Else
                    If Int_HeadUsc = -1 Then
                        Int_AutoScrollPositionHead += CurUsc_Graph.Height
                    End If
                End If
                idx += 1
            Next
            idx = 0
            ' Adds up the heights of the unchecked cells lying between the first and last checked
            ' cells, since those cells stay on screen between the enlarged ones.
            For Each Ite_Dic_Flp_Sort_Def In Dic_Flp_Sort
                CurUsc_Graph = CType(Ite_Dic_Flp_Sort_Def.Value, Usc_GraphCell)
                If idx >= Int_HeadUsc And idx <= Int_TailUsc Then
                    If CurUsc_Graph.Chk_Select.Checked Then
                    Else
                        Int_HeightUsc += CurUsc_Graph.Height
                    End If
                End If
                idx += 1
            Next

            If Flp_Body.ClientSize.Height > Int_HeightUsc Then

                Flp_Body.SuspendLayout()
                Int_Flp_Height = Flp_Body.ClientSize.Height - Int_HeightUsc
                ' Splits the leftover height evenly among the checked cells, but gives each at
                ' least the sender's minimum height. For example, client height 900, with 200
                ' taken by an unchecked cell in between and 2 checked cells, gives (900 - 200) \ 2
                ' = 350 each.
                Int_Flp_Height_Sel = Math.Max(Int_Flp_Height \ Int_Flp_Height_Sel, CType(sender, Usc_GraphCell).MinimumSize.Height)

                For Each Ite_Dic_Flp_Sort_Def In Dic_Flp_Sort
                    CurUsc_Graph = CType(Ite_Dic_Flp_Sort_Def.Value, Usc_GraphCell)
                    If CurUsc_Graph.Chk_Select.Checked Then
                        CurUsc_Graph.SetHeight(Int_Flp_Height_Sel, False)
                    End If
                Next

                Flp_Body.ResumeLayout()
                Flp_Body.PerformLayout()
                ' Scrolls after the layout pass so the offset uses the new heights and puts the
                ' first checked cell at the top of the view.
                Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, Int_AutoScrollPositionHead)

            Else
                ' Shown when the unchecked cells between the checked ones already fill the panel;
                ' no height changes are made in that case.
                MessageBox.Show(My.Resources.GraphToMaxSizeError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            With CType(sender, Usc_GraphCell)
                Flp_Body.SuspendLayout()
                ' Int_Flp_Height still holds the full client height here. The scroll offset is
                ' then the total height of the visible cells above the sender.
                .SetHeight(Int_Flp_Height, False)
                For Each CurControl In Flp_Body.Controls
                    If CType(CurControl, Usc_GraphCell).Visible Then
                        If CurControl.Top < CType(sender, Usc_GraphCell).Top Then
                            Int_AutoScrollPositionHead += CurControl.Height
                        End If
                    End If
                Next
                Flp_Body.ResumeLayout()
                Flp_Body.PerformLayout()
                Flp_Body.AutoScrollPosition = New Point(Me.AutoScrollPosition.X, Int_AutoScrollPositionHead)

            End With
        End If
        RaiseEvent ExEventMax(sender, e)

    End Sub

#End Region

#Region "ユーザーコントロール最小化処理"
    Private Sub Usc_GraphCell_ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        ' Minimizes the sender alone or every checked cell, following the same checked-group rule
        ' as close.
        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then
            For Each CurControl As Usc_GraphCell In Flp_Body.Controls
                If CurControl.Chk_Select.Checked Then
                    With CurControl
                        .Minimize = True
                    End With
                End If
            Next
        Else
            With CType(sender, Usc_GraphCell)
                .Minimize = True
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventMin(sender, e)
    End Sub
#End Region

#Region "ユーザコントロール移動の処理"
    ''' <summary>
    ''' Reorders the panel so that all checked cells move as a block to the split point. With
    ''' position 0 the block goes above the sender; otherwise it goes below the sender. Other
    ''' visible cells keep their order on either side of the block, and hidden cells go last.
    ''' </summary>
    Private Sub Usc_GraphCell_ExEventMove(ByVal sender As Object, ByVal e As System.EventArgs, ByVal position As Integer)

        Dim Dic_Flp As New SortedDictionary(Of String, Windows.Forms.Control)
        Dim CurControl As Windows.Forms.Control
        Dim Prv_NowIdx As Integer = 0
        Dim Int_SplitPoint As Integer

        Flp_Body.SuspendLayout()
        If position = 0 Then
            ' With position 0, the split is one pixel above the sender, so the sender falls in the
            ' "after" group. Otherwise the split is its last pixel row, so the sender falls in the
            ' "before" group.
            Int_SplitPoint = CType(sender, Usc_GraphCell).Top - 1
        Else
            Int_SplitPoint = CType(sender, Usc_GraphCell).Top + CType(sender, Usc_GraphCell).Height - 1
        End If

        Prv_NowIdx = 0
        For Each CurControl In Flp_Body.Controls
            Prv_NowIdx += 1
            If CType(CurControl, Usc_GraphCell).Visible Then
                If CType(CurControl, Usc_GraphCell).Chk_Select.Checked = True Then
                    ' Key prefixes sort the groups in this order: "1" for unchecked cells above
                    ' the split, "2" for checked cells, "3" for unchecked cells below it, and "4"
                    ' for hidden cells. Within a group, the offset Top gives the order. For
                    ' example, Top -120 becomes "1499880", and Top 40 becomes "1500040".
                    Dic_Flp.Add("2" & Format(CurControl.Top + CONST_FLP_SORT_ADJUST, "000000").ToString, CurControl)

                Else
                    If CurControl.Top <= Int_SplitPoint Then
                        Dic_Flp.Add("1" & Format(CurControl.Top + CONST_FLP_SORT_ADJUST, "000000").ToString, CurControl)
                    Else
                        Dic_Flp.Add("3" & Format(CurControl.Top + CONST_FLP_SORT_ADJUST, "000000").ToString, CurControl)
                    End If
                End If
            Else
                ' Hidden cells also add their loop position to the key, so hidden cells sharing
                ' the same Top still get distinct keys.
                Dic_Flp.Add("4" & Format(CurControl.Top + Prv_NowIdx + CONST_FLP_SORT_ADJUST, "000000").ToString, CurControl)

            End If
        Next

        Prv_NowIdx = 0
        For Each Ite_Dic_Flp In Dic_Flp
            ' Child indexes are reassigned in key order, and the flow panel lays out its children
            ' in that order.
            Flp_Body.Controls.SetChildIndex(Ite_Dic_Flp.Value, Prv_NowIdx)
            Prv_NowIdx += 1
        Next

        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
    End Sub
#End Region

#Region "ユーザコントロールリサイズの処理"
    Private Sub Usc_GraphCell_ExEventResize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Int_Height As Integer
        Dim CurControl As Usc_GraphCell

        ' For a checked sender, every checked cell takes the sender's new height. Otherwise the
        ' sender's new height is stored as its own GraphCellHeight. Unlike the other handlers,
        ' this one raises no event.
        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then
            Flp_Body.SuspendLayout()
            Int_Height = CType(sender, Usc_GraphCell).Height
            For Each CurControl In Flp_Body.Controls
                If CurControl.Chk_Select.Checked Then
                    CurControl.SetHeight(Int_Height, True)
                End If
            Next
            Flp_Body.ResumeLayout()
            Flp_Body.PerformLayout()
        Else
            With CType(sender, Usc_GraphCell)
                .GraphCellHeight = .Height
            End With

        End If

    End Sub
#End Region

#Region "ユーザコントロールサイズリセットの処理"
    Private Sub Usc_GraphCell_ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)
        Flp_Body.SuspendLayout()
        If CType(sender, Usc_GraphCell).Chk_Select.Checked Then
            For Each CurControl As Usc_GraphCell In Flp_Body.Controls
                If CurControl.Chk_Select.Checked Then
                    ' Resets the height of the sender alone or of every checked cell, following
                    ' the same checked-group rule as close, and then notifies the owner.
                    CurControl.ResetHeight()
                End If
            Next
        Else
            With CType(sender, Usc_GraphCell)
                .ResetHeight()
            End With
        End If
        Flp_Body.ResumeLayout()
        Flp_Body.PerformLayout()
        RaiseEvent ExEventResetSize(sender, e)
    End Sub
#End Region


#Region "スケール移動"

    Private Sub Cht_GraphHead_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_GraphHead.MouseLeave
        ' Dragging and cursor changes are active only in RunMode 0. In other modes this handler
        ' and the other mouse handlers do nothing.
        If RunMode = 0 Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Cht_GraphHead_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseMove
        Dim Int_LeftScale As Integer
        Dim Int_RightScroll As Integer

        If RunMode = 0 Then
            Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.OUTSIDE
            If e.Y < 0 Or _
               e.Y > Cht_GraphHead.ClientSize.Height Or _
               e.X < 0 Or _
               e.X > Cht_GraphHead.ClientSize.Width Then
                Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.OUTSIDE

            Else
                Try
                    ' The pixel position of X value 1 marks where the chart zone starts. If the
                    ' conversion throws, the inner plot's left edge is estimated as a share of the
                    ' client width instead, but never below 0.
                    Int_LeftScale = CType(Cht_GraphHead.ChartAreas(0).AxisX.ValueToPixelPosition(1), Integer)
                Catch ex As Exception
                    Int_LeftScale = Math.Max(CType(CType(Cht_GraphHead.ClientSize.Width * CSng(Cht_GraphHead.ChartAreas(0).InnerPlotPosition.X / 100), Single), Integer), 0)
                End Try

                If e.X > Int_LeftScale Then
                    Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.CHART
                Else
                    ' Just left of the chart zone is a band as wide as the Y-axis scroll bar, and
                    ' everything further left counts as the scale zone. For example, with the
                    ' chart starting at 100 and a scroll bar size of 14, pointer X values from 87
                    ' to 100 fall in SCROLLBAR.
                    Int_RightScroll = Int_LeftScale - CType(Cht_GraphHead.ChartAreas(0).AxisY.ScrollBar.Size, Integer)
                    If e.X > Int_RightScroll Then
                        Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.SCROLLBAR
                    Else
                        Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.SCALE
                    End If
                End If
            End If

            Select Case Prv_HorizontalPositionInGraphHead
                Case HorizontalPositionInGraphHead.CHART
                    Me.Cursor = Cursors.NoMoveHoriz

                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        End If
    End Sub

    Private Sub Cht_GraphHead_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If RunMode = 0 Then
            ' A left press in the chart zone (found by MouseMove) starts the scale drag that
            ' MouseUp ends.
            If e.Button = Windows.Forms.MouseButtons.Left And _
               Prv_HorizontalPositionInGraphHead = HorizontalPositionInGraphHead.CHART Then
                ' The press location is saved only when MouseMove has last put the pointer in the
                ' CHART zone. MouseUp uses it to measure the drag.
                Pos_StaInGraph = e.Location
                Prv_DragingInGraphHead = True
                Prv_DragModeInGraphHead = DragModeInGraphHead.SCALE_CHANGE
            End If
        End If
    End Sub

    Private Sub Cht_GraphHead_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_GraphHead.MouseUp
        Dim Int_Move As Integer

        If RunMode = 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Select Case Prv_DragModeInGraphHead
                    Case DragModeInGraphHead.SCALE_CHANGE
                        ' The drag distance is divided into whole 10-pixel steps and then squared,
                        ' so longer drags speed up. For example, a drag from 100 to 135 gives
                        ' (100-135)\10 = -3, which squares to 9 and becomes -9 because the drag
                        ' went right. A 25-pixel leftward drag gives 2 squared, which is 4.
                        Int_Move = CType(((Pos_StaInGraph.X - e.X) \ CONST_AXIS_X_CONTROL_PIXEL) ^ 2, Integer)
                        If Pos_StaInGraph.X < e.X Then
                            Int_Move = -Int_Move
                        End If
                        RaiseEvent ExEventScaleChangeX(Int_Move)

                        Prv_DragingInGraphHead = False
                        Prv_DragModeInGraphHead = DragModeInGraphHead.OFF
                End Select

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub Cht_GraphHead_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_GraphHead.Resize

        Try
            With Cht_GraphHead

                If .ChartAreas.Count > 0 Then
                    With .ChartAreas(0).InnerPlotPosition
                        ' Puts the plot's left edge about 100 pixels in, expressed as a percentage
                        ' of the width, and caps it at 50%. For example, a width of 400 gives X =
                        ' 25 and Width = 75, and a width of 150 gives 66.7, which is capped to 50.
                        ' Any exception here is ignored, and the resize event is then not raised.
                        Dim Sng_RightPosi As Single = CType(Math.Min(100 / Cht_GraphHead.ClientSize.Width * 100, 50), Single)
                        .X = Sng_RightPosi
                        .Width = (100 - Sng_RightPosi)
                    End With
                End If
            End With

            RaiseEvent ExEventScaleResize()
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Checks or unchecks only visible cells, and only when data is loaded. The hidden cell 28
    ''' therefore never joins a checked group through this method.
    ''' </summary>
    Public Sub SetAllCheck(ByVal Arg_Check As Boolean)
        Dim CurControl As Object

        Me.SuspendLayout()
        Cht_GraphHead.SuspendLayout()
        If Ary_GraphData.Length > 0 Then
            For Each CurControl In Flp_Body.Controls
                If TypeOf (CurControl) Is Usc_GraphCell Then
                    With CType(CurControl, Usc_GraphCell)
                        If CType(CurControl, Usc_GraphCell).Visible Then
                            CType(CurControl, Usc_GraphCell).Chk_Select.Checked = Arg_Check
                        End If
                    End With
                End If
            Next
        End If

        Cht_GraphHead.ResumeLayout()
        Me.ResumeLayout()
    End Sub

End Class
