' Draws a trend line chart for one named test into a reused Chart control and keeps a snapshot
' bitmap of it in that test's print picture box. Samples come from the table in Dts_Dataset_Trend
' named by the trend argument, the start and end times come from Dic_Param, and the limits and
' extreme values come from Dic_Result. The Y range is built from the limit band and widened to fit
' the extreme values, and a shaded strip marks the band. Frequency and unbalance tests plot one
' series, while voltage, flicker and harmonic tests plot three. The dictionaries, both key arrays
' and the dataset must be filled before the call.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalroTra.CyteVik.Mod_MCALUTIL

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "定数定義/変数定義"

    '** Str_TestName
    '**  :テストファイル
    Private Str_TestName() As String

#Region "  Str_TestName : テストファイル"

    '*------------------------------------------------------------------------------------------------*
    '*
    '*  Str_TestName
    '*
    '*      :テストファイル
    '*
    '*------------------------------------------------------------------------------------------------*
    Private Const Str_TestName_Freq1 As String = "FreqTest1"
    ''' <summary>
    ''' Together with Str_TestName_Freq1, these names are matched against the Str_TestName argument
    ''' to choose between one and three series, the axis unit and the target picture box.
    ''' </summary>
    Private Const Str_TestName_Freq2 As String = "FreqTest2"
    Private Const Str_TestName_Volt1 As String = "VoltTest1"
    Private Const Str_TestName_Volt2 As String = "VoltTest2"
    Private Const Str_TestName_Flick As String = "FlickerTest"
    Private Const Str_TestName_VUnb As String = "VUnbTest"
    Private Const Str_TestName_Harm1 As String = "HarmTest1"

#End Region

#End Region

#Region "定数定義/変数定義"

    ''' <summary>
    ''' Element 0 is the Dic_Param key whose entry holds the start date text at index 0 and the end
    ''' date text at index 1.
    ''' </summary>
    Private Ary_ParamKey() As String

    ''' <summary>
    ''' Elements 1 and 2 are Dic_Result keys for the low and high side; in each entry, index 0 is
    ''' the limit and index 1 is the measured extreme.
    ''' </summary>
    Private Ary_ResultKey() As String

    ''' <summary>
    ''' Pixel size given to the chart control, and therefore also to the captured bitmap and the
    ''' picture box.
    ''' </summary>
    Private Const Const_Int_Graph_Width As Integer = 680
    Private Const Const_Int_Graph_Height_Trend As Integer = 180

#Region "  Str_Graph_Title"

    '*------------------------------------------------------------------------------------------------*
    '*
    '*  Str_Graph_Title_xx
    '*
    '*------------------------------------------------------------------------------------------------*
    Private Const Str_Graph_Title_V1 As String = "V1"        '電圧1
    ''' <summary>
    ''' Legend texts for the three phase series.
    ''' </summary>
    Private Const Str_Graph_Title_V2 As String = "V2"        '電圧2
    Private Const Str_Graph_Title_V3 As String = "V3"        '電圧3
    ''' <summary>
    ''' Cell text that marks a sample with no value; such a sample becomes an empty point, so the
    ''' line shows a gap there.
    ''' </summary>
    Private Const Str_Bar As String = "BAR"         '棒

#End Region

    ''' <summary>
    ''' 24-hour time appended after the short date in the two X-axis labels.
    ''' </summary>
    Private Const CONST_STR_HHMMSS As String = "HH:mm:ss"

