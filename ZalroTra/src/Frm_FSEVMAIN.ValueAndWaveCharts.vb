' Reads one event's value (VAL) and waveform (WAV) records from binary files and draws them on two
' chart-and-legend controls. A click in the event list resets the shared axis extremes and the
' saved legend state. Fnc_ReadBinaryData then turns each record into a DataSet with one single-row
' table per channel, which DrawChartValue and DrawChartWav plot. DrawChartWav reduces each
' waveform to a min/max pair per block of Int_Culling samples; DrowChart later replots raw samples
' for a position range, using the legend rows and time unit that DrawChartWav left behind. Series
' whose names start with "V" go on the left Y axis and all others on the right, and the Dbl_Keep*
' fields carry each axis's range across channels.
Imports System.Data
Imports System.Windows.Forms.DataVisualization.Charting
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Linq
Imports System.Math


Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' X-axis label units. The wave chart picks one from each channel's recorded span; the value
    ''' chart always labels in milliseconds.
    ''' </summary>
    Private Const CONST_UNIT_X_MILLI As String = "ms"
    Private Const CONST_UNIT_X_MICRO As String = "us"
    Private Const CONST_UNIT_X_NANO As String = "ns"

    ''' <summary>
    ''' Plots every channel table as a decimated FastLine. Samples are cut into blocks of
    ''' Int_Culling, and each block becomes its minimum and maximum in the order they occur, so
    ''' peaks survive with far fewer points. The plotted values also feed the legend max/min and the
    ''' shared wave Y ranges. Legend tick and colour state saved in Bol_DgrVisible and
    ''' Str_RegendColor is restored when those arrays are not empty. Each table needs its header
    ''' fields in row 0, with column 6 the time span and column 7 the sample count.
    ''' </summary>
    Private Sub DrawChartWav(ByRef Arg_DataSet As DataSet)

        Dim Int_AddCount As Integer                 '### < インクリメント > ###

        Dim Dbl_Max As Double
        Dim Dbl_Min As Double

        Dim Dbl_AllData As Double()
        ' Values actually plotted for the current channel: each block's max then min, plus the
        ' final sample. The legend max/min and Y ranges come from here, so they match the drawn
        ' line even after the edge adjustments below.
        Dim Dbl_ComData As Double()
        Dim Dbl_CullingData As Double()
        Dim Str_ComData As String()

        Dim Int_LenMax_X As Integer
        Dim Int_LenMin_X As Integer

        Dim Int_LenMax_Y As Integer
        Dim Int_LenMin_Y As Integer

        Dim Int_CullingCount As Integer

        Dim Srs_Series As Series

        Dim Int_StartPos As Integer

        Dim Int_Pos As Integer

        Dim Bol_UnusualWrite As Boolean

        Dim Str_DummyStoreColor As String = String.Empty

        Dim Dbl_MinutesMaxTime As Double = 0

        Dim Int_MaxTime As Integer = 0

        Dim Str_VariableName_Wav_S As String


        With Usc_EventGraphCell_Wave

            ' Layout and series updates stay suspended while the whole chart and legend are
            ' rebuilt. Each Suspend here is paired with a Resume at the end of this With block, so
            ' any new early exit must resume them too.
            .SuspendLayout()
            .Cht_Graph.SuspendLayout()
            .Cht_Graph.Series.SuspendUpdates()

            .Dgr_Legend.SuspendLayout()


            ' culling
            Int_Culling = CInt(Com6315.Env.GetValue("Setting", "Culling", "0")) + 2

            ' Int_Culling, set just above, is the Culling setting plus 2, so a block always has at
            ' least two samples. The title that ExEventDrowAllData shows while data is re-read is
            ' hidden again here.
            .Cht_Graph.Visible = True
            .Cht_Graph.Titles(0).Visible = False

            ' Series and legend rows are rebuilt from scratch, so the series index and the legend
            ' row index both equal the table index Int_AddCount, which the code below and
            ' DrowChart rely on.
            .Cht_Graph.Series.Clear()
            .Dgr_Legend.Rows.Clear()

            With .Cht_Graph.ChartAreas(0)

                .Visible = True


                .AxisX.IsLabelAutoFit = True
                .AxisX.LabelAutoFitMinFontSize = 5
                .AxisX.LabelAutoFitMaxFontSize = 7

                .AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90

                ' Painting the axis lines and major ticks in the chart area's back colour hides
                ' them while labels and auto-fit remain.
                .AxisX.LineColor = .BackColor
                .AxisX.MajorTickMark.LineColor = .BackColor

                .AxisY.IsLabelAutoFit = True
                .AxisY.LabelAutoFitMinFontSize = 5
                .AxisY.LabelAutoFitMaxFontSize = 7

                .AxisY.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90

                .AxisY.LineColor = .BackColor
                .AxisY.MajorTickMark.LineColor = .BackColor


                .AxisY2.IsLabelAutoFit = True
                .AxisY2.LabelAutoFitMinFontSize = 5
                .AxisY2.LabelAutoFitMaxFontSize = 7

                .AxisY2.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 _
                               Or DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90

                .AxisY2.LineColor = .BackColor
                .AxisY2.MajorTickMark.LineColor = .BackColor

            End With

            '############## (1)Value Create ##########################
            For Int_AddCount = 0 To Arg_DataSet.Tables.Count - 1

                'Max Data value reset 
                ReDim Dbl_AllData(-1)

                '### <Series 作成 系列> >> > ### 
                Srs_Series = New Series

                ' The table name is the channel name from the record header. It becomes both the
                ' series name and the legend name, and it must contain "[unit]" for the legend's
                ' unit cell.
                Srs_Series.Name = Arg_DataSet.Tables(Int_AddCount).TableName.Trim

                ' Number of full blocks: the sample count divided by Int_Culling, rounded down.
                ' Example: 1,000 samples with Int_Culling 3 give 333 blocks; the one leftover
                ' sample is in no block but is still drawn as the final point.
                Int_CullingCount = Math.Floor(CInt(Arg_DataSet.Tables(Int_AddCount).Rows(0).Item(7)) / Int_Culling)


                '### <<Real Data Value Create(AllData Value) 系列>> ###
                ReDim Dbl_ComData(-1)

                'マイクロ秒以降の取得
                Dbl_MinutesMaxTime = CDbl(Arg_DataSet.Tables(Int_AddCount).Rows(0).Item(6))

                Int_MaxTime = CInt(Arg_DataSet.Tables(Int_AddCount).Rows(0).Item(7))

                ' Time per sample in the span's own unit, rescaled below into the unit chosen. The
                ' field keeps the last table's value, which DrowChart reuses for its labels.
                Dbl_MinimumUnit_Wave = Dbl_MinutesMaxTime / Int_MaxTime

                ' The unit is chosen from the total span, read as nanoseconds: below 1,000 stays
                ' ns, up to 999,999 becomes us, and anything larger becomes ms. Example: a span of
                ' 500,000 over 1,000 samples is 500 ns per sample, shown as 0.5 us.
                Select Case Dbl_MinutesMaxTime

                    Case 0 To 999
                        Str_ValUnit_Wave = CONST_UNIT_X_NANO

                    Case 1000 To 999999
                        Dbl_MinimumUnit_Wave = Dbl_MinimumUnit_Wave / 1000
                        Str_ValUnit_Wave = CONST_UNIT_X_MICRO

                    Case Else
                        Dbl_MinimumUnit_Wave = Dbl_MinimumUnit_Wave / 1000000
                        Str_ValUnit_Wave = CONST_UNIT_X_MILLI

                End Select


                For Int_AddCount2 As Integer = 0 To Int_CullingCount - 1

                    Dim Str_BeforeWave As String = Nothing
                    Dim Str_AfterWave As String = Nothing

                    ' Row index of the block's first sample. Data columns start after the
                    ' Str_BinaryHeader header columns.
                    Int_StartPos = (Int_AddCount2 * (Int_Culling)) + Str_BinaryHeader.Length

                    'Table Rows Column　Data Copy

                    ' 前のWave Data
                    If Int_AddCount2 > 0 Then

                        ' First sample of the previous block, used only to judge an extreme found
                        ' at index 0. It stays Nothing on block 0.
                        Str_BeforeWave = Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray(((Int_AddCount2 - 1) * Int_Culling) + Str_BinaryHeader.Length).ToString

                    End If

                    ' 後のWave Data
                    ''### <バイナリ0から始まるため Count <> Count-1 に変更 2012.10.1> >> ###
                    If Int_StartPos + Int_Culling > Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray.Count - 1 Then

                        ' 最後のデータ
                        Int_Pos = Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray.Count - 1 - Int_StartPos
                        ' This block runs to the end of the row, so its size is whatever is left.
                        ReDim Str_ComData(Int_Pos)
                        ' Only full blocks are counted, so this branch is taken only when a block
                        ' ends exactly on the row's last sample. The size then still equals
                        ' Int_Culling, and Str_AfterWave stays Nothing.
                        ReDim Dbl_CullingData(Int_Pos)

                    Else

                        ReDim Str_ComData(Int_Culling - 1)
                        ReDim Dbl_CullingData(Int_Culling - 1)

                        ' First sample of the next block, used to judge an extreme found on this
                        ' block's last index.
                        Str_AfterWave = Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray(((Int_AddCount2 + 1) * Int_Culling) + Str_BinaryHeader.Length).ToString

                    End If

                    ' Copies the block's cells, which Fnc_ReadBinaryData stored as text, so that
                    ' each one can be converted with CDbl.
                    Array.Copy(Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray, Int_StartPos, Str_ComData, 0, Str_ComData.Length)

                    For Int_AddCount2_2 As Integer = 0 To Str_ComData.Length - 1

                        Dbl_CullingData(Int_AddCount2_2) = CDbl(Str_ComData(Int_AddCount2_2))

                    Next

                    Dbl_Max = Dbl_CullingData.Max

                    Dbl_Min = Dbl_CullingData.Min


                    ' Array.IndexOf returns the first match, so on ties the earliest sample is
                    ' taken as the extreme's position.
                    Int_LenMax_X = Array.IndexOf(Dbl_CullingData, Dbl_Max)
                    Int_LenMin_X = Array.IndexOf(Dbl_CullingData, Dbl_Min)

                    '最大値保存
                    ReDim Preserve Dbl_AllData(Dbl_AllData.Length)
                    Dbl_AllData(Dbl_AllData.Length - 1) = Dbl_Max

                    ReDim Preserve Dbl_AllData(Dbl_AllData.Length)
                    Dbl_AllData(Dbl_AllData.Length - 1) = Dbl_Min

                    ' When the maximum sits on the first sample and the previous block's first
                    ' sample is higher, the plotted point moves a quarter of the way into the
                    ' block. Example: a block of 8 gives index CInt(2) = 2, and Dbl_Max becomes
                    ' that sample's value. A block of 2 gives CInt(0.5) = 0, so the index stays
                    ' put.
                    If Int_LenMax_X = 0 Then

                        If Str_BeforeWave IsNot Nothing And Dbl_Max < CDbl(Str_BeforeWave) Then

                            Int_LenMax_X = CInt(Dbl_CullingData.Length / 4)
                            Dbl_Max = Dbl_CullingData(Int_LenMax_X)

                        End If

                    ElseIf Int_LenMax_X = Dbl_CullingData.Length - 1 Then

                        ' Same rule at the far edge, judged against the first sample of the next
                        ' block. The point moves to three quarters of the way in, index 6 of 8.
                        ' CInt rounds halves to even, so a block of 2 would give index 2; the
                        ' index is kept on the block's last sample.
                        If Str_AfterWave IsNot Nothing And Dbl_Max < CDbl(Str_AfterWave) Then

                            Int_LenMax_X = Math.Min(CInt(Dbl_CullingData.Length * 3 / 4), Dbl_CullingData.Length - 1)
                            Dbl_Max = Dbl_CullingData(Int_LenMax_X)

                        End If

                    End If

                    ' Mirror of the maximum rule for the minimum. At index 0 it moves a quarter of
                    ' the way in when the previous block's first sample is lower; at the last
                    ' index it moves three quarters in when the next block's first sample is
                    ' lower.
                    If Int_LenMin_X = 0 Then

                        If Str_BeforeWave IsNot Nothing And CDbl(Str_BeforeWave) < Dbl_Min Then

                            Int_LenMin_X = CInt(Dbl_CullingData.Length / 4)
                            Dbl_Min = Dbl_CullingData(Int_LenMin_X)

                        End If

                    ElseIf Int_LenMin_X = Dbl_CullingData.Length - 1 Then

                        If Str_AfterWave IsNot Nothing And CDbl(Str_AfterWave) < Dbl_Min Then

                            Int_LenMin_X = Math.Min(CInt(Dbl_CullingData.Length * 3 / 4), Dbl_CullingData.Length - 1)
                            Dbl_Min = Dbl_CullingData(Int_LenMin_X)

                        End If

                    End If

                    ' True when the block's maximum comes after its minimum; the minimum is then
                    ' plotted first, so the pair stays in time order.
                    Bol_UnusualWrite = Int_LenMax_X > Int_LenMin_X

                    If Bol_UnusualWrite Then

                        ' A point's X label is its point count times half a block times the time
                        ' per sample, because every block adds two points. Example: Int_Culling 4
                        ' and 0.5 us per sample give 1.0 us per point, so the third point reads
                        ' "3.0 us".
                        Srs_Series.Points.Add(New Double() {Dbl_Min})

                        ' データラベル表示
                        Srs_Series.Points(Srs_Series.Points.Count - 1).AxisLabel = (Srs_Series.Points.Count * (Int_Culling / 2) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave

                        Srs_Series.Points.Add(New Double() {Dbl_Max})

                        ' データラベル表示
                        Srs_Series.Points(Srs_Series.Points.Count - 1).AxisLabel = (Srs_Series.Points.Count * (Int_Culling / 2) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave


                    Else

                        Srs_Series.Points.Add(New Double() {Dbl_Max})

                        ' データラベル表示
                        Srs_Series.Points(Srs_Series.Points.Count - 1).AxisLabel = (Srs_Series.Points.Count * (Int_Culling / 2) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave

                        Srs_Series.Points.Add(New Double() {Dbl_Min})

                        ' データラベル表示
                        Srs_Series.Points(Srs_Series.Points.Count - 1).AxisLabel = (Srs_Series.Points.Count * (Int_Culling / 2) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave

                    End If


                    '###最大値、
                    ReDim Preserve Dbl_ComData(Dbl_ComData.Length + 1)
                    ' Max then min are appended whatever the drawing order, since only their
                    ' extent matters for the legend and the axes.
                    Dbl_ComData(Dbl_ComData.Length - 2) = Dbl_Max

                    Dbl_ComData(Dbl_ComData.Length - 1) = Dbl_Min

                    ' After the last block, the row's final sample is added as one more point, so
                    ' the line ends on the last recorded value even when leftover samples fill no
                    ' block.
                    If Int_AddCount2 = Int_CullingCount - 1 Then

                        Dim Dbl_LastValue As Double = CDbl(Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray(Arg_DataSet.Tables(Int_AddCount).Rows(0).ItemArray.Count - 1))
                        Srs_Series.Points.Add(New Double() {Dbl_LastValue})

                        ' データラベル表示
                        Srs_Series.Points(Srs_Series.Points.Count - 1).AxisLabel = (Srs_Series.Points.Count * (Int_Culling / 2) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave


                        ReDim Preserve Dbl_ComData(Dbl_ComData.Length)
                        Dbl_ComData(Dbl_ComData.Length - 1) = Dbl_LastValue

                        ' グリッドの最終的な数値と距離
                        ReDim Preserve Dbl_AllData(Dbl_AllData.Length)
                        Dbl_AllData(Dbl_AllData.Length - 1) = Dbl_LastValue

                    End If

                Next

                '############## (2)Series Inserted ##########################
                .Cht_Graph.Series.Add(Srs_Series)

                .Cht_Graph.Series(Int_AddCount).ChartType = DataVisualization.Charting.SeriesChartType.FastLine

                ' V と Aで 左右の軸を分ける

                If .Cht_Graph.Series(Int_AddCount).Name.StartsWith("V") Then

                    ' Names starting with "V" go on the left axis and widen the left range; all
                    ' others go on the right axis. The Dbl_Keep*_Wav fields are not reset in this
                    ' method, so the range grows across channels and redraws until
                    ' Dgv_EventType_CellClick resets it.
                    .Cht_Graph.Series(Int_AddCount).YAxisType = AxisType.Primary

                    ' 最大値と最小値を計算
                    If Dbl_KeepMaxY_Wav < Dbl_ComData.Max Then

                        Dbl_KeepMaxY_Wav = Dbl_ComData.Max

                    End If

                    If Dbl_KeepMinY_Wav > Dbl_ComData.Min Then

                        Dbl_KeepMinY_Wav = Dbl_ComData.Min

                    End If

                Else

                    .Cht_Graph.Series(Int_AddCount).YAxisType = AxisType.Secondary

                    ' 最大値と最小値を計算
                    If Dbl_KeepMaxY2_Wav < Dbl_ComData.Max Then

                        Dbl_KeepMaxY2_Wav = Dbl_ComData.Max

                    End If

                    If Dbl_KeepMinY2_Wav > Dbl_ComData.Min Then

                        Dbl_KeepMinY2_Wav = Dbl_ComData.Min

                    End If

                End If


                ' 波形毎に色を変える
                ''' <summary>
                ''' 2012/04/04
                ''' SaveDataPath/ColorData.ini から色を読み込み 再生波形の順番に適用する
                ''' </summary>
                ''' <remarks></remarks>
                Str_DummyStoreColor = DicValue(Com6315.Env.DicGraphColor1Event, Srs_Series.Name, "------")

                ' A channel missing from the colour dictionary is always red. Otherwise a colour
                ' saved in Str_RegendColor wins, and the dictionary colour is used when nothing
                ' was saved or this row's entry is empty. Colours are hex strings parsed through
                ' the "0x" prefix.
                If Str_DummyStoreColor = "------" Then

                    .Cht_Graph.Series(Int_AddCount).Color = Color.Red

                ElseIf Str_RegendColor.Length <= 0 Then

                    .Cht_Graph.Series(Int_AddCount).Color = ColorTranslator.FromHtml("0x" & Str_DummyStoreColor)

                ElseIf String.IsNullOrEmpty(Str_RegendColor(Int_AddCount)) Then

                    .Cht_Graph.Series(Int_AddCount).Color = ColorTranslator.FromHtml("0x" & Str_DummyStoreColor)

                Else

                    .Cht_Graph.Series(Int_AddCount).Color = ColorTranslator.FromHtml("0x" & Str_RegendColor(Int_AddCount))
                End If


                '********************************************
                '**  選択行に対する説明凡例データ（色、MAX、MIN、
                '--------------------------------------------

                .Dgr_Legend.Rows.Add()

                ' チェックボックス＝TRUE
                If Bol_DgrVisible.Length > 0 AndAlso Bol_DgrVisible(Int_AddCount) = False Then

                    ' A row unticked before ExEventDrowAllData stays unticked and its series stays
                    ' hidden. With no saved state (an empty array) every row is ticked. Cell 0's
                    ' Tag holds the tick state that ExEventDrowAllData and DrowChart read back.
                    .Dgr_Legend.Rows(Int_AddCount).Cells(0).Value = New Bitmap(My.Resources.select_off)
                    .Dgr_Legend.Rows(Int_AddCount).Cells(0).Tag = False

                    .Cht_Graph.Series(Int_AddCount).Enabled = False

                Else

                    .Dgr_Legend.Rows(Int_AddCount).Cells(0).Value = New Bitmap(My.Resources.select_on)
                    .Dgr_Legend.Rows(Int_AddCount).Cells(0).Tag = True

                    .Cht_Graph.Series(Int_AddCount).Enabled = True
                End If


                '-----------------------------------------------------------------------
                '   色設定
                '-----------------------------------------------------------------------
                .Dgr_Legend.Rows(Int_AddCount).Cells(1).Style.BackColor = .Cht_Graph.Series(Int_AddCount).Color
                ' Cell 1's back colour is the legend swatch for this series.
                .Dgr_Legend.Rows(Int_AddCount).Cells(1).Style.SelectionBackColor = .Cht_Graph.Series(Int_AddCount).Color


                '-----------------------------------------------------------------------
                '　名称
                '-----------------------------------------------------------------------
                .Dgr_Legend.Rows(Int_AddCount).Cells(2).Value = .Cht_Graph.Series(Int_AddCount).Name


                '-----------------------------------------------------------------------
                '　最大最小詞
                '-----------------------------------------------------------------------

                .Dgr_Legend.Rows(Int_AddCount).Cells(3).Value = CONST_MAX & Environment.NewLine _
                                                                    & CONST_MIN

                Dim Str_TempMaxW As String
                Dim Str_TempMinW As String

                ' Legend max/min come from the plotted values, so they reflect the decimated line
                ' rather than every raw sample. DrowChart later overwrites this cell for its
                ' range.
                Str_TempMaxW = Fnc_ValueChange(Dbl_ComData.Max)
                Str_TempMinW = Fnc_ValueChange(Dbl_ComData.Min)

                .Dgr_Legend.Rows(Int_AddCount).Cells(4).Value = Str_TempMaxW & Environment.NewLine _
                                                                    & Str_TempMinW


                ' The unit is the text between the first "[" and the first "]" of the channel
                ' name; for "V1[V]" both legend lines show "V". The name must contain both
                ' brackets, or Substring throws.
                Int_LenMax_Y = .Cht_Graph.Series(Int_AddCount).Name.IndexOf("["c)
                Int_LenMin_Y = .Cht_Graph.Series(Int_AddCount).Name.IndexOf("]"c)

                Str_VariableName_Wav_S = .Cht_Graph.Series(Int_AddCount).Name.Substring(Int_LenMax_Y + 1, Int_LenMin_Y - Int_LenMax_Y - 1)

                .Dgr_Legend.Rows(Int_AddCount).Cells(5).Value = Str_VariableName_Wav_S & Environment.NewLine _
                                                                    & Str_VariableName_Wav_S

            Next

            ' 軸の表示設定
            Call Fnc_SetScaleY(.Cht_Graph.ChartAreas(0).AxisY, Dbl_KeepMaxY_Wav, Dbl_KeepMinY_Wav)

            ' Y軸相殺補正
            If Math.Abs(.Cht_Graph.ChartAreas(0).AxisY.Maximum) > Math.Abs(.Cht_Graph.ChartAreas(0).AxisY.Minimum) Then

                ' Makes the left axis symmetric about zero by mirroring the end with the larger
                ' magnitude. It reads the limits Fnc_SetScaleY just set. Example: -3 to 8 becomes
                ' -8 to 8, and -5 to 2 becomes -5 to 5.
                .Cht_Graph.ChartAreas(0).AxisY.Minimum = .Cht_Graph.ChartAreas(0).AxisY.Maximum * (-1)

            Else

                .Cht_Graph.ChartAreas(0).AxisY.Maximum = .Cht_Graph.ChartAreas(0).AxisY.Minimum * (-1)

            End If

            ' 軸の表示設定
            Call Fnc_SetScaleY(.Cht_Graph.ChartAreas(0).AxisY2, Dbl_KeepMaxY2_Wav, Dbl_KeepMinY2_Wav)

            ' Y軸相殺補正
            If Math.Abs(.Cht_Graph.ChartAreas(0).AxisY2.Maximum) > Math.Abs(.Cht_Graph.ChartAreas(0).AxisY2.Minimum) Then

                ' Same symmetric correction for the right axis.
                .Cht_Graph.ChartAreas(0).AxisY2.Minimum = .Cht_Graph.ChartAreas(0).AxisY2.Maximum * (-1)

            Else

                .Cht_Graph.ChartAreas(0).AxisY2.Maximum = .Cht_Graph.ChartAreas(0).AxisY2.Minimum * (-1)
            End If

            Call Fnc_DisplayScaleY(.Cht_Graph.ChartAreas(0).AxisY, "V")
            Call Fnc_DisplayScaleY(.Cht_Graph.ChartAreas(0).AxisY2, "A")

            'スクロールバー表示、Y軸インライン
            With .Cht_Graph.ChartAreas(0)

                ' X can be scrolled and Y zoomed, with the scrollbars drawn inside the plot area.
                .AxisX.ScrollBar.Enabled = True
                .AxisX.ScrollBar.IsPositionedInside = True

                .AxisY.ScaleView.Zoomable = True
                .AxisY.ScrollBar.IsPositionedInside = True

            End With

            ' Resumes happen in the reverse order of the suspends at the top.
            .Dgr_Legend.ResumeLayout()

            .Cht_Graph.Series.ResumeUpdates()
            .Cht_Graph.ResumeLayout()

            .ResumeLayout()

        End With

    End Sub


    ''' <summary>
    ''' Re-reads and redraws the whole waveform of the current event while keeping the user's legend
    ''' choices. Each row's tick (cell 0 Tag) and saved colour (cell 1 Tag) is copied by row index
    ''' into Bol_DgrVisible and Str_RegendColor, and the legend is then cleared. DrawChartWav
    ''' restores them on the new rows and reverses the hidden chart area and visible title set here.
    ''' </summary>
    Private Sub Usc_EventGraphCell_Wave_ExEventDrowAllData() Handles Usc_EventGraphCell_Wave.ExEventDrowAllData

        With Usc_EventGraphCell_Wave

            .Cht_Graph.Visible = True
            .Cht_Graph.Titles(0).Visible = True

            .Cht_Graph.ChartAreas(0).Visible = False

            .Cht_Graph.Series.Clear()

            ' With no legend rows, both arrays become empty, which DrawChartWav treats as no saved
            ' state.
            ReDim Bol_DgrVisible(.Dgr_Legend.Rows.Count - 1)
            ReDim Str_RegendColor(.Dgr_Legend.Rows.Count - 1)

            For Int_AddCount As Integer = 0 To .Dgr_Legend.Rows.Count - 1

                Bol_DgrVisible(Int_AddCount) = CType(.Dgr_Legend.Rows(Int_AddCount).Cells(0).Tag, Boolean)
                Str_RegendColor(Int_AddCount) = CType(.Dgr_Legend.Rows(Int_AddCount).Cells(1).Tag, String)

            Next

            .Dgr_Legend.Rows.Clear()

        End With

        ' Lets pending paint messages run, so the hidden chart area and the visible title appear
        ' before the blocking file read.
        Application.DoEvents()

        '' W Data Read
        Call Fnc_ReadWavData()

    End Sub

    ''' <summary>
    ''' 引数で渡されたポイントに対してグラフの描写
    ''' </summary>
    ''' <param name="Arg_StartPos"></param>
    ''' <param name="Arg_EndPos"></param>
    ''' <remarks></remarks>
    Private Sub DrowChart(ByVal Arg_StartPos As Integer, ByVal Arg_EndPos As Integer)

        ' Positions are 1-based sample numbers. The loop runs from Arg_StartPos-1 to the smaller
        ' of Arg_EndPos-1 and the last sample index, so an end past the data is clamped. Each raw
        ' sample becomes one Spline point with X equal to its number.
        Dim Dbl_AllData As Double()

        Dim Srs_Series_Trend As Series = Nothing

        Dim Dbl_TemP As Double = 0

        Dim Str_DummyStoreColor As String = String.Empty

        With Usc_EventGraphCell_Wave

            .Cht_Graph.Series.Clear()

            ' Relies on DrawChartWav having built one legend row per table in the same order,
            ' because visibility and colour are read from legend row AddCount.
            For AddCount As Integer = 0 To Dts_WaveData.Tables.Count - 1

                'Max Data value reset
                ReDim Dbl_AllData(-1)


                Srs_Series_Trend = New Series


                Srs_Series_Trend.Name = Dts_WaveData.Tables(AddCount).TableName.Trim


                For AddCount1 As Integer = Arg_StartPos - 1 To Math.Min(Dts_WaveData.Tables(AddCount).Columns.Count - Str_BinaryHeader.Length - 1, Arg_EndPos - 1)

                    ' Raw sample rather than a block extreme; the column offset skips the header
                    ' columns.
                    Dbl_TemP = Dts_WaveData.Tables(AddCount).Rows(0).Item(AddCount1 + Str_BinaryHeader.Length)

                    Srs_Series_Trend.Points.AddXY(AddCount1 + 1, Dbl_TemP)

                    ' データラベル表示
                    Srs_Series_Trend.Points(AddCount1 - Arg_StartPos + 1).AxisLabel = ((AddCount1 + 1) * Dbl_MinimumUnit_Wave).ToString("#,##0.0") & " " & Str_ValUnit_Wave

                    'Max Data
                    ReDim Preserve Dbl_AllData(Dbl_AllData.Length)
                    Dbl_AllData(Dbl_AllData.Length - 1) = Dbl_TemP

                Next

                ' trend chart
                .Cht_Graph.Series.Add(Srs_Series_Trend)

                .Cht_Graph.Series(AddCount).Enabled = CBool(.Dgr_Legend.Rows(AddCount).Cells(0).Tag)
                .Cht_Graph.Series(AddCount).ChartType = SeriesChartType.Spline

                ' V と Aで 左右の軸を分ける　2012/6/19 LangChange
                If .Cht_Graph.Series(AddCount).Name.StartsWith("V") Then

                    .Cht_Graph.Series(AddCount).YAxisType = AxisType.Primary

                Else

                    .Cht_Graph.Series(AddCount).YAxisType = AxisType.Secondary

                End If


                ' 波形毎に色を変える
                ''' <summary>
                ''' 2012/04/04
                ''' Sub本体にコピーし使用する
                ''' </summary>
                ''' <remarks></remarks>
                .Cht_Graph.Series(AddCount).Color = .Dgr_Legend.Rows(AddCount).Cells("Clm_Color").Style.BackColor

                ' The legend values now show the max/min of the samples in this range only. The
                ' range must hold at least one sample, because Max and Min of an empty array
                ' throw.
                Dim StrMax As String
                Dim StrMin As String

                '-----------------------------------------------------------------------
                ' Min・Max値の更新
                '----------------------------------------------------------------------
                StrMax = Fnc_ValueChange(Dbl_AllData.Max)
                StrMin = Fnc_ValueChange(Dbl_AllData.Min)

                .Dgr_Legend.Rows(AddCount).Cells(4).Value = StrMax & Environment.NewLine _
                                                                    & StrMin

            Next

            .Cht_Graph.ChartAreas(0).AxisY.Maximum = Me.Int_Y1Max

            .Cht_Graph.ChartAreas(0).AxisY.Minimum = Me.Int_Y1Min

            .Cht_Graph.ChartAreas(0).AxisY2.Maximum = Me.Int_Y2Max

            .Cht_Graph.ChartAreas(0).AxisY2.Minimum = Me.Int_Y2Min

        End With

    End Sub

    ''' <summary>
    ''' 凡例の最大最小値の表示文字列を作る
    ''' </summary>
    Private Function Fnc_ValueChange(ByVal Arg_Value As Double) As String
        ' Every legend max/min in this file goes through here, so all of them share the
        ' CONST_FORMAT_GRAPH_NUM format applied by AutoUnitFormat.
        Return AutoUnitFormat(Arg_Value, CONST_FORMAT_GRAPH_NUM)
    End Function

    ''' <summary>
    ''' イベント一覧で選んだイベントの値(VAL)と波形(WAV)を読み込んで描画する
    ''' </summary>
    Private Sub Dgv_EventType_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_EventType.CellClick
        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub

        ' Column 5 holds the event's record number in the VAL/WAV files; -1 means its time was not
        ' found there, and nothing is drawn.
        Int_Index = CInt(Dgv_EventType.Rows(e.RowIndex).Cells(Enm_EventListCol.EventIndex).Value)
        If Int_Index < 0 Then Exit Sub

        ' The wait cursor covers both file reads and both redraws.
        Dim Old_Cursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' A new event starts with fresh axis limits and with every line shown in its own colour.
        Dbl_KeepMaxY_Val = Double.MinValue
        ' Starting maximums at Double.MinValue and minimums at Double.MaxValue lets the first
        ' channel's values replace them in the comparisons that follow.
        Dbl_KeepMinY_Val = Double.MaxValue
        Dbl_KeepMaxY2_Val = Double.MinValue
        Dbl_KeepMinY2_Val = Double.MaxValue
        Dbl_KeepMaxY_Wav = Double.MinValue
        Dbl_KeepMinY_Wav = Double.MaxValue
        Dbl_KeepMaxY2_Wav = Double.MinValue
        Dbl_KeepMinY2_Wav = Double.MaxValue
        ' Empty arrays tell DrawChartWav there is no saved legend state, so every channel starts
        ' ticked and in its dictionary colour.
        ReDim Bol_DgrVisible(-1)
        ReDim Str_RegendColor(-1)

        '値データ
        Dts_ValueData = Fnc_ReadBinaryData(Ary_DataFile(Enm_Graph.TYPE_EVENT).MeasureData.HeadInfo.VAL_DATA, Int_Index)
        ' The value chart is drawn before the waveform is read. The Int_Index set above is also
        ' the record that Fnc_ReadWavData reads.
        Call DrawChartValue(Dts_ValueData)
        Usc_EventGraphCell_Value.Btn_CSV.Enabled = True

        '波形データ
        Call Fnc_ReadWavData()

        Cursor.Current = Old_Cursor
    End Sub

    ''' <summary>
    ''' 選択中のイベント(Int_Index)の波形データを読み込み、全データを描画する
    ''' </summary>
    Private Sub Fnc_ReadWavData()
        ' Uses the form's Int_Index, so it must run after Dgv_EventType_CellClick has set it. The
        ' result stays in Dts_WaveData for DrowChart.
        Dts_WaveData = Fnc_ReadBinaryData(Ary_DataFile(Enm_Graph.TYPE_EVENT).MeasureData.HeadInfo.WAV_DATA, Int_Index)
        Call DrawChartWav(Dts_WaveData)
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = True
    End Sub

    ''' <summary>
    ''' VAL/WAVファイルから1イベント分のレコードを読み込む
    ''' </summary>
    ''' <param name="Arg_DataInfo">ヘッダのVAL-DATA/WAV-DATA (0:ファイル名 1:レコード長)</param>
    ''' <param name="Arg_Index">レコード番号(0～)</param>
    ''' <returns>チャンネル毎のテーブル。1行目に Str_BinaryHeader の項目と値が並ぶ</returns>
    ''' <remarks>ファイル先頭はファイル名(14byte)+改行、レコードはチャンネル毎に
    ''' ヘッダ(64byte、カンマ区切り)+データ(2byte × VALUE CNT)+改行</remarks>
    Private Function Fnc_ReadBinaryData(ByVal Arg_DataInfo() As String, ByVal Arg_Index As Integer) As DataSet
        Dim Rt_DataSet As New DataSet
        Dim Fs As IO.FileStream
        Dim Byt_Record() As Byte
        ' Record length comes from the header field, with any apostrophes stripped before
        ' conversion.
        Dim Int_RecSize As Integer = CInt(Arg_DataInfo(1).Replace("'", ""))
        Dim Int_Pos As Integer = 0

        ' The file is opened read-only and shared for reading, and closed as soon as the one
        ' record has been read.
        Fs = New IO.FileStream(Ary_DataFile(Enm_Graph.TYPE_EVENT).MeasureData.FolderName & IO.Path.DirectorySeparatorChar & Arg_DataInfo(0), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        ' Record offset: past the file-name line, then Arg_Index whole records. CLng makes the
        ' product 64-bit, so large indexes do not overflow Integer. Example: index 3 with
        ' 1,000-byte records starts 3,000 bytes after the name line.
        Byt_Record = Fnc_BinaryRead(Fs, CONST_FILENAME_LEN + CONST_ENTER_LEN + CLng(Arg_Index) * Int_RecSize, Int_RecSize)
        Fs.Close()

        ' Each pass decodes one channel. The loop stops when fewer bytes than a header remain, so
        ' trailing bytes shorter than a header are ignored.
        Do While Int_Pos + CONST_HEADER_LEN <= Byt_Record.Length
            Dim Str_Head() As String = System.Text.Encoding.ASCII.GetString(Byt_Record, Int_Pos, CONST_HEADER_LEN).Split(","c)
            ' Field 4 is the scale coefficient; the invariant culture makes it parse with "." as
            ' the decimal sign on any locale.
            Dim Dbl_Coefficient As Double = Double.Parse(Str_Head(4), Globalization.CultureInfo.InvariantCulture)
            Dim Int_Size As Integer = 2     'Int16 (column 6 is the recorded time span, read by DrawChartWav)
            Dim Int_Count As Integer = CInt(Str_Head(7))
            Dim Dtb_Channel As New DataTable(Str_Head(3).Trim)
            ' The single row holds the header fields first, then Int_Count samples, so sample i
            ' (0-based) is column Str_BinaryHeader.Length + i. Every drawing method in this file
            ' indexes samples this way.
            Dim Obj_Item(Str_BinaryHeader.Length + Int_Count - 1) As Object

            For Int_Col As Integer = 0 To Obj_Item.Length - 1
                If Int_Col < Str_BinaryHeader.Length Then
                    Dtb_Channel.Columns.Add(Str_BinaryHeader(Int_Col))
                    Obj_Item(Int_Col) = Str_Head(Int_Col).Trim
                Else
                    Dtb_Channel.Columns.Add((Int_Col - Str_BinaryHeader.Length + 1).ToString)
                    ' Each sample is a signed 16-bit value from the data area, in the machine's
                    ' byte order, multiplied by the coefficient and stored as text.
                    Obj_Item(Int_Col) = (BitConverter.ToInt16(Byt_Record, Int_Pos + CONST_HEADER_LEN + (Int_Col - Str_BinaryHeader.Length) * Int_Size) * Dbl_Coefficient).ToString
                End If
            Next
            Dtb_Channel.Rows.Add(Obj_Item)
            Rt_DataSet.Tables.Add(Dtb_Channel)

            ' Moves past the header, the 2-byte samples and the line break. Example: 100 samples
            ' advance Int_Pos by the header length plus 200 bytes plus the line-break length.
            Int_Pos += CONST_HEADER_LEN + Int_Size * Int_Count + CONST_ENTER_LEN
        Loop

        Return Rt_DataSet
    End Function

    ''' <summary>
    ''' 値(実効値)グラフの描写
    ''' </summary>
    Private Sub DrawChartValue(ByRef Arg_DataSet As DataSet)
        ' Plots every sample of each value channel directly, without decimation, with X equal to
        ' the sample number and the legend max/min taken over all samples. No saved legend state
        ' is used, so every row starts ticked.
        Dim Srs_Series As Series
        Dim Dbl_AllData As Double()
        Dim Dbl_Period As Double
        Dim Str_Color As String

        With Usc_EventGraphCell_Value
            .Cht_Graph.Visible = True
            .Cht_Graph.ChartAreas(0).Visible = True
            .Cht_Graph.Series.Clear()
            .Dgr_Legend.Rows.Clear()

            For Int_AddCount As Integer = 0 To Arg_DataSet.Tables.Count - 1
                Srs_Series = New Series
                Srs_Series.Name = Arg_DataSet.Tables(Int_AddCount).TableName.Trim
                Srs_Series.ChartType = SeriesChartType.FastLine

                ' Column 5 is the period of one value in ns, shown on the X labels in ms.
                Dbl_Period = CDbl(Arg_DataSet.Tables(Int_AddCount).Rows(0).Item(5)) / 1000000
                ' The sample count is the table's column count minus the header columns, matching
                ' the layout Fnc_ReadBinaryData built.
                ReDim Dbl_AllData(Arg_DataSet.Tables(Int_AddCount).Columns.Count - Str_BinaryHeader.Length - 1)
                For Int_Col As Integer = 0 To Dbl_AllData.Length - 1
                    Dbl_AllData(Int_Col) = CDbl(Arg_DataSet.Tables(Int_AddCount).Rows(0).Item(Int_Col + Str_BinaryHeader.Length))
                    Srs_Series.Points.AddXY(Int_Col + 1, Dbl_AllData(Int_Col))
                    ' Example: a period of 20,000,000 ns is 20 ms, so the third value is labelled
                    ' "60.0 ms".
                    Srs_Series.Points(Int_Col).AxisLabel = ((Int_Col + 1) * Dbl_Period).ToString("#,##0.0") & " " & CONST_UNIT_X_MILLI
                Next
                .Cht_Graph.Series.Add(Srs_Series)

                ' V と Aで 左右の軸を分ける
                If Srs_Series.Name.StartsWith("V") Then
                    Srs_Series.YAxisType = AxisType.Primary
                    ' Math.Max and Math.Min fold each channel into the value-axis ranges, which
                    ' Dgv_EventType_CellClick resets for each event.
                    Dbl_KeepMaxY_Val = Math.Max(Dbl_KeepMaxY_Val, Dbl_AllData.Max)
                    Dbl_KeepMinY_Val = Math.Min(Dbl_KeepMinY_Val, Dbl_AllData.Min)
                Else
                    Srs_Series.YAxisType = AxisType.Secondary
                    Dbl_KeepMaxY2_Val = Math.Max(Dbl_KeepMaxY2_Val, Dbl_AllData.Max)
                    Dbl_KeepMinY2_Val = Math.Min(Dbl_KeepMinY2_Val, Dbl_AllData.Min)
                End If

                ' Same dictionary lookup as the wave chart: a channel without an entry is drawn
                ' red.
                Str_Color = DicValue(Com6315.Env.DicGraphColor1Event, Srs_Series.Name, "------")
                If Str_Color = "------" Then
                    Srs_Series.Color = Color.Red
                Else
                    Srs_Series.Color = ColorTranslator.FromHtml("0x" & Str_Color)
                End If

                '凡例 (表示、色、名称、最大最小、値、単位)
                .Dgr_Legend.Rows.Add()
                .Dgr_Legend.Rows(Int_AddCount).Cells(0).Value = New Bitmap(My.Resources.select_on)
                ' Tag True marks the row as ticked, matching cell 0's on image.
                .Dgr_Legend.Rows(Int_AddCount).Cells(0).Tag = True
                .Dgr_Legend.Rows(Int_AddCount).Cells(1).Style.BackColor = Srs_Series.Color
                .Dgr_Legend.Rows(Int_AddCount).Cells(1).Style.SelectionBackColor = Srs_Series.Color
                .Dgr_Legend.Rows(Int_AddCount).Cells(2).Value = Srs_Series.Name
                .Dgr_Legend.Rows(Int_AddCount).Cells(3).Value = CONST_MAX & Environment.NewLine & CONST_MIN
                .Dgr_Legend.Rows(Int_AddCount).Cells(4).Value = Fnc_ValueChange(Dbl_AllData.Max) & Environment.NewLine & Fnc_ValueChange(Dbl_AllData.Min)
                ' Unit text between "[" and "]" of the channel name, shown on both lines. The name
                ' must contain both brackets, or Substring throws.
                .Dgr_Legend.Rows(Int_AddCount).Cells(5).Value = Srs_Series.Name.Substring(Srs_Series.Name.IndexOf("["c) + 1, Srs_Series.Name.IndexOf("]"c) - Srs_Series.Name.IndexOf("["c) - 1) & Environment.NewLine _
                                                              & Srs_Series.Name.Substring(Srs_Series.Name.IndexOf("["c) + 1, Srs_Series.Name.IndexOf("]"c) - Srs_Series.Name.IndexOf("["c) - 1)
            Next

            ' 軸の表示設定
            Call Fnc_SetScaleY(.Cht_Graph.ChartAreas(0).AxisY, Dbl_KeepMaxY_Val, Dbl_KeepMinY_Val)
            ' Unlike the wave chart, these axes keep the limits from Fnc_SetScaleY without the
            ' symmetric-about-zero correction.
            Call Fnc_SetScaleY(.Cht_Graph.ChartAreas(0).AxisY2, Dbl_KeepMaxY2_Val, Dbl_KeepMinY2_Val)
            Call Fnc_DisplayScaleY(.Cht_Graph.ChartAreas(0).AxisY, "V")
            Call Fnc_DisplayScaleY(.Cht_Graph.ChartAreas(0).AxisY2, "A")
        End With
    End Sub

End Class
