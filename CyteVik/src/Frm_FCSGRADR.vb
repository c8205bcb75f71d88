' Plots phase readings as a polar chart. Each channel is drawn as a line from the centre out to
' (angle + 90, magnitude). Callers set the angle, voltage and current arrays, names, colours and
' ranges through properties. Setting the voltage or current array while the form is shown redraws
' it through RefreshDisplay, and Load runs Fnc_initialize before the first RefreshDisplay. Menu
' handlers change the AVG/MAX/MIN selection and the scaling mode, then redraw. Print and Copy
' render the chart into Prv_Bmp_Graph through Fnc_MakeGraphImage, and PrintPage scales that bitmap
' onto the page.
Imports System.Windows.Forms.DataVisualization.Charting

Public Partial Class Frm_FCSGRADR
    ''' <summary>波形ﾃﾞｰﾀを最後から50個表示する定数</summary>
    Const CONST_DSPDATA As Integer = 50
    ''' <summary>画面上で選択されているグラフ名</summary>
    Dim Flg_SelectGraph As Integer = 0
    ''' <summary>画面上でAVGなのかMAXなのかMINなのかを保持する変数(デフォルトをAVG)</summary>
    Dim Flg_SelectGraph_Category As String = "AVG"
    Dim Idx_V As Integer = 3
    Dim Idx_A As Integer = 4

    ''' <summary>画像をｸﾘｯﾌﾟする時に使う</summary>
    Dim Prv_Bmp_Graph As Bitmap
    ''' <summary>インターバル(１秒時定数)</summary>
    Const CONST_INTERVAL1 As String = "1 sec."
    ''' <summary>プロット中の数字をこういう表示形式にする</summary>
    Const CONST_FORMAT_GRAPH_NUM As String = "#,##0.00000"
#Region "public変数宣言"
    '=============================================
    '   public変数定義　
    '============================================='
    ''' <summary>［グラフ表示(電力)］のｸﾞﾗﾌﾀｲﾄﾙ</summary>
    Protected _DisplayTitle As String
    ''' <summary>product code(SCATE_Vdeg or SCATE_Adeg)</summary>
    Protected _DisplayItemCode As String
    ''' <summary>表示データ(角度)</summary>
    Protected _DisplayData_Deg() As String = New String() {}
    ''' <summary>表示データ(電圧)</summary>
    Protected _DisplayData_V() As String = New String() {}
    ''' <summary>表示データ（電流）</summary>
    Protected _DisplayData_A() As String = New String() {}
    ''' <summary>表示データ本数</summary>
    Protected _DspDataCount As Integer
    ''' <summary>表示データ名リスト</summary>
    Protected _DspDataName() As String = New String() {}
    ''' <summary>データ名リスト(上乗せ高調波を含む)</summary>
    Protected _DspDataName_Harm()() As String = New String()() {}
    ''' <summary>インターバル(１秒時定数)</summary>
    Protected _Interval As String

    ''' <summary>グラフの色</summary>
    Protected _GraphColor() As String = New String() {}
    ''' <summary>
    ''' Read only by the Mdi_FSVWMAIN branch of RefreshDisplay. With item code SCATE_Vdeg it sets
    ''' the radial axis maximum to this value times 1.2, so a range of 100 gives an axis maximum of
    ''' 120.
    ''' </summary>
    Protected _VoltRange As Double
    ''' <summary>
    ''' Counterpart of _VoltRange, used the same way when the item code is SCATE_Adeg.
    ''' </summary>
    Protected _CurrentRange As Double


#End Region

