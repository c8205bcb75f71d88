' Loads the test result files in the EN folder into the detail tab pages, collects the visible
' tabs and their print page counts, and widens the charts to fit their panels. It also holds the
' toolbar handlers for the split view, report editing and print preview, plus two rounding
' helpers. Fnc_DataLoad clears both datasets before any loader runs. It then reads the general
' data file and refreshes the header before resizing the charts. Tsb_DisplayEdit_Click runs an
' external converter, shows its progress and then calls Fnc_DataLoad again, so every result tab is
' rebuilt from the files that the converter leaves behind.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each test type is handled the same way: if its result file exists, its tab is shown and a
    ''' loader is called, otherwise the tab is hidden. The two frequency tabs share one trend file,
    ''' and so do the two voltage tabs. The first harmonics tab uses the THDV trend file. Frequency
    ''' and unbalance pass empty strings for the three trend colours, while voltage, flicker and
    ''' harmonics pass three colours. The second harmonics tab, the swell tab, the dip tab and the
    ''' interruption tab use their own loaders and have no trend chart.
    ''' </summary>
    Private Sub Fnc_DataLoad()

        ' This counts the visible tabs found so far, and it is the next free slot in both
        ' Ary_TabName and Ary_DspReoprtPage_Cnt, so the two arrays stay aligned by index.
        Dim Int_File_Index As Integer = 0                                                               '// インデックス
        Dim Str_TabPage_Name As String                                                                  '// タブページの名称
        Dim Str_File_Path As String                                                                     '// 読込ファイルパス
        Dim Str_TrendFile_Path As String                                                                '// トレンドファイルパス

        '// データセットのクリア
        Call ViewItem_Initialize()
        ' Both datasets are emptied before loading, so that a reload (for example after editing
        ' the report) starts from empty datasets rather than adding to the previous contents.
        Dts_Dataset.Clear()
        Dts_Dataset_Trend.Clear()


        '　周波数
        '試験結果（実測値）ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Freq1
        ' A missing file only hides the tab. No error is raised, and the remaining test types are
        ' still processed.
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Freq_Test1.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Freq_Trend           '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Freq1, Pnl_Freq_Test1, Usc_Interval_Freq_Test1, My.Resources.Str_Youkyukikan_Freq, Str_Color_Freq1, Str_Color_Freq1_BG, Str_TrendFile_Path, Str_TestName_Freq_Trend, Cht_Freq1_Trend, "", "", "")

        Else
            Tab_Freq_Test1.TabVisible = False
        End If

        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Freq2
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Freq_Test2.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Freq_Trend           '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Freq2, Pnl_Freq_Test2, Usc_Interval_Freq_Test2, My.Resources.Str_Youkyukikan_Freq, Str_Color_Freq2, Str_Color_Freq2_BG, Str_TrendFile_Path, Str_TestName_Freq_Trend, Cht_Freq2_Trend, "", "", "")

        Else
            Tab_Freq_Test2.TabVisible = False
        End If

        '　電圧
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Volt1
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Volt_Test1.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Volt_Trend           '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Volt1, Pnl_Volt_Test1, Usc_Interval_Volt_Test1, My.Resources.Str_Youkyukikan_Volt, Str_Color_Volt1, Str_Color_Volt1_BG, Str_TrendFile_Path, Str_TestName_Volt_Trend, Cht_Volt1_Trend, Str_Trend_Color_Volt_V1, Str_Trend_Color_Volt_V2, Str_Trend_Color_Volt_V3)

        Else
            Tab_Volt_Test1.TabVisible = False
        End If

        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Volt2
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Volt_Test2.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Volt_Trend           '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Volt2, Pnl_Volt_Test2, Usc_Interval_Volt_Test2, My.Resources.Str_Youkyukikan_Volt, Str_Color_Volt2, Str_Color_Volt2_BG, Str_TrendFile_Path, Str_TestName_Volt_Trend, Cht_Volt2_Trend, Str_Trend_Color_Volt_V1, Str_Trend_Color_Volt_V2, Str_Trend_Color_Volt_V3)

        Else
            Tab_Volt_Test2.TabVisible = False
        End If

        '　フリッカ
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Flicker
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Flick_Test.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Flick_Trend          '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Flick, Pnl_Flick_Test, Usc_Interval_Flick_Test, My.Resources.Str_Youkyukikan_Flick, Str_Color_Flick, Str_Color_Flick_BG, Str_TrendFile_Path, Str_TestName_Flick_Trend, Cht_Flick_Trend, Str_Trend_Color_Flick_V1, Str_Trend_Color_Flick_V2, Str_Trend_Color_Flick_V3)

        Else
            Tab_Flick_Test.TabVisible = False
        End If

        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Vunb
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Vunb_Test.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Vunb_Trend           '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_VUnb, Pnl_Vunb_Test, Usc_Interval_Vunb_Test, My.Resources.Str_Youkyukikan_Vunb, Str_Color_Vunb, Str_Color_Vunb_BG, Str_TrendFile_Path, Str_TestName_VUnb_Trend, Cht_Vunb_Trend, "", "", "")

        Else
            Tab_Vunb_Test.TabVisible = False
        End If

        'タブページ表示非表示制御(高調波)
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Harm1
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Harm_Test1.TabVisible = True
            Str_TrendFile_Path = Str_ENPath & Str_FilePath_Thdv_Trend                                          '// トレンドファイル
            Call Fnc_Detail_Load(Str_File_Path, Str_TestName_Harm1, Pnl_Harm_Test1, Usc_Interval_Harm_Test1, My.Resources.Str_Youkyukikan_Harm, Str_Color_Harm, Str_Color_Harm_BG, Str_TrendFile_Path, Str_TestName_Harm_Trend, Cht_Harm1_Trend, Str_Trend_Color_Harm_V1, Str_Trend_Color_Harm_V2, Str_Trend_Color_Harm_V3)
        Else

            'タブページの表示・非表示を設定
            Tab_Harm_Test1.TabVisible = False
        End If

        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Harm2
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルよりすべての内容を読み込む処理呼び出し
            Tab_Harm_Test2.TabVisible = True
            Call Fnc_Detail_Harm2_Load(Str_File_Path, Str_TestName_Harm2, Str_Color_Harm, Str_Color_Harm2_BG)
        Else

            'タブページの表示・非表示を設定
            Tab_Harm_Test2.TabVisible = False
        End If

        'タブページ表示非表示制御(瞬時電圧変化)
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Swell
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Swell_Test.TabVisible = True
            Call Fnc_Detail_Event_Load(Str_File_Path, Str_TestName_Swell)

        Else

            'タブページの表示・非表示を設定
            Tab_Swell_Test.TabVisible = False
        End If

        'タブページ表示非表示制御(瞬時停電)
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Dip
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Dip_Test.TabVisible = True
            Call Fnc_Detail_Event_Load(Str_File_Path, Str_TestName_Dip)

        Else

            'タブページの表示・非表示を設定
            Tab_Dip_Test.TabVisible = False
        End If

        'タブページ表示非表示制御(短時間停電・長時間停電)
        '試験結果ファイルパス
        Str_File_Path = Str_ENPath & Str_FilePath_Int
        If File.Exists(Str_File_Path) Then

            '試験結果ファイルより内容を読み込む
            Tab_Int_Test.TabVisible = True
            Call Fnc_Detail_Event_Load(Str_File_Path, Str_TestName_Int)

        Else

            'タブページの表示・非表示を設定
            Tab_Int_Test.TabVisible = False
        End If
        ' The total page count is rebuilt from zero each time, because this method can run again
        ' after the report is edited.
        Int_AllPageCount = 0
        '// 表示されているタブ名称を配列に格納する
        ReDim Ary_TabName(-1)
        ' Tabs are visited in the tab control's order, so Ary_TabName lists the visible tabs in
        ' display order, and that order is later used for printing.
        For Int_Page_Index As Integer = 0 To Tbc_Test_Detail.TabCount - 1                              '// タブページ数分処理実行

            If Tbc_Test_Detail.TabPages(Int_Page_Index).TabVisible = True Then
                Str_TabPage_Name = Tbc_Test_Detail.TabPages(Int_Page_Index).Name                        '// タブページの名称を取得
                '// 表示されているタブ名称を配列に格納する
                ReDim Preserve Ary_TabName(Int_File_Index)                                              '// 印刷対象のタブ一覧を保存
                Ary_TabName(Int_File_Index) = Str_TabPage_Name                                          '// タブページ名称を設定
                ' The tab page Name must exactly match a member of Enm_PrintTest, because
                ' Enum.Parse throws ArgumentException otherwise. The parsed value then indexes
                ' Ary_TestPageCnt. For example, if only the first frequency tab and the unbalance
                ' tab are visible with counts of 2 and 1, the loop ends with a total of 3.
                Int_AllPageCount = Int_AllPageCount + Ary_TestPageCnt([Enum].Parse(GetType(Enm_PrintTest), Str_TabPage_Name))
                ReDim Preserve Ary_DspReoprtPage_Cnt(Int_File_Index)
                Ary_DspReoprtPage_Cnt(Int_File_Index) = Ary_TestPageCnt([Enum].Parse(GetType(Enm_PrintTest), Str_TabPage_Name))
                Int_File_Index = Int_File_Index + 1

            End If
        Next Int_Page_Index
        ' The first visible tab is looked up by its Name through the string indexer of TabPages.
        If Ary_TabName.Length > 0 Then
            Dim Str_TabName As String = Ary_TabName(0)
            Tbc_Test_Detail.TabPages.Item(Str_TabName).Visible = True
        End If
        ' One page is added on top of the per-test counts, so in the example above the final total
        ' becomes 4.
        Int_AllPageCount = Int_AllPageCount + 1
        Dim Str_FileName As String = Str_ENPath & CONST_STR_DATA_FILE
        ' The data file is read before DspEnDat is called, so the header list is filled from the
        ' file just read at the same folder path.
        Call GetEnDat(Str_FileName) 'データファイル読込
        Call DspEnDat() 'リスト上部の表示
        ' Chart widths are adjusted only when the tab control is at least 780 pixels wide. Each
        ' chart becomes its panel's width minus Int_ScbWidth when that panel shows a vertical
        ' scrollbar, and minus Int_NonScbWidth otherwise. For instance, a 900-pixel panel with a
        ' 40-pixel allowance gives 860-pixel charts.
        If Tbc_Test_Detail.Width >= 780 Then
            ' VerticalScroll.Visible reflects whether the panel is currently showing its
            ' scrollbar, so the result depends on the content laid out by the loaders above.
            If Pnl_Freq_Test1.VerticalScroll.Visible Then
                Cht_Freq1_Trend.Width = Pnl_Freq_Test1.Width - Int_ScbWidth
                Cht_Freq_Test1.Width = Pnl_Freq_Test1.Width - Int_ScbWidth
            Else
                Cht_Freq1_Trend.Width = Pnl_Freq_Test1.Width - Int_NonScbWidth
                Cht_Freq_Test1.Width = Pnl_Freq_Test1.Width - Int_NonScbWidth
            End If
            If Pnl_Freq_Test2.VerticalScroll.Visible Then
                Cht_Freq2_Trend.Width = Pnl_Freq_Test2.Width - Int_ScbWidth
                Cht_Freq_Test2.Width = Pnl_Freq_Test2.Width - Int_ScbWidth
            Else
                Cht_Freq2_Trend.Width = Pnl_Freq_Test2.Width - Int_NonScbWidth
                Cht_Freq_Test2.Width = Pnl_Freq_Test2.Width - Int_NonScbWidth
            End If
            If Pnl_Volt_Test1.VerticalScroll.Visible Then
                Cht_Volt1_Trend.Width = Pnl_Volt_Test1.Width - Int_ScbWidth
                Cht_Volt_Test1_V1.Width = Pnl_Volt_Test1.Width - Int_ScbWidth
                Cht_Volt_Test1_V2.Width = Pnl_Volt_Test1.Width - Int_ScbWidth
                Cht_Volt_Test1_V3.Width = Pnl_Volt_Test1.Width - Int_ScbWidth
            Else
                Cht_Volt1_Trend.Width = Pnl_Volt_Test1.Width - Int_NonScbWidth
                Cht_Volt_Test1_V1.Width = Pnl_Volt_Test1.Width - Int_NonScbWidth
                Cht_Volt_Test1_V2.Width = Pnl_Volt_Test1.Width - Int_NonScbWidth
                Cht_Volt_Test1_V3.Width = Pnl_Volt_Test1.Width - Int_NonScbWidth
            End If
            If Pnl_Volt_Test2.VerticalScroll.Visible Then
                Cht_Volt2_Trend.Width = Pnl_Volt_Test2.Width - Int_ScbWidth
                Cht_Volt_Test2_V1.Width = Pnl_Volt_Test2.Width - Int_ScbWidth
                Cht_Volt_Test2_V2.Width = Pnl_Volt_Test2.Width - Int_ScbWidth
                Cht_Volt_Test2_V3.Width = Pnl_Volt_Test2.Width - Int_ScbWidth
            Else
                Cht_Volt2_Trend.Width = Pnl_Volt_Test2.Width - Int_NonScbWidth
                Cht_Volt_Test2_V1.Width = Pnl_Volt_Test2.Width - Int_NonScbWidth
                Cht_Volt_Test2_V2.Width = Pnl_Volt_Test2.Width - Int_NonScbWidth
                Cht_Volt_Test2_V3.Width = Pnl_Volt_Test2.Width - Int_NonScbWidth
            End If
            If Pnl_Flick_Test.VerticalScroll.Visible Then
                Cht_Flick_Trend.Width = Pnl_Flick_Test.Width - Int_ScbWidth
                Cht_Flick_Test_V1.Width = Pnl_Flick_Test.Width - Int_ScbWidth
                Cht_Flick_Test_V2.Width = Pnl_Flick_Test.Width - Int_ScbWidth
                Cht_Flick_Test_V3.Width = Pnl_Flick_Test.Width - Int_ScbWidth
            Else
                Cht_Flick_Trend.Width = Pnl_Flick_Test.Width - Int_NonScbWidth
                Cht_Flick_Test_V1.Width = Pnl_Flick_Test.Width - Int_NonScbWidth
                Cht_Flick_Test_V2.Width = Pnl_Flick_Test.Width - Int_NonScbWidth
                Cht_Flick_Test_V3.Width = Pnl_Flick_Test.Width - Int_NonScbWidth
            End If
            If Pnl_Vunb_Test.VerticalScroll.Visible Then
                Cht_Vunb_Trend.Width = Pnl_Vunb_Test.Width - Int_ScbWidth
                Cht_Vunb_Test.Width = Pnl_Vunb_Test.Width - Int_ScbWidth
            Else
                Cht_Vunb_Trend.Width = Pnl_Vunb_Test.Width - Int_NonScbWidth
                Cht_Vunb_Test.Width = Pnl_Vunb_Test.Width - Int_NonScbWidth
            End If
            If Pnl_Harm_Test1.VerticalScroll.Visible Then
                Cht_Harm1_Trend.Width = Pnl_Harm_Test1.Width - Int_ScbWidth
                Cht_Harm_Test1_V1.Width = Pnl_Harm_Test1.Width - Int_ScbWidth
                Cht_Harm_Test1_V2.Width = Pnl_Harm_Test1.Width - Int_ScbWidth
                Cht_Harm_Test1_V3.Width = Pnl_Harm_Test1.Width - Int_ScbWidth
            Else
                Cht_Harm1_Trend.Width = Pnl_Harm_Test1.Width - Int_NonScbWidth
                Cht_Harm_Test1_V1.Width = Pnl_Harm_Test1.Width - Int_NonScbWidth
                Cht_Harm_Test1_V2.Width = Pnl_Harm_Test1.Width - Int_NonScbWidth
                Cht_Harm_Test1_V3.Width = Pnl_Harm_Test1.Width - Int_NonScbWidth
            End If
            ' The second harmonics panel has no trend chart, so only its three phase charts are
            ' resized.
            If Pnl_Harm_Test2.VerticalScroll.Visible Then
                Cht_Harm_Test2_V1.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
                Cht_Harm_Test2_V2.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
                Cht_Harm_Test2_V3.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
                Cht_Harm_Test2_V1.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
                Cht_Harm_Test2_V2.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
                Cht_Harm_Test2_V3.Width = Pnl_Harm_Test2.Width - Int_ScbWidth
            Else
                Cht_Harm_Test2_V1.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
                Cht_Harm_Test2_V2.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
                Cht_Harm_Test2_V3.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
                Cht_Harm_Test2_V1.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
                Cht_Harm_Test2_V2.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
                Cht_Harm_Test2_V3.Width = Pnl_Harm_Test2.Width - Int_NonScbWidth
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every child of the flow panel is stretched to the panel's client width minus 7 pixels. The
    ''' form's layout is suspended while the widths change, and the flow panel is then laid out once
    ''' explicitly, so the controls are not reflowed after each single width change.
    ''' </summary>
    Private Sub FlowLayoutPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Flp_TestReport.Resize

        Me.SuspendLayout()
        Dim flp As FlowLayoutPanel = DirectCast(sender, FlowLayoutPanel)
        For Each crl As Control In flp.Controls
            crl.Width = flp.ClientSize.Width - 7
        Next
        flp.PerformLayout()
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Records the starting heights of Usc_EN_Freq and of its inner panels, charts and flow panel.
    ''' It also records the horizontal gap between the flow panel and the first chart, as baseline
    ''' values in the Int_Prv_ fields.
    ''' </summary>
    Private Sub Fnc_GetRepInitSize()
        Int_Prv_Pnl_Height = Usc_EN_Freq.Height
        Int_Prv_Pnl1_Height = Usc_EN_Freq.Pnl_Pnl1.Height
        Int_Prv_Pnl2_Height = Usc_EN_Freq.Pnl_Pnl2.Height
        Int_Prv_Chr1_Height = Usc_EN_Freq.Chr_Chr1.Height
        Int_Prv_Chr2_Height = Usc_EN_Freq.Chr_Chr2.Height
        Int_Prv_Flp_Height = Usc_EN_Freq.Flp_Flp.Height
        ' This is a difference of widths. If the flow panel is 700 wide and the chart is 650, the
        ' stored interval is 50.
        Int_Prv_FC_Interval = Usc_EN_Freq.Flp_Flp.Width - Usc_EN_Freq.Chr_Chr1.Width

        ' The resource string is split on commas with no trimming, so "A,B" gives two names, and
        ' an empty resource gives one empty element.
        Str_TestName = My.Resources.TestName.Split(","c)

    End Sub

    ''' <summary>
    ''' The whole form is repainted after the splitter moves, so the contents of both panes are
    ''' redrawn at their new sizes.
    ''' </summary>
    Private Sub Spl_EN50160View_SplitterMoved(ByVal sender As Object, ByVal e As SplitterEventArgs) Handles Spl_EN50160View.SplitterMoved
        Me.Refresh()
    End Sub

    Private Sub Tsb_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayAll.Click
        Dim Div_Edit As Integer
        ' The splitter distance is measured against Height, so the split is horizontal. Sixteen
        ' pixels are taken off before halving.
        Div_Edit = Spl_EN50160View.Height - 16
        ' With Option Strict Off, the Double result of "/" is converted to Integer using banker's
        ' rounding. A height of 417 gives 401 / 2 = 200.5, which becomes 200, while a height of
        ' 419 gives 201.5, which becomes 202.
        Div_Edit = Div_Edit / 2

        Me.Spl_EN50160View.SplitterDistance = Div_Edit
    End Sub

    Private Sub Tsb_DisplayGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayGraph.Click

        Dim Div_Edit As Integer
        ' Using the full height moves the splitter to the bottom, so the upper pane takes all the
        ' space. In the list handler below, a distance of 0 gives all the space to the lower pane.
        Div_Edit = Spl_EN50160View.Height

        Me.Spl_EN50160View.SplitterDistance = Div_Edit

    End Sub

    Private Sub Tsb_DisplayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayList.Click

        Me.Spl_EN50160View.SplitterDistance = 0

    End Sub

    ''' <summary>
    ''' This handles both the toolbar button and the menu item. If the parameter dialog is
    ''' cancelled, the method returns before any process starts or any data is reloaded. Otherwise
    ''' it runs AMP2en.exe from the application folder on the en.properties file in the measurement
    ''' folder, shows progress through Frm_FSENPROG.OpenProgress, and then reloads every tab with
    ''' Fnc_DataLoad.
    ''' </summary>
    Private Sub Tsb_DisplayEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayEdit.Click, Tmi_Edit_Menu_Report_Parameter.Click

        Dim _ProcMode As Boolean = False
        Dim curr_cursor As System.Windows.Forms.Cursor
        Dim Dlg As Frm_FSDLREPR
        Dim psi As System.Diagnostics.ProcessStartInfo
        Dim ret As DialogResult
        Dim exeName As String

        ' ENファイルパス
        Dim kenparam As String = MeasureData.FolderName & Path.DirectorySeparatorChar & "en.properties"

        Dlg = New Frm_FSDLREPR
        ' The dialog receives the same MeasureData object whose FolderName gives the path of the
        ' properties file.
        Dlg.MeasureData = MeasureData
        ret = Dlg.ShowDialog
        If ret = Windows.Forms.DialogResult.Cancel Then
            Return
        End If


        ' カーソルの設定
        curr_cursor = System.Windows.Forms.Cursor.Current
        ' The previous cursor is saved above so it can be restored after the reload.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        exeName = My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & "AMP2en.exe"

        psi = New System.Diagnostics.ProcessStartInfo
        psi.FileName = exeName
        ' The path is wrapped in double quotes, so a folder name containing spaces reaches the
        ' converter as a single argument.
        psi.Arguments = """" + kenparam + """"
        psi.CreateNoWindow = True
        ' UseShellExecute must be False when CreateNoWindow is used, so that the executable is
        ' started directly without a console window.
        psi.UseShellExecute = False

        Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
        Call Frm_FSENPROG.OpenProgress(Me, proc)       '進捗バー表示
        Call Fnc_DataLoad()
        System.Windows.Forms.Cursor.Current = curr_cursor
    End Sub

    ''' <summary>
    ''' The period and event labels are copied into the default instance of the print settings
    ''' dialog. If that dialog is cancelled, nothing is printed. Otherwise its header and footer
    ''' texts are stored, the A4 portrait page for PrDoc_List is set up, and the preview toolbar is
    ''' rebuilt so that its first two buttons call this form's own print and PDF handlers.
    ''' </summary>
    Private Sub Tsb_PrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintList.Click

        Dim ImgBtn As Image
        Dim PrintfPrvDlg As PrintPreviewDialog
        PrintfPrvDlg = New PrintPreviewDialog
        '// 初期値設定
        Frm_FSENPRCONF.Lbl_DataKikan_From_YMD.Text = Lbl_DataKikan_From_YMD.Text
        Frm_FSENPRCONF.Lbl_DataKikan_From_HMS.Text = Lbl_DataKikan_From_HMS.Text
        Frm_FSENPRCONF.Lbl_DataKikan_To_YMD.Text = Lbl_DataKikan_To_YMD.Text
        Frm_FSENPRCONF.Lbl_DataKikan_To_HMS.Text = Lbl_DataKikan_To_HMS.Text
        '   停電処理　イベント表示
        Frm_FSENPRCONF.Lbl_Event.Text = Lbl_Event.Text
        Frm_FSENPRCONF.Lbl_ParenS1.Text = Lbl_ParenS1.Text
        Frm_FSENPRCONF.Lbl_Event_From_YMD.Text = Lbl_Event_From_YMD.Text
        Frm_FSENPRCONF.Lbl_Event_From_HMS.Text = Lbl_Event_From_HMS.Text
        Frm_FSENPRCONF.Lbl_Hyphen2.Text = Lbl_Hyphen2.Text
        Frm_FSENPRCONF.Lbl_Event_To_YMD.Text = Lbl_Event_To_YMD.Text
        Frm_FSENPRCONF.Lbl_Event_To_HMS.Text = Lbl_Event_To_HMS.Text
        Frm_FSENPRCONF.Lbl_ParenE1.Text = Lbl_ParenE1.Text

        Dim Ret As DialogResult = Frm_FSENPRCONF.ShowDialog()
        If Ret = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' A bound of 2 gives three slots for each array: 0 for the left text, 1 for the centre
        ' text and 2 for the right text.
        ReDim Ary_Dialog_Header_Result(2)
        ReDim Ary_Dialog_Footer_Result(2)
        Ary_Dialog_Header_Result(0) = Frm_FSENPRCONF.Txt_Head_L.Text
        Ary_Dialog_Header_Result(1) = Frm_FSENPRCONF.Txt_Head_C.Text
        Ary_Dialog_Header_Result(2) = Frm_FSENPRCONF.Txt_Head_R.Text
        Ary_Dialog_Footer_Result(0) = Frm_FSENPRCONF.Txt_Foot_L.Text
        Ary_Dialog_Footer_Result(1) = Frm_FSENPRCONF.Txt_Foot_C.Text
        Ary_Dialog_Footer_Result(2) = Frm_FSENPRCONF.Txt_Foot_R.Text

        PrintfPrvDlg.Document = PrDoc_List                 'Call PrintDocumentした場合、PrDoc_Listと言うPrintDocumentオブジェクトに置き換わり
        PrDoc_List.DefaultPageSettings.Landscape = False                                        '通常はFalse（縦長）、Trueで印刷の向きを90°回転する（横長）。
        ' The Margins constructor takes left, right, top and bottom, so the sides get 50 and the
        ' top and bottom get 20 hundredths of an inch.
        PrDoc_List.DefaultPageSettings.Margins = New Printing.Margins(50, 50, 20, 20)         '上下左右のマージン。単位は(1/100)インチ。 50=約1.27cm 10～20=約0.25～0.5cm
        ' 827 by 1169 hundredths of an inch is 8.27 by 11.69 inches, which is 21.0 by 29.7 cm.
        PrDoc_List.DefaultPageSettings.PaperSize = New Printing.PaperSize("A4", 827, 1169)    '単位は(1/100)インチ。 canvasSize.Height/100/2.54*1cm

        Dim tSBtn As ToolStripButton
        Dim tsbPDFbtn As ToolStripButton
        Dim tHost As ToolStrip = Fnc_PreviewToolStrip(PrintfPrvDlg)

        '# ファイルの印刷用ボタンをコピーしてから、古いボタンを削除する。
        ImgBtn = tHost.Items(0).Image
        ' The image of the original first button is read before that button is removed, so the
        ' replacement print button keeps the same icon.
        tSBtn = New ToolStripButton
        tsbPDFbtn = New ToolStripButton
        tHost.Items.RemoveAt(0)
        ' After the first RemoveAt, index 0 holds what was the second item. If it already carries
        ' the PDF tooltip, it is removed as well, so that only the newly inserted PDF button
        ' remains.
        If tHost.Items(0).ToolTipText = My.Resources.PdfOut Then          ' PDF出力
            tHost.Items.RemoveAt(0)
        End If

        '# コピーしたプリント用ボタンを挿入する。ボタンのイメージを設定する。
        ' ボタンのイメージを設定する。
        tSBtn.Image = ImgBtn
        tSBtn.ToolTipText = My.Resources.Print                                   'テキスト設定
        ' The new print button goes to index 0 and the PDF button to index 1, so they appear in
        ' the same positions as the removed items.
        tHost.Items.Insert(0, tSBtn)

        '# PDF出力ボタンを挿入する。ボタンのイメージ、解説を設定する。
        tsbPDFbtn.Image = My.Resources.PDF_Out                                  'イメージ
        tsbPDFbtn.ToolTipText = My.Resources.PdfOut                      'テキスト設定
        tHost.Items.Insert(1, tsbPDFbtn)

        ' The new buttons call this form's handlers instead of the preview dialog's built-in
        ' printing.
        AddHandler tSBtn.Click, AddressOf Fnc_Print_List_Dlg
        AddHandler tsbPDFbtn.Click, AddressOf Fnc_PDF_Out_Dlg


        ' Page numbering in the preview control starts at 0, so the preview opens on the first
        ' page.
        PrintfPrvDlg.PrintPreviewControl.StartPage = 0

        'Call PrintDocumentした場合、PrDoc_Listと言うPrintDocumentオブジェクトに置き換わり
        PrintfPrvDlg.Document = PrDoc_List
        PrintfPrvDlg.Size = New Size(750, 550)
        Fnc_ShowPreview(PrintfPrvDlg)

    End Sub

    '/****************************************************************************/
    '/*　機能　　: 値を指定された次数で切り下げする                              */
    '/*　関数名　: Function Floor(ByVal value As Double, ByVal digit As Integer) */
    '/*　動作　　:                                                               */
    '/*　戻り値  : 切り下げた値                                                  */
    '/*　備考    :                                                               */
    '/****************************************************************************/
    Private Function Floor(ByVal value As Double, ByVal digit As Integer) As Double
        ' For a Double, Nothing compares equal to 0, so zero is returned unchanged before Log10 is
        ' called on it. A negative value makes Log10 return NaN.
        If value = Nothing Then Return value
        ' n is the decimal exponent of the leading digit. For 1234.5, Log10 is about 3.09, so n =
        ' 3. For 0.0456, Log10 is about -1.34, so n = -2.
        Dim n As Integer = Math.Floor(Math.Log10(value))
        ' den is the place value of the last kept digit, where digit is the number of significant
        ' digits kept. With 1234.5 and digit = 2, den = 10^(3+1-2) = 100, so the result is
        ' Floor(12.345) * 100 = 1200. With 0.0456, den = 0.001, so the result is about 0.045.
        Dim den As Double = Math.Pow(10, n + 1 - digit)
        value = Math.Floor(value / den) * den
        Return value
    End Function

    '/****************************************************************************/
    '/*　機能　　: 値を指定された次数で切り上げする                              */
    '/*　関数名　: Function Ceiling(ByVal value As Double, ByVal digit As Integer) */
    '/*　動作　　:                                                               */
    '/*　戻り値  : 切り上げた値                                                  */
    '/*　備考    :                                                               */
    '/****************************************************************************/
    Private Function Ceiling(ByVal value As Double, ByVal digit As Integer) As Double
        ' Zero is returned as it is for the same reason as in Floor, and Ceiling uses the same
        ' exponent and place-value steps.
        If value = Nothing Then Return value
        Dim n As Integer = Math.Floor(Math.Log10(value))
        Dim den As Double = Math.Pow(10, n + 1 - digit)
        ' With 1234.5 and digit = 2, den is 100, so Ceiling(12.345) * 100 gives 1300. A value that
        ' is already a multiple of den, such as 1200, stays 1200.
        value = Math.Ceiling(value / den) * den
        Return value
    End Function

End Class
