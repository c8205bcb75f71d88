' Sets up the print configuration dialog for one measurement data file. On load it fills the combo
' boxes, time pickers, numeric fields and header/footer text boxes from print.ini defaults, and
' shows a picture instead of text at any position that has a logo image configured. It also builds
' a column-only table of the file's output item names, and counts the power items enabled for the
' file's wiring. For a file with no recorded wiring, that count uses the two wirings supplied
' through SumWiring1 and SumWiring2. Callers must set DataFileName first and the Sum* properties
' after it, all before the form loads, because setting the file name clears the Sum* values. A
' user close hides the form rather than disposing it.
Option Strict On

Imports CyteVik.Mod_MCALKEWC
Imports CyteVik.Mod_MCALUTIL

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_PayMoney_Night As System.Windows.Forms.Label
    Friend WithEvents Lbl_PayMoney_Day As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PrDoc_Report As System.Drawing.Printing.PrintDocument
    Friend WithEvents PpDia_ReportList As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrDoc_List As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrDia_ReportList As System.Windows.Forms.PrintDialog
    Friend WithEvents Chk_Oil As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Co2 As System.Windows.Forms.CheckBox
    Friend WithEvents Num_Discharge As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Sts_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents Sts_Prg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Sts_Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tls_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsb_CheckAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_UncheckAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DefCheckAll As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each head and foot position has a picture box and a text box, and Load makes exactly one of
    ''' the pair visible: the picture when a logo is configured for that position, otherwise the
    ''' text.
    ''' </summary>
    Friend WithEvents Pic_FootImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_L As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_L As System.Windows.Forms.PictureBox

    'データファイル名
    Private Prv_DataFileName As String
    '合算時の結線・クランプ (DataFileName設定でクリア)
    Private Prv_SumWiring1 As String
    Private Prv_SumClamp1 As String
    Private Prv_SumWiring2 As String
    Private Prv_SumClamp2 As String
    '印刷設定ファイル(print.ini)
    Private Prv_PrintIni As New Cls_CSALPRTI
    'グラフデータ(出力データ項目名称の列)
    Private Prv_GraphData As DataTable
    '出力対象の数
    Private Prv_Cnt_OutputItem As Integer
    '帳票印刷制御 (True: 次の印刷ページでFnc_CalcReportを実行)
    Private Prv_ReportInit As Boolean

    '帳票の出力値 (Fnc_CalcReportで文字列として設定)
    Private Prv_WP, Prv_WQ, Prv_WS As String
    Private Prv_WP_Weekday_avg, Prv_WQ_Weekday_avg, Prv_WS_Weekday_avg As String
    Private Prv_WP_Weekend_avg, Prv_WQ_Weekend_avg, Prv_WS_Weekend_avg As String
    Private Prv_WP_Month_avg, Prv_WQ_Month_avg, Prv_WS_Month_avg As String
    Private Prv_WP_Night, Prv_WQ_Night, Prv_WS_Night As String
    Private Prv_WP_D_Mon, Prv_WQ_D_Mon, Prv_WS_D_Mon, Prv_WP_N_Mon, Prv_WQ_N_Mon, Prv_WS_N_Mon As String
    Private Prv_WP_D_Tue, Prv_WQ_D_Tue, Prv_WS_D_Tue, Prv_WP_N_Tue, Prv_WQ_N_Tue, Prv_WS_N_Tue As String
    Private Prv_WP_D_Wed, Prv_WQ_D_Wed, Prv_WS_D_Wed, Prv_WP_N_Wed, Prv_WQ_N_Wed, Prv_WS_N_Wed As String
    Private Prv_WP_D_Thu, Prv_WQ_D_Thu, Prv_WS_D_Thu, Prv_WP_N_Thu, Prv_WQ_N_Thu, Prv_WS_N_Thu As String
    Private Prv_WP_D_Fri, Prv_WQ_D_Fri, Prv_WS_D_Fri, Prv_WP_N_Fri, Prv_WQ_N_Fri, Prv_WS_N_Fri As String
    Private Prv_WP_D_Sat, Prv_WQ_D_Sat, Prv_WS_D_Sat, Prv_WP_N_Sat, Prv_WQ_N_Sat, Prv_WS_N_Sat As String
    Private Prv_WP_D_Sun, Prv_WQ_D_Sun, Prv_WS_D_Sun, Prv_WP_N_Sun, Prv_WQ_N_Sun, Prv_WS_N_Sun As String
    Private Prv_OIL_Weekday_D, Prv_OIL_Weekday_N, Prv_OIL_Weekend_D, Prv_OIL_Weekend_N, Prv_OIL_GOKEI As String
    Private Prv_CO2_Weekday_D, Prv_CO2_Weekday_N, Prv_CO2_Weekend_D, Prv_CO2_Weekend_N, Prv_CO2_GOKEI As String
    Private Prv_WP_Weekday_D, Prv_WP_Weekday_N, Prv_WP_Weekend_D, Prv_WP_Weekend_N, Prv_WP_GOKEI As String
    Private Prv_Kin_Weekday_D, Prv_Kin_Weekday_N, Prv_Kin_Weekend_D, Prv_Kin_Weekend_N, Prv_Kin_GOKEI As String
    Private Prv_P_max, Prv_P_min, Prv_P_avg, Prv_Q_max, Prv_Q_min, Prv_Q_avg As String
    Private Prv_S_max, Prv_S_min, Prv_S_avg, Prv_PF_max, Prv_PF_min, Prv_PF_avg As String
    Private Prv_V1_max, Prv_V1_min, Prv_V1_avg, Prv_V2_max, Prv_V2_min, Prv_V2_avg, Prv_V3_max, Prv_V3_min, Prv_V3_avg As String
    Private Prv_A1_max, Prv_A1_min, Prv_A1_avg, Prv_A2_max, Prv_A2_min, Prv_A2_avg As String
    Private Prv_A3_max, Prv_A3_min, Prv_A3_avg, Prv_A4_max, Prv_A4_min, Prv_A4_avg As String
    Private Prv_P1_max, Prv_P1_min, Prv_P1_avg, Prv_P2_max, Prv_P2_min, Prv_P2_avg As String
    Private Prv_P3_max, Prv_P3_min, Prv_P3_avg, Prv_P4_max, Prv_P4_min, Prv_P4_avg As String
    Private Prv_Q1_max, Prv_Q1_min, Prv_Q1_avg, Prv_Q2_max, Prv_Q2_min, Prv_Q2_avg As String
    Private Prv_Q3_max, Prv_Q3_min, Prv_Q3_avg, Prv_Q4_max, Prv_Q4_min, Prv_Q4_avg As String
    Private Prv_S1_max, Prv_S1_min, Prv_S1_avg, Prv_S2_max, Prv_S2_min, Prv_S2_avg As String
    Private Prv_S3_max, Prv_S3_min, Prv_S3_avg, Prv_S4_max, Prv_S4_min, Prv_S4_avg As String
    Private Prv_PF1_max, Prv_PF1_min, Prv_PF1_avg, Prv_PF2_max, Prv_PF2_min, Prv_PF2_avg As String
    Private Prv_PF3_max, Prv_PF3_min, Prv_PF3_avg, Prv_PF4_max, Prv_PF4_min, Prv_PF4_avg As String

    '最大値の初期値 (範囲内に値がないことを示す)
    Private Const CONST_DEF_MAX As Double = -9999999999.0
    '一覧印刷の最大ページ数
    Private Const CONST_PRT_PAGE_MAX As Integer = 9999

#Region "プロパティ"
    '****************************************************************************
    '　機能　: データファイル名設定を設定する
    '****************************************************************************
    Private Shared Prv_SvDlgFilterIndex As Integer = 3
    ''' <summary>
    ''' Setting this property resets all four summed wiring and clamp values and retitles the
    ''' window, so DataFileName must be assigned before SumWiring1/2 and SumClamp1/2 or those values
    ''' are lost. Load reads it once, when the form is first shown; because a user close only hides
    ''' the form, a later change does not reload the file into this instance.
    ''' </summary>
    Public Property DataFileName() As String
        Get
            Return Prv_DataFileName
        End Get
        Set(ByVal Arg_Val As String)
            Prv_DataFileName = Arg_Val
            Prv_SumWiring1 = ""
            Prv_SumClamp1 = ""
            Prv_SumWiring2 = ""
            Prv_SumClamp2 = ""
            ' The title is the form's resource caption, then the file-mode resource text, then the
            ' file name, with no separators added between them.
            Me.Text = My.Resources.Frm_FSPRCONF & My.Resources.RunModeFile & Prv_DataFileName
        End Set
    End Property

    ''' <summary>
    ''' Load reads this only when the data file header's WIRING(0) is CONST_VAL_NULL; it then
    ''' selects the owner's wiring dictionary for the first side of the sum, and SumWiring2 selects
    ''' the second.
    ''' </summary>
    Public Property SumWiring1 As String
        Get
            Return Prv_SumWiring1
        End Get
        Set(Value As String)
            Prv_SumWiring1 = Value
        End Set
    End Property

    Public Property SumClamp1 As String
        Get
            Return Prv_SumClamp1
        End Get
        Set(Value As String)
            Prv_SumClamp1 = Value
        End Set
    End Property

    Public Property SumWiring2 As String
        Get
            Return Prv_SumWiring2
        End Get
        Set(Value As String)
            Prv_SumWiring2 = Value
        End Set
    End Property

    Public Property SumClamp2 As String
        Get
            Return Prv_SumClamp2
        End Get
        Set(Value As String)
            Prv_SumClamp2 = Value
        End Set
    End Property
