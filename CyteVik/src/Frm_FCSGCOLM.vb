' Shows one value per channel as a column chart. The scale and series depend on DisplayItemCode,
' and the values come from one of three blocks of DisplayData (average, maximum or minimum),
' chosen by Flg_SelectGraph. Load and each display-selection menu item call RefreshDisplay, which
' clears and rebuilds every series from the properties, so callers set them before the form is
' shown. The ToBestUnit helpers turn a raw value into a scaled figure of at most 1000, a matching
' scale factor and a number format ending in a unit letter, so axis tops, plotted heights and
' tooltips share one unit. Print and Copy both render the chart to a bitmap held in Prv_Bmp_Graph.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
''' <summary>
''' Flg_SelectGraph holds 0 for average, 1 for maximum or 2 for minimum, and picks both the
''' DisplayData block and the DspDataName entry that RefreshDisplay reads.
''' </summary>
Public Class Frm_FCSGCOLM

#Region "フィールド"
    ''' <summary>
    ''' セレクトグラフ
    ''' </summary>
    ''' <remarks></remarks>
    Private Flg_SelectGraph As Integer = 0

    ''' <summary>
    ''' 印刷元画像
    ''' </summary>
    ''' <remarks></remarks>
    Private Prv_Bmp_Graph As Bitmap
    ''' <summary>
    ''' イベント記録グラフコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private Prv_EventGraphCell As New Usc_EventGraphCell

    ''' <summary>
    ''' 集録定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_INTERVAL1 As String = "1 sec."

    Private Flg_SelectGraph_Category As String = "AVG"

    ''' <summary>
    ''' グラフ画像保存設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "#,##0.00000"
#End Region
#Region "property"
    Protected _DisplayTitle As String
    Public Property DisplayTitle() As String
        Get
            Return _DisplayTitle
        End Get
        Set(ByVal value As String)
            _DisplayTitle = value
            Me.Text = _DisplayTitle
        End Set
    End Property

    ''' <summary>
    ''' Chooses the layout in RefreshDisplay: SCATE_V and SCATE_A plot magnitudes with optional
    ''' threshold bars, SCATE_Vadeg plots angles on a fixed axis and SCATE_W plots signed power; any
    ''' other code leaves the chart with no series.
    ''' </summary>
    Protected _DisplayItemCode As String
    Public Property DisplayItemCode() As String
        Get
            Return _DisplayItemCode
        End Get
        Set(ByVal value As String)
            _DisplayItemCode = value
        End Set
    End Property

    ''' <summary>
    ''' Flat array of numeric strings holding three blocks of DspDataCount + 1 values, in the order
    ''' average, maximum, minimum; channel i of block s sits at i + s * (DspDataCount + 1), and each
    ''' block's first entry is the scale reference. With DspDataCount 3, the maximum of channel 2 is
    ''' at index 1 + 1 * 4 = 5.
    ''' </summary>
    Protected _DisplayData As String() = New String() {}
    Public Property DisplayData() As String()
        Get
            Return _DisplayData
        End Get
        Set(ByVal value As String())
            _DisplayData = value
            ' While the form is hidden only the value is stored; Load draws it when the form is
            ' shown.
            If Me.Visible Then
                Me.RefreshDisplay()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Thresholds in percent, one per channel, read for every channel whenever DisplayItemCode is
    ''' SCATE_V or SCATE_A, so in those cases it needs DspDataCount + 1 entries even when effective
    ''' values are shown.
    ''' </summary>
    Protected _Threshold As String() = New String() {}
    Public Property Threshold() As String()
        Get
            Return _Threshold
        End Get
        Set(ByVal value As String())
            _Threshold = value
        End Set
    End Property

    ''' <summary>
    ''' The highest channel index rather than the channel count: RefreshDisplay works with
    ''' DspDataCount + 1 channels.
    ''' </summary>
    Protected _DspDataCount As Integer
    Public Property DspDataCount() As Integer
        Get
            Return _DspDataCount
        End Get
        Set(ByVal value As Integer)
            _DspDataCount = value
        End Set
    End Property
    ''' <summary>
    ''' Indexed by selection (0 average, 1 maximum, 2 minimum), and RefreshDisplay reads entries 0
    ''' to 2, so three entries are needed before the form loads; a Nothing entry disables that
    ''' selection. Each name's second underscore-separated part must start with a two-digit 1-based
    ''' channel number.
    ''' </summary>
    Protected _DspDataName As String()() = New String()() {}
    Public Property DspDataName() As String()()
        Get
            Return _DspDataName
        End Get
        Set(ByVal value As String()())
            _DspDataName = value
        End Set
    End Property

    ''' <summary>
    ''' When this equals CONST_INTERVAL1, RefreshDisplay disables the maximum and minimum
    ''' selections.
    ''' </summary>
    Protected _Interval As String
    Public Property Interval() As String
        Get
            Return _Interval
        End Get
        Set(ByVal value As String)
            _Interval = value
        End Set
    End Property

