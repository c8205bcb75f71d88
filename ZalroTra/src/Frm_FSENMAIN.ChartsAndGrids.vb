' Draws result charts and fills C1FlexGrid result tables for the form's measurement tests, then
' copies each grid into a picture box as a bitmap. DisplayChart looks up a dataset table by test
' name and passes each chart, picture box, unit and title to Fnc_Graph_Set, for either one chart
' or three. DisplayDataGrid_Harm2 walks Dic_Result by position to build a limit table, mark each
' value OK or NG and set three overall result labels. DisplayDataGrid_Event builds a merged-header
' grid whose size comes from the Dic_Param entries and whose cells come from a dataset table. All
' three read shared form state (Dts_Dataset, Dic_Param, Dic_Result, Ary_ParamKey and
' Ary_ResultKey), so that state must be filled before they are called.
Option Strict Off
Option Explicit On
Imports System.Resources
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization.Charting

Imports CyteVik.Mod_Common

Imports CyteVik.Mod_McalUtil
Imports UK2501Card.cls_UK2501Card
Imports UK2500Card.cls_UK2500Card

Imports DM5.cls_RegistrySetting

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

    '****************************************************************
    '*　機能   : グラフを表示します。
    '*　
    '*　引数　 : string Str_TestName   -IN テスト名
    '*          : string Str_ChartColor_Main   -IN　メインカラー
    '*          : string Str_ChartColor_BG   -IN　バックグラウンドカラー
    '*　戻り値 : 
    '*　備考   : なし
    '****************************************************************
    Private Sub DisplayChart(ByVal Str_TestName As String, ByVal Str_ChartColor_Main As String, ByVal Str_ChartColor_BG As String)
        'テーブル名取得
        Dim Tbl_Result As DataTable = Dts_Dataset.Tables(Str_TestName)
        ' Each call creates four new strip lines, so nothing carries over between calls. The
        ' three-chart cases give StripLine_1, _2 and _3 to separate charts, and the single-chart
        ' cases use StripLine_St.
        Dim StripLine_St As StripLine = New StripLine
        Dim StripLine_1 As StripLine = New StripLine
        Dim StripLine_2 As StripLine = New StripLine
        Dim StripLine_3 As StripLine = New StripLine
        ' Max_Value is set only in the three-chart branches. There Fnc_Max runs once over the
        ' whole table and the same value goes to all three charts. The single-chart branches pass
        ' Double.NaN instead.
        Dim Max_Value As Double
        Dim Str_RMS_Unit As String

        ' Str_TestName picks both the table and the branch. A name that matches no case draws
        ' nothing and leaves every chart as it was.
        Select Case Str_TestName
                ' Frequency cases draw one chart in Str_Unit_Hz, with an empty title and NaN as
                ' the maximum.
                Case Me.Str_TestName_Freq1
                '周波数測定１の場合
                '-----------------------------
                ' 　V1のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Freq_Test1, Tbl_Result, _
                                   StripLine_St, Str_Unit_Hz, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Freq1, "", Double.NaN)


            Case Me.Str_TestName_Freq2
                '周波数測定2の場合
                '-----------------------------
                ' 　V1のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Freq_Test2, Tbl_Result, _
                                   StripLine_St, Str_Unit_Hz, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Freq2, "", Double.NaN)

            ' For each voltage test the three charts read the same table with unit "V". Each chart
            ' is paired with its own picture box and its own title.
            Case Me.Str_TestName_Volt1
                '電圧測定１の場合
                'リミット値算出用
                Max_Value = Fnc_Max(Tbl_Result)
                '-----------------------------
                ' 　V1のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test1_V1, Tbl_Result, _
                                   StripLine_1, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt1_V1, _
                                   Str_Graph_Title_V1, Max_Value)

                '-----------------------------
                ' 　V2のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test1_V2, Tbl_Result, _
                                   StripLine_2, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt1_V2, _
                                   Str_Graph_Title_V2, Max_Value)

                '-----------------------------
                ' 　V3のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test1_V3, Tbl_Result, _
                                   StripLine_3, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt1_V3, _
                                   Str_Graph_Title_V3, Max_Value)

            Case Me.Str_TestName_Volt2
                '電圧測定2の場合
                Max_Value = Fnc_Max(Tbl_Result)
                '-----------------------------
                ' 　V1のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test2_V1, Tbl_Result, _
                                   StripLine_1, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt2_V1, _
                                   Str_Graph_Title_V1, Max_Value)

                '-----------------------------
                ' 　V2のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test2_V2, Tbl_Result, _
                                   StripLine_2, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt2_V2, _
                                   Str_Graph_Title_V2, Max_Value)

                '-----------------------------
                ' 　V3のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Volt_Test2_V3, Tbl_Result, _
                                   StripLine_3, "V", Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Volt2_V3, _
                                   Str_Graph_Title_V3, Max_Value)


            ' Flicker follows the three-chart pattern but uses the Str_Unit_Plt unit.
            Case Me.Str_TestName_Flick
                '-----------------------------
                ' 　フリッカーのグラフの描画
                '-----------------------------
                Max_Value = Fnc_Max(Tbl_Result)
                Call Fnc_Graph_Set(Str_TestName, Cht_Flick_Test_V1, Tbl_Result, _
                                   StripLine_1, Str_Unit_Plt, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Flicker_V1, _
                                   Str_Graph_Title_V1, Max_Value)

                Call Fnc_Graph_Set(Str_TestName, Cht_Flick_Test_V2, Tbl_Result, _
                                   StripLine_2, Str_Unit_Plt, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Flicker_V2, _
                                   Str_Graph_Title_V2, Max_Value)

                Call Fnc_Graph_Set(Str_TestName, Cht_Flick_Test_V3, Tbl_Result, _
                                   StripLine_3, Str_Unit_Plt, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Flicker_V3, _
                                   Str_Graph_Title_V3, Max_Value)

           Case Me.Str_TestName_VUnb
                ' Every backslash in Str_Unit_Percent is dropped before the text is used as the
                ' unit, so a text such as "\%" would become "%".
                Str_RMS_Unit = Str_Unit_Percent.Replace("\", "")
                '---------------------------------
                '　　ｖ１のグラフの描画
                '---------------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Vunb_Test, Tbl_Result, _
                                   StripLine_St, Str_RMS_Unit, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Vunb, "", Double.NaN)
                
           ' This case combines the backslash-free percent unit from the unbalance case with the
           ' shared maximum of the three-chart cases.
           Case Me.Str_TestName_Harm1
                Str_RMS_Unit = Str_Unit_Percent.Replace("\", "")
                Max_Value = Fnc_Max(Tbl_Result)
                '-----------------------------
                ' 　V1のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Harm_Test1_V1, Tbl_Result, _
                                   StripLine_1, Str_RMS_Unit, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Harm1_V1, _
                                   Str_Graph_Title_V1, Max_Value)

                '-----------------------------
                ' 　V2のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Harm_Test1_V2, Tbl_Result, _
                                   StripLine_2, Str_RMS_Unit, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Harm1_V2, _
                                   Str_Graph_Title_V2, Max_Value)


                '-----------------------------
                ' 　V3のグラフの描画
                '-----------------------------
                Call Fnc_Graph_Set(Str_TestName, Cht_Harm_Test1_V3, Tbl_Result, _
                                   StripLine_3, Str_RMS_Unit, Str_ChartColor_Main, _
                                   Str_ChartColor_BG, Pic_PrintImg_Harm1_V3, _
                                   Str_Graph_Title_V3, Max_Value)

        End Select

    End Sub

    ''' <summary>
    ''' Each Dic_Result entry is an array: field 0 is the limit and fields 1 to 3 are three values.
    ''' Ary_ResultKey is read by the same index as the loop, so it needs at least Dic_Result.Count
    ''' keys in matching order. The entry keyed Str_Key_Result is the summary; every other entry
    ''' becomes one grid row.
    ''' </summary>
    Private Sub DisplayDataGrid_Harm2(ByVal Str_TestName As String)
        Dim Str_TestName_V1 As String = Str_TestName & "_V1"
        Dim Str_TestName_V2 As String = Str_TestName & "_V2"
        Dim Str_TestName_V3 As String = Str_TestName & "_V3"
        Dim Series_V1 As New DataVisualization.Charting.Series(Str_TestName_V1)
        Dim Series_V2 As New DataVisualization.Charting.Series(Str_TestName_V2)
        Dim Series_V3 As New DataVisualization.Charting.Series(Str_TestName_V3)

        Dim CellRange As C1.Win.C1FlexGrid.CellRange
        Dim Str_Decision_Line As String = ""
        Dim Str_ThreshKey As String
        Dim Str_Res_V1 As String
        Dim Str_Res_V2 As String = ""
        Dim Str_Res_V3 As String
        Dim Str_Res_Check_V1 As String
        Dim Str_Res_Check_V2 As String = ""
        Dim Str_Res_Check_V3 As String
        Dim Str_Threshold As String = ""
        Dim Dbl_Threshold As Double
        Dim Dbl_Res_V1 As Double
        Dim Dbl_Res_V2 As Double


        Dim Idx_Row As Integer
        Dim Bmp_FlexGrid As Bitmap

        ' The first value of the second parameter entry is read as a starting limit. Each data
        ' row below replaces it with its own limit, which is also shown in column 2 and stored.
        Dbl_Threshold = Utl_LocalizeDecSepa(Dic_Param(Ary_ParamKey(1).ToString)(0))
        With Me.Dgv_Harm_Test2

            '再測定の場合一度クリア
            If Dgv_Harm_Test2.Rows.Count > 1 Then
                ' Row 0 is the header and stays. Every row from index 1 on is removed, so a
                ' repeated run starts from an empty table and new rows line up with Idx_Row + 1
                ' again.
                Dgv_Harm_Test2.Rows.RemoveRange(1, Me.Dgv_Harm_Test2.Rows.Count - 1)
            End If

            ' The data entry at position Idx_Row is written to grid row Idx_Row + 1. That is the
            ' row just added only while every earlier entry added a row, so the summary entry is
            ' expected after all data entries.
            For Idx_Row = 0 To Dic_Result.Count - 1
                'リミット値データだった場合
                If Ary_ResultKey(Idx_Row) = Str_Key_Result Then
                    ' Summary entry: field 1 drives the first label, field 2 the second and field
                    ' 3 the third. A value equal to neither Str_Res_OK nor Str_Res_NG leaves that
                    ' label's text and colour unchanged.
                    Str_Res_V1 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(1)
                    Str_Res_V3 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(2)
                    Str_Res_Check_V2 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(3)
                    Select Case Str_Res_V1
                        Case Str_Res_OK
                            lbl_Harm2_Result1.Text = My.Resources.Str_OK
                            lbl_Harm2_Result1.ForeColor = Color.Green
                        Case Str_Res_NG
                            lbl_Harm2_Result1.Text = My.Resources.Str_NG
                            lbl_Harm2_Result1.ForeColor = Color.Red
                    End Select
                    Select Case Str_Res_V3
                        Case Str_Res_OK
                            lbl_Harm2_Result2.Text = My.Resources.Str_OK
                            lbl_Harm2_Result2.ForeColor = Color.Green
                        Case Str_Res_NG
                            lbl_Harm2_Result2.Text = My.Resources.Str_NG
                            lbl_Harm2_Result2.ForeColor = Color.Red
                    End Select
                    Select Case Str_Res_Check_V2
                        Case Str_Res_OK
                            lbl_Harm2_Result3.Text = My.Resources.Str_OK
                            lbl_Harm2_Result3.ForeColor = Color.Green
                        Case Str_Res_NG
                            lbl_Harm2_Result3.Text = My.Resources.Str_NG
                            lbl_Harm2_Result3.ForeColor = Color.Red
                    End Select

                    'ｶﾗｰでグラフがでないため、一度データグリッドの背景を作成し、画像は背景に張り付ける
                    Bmp_FlexGrid = New Bitmap(Dgv_Harm_Test2.Width, Dgv_Harm_Test2.Height)
                    ' The grid is drawn as it stands when the summary entry is reached, so the
                    ' image holds only rows added by earlier entries. The picture box is resized
                    ' to the grid's size.
                    Dgv_Harm_Test2.DrawToBitmap(Bmp_FlexGrid, New Rectangle(0, 0, Dgv_Harm_Test2.Width, Dgv_Harm_Test2.Height))
                    Pic_PrintImg_Harm2.Width = Dgv_Harm_Test2.Width
                    Pic_PrintImg_Harm2.Height = Dgv_Harm_Test2.Height
                    Pic_PrintImg_Harm2.Image = Bmp_FlexGrid
                Else

                    ' Brackets are stripped from the key, so "[5]" becomes "5". That text is shown
                    ' in column 1 and, on rows with a limit, is passed through CInt as the index
                    ' into Ary_Threshold_. A key that is not a whole number makes CInt throw.
                    Str_ThreshKey = Ary_ResultKey(Idx_Row)
                    Str_ThreshKey = Str_ThreshKey.Replace("[", "")
                    Str_ThreshKey = Str_ThreshKey.Replace("]", "")
                    'リミット値を設定
                    Str_Threshold = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(0)
                    ' "-" marks a row with no limit. Dbl_Threshold keeps its earlier value,
                    ' Ary_Threshold_ is untouched and column 2 shows "-". Otherwise the limit is
                    ' parsed, stored as raw text and shown with a "<" prefix, so "0.5" is stored
                    ' as "0.5" and shown as "<0.5".
                    If Str_Threshold <> "-" Then
                        Dbl_Threshold = Utl_LocalizeDecSepa(Str_Threshold)
                        Ary_Threshold_(CInt(Str_ThreshKey)) = Str_Threshold
                        Str_Threshold = "<" & Str_Threshold
                    End If
                    ' The same three fields as in the summary entry go into columns 3, 5 and 7.
                    ' Their OK/NG marks go into columns 4, 6 and 8.
                    Str_Res_V1 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(1)
                    Str_Res_V3 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(2)
                    Str_Res_Check_V2 = Dic_Result(Ary_ResultKey(Idx_Row).ToString)(3)


                    .Rows.Add()
                    'データに従ってセル書き込み
                    .Rows(Idx_Row + 1).Item(1) = Str_ThreshKey
                    .Rows(Idx_Row + 1).Item(2) = Utl_LocalizeDecSepa(Str_Threshold)
                    .Rows(Idx_Row + 1).Item(3) = Utl_LocalizeDecSepa(Str_Res_V1)
                    .Rows(Idx_Row + 1).Item(5) = Utl_LocalizeDecSepa(Str_Res_V3)
                    .Rows(Idx_Row + 1).Item(7) = Utl_LocalizeDecSepa(Str_Res_Check_V2)


                    ' A value that does not parse as a number, or a row with no limit, gets an
                    ' empty mark and black text, and no decision is made.
                    If Str_Threshold <> "-" AndAlso Utl_TryParseDouble(Str_Res_V1, Dbl_Res_V1) = True Then
                        ' A True result from Fnc_ResultCheck against the MAX-type limit counts as
                        ' NG: the value in column 3 and the mark in column 4 turn red. On OK the
                        ' value is black and the mark green. Because of AndAlso, TryParse runs
                        ' only when a limit exists.
                        If Fnc_ResultCheck(Dbl_Res_V1, Dbl_Threshold, Str_Category_MAX) Then
                            .Rows(Idx_Row + 1).Item(4) = My.Resources.Str_Check_NG
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 3, Idx_Row + 1, 3)
                            CellRange.StyleNew.ForeColor = Color.Red

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 4, Idx_Row + 1, 4)
                            CellRange.StyleNew.ForeColor = Color.Red
                        Else
                            .Rows(Idx_Row + 1).Item(4) = My.Resources.Str_Check_OK
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 3, Idx_Row + 1, 3)
                            CellRange.StyleNew.ForeColor = Color.Black

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 4, Idx_Row + 1, 4)
                            CellRange.StyleNew.ForeColor = Color.Green
                        End If
                    Else
                        ' With no limit, or a value that does not parse, column 4 is emptied and
                        ' only the value cell's colour is reset.
                        .Rows(Idx_Row + 1).Item(4) = ""
                        '文字列の色変更
                        CellRange = .GetCellRange(Idx_Row + 1, 3, Idx_Row + 1, 3)
                        CellRange.StyleNew.ForeColor = Color.Black

                    End If

                    ' Field 2 gets the same check, with its value in column 5 and its mark in
                    ' column 6. Dbl_Res_V2 receives the parsed number here.
                    If Str_Threshold <> "-" AndAlso Utl_TryParseDouble(Str_Res_V3, Dbl_Res_V2) = True Then
                        If Fnc_ResultCheck(Dbl_Res_V2, Dbl_Threshold, Str_Category_MAX) Then
                            .Rows(Idx_Row + 1).Item(6) = My.Resources.Str_Check_NG
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 5, Idx_Row + 1, 5)
                            CellRange.StyleNew.ForeColor = Color.Red

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 6, Idx_Row + 1, 6)
                            CellRange.StyleNew.ForeColor = Color.Red
                        Else
                            .Rows(Idx_Row + 1).Item(6) = My.Resources.Str_Check_OK
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 5, Idx_Row + 1, 5)
                            CellRange.StyleNew.ForeColor = Color.Black

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 6, Idx_Row + 1, 6)
                            CellRange.StyleNew.ForeColor = Color.Green
                        End If
                    Else
                        .Rows(Idx_Row + 1).Item(6) = ""
                        '文字列の色変更
                        CellRange = .GetCellRange(Idx_Row + 1, 5, Idx_Row + 1, 5)
                        CellRange.StyleNew.ForeColor = Color.Black

                    End If


                    ' Field 3 reuses Dbl_Res_V2 as its parse target. TryParse overwrites it before
                    ' Fnc_ResultCheck reads it, and on a failed parse AndAlso skips the check, so
                    ' field 2's number is never judged here.
                    If Str_Threshold <> "-" AndAlso Utl_TryParseDouble(Str_Res_Check_V2, Dbl_Res_V2) = True Then
                        If Fnc_ResultCheck(Dbl_Res_V2, Dbl_Threshold, Str_Category_MAX) Then
                            .Rows(Idx_Row + 1).Item(8) = My.Resources.Str_Check_NG
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 7, Idx_Row + 1, 7)
                            CellRange.StyleNew.ForeColor = Color.Red

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 8, Idx_Row + 1, 8)
                            CellRange.StyleNew.ForeColor = Color.Red
                        Else
                            .Rows(Idx_Row + 1).Item(8) = My.Resources.Str_Check_OK
                            '文字列の色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 7, Idx_Row + 1, 7)
                            CellRange.StyleNew.ForeColor = Color.Black

                            'セルの色変更
                            CellRange = .GetCellRange(Idx_Row + 1, 8, Idx_Row + 1, 8)
                            CellRange.StyleNew.ForeColor = Color.Green
                        End If
                    Else
                        .Rows(Idx_Row + 1).Item(8) = ""
                        '文字列の色変更
                        CellRange = .GetCellRange(Idx_Row + 1, 7, Idx_Row + 1, 7)
                        CellRange.StyleNew.ForeColor = Color.Black

                    End If

                End If

            Next

        End With

    End Sub

    ''' <summary>
    ''' Sets the grid's shape, headers and merges from Dic_Param, fills its cells from the named
    ''' table and highlights nonzero values. It then resizes the grid to the sum of its row heights
    ''' and column widths and puts a bitmap of it into Pic_PrintImg.
    ''' </summary>
    Private Sub DisplayDataGrid_Event(ByVal Str_TestName As String, ByVal Str_TableName As String, _
                                    ByVal Dgw_Name As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Pic_PrintImg As System.Windows.Forms.PictureBox)

        Dim Table_Result As DataTable = Dts_Dataset.Tables(Str_TableName)
        Dim CellRange As C1.Win.C1FlexGrid.CellRange
        Dim Dbl_temp As Double
        Dim Dbl_Result As Double
        Dim Bl_FontCng As Boolean = False
        Dim Ary_MaxRow() As Integer
        Dim Ary_MaxCol() As Integer
        Dim Max_Cnt As Integer


        Dim Cnt_Col As Integer
        Dim Cnt_Row As Integer

        Dim Row_All As Integer
        Dim Row_Cnt As Integer
        Dim Col_Cnt As Integer
        Dim Col_Row As Integer

        Dim Row_Height As Integer
        Dim Col_Width As Integer
        Dim Row_Add As Integer
        Dim Col_Add As Integer

        Dim Font_Norma As Font
        Dim Font_Bold As Font

        Dim Bmp_FlexGrid As Bitmap


        With Dgw_Name
            ' Custom merging means only the ranges listed in MergedRanges are merged, and that
            ' list is rebuilt further down.
            .AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
            '■カラム数＝初期カラム数＋データ数
            'データが複数ある項目は変電圧と瞬時電圧降下
            If Str_TestName = Me.Str_TestName_Swell Or Str_TestName = Me.Str_TestName_Dip Then
                ' Swell and dip grids are two-dimensional. Parameter 1 entries become data
                ' columns, parameter 2 entries become data rows, and an extra column 0 holds row
                ' labels. Cnt_Row counts columns here and Cnt_Col counts data rows.
                Cnt_Row = Dic_Param(Ary_ParamKey(1).ToString).Length
                Cnt_Col = Dic_Param(Ary_ParamKey(2).ToString).Length
                Row_Add = 2
                Col_Add = 1
            Else
                ' Every other test gets a single data row and no label column.
                Cnt_Row = Dic_Param(Ary_ParamKey(1).ToString).Length
                Cnt_Col = 1
                Row_Add = 2
                Col_Add = 0

            End If

            ' Example: parameter 1 with 5 entries and parameter 2 with 4 gives Col_Row = 5 + 1 = 6
            ' columns and Row_All = 4 + 2 = 6 rows, two of them fixed header rows. A test outside
            ' swell/dip with 5 entries gives 5 columns and 3 rows.
            Col_Row = Cnt_Row + Col_Add
            Row_All = Cnt_Col + Row_Add

            .Cols.Count = Col_Row
            .Rows.Count = Row_All
            .Rows.Fixed = 2

            Row_Height = 18
            ' From here Row_All is reused as a running pixel height. It sums each row's
            ' HeightDisplay after that row is set to 18.
            Row_All = 0
            If Str_TestName = Me.Str_TestName_Swell Or Str_TestName = Me.Str_TestName_Dip Then
                For Row_Cnt = 0 To Cnt_Col - 1
                    ' Column 0 of each data row shows the matching parameter 2 entry as its row
                    ' label.
                    CellRange = .GetCellRange(Row_Cnt + Row_Add, 0, Row_Cnt + Row_Add, 0)
                    CellRange.Data = CStr(Dic_Param(Ary_ParamKey(2).ToString)(Row_Cnt))
                    CellRange.StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    CellRange.StyleNew.BackColor = Color.White
                    .Rows(Row_Cnt + Row_Add).HeightDisplay = Row_Height
                    .Rows(Row_Cnt + Row_Add).Height = Row_Height
                    Row_All = Row_All + .Rows(Row_Cnt + Row_Add).HeightDisplay
                Next
            Else
                ' The single data row sits at index 2, just below the two fixed rows.
                .Rows(2).HeightDisplay = Row_Height
                .Rows(2).Height = Row_Height
                Row_All = Row_All + .Rows(2).HeightDisplay
            End If
            .Rows(0).Height = Row_Height
            .Rows(1).Height = Row_Height
            .Rows(0).HeightDisplay = Row_Height
            .Rows(1).HeightDisplay = Row_Height
            ' With 4 data rows and displayed heights of 18, Row_All ends at 6 × 18 = 108.
            Row_All = Row_All + .Rows(0).HeightDisplay + .Rows(1).HeightDisplay



            ' Row_Height now holds the 65-pixel column width, and Col_Row restarts as a running
            ' pixel width.
            Row_Height = 65
            Col_Row = 0

            '仕様が変わり、各計器のマスク処理が変わるかもしれないので 
            '一応全部する可能性がある
            '項目名のセットとマスク処理
            For Row_Cnt = 0 To Cnt_Row - 1
                ' Header row 1 gets one parameter 1 entry per data column. Each is shifted right
                ' by Col_Add, so column 0 stays free for row labels.
                CellRange = .GetCellRange(1, Row_Cnt + Col_Add, 1, Row_Cnt + Col_Add)
                CellRange.Data = Dic_Param(Ary_ParamKey(1).ToString)(Row_Cnt)
                CellRange.StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                CellRange.StyleNew.BackColor = Color.White
                .Cols(Row_Cnt + Col_Add).WidthDisplay = Row_Height
                .Cols(Row_Cnt + Col_Add).Width = Row_Height
                Col_Row = Col_Row + .Cols(Row_Cnt + Col_Add).WidthDisplay
            Next

            ' Clearing first stops merges from an earlier call on the same grid from piling up or
            ' overlapping the new layout.
            .MergedRanges.Clear()

            '項目名のセットとマスク処理
            If Str_TestName = Me.Str_TestName_Swell Or Str_TestName = Me.Str_TestName_Dip Then
                .Cols(0).Width = Row_Height
                .Cols(0).WidthDisplay = Row_Height
                Col_Row = Col_Row + .Cols(0).WidthDisplay
                ' Column 0's two header rows merge into one cell with the Denatu header text. The
                ' row 0 header then spans columns 1 through Cnt_Row, which is the last column
                ' because there are Cnt_Row + 1 columns.
                CellRange = .GetCellRange(0, 0, 1, 0)
                CellRange.Data = My.Resources.Str_Event_GridHeader_Denatu
                CellRange.StyleNew.BackColor = Color.White
                .MergedRanges.Add(CellRange)
                CellRange = .GetCellRange(0, Col_Add, 0, Cnt_Row)
            Else
                ' Without a label column, the row 0 header spans columns 0 to Cnt_Row - 1, which
                ' covers every data column.
                CellRange = .GetCellRange(0, Col_Add, 0, Cnt_Row - 1)
            End If
            CellRange.Data = My.Resources.Str_Event_GridHeader_Kikan
            CellRange.StyleNew.BackColor = Color.White
            .MergedRanges.Add(CellRange)

            .FocusRect = FocusRectEnum.None

            .AllowResizing = AllowResizingEnum.None
            .AllowSorting = AllowSortingEnum.None

            'フラグとフォント作成
            Bl_FontCng = False
            Font_Norma = Nothing
            Font_Bold = Nothing
            Max_Cnt = 0
            ' Empty arrays clear the positions of the largest value, and Dbl_temp holds the
            ' largest value seen so far.
            ReDim Ary_MaxRow(-1)
            ReDim Ary_MaxCol(-1)
            Dbl_temp = 0
            For Row_Cnt = 0 To Cnt_Col - 1
                For Col_Cnt = 0 To Cnt_Row - 1


                    CellRange = .GetCellRange(Row_Cnt + Row_Add, Col_Cnt + Col_Add, Row_Cnt + Row_Add, Col_Cnt + Col_Add)
                    ' Table row Row_Cnt maps to grid row Row_Cnt + 2, and table column Col_Cnt to
                    ' grid column Col_Cnt + Col_Add. The table therefore needs at least Cnt_Col
                    ' rows and Cnt_Row columns. The text is converted to Double implicitly under
                    ' Option Strict Off, so non-numeric text raises a conversion error.
                    Dbl_Result = Table_Result.Rows(Row_Cnt).Item(Col_Cnt).ToString
                    CellRange.Data = Dbl_Result

                    ' The regular and bold fonts are built once, from the first cell's style font,
                    ' and are then shared by every cell.
                    If Bl_FontCng = False Then
                        Font_Norma = New Font(CellRange.StyleNew.Font.Name, CellRange.StyleNew.Font.Size, FontStyle.Regular)
                        Font_Bold = New Font(CellRange.StyleNew.Font.Name, CellRange.StyleNew.Font.Size, FontStyle.Bold)
                        Bl_FontCng = True
                    End If

                    CellRange.StyleNew.Font = Font_Norma
                    CellRange.StyleNew.ForeColor = Color.Black

                    ' Zero stays regular and black. Any nonzero value turns bold, and in the last
                    ' data column it also turns red.
                    If Dbl_Result <> 0 Then
                        CellRange.StyleNew.Font = Font_Bold

                        If Col_Cnt = Cnt_Row - 1 Then
                            CellRange.StyleNew.ForeColor = Color.Red
                        End If

                        ' The search for the largest value covers every column except the last.
                        ' Zero is skipped above and negatives fail the >= test against a start of
                        ' 0, so only positive values enter. Example, values 3, 5, 5: 3 starts a
                        ' one-entry list, the first 5 is larger and restarts the list at one
                        ' entry, the second 5 ties and grows it to two, and Max_Cnt ends at 2.
                        If Col_Cnt < Cnt_Row - 1 Then

                            If Dbl_Result >= Dbl_temp Then

                                If Dbl_Result = Dbl_temp Then
                                    ' On a tie the arrays grow by one slot and keep earlier
                                    ' positions. On a new maximum they are recreated with one
                                    ' slot, which drops earlier positions.
                                    ReDim Preserve Ary_MaxRow(0 To Max_Cnt), Ary_MaxCol(0 To Max_Cnt)
                                Else

                                    Max_Cnt = 0
                                    ReDim Ary_MaxRow(0 To Max_Cnt), Ary_MaxCol(0 To Max_Cnt)

                                End If

                                Dbl_temp = Dbl_Result
                                Ary_MaxRow(Max_Cnt) = Row_Cnt
                                Ary_MaxCol(Max_Cnt) = Col_Cnt
                                Max_Cnt = Max_Cnt + 1

                            End If

                        End If

                    End If

                    CellRange.StyleNew.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    CellRange.StyleNew.Border.Color = Color.Black
                    CellRange.StyleNew.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted

                Next

            Next

            ' For the Int test, cell (2,0) takes the background colour from the style of its
            ' right-hand neighbour.
            If Str_TestName = Me.Str_TestName_Int Then
                CellRange = .GetCellRange(2, 0)
                Dim Previous_Range As C1.Win.C1FlexGrid.CellRange = .GetCellRange(2, 1)
                CellRange.StyleNew.BackColor = Previous_Range.Style.BackColor
            End If

            ' Five pixels are added to both the summed height and the summed width, so 108 becomes
            ' a grid height of 113.
            Col_Width = 5

            .Height = Row_All + Col_Width
            .Width = Col_Row + Col_Width

            ' The bitmap is drawn after the resize, so it captures the grid at its new size, and
            ' the picture box is given the same dimensions.
            Bmp_FlexGrid = New Bitmap(Dgw_Name.Width, Dgw_Name.Height)
            Dgw_Name.DrawToBitmap(Bmp_FlexGrid, New Rectangle(0, 0, Dgw_Name.Width, Dgw_Name.Height))
            Pic_PrintImg.Width = Dgw_Name.Width
            Pic_PrintImg.Height = Dgw_Name.Height


            Pic_PrintImg.Image = Bmp_FlexGrid


        End With


    End Sub

End Class