#End Region

    '*------------------------------------------------------------------------------------------------*
    '*
    '*  DisplayChart_Trend
    '*
    '*      :トレンドグラフ表示
    '*
    '*------------------------------------------------------------------------------------------------*
    Private Sub DisplayChart_Trend(ByVal Str_TestName_Trend As String, ByVal Str_TestName As String, ByVal Cht_ChartName As Chart, ByVal Str_ChartColor_Main As String, ByVal Str_ChartColor_BG As String, Optional ByVal Str_ChartColor_V1 As String = "", Optional ByVal Str_ChartColor_V2 As String = "", Optional ByVal Str_ChartColor_V3 As String = "")
        ' Double locals start at 0, so a limit or value whose result text is not numeric stays 0
        ' in the axis and strip calculations below.
        Dim Dbl_HighLimit As Double
        Dim Dbl_HighValue As Double
        Dim Dbl_LowLimit As Double
        Dim Dbl_LowValue As Double
        Dim Dbl_AxisMax As Double
        Dim Dbl_AxisMin As Double
        Dim Dbl_AxisMaxCalc As Double
        Dim Dbl_AxisMinCalc As Double
        Dim Dtb_Trend As DataTable
        Dim Srs_Main As Series
        Dim Srs_V1 As Series
        Dim Srs_V2 As Series
        Dim Srs_V3 As Series
        Dim Ary_Param() As String
        Dim Dat_End As Date
        Dim Dat_Start As Date
        Dim Stp_Range As StripLine
        ' Per-phase series names, for example "VoltTest1" gives "VoltTest1_V1"; later lookups in
        ' the Series collection use these names.
        Dim Str_SeriesV1 As String = Str_TestName & "_V1"
        Dim Str_SeriesV2 As String = Str_TestName & "_V2"
        Dim Str_SeriesV3 As String = Str_TestName & "_V3"

        ' Fresh series are built on every call, and only those for the matched case are added to
        ' the chart.
        Srs_Main = New Series(Str_TestName)
        Srs_V1 = New Series(Str_SeriesV1)
        Srs_V2 = New Series(Str_SeriesV2)
        Srs_V3 = New Series(Str_SeriesV3)
        Stp_Range = New StripLine()

        ' The table is chosen by the trend name, not the test name; each row holds one sample, in
        ' column 0, or in columns 0 to 2 for three-phase tests.
        Dtb_Trend = Dts_Dataset_Trend.Tables(Str_TestName_Trend)

        ' CDate parses the two date strings with the current culture, so text it cannot read
        ' throws here before anything is drawn.
        Ary_Param = Dic_Param(Ary_ParamKey(0).ToString())
        Dat_Start = CDate(Ary_Param(0))
        Dat_End = CDate(Ary_Param(1))

        ' Each text goes through Utl_LocalizeDecSepa before the IsNumeric check and before CDbl.
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(0))) Then
            Dbl_LowLimit = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(0)))
        End If
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(1))) Then
            Dbl_LowValue = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(1)))
        End If
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(0))) Then
            Dbl_HighLimit = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(0)))
        End If
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(1))) Then
            Dbl_HighValue = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(1)))
        End If

        ' Pads the limit band by half its width on each side; with limits 49.5 and 50.5, the band
        ' is 1.0 wide, so the padded range is 49.0 to 51.0.
        Dbl_AxisMinCalc = Dbl_LowLimit - (Dbl_HighLimit - Dbl_LowLimit) * 0.5
        Dbl_AxisMaxCalc = Dbl_HighLimit + (Dbl_HighLimit - Dbl_LowLimit) * 0.5

        ' The padded minimum never drops below zero; limits 0 and 2 would give -1, which becomes
        ' 0.
        If Dbl_AxisMinCalc < 0 Then
            Dbl_AxisMinCalc = 0
        End If

        ' The axis reaches down to the measured low value if it lies below the padded minimum, so
        ' with 48.8 against 49.0 the minimum is 48.8.
        If Dbl_AxisMinCalc <= Dbl_LowValue Then
            Dbl_AxisMin = Dbl_AxisMinCalc
        Else
            Dbl_AxisMin = Dbl_LowValue
        End If

        ' In the same way, a high value above the padded maximum becomes the axis maximum.
        If Dbl_AxisMaxCalc >= Dbl_HighValue Then
            Dbl_AxisMax = Dbl_AxisMaxCalc
        Else
            Dbl_AxisMax = Dbl_HighValue
        End If

        Dim Bmp_Chart As System.Drawing.Bitmap
        Dim Int_Idx As Integer
        Dim Bmp_ChartV As System.Drawing.Bitmap
        Dim Int_IdxV As Integer

        ' One Chart control is reused for every test, so each call resets the series, axes and
        ' strip before drawing.
        With Cht_ChartName
            ' Clearing first keeps series from earlier calls out of this chart and its bitmap.
            .Series.Clear()
            .Width = Const_Int_Graph_Width
            .Height = Const_Int_Graph_Height_Trend

            ' The axis bounds are passed through the Ceiling and Floor helpers with the argument
            ' 3.
            .ChartAreas(0).AxisY.Maximum = Ceiling(Dbl_AxisMax, 3)
            .ChartAreas(0).AxisY.Minimum = Floor(Dbl_AxisMin, 3)
            .ChartAreas(0).AxisY.MinorGrid.Enabled = False
            .ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dash
            .ChartAreas(0).AxisX.MinorGrid.Enabled = False
            .ChartAreas(0).AxisX.MajorGrid.Enabled = False
            .ChartAreas(0).AxisX.MajorTickMark.Enabled = False
            .ChartAreas(0).AxisX.LabelStyle.Enabled = True
            ' The X axis counts samples by row index, not by time, so only the start and end times
            ' are placed as labels.
            .ChartAreas(0).AxisX.Minimum = 0
            .ChartAreas(0).AxisX.Maximum = Dtb_Trend.Rows.Count
            .ChartAreas(0).AxisX.CustomLabels.Clear()
            ' The start label spans the first quarter and the end label spans the last quarter;
            ' with 400 rows these are 0–100 and 300–400.
            .ChartAreas(0).AxisX.CustomLabels.Add(.ChartAreas(0).AxisX.Minimum, .ChartAreas(0).AxisX.Maximum / 4, Dat_Start.ToShortDateString() & " " & Dat_Start.ToString(CONST_STR_HHMMSS), 0, LabelMarkStyle.None)
            .ChartAreas(0).AxisX.CustomLabels.Add(.ChartAreas(0).AxisX.Maximum / 2 + .ChartAreas(0).AxisX.Maximum / 4, .ChartAreas(0).AxisX.Maximum, Dat_End.ToShortDateString() & " " & Dat_End.ToString(CONST_STR_HHMMSS), 0, LabelMarkStyle.None)

            ' Only the first strip is removed, which matches the single strip this method adds on
            ' each call.
            If .ChartAreas(0).AxisY.StripLines.Count > 0 Then
                .ChartAreas(0).AxisY.StripLines.RemoveAt(0)
            End If

            ' An interval of 0 draws one band instead of a repeating one; for limits 49.5 and 50.5
            ' it covers 49.5 to 50.5.
            Stp_Range.Interval = 0
            Stp_Range.IntervalOffset = Math.Abs(Dbl_LowLimit)
            Stp_Range.StripWidth = Math.Abs(Dbl_HighLimit) - Math.Abs(Dbl_LowLimit)
            ' The colour text is read as a hex number, then re-created with alpha 192 of 255 so
            ' the band is partly transparent over the grid.
            Stp_Range.BackColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Stp_Range.BackColor = System.Drawing.Color.FromArgb(192, Stp_Range.BackColor)
            Stp_Range.BorderColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Stp_Range.BorderColor = System.Drawing.Color.FromArgb(192, Stp_Range.BorderColor)
            .ChartAreas(0).AxisY.StripLines.Add(Stp_Range)

            ' Each name listed in a Case gets a picture box branch below, so each matched test
            ' leaves a bitmap.
            Select Case Str_TestName
                Case Str_TestName_Freq1, Str_TestName_Freq2, Str_TestName_VUnb
                    ' One point is added per row, so point index equals row index; this is why
                    ' Points(Int_Idx) reaches the point just added.
                    For Int_Idx = 0 To Dtb_Trend.Rows.Count - 1
                        If Dtb_Trend.Rows(Int_Idx)(0).ToString() = Str_Bar Then
                            ' A zero placeholder flagged IsEmpty keeps later points on their row
                            ' positions while breaking the line; any other text that CDbl cannot
                            ' convert throws.
                            Srs_Main.Points.Add(0)
                            Srs_Main.Points(Int_Idx).IsEmpty = True
                        Else
                            Srs_Main.Points.Add(Math.Abs(CDbl(Dtb_Trend.Rows(Int_Idx)(0).ToString())))
                        End If
                    Next

                    ' The series is looked up by the name it was created with, which is the test
                    ' name itself.
                    .Series.Add(Srs_Main)
                    .Series(Str_TestName).ChartType = SeriesChartType.Line
                    .Series(Str_TestName).Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_Main)

                    ' "##0.0" shows at least one integer digit and one decimal, for example 50 is
                    ' shown as "50.0 Hz".
                    If Str_TestName = Str_TestName_Freq1 Or Str_TestName = Str_TestName_Freq2 Then
                        .ChartAreas(0).AxisY.LabelStyle.Format = "##0.0 Hz"
                    ElseIf Str_TestName = Str_TestName_VUnb Then
                        ' The backslash makes % a literal, so 2.5 is shown as "2.5 %" instead of
                        ' being scaled to "250.0 %".
                        .ChartAreas(0).AxisY.LabelStyle.Format = "##0.0 \%"
                    End If

                    ' The bitmap is rendered after all settings are applied, so it matches what
                    ' the chart shows now.
                    Bmp_Chart = New System.Drawing.Bitmap(.Width, .Height)
                    .DrawToBitmap(Bmp_Chart, New System.Drawing.Rectangle(0, 0, .Width, .Height))

                    If Str_TestName = Str_TestName_Freq1 Then
                        Pic_PrintImg_Freq1_Trend.Width = .Width
                        Pic_PrintImg_Freq1_Trend.Height = .Height
                        ' The previous bitmap is disposed before being replaced; the picture box
                        ' holds the new one until the next call for the same test.
                        If Pic_PrintImg_Freq1_Trend.Image IsNot Nothing Then Pic_PrintImg_Freq1_Trend.Image.Dispose()
                        Pic_PrintImg_Freq1_Trend.Image = Bmp_Chart
                    ElseIf Str_TestName = Str_TestName_Freq2 Then
                        Pic_PrintImg_Freq2_Trend.Width = .Width
                        Pic_PrintImg_Freq2_Trend.Height = .Height
                        If Pic_PrintImg_Freq2_Trend.Image IsNot Nothing Then Pic_PrintImg_Freq2_Trend.Image.Dispose()
                        Pic_PrintImg_Freq2_Trend.Image = Bmp_Chart
                    ElseIf Str_TestName = Str_TestName_VUnb Then
                        Pic_PrintImg_Vunb_Trend.Width = .Width
                        Pic_PrintImg_Vunb_Trend.Height = .Height
                        If Pic_PrintImg_Vunb_Trend.Image IsNot Nothing Then Pic_PrintImg_Vunb_Trend.Image.Dispose()
                        Pic_PrintImg_Vunb_Trend.Image = Bmp_Chart
                    End If

                ' Three-phase tests read columns 0, 1 and 2 of each row into the V1, V2 and V3
                ' series.
                Case Str_TestName_Volt1, Str_TestName_Volt2, Str_TestName_Flick, Str_TestName_Harm1
                    ' All three series receive a point for every row, so their indexes stay
                    ' aligned with each other and with the X axis.
                    For Int_IdxV = 0 To Dtb_Trend.Rows.Count - 1
                        If Dtb_Trend.Rows(Int_IdxV)(0).ToString() = Str_Bar Then
                            Srs_V1.Points.Add(0)
                            Srs_V1.Points(Int_IdxV).IsEmpty = True
                        Else
                            Srs_V1.Points.Add(Math.Abs(CDbl(Dtb_Trend.Rows(Int_IdxV)(0).ToString())))
                        End If
                        If Dtb_Trend.Rows(Int_IdxV)(1).ToString() = Str_Bar Then
                            Srs_V2.Points.Add(0)
                            Srs_V2.Points(Int_IdxV).IsEmpty = True
                        Else
                            Srs_V2.Points.Add(Math.Abs(CDbl(Dtb_Trend.Rows(Int_IdxV)(1).ToString())))
                        End If
                        If Dtb_Trend.Rows(Int_IdxV)(2).ToString() = Str_Bar Then
                            Srs_V3.Points.Add(0)
                            Srs_V3.Points(Int_IdxV).IsEmpty = True
                        Else
                            Srs_V3.Points.Add(Math.Abs(CDbl(Dtb_Trend.Rows(Int_IdxV)(2).ToString())))
                        End If
                    Next

                    ' Each series is added before it is looked up by name to set its type, legend
                    ' text and colour.
                    .Series.Add(Srs_V1)
                    .Series(Str_SeriesV1).ChartType = SeriesChartType.Line
                    .Series.Add(Srs_V2)
                    .Series(Str_SeriesV2).ChartType = SeriesChartType.Line
                    .Series.Add(Srs_V3)
                    .Series(Str_SeriesV3).ChartType = SeriesChartType.Line

                    .Series(Str_SeriesV1).LegendText = Str_Graph_Title_V1
                    .Series(Str_SeriesV2).LegendText = Str_Graph_Title_V2
                    .Series(Str_SeriesV3).LegendText = Str_Graph_Title_V3

                    ' The legend is docked at the top and aligned to the far end so that the
                    ' V1/V2/V3 keys stay above the plot.
                    .Legends(0).Alignment = System.Drawing.StringAlignment.Far
                    .Legends(0).Docking = Docking.Top
                    .Legends(0).Enabled = True

                    ' Same "##0.0" pattern as in the single-series case, with the unit chosen by
                    ' test name.
                    If Str_TestName = Str_TestName_Volt1 Or Str_TestName = Str_TestName_Volt2 Then
                        .ChartAreas(0).AxisY.LabelStyle.Format = "##0.0 V"
                    ElseIf Str_TestName = Str_TestName_Flick Then
                        .ChartAreas(0).AxisY.LabelStyle.Format = "##0.0 Plt"
                    ElseIf Str_TestName = Str_TestName_Harm1 Then
                        ' Escaped % again, so harmonic values are shown as they are and not
                        ' multiplied by 100.
                        .ChartAreas(0).AxisY.LabelStyle.Format = "##0.0 \%"
                    End If

                    ' Each phase colour is parsed from hex text in the same way as the main
                    ' colour; the optional parameters must hold valid hex for three-phase tests.
                    .Series(Str_SeriesV1).Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_V1)
                    .Series(Str_SeriesV2).Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_V2)
                    .Series(Str_SeriesV3).Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_V3)

                    ' A separate bitmap variable is used here, but it is captured and handed over
                    ' in the same way as in the single-series case.
                    Bmp_ChartV = New System.Drawing.Bitmap(.Width, .Height)
                    .DrawToBitmap(Bmp_ChartV, New System.Drawing.Rectangle(0, 0, .Width, .Height))

                    ' The old image of the matching picture box is disposed and replaced by the
                    ' new bitmap, which the box then holds.
                    If Str_TestName = Str_TestName_Volt1 Then
                        Pic_PrintImg_Volt1_Trend.Width = .Width
                        Pic_PrintImg_Volt1_Trend.Height = .Height
                        If Pic_PrintImg_Volt1_Trend.Image IsNot Nothing Then Pic_PrintImg_Volt1_Trend.Image.Dispose()
                        Pic_PrintImg_Volt1_Trend.Image = Bmp_ChartV
                    ElseIf Str_TestName = Str_TestName_Volt2 Then
                        Pic_PrintImg_Volt2_Trend.Width = .Width
                        Pic_PrintImg_Volt2_Trend.Height = .Height
                        If Pic_PrintImg_Volt2_Trend.Image IsNot Nothing Then Pic_PrintImg_Volt2_Trend.Image.Dispose()
                        Pic_PrintImg_Volt2_Trend.Image = Bmp_ChartV
                    ElseIf Str_TestName = Str_TestName_Flick Then
                        Pic_PrintImg_Flicker_Trend.Width = .Width
                        Pic_PrintImg_Flicker_Trend.Height = .Height
                        If Pic_PrintImg_Flicker_Trend.Image IsNot Nothing Then Pic_PrintImg_Flicker_Trend.Image.Dispose()
                        Pic_PrintImg_Flicker_Trend.Image = Bmp_ChartV
                    ElseIf Str_TestName = Str_TestName_Harm1 Then
                        Pic_PrintImg_Harm1_Trend.Width = .Width
                        Pic_PrintImg_Harm1_Trend.Height = .Height
                        If Pic_PrintImg_Harm1_Trend.Image IsNot Nothing Then Pic_PrintImg_Harm1_Trend.Image.Dispose()
                        Pic_PrintImg_Harm1_Trend.Image = Bmp_ChartV
                    End If
            End Select
        End With
    End Sub

End Class
