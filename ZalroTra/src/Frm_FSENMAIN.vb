' Loads measurement results into this form and shows them as labels, interval tables, grids and
' charts. On load the form shows a wait cursor, calls Fnc_GetRepInitSize and then Fnc_DataLoad,
' and restores the previous cursor. Fnc_Detail_Load handles one measurement item: it reads the
' item file and its trend file, fills an interval table, draws the main chart and the trend chart,
' and then empties the shared Dic_Param and Dic_Result dictionaries. Fnc_Detail_Harm2_Load fills
' the Harm2 labels, grid and three charts. It reads Dic_Param and a Dts_Dataset table only after
' FileRead, so that order of calls must be kept.
Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label grid for the Int test block, named by row (1 to 5) and column (1 to 3), with separate
    ''' header, result and period labels below.
    ''' </summary>
    Friend WithEvents Lbl_Int_Test_Row4_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row5_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row4_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row5_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row5_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row3_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row3_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row3_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row2_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row2_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row2_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row1_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row1_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Row1_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Header_Row1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Period_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Period_From_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Line2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Period_To_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Period_From_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Period_To_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Header_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Header_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Result_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Result_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Result_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Header_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Header As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test As System.Windows.Forms.Label
    Friend WithEvents Lbl_Int_Test_Line1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Usc_EN_Interval controls, one per interval-based item (Freq, Volt, Flicker, Vunb, Harm),
    ''' declared alongside the Usc_EN_Event controls for Swell, Dip and Int.
    ''' </summary>
    Friend WithEvents Usc_EN_Freq As Usc_EN_Interval
    ''' <summary>
    ''' Hosts the four PowerPacks LineShape separators; the lines draw only inside this container.
    ''' </summary>
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents Lin_Info4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Lin_Info3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Lin_Info2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Lin_Info1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Usc_EN_Volt As Usc_EN_Interval
    Friend WithEvents Usc_EN_Flicker As Usc_EN_Interval
    Friend WithEvents Usc_EN_Vunb As Usc_EN_Interval
    Friend WithEvents Usc_EN_Harm As Usc_EN_Interval
    Friend WithEvents Usc_EN_Swell As Usc_EN_Event
    Friend WithEvents Usc_EN_Dip As Usc_EN_Event
    Friend WithEvents Usc_EN_Int As Usc_EN_Event
    ''' <summary>
    ''' Toolbar whose buttons switch between all, graph, list and edit views and print the list.
    ''' </summary>
    Friend WithEvents Tls_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_DisplayAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayList As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_PrintList As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayEdit As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each "Value" label shows the data beside its caption label declared below (test site,
    ''' operator, notes).
    ''' </summary>
    Friend WithEvents Lbl_TestSiteValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_OperatorValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_NotesValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_TestSite As System.Windows.Forms.Label
    Friend WithEvents Lbl_Operator As System.Windows.Forms.Label
    Friend WithEvents Lbl_Notes As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs once when the form loads; the only steps are sizing and data loading, wrapped in a wait
    ''' cursor.
    ''' </summary>
    Private Sub Frm_FSENMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '2018.07.04 カーソルセット直しセット位置変更_02

        Dim MyCur As Cursor                                                                                                     'FIV_0007
        ' Keeps the cursor in use before loading so it can be put back when loading ends.
        MyCur = Cursor.Current                                                                                                  'FIV_0007
        ' Shows the wait cursor while the report size and dataset are prepared.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor                                                                'FIV_0007
        ' Called before Fnc_DataLoad, so whatever it sets up is already in place when loading
        ' starts.
        Fnc_GetRepInitSize()                                                                                                    '2016.11.24 Add

        '-------------------------------------------------------
        ' データセットロード処理
        '-------------------------------------------------------
        Fnc_DataLoad()

        ' Puts back the saved cursor once Fnc_DataLoad returns.
        Cursor.Current = MyCur                                                                                                  'FIV_0007
    End Sub

	''' <summary>
	''' 測定項目詳細データロード用関数
	''' </summary>
	''' <param name="Str_FileName">
	''' 入力パラメータ[File名]
	''' </param>
	''' <param name="Str_TestName">
	''' 入力パラメータ[項目名]
	''' </param>
	''' <param name="Pnl_Name">
	''' 入力パラメータ[グラフパネル]
	''' </param>
	''' <param name="Usc_Name">
	''' 入力パラメータ[区間表]
	''' </param>
	''' <param name="Str_YoukyuKikan">
	''' 入力パラメータ[要求区間]
	''' </param>
	''' <param name="Str_Color">
	''' 入力パラメータ[ライン色]
	''' </param>
	''' <param name="Str_Color_BG">
	''' 入力パラメータ[背景色]
	''' </param>
	''' <param name="Str_FileName_Trend">
	''' 入力パラメータ[Trend File名]
	''' </param>
	''' <param name="Str_TestName_Trend">
	''' 入力パラメータ[Trend 項目名]
	''' </param>
	''' <param name="Cht_ChartName_Trend">
	''' 入力パラメータ[Trend 使用グラフ]
	''' </param>
	''' <param name="Str_TrendColor_V1">
	''' 入力パラメータ[Trend 使用カラー]
	''' </param>
	''' <remarks>ロードデータまとめFunction</remarks>
	Private Sub Fnc_Detail_Load(ByVal Str_FileName As String _
								, ByVal Str_TestName As String _
								, ByVal Pnl_Name As Panel _
								, ByVal Usc_Name As Usc_Interval _
								, ByVal Str_YoukyuKikan As String _
								, ByVal Str_Color As String _
								, ByVal Str_Color_BG As String _
								, ByVal Str_FileName_Trend As String _
								, ByVal Str_TestName_Trend As String _
								, ByVal Cht_ChartName_Trend As DataVisualization.Charting.Chart _
								, Optional ByVal Str_TrendColor_V1 As String = "" _
								, Optional ByVal Str_TrendColor_V2 As String = "" _
								, Optional ByVal Str_TrendColor_V3 As String = "")

		'-------------------------------------------------------
		' ファイルデータロード
		'-------------------------------------------------------
		FileRead(Str_FileName, Str_TestName)
		' Reads the trend file, passing the main item name as well as the trend item name, after
		' the item file has been read.
		FileRead_PLT(Str_FileName_Trend, Str_TestName_Trend, Str_TestName)
        '-------------------------------------------------------
        ' 区間表データセット処理
        '-------------------------------------------------------
        SetData_Interval(Usc_Name, Str_TestName, Str_YoukyuKikan)
		'-------------------------------------------------------
		' グラフセット処理
		'-------------------------------------------------------
		DisplayChart(Str_TestName, Str_Color, Str_Color_BG)
		'-------------------------------------------------------
		' 統計トレンドグラフセット処理
		'-------------------------------------------------------
		DisplayChart_Trend(Str_TestName_Trend _
							, Str_TestName _
							, Cht_ChartName_Trend _
							, Str_Color _
							, Str_Color_BG _
							, Str_TrendColor_V1 _
							, Str_TrendColor_V2 _
							, Str_TrendColor_V3 _
							)
		'-------------------------------------------------------
		' ディクショナリーデータクリア処理
		'-------------------------------------------------------
		Dic_Param.Clear()
        ' Both dictionaries are emptied only after the interval table and both charts are drawn,
        ' because those steps come earlier in the method; the next item load then starts from
        ' empty dictionaries.
        Dic_Result.Clear()
    End Sub

    ''' <summary>
    ''' 測定項目詳細データロード用関数(高調波電流2次以降)
    ''' </summary>
    ''' <param name="Str_FileName">
    ''' 入力パラメータ[File名]
    ''' </param>
    ''' <param name="Str_TestName">
    ''' 入力パラメータ[項目名]
    ''' </param>
    ''' <param name="Str_ChartColor_Main">
    ''' 入力パラメータ[線色]
    ''' </param>
    ''' <param name="Str_ChartColor_BG">
    ''' 入力パラメータ[背景色]
    ''' </param>
    Private Sub Fnc_Detail_Harm2_Load(ByVal Str_FileName As String _
                                    , ByVal Str_TestName As String _
                                    , ByVal Str_ChartColor_Main As String _
                                    , ByVal Str_ChartColor_BG As String)

        '-------------------------------------------------------
        ' ファイルセット処理
        '-------------------------------------------------------
        FileRead(Str_FileName, Str_TestName)
        '-------------------------------------------------------
        ' 試験期間、試験区間、判定要求区間の表示
        '-------------------------------------------------------
        Dim Str_ParamList() As String = Dic_Param(Ary_ParamKey(0).ToString)                                                    '2018/06/26
        ' Element 0 of the parameter list is the period start and element 1 the end. Each is
        ' parsed with CDate and split into a short date label and a time label built from
        ' CONST_STR_HHMMSS.
        Lbl_Harm2_Period_From_YMD.Text = CDate(Str_ParamList(0)).ToShortDateString                                              'NonConverトを修正 2018/07/06
        ' The same start value is formatted again as the time of day for the separate HMS label.
        Lbl_Harm2_Period_From_HMS.Text = CDate(Str_ParamList(0)).ToString(CONST_STR_HHMMSS)                                     'NonConverトを修正 2018/07/06
        ' The end value fills the matching YMD and HMS labels in the same way as the start.
        Lbl_Harm2_Period_To_YMD.Text = CDate(Str_ParamList(1)).ToShortDateString                                                'NonConverトを修正 2018/07/06
        Lbl_Harm2_Period_To_HMS.Text = CDate(Str_ParamList(1)).ToString(CONST_STR_HHMMSS)                                       'NonConverトを修正 2018/07/06
        ' The test period label is computed from the parsed start and end values rather than read
        ' from a file.
        Lbl_Harm2_ShikenKikan.Text = Calc_YoukyuKikan(CDate(Str_ParamList(0)) _
                                                    , CDate(Str_ParamList(1)))                                                  'NonConverトを修正 2018/07/06
        ' Takes only the first element stored under the second parameter key for the requested
        ' period label.
        Lbl_Harm2_Hantei_Youkyukikan.Text = Dic_Param(Ary_ParamKey(1).ToString)(0)                                              '2018/06/26
        ' The grid is filled after FileRead, so it can use the same loaded data as the labels
        ' above.
        DisplayDataGrid_Harm2(Str_TestName)
        '-------------------------------------------------------
        ' グラフセット処理
        '-------------------------------------------------------
        Dim Str_Data_Table As DataTable = Dts_Dataset.Tables(Str_TestName)
        ' Each call pairs one chart (V1, V2, V3) with its own print picture box and title, so the
        ' three graphs draw from the same table.
        Fnc_Graph_Set_Harm2(Str_TestName, Cht_Harm_Test2_V1, Str_Data_Table, Str_ChartColor_Main, Str_ChartColor_BG, Pic_PrintImg_Harm2_V1, Str_Graph_Title_V1)
        Fnc_Graph_Set_Harm2(Str_TestName, Cht_Harm_Test2_V2, Str_Data_Table, Str_ChartColor_Main, Str_ChartColor_BG, Pic_PrintImg_Harm2_V2, Str_Graph_Title_V2)
        Fnc_Graph_Set_Harm2(Str_TestName, Cht_Harm_Test2_V3, Str_Data_Table, Str_ChartColor_Main, Str_ChartColor_BG, Pic_PrintImg_Harm2_V3, Str_Graph_Title_V3)
        '-------------------------------------------------------
        ' ディクショナリーデータクリア処理
        '-------------------------------------------------------
        Dic_Result.Clear()
    End Sub

End Class