#Region "プロパティ定義"
    ''' <summary>［グラフ表示(位相)］のｸﾞﾗﾌﾀｲﾄﾙ</summary>
    Public Property DisplayTitle() As String
        Get
            Return Me._DisplayTitle
        End Get
        Set(ByVal value As String)
            Me._DisplayTitle = value
            ' The title is also copied to the form caption, so setting this property renames the
            ' window.
            Me.Text = Me._DisplayTitle
        End Set
    End Property

    ''' <summary>
    ''' product code(SCATE_Vdeg or SCATE_Adeg)
    ''' </summary>
    Public Property DisplayItemCode() As String
        Get
            Return Me._DisplayItemCode
        End Get
        Set(ByVal value As String)
            ' Picks which of the voltage or current arrays supplies the radii, and which range
            ' sets the axis. Any other value leaves the radii unset, so no magnitude is computed
            ' from them.
            Me._DisplayItemCode = value
        End Set
    End Property


    ''' <summary>表示データ(角度)</summary>
    Public Property DisplayData_Deg() As String()
        Get
            Return Me._DisplayData_Deg
        End Get
        Set(ByVal value As String())
            ' This setter does not redraw. Set the angles before the voltage or current array, so
            ' the redraw triggered there reads the matching angles.
            Me._DisplayData_Deg = value
        End Set
    End Property

    ''' <summary>波形データ表示(電圧)</summary>
    Public Property DisplayData_V() As String()
        Get
            Return Me._DisplayData_V
        End Get
        Set(ByVal value As String())
            Me._DisplayData_V = value
            ' The redraw runs only while the form is visible. Before the first show, the Load
            ' handler draws the chart instead.
            If Me.Visible = True Then
                RefreshDisplay()
            End If
        End Set
    End Property


    ''' <summary>波形データ表示(電流)</summary>
    Public Property DisplayData_A() As String()
        Get
            Return Me._DisplayData_A
        End Get
        Set(ByVal value As String())
            Me._DisplayData_A = value
            If Me.Visible = True Then
                RefreshDisplay()
            End If
        End Set
    End Property

    ''' <summary>表示データ本数</summary>
    Public Property DspDataCount() As Integer
        Get
            Return Me._DspDataCount
        End Get
        Set(ByVal value As Integer)
            ' RefreshDisplay builds count + 1 series. For Mdi_FSHMMAIN it also uses count + 1 as
            ' the block length for each category in the data arrays, so a count of 2 gives 3
            ' channels per block.
            Me._DspDataCount = value
        End Set
    End Property

    ''' <summary>表示データ名リスト</summary>
    Public Property DspDataName() As String()
        Get
            Return Me._DspDataName
        End Get
        Set(ByVal value As String())
            Me._DspDataName = value
        End Set
    End Property

    ''' <summary>表示データ名リスト</summary>
    Public Property DspDataName_Harm() As String()()
        Get
            Return Me._DspDataName_Harm
        End Get
        Set(ByVal value As String()())
            ' Indexed by category: 0 = AVG, 1 = MAX, 2 = MIN. A Nothing entry disables that menu
            ' item. In each name, the text after the first "_" must begin with a two-digit,
            ' 1-based channel number.
            Me._DspDataName_Harm = value

        End Set
    End Property

    ''' <summary>インターバル(１秒時定数)</summary>
    Public Property Interval() As String
        Get
            Return Me._Interval
        End Get
        Set(ByVal value As String)
            ' Fnc_initialize compares this with "1 sec."; when they are equal, MAX and MIN are
            ' disabled.
            Me._Interval = value
        End Set
    End Property


    ''' <summary>
    ''' グラフの色
    ''' </summary>
    Public Property GraphColor() As String()
        Get
            Return Me._GraphColor
        End Get
        Set(ByVal value As String())
            ' Each entry is a comma-separated list of four integers, passed to Color.FromArgb in
            ' order, so the first value is the alpha.
            Me._GraphColor = value
        End Set
    End Property

    Public Property VoltRange() As Double
        Get
            Return Me._VoltRange
        End Get
        Set(ByVal value As Double)
            Me._VoltRange = value
        End Set
    End Property

    Public Property CurrentRange() As Double
        Get
            Return Me._CurrentRange
        End Get
        Set(ByVal value As Double)
            Me._CurrentRange = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A close by the user is cancelled and the form is hidden, so the same instance and its data
    ''' can be shown again. Every other close reason falls through and the form really closes.
    ''' </summary>
    Private Sub Frm_FCSGRADR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case e.CloseReason
            Case Windows.Forms.CloseReason.UserClosing
                Me.Hide()
                e.Cancel = True
            Case Windows.Forms.CloseReason.ApplicationExitCall, _
                 Windows.Forms.CloseReason.FormOwnerClosing, _
                 Windows.Forms.CloseReason.MdiFormClosing, _
                 Windows.Forms.CloseReason.TaskManagerClosing, _
                 Windows.Forms.CloseReason.WindowsShutDown, _
                 Windows.Forms.CloseReason.None
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Initialisation must come first, because it sets the menu states and axis labels that
    ''' RefreshDisplay and the user depend on.
    ''' </summary>
    Private Sub Frm_FCSGRADR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fnc_initialize()
        RefreshDisplay()
    End Sub

    ''' <summary>初期設定を行う</summary>
    Private Sub Fnc_initialize()
        'メニューバーの表示・非表示切り替え
        Select Case Me.MdiParent.Name
            ' MdiParent must be set before Load. A parent with any other name leaves both menus as
            ' the designer set them.
            Case "Mdi_FSVWMAIN"
                Me.Mns_Draw.Visible = False
                Me.Mns_Disp.Visible = False
            Case "Mdi_FSHMMAIN"
                Me.Mns_Draw.Visible = True
                Me.Mns_Disp.Visible = True
        End Select

        'MAX,MIN値設定
        If _Interval = CONST_INTERVAL1 Then         'インターバルが1sの場合はMAX,MINを選択できないようにする
            Me.Msi_Max.Enabled = False
            Me.Msi_Min.Enabled = False
        Else
            Me.Msi_Max.Enabled = True
            Me.Msi_Min.Enabled = True
        End If

        ' The labels start at -90 and step 30 degrees, wrapping from 180 to -150: twelve labels
        ' for a full circle. RefreshDisplay adds 90 to every angle, so a reading of 0 is plotted
        ' at X = 90.
        With Me.Cht_Radar.ChartAreas(0).AxisX
            .MajorGrid.Enabled = True
            ' Spokes every 90 units give four major grid lines around the circle.
            .MajorGrid.Interval = 90
            .CustomLabels.Add(0, 0, "-90")
            .CustomLabels.Add(0, 0, "-60")
            .CustomLabels.Add(0, 0, "-30")
            .CustomLabels.Add(0, 0, "0")
            .CustomLabels.Add(0, 0, "30")
            .CustomLabels.Add(0, 0, "60")
            .CustomLabels.Add(0, 0, "90")
            .CustomLabels.Add(0, 0, "120")
            .CustomLabels.Add(0, 0, "150")
            .CustomLabels.Add(0, 0, "180")
            .CustomLabels.Add(0, 0, "-150")
            .CustomLabels.Add(0, 0, "-120")

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds every series on each call. Each channel becomes a two-point series: a start point
    ''' at radius 0, or at the axis minimum in log mode, and a tip at (angle + 90, magnitude). The
    ''' Mdi_FSVWMAIN branch plots entries whose name starts with the selected category. The
    ''' Mdi_FSHMMAIN branch reads the selected category's block of the data arrays and plots only
    ''' the channels listed in _DspDataName_Harm.
    ''' </summary>
    Private Sub RefreshDisplay()
        Dim DspDataIdx As Integer = 0
        ' Channel count. A _DspDataCount of 2 gives DspDataNum 3 and indexes 0 to 2.
        Dim DspDataNum As Integer = _DspDataCount + 1
        Dim voltFlag() As String
        Dim dispValue() As String
        Dim ColorIdx As Integer = 0
        Dim degval As String
        Dim dreg As Double
        Dim L_X As Double = 0
        Dim L_Y As Double

        'ｸﾞﾗﾌの上書き防止
        Me.Cht_Radar.Series.Clear()
        '存在するチェックボックス
        ReDim voltFlag(DspDataNum - 1)
        '表示するデータ
        ReDim dispValue(DspDataNum - 1)


        'MAX,MIN,AVGをクリック不可にする
        If 0 = _DspDataName_Harm.Length OrElse _DspDataName_Harm(0) Is Nothing Then
            ' _DspDataName_Harm is expected to hold three entries. The three checks run in order,
            ' so the selection moves past every missing category. For example, a selection of 0
            ' with AVG and MAX both missing goes to 1, then to 2. If all three are missing it ends
            ' at 3, and no item is checked.
            Me.Msi_Avg.Enabled = False
            If 0 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If
        If 0 = _DspDataName_Harm.Length OrElse _DspDataName_Harm(1) Is Nothing Then
            Me.Msi_Max.Enabled = False
            If 1 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If
        If 0 = _DspDataName_Harm.Length OrElse _DspDataName_Harm(2) Is Nothing Then
            Me.Msi_Min.Enabled = False
            If 2 = Flg_SelectGraph Then
                Flg_SelectGraph += 1
            End If
        End If

        ' Updates the check marks after any move of the selection above, so the menu shows the
        ' category actually drawn.
        Me.Msi_Avg.Checked = (0 = Flg_SelectGraph)
        Me.Msi_Max.Checked = (1 = Flg_SelectGraph)
        Me.Msi_Min.Checked = (2 = Flg_SelectGraph)


        '表示ﾃﾞｰﾀ上限(FVの場合_DspDataCount:3、HMの場合50)
        If "Mdi_FSVWMAIN" = Me.MdiParent.Name Then
            '########################   FVの場合   ############################'
            '３チャンネル

            If Me.DisplayItemCode = "SCATE_Vdeg" Then
                ' These assignments override any maximum left by the Linear or Logarithm handlers,
                ' because those handlers call this method after setting the axis.
                Me.Cht_Radar.ChartAreas(0).AxisY.Maximum = Me._VoltRange * 1.2
            ElseIf Me.DisplayItemCode = "SCATE_Adeg" Then
                Me.Cht_Radar.ChartAreas(0).AxisY.Maximum = Me._CurrentRange * 1.2
            End If

            '最大チャンネル分だけグラフを作る
            Dim ChartSeriesLoopJ As Integer
            ' One series per channel, in order, so Series(DspDataIdx) matches data index
            ' DspDataIdx.
            For ChartSeriesLoopJ = 0 To DspDataNum - 1
                Dim chartserie As New Series

                ' A polar chart takes X as the angle and Y as the radius.
                chartserie.ChartType = DataVisualization.Charting.SeriesChartType.Polar

                Me.Cht_Radar.Series.Add(chartserie)
            Next

            ' Only entries whose first three characters equal Flg_SelectGraph_Category ("AVG",
            ' "MAX" or "MIN") get points. The others stay as empty series. Every name must
            ' therefore be at least three characters long.
            For DspDataIdx = 0 To DspDataNum - 1

                '平均値データを検索
                If Me._DspDataName(DspDataIdx).Substring(0, 3) = Flg_SelectGraph_Category AndAlso _
                            DspDataIdx <= DspDataNum Then '------チャンネル-------- DspDataIdx, 、_DspDataCountを_DspDataNumに変更 
                    ' With an empty angle array, no angle is read, and the channel gets a single
                    ' point of radius 0.
                    If Me._DisplayData_Deg.Length >= 1 Then
                        degval = Trim(Me._DisplayData_Deg(DspDataIdx))
                        Select Case Me.DisplayItemCode
                            Case "SCATE_Vdeg"
                                dispValue(DspDataIdx) = Me._DisplayData_V(DspDataIdx)
                            Case "SCATE_Adeg"
                                dispValue(DspDataIdx) = Me._DisplayData_A(DspDataIdx)
                        End Select
                        If Double.TryParse(degval, dreg) Then

                            ' Shifts the reading by 90 so it lines up with the custom axis labels.
                            ' A reading of -30 is plotted at X = 60, under the "-30" label.
                            L_X = 90 + dreg
                            L_Y = 0

                            'ログ
                            If Me.Msi_Logarithm.Checked = True Then
                                ' A logarithmic axis cannot show 0, so in log mode the start point
                                ' sits at the axis minimum (0.01 after the Logarithm handler
                                ' runs).
                                L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Minimum
                            End If

                            ' This is the start of the line. The tip is added after the magnitude
                            ' is worked out, so each channel draws a radial segment.
                            Me.Cht_Radar.Series(DspDataIdx).Points.AddXY(L_X, L_Y)

                            If dispValue(DspDataIdx).ToString = "0" Then    'データがｾﾞﾛなら表示なし
                                L_Y = 0
                            ElseIf dispValue(DspDataIdx).ToString = "OL" Then  'RngOVの場合はプロットを×にする
                                ' Over-range readings are pinned to the outer ring and marked with
                                ' a cross. Because the series are recreated on every call, the
                                ' marker never carries over to later redraws.
                                L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Maximum
                                Me.Cht_Radar.Series(DspDataIdx).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                Me.Cht_Radar.Series(DspDataIdx).MarkerSize = 7
                            ElseIf CDbl(dispValue(DspDataIdx)) > Me.Cht_Radar.ChartAreas(0).AxisY.Maximum Then                  'レンジ上限を超える場合はプロットを丸にする           
                                L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Maximum
                                Me.Cht_Radar.Series(DspDataIdx).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                                Me.Cht_Radar.Series(DspDataIdx).MarkerSize = 7
                            ElseIf Me.Msi_ContentPer.Checked = True Then  '測定データ/基本波データ
                                ' The percentage is taken against channel 0. A value of 50 with
                                ' channel 0 at 200 gives 25.
                                L_Y = Math.Abs(CDbl(dispValue(DspDataIdx)) / CDbl(dispValue(0)) * 100)     '測定データ/基本波データ
                            Else
                                L_Y = Math.Abs(CDbl(dispValue(DspDataIdx)))
                            End If
                        Else
                            L_Y = 0
                        End If

                    Else
                        L_Y = 0
                    End If
                    ' The tip of the radial line, at the same angle as the start point.
                    Me.Cht_Radar.Series(DspDataIdx).Points.AddXY(L_X, L_Y)

                    '高調波の線幅
                    Me.Cht_Radar.Series(DspDataIdx).BorderWidth = 2

                    '最大測定器に、マウスカーソル時に表示される単位付データを表示する
                    Me.Cht_Radar.Series(DspDataIdx).ToolTip = Mod_MCALKEWC.AutoUnitFormat(L_Y, CONST_FORMAT_GRAPH_NUM)

                    '色を設定する
                    Me.Cht_Radar.Series(DspDataIdx).Color = Color.FromArgb(CInt(Split(Me._GraphColor(DspDataIdx), ",")(0)), _
                                                                       CInt(Split(Me._GraphColor(DspDataIdx), ",")(1)), _
                                                                       CInt(Split(Me._GraphColor(DspDataIdx), ",")(2)), _
                                                                       CInt(Split(Me._GraphColor(DspDataIdx), ",")(3)))
                End If
            Next

        ElseIf "Mdi_FSHMMAIN" = Me.MdiParent.Name Then
            '########################   HMの場合   ############################'
            'FVで選択されたチャンネルのみ

            Dim Do_LoopI As Integer

            '波形データ表示の限界(前記)
            With Me.Cht_Radar.ChartAreas(0).AxisY
                ' In effective-value mode the axis maximum is 1.2 times the first value in the
                ' selected block. In percent mode it is fixed at 120. NaN for Interval, together
                ' with the VariableCount auto mode, lets the chart choose the tick spacing.
                If Me.DisplayItemCode = "SCATE_Vdeg" Then
                    If Me.Msi_EffectiveValue.Checked Then
                        ' Flg_SelectGraph * DspDataNum is the first channel of the selected block.
                        ' With 3 channels and MAX selected, this reads index 3.
                        .Maximum = Math.Abs(CDbl(Me._DisplayData_V(Flg_SelectGraph * DspDataNum)) * 1.2)
                        .Interval = Double.NaN
                        .LabelStyle.Format = "###.##"
                        .IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    Else
                        .Maximum = 120
                    End If
                ElseIf Me.DisplayItemCode = "SCATE_Adeg" Then
                    If Me.Msi_EffectiveValue.Checked Then
                        .Maximum = Math.Abs(CDbl(Me._DisplayData_A(Flg_SelectGraph * DspDataNum)) * 1.2)
                        .Interval = Double.NaN
                        .LabelStyle.Format = "###.##"
                        .IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    Else
                        .Maximum = 120
                    End If
                End If

            End With

            ' Marks which channels are plotted. The text after the first "_" in each name begins
            ' with a two-digit channel number: "02" marks voltFlag(1). A number of 00, or one
            ' above DspDataNum, falls outside voltFlag.
            For Do_LoopI = 0 To (_DspDataName_Harm(Flg_SelectGraph).Count - 1)
                voltFlag(CInt(Split(_DspDataName_Harm(Flg_SelectGraph)(Do_LoopI), "_")(1).Substring(0, 2)) - 1) = "True"
            Next

            Dim ChartSeriesLoopJ As Integer
            ' Same one-series-per-channel layout as the Mdi_FSVWMAIN branch, so series index
            ' equals channel index within the block.
            For ChartSeriesLoopJ = 0 To DspDataNum - 1
                Dim chartserie As New Series

                chartserie.ChartType = DataVisualization.Charting.SeriesChartType.Polar

                Me.Cht_Radar.Series.Add(chartserie)
            Next

            ' The arrays hold consecutive blocks of DspDataNum values, one block per category.
            ' With 3 channels and MIN (2) selected, channel 1 reads index 1 + 2 * 3 = 7.
            For DspDataIdx = 0 To DspDataNum - 1
                Select Case Me.DisplayItemCode
                    Case "SCATE_Vdeg"
                        dispValue(DspDataIdx) = Me._DisplayData_V(DspDataIdx + Flg_SelectGraph * DspDataNum)
                    Case "SCATE_Adeg"
                        dispValue(DspDataIdx) = Me._DisplayData_A(DspDataIdx + Flg_SelectGraph * DspDataNum)
                End Select

                degval = Trim(Me._DisplayData_Deg(DspDataIdx + Flg_SelectGraph * DspDataNum))
                If DspDataIdx <= DspDataNum AndAlso Me._DisplayData_Deg.Length >= 1 Then  '--------_DspDataCountを _DspDataNumに変更

                    If Double.TryParse(degval, dreg) Then

                        L_X = 90 + dreg
                        L_Y = 0

                        'ログ
                        If Me.Msi_Logarithm.Checked = True Then
                            ' Same log-axis start point as in the Mdi_FSVWMAIN branch.
                            L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Minimum
                        End If

                        Me.Cht_Radar.Series(DspDataIdx).Points.AddXY(L_X, L_Y)

                        ' Channels that are not flagged get their tip at radius 0 and no colour,
                        ' so they collapse to the centre.
                        If voltFlag(DspDataIdx) = "True" Then

                            If dispValue(DspDataIdx).ToString = "0" Then    'データがｾﾞﾛなら表示なし
                                L_Y = 0
                            ElseIf dispValue(DspDataIdx).ToString = "OL" Then  'RngOVの場合はプロットを×にする
                                L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Maximum
                                Me.Cht_Radar.Series(DspDataIdx).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                Me.Cht_Radar.Series(DspDataIdx).MarkerSize = 7
                            Else
                                If Me.Msi_ContentPer.Checked = True Then  '測定データ/基本波データ
                                    ' Unlike the Mdi_FSVWMAIN branch, the clamp below runs after
                                    ' the percentage is computed. A content of 130 percent on the
                                    ' fixed 120 axis is drawn at 120 with a circle marker.
                                    L_Y = Math.Abs(CDbl(dispValue(DspDataIdx)) / CDbl(dispValue(0)) * 100)     '測定データ/基本波データ
                                Else
                                    L_Y = Math.Abs(CDbl(dispValue(DspDataIdx)))
                                End If

                                If CDbl(L_Y) > Me.Cht_Radar.ChartAreas(0).AxisY.Maximum Then                  'レンジ上限を超える場合はプロットを丸にする
                                    L_Y = Me.Cht_Radar.ChartAreas(0).AxisY.Maximum
                                    Me.Cht_Radar.Series(DspDataIdx).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                                    Me.Cht_Radar.Series(DspDataIdx).MarkerSize = 7
                                End If
                            End If

                            '色を設定する
                            Me.Cht_Radar.Series(DspDataIdx).Color = Color.FromArgb(CInt(Split(Me._GraphColor(ColorIdx), ",")(0)), _
                                                                                   CInt(Split(Me._GraphColor(ColorIdx), ",")(1)), _
                                                                                   CInt(Split(Me._GraphColor(ColorIdx), ",")(2)), _
                                                                                   CInt(Split(Me._GraphColor(ColorIdx), ",")(3)))
                            ' Colours go to plotted channels in order, not by channel number. If
                            ' channels 2 and 3 are flagged, they take GraphColor(0) and
                            ' GraphColor(1).
                            ColorIdx += 1
                        Else
                            L_Y = 0
                        End If
                    Else
                        L_Y = 0
                    End If

                    ' The tip point. In log mode an unflagged channel's start point sits at the
                    ' axis minimum but its tip is 0.
                    Me.Cht_Radar.Series(DspDataIdx).Points.AddXY(L_X, L_Y)

                    ' The tooltip shows the plotted radius, after any percentage or clamping,
                    ' formatted through AutoUnitFormat with the five-decimal pattern.
                    Me.Cht_Radar.Series(DspDataIdx).ToolTip = Mod_MCALKEWC.AutoUnitFormat(L_Y, CONST_FORMAT_GRAPH_NUM)

                    '高調波の線幅
                    Me.Cht_Radar.Series(DspDataIdx).BorderWidth = 2
                End If
            Next

        End If
    End Sub


    ''' <summary>
    ''' The index is used for Mdi_FSHMMAIN block indexing and for the check marks. The category text
    ''' is used for the Mdi_FSVWMAIN name-prefix match. RefreshDisplay may still move the index if
    ''' this category has no names.
    ''' </summary>
    Private Sub Msi_Avg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Avg.Click
        Me.Msi_Avg.Checked = True
        Me.Msi_Max.Checked = False
        Me.Msi_Min.Checked = False
        Flg_SelectGraph = 0
        Flg_SelectGraph_Category = "AVG"
        Me.RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Selects MAX (index 1) in the same way as the AVG handler.
    ''' </summary>
    Private Sub Msi_Max_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Max.Click
        Me.Msi_Avg.Checked = False
        Me.Msi_Max.Checked = True
        Me.Msi_Min.Checked = False
        Flg_SelectGraph = 1
        Flg_SelectGraph_Category = "MAX"
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Selects MIN (index 2) in the same way as the AVG handler.
    ''' </summary>
    Private Sub Msi_Min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Min.Click
        Me.Msi_Avg.Checked = False
        Me.Msi_Max.Checked = False
        Me.Msi_Min.Checked = True
        Flg_SelectGraph = 2
        Flg_SelectGraph_Category = "MIN"
        RefreshDisplay()
    End Sub


    ''' <summary>
    ''' Effective value and content percent exclude each other. Both branches read ContentPer when
    ''' computing radii, but only the Mdi_FSHMMAIN branch changes its axis maximum by this choice.
    ''' </summary>
    Private Sub Msi_EffectiveValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_EffectiveValue.Click
        Me.Msi_EffectiveValue.Checked = True
        Me.Msi_ContentPer.Checked = False
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Switches to percent of channel 0. In the Mdi_FSHMMAIN branch this also fixes the axis
    ''' maximum at 120.
    ''' </summary>
    Private Sub Msi_ContentPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_ContentPer.Click
        Me.Msi_EffectiveValue.Checked = False
        Me.Msi_ContentPer.Checked = True
        RefreshDisplay()
    End Sub


    ''' <summary>
    ''' Sets a 0 to 100 linear axis before redrawing. RefreshDisplay may then replace the maximum,
    ''' using the range in Mdi_FSVWMAIN or the effective-value and percent rules in Mdi_FSHMMAIN.
    ''' </summary>
    Private Sub Msi_Linear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Linear.Click
        Me.Msi_Logarithm.Checked = False
        Me.Msi_Linear.Checked = True
        With Me.Cht_Radar.ChartAreas(0).AxisY
            .IsLogarithmic = False
            .Maximum = 100
            .Minimum = 0
            .Interval = 25
        End With
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' The log axis minimum is 0.01 because a logarithmic scale cannot reach 0. RefreshDisplay
    ''' reads this minimum for each channel's start point.
    ''' </summary>
    Private Sub Msi_Logarithm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msi_Logarithm.Click
        Me.Msi_Logarithm.Checked = True
        Me.Msi_Linear.Checked = False
        With Me.Cht_Radar.ChartAreas(0).AxisY
            .IsLogarithmic = True
            .Maximum = 100
            .Minimum = 0.01
            .Interval = 1
        End With
        RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Renders the chart to Prv_Bmp_Graph and shows a page setup with halved margins. It then opens
    ''' the print preview, whose print button is swapped for one that goes through the print dialog.
    ''' The bitmap must stay alive while the preview is open, because PrintPage draws from it. It is
    ''' disposed only after the dialogs return.
    ''' </summary>
    Private Sub Mns_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mns_Print.Click

        'グラフを画像にする
        Prv_Bmp_Graph = Fnc_MakeGraphImage()

        If Not Prv_Bmp_Graph Is Nothing Then

            ' Makes the page setup dialog show margins in millimetres.
            Me.PaDia_PageSetup.EnableMetric = True

            '余白を半分にする
            Dim PgSettings As New System.Drawing.Printing.PageSettings()
            ' Halves the default margins. A default of 100 hundredths of an inch becomes 50.
            With PgSettings.Margins
                .Left = CInt(.Left * 0.5)
                .Top = CInt(.Top * 0.5)
                .Right = CInt(.Right * 0.5)
                .Bottom = CInt(.Bottom * 0.5)
            End With

            Me.PaDia_PageSetup.PageSettings = PgSettings
            'ページ設定ダイアログ
            If Me.PaDia_PageSetup.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' 印刷ページ設定の為(不機嫌さの対策)
                Me.PrDoc_PrintGraph.DefaultPageSettings = PgSettings

                ' Assumes the preview dialog's second child control is its toolbar, and that the
                ' toolbar's first item is the print button.
                Dim ts As ToolStrip = CType(Me.PpDia_Dialog.Controls(1), ToolStrip)
                '印刷ボタン置き換え用コントロール
                Dim bt As ToolStripButton
                Dim oriButtonImage As Image

                'オリジナルの印刷ボタンを消して新しい印刷ボタンを挿入する
                oriButtonImage = ts.Items(0).Image

                bt = New ToolStripButton
                With bt
                    .DisplayStyle = ToolStripItemDisplayStyle.Image
                    .Image = ts.Items(0).Image
                    .ImageTransparentColor = Color.Magenta
                    .Name = "ToolStripButton1"
                    .Size = New System.Drawing.Size(23, 22)
                    .Text = My.Resources.Print

                    ' Replacing item 0 on every print also removes the button inserted by an
                    ' earlier print, so only one replacement button is on the toolbar at a time.
                    ts.Items.RemoveAt(0)
                    ts.Items.Insert(0, bt)

                    ' Clicking the new button opens the print dialog instead of printing straight
                    ' away.
                    AddHandler .Click, AddressOf Fnc_PrintGraphStart
                End With

                ' The preview renders the same PrintDocument, so its PrintPage events draw the
                ' current Prv_Bmp_Graph.
                With Me.PpDia_Dialog
                    .Document = Me.PrDoc_PrintGraph
                    .Size = New Size(550, 700)
                    .ShowDialog()
                End With
            End If
        End If
        Prv_Bmp_Graph.Dispose()
    End Sub

    ''' <summary>印刷ダイアログに進む</summary>
    Private Sub Fnc_PrintGraphStart(ByVal sender As Object, ByVal e As EventArgs) Handles PpDia_Dialog.Click
        'ドキュメントのページ設定を決める
        Me.PrDoc_PrintGraph.DefaultPageSettings = Me.PaDia_PageSetup.PageSettings
        ' Uses the page settings chosen in the page setup dialog, so the printed margins match the
        ' preview.
        Me.PrDia_Print.Document = Me.PrDoc_PrintGraph


        'ダイアログを開いて、ユーザーが「印刷」ボタンを押した時に印刷する

        If Me.PrDia_Print.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Print raises PrintPage, which draws the bitmap made in Mns_Print_Click.
            Me.PrDoc_PrintGraph.Print()
        End If
    End Sub

    ''' <summary>印刷イベント</summary>
    Private Sub PrDoc_PrintGraph_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_PrintGraph.PrintPage
        ' Fits the bitmap inside the margin bounds, keeping its aspect ratio and never enlarging
        ' it. Example: an 800x600 bitmap on a 650x900 area gives width ratio 0.8125 and height
        ' ratio 1.5. The smaller ratio wins, so the image is drawn at 650x488. Only one page is
        ' produced.
        Dim ItemPgHeight As Integer = 0
        Dim ItemPgWidth As Integer = 0
        Dim WidthRatio As Double = 0.0
        Dim heightRate As Double = 0.0
        Dim rate As Double = 0.0

        If Not Me.Prv_Bmp_Graph Is Nothing Then

            '印刷可能領域を取得
            ItemPgHeight = e.MarginBounds.Height
            ItemPgWidth = e.MarginBounds.Width

            '印刷エリア幅/印刷可能幅
            WidthRatio = ItemPgWidth / Prv_Bmp_Graph.Width

            '印刷エリアの高さ/印刷可能高さ
            heightRate = ItemPgHeight / Prv_Bmp_Graph.Height


            ' If the page is larger than the bitmap in both directions, the image is printed at
            ' its own size. Otherwise the smaller ratio is used, so neither side overflows.
            If 1 < WidthRatio AndAlso 1 < heightRate Then

                '大きい場合この比率
                rate = 1.0

            ElseIf WidthRatio < heightRate Then

                '縮小率が大きい(印刷エリアがはみ出る)方に合わせる
                rate = WidthRatio

            Else

                '縮小率が大きい(印刷エリアがはみ出る)方に合わせる
                rate = heightRate
            End If


            ' CInt rounds half to even, so 487.5 becomes 488.
            ItemPgWidth = CInt(Me.Prv_Bmp_Graph.Width * rate)
            ItemPgHeight = CInt(Me.Prv_Bmp_Graph.Height * rate)

            'Image を描画する
            e.Graphics.DrawImage(Me.Prv_Bmp_Graph, e.MarginBounds.X, e.MarginBounds.Y, ItemPgWidth, ItemPgHeight)

            '次ページなし
            e.HasMorePages = False

        End If

    End Sub

    ''' <summary>
    ''' Frees the previous capture before making a new one. The new bitmap stays in Prv_Bmp_Graph
    ''' after being placed on the clipboard, until the next Copy replaces it.
    ''' </summary>
    Private Sub Mns_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mns_Copy.Click

        'グラフを画像にする
        If Not Prv_Bmp_Graph Is Nothing Then
            Prv_Bmp_Graph.Dispose()
        End If
        Prv_Bmp_Graph = Fnc_MakeGraphImage()

        If Not Prv_Bmp_Graph Is Nothing Then
            Clipboard.SetDataObject(Prv_Bmp_Graph)
        End If

    End Sub

    ''' <summary>グラフを画像にする</summary>
    Private Function Fnc_MakeGraphImage() As Bitmap
        ' Builds a white canvas the size of the chart and draws the chart's own rendering at the
        ' top. It then draws each entry of sortedL, in key order, below the one before at nextY.
        ' The caller owns and disposes the returned bitmap.
        Dim b As Bitmap
        Dim LoopI As Integer = 0
        Dim nextY As Integer = 0
        Dim OutImg As Bitmap 'グラフ全体
        Dim g As Graphics
        Dim sortedL As New SortedList(Of Integer, System.Windows.Forms.Control) 'Listの描画順-コントロール

        ' The canvas height equals the chart height, so only the chart area fits on it.
        OutImg = New Bitmap(Me.Cht_Radar.Width, Me.Cht_Radar.Height)
        '描画先とするImageオブジェクトを作成する
        g = Graphics.FromImage(OutImg)
        '全体を白で塗りつぶす
        g.Clear(Color.White)
        nextY = 0

        'チャート
        b = New Bitmap(Cht_Radar.Width, Cht_Radar.Height)
        ' DrawToBitmap captures the chart as currently rendered, including the series built by
        ' RefreshDisplay.
        Cht_Radar.DrawToBitmap(b, New Rectangle(0, 0, b.Width, b.Height))
        g.DrawImage(b, 0, nextY, b.Width, b.Height)
        ' The temporary capture has been drawn onto the canvas, so it is freed at once.
        b.Dispose()
        nextY += Me.Cht_Radar.Height
        'チャート-


        '後ろから描画(Click時に気持ち前に持ってくるから)
        LoopI = 0

        For Each pair As KeyValuePair(Of Integer, System.Windows.Forms.Control) In sortedL

            ' Reorders each control's z-order by its sorted position before capture.
            Me.Cht_Radar.Controls.SetChildIndex(pair.Value, LoopI)

            Dim cGraph As Usc_GraphCell = DirectCast(pair.Value, Usc_GraphCell)
            ' The buttons are hidden only while the cell is captured, and shown again once it has
            ' been drawn.
            cGraph.VisibleButtons = False
            b = New Bitmap(cGraph.Width, cGraph.Height)
            cGraph.DrawToBitmap(b, New Rectangle(0, 0, b.Width, b.Height))
            g.DrawImage(b, 0, nextY, b.Width, b.Height)
            nextY += cGraph.Height
            cGraph.VisibleButtons = True
            LoopI += 1
        Next

        ' Only the Graphics object is freed here. OutImg is returned to the caller still open.
        g.Dispose()

        '一つの画像にしたものを返す
        Return OutImg
    End Function

End Class