#End Region
#Region "form closing event"

    Private Sub Frm_FCSGCOLM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'クローズなら隠す
        Select Case e.CloseReason
            ' Only a user close becomes a hide, so the form keeps its settings and can be shown
            ' again; every other reason has an empty branch and the close goes ahead.
            Case CloseReason.UserClosing
                Me.Hide()
                e.Cancel = True
            Case CloseReason.ApplicationExitCall
            Case CloseReason.FormOwnerClosing
            Case CloseReason.MdiFormClosing
            Case CloseReason.TaskManagerClosing
            Case CloseReason.WindowsShutDown
            Case CloseReason.None
        End Select
    End Sub
#End Region
#Region "form load"
    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Frm_FCSGCOLM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load draws the chart once from the properties as they stand at this point.
        Call Fnc_initialize()
        RefreshDisplay()

    End Sub

    Private Sub Fnc_initialize()
    End Sub
#End Region

#Region "Function to calc best unit"

    ''' <summary>
    ''' ToggleUnit求め
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToBestUnitK(ByVal val As Double) As Double
        ' Returns the factor that brings val into the unit ToBestUnitValue and
        ' ToBestUnitLabelFormat choose. The magnitude is multiplied by 1e9, then divided by 1000
        ' until it is at most 1000, and that result over val is the factor. For 5000 the steps are
        ' 5e12, 5e9, 5e6, 5e3, 5, giving 5 / 5000 = 0.001; for 250 the factor is 1. A negative val
        ' gives a negative factor.
        Dim buf As Double = Math.Abs(val)
        'p1.0
        'u2
        'm3
        '4
        'k5
        'M6
        'G7
        If 1.0E-12 < buf Then
            buf /= 1.0E-09
        End If
        While 1.0E+03 < buf
            buf *= 1.0E-03
        End While
        ' Callers here pass only an axis top already raised to at least 5, so val is never 0 at
        ' this division.
        Return buf / val
    End Function
    ''' <summary>
    ''' 単位を返す
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToBestUnitLabelFormat(ByVal val As Double) As String
        ' Builds a .NET custom number format whose decimal places shrink as the scaled figure
        ' grows, followed by a unit letter that formatting copies literally. It does not scale the
        ' number, so callers format a value already passed through ToBestUnitValue or multiplied
        ' by ToBestUnitK.
        Dim unit As Integer = 3
        Dim num As Integer = 0
        Dim buf As Double = Math.Abs(val)
        Dim buft As String = ""
        Dim bufd As String = "#0.0000"
        'p1.0
        'u2
        'm3
        '4
        'k5
        'M6
        'G7
        Dim strunit As String() = {"p", "u", "m", "", "k", "M", "G", "T"}
        '0.0001 0.001 0.01 0.1
        Dim strnum As String() = {"#0.0000", "##0.000", "###0.00"}

        ' Scaling by 1e9 starts at unit index 0, and each division by 1000 moves one letter up; a
        ' magnitude at or below 1e-12 keeps index 3, the empty letter. For 250 the steps are
        ' 2.5e11 (0), 2.5e8 (1), 2.5e5 (2) and 250 (3, no letter). The decade loop then goes 25,
        ' 2.5, so num is 2 and the format is "###0.00". For 5000 the index ends at 4, giving
        ' "#0.0000k".
        If 1.0E-12 < buf Then
            buf /= 1.0E-09
            unit = 0
        End If
        While 1.0E+03 < buf
            buf *= 1.0E-03
            unit += 1
        End While
        ' Counts decades above 10 so larger figures get fewer decimals, keeping about five
        ' significant digits.
        While 10 < buf
            buf *= 0.1
            num += 1
        End While
        ' Out-of-range indexes fall back instead of throwing: a unit past "T" gets no letter and
        ' an unexpected decade count keeps "#0.0000".
        If unit <= UBound(strunit) Then
            buft = strunit(unit)
        End If
        If num <= UBound(strnum) Then
            bufd = strnum(num)
        End If
        Return bufd & buft
    End Function
    ''' <summary>
    ''' ToggleUnit求め
    ''' </summary>
    ''' <param name="val"></param>
    ''' <param name="round"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToBestUnitValue(ByVal val As Double, ByVal round As Boolean) As Double
        'p1.0
        'u2
        'm3
        '4
        'k5
        'M6
        'G7
        Dim strkun As Double = Math.Sign(val)
        ' Gives the figure in the chosen unit, with val's sign put back at the end. With round
        ' set, the magnitude is rounded up to two significant digits so an axis top lands on a
        ' whole value. For 237 the figure becomes 23.7 with a multiplier of 10, and its ceiling of
        ' 24 gives 240; 5300 scales to 5.3 and rounds up to 6. Negative values therefore move away
        ' from zero.
        Dim buf As Double = Math.Abs(val)
        If 1.0E-12 < buf Then
            buf /= 1.0E-09
        End If
        While 1.0E+03 < buf
            buf *= 1.0E-03
        End While
        If round Then
            Dim strtin As Double = 1
            While 100 < buf
                buf *= 0.1
                strtin *= 10
            End While
            buf = Math.Ceiling(buf)
            buf *= strtin
        End If
        Return strkun * buf
    End Function


#End Region
#Region "RefreshDisplay"

    ''' <summary>
    ''' 表示更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshDisplay()
        ' dataCount is the number of channels; data, th and sta are per-channel scratch arrays
        ' rebuilt on each call.
        Dim dataCount As Integer = Me.DspDataCount + 1
        Dim data As String() = New String(dataCount - 1) {} 'CH1、CH2の値
        Dim th As String() = New String(dataCount - 1) {} 'CH1、CH2のしきい値
        Dim sta As String() = New String(dataCount - 1) {}
        Dim radius1 As Double 'グラフ半径
        Dim radius2 As Double 'グラフ半径
        Dim max_data As Double

        ' Each call starts from an empty chart, so only the series built below are shown. Axis
        ' settings are not reset and carry over from the previous call unless a branch sets them
        ' again.
        Me.Cht_Colm.Series.Clear()
        Dim graphSeries As New Series() 'CH1、CH2用
        Dim maxSeries As New Series()  'しきい値用
        ' RangeColumn points need a low and a high Y value; the threshold bars use the axis bottom
        ' and the threshold.
        maxSeries.YValuesPerPoint = 2
        ' With a one-second interval only averages are offered. Enabling runs before the Nothing
        ' checks, so a missing name list still disables its item.
        If Me._Interval = CONST_INTERVAL1 Then
            Me.Msi_Max.Enabled = False
            Me.Msi_Min.Enabled = False
        Else
            Me.Msi_Max.Enabled = True
            Me.Msi_Min.Enabled = True
        End If
        'avgがnullならセレクトを変える
        If Me._DspDataName(0) Is Nothing Then
            ' A selection with no name list is disabled and the selection moves on. The checks run
            ' in the order 0, 1, 2, so with averages and maximums both missing, a selection of 0
            ' ends at 2. If all three are missing it ends at 3, which no menu item matches.
            Me.Msi_Avg.Enabled = False
            If 0 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If
        If Me._DspDataName(1) Is Nothing Then
            Me.Msi_Max.Enabled = False
            If 1 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If
        If Me._DspDataName(2) Is Nothing Then
            Me.Msi_Min.Enabled = False
            If 2 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If
        ' The check marks follow the selection, which the steps above may have moved.
        Me.Msi_Avg.Checked = 0 = Flg_SelectGraph
        Me.Msi_Max.Checked = 1 = Flg_SelectGraph
        Me.Msi_Min.Checked = 2 = Flg_SelectGraph

        Select Case Me.DisplayItemCode
            Case "SCATE_V", "SCATE_A"
                ' Unit letter appended to the axis label and tooltip formats.
                Dim unit As String = IIf("SCATE_V" = DisplayItemCode, "V", "A")
                'ユニット都合で単位変えた場合にグラフ半径の計算に使う係数
                '最初必ず計算されるのでまず0でむやみに演算しないように
                Dim StrunK As Double = 1.0
                With Cht_Colm.ChartAreas(0).AxisY
                    If Msi_EffectiveValue.Checked Then
                        ' In effective-value mode the axis top starts from the first value of the
                        ' selected block; 0 becomes 100 and anything smaller than 5 becomes 5. The
                        ' top is then put into the chosen unit and rounded up, and StrunK holds
                        ' the factor that brings every data value into that unit. For 237 V the
                        ' format is "###0.00V", StrunK is 1 and the top is 240.
                        .Maximum = CDbl(Me._DisplayData(Flg_SelectGraph * dataCount))
                        If .Maximum = 0.0 Then
                            .Maximum = 100
                        End If
                        If .Maximum < 5.0 Then
                            .Maximum = 5.0
                        End If
                        .LabelStyle.Format = ToBestUnitLabelFormat(.Maximum) & unit
                        StrunK = ToBestUnitK(.Maximum)
                        .Maximum = ToBestUnitValue(.Maximum, True)
                    Else
                        ' Percent mode plots each channel as a ratio to the first, so the top is
                        ' 100% and the legend is hidden.
                        .Maximum = 1.0
                        .LabelStyle.Format = "###0.0%"
                        Me.Cht_Colm.Legends(0).Enabled = False
                    End If
                    ' Linear mode uses four equal steps from zero to the top. Logarithmic mode
                    ' spans three decades below the top, with the interval left to the chart as
                    ' NaN.
                    If Me.Msi_Linear.Checked Then
                        .IsLogarithmic = False
                        .Minimum = 0
                        .Interval = .Maximum / 4
                        .MinorGrid.Enabled = True
                    Else
                        .IsLogarithmic = True
                        .Interval = Double.NaN
                        .MinorGrid.Enabled = False
                        .Minimum = .Maximum / 1000
                    End If
                    .MinorGrid.LineDashStyle = ChartDashStyle.Dot
                End With
                With Cht_Colm.ChartAreas(0).AxisY2
                    If Msi_EffectiveValue.Checked Then
                        ' The secondary axis repeats the primary settings so both axes carry the
                        ' same scale; StrunK is recomputed from the same value and comes out
                        ' equal.
                        .Maximum = CDbl(Me._DisplayData(Flg_SelectGraph * dataCount))
                        If .Maximum = 0.0 Then
                            .Maximum = 100
                        End If
                        If .Maximum < 5.0 Then
                            .Maximum = 5.0
                        End If
                        .LabelStyle.Format = ToBestUnitLabelFormat(.Maximum) & unit
                        StrunK = ToBestUnitK(.Maximum)
                        .Maximum = ToBestUnitValue(.Maximum, True)
                        .IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    Else
                        .Maximum = 1.0
                        .LabelStyle.Format = "###0.0%"
                    End If
                    If Me.Msi_Linear.Checked Then
                        .IsLogarithmic = False
                        .Minimum = 0
                        .Interval = .Maximum / 4
                        .MinorGrid.Enabled = True
                    Else
                        .IsLogarithmic = True
                        .Interval = Double.NaN
                        .MinorGrid.Enabled = False
                        .Minimum = .Maximum / 1000
                    End If
                    .MinorGrid.LineDashStyle = ChartDashStyle.Dot
                End With

                ' Marks each channel in the selected name list: the second underscore-separated
                ' part of a name starts with a two-digit 1-based channel number, so "03" sets
                ' sta(2). A name with no underscore, a second part shorter than two characters, a
                ' non-numeric prefix or a channel outside 1 to dataCount throws here.
                For index = 0 To Me._DspDataName(Flg_SelectGraph).Count - 1
                    sta(CInt(Split(Me._DspDataName(Flg_SelectGraph)(index), "_")(1).Substring(0, 2)) - 1) = "True"
                Next

                'グラフデータ
                For i As Integer = 0 To dataCount - 1
                    'dataCount個の配列のうちi番目のデータ
                    data(i) = _DisplayData(i + Flg_SelectGraph * dataCount)
                    ' Thresholds go through Mod_MCALUTIL.Utl_LocalizeDecSepa before CDbl parses
                    ' them further down.
                    th(i) = Mod_MCALUTIL.Utl_LocalizeDecSepa(_Threshold(i))
                    If Msi_EffectiveValue.Checked Then
                        max_data = Math.Abs(CDbl(data(i)))
                        ' The magnitude is scaled by StrunK into the axis unit. The tooltip
                        ' instead formats the raw magnitude with its own unit, so it can show a
                        ' different letter than the axis. With a 237 V axis, a channel at 0.5 V
                        ' plots as 0.5 and its tooltip reads "500.00mV".
                        radius1 = StrunK * max_data

                        graphSeries.Points.Add(radius1).ToolTip = (i + 1).ToString & ": " & ToBestUnitValue(max_data, False).ToString(ToBestUnitLabelFormat(max_data) & unit)

                        'パーセント -----------------------------------------
                    Else
                        ' The ratio is to the first channel, so channel 1 shows 100% whenever its
                        ' value is nonzero.
                        radius1 = Math.Abs(CDbl(data(i)) / CDbl(data(0)))
                        graphSeries.Points.Add(radius1).ToolTip = (i + 1).ToString & ": " & radius1.ToString("##0.0%")

                        'しきい値計算
                        radius2 = Math.Abs(CDbl(th(i))) / 100
                        ' Each limit is a range from the axis bottom, which stays above 0 on the
                        ' logarithmic scale.
                        maxseries.Points.Add(Cht_Colm.ChartAreas(0).AxisY.Minimum, radius2).ToolTip = (i + 1).ToString & ": " & radius2.ToString("##0.0%")
                    End If

                Next
                '比較のため閾値を表示
                Cht_Colm.Series.Add(maxSeries)
                maxSeries.ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
                '閾値の線の太さ
                maxSeries("PointWidth") = "1.0"
                maxSeries.Color = Color.FromArgb(255, 204, 255, 204)
                Cht_Colm.Series.Add(graphSeries)
                '通常のグラフ
                graphSeries.ChartType = DataVisualization.Charting.SeriesChartType.Column
                '通常のグラフの線の太さ
                graphSeries("PointWidth") = "0.5"
                graphSeries.Color = Color.FromArgb(255, 0, 0, 255)
                ' Threshold points are added only in percent mode, and the bars are shown only
                ' when the threshold item and the percent item are both checked.
                If Mns_Threshold.Checked And Msi_ContentPer.Checked Then
                    maxSeries.Enabled = True
                Else
                    maxSeries.Enabled = False
                End If
            Case "SCATE_Vadeg"
                ' Phase angles: the display and draw menus are hidden, and the axis is fixed from
                ' -180° to 180°, with labels every 180° and dotted minor lines every 36°.
                Mns_Disp.Visible = False
                Mns_Draw.Visible = False
                With Cht_Colm.ChartAreas(0).AxisY
                    .Maximum = 180.0
                    .Minimum = -180.0
                    .Interval = 180
                    .MinorGrid.Enabled = True
                    .MinorGrid.Interval = 36
                    .MinorGrid.LineDashStyle = ChartDashStyle.Dot
                    ' Crossing goes back to automatic because axis settings persist between calls
                    ' and only SCATE_W sets another value.
                    .Crossing = Double.NaN
                    .LabelStyle.Format = "#,##0°"
                End With


                ' Same channel marking as for SCATE_V; here sta decides which channels are
                ' plotted.
                For index = 0 To Me._DspDataName(Flg_SelectGraph).Count - 1
                    sta(CInt(Split(Me._DspDataName(Flg_SelectGraph)(index), "_")(1).Substring(0, 2)) - 1) = "True"
                Next

                For i As Integer = 0 To dataCount - 1
                    ' Channels missing from the selected name list are plotted as 0 with no
                    ' tooltip, so every channel keeps its place on the axis.
                    If sta(i) = "True" Then
                        'dataCount個の配列のうちi番目のデータ
                        data(i) = _DisplayData(i + Flg_SelectGraph * dataCount)
                        graphSeries.Points.Add(CDbl(data(i))).ToolTip = (i + 1).ToString & ": " & Mod_MCALKEWC.AutoUnitFormat(CDbl(data(i)), CONST_FORMAT_GRAPH_NUM)
                    Else
                        graphSeries.Points.Add(0)
                    End If
                Next
                Cht_Colm.Series.Add(graphSeries)
                graphSeries.ChartType = DataVisualization.Charting.SeriesChartType.Column
                graphSeries("PointWidth") = "0.5"
            Case "SCATE_W"
                ' Power has no thresholds, so their menu item is hidden even after the percent
                ' item has shown it.
                Mns_Threshold.Visible = False
                Dim StrunK As Double = 1
                With Cht_Colm.ChartAreas(0).AxisY
                    .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
                    'Vコントロールのmax値を基準にグラフの半径
                    If Msi_EffectiveValue.Checked Then
                        ' Power keeps its sign, so the axis top uses the absolute first value and,
                        ' in linear mode, the axis runs from -top to top.
                        .Maximum = Math.Abs(CDbl(Me._DisplayData(Flg_SelectGraph * dataCount)))
                        If .Maximum = 0.0 Then
                            .Maximum = 100
                        End If
                        If .Maximum < 5.0 Then
                            .Maximum = 5.0
                        End If
                        .LabelStyle.Format = ToBestUnitLabelFormat(.Maximum) & "W"
                        StrunK = ToBestUnitK(.Maximum)
                        .Maximum = ToBestUnitValue(.Maximum, True)
                    Else
                        .Maximum = 1.0
                        .LabelStyle.Format = "###0.0%"
                        Me.Cht_Colm.Legends(0).Enabled = False
                    End If
                    .IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    'Ｖコントロールの値はリニアとログを変えられるようにする
                    'リニアの場合
                    If Me.Msi_Linear.Checked Then
                        .IsLogarithmic = False
                        .Crossing = Double.NaN
                        ' Linear mode puts labels at -top, -top/2, 0, top/2 and top. Logarithmic
                        ' mode spans three decades below the top, and a crossing of
                        ' Double.MinValue places the other axis at the minimum.
                        .Interval = .Maximum / 2
                        .Minimum = -.Maximum
                        .MinorGrid.Enabled = True
                    Else '対数表示の場合
                        .IsLogarithmic = True
                        .Interval = Double.NaN
                        .MinorGrid.Enabled = False
                        .Minimum = .Maximum / 1000
                        .Crossing = Double.MinValue
                    End If
                    .MinorGrid.LineDashStyle = ChartDashStyle.Dot
                End With
                With Cht_Colm.ChartAreas(0).AxisY2
                    .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
                    'Vコントロールのmax値を基準にグラフの半径
                    If Msi_EffectiveValue.Checked Then
                        .Maximum = Math.Abs(CDbl(Me._DisplayData(Flg_SelectGraph * dataCount)))
                        If .Maximum = 0.0 Then
                            .Maximum = 100
                        End If
                        If .Maximum < 5.0 Then
                            .Maximum = 5.0
                        End If
                        ' Unlike the primary axis, the secondary labels have no "W" suffix and
                        ' StrunK is not recomputed here.
                        .LabelStyle.Format = ToBestUnitLabelFormat(.Maximum)
                        .Maximum = ToBestUnitValue(.Maximum, True)
                    Else
                        .Maximum = 1.0
                        .LabelStyle.Format = "###0.0%"
                    End If
                    .IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    'Ｖコントロールの値はリニアとログを変えられるようにする
                    'リニアの場合
                    If Me.Msi_Linear.Checked Then
                        .IsLogarithmic = False
                        .Crossing = Double.NaN
                        .Interval = .Maximum / 2
                        .Minimum = -.Maximum
                        .MinorGrid.Enabled = True
                    Else '対数表示の場合
                        .IsLogarithmic = True
                        .Interval = Double.NaN
                        .MinorGrid.Enabled = False
                        .Minimum = .Maximum / 1000
                        .Crossing = Double.MinValue
                    End If
                    .MinorGrid.LineDashStyle = ChartDashStyle.Dot
                End With

                'グラフ
                For index = 0 To Me._DspDataName(Flg_SelectGraph).Count - 1
                    ' Same channel marking as in the other cases.
                    sta(CInt(Split(Me._DspDataName(Flg_SelectGraph)(index), "_")(1).Substring(0, 2)) - 1) = "True"
                Next

                For i As Integer = 0 To dataCount - 1
                    'dataCount個の配列のうちi番目のデータ
                    data(i) = _DisplayData(i + Flg_SelectGraph * dataCount)
                    If Msi_EffectiveValue.Checked Then
                        ' The signed value is scaled into the axis unit; logarithmic mode plots
                        ' its magnitude instead.
                        max_data = CDbl(data(i))
                        'グラフ半径
                        radius1 = StrunK * max_data
                        If Msi_Linear.Checked = False Then
                            'ログを変えられるようにする
                            'ログの時に０とかに近い値を扱えないので
                            radius1 = Math.Abs(radius1)
                        End If

                        graphSeries.Points.Add(radius1).ToolTip = (i + 1).ToString & ": " & ToBestUnitValue(max_data, False).ToString(ToBestUnitLabelFormat(max_data) & "W")
                    Else

                        ' Dividing by the absolute first value lets each ratio keep its own sign.
                        ' With a first value of -200, channel 1 plots -100% and a channel at 50
                        ' plots 25% in linear mode; in logarithmic mode both become positive.
                        radius1 = CDbl(data(i)) / Math.Abs(CDbl(data(0)))

                        If Msi_Linear.Checked = False Then
                            'ログを変えられるようにする
                            'ログの時に０とかに近い値を扱えないので
                            radius1 = Math.Abs(radius1)
                        End If

                        graphSeries.Points.Add(radius1).ToolTip = (i + 1).ToString & ": " & radius1.ToString("##0.0%")
                    End If
                Next

                Cht_Colm.Series.Add(graphSeries)
                'しきい値データがないので通常のグラフのみ表示
                graphSeries.ChartType = DataVisualization.Charting.SeriesChartType.Column
                graphSeries("PointWidth") = "0.5"
                graphSeries.Color = Color.FromArgb(255, 0, 0, 255)

        End Select
    End Sub
#End Region
#Region "sub menu"

    ''' <summary>
    ''' メニュー表示項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_Avg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Avg.Click
        ' Each selection item sets Flg_SelectGraph, which RefreshDisplay uses to pick both the
        ' DisplayData block and the name list.
        Msi_Avg.Checked = True
        Msi_Max.Checked = False
        Msi_Min.Checked = False
        Flg_SelectGraph = 0
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' メニュースパン表示項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_Max_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Max.Click
        Msi_Avg.Checked = False
        Msi_Max.Checked = True
        Msi_Min.Checked = False
        Flg_SelectGraph = 1
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' メニューオフセット表示項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Min.Click
        Msi_Avg.Checked = False
        Msi_Max.Checked = False
        Msi_Min.Checked = True

        Flg_SelectGraph = 2
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' 実効値を表示（リセット）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_EffectiveValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_EffectiveValue.Click
        ' Switching to effective values also unchecks and hides the threshold item, since
        ' thresholds are plotted only as percentages.
        Msi_EffectiveValue.Checked = True
        Msi_ContentPer.Checked = False
        Mns_Threshold.Checked = False
        Mns_Threshold.Visible = False
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' ＜表示メニュー＞パーセント表示項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_ContentPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_ContentPer.Click
        ' Percent mode turns the threshold bars on and shows their item; for SCATE_W,
        ' RefreshDisplay hides the item again.
        Msi_EffectiveValue.Checked = False
        Msi_ContentPer.Checked = True
        Mns_Threshold.Checked = True
        Mns_Threshold.Visible = True
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' ＜表示メニュー＞リニア選択項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_Linear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Msi_Linear.Click
        ' The linear and logarithmic items are kept mutually exclusive here before the chart is
        ' redrawn with the new axis type.
        Msi_Logarithm.Checked = False
        Msi_Linear.Checked = True
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' ＜表示メニュー＞対数選択項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Msi_Logarithm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Msi_Logarithm.Click
        Msi_Logarithm.Checked = True
        Msi_Linear.Checked = False
        RefreshDisplay()
    End Sub

#End Region
#Region "メニュー script"

    ''' <summary>
    ''' 印刷メニュー表示項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Mns_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mns_Print.Click
        ' The chart is captured once per print, so the preview and the printout draw the same
        ' bitmap.
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            Me.PaDia_PageSetup.EnableMetric = True
            ' Starts from default page settings with each margin halved; margins are in hundredths
            ' of an inch, so a default of 100 becomes 50.
            Dim ps As New PageSettings
            With ps.Margins
                .Left = CInt(.Left * 0.5)
                .Top = CInt(.Top * 0.5)
                .Right = CInt(.Right * 0.5)
                .Bottom = CInt(.Bottom * 0.5)
            End With
            Me.PaDia_PageSetup.PageSettings = ps
            If Me.PaDia_PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' ps is the object the page-setup dialog was given, so it carries the user's
                ' choices.
                Me.PrDoc_PrintGraph.DefaultPageSettings = ps
                'プレビュー画面の印刷アイコンの差し替え
                Dim tstrip As ToolStrip = PpDia_Dialog.Controls.Item(1)
                Dim img As Image = tstrip.Items.Item(0).Image
                Dim tsbtn As New ToolStripButton
                With tsbtn
                    .DisplayStyle = ToolStripItemDisplayStyle.Image
                    .Image = tstrip.Items.Item(0).Image
                    .ImageTransparentColor = Color.Magenta
                    .Name = "ToolStripButton1"
                    .Size = New Size(23, 22)
                    .Text = My.Resources.Print
                    tstrip.Items.RemoveAt(0)
                    tstrip.Items.Insert(0, tsbtn)
                    AddHandler .Click, AddressOf Fnc_PrintGraphStart
                End With

                With Me.PpDia_Dialog
                    .Document = Me.PrDoc_PrintGraph
                    .Size = New Size(550, 700)
                    .ShowDialog()
                End With
            End If
        End If
        ' Disposed only after the preview closes, because PrintPage reads Prv_Bmp_Graph while the
        ' preview, and any printout started from it, renders.
        Prv_Bmp_Graph.Dispose()
    End Sub

    ''' <summary>
    ''' 印刷開始
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Fnc_PrintGraphStart(ByVal sender As Object, ByVal e As EventArgs) Handles PpDia_Dialog.Click
        ' Runs from the replacement preview button and from clicks on the preview dialog. It
        ' reapplies the current page setup and lets the user pick a printer; Print then raises
        ' PrintPage.
        Me.PrDoc_PrintGraph.DefaultPageSettings = Me.PaDia_PageSetup.PageSettings
        Me.PrDia_Print.Document = Me.PrDoc_PrintGraph
        If Me.PrDia_Print.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.PrDoc_PrintGraph.Print()
        End If
    End Sub

    ''' <summary>
    ''' ページ指定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrDoc_PrintGraph_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_PrintGraph.PrintPage
        Dim heightA4Paper As Integer = 0
        Dim widthA4Paper As Integer = 0
        Dim widthBmp As Double = 0
        Dim heightBmp As Double = 0
        Dim valBmp As Double = 0
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            ' Fits the bitmap inside the margins without enlarging it, keeping its shape by using
            ' the smaller of the two ratios; pixels are taken one-to-one as page units. An 800×600
            ' image in 650×950 margins gives ratios of 0.8125 and about 1.58, so it prints at
            ' 650×488 from the top-left margin corner.
            heightA4Paper = e.MarginBounds.Height
            widthA4Paper = e.MarginBounds.Width
            widthBmp = widthA4Paper / Me.Prv_Bmp_Graph.Width
            heightBmp = heightA4Paper / Me.Prv_Bmp_Graph.Height
            If 1 < widthBmp AndAlso 1 < heightBmp Then
                valBmp = 1
            ElseIf widthBmp < heightBmp Then
                valBmp = widthBmp
            Else
                valBmp = heightBmp
            End If
            widthA4Paper = CInt(Me.Prv_Bmp_Graph.Width * valBmp)
            heightA4Paper = CInt(Me.Prv_Bmp_Graph.Height * valBmp)
            e.Graphics.DrawImage(Me.Prv_Bmp_Graph, e.MarginBounds.X, e.MarginBounds.Y, widthA4Paper, heightA4Paper)
            ' The whole graph fits on one page.
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' クリップボードにコピー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Mns_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mns_Copy.Click
        ' The bitmap stays in Prv_Bmp_Graph and goes to the clipboard, so it is not disposed here.
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            Clipboard.SetDataObject(Me.Prv_Bmp_Graph)
        End If
    End Sub

    ''' <summary>
    ''' ＜表示メニュー＞しきい値選択項目
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Mns_Threshold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Mns_Threshold.Click
        ' RefreshDisplay reads this item's check state to show or hide the threshold bars, which
        ' also needs the percent item checked.
        RefreshDisplay()
    End Sub
    ''' <summary>
    ''' フォーム画像作成（内部専用）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Fnc_MakeGraphImage() As Bitmap
        ' Paints the chart onto a white canvas of the chart's size, so transparent parts of the
        ' chart come out white. Each control in coldic is then drawn below the chart in key order,
        ' with its buttons hidden while it is captured. The caller owns the returned bitmap; the
        ' temporary captures and the Graphics object are disposed here.
        Dim coldic As New SortedList(Of Integer, Control)
        Dim Prv_Bmp_Pal As Bitmap
        Dim Prv_Bmp_Alm As Bitmap
        Dim prvh As Integer = 0
        Dim prvHeight As Integer = 0
        Dim prvNumChild As Integer = 0
        Dim prvGrf As Graphics
        prvHeight = 0
        prvNumChild = 0
        Prv_Bmp_Pal = New Bitmap(Me.Cht_Colm.Width, Me.Cht_Colm.Height)
        prvGrf = Graphics.FromImage(Prv_Bmp_Pal)
        prvGrf.Clear(System.Drawing.Color.White)
        prvHeight = 0
        Prv_Bmp_Alm = New Bitmap(Me.Cht_Colm.Width, Me.Cht_Colm.Height)
        Me.Cht_Colm.DrawToBitmap(Prv_Bmp_Alm, New Rectangle(0, 0, Prv_Bmp_Alm.Width, Prv_Bmp_Alm.Height))
        prvGrf.DrawImage(Prv_Bmp_Alm, 0, prvHeight, Prv_Bmp_Alm.Width, Prv_Bmp_Alm.Height)
        Prv_Bmp_Alm.Dispose()
        prvHeight += Me.Cht_Colm.Height
        prvNumChild = 0

        For Each itm As KeyValuePair(Of Integer, Control) In coldic
            Me.Cht_Colm.Controls.SetChildIndex(itm.Value, prvNumChild)
            ' Each entry is cast to Usc_GraphCell, so coldic may hold only such controls.
            Dim grh = CType(itm.Value, Usc_GraphCell)
            grh.VisibleButtons = False
            Prv_Bmp_Alm = New Bitmap(grh.Width, grh.Height)
            grh.DrawToBitmap(Prv_Bmp_Alm, New Rectangle(0, 0, Prv_Bmp_Alm.Width, Prv_Bmp_Alm.Height))
            prvGrf.DrawImage(Prv_Bmp_Alm, 0, prvHeight, Prv_Bmp_Alm.Width, Prv_Bmp_Alm.Height)
            prvHeight += grh.Height
            grh.VisibleButtons = True
            prvNumChild += 1

        Next
        prvGrf.Dispose()
        Return Prv_Bmp_Pal
    End Function
#End Region

End Class
