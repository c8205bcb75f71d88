' Holds the shared state of a form that shows a data set's EN result files, and sets up its look.
' The constructor builds the controls, paints the split panels, one chart and every test tab
' white, and places three separator lines between the info labels. Result and trend files are
' found by appending the file names below to Str_ENPath. Each section of the data file has its own
' dictionary. The print fields track tab names, page counts and the current page and row. Two
' handlers give focus to whichever of twelve panels the pointer enters or moves over.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports AmpCom
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

    Private Lbl_Judgment As System.Windows.Forms.Label = Nothing
#Region "Valiable"
    ''' <summary>
    ''' Each file path is this folder followed by one of the names below, which already start with a
    ''' separator, so the folder is expected without a trailing one.
    ''' </summary>
    Public Str_ENPath As String = String.Empty
    ''' <summary>
    ''' The data set the results belong to; set by the opener with Str_ENPath (its "en" folder).
    ''' </summary>
    Public MeasureData As Frm_FSDMMAIN.Struct_MeasureData
    ''' <summary>
    ''' Result files of AMP2en.exe, appended to Str_ENPath (the "en" folder in the data set folder).
    ''' </summary>
    Private ReadOnly Str_FilePath_Freq1 As String = System.IO.Path.DirectorySeparatorChar & "en_freq1.txt"
    ''' <summary>
    ''' ReadOnly rather than Const because Path.DirectorySeparatorChar is a shared read-only field,
    ''' not a compile-time constant, so it cannot appear in a Const expression.
    ''' </summary>
    Private ReadOnly Str_FilePath_Freq2 As String = System.IO.Path.DirectorySeparatorChar & "en_freq2.txt"
    Private ReadOnly Str_FilePath_Volt1 As String = System.IO.Path.DirectorySeparatorChar & "en_volt1.txt"
    Private ReadOnly Str_FilePath_Volt2 As String = System.IO.Path.DirectorySeparatorChar & "en_volt2.txt"
    Private ReadOnly Str_FilePath_Flicker As String = System.IO.Path.DirectorySeparatorChar & "en_flicker.txt"
    Private ReadOnly Str_FilePath_Vunb As String = System.IO.Path.DirectorySeparatorChar & "en_vunb.txt"
    Private ReadOnly Str_FilePath_Harm1 As String = System.IO.Path.DirectorySeparatorChar & "en_harm1.txt"
    Private ReadOnly Str_FilePath_Harm2 As String = System.IO.Path.DirectorySeparatorChar & "en_harm2.txt"
    Private ReadOnly Str_FilePath_Swell As String = System.IO.Path.DirectorySeparatorChar & "en_swell.txt"
    Private ReadOnly Str_FilePath_Dip As String = System.IO.Path.DirectorySeparatorChar & "en_dip.txt"
    Private ReadOnly Str_FilePath_Int As String = System.IO.Path.DirectorySeparatorChar & "en_int.txt"
    ''' <summary>
    ''' The .plt names hold trend series, read apart from the .txt result files above; their tables
    ''' take the Str_TestName_*_Trend names.
    ''' </summary>
    Private ReadOnly Str_FilePath_Freq_Trend As String = System.IO.Path.DirectorySeparatorChar & "en_freq.plt"
    Private ReadOnly Str_FilePath_Volt_Trend As String = System.IO.Path.DirectorySeparatorChar & "en_volt.plt"
    Private ReadOnly Str_FilePath_Flick_Trend As String = System.IO.Path.DirectorySeparatorChar & "en_flicker.plt"
    Private ReadOnly Str_FilePath_Vunb_Trend As String = System.IO.Path.DirectorySeparatorChar & "en_vunb.plt"
    Private ReadOnly Str_FilePath_Thdv_Trend As String = System.IO.Path.DirectorySeparatorChar & "en_thdv.plt"
    ''' <summary>
    ''' Built the same way as the names above and read only at run time, despite its CONST_ prefix.
    ''' </summary>
    Private ReadOnly CONST_STR_DATA_FILE As String = System.IO.Path.DirectorySeparatorChar & "en_data.txt"
    ''' <summary>
    ''' Trend table names and the gap mark of the trend files.
    ''' </summary>
    Private Const Str_TestName_Freq_Trend As String = "FreqTrend"
    Private Const Str_TestName_Volt_Trend As String = "VoltTrend"
    Private Const Str_TestName_Flick_Trend As String = "FlickerTrend"
    Private Const Str_TestName_VUnb_Trend As String = "VUnbTrend"
    Private Const Str_TestName_Harm_Trend As String = "HarmTrend"
    Private Const Str_TestName_Harm2 As String = "HarmTest2"
    Private Const Str_PLT_Bar As String = "-"
    Private Const Str_Res_NG As String = "NG"
    Private Const Str_Unit_Hz As String = "Hz"
    Private Const Str_Unit_Plt As String = "Plt"
    ''' <summary>
    ''' The backslash comes before the percent sign; inside a .NET custom numeric format string this
    ''' makes % a literal character instead of scaling the value by 100.
    ''' </summary>
    Private Const Str_Unit_Percent As String = "\%"
    Private Ary_Data() As String
    ''' <summary>
    ''' Tab page names, the same as the Enm_PrintTest members.
    ''' </summary>
    Private Const Str_Tab_Freq1 As String = "Tab_Freq_Test1"
    Private Const Str_Tab_Freq2 As String = "Tab_Freq_Test2"
    Private Const Str_Tab_Volt1 As String = "Tab_Volt_Test1"
    Private Const Str_Tab_Volt2 As String = "Tab_Volt_Test2"
    Private Const Str_Tab_Flick As String = "Tab_Flick_Test"
    Private Const Str_Tab_Vunb As String = "Tab_Vunb_Test"
    Private Const Str_Tab_Harm1 As String = "Tab_Harm_Test1"
    Private Const Str_Tab_Harm2 As String = "Tab_Harm_Test2"
    Private Const Str_Tab_Swell As String = "Tab_Swell_Test"
    Private Const Str_Tab_Dip As String = "Tab_Dip_Test"
    Private Const Str_Tab_Int As String = "Tab_Int_Test"
    ''' <summary>
    ''' Printed tabs, their page counts and all pages (the summary page included).
    ''' </summary>
    Private Ary_TabName() As String = New String() {}
    Private Ary_DspReoprtPage_Cnt() As Integer = New Integer() {}
    ''' <summary>
    ''' Starts at 1 so that the summary page is counted even when no test tab adds pages.
    ''' </summary>
    Private Int_AllPageCount As Integer = 1
    Private Const CONST_PRT_PAGE_MAX As Integer = 999
    Private Prv_LstPrt_Current_Pac As Integer = 1
    Private Prv_LstPrt_Row_Sta As Integer = 1
    ''' <summary>
    ''' Sizes of the summary item control as designed (Fnc_GetRepInitSize).
    ''' </summary>
    Private Int_Prv_Pnl_Height As Integer
    Private Int_Prv_Pnl1_Height As Integer
    Private Int_Prv_Pnl2_Height As Integer
    Private Int_Prv_Chr1_Height As Integer
    Private Int_Prv_Chr2_Height As Integer
    Private Int_Prv_Flp_Height As Integer
    Private Int_Prv_FC_Interval As Integer
    ''' <summary>
    ''' Section headers of a result file; the event form replaces the single [DATA] section with one
    ''' section each for V1, V2 and V3.
    ''' </summary>
    Private Ary_CategoryName() As String = New String() {"[PARAM]", "[RESULT]", "[DATA]"}
    Private Ary_CategoryName_Event() As String = New String() {"[PARAM]", "[RESULT]", "[V1]", "[V2]", "[V3]"}
    ''' <summary>
    ''' Refers to a Const declared further down, which VB allows within a class; unlike the category
    ''' names it has no brackets, so it matches a key rather than a header line.
    ''' </summary>
    Private Str_Key_Result As String = CONST_STR_SEC_RESULT
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 26 entries, indices 0 to 25.
    ''' </summary>
    Private Ary_Threshold_(25) As String
    ''' <summary>
    ''' One page count per Enm_PrintTest member, in that order, so
    ''' Ary_TestPageCnt(Enm_PrintTest.Tab_Volt_Test1) is 2; the eleven entries add up to 16 test
    ''' pages.
    ''' </summary>
    Private Ary_TestPageCnt() As Integer = New Integer() {1, 1, 2, 2, 2, 1, 2, 2, 1, 1, 1}
    Private Int_PageNo As Integer = 0
    Private Idx_TabCnt As Integer = 0
    Private Idx_PageCnt As Integer = 0
    Private Str_2pageFlg As String = ""