#End Region


    Private Sub Frm_FSPRCONF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' From here on, any runtime error resumes at the next statement of this handler, including
        ' one thrown inside a helper it calls. A bad ini entry therefore leaves that control as
        ' the designer made it, and the rest of the setup still runs.
        On Error Resume Next

        '---------------------------------'
        '-- プログレスバーのニュー処理 --'
        '---------------------------------'
        Prv_ProgBar = New Cls_ToolStripProgressBar(Sts_Prg)

        '-- iniファイル読込み --'
        Prv_PrintIni.Load()

        '-- データファイル読込み --'
        Prv_DataFile.FileName = Prv_DataFileName

        '-- 出力データ項目名称取得 --'
        Dim ColNames() As String = Com6315.GetGraphDataNames(Prv_DataFile.FileName)
        ' When the file yields Nothing or an empty array of names, the fixed default name list is
        ' used, so the table still gets columns.
        If ColNames Is Nothing OrElse ColNames.Length = 0 Then
            ColNames = Com6315.GraphDataName
        End If

        '-- データファイル設定 --'
        Prv_GraphData = New DataTable("GRAPH_DATA")
        ' Null or empty names are skipped because DataColumnCollection.Add would give such columns
        ' automatic names like Column1. Only columns are created here; no rows are added.
        For Each Colname As String In ColNames
            If Not String.IsNullOrEmpty(Colname) Then
                Prv_GraphData.Columns.Add(Colname)
            End If
        Next Colname

        '-- コンボボックス設定 --'
        Fnc_InitParaCombo(Cmb_WeekEnd_Sta, "WeekDay", "Def_WeekEndDaySta")  '週末(開始)
        ' The second argument names the ini section whose values become the list items; the third
        ' names the key in the Default section whose value is preselected.
        Fnc_InitParaCombo(Cmb_WeekEnd_End, "WeekDay", "Def_WeekEndDayEnd")  '週末(終了)
        ' The ini stores only a clock time, for example 22:00, which is joined with today's date
        ' and ":00" seconds to give today at 22:00:00. A value CDate cannot parse throws, and
        ' Resume Next then leaves the picker at its previous value.
        Dtp_NightTime_Sta.Value = CDate(Now.ToString("yyyy/MM/dd") & " " & Prv_PrintIni.GetVal("Default", "Def_NightTimeSta", "") & ":00")    '夜間時間帯(開始)
        Dtp_NightTime_End.Value = CDate(Now.ToString("yyyy/MM/dd") & " " & Prv_PrintIni.GetVal("Default", "Def_NightTimeEnd", "") & ":00")    '夜間時間帯(終了)
        Fnc_InitParaCombo(Cmb_EleUnit, "EleUnit", "Def_EleUnit")            '電力単位
        Fnc_InitParaCombo(Cmb_PayMoney, "PayMoney", "Def_PayMoney")         '支払金額

        '-- ヌニュメリックアップダウン --'
        Fnc_InitParaNumeric(Num_PriceDWD, "Default", "Def_PriceDayWeekDay")     '昼間電力量料金 (平日)
        ' Each price field reads its own key from the Default section; a value that does not parse
        ' sets the field to its Minimum.
        Fnc_InitParaNumeric(Num_PriceDWE, "Default", "Def_PriceDayWeekEnd")     '昼間電力量料金 (休日)
        Fnc_InitParaNumeric(Num_PriceNWD, "Default", "Def_PriceNightWeekDay")   '夜間電力量料金 (平日)
        Fnc_InitParaNumeric(Num_PriceNWE, "Default", "Def_PriceNightWeekEnd")   '夜間電力量料金 (休日)

        '----------'
        '-- ﾛｺﾞ --'
        '----------'

        '-- ﾛｺﾞ分割 --'
        Dim Logo_L() As String = New String() {}
        Dim Logo_C() As String = New String() {}
        Dim Logo_R() As String = New String() {}
        Dim Foot_L() As String = New String() {}
        Dim Foot_C() As String = New String() {}
        Dim Foot_R() As String = New String() {}

        ' DicLogoImage holds one string array per position, keyed "0" to "5" in the order head
        ' left, centre, right, then foot left, centre, right. Element 1 of each array decides text
        ' or picture. When the dictionary is empty, all six arrays stay empty and every position
        ' falls back to its ini text.
        If Com6315.Env.DicLogoImage.Count > 0 Then
            ' Case Else is reached only for i = 5, the right footer.
            For i As Integer = 0 To 5
                Select Case i
                    Case 0 : Logo_L = Com6315.Env.DicLogoImage(i.ToString)
                    Case 1 : Logo_C = Com6315.Env.DicLogoImage(i.ToString)
                    Case 2 : Logo_R = Com6315.Env.DicLogoImage(i.ToString)
                    Case 3 : Foot_L = Com6315.Env.DicLogoImage(i.ToString)
                    Case 4 : Foot_C = Com6315.Env.DicLogoImage(i.ToString)
                    Case Else : Foot_R = Com6315.Env.DicLogoImage(i.ToString)
                End Select
            Next
        End If

        '-- 見出し --'
        If Logo_L.Length <= 0 OrElse String.IsNullOrEmpty(Logo_L(1)) Then
            Fnc_InitParaText(Txt_Head_L, "Default", "Def_HeadLeft")               '見出し(左)
            Pic_HeadImg_L.Image = Nothing
            Txt_Head_L.Visible = True
            Pic_HeadImg_L.Visible = False
        Else
            Txt_Head_L.Text = String.Empty
            ' The second argument is the position index 0 to 5, the same as the DicLogoImage key
            ' the array came from. The text box is emptied so that no header text remains
            ' alongside the image.
            Com6315.Fnc_SetLogoImage(Logo_L(1), 0, Pic_HeadImg_L) '見出し(左)

            Txt_Head_L.Visible = False
            Pic_HeadImg_L.Visible = True
        End If

        If Logo_C.Length <= 0 OrElse String.IsNullOrEmpty(Logo_C(1)) Then
            Fnc_InitParaText(Txt_Head_C, "Default", "Def_HeadCenter")           '見出し(中)
            Pic_HeadImg_C.Image = Nothing
            Txt_Head_C.Visible = True
            Pic_HeadImg_C.Visible = False
        Else
            Txt_Head_C.Text = String.Empty
            Com6315.Fnc_SetLogoImage(Logo_C(1), 1, Pic_HeadImg_C) '見出し(中)

            Txt_Head_C.Visible = False
            Pic_HeadImg_C.Visible = True
        End If

        If Logo_R.Length <= 0 OrElse String.IsNullOrEmpty(Logo_R(1)) Then
            Fnc_InitParaText(Txt_Head_R, "Default", "Def_HeadRight")            '見出し(右)
            Pic_HeadImg_R.Image = Nothing
            Txt_Head_R.Visible = True
            Pic_HeadImg_R.Visible = False
        Else
            Txt_Head_R.Text = String.Empty
            Com6315.Fnc_SetLogoImage(Logo_R(1), 2, Pic_HeadImg_R) '見出し(右)
            Txt_Head_R.Visible = False
            Pic_HeadImg_R.Visible = True
        End If

        '-- 脚注 --'
        If Foot_L.Length <= 0 OrElse String.IsNullOrEmpty(Foot_L(1)) Then
            ' Footers follow the same text-or-picture rule as the headers, using picture indices 3
            ' to 5.
            Fnc_InitParaText(Txt_Foot_L, "Default", "Def_FootLeft")             '脚注(左)
            Pic_FootImg_L.Image = Nothing
            Txt_Foot_L.Visible = True
            Pic_FootImg_L.Visible = False
        Else
            Txt_Foot_L.Text = String.Empty
            Com6315.Fnc_SetLogoImage(Foot_L(1), 3, Pic_FootImg_L) '脚注(左)
            Txt_Foot_L.Visible = False
            Pic_FootImg_L.Visible = True
        End If

        If Foot_C.Length <= 0 OrElse String.IsNullOrEmpty(Foot_C(1)) Then
            Fnc_InitParaText(Txt_Foot_C, "Default", "Def_FootCenter")          '脚注(中)
            Pic_FootImg_C.Image = Nothing
            Txt_Foot_C.Visible = True
            Pic_FootImg_C.Visible = False
        Else
            Txt_Foot_C.Text = String.Empty
            Com6315.Fnc_SetLogoImage(Foot_C(1), 4, Pic_FootImg_C) '脚注(中)
            Txt_Foot_C.Visible = False
            Pic_FootImg_C.Visible = True
        End If

        If Foot_R.Length <= 0 OrElse String.IsNullOrEmpty(Foot_R(1)) Then
            Fnc_InitParaText(Txt_Foot_R, "Default", "Def_FootRight")            '脚注(右)
            Pic_FootImg_R.Image = Nothing
            Txt_Foot_R.Visible = True
            Pic_FootImg_R.Visible = False
        Else
            Txt_Foot_R.Text = String.Empty
            Com6315.Fnc_SetLogoImage(Foot_R(1), 5, Pic_FootImg_R) '脚注(右)
            Txt_Foot_R.Visible = False
            Pic_FootImg_R.Visible = True
        End If

        '-- ヌニュメリックアップダウン --'
        Fnc_InitParaNumeric(Num_Discharge, "Default", "Def_Discharge")          '放電特性係数

        '--------------------------'
        '-- 出力データ情報の設定 --'
        '--------------------------'
        '-- 出力対象の数 --'
        Prv_Cnt_OutputItem = 0
        ' Both dictionaries map item keys to "True"/"False" flags from the owner's wiring
        ' settings. A file whose WIRING(0) is CONST_VAL_NULL uses the two wirings set through
        ' SumWiring1 and SumWiring2. Any other file points both variables at the dictionary for
        ' its own wiring.
        Dim DicChk As Dictionary(Of String, String)
        Dim DicUcp As Dictionary(Of String, String)
        If Prv_DataFile.MeasureData.HeadInfo.WIRING(0) = CONST_VAL_NULL Then
            ' The owner must be an Mdi_FSVWMAIN and must be set before the form loads, since
            ' DirectCast is used on it here.
            DicChk = DirectCast(Me.Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring1)
            DicUcp = DirectCast(Me.Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring2)
        Else
            DicChk = DirectCast(Me.Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))
            DicUcp = DirectCast(Me.Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))

        End If


        ' 2014/03/26 電力量計算対応 合計にチェックが入っていない場合は対象外とする 
        Dim ResGrapCodeInfoN As Integer
        Dim GrapCodeInfoN() As String = New String() {}

        ' The return value is the number of records, and GrapCodeInfoN is filled with them, one
        ' comma-separated record per candidate output item. A count of zero skips the loop and
        ' leaves Prv_Cnt_OutputItem at 0.
        ResGrapCodeInfoN = Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", GrapCodeInfoN)
        Dim Element() As String = New String() {}

        If 0 < ResGrapCodeInfoN Then
            For i As Integer = 0 To ResGrapCodeInfoN - 1
                Element = Split(GrapCodeInfoN(i), ",")
                Dim ChkDat1, ChkDat2, ChkDat3, ChkDat4, ChkDat5, ChkDat6 As Boolean
                Dim ChkResult As Boolean
                ' Records with fewer than four fields are never counted. Fields 0, 2 and 3 are the
                ' keys tested; field 1 is not used here.
                If 3 < Element.Count Then
                    '結線が単相2線でない場合
                    If Prv_DataFile.MeasureData.HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                        ' For the two-wiring case, each key passes if either wiring enables it,
                        ' and all three keys must pass. For example, record "A,x,C,D" with C on
                        ' only in wiring 1, D on only in wiring 2 and A on in wiring 1 gives (T Or
                        ' F) And (F Or T) And (T Or F) = True. A key absent from a dictionary
                        ' counts as "False".
                        ChkDat1 = CBool(DicValue(DicChk, Element(2), "False"))
                        ChkDat2 = CBool(DicValue(DicUcp, Element(2), "False"))
                        ChkDat3 = CBool(DicValue(DicChk, Element(3), "False"))
                        ChkDat4 = CBool(DicValue(DicUcp, Element(3), "False"))
                        ChkDat5 = CBool(DicValue(DicChk, Element(0), "False"))
                        ChkDat6 = CBool(DicValue(DicUcp, Element(0), "False"))
                        ' 3 項目の論理和を取る 
                        ChkResult = (ChkDat1 Or ChkDat2) And (ChkDat3 Or ChkDat4) And (ChkDat5 Or ChkDat6)

                        ' An item that passes is still dropped when field 0 has no entry in the
                        ' summed graph colour table, where the fallback "------" means not found.
                        If True = ChkResult Then
                            '複数項目に対応
                            Dim ItemResultChanel As String
                            ItemResultChanel = Element(0)
                            Dim GraphColor As String
                            GraphColor = DicValue(Com6315.Env.DicGraphColorSum, ItemResultChanel, "------")
                            If GraphColor = "------" Then
                                ChkResult = False
                            End If
                        End If

                    Else
                        '一項目の場合
                        ChkDat1 = CBool(DicValue(DicChk, Element(3), "False"))
                        ' With a single wiring, all three keys must be enabled in that one
                        ' dictionary; there is no second dictionary to fall back on.
                        ChkDat2 = CBool(DicValue(DicChk, Element(2), "False"))
                        ChkDat3 = CBool(DicValue(DicChk, Element(0), "False"))
                        '３項目の論理積を取る 
                        ChkResult = ChkDat1 And ChkDat2 And ChkDat3
                    End If
                Else
                    ChkResult = False
                End If

                ' The counter was reset to zero before the loop, so afterwards it holds the number
                ' of passing records for this file, recomputed on each load. The check boxes are
                ' then set to their Default state.
                If True = ChkResult Then
                    Prv_Cnt_OutputItem = Prv_Cnt_OutputItem + 1
                End If
            Next i
        End If

        '-- チェックボックス初期化 (デフォルトの状態で表示) --'
        Fnc_SetAllCheck("Default")

    End Sub

    '****************************************************************************
    '　機能　: コンボボックス初期化するメソッド
    '　機能説明: 設定内容に従い、コンボボックスの初期化をおこなう
    '****************************************************************************
    Private Sub Fnc_InitParaCombo(ByRef Arg_Ctrl As ComboBox, _
                                  ByVal Arg_Sec As String, _
                                  ByVal Arg_Key As String)
        ' All values of section Arg_Sec become the list items in their stored order. The
        ' preselected item is found by matching the value of Arg_Key in the Default section, which
        ' is read whatever Arg_Sec is. When the section yields no items, SelectedIndex is not
        ' touched.
        Dim PrintIniGet() As String = New String() {}
        Dim PrintIniNum As Integer
        Dim PrintIniGetVal As String
        '--<< フォーム初期化 >>--'
        PrintIniNum = Prv_PrintIni.GetKeyValueArray(Arg_Sec, PrintIniGet)
        Call Cytevik.Mod_MCALKEWC.ArrayToCombobox(Arg_Ctrl, PrintIniGet)
        If Arg_Ctrl.Items.Count > 0 Then
            PrintIniGetVal = Prv_PrintIni.GetVal("Default", Arg_Key, "")
            Arg_Ctrl.SelectedIndex = IndexOfCombobox(Arg_Ctrl, PrintIniGetVal)
        End If
    End Sub

    ''' <summary>
    ''' Reads Arg_DefKey from section Arg_Sec, passes it through Utl_LocalizeDecSepa and then parses
    ''' it as a Decimal with the current culture. If parsing fails, the control is set to its own
    ''' Minimum. A parsed number outside Minimum to Maximum makes the Value assignment throw
    ''' ArgumentOutOfRangeException, which is handled by the Resume Next in Load.
    ''' </summary>
    Private Sub Fnc_InitParaNumeric(ByRef Arg_Ctrl As NumericUpDown, _
                                    ByVal Arg_Sec As String, _
                                    ByVal Arg_DefKey As String)
        Dim PrintIniVal As String
        Dim PrintIniNum As Decimal
        PrintIniVal = Prv_PrintIni.GetVal(Arg_Sec, Arg_DefKey, "")
        If Decimal.TryParse(Utl_LocalizeDecSepa(PrintIniVal), PrintIniNum) Then
            Arg_Ctrl.Value = PrintIniNum
        Else
            Arg_Ctrl.Value = Arg_Ctrl.Minimum
        End If
    End Sub

    '****************************************************************************
    '　機能　: テキストボックスを初期化するメソッド
    '　機能説明: 設定内容に従い、テキストボックスの初期化をおこなう
    '****************************************************************************
    Private Sub Fnc_InitParaText(ByRef Arg_Ctrl As TextBox, _
                                  ByVal Arg_Sec As String, _
                                  ByVal Arg_DefKey As String)
        '--<< フォーム初期化 >>--'
        Dim PrintIniVal As String = Prv_PrintIni.GetVal(Arg_Sec, Arg_DefKey, "")
        ' Only the exact lowercase value "now" is special. It becomes today's date in the current
        ' culture's short date format, taken at load time; any other value is copied into the text
        ' box unchanged.
        Select Case PrintIniVal
            Case "now" : Arg_Ctrl.Text = Now.ToShortDateString
            Case Else : Arg_Ctrl.Text = PrintIniVal
        End Select
    End Sub
    '****************************************************************************
    '　機能　: 閉じる動作を確認するメソッド
    '　機能説明:
    '****************************************************************************
    Private Sub Frm_FSPRCONF_FormClosing(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.FormClosingEventArgs _
                                         ) Handles Me.FormClosing
        ' A user close only hides the form (a dialog is not disposed when it closes), so its settings
        ' survive for the next showing; a cancelled close would leave Mono's other windows disabled.
        ' The owner is brought forward, which requires Owner to be set. All other reasons let the
        ' form really close with the application or its owner.
        Select Case e.CloseReason
            ' Hide keeps the instance and every value entered in it, so the next Show presents the
            ' same settings without running Load again.
            Case CloseReason.UserClosing
                Call Me.Hide()
                Me.Owner.BringToFront()
            Case CloseReason.ApplicationExitCall   'アプリケーションシャットダウン
            Case CloseReason.FormOwnerClosing      '親Mdi終了
            Case CloseReason.MdiFormClosing        'Mdiフォーム終了
            Case CloseReason.TaskManagerClosing    'タスクマネージャー終了
            Case CloseReason.WindowsShutDown       'Windowｓシャットダウン
            Case CloseReason.None
        End Select
    End Sub


End Class
