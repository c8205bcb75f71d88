' Builds chart images for a printed report and lays them out on a print page. Fnc_Graph_Set_All
' and Fnc_Graph_Set_Harm2 each fill a Chart control from a DataTable, render the chart to a
' Bitmap, and swap that bitmap into a PictureBox. Fnc_Print_type3 then draws a heading, a period
' line, a summary table taken from a Usc_Event control, and the images of three PictureBoxes down
' the page during a PrintPage event. The chart methods must therefore run before printing, so that
' each PictureBox already holds an image and has the right height. The chart methods read form
' fields: Dic_Result, Ary_ResultKey, Ary_Threshold_, the Str_Graph_Title_V1 to V3 titles, the
' trend colour strings and the graph size constants.
Imports System.Drawing.Printing

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'グラフタイトル名

    '測定項目名

    '閾値

    'トレンドグラフカラーコード

    '測定/集計結果。Keyは結果ラベルの識別キー→V1、V2、V3。
    '測定/集計結果のKey一覧

    '画像サイズ
#End Region

#Region "Functions"

    ''' <summary>
    ''' 全高調波類をグラフに
    ''' </summary>
    Private Sub Fnc_Graph_Set_All( _
                                    ByVal Str_TestName As String, _
                                    ByVal Cht_Name As DataVisualization.Charting.Chart, _
                                    ByVal Dtb_Table As DataTable, _
                                    ByVal Stl_Range As DataVisualization.Charting.StripLine, _
                                    ByVal Str_Unit As String, _
                                    ByVal Str_ChartColor As String, _
                                    ByVal Str_ChartColor_BG As String, _
                                    ByVal Pic_PrintImg As PictureBox, _
                                    Optional ByVal Str_Title As String = "", _
                                    Optional ByVal Dbl_MaxY As Double = Double.NaN _
                                    )

        ' Dbl_Max and Dbl_Min become the final X-axis bounds. They start from a padded band around
        ' the V1 and V2 upper values and are widened to take in the lower values.
        Dim Dbl_Max As Double
        Dim Dbl_Min As Double
        Dim Dbl_Max_Volt_V1 As Double
        Dim Dbl_Min_Volt_V1 As Double
        Dim Dbl_Max_Volt_V2 As Double
        Dim Dbl_Min_Volt_V2 As Double
        Dim Dbl_Max_Volt_V3 As Double
        Dim Dbl_Min_Volt_V3 As Double
        Dim Dbl_Axis_X_Min As Double
        Dim Dbl_Axis_X_Max As Double
        Dim Index As Integer
        Dim Int_Cht_Title As Integer
        Dim Int_Phase As Integer

        ' Series names must be unique within a chart's collection, so the second and third series
        ' get "#2" and "#3" suffixes on the same test name.
        Dim Ser_TempChart_V1 As New DataVisualization.Charting.Series(Str_TestName)
        Dim Ser_TempChart_V2 As New DataVisualization.Charting.Series(Str_TestName & "#2")
        Dim Ser_TempChart_V3 As New DataVisualization.Charting.Series(Str_TestName & "#3")


        'V1~V3
        Int_Phase = 1

        ' Index of the next title to add. It stays 0 if no chart title is given, so the unit label
        ' goes to index 0 or 1.
        Int_Cht_Title = 0

        ' 下限・上限取得
        If IsNumeric(CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))) Then
            Dbl_Max_Volt_V1 = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
        End If
        If IsNumeric(CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))) Then
            Dbl_Min_Volt_V1 = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
        End If

        If IsNumeric(CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))) Then
            Dbl_Max_Volt_V2 = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
        End If
        If IsNumeric(CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))) Then
            Dbl_Min_Volt_V2 = CyteVik.Mod_MCALUTIL.Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
        End If

        ' The X range pads the band from the V1 to the V2 upper value by half its width on each
        ' side. For example, with 10 and 20 the width is 10, so the range is 5 to 25. With 2 and
        ' 12 the minimum would be -3 and is clamped to 0.
        Dbl_Axis_X_Min = Dbl_Max_Volt_V1 - (Dbl_Max_Volt_V2 - Dbl_Max_Volt_V1) * 0.5
        Dbl_Axis_X_Max = Dbl_Max_Volt_V2 + (Dbl_Max_Volt_V2 - Dbl_Max_Volt_V1) * 0.5
        If Dbl_Axis_X_Min < 0 Then Dbl_Axis_X_Min = 0

        'グラフX軸の最小最大値
        If Dbl_Axis_X_Min <= Dbl_Min_Volt_V1 Then
            Dbl_Min = Dbl_Axis_X_Min
        Else
            Dbl_Min = Dbl_Min_Volt_V1
        End If
        If Dbl_Axis_X_Max >= Dbl_Min_Volt_V2 Then
            Dbl_Max = Dbl_Axis_X_Max
        Else
            Dbl_Max = Dbl_Min_Volt_V2
        End If


        With Cht_Name
            '初期化
            .Series.Clear()

            .Width = Const_Int_Graph_Width
            .Height = Const_Int_Graph_Height

            .ChartAreas.Item(0).AxisY.MinorGrid.Enabled = False
            .ChartAreas.Item(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

            .ChartAreas.Item(0).AxisY.Minimum = 0

            .ChartAreas.Item(0).AxisX.Maximum = Ceiling(Dbl_Max, 3)
            .ChartAreas.Item(0).AxisX.Minimum = Floor(Dbl_Min, 3)

            .ChartAreas.Item(0).AxisX.MinorGrid.Enabled = False
            .ChartAreas.Item(0).AxisX.MajorGrid.Enabled = False

            .ChartAreas.Item(0).AxisX.LabelStyle.Format = "##0.0"

            If Str_Title = Str_Graph_Title_V1 Then
                Int_Phase = 1
            ElseIf Str_Title = Str_Graph_Title_V2 Then
                Int_Phase = 2
            ElseIf Str_Title = Str_Graph_Title_V3 Then
                Int_Phase = 3
            End If

            'Ch1~Ch3
            For Index = 0 To Dtb_Table.Rows.Count - 1

                Ser_TempChart_V1.Points.AddXY(Math.Abs(CDbl(Dtb_Table.Rows(Index)(0).ToString)), Math.Abs(CDbl(Dtb_Table.Rows(Index)(1).ToString)))
                Ser_TempChart_V2.Points.AddXY(Math.Abs(CDbl(Dtb_Table.Rows(Index)(0).ToString)), Math.Abs(CDbl(Dtb_Table.Rows(Index)(2).ToString)))
                Ser_TempChart_V3.Points.AddXY(Math.Abs(CDbl(Dtb_Table.Rows(Index)(0).ToString)), Math.Abs(CDbl(Dtb_Table.Rows(Index)(3).ToString)))

            Next Index

            ' Only the first strip line is removed before one is added below. This keeps repeated
            ' calls on the same chart from piling up bands.
            If .ChartAreas.Item(0).AxisX.StripLines.Count > 0 Then
                .ChartAreas.Item(0).AxisX.StripLines.RemoveAt(0)
            End If

            ' An Interval of 0 draws the strip once rather than repeating it. The band runs from
            ' |V1 upper| to |V2 upper|, so 10 and 20 give an offset of 10 and a width of 10,
            ' shading X 10 to 20.
            Stl_Range.Interval = 0
            Stl_Range.IntervalOffset = Math.Abs(Dbl_Max_Volt_V1)
            Stl_Range.StripWidth = Math.Abs(Dbl_Max_Volt_V2) - Math.Abs(Dbl_Max_Volt_V1)
            ' The colour code gets a "0x" prefix for FromHtml. The alpha of &HC0 (192 of 255) is
            ' then applied so the band is partly transparent.
            Stl_Range.BackColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Stl_Range.BackColor = Color.FromArgb(&HC0, Stl_Range.BackColor)
            Stl_Range.BorderColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Stl_Range.BorderColor = Color.FromArgb(&HC0, Stl_Range.BorderColor)
            .ChartAreas.Item(0).AxisX.StripLines.Add(Stl_Range)
            ' A PointWidth of 1.0 makes each column fill its whole slot, so neighbouring columns
            ' touch.
            .Series.Add(Ser_TempChart_V1)
            Ser_TempChart_V1.ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
            Ser_TempChart_V1("PointWidth") = "1.0"

            .Series.Add(Ser_TempChart_V2)
            Ser_TempChart_V2.ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
            Ser_TempChart_V2("PointWidth") = "1.0"

            .Series.Add(Ser_TempChart_V3)
            Ser_TempChart_V3.ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
            Ser_TempChart_V3("PointWidth") = "1.0"


            'Chart Title
            ' タイトルクリア
            .Titles.Clear()
            ' The optional title goes first, aligned top-left. The counter then moves on so the
            ' unit label never overwrites it.
            If Str_Title <> "" Then
                .Titles.Add("")
                .Titles(Int_Cht_Title).Alignment = Drawing.ContentAlignment.TopLeft
                .Titles(Int_Cht_Title).Font = New Font(My.Resources.PrtFontType, 16, FontStyle.Bold)
                .Titles(Int_Cht_Title).Text = Str_Title
                Int_Cht_Title += 1
            End If

            .Titles.Add("")
            ' Title Position values are percentages of the chart, so the unit text sits in a 5 by
            ' 5 box at the bottom-right corner.
            .Titles(Int_Cht_Title).Position.Y = 95
            .Titles(Int_Cht_Title).Position.X = 96
            .Titles(Int_Cht_Title).Position.Width = 5
            .Titles(Int_Cht_Title).Position.Height = 5

            .Titles(Int_Cht_Title).Font = New Font(My.Resources.PrtFontType, 12, FontStyle.Bold)
            .Titles(Int_Cht_Title).Text = Str_Unit

            ' Series colours come from the form's Str_Trend_Color_Volt fields, not from the
            ' Str_ChartColor parameter.
            Ser_TempChart_V1.Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Trend_Color_Volt_V1)
            Ser_TempChart_V2.Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Trend_Color_Volt_V2)
            Ser_TempChart_V3.Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Trend_Color_Volt_V3)


            ' The chart is rendered at its own size and the PictureBox is sized to match, because
            ' Fnc_Print_type3 uses the PictureBox height to advance the page. The old image is
            ' disposed only after the new one is assigned, so the PictureBox never holds a
            ' disposed image.
            Dim Bmp_Image As New Bitmap(.Width, .Height)
            .DrawToBitmap(Bmp_Image, New Rectangle(0, 0, .Width, .Height))
            Pic_PrintImg.Width = .Width
            Pic_PrintImg.Height = .Height
            Dim Img_Old As Drawing.Image = Pic_PrintImg.Image
            Pic_PrintImg.Image = Bmp_Image
            If Img_Old IsNot Nothing Then Img_Old.Dispose()

        End With

    End Sub


    ''' <summary>
    ''' Plots one phase's values as columns at X 2, 3, 4 and onward, one per table row, over wider
    ''' translucent columns holding the threshold for the same X. It then renders the chart into the
    ''' PictureBox, as Fnc_Graph_Set_All does.
    ''' </summary>
    Private Sub Fnc_Graph_Set_Harm2( _
                                ByVal Str_TestName As String, _
                                ByVal Cht_Name As DataVisualization.Charting.Chart, _
                                    ByVal Dtb_Table As DataTable, _
                                    ByVal Str_ChartColor As String, _
                                    ByVal Str_ChartColor_BG As String, _
                                    ByVal Pic_PrintImg As PictureBox, _
                                    ByVal Str_Title As String _
                                    )

        Dim Dbl_Max As Double
        Dim Dbl_Min As Double
        Dim Dbl_Val As Double        'Chart値
        Dim Dbl_Threshold As Double    '閾値
        Dim Index As Integer
        Dim Int_Cht_Title As Integer
        Dim Int_Phase As Integer


        Dim Ser_Data_Temp As New DataVisualization.Charting.Series(Str_TestName)
        Dim Ser_Thrsh_Temp As New DataVisualization.Charting.Series

        Int_Phase = 1

        With Cht_Name
            '初期化
            .Series.Clear()

            .Width = Const_Int_Graph_Width
            ' The height is fixed at 280 here, not taken from Const_Int_Graph_Height.
            .Height = 280

            .ChartAreas.Item(0).AxisY.MinorGrid.Enabled = False
            .ChartAreas.Item(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

            .ChartAreas.Item(0).AxisX.MinorGrid.Enabled = False
            .ChartAreas.Item(0).AxisX.MajorGrid.Enabled = False

            ' The range 1.5 to 25.5 with an offset of 0.5 and an interval of 1 centres whole
            ' numbers 2 to 25 in their own slots. Table rows beyond the 24th fall outside the
            ' visible axis.
            .ChartAreas.Item(0).AxisX.Minimum = 1.5
            .ChartAreas.Item(0).AxisX.Maximum = 25.5
            .ChartAreas.Item(0).AxisX.IntervalOffset = 0.5
            .ChartAreas.Item(0).AxisX.Interval = 1

            ' Int_Phase chooses the DataTable column to plot: the V1 title selects column 1, V2
            ' column 2 and V3 column 3. Any other title keeps column 1.
            If Str_Title = Str_Graph_Title_V1 Then
                Int_Phase = 1
            ElseIf Str_Title = Str_Graph_Title_V2 Then
                Int_Phase = 2
            ElseIf Str_Title = Str_Graph_Title_V3 Then
                Int_Phase = 3
            Else
                '何もしない
            End If

            '各PageのV1~V3
            For Index = 0 To Dtb_Table.Rows.Count - 1

                ' Row Index is plotted at X = Index + 2, so row 0 is X 2. A cell that fails to
                ' parse sets Dbl_Val to Nothing, which is 0 for a Double, and plots as an empty
                ' column.
                If Not CyteVik.Mod_MCALUTIL.Utl_TryParseDouble(Dtb_Table.Rows(Index).Item(Int_Phase).ToString, Dbl_Val) Then
                    Dbl_Val = Nothing
                End If

                Ser_Data_Temp.Points.AddXY(CType(Math.Abs(Index + 2), Double), Math.Abs(Dbl_Val))

                ' The threshold is looked up by the same X value, so Ary_Threshold_ needs at least
                ' Rows.Count + 2 entries. An unparseable threshold plots as 0.
                If Not CyteVik.Mod_MCALUTIL.Utl_TryParseDouble(Ary_Threshold_(Index + 2), Dbl_Threshold) Then
                    Dbl_Threshold = Nothing
                End If

                Ser_Thrsh_Temp.Points.AddXY(CType(Math.Abs(Index + 2), Double), Dbl_Threshold)

            Next Index


            ' The threshold series is added before the data series, so the narrower data columns
            ' (0.8) are drawn on top of the full-width threshold columns (1.0).
            .Series.Add(Ser_Thrsh_Temp)
            Ser_Thrsh_Temp.ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
            Ser_Thrsh_Temp("PointWidth") = "1.0"

            Ser_Thrsh_Temp.Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Ser_Thrsh_Temp.Color = Color.FromArgb(&HC0, Ser_Thrsh_Temp.Color)

            .Series.Add(Ser_Data_Temp)
            ' The data series is reached by name, which works because it was created with
            ' Str_TestName.
            .Series.Item(Str_TestName).ChartType = DataVisualization.Charting.SeriesChartType.Column
            .Series.Item(Str_TestName)("PointWidth") = "0.8"


            ' Only the optional title is added here; unlike Fnc_Graph_Set_All, no unit label is
            ' drawn.
            Int_Cht_Title = 0
            'Chart Title
            ' タイトルクリア
            .Titles.Clear()
            If Str_Title <> "" Then
                .Titles.Add("")
                .Titles(Int_Cht_Title).Alignment = Drawing.ContentAlignment.TopLeft
                .Titles(Int_Cht_Title).Font = New Font(My.Resources.PrtFontType, 16, FontStyle.Bold)
                .Titles(Int_Cht_Title).Text = Str_Title
                Int_Cht_Title += 1
            End If

            ' The data colour comes from the Str_ChartColor parameter, while the threshold colour
            ' comes from Str_ChartColor_BG with alpha &HC0.
            .Series(Str_TestName).Color = System.Drawing.ColorTranslator.FromHtml("0x" & Str_ChartColor)


            ' The render-and-swap order is the same as in Fnc_Graph_Set_All. The PictureBox ends
            ' up 280 high, which sets the spacing on the printed page.
            Dim Bmp_Image As New Bitmap(.Width, .Height)
            .DrawToBitmap(Bmp_Image, New Rectangle(0, 0, .Width, .Height))
            Pic_PrintImg.Width = .Width
            Pic_PrintImg.Height = .Height
            Dim Img_Old As Drawing.Image = Pic_PrintImg.Image
            Pic_PrintImg.Image = Bmp_Image
            If Img_Old IsNot Nothing Then Img_Old.Dispose()

        End With

    End Sub


    ''' <summary>
    ''' 印刷タイプ3
    ''' </summary>
    Private Sub Fnc_Print_type3(ByVal Sng_Margin_Left As Single, ByVal Sng_Margin_Top As Single, ByVal Sng_Margin_Right As Single, ByVal Sng_Margin_Bottom As Single, ByRef Sng_Top_Page As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal Font_Title As System.Drawing.Font, ByVal Font_Bold As System.Drawing.Font, ByVal Font_Normal As System.Drawing.Font, ByVal Str_Title As String, ByVal Str_Title1 As String, ByVal Str_Title2 As String, ByVal Str_Title3 As String, ByVal Usc_Name As Usc_Event, ByVal Pic_PrintImg1 As PictureBox, ByVal Pic_PrintImg2 As PictureBox, ByVal Pic_PrintImg3 As PictureBox)
        ' With Far alignment, the X given with sf is the right edge of the text, so values line up
        ' on the right at 330, 490, 625 and 760. Calls without sf start the text at X.
        Dim sf As New StringFormat
        Dim Pen_Bold As New Pen(Color.Black, 4)
        Dim Pen_Line As New Pen(Color.Black, 2)
        Dim Sng_Width_page As Single
        Dim Sng_Height_page As Single

        ' Only the width is used, to draw the separator lines from the left margin to the right
        ' margin.
        Sng_Width_page = Sng_Margin_Right - Sng_Margin_Left
        Sng_Height_page = Sng_Margin_Bottom - Sng_Margin_Top

        ' 文字の配置
        sf.Alignment = StringAlignment.Far

        ' 見出し
        Sng_Top_Page = Sng_Top_Page + 18
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25
        ' 区切り線
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 2
        ' The period fields are placed at fixed page X values, not offsets from the margin. The
        ' from and to date-time pairs are right-aligned, and the range text between them is
        ' left-aligned at 510.
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_YMD.Text, Font_Normal, Brushes.Black, 390, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_HMS.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_Range.Text, Font_Normal, Brushes.Black, 510, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_YMD.Text, Font_Normal, Brushes.Black, 660, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_HMS.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 19
        e.Graphics.DrawString(Usc_Name.Lbl_ShikenKikan.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        ' The header row uses the same right-edge columns as the rows below it. Row labels are
        ' indented 20 from the left margin.
        Sng_Top_Page = Sng_Top_Page + 35
        ' 項目
        e.Graphics.DrawString(Usc_Name.Lbl_Header.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col0.Text, Font_Bold, Brushes.Black, 330, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col1.Text, Font_Bold, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col2.Text, Font_Bold, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col3.Text, Font_Bold, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 区切り線
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 2
        ' 項目名
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row1.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        ' Only row 3 prints a value in the 330 column; rows 1, 2 and 4 leave it blank.
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col1.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col2.Text, Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col3.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row2.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col1.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col2.Text, Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col3.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row3.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col0.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col1.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col2.Text, Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col3.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row4.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col1.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col2.Text, Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col3.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 区切り線
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        ' Each result is drawn with a brush in its label's ForeColor, so the colour shown on
        ' screen also prints. Each brush is disposed before the next one is made.
        Sng_Top_Page = Sng_Top_Page + 2
        ' 項目1-3
        Dim sb As System.Drawing.Brush = New SolidBrush(Usc_Name.Lbl_Result_Col1.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col1.Text, Font_Bold, sb, 490, Sng_Top_Page, sf)
        sb.Dispose()
        sb = New SolidBrush(Usc_Name.Lbl_Result_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col2.Text, Font_Bold, sb, 625, Sng_Top_Page, sf)
        sb.Dispose()
        sb = New SolidBrush(Usc_Name.Lbl_Result_Col3.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col3.Text, Font_Bold, sb, 760, Sng_Top_Page, sf)
        sb.Dispose()

        ' 見出し+グラフ1
        Sng_Top_Page = Sng_Top_Page + 38
        e.Graphics.DrawString(Str_Title1, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        ' 区切り線
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 7
        ' The interpolation mode only matters if the image is scaled to the page's resolution when
        ' drawn.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_PrintImg1.Image, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg1.Height + 20
        e.Graphics.DrawString(Str_Title2, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        ' 区切り線
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 7
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_PrintImg2.Image, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg2.Height + 20
        e.Graphics.DrawString(Str_Title3, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 区切り線
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width_page, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 7
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_PrintImg3.Image, Sng_Margin_Left, Sng_Top_Page)
        ' No gap is added after the last image, so the caller receives the Y value of its bottom
        ' edge.
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg3.Height
        ' The pens and StringFormat made in this method are disposed here. The shared
        ' Brushes.Black is not disposed.
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        sf.Dispose()


    End Sub

#End Region

End Class