#Region "Panel Resource pickup"
    ''' <summary>
    ''' Field initializers run before the constructor body, so these colour strings are read from
    ''' the resources once per form; Freq1 and Freq2 use the same resources, and so do Volt1 and
    ''' Volt2.
    ''' </summary>
    Private Str_Color_Freq1 As String = My.Resources.Color_Freq
    Private Str_Color_Freq2 As String = My.Resources.Color_Freq
    Private Str_Color_Freq1_BG As String = My.Resources.Color_Freq_BG
    Private Str_Color_Freq2_BG As String = My.Resources.Color_Freq_BG
    Private Str_Color_Volt1 As String = My.Resources.Color_Volt
    Private Str_Color_Volt2 As String = My.Resources.Color_Volt
    Private Str_Color_Volt1_BG As String = My.Resources.Color_Volt_BG
    Private Str_Color_Volt2_BG As String = My.Resources.Color_Volt_BG
    Private Str_Trend_Color_Volt_V1 As String = My.Resources.Color_Volt_V1_Trend
    Private Str_Trend_Color_Volt_V2 As String = My.Resources.Color_Volt_V2_Trend
    Private Str_Trend_Color_Volt_V3 As String = My.Resources.Color_Volt_V3_Trend
    Private Str_Color_Flick As String = My.Resources.Color_Flick
    Private Str_Color_Flick_BG As String = My.Resources.Color_Flick_BG
    ''' <summary>
    ''' The flicker trend reuses the voltage V1 to V3 trend colours, so both kinds of trend draw
    ''' their phases alike.
    ''' </summary>
    Private Str_Trend_Color_Flick_V1 As String = My.Resources.Color_Volt_V1_Trend
    Private Str_Trend_Color_Flick_V2 As String = My.Resources.Color_Volt_V2_Trend
    Private Str_Trend_Color_Flick_V3 As String = My.Resources.Color_Volt_V3_Trend
    Private Str_Color_Vunb As String = My.Resources.Color_Vunb
    Private Str_Color_Vunb_BG As String = My.Resources.Color_Vunb_BG
    Private Str_Color_Harm As String = My.Resources.Color_Harm
    Private Str_Color_Harm_BG As String = My.Resources.Color_Harm_BG
    Private Str_Trend_Color_Harm_V1 As String = My.Resources.Color_Harm_V1_Trend
    Private Str_Trend_Color_Harm_V2 As String = My.Resources.Color_Harm_V2_Trend
    Private Str_Trend_Color_Harm_V3 As String = My.Resources.Color_Harm_V3_Trend
    Private Str_Grid_Color_Harm2 As String = My.Resources.Color_Harm2_Grid
    Private Str_Color_Harm2_BG As String = My.Resources.Color_Harm2_BG
#End Region

#End Region

#Region "Dictionary"
    ''' <summary>
    ''' Each key maps to an array of strings rather than to one value.
    ''' </summary>
    Private Dic_Param As New Dictionary(Of String, String())
    Private Dic_Result As New Dictionary(Of String, String())
    ''' <summary>
    ''' Holds the trend tables, one per Str_TestName_*_Trend name.
    ''' </summary>
    Private Dts_Dataset_Trend As DataSet = New DataSet
#End Region

#Region "Const objs"
    Private Int_NonScbWidth As Integer = 79
    Private Int_ScbWidth As Integer = 94
    Private Prv_LstPrt_Current_Page As Integer = 1
#End Region

    Private Const CONST_STR_SEC_RESULT As String = "RESULT"
    ''' <summary>
    ''' Sections and [INFO] keys of the EN data file (CONST_STR_DATA_FILE).
    ''' </summary>
    Private Const CONST_STR_SEC_INFO As String = "[INFO]"
    Private Const CONST_STR_SEC_FREQ1 As String = "[FREQ1]"
    Private Const CONST_STR_SEC_FREQ2 As String = "[FREQ2]"
    Private Const CONST_STR_SEC_VOLT1 As String = "[VOLT1]"
    Private Const CONST_STR_SEC_VOLT2 As String = "[VOLT2]"
    Private Const CONST_STR_SEC_FLICKER1 As String = "[FLICKER1]"
    Private Const CONST_STR_SEC_VUNB1 As String = "[VUNB1]"
    Private Const CONST_STR_SEC_HARM1 As String = "[HARM1]"
    Private Const CONST_STR_SEC_HARM2 As String = "[HARM2]"
    Private Const CONST_STR_SEC_SWELL1 As String = "[SWELL1]"
    Private Const CONST_STR_SEC_DIP1 As String = "[DIP1]"
    Private Const CONST_STR_SEC_INT1 As String = "[INT1]"
    Private Const CONST_STR_SEC_SITE As String = "SITE"
    Private Const CONST_STR_SEC_OPERATOR As String = "OPERATOR"
    Private Const CONST_STR_SEC_NOTES As String = "NOTES"
    Private Const CONST_STR_SEC_TERGET As String = "TARGET"
    Private Const CONST_STR_SEC_PERIOD_INTERVAL As String = "INTERVAL"
    Private Const CONST_STR_SEC_PERIOD_EVENT As String = "EVENT"
    Private Const CONST_STR_SEC_WITHEVENT As String = "WITHEVENT"
    Private Const CONST_STR_SEC_INP As String = "INP"
    Private Const CONST_STR_SEC_INH As String = "INH"
    Private Const CONST_STR_SEC_EVT As String = "EVT"
    Private Const CONST_STR_SEC_WIRING As String = "WIRING"
    Private Const CONST_STR_SEC_FREQ As String = "FREQ"
    Private Const CONST_STR_SEC_VOLT As String = "VOLT"
    Private Const CONST_STR_SEC_THD As String = "THD"
    Private Const CONST_STR_SEC_HIS As String = "HYSTERESIS"
    Private Const CONST_STR_SEC_SWELL As String = "SWELL"
    Private Const CONST_STR_SEC_DIP As String = "DIP"
    Private Const CONST_STR_SEC_INT As String = "INTERRUPTION"
    Private Const CONST_STR_SEC_EN As String = "EN"
    Private Const CONST_STR_SEC_JUDGMENT As String = "JUDGMENT"
    ''' <summary>
    ''' Keys of a test section of the EN data file: share within limits (or counts) per phase and
    ''' the required share.
    ''' </summary>
    Private Const CONST_STR_SEC_VALUE As String = "VALUE"
    Private Const CONST_STR_SEC_REQUEST As String = "REQUEST"
    Private Const CONST_STR_SEC_COUNT As String = "COUNT"
    Private Const CONST_STR_SEC_TIME As String = "TIME"
    Public Str_Glb_EnDatFolder As String = String.Empty
    ''' <summary>
    ''' One dictionary per bracketed section above, in the same order: twelve sections and twelve
    ''' dictionaries, from [INFO] through [INT1], each mapping a key to its values.
    ''' </summary>
    Private Dic_Prv_Info As New Dictionary(Of String, String())
    Private Dic_Prv_Freq1 As New Dictionary(Of String, String())
    Private Dic_Prv_Freq2 As New Dictionary(Of String, String())
    Private Dic_Prv_Volt1 As New Dictionary(Of String, String())
    Private Dic_Prv_Volt2 As New Dictionary(Of String, String())
    Private Dic_Prv_Flicker1 As New Dictionary(Of String, String())
    Private Dic_Prv_Vunb1 As New Dictionary(Of String, String())
    Private Dic_Prv_Harm1 As New Dictionary(Of String, String())
    Private Dic_Prv_Harm2 As New Dictionary(Of String, String())
    Private Dic_Prv_Swell1 As New Dictionary(Of String, String())
    Private Dic_Prv_Dip1 As New Dictionary(Of String, String())
    Private Dic_Prv_Int1 As New Dictionary(Of String, String())

    ''' <summary>
    ''' InitializeComponent must run first, because every control touched below is created there.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Me.StartPosition = FormStartPosition.CenterScreen
        Spl_EN50160View.Panel1.BackColor = Color.White
        Spl_EN50160View.Panel2.BackColor = Color.White
        Usc_EN_Freq.Chr_Chr1.BackColor = Color.White
        Tab_Freq_Test1.BackColor = Color.White
        Tab_Freq_Test1.TabBackColor = Color.White
        Tab_Freq_Test2.BackColor = Color.White
        Tab_Freq_Test2.TabBackColor = Color.White
        Tab_Volt_Test1.BackColor = Color.White
        Tab_Volt_Test1.TabBackColor = Color.White
        Tab_Volt_Test2.BackColor = Color.White
        Tab_Volt_Test2.TabBackColor = Color.White
        Tab_Vunb_Test.BackColor = Color.White
        Tab_Vunb_Test.TabBackColor = Color.White
        Tab_Flick_Test.BackColor = Color.White
        Tab_Flick_Test.TabBackColor = Color.White
        Tab_Harm_Test1.BackColor = Color.White
        Tab_Harm_Test1.TabBackColor = Color.White
        Tab_Harm_Test2.BackColor = Color.White
        Tab_Harm_Test2.TabBackColor = Color.White
        Tab_Swell_Test.BackColor = Color.White
        Tab_Swell_Test.TabBackColor = Color.White
        Tab_Dip_Test.BackColor = Color.White
        Tab_Dip_Test.TabBackColor = Color.White
        Tab_Int_Test.BackColor = Color.White
        Tab_Int_Test.TabBackColor = Color.White

        ' Places the line halfway between the bottom of Lbl_Notes and the top of Lbl_Instrument;
        ' for example, Y 100 with height 20 and a next label at 140 gives (120 + 140) / 2 = 130,
        ' and CInt rounds a half to the even neighbour, so 130.5 becomes 130.
        Lin_Info2.Y1 = CInt((Lbl_Notes.Bounds.Y + Lbl_Notes.Bounds.Height + Lbl_Instrument.Bounds.Y) / 2)
        Lin_Info2.Y2 = Lin_Info2.Y1
        Lin_Info3.Y1 = CInt((Lbl_DataFile.Bounds.Y + Lbl_DataFile.Bounds.Height + Lbl_Connecting.Bounds.Y) / 2)
        Lin_Info3.Y2 = Lin_Info3.Y1
        ' Lin_Info4 sits below Lbn_En by half the gap that separates Lbl_DataFile from
        ' Lbl_Connecting; with a data label from 200 to 220, a connecting label at 240 and an
        ' Lbn_En bottom of 300, the gap is 20 and the line lands at 310.
        Lin_Info4.Y1 = Lbn_En.Bounds.Y + Lbn_En.Bounds.Height + CInt((Lbl_Connecting.Bounds.Y - (Lbl_DataFile.Bounds.Y + Lbl_DataFile.Bounds.Height)) / 2)
        Lin_Info4.Y2 = Lin_Info4.Y1

    End Sub

    ''' <summary>
    ''' Gives the input focus to the panel under the pointer, so keyboard and wheel input goes to
    ''' that panel; the check avoids calling Focus again while the panel already has it.
    ''' </summary>
    Private Sub Panel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pnl_Info.MouseMove, Pnl_Freq_Test1.MouseMove, Pnl_Freq_Test2.MouseMove, Pnl_Volt_Test1.MouseMove, Pnl_Volt_Test2.MouseMove, Pnl_Flick_Test.MouseMove, Pnl_Vunb_Test.MouseMove, Pnl_Harm_Test1.MouseMove, Pnl_Harm_Test2.MouseMove, Pnl_Swell_Test.MouseMove, Pnl_Dip_Test.MouseMove, Pnl_Int_Test.MouseMove

        Dim Pnl_CurControl As Panel = DirectCast(sender, Panel)
        If Pnl_CurControl.Focused = False Then
            Pnl_CurControl.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Handles the same twelve panels as Panel_MouseMove, so focus changes as soon as the pointer
    ''' crosses into a panel, not only once it moves inside it.
    ''' </summary>
    Private Sub Panel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pnl_Info.MouseEnter, Pnl_Freq_Test1.MouseEnter, Pnl_Freq_Test2.MouseEnter, Pnl_Volt_Test1.MouseEnter, Pnl_Volt_Test2.MouseEnter, Pnl_Flick_Test.MouseEnter, Pnl_Vunb_Test.MouseEnter, Pnl_Harm_Test1.MouseEnter, Pnl_Harm_Test2.MouseEnter, Pnl_Swell_Test.MouseEnter, Pnl_Dip_Test.MouseEnter, Pnl_Int_Test.MouseEnter

        Dim Pnl_CurControl As Panel = DirectCast(sender, Panel)
        If Pnl_CurControl.Focused = False Then
            Pnl_CurControl.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Values 0 to 10 follow the same order as the Str_Tab_* names and Ary_TestPageCnt, and each
    ''' member name equals a tab control name, so a member's text can be matched against a tab.
    ''' </summary>
    Private Enum Enm_PrintTest
        Tab_Freq_Test1
        Tab_Freq_Test2
        Tab_Volt_Test1
        Tab_Volt_Test2
        Tab_Flick_Test
        Tab_Vunb_Test
        Tab_Harm_Test1
        Tab_Harm_Test2
        Tab_Swell_Test
        Tab_Dip_Test
        Tab_Int_Test
    End Enum

    ''' <summary>
    ''' Eight test kinds; frequency, voltage and harmonics each cover two tabs of Enm_PrintTest.
    ''' </summary>
    Private Enum Enm_TestName
        FreqTest
        VoltTest
        FlickerTest
        VunbTest
        HarmTest
        SwellTest
        DipTest
        IntTest
    End Enum

    ''' <summary>
    ''' Carries one chart together with the names of its area and series and the points to draw;
    ''' Int_PointCnt is held apart from the length of Dbl_Points, and Bol_YttlON switches the Y axis
    ''' title.
    ''' </summary>
    Private Structure Sct_ChrInf
        Public Obj_Chart As System.Windows.Forms.DataVisualization.Charting.Chart
        Public Str_ChartAreas As String
        Public Dbl_Request As Double  'Interval
        Public Str_Series As String
        Public Dbl_Points() As Double
        Public Int_PointCnt As Integer
        Public Str_Xttls() As String
        Public Bol_YttlON As Boolean
    End Structure

    ''' <summary>
    ''' One printed summary item with up to two rows; each row has its own visibility, judgment,
    ''' value, page text, chart, picture and judgment label, and Bol_Visible hides the whole item.
    ''' </summary>
    Private Structure Sct_PrtCtrlTyp1
        Public Bol_Visible As Boolean   '１測定項目 表示有無
        Public Str_No As String         '測定項目番号
        Public Str_Ttl As String        '測定項目見出し
        Public Bol_Visible1 As Boolean  '1グラフ 表示有無
        Public Str_Hantei1 As String    '1グラフ 判定
        Public Str_Value1 As String     '1グラフ 測定値
        Public Bol_PageVisible1 As Boolean
        Public Str_Page1 As String      '1グラフ 頁
        Public Chr_Chr1 As System.Windows.Forms.DataVisualization.Charting.Chart  '1グラフ
        Public Pic_Pic1 As PictureBox

        Public Bol_Visible2 As Boolean  '2行目 表示有無
        Public Str_Hantei2 As String    '2行目 判定
        Public Str_Value2 As String     '2行目 測定値
        Public Bol_PageVisible2 As Boolean
        Public Str_Page2 As String      '2行目 頁
        Public Chr_Chr2 As System.Windows.Forms.DataVisualization.Charting.Chart  '2行目
        Public Pic_Pic2 As PictureBox

        Public Lbl_Judgment1 As Label
        Public Lbl_Judgment2 As Label
    End Structure

    ''' <summary>
    ''' One printed summary item with a shared set of column titles and three data rows, each
    ''' holding a count, a value with its unit and a Kikan value with its unit, followed by a page
    ''' text and a judgment label.
    ''' </summary>
    Private Structure Sct_PrtCtrlTyp2
        Public Bol_Visible As Boolean
        Public Str_No As String
        Public Str_Ttl As String
        Public Str_CountTtl As String
        Public Str_ValueTtl As String
        Public Str_KikanTtl As String

        Public Str_DataTtl1 As String
        Public Str_Count1 As String
        Public Str_Value1 As String
        Public Str_ValueUnit1 As String
        Public Str_Kikan1 As String
        Public Str_KikanUnit1 As String

        Public Str_DataTtl2 As String
        Public Str_Count2 As String
        Public Str_Value2 As String
        Public Str_ValueUnit2 As String
        Public Str_Kikan2 As String
        Public Str_KikanUnit2 As String

        Public Str_DataTtl3 As String
        Public Str_Count3 As String
        Public Str_Value3 As String
        Public Str_ValueUnit3 As String
        Public Str_Kikan3 As String
        Public Str_KikanUnit3 As String

        Public Str_Page As String
        Public Lbl_Judgment As System.Windows.Forms.Label
    End Structure

    ''' <summary>
    ''' Printing measures, the height of an item as a Single and the font for body text.
    ''' </summary>
    Private Structure Sct_PrtInf
        Public Sng_Item_Height As Single
        Public PrtFont_Body As Font
    End Structure

End Class
