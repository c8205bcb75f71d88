' Gathers the report settings shown on this form into a dictionary that maps a parameter key to a
' string array, then writes that dictionary to the report parameter file as one "key=value,value"
' line per key. GetFrmRptPrmData drives the collection. It always reads the data-info and
' event-recording controls, and reads the interval controls only when asked. PutRptPrmData then
' drops interval keys according to Bol_RecInterval, joins each array with commas and
' Base64-encodes the free-text fields. Event threshold lists are edited in the Frm_FSDLLIST
' dialog, which receives the Str_Prv_*, Dbl_Prv_* and Int_Prv_* fields; its sorted result is
' written back into numbered labels. Prv_StartDate and Prv_StopDate feed the period display and
' the default periods, and FrmDataCheck checks period and range order, selecting the tab of a
' failing control.
Imports ZalroTra.FukenTypeEnum
Imports CyteVik.Mod_MCALUTIL


Partial Public Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True means the interval settings are collected and checked. When False, FrmDataCheck skips
    ''' every interval check and PutRptPrmData leaves out each key that starts with
    ''' INTERVAL_SELECT_KEY.
    ''' </summary>
    Private Bol_RecInterval As Boolean = True
    Private Bol_RecIntervalFalseChk As Boolean = False
    ''' <summary>
    ''' Report parameters keyed by parameter name; each array becomes one file line with its
    ''' elements joined by commas.
    ''' </summary>
    Private Dic_RptPrmData As New Dictionary(Of String, String())
    Private Bol_EnFile As Boolean = False
    ''' <summary>
    ''' False makes FormClosing keep the form open once (the OK data check failed).
    ''' </summary>
    Private Bol_ChkData As Boolean
    '''読み書きするレポートパラメータファイル
    Private Str_RptPrmFile As String
    '''測定開始・終了日時 ("yyyy/MM/dd HH:mm:ss")
    Private Prv_StartDate As String
    ''' <summary>
    ''' Both are read back with CDate, so they must stay in a form CDate accepts.
    ''' GetIntervalPeriodDef and GetEventPeriodDef copy Prv_StartDate unchanged as the start of
    ''' their default periods.
    ''' </summary>
    Private Prv_StopDate As String
    '''取り外し・戻しのためのタブページ
    Private Obj_Tab_Inte As TabPage
    Private Obj_Tab_Even As TabPage
    '''リスト画面(Frm_FSDLLIST)に渡す入力条件
    Private Str_Prv_DataType As String
    ''' <summary>
    ''' Min, max and decimal places are handed to the list dialog as they stand, without being
    ''' checked here.
    ''' </summary>
    Private Dbl_Prv_Min As Double
    Private Dbl_Prv_Max As Double
    Private Int_Prv_DPlaces As Integer
    Private Int_Prv_MinCnt As Integer
    ''' <summary>
    ''' Besides being passed to the dialog, Int_Prv_MaxCnt sets how many numbered controls
    ''' EditEventData reads and how many the SetEditEventData methods rewrite.
    ''' </summary>
    Private Int_Prv_MaxCnt As Integer

    Private _MeasureData As Frm_FSDMMAIN.Struct_MeasureData
    ''' <summary>
    ''' 対象の測定データ (開く側が表示前に設定する)
    ''' </summary>
    Public Property MeasureData() As Frm_FSDMMAIN.Struct_MeasureData
        Get
            Return _MeasureData
        End Get
        Set(ByVal Value As Frm_FSDMMAIN.Struct_MeasureData)
            _MeasureData = Value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Set after InitializeComponent, so it replaces whatever start position the designer code
        ' assigned.
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：定周期測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmIntVoltage(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Stores the voltage-variation enable flag. Then, for test 1 and test 2, it stores an
        ' enable flag, a single period value and a two-element range. Every value is written
        ' whether or not its check box is ticked, so unticked tests keep their settings in the
        ' file.
        Dim WorkCheck As Boolean

        '================================================================================================
        '電圧変動：測定範囲
        Dim WorkVolKikan1 As Decimal        '電圧変動：範囲01
        Dim WorkVolKikan2 As Decimal        '電圧変動：範囲02

        '電圧変動／判定１：範囲
        Dim WorkVolFromKikan1 As Decimal    '電圧変動／判定１：範囲01：開始
        Dim WorkVolToKikan1 As Decimal      '電圧変動／判定１：範囲01：終了
        '電圧変動／判定２：範囲
        Dim WorkVolFromKikan2 As Decimal    '電圧変動／判定２：範囲02：開始
        Dim WorkVolToKikan2 As Decimal      '電圧変動／判定２：範囲02：終了
        Dim WorkPrmValue As String()

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Chk_Voltage.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ' Flags are stored as a one-element array holding "1" for checked and "0" for unchecked,
        ' the encoding every enable key in this file uses.
        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        ' The indexer adds the key or replaces an existing entry, so collecting again into the
        ' same dictionary overwrites earlier values instead of failing.
        Arg_RptPrmData(INTERVAL_VOLTAGE_ENABLE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：電圧変動判定１：タイプ1
        '判定１中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Chk_Voltage_Hantei1.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み

        'タイプ1測定範囲：範囲 
        WorkVolKikan1 = Me.Num_Voltage_Kikan1.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkVolKikan1.ToString()
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_PERIOD) = WorkPrmValue   'データ辞書書込み

        'タイプ1測定範囲：範囲開始、終了
        WorkVolFromKikan1 = Me.Num_Voltage_Range1_From.Value
        WorkVolToKikan1 = Me.Num_Voltage_Range1_To.Value
        ' Index 0 holds the start and index 1 the end, so the written line reads start,end.
        ' FrmDataCheck does not compare the voltage bounds, so a start above the end is stored as
        ' entered.
        ReDim WorkPrmValue(1)
        WorkPrmValue(0) = Utl_UnlocalizeDecSepa(WorkVolFromKikan1.ToString())
        WorkPrmValue(1) = Utl_UnlocalizeDecSepa(WorkVolToKikan1.ToString())
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_RANGE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：電圧変動判定２：タイプ2
        '判定２中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Chk_Voltage_Hantei2.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_ENABLE) = WorkPrmValue   'データ辞書書込み

        'タイプ2測定範囲：範囲 
        WorkVolKikan2 = Me.Num_Voltage_Kikan2.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkVolKikan2.ToString()
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_PERIOD) = WorkPrmValue   'データ辞書書込み

        'タイプ2測定範囲：範囲開始、終了
        WorkVolFromKikan2 = Me.Num_Voltage_Range2_From.Value
        WorkVolToKikan2 = Me.Num_Voltage_Range2_To.Value
        ReDim WorkPrmValue(1)
        WorkPrmValue(0) = Utl_UnlocalizeDecSepa(WorkVolFromKikan2.ToString())
        WorkPrmValue(1) = Utl_UnlocalizeDecSepa(WorkVolToKikan2.ToString())
        Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_RANGE) = WorkPrmValue   'データ辞書書込み

    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：定周期測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmIntFlicker(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Same layout as the voltage method but with one test: the enable flag, the test 1 flag, a
        ' single period and a start/end range.
        Dim WorkCheck As Boolean

        '================================================================================================
        'フリッカ：測定範囲
        Dim WorkFliValue As String
        Dim WorkFliKikan As Decimal     'フリッカ：範囲

        'フリッカ　判定１：範囲
        Dim WorkFliFromKikan As String  'フリッカ　判定１：範囲開始
        Dim WorkFliToKikan As String    'フリッカ　判定１：範囲終了
        Dim WorkPrmValue As String()


        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Flicker.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_FLICKER1_ENABLE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：フリッカ　判定１
        '判定１中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Flicker_Hantei.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_FLICKER_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み

        'タイプ1測定範囲：範囲
        WorkFliKikan = Me.Num_Flicker_Kikan.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkFliKikan.ToString()
        Arg_RptPrmData(INTERVAL_FLICKER_TEST1_PERIOD) = WorkPrmValue   'データ辞書書込み

        '範囲：範囲開始、終了
        WorkFliValue = Me.Num_Flicker_Range_From.Value.ToString()
        ' The flicker range strings pass through Utl_UnlocalizeDecSepa before storage, as do the
        ' voltage, unbalance and harmonics ranges.
        WorkFliFromKikan = Utl_UnlocalizeDecSepa(WorkFliValue)
        WorkFliValue = Me.Num_Flicker_Range_To.Value.ToString()
        WorkFliToKikan = Utl_UnlocalizeDecSepa(WorkFliValue)
        ReDim WorkPrmValue(1)
        WorkPrmValue(0) = WorkFliFromKikan
        WorkPrmValue(1) = WorkFliToKikan
        Arg_RptPrmData(INTERVAL_FLICKER_TEST1_RANGE) = WorkPrmValue   'データ辞書書込み

    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：定周期測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmIntUnbalance(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Unbalance follows the flicker layout: the enable flag, the test 1 flag, a single period
        ' and a start/end range taken from the NumericUpDown values.
        Dim WorkCheck As Boolean

        '================================================================================================
        '不平衡率：測定範囲
        Dim WorkUnbKikan As Decimal       '不平衡率：範囲
        Dim WorkUnbFromKikan As Decimal   '不平衡率 測定範囲：範囲開始
        Dim WorkUnbToKikan As Decimal     '不平衡率 測定範囲：範囲終了
        Dim WorkPrmValue As String()

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Unbalance.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_UNBALANCE_ENABLE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：不平衡率：判定１
        '判定１中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Unbalance_Hantei.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_UNBALANCE_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み
        'タイプ1測定範囲：範囲
        WorkUnbKikan = Me.Num_Unbalance_Kikan.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkUnbKikan.ToString()
        Arg_RptPrmData(INTERVAL_UNBALANCE_TEST1_PERIOD) = WorkPrmValue   'データ辞書書込み

        '範囲：範囲開始、終了
        WorkUnbFromKikan = Me.Num_Unbalance_Range_From.Value
        WorkUnbToKikan = Me.Num_Unbalance_Range_To.Value
        ReDim WorkPrmValue(1)
        WorkPrmValue(0) = Utl_UnlocalizeDecSepa(WorkUnbFromKikan.ToString())
        WorkPrmValue(1) = Utl_UnlocalizeDecSepa(WorkUnbToKikan.ToString())
        Arg_RptPrmData(INTERVAL_UNBALANCE_TEST1_RANGE) = WorkPrmValue   'データ辞書書込み

    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：定周期測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmIntHarmonics(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Stores the harmonics enable flag and test 1 (flag, period, start/end range). It also
        ' stores test 2: a flag, a period, and one value per harmonic order from 2 to 25.
        Dim WorkCheck As Boolean

        '================================================================================================
        '高調波電解歪率：測定範囲
        Dim WorkHrmKikan1 As Decimal        '電解歪率：範囲01
        Dim WorkHrmKikan2 As Decimal        '高調波成分／判定２：範囲

        Dim WorkHrmFromKikan1 As Decimal    '判定１：範囲01：開始
        Dim WorkHrmToKikan1 As Decimal      '判定１：範囲01：終了

        '高調波成分判定2範囲
        Dim WorkHrm2TaijiFu As String       '判定2範囲：次数符号
        Dim WorkHrm2Taiji As Integer        '判定2範囲：開始次数
        Dim WorkNud As Control              '戻り先コントロール

        Dim WorkPrmValue As String()

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Harmonics.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_HARMONICS_ENABLE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：高調波振幅歪率：判定１
        '判定1中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Harmonics_Hantei1.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み
        'タイプ1測定範囲：範囲
        WorkHrmKikan1 = Me.Num_Harmonics_Kikan1.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkHrmKikan1.ToString()
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST1_PERIOD) = WorkPrmValue   'データ辞書書込み

        'タイプ1測定範囲：範囲開始、終了
        WorkHrmFromKikan1 = Me.Num_Harmonics_Range_From.Value
        WorkHrmToKikan1 = Me.Num_Harmonics_Range_To.Value
        ReDim WorkPrmValue(1)
        WorkPrmValue(0) = Utl_UnlocalizeDecSepa(WorkHrmFromKikan1.ToString())
        WorkPrmValue(1) = Utl_UnlocalizeDecSepa(WorkHrmToKikan1.ToString())
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST1_RANGE) = WorkPrmValue   'データ辞書書込み

        '----------------------------------------------------------------------------------
        '辞書データ作成：高調波振幅歪率：判定2
        '判定2中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Harmonics_Hantei2.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST2_ENABLE) = WorkPrmValue   'データ辞書書込み

        'タイプ2測定範囲：範囲
        WorkHrmKikan2 = Me.Num_Harmonics_Kikan2.Value
        ReDim WorkPrmValue(0)
        WorkPrmValue(0) = WorkHrmKikan2.ToString()
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST2_PERIOD) = WorkPrmValue   'データ辞書書込み

        '高調波成分判定2：各次数範囲数値コントロールオブジェクト取得
        ReDim WorkPrmValue(INT_HARM_TST2_RANGE_MAX - 1)
        WorkHrm2Taiji = 2
        ' Index 0 maps to order 2 and index 23 to order 25. For IntTaiji = 5 the order is 7, and
        ' the control searched is STR_NUDNUMXZI1 & "7" & STR_NUDNUMXZI2. The control's Text is
        ' read, so the stored value is what the control displays.
        For IntTaiji As Integer = 0 To 23
            WorkHrm2TaijiFu = CStr(WorkHrm2Taiji + IntTaiji)
            WorkNud = PrvFindControl(Me, STR_NUDNUMXZI1 + WorkHrm2TaijiFu + STR_NUDNUMXZI2)
            WorkPrmValue(IntTaiji) = Utl_UnlocalizeDecSepa(WorkNud.Text)
        Next IntTaiji
        Arg_RptPrmData(INTERVAL_HARMONICS_TEST2_RANGE) = WorkPrmValue   'データ辞書書込み

    End Sub


    ''' <summary>
    ''' [I]フォームデータ取得：事象記録測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmEvePeriod(ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        'データ取得期間：開始、終止
        Dim WorkDatKikan As String
        Dim WorkPrmValue As String()

        ' Stores the event recording period as a start and an end. Each is built by GetDateTime
        ' from a date picker and a time picker, in the same text form FrmDataCheck converts back.
        ReDim WorkPrmValue(1)

        WorkDatKikan = GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS)
        WorkPrmValue(0) = WorkDatKikan
        WorkDatKikan = GetDateTime(Dtp_Event_To_YMD, Dtp_Event_To_HMS)
        WorkPrmValue(1) = WorkDatKikan

        Arg_RptPrmData(EVENT_PERIOD) = WorkPrmValue   'データ辞書書込み

    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：事象記録測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmEveSwell(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Idx runs from 0 to this value, so the loops below visit labels numbered 1 to 8.
        Const INT_EVENT_COUNT_MAX As Integer = 7

        '================================================================================================
        Dim WorkCheck As Boolean

        Dim WorkPrmValue As String()           'パラメータバッファ
        Dim WorkObj01 As Control               '戻り先コントロール

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Swell.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(EVENT_SWELL_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み

        '辞書データ作成：事象記録　判定１
        'データ間時間１(1..8)値取得
        ReDim WorkPrmValue(0)
        For Idx As Integer = 0 To INT_EVENT_COUNT_MAX
            WorkObj01 = PrvFindControl(Me, STR_LBLSWELLKIKAN & (Idx + 1))                  'コントロールの参照設定
            If WorkObj01.Text.Trim() <> "" Then             'データを持つ場合

                ReDim Preserve WorkPrmValue(Idx)
                WorkPrmValue(Idx) = Utl_UnlocalizeDecSepa(WorkObj01.Text)
            End If
        Next
        ' Times are written even when Chk_Swell is unchecked, as every other setting is.
        Arg_RptPrmData(EVENT_SWELL_TEST1_TIME) = WorkPrmValue   'データ辞書書込み

        'データ間電圧値(1..8)値取得
        ReDim WorkPrmValue(0)
        For Idx As Integer = 0 To INT_EVENT_COUNT_MAX
            WorkObj01 = PrvFindControl(Me, STR_LBLSWELLVALUE & (Idx + 1))                  'コントロールの参照設定
            If WorkObj01.Text.Trim() <> "" Then             'データを持つ場合

                ReDim Preserve WorkPrmValue(Idx)
                WorkPrmValue(Idx) = Utl_UnlocalizeDecSepa(WorkObj01.Text)
            End If
        Next

        Arg_RptPrmData(EVENT_SWELL_TEST1_VOLTAGE) = WorkPrmValue   'データ辞書書込み
        WorkObj01 = Nothing
    End Sub

    ''' <summary>
    ''' [I]フォームデータ取得：事象記録測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmEveDip(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Dip uses the swell structure: an enable flag, then up to eight times and up to eight
        ' voltages read from the dip labels, with the same rule for gaps and empty lists.
        Const INT_EVENT_COUNT_MAX As Integer = 7

        '================================================================================================
        Dim WorkCheck As Boolean

        Dim WorkPrmValue As String()           'パラメータバッファ
        Dim WorkObj01 As Control               '戻り先コントロール

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Dip.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(EVENT_DIP_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み

        '辞書データ作成：事象記録　判定１
        'データ間時間１(1..8)値取得
        ReDim WorkPrmValue(0)
        For Idx As Integer = 0 To INT_EVENT_COUNT_MAX
            WorkObj01 = PrvFindControl(Me, STR_LBLDIPKIKAN & (Idx + 1))                  'コントロールの参照設定
            If WorkObj01.Text.Trim() <> "" Then             'データを持つ場合
                ReDim Preserve WorkPrmValue(Idx)
                WorkPrmValue(Idx) = Utl_UnlocalizeDecSepa(WorkObj01.Text)
            End If
        Next
        Arg_RptPrmData(EVENT_DIP_TEST1_TIME) = WorkPrmValue   'データ辞書書込み

        '辞書データ作成：事象記録　判定１
        'データ間電圧値(1..8)値取得
        ReDim WorkPrmValue(0)

        For Idx As Integer = 0 To INT_EVENT_COUNT_MAX
            WorkObj01 = PrvFindControl(Me, STR_LBLDIPVALUE & (Idx + 1))                  'コントロールの参照設定
            If WorkObj01.Text.Trim() <> "" Then             'データを持つ場合

                ReDim Preserve WorkPrmValue(Idx)
                WorkPrmValue(Idx) = Utl_UnlocalizeDecSepa(WorkObj01.Text)
            End If
        Next
        Arg_RptPrmData(EVENT_DIP_TEST1_VOLTAGE) = WorkPrmValue   'データ辞書書込み
        WorkObj01 = Nothing
    End Sub


    ''' <summary>
    ''' [I]フォームデータ取得：事象記録測定用パラメータ
    ''' </summary>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmEveInterruption(ByRef Arg_RptPrmData As Dictionary(Of String, String()))
        ' Interruption stores only the enable flag and up to eight time values; no voltage key is
        ' written for it.
        Const INT_EVENT_COUNT_MAX As Integer = 7
        '================================================================================================
        Dim WorkCheck As Boolean

        Dim WorkPrmValue As String()           'パラメータバッファ
        Dim WorkObj01 As Control               '戻り先コントロール

        '================================================================================================
        '判定中チェックの有無取得
        ' 中チェック = "0"(無し), "1"(有り)
        If Me.Chk_Interruption.Checked Then
            WorkCheck = True
        Else
            WorkCheck = False
        End If

        ReDim WorkPrmValue(0)
        If WorkCheck Then
            WorkPrmValue(0) = "1"
        Else
            WorkPrmValue(0) = "0"
        End If
        Arg_RptPrmData(EVENT_INTERRUPTION_TEST1_ENABLE) = WorkPrmValue   'データ辞書書込み

        '辞書データ作成：事象記録　判定１
        'データ間時間１(1..8)値取得
        ReDim WorkPrmValue(0)
        For Idx As Integer = 0 To INT_EVENT_COUNT_MAX
            WorkObj01 = PrvFindControl(Me, STR_LBLINTERRUPTIONKIKAN & (Idx + 1))                  'コントロールの参照設定
            If WorkObj01.Text.Trim() <> "" Then             'データを持つ場合

                ReDim Preserve WorkPrmValue(Idx)
                WorkPrmValue(Idx) = Utl_UnlocalizeDecSepa(WorkObj01.Text)
            End If
        Next
        Arg_RptPrmData(EVENT_INTERRUPTION_TEST1_TIME) = WorkPrmValue   'データ辞書書込み

        WorkObj01 = Nothing
    End Sub


    ''' <summary>
    ''' [I]フォームデータ取得:レポート出力用パラメータ
    ''' </summary>
    ''' <param name="Arg_Glb_RecInterval"></param>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub GetFrmRptPrmData(ByVal Arg_Glb_RecInterval As Boolean, ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        '================================================================================================
        GetFrmRptPrmDataInfo(Arg_RptPrmData)

        '================================================================================================
        If Arg_Glb_RecInterval Then

            ' Interval collectors run only when Arg_Glb_RecInterval is True. When they are
            ' skipped, any interval keys the dictionary already holds stay in it. PutRptPrmData
            ' removes those from the output through the Bol_RecInterval field, not this argument,
            ' so the two have to agree.
            GetFrmRptPrmIntPeriod(Arg_RptPrmData)
            GetFrmRptPrmIntWithevent(Arg_RptPrmData)
            GetFrmRptPrmIntFrequency(Arg_RptPrmData)
            GetFrmRptPrmIntVoltage(Arg_RptPrmData)
            GetFrmRptPrmIntFlicker(Arg_RptPrmData)
            GetFrmRptPrmIntUnbalance(Arg_RptPrmData)
            GetFrmRptPrmIntHarmonics(Arg_RptPrmData)
        End If

        ' Event-recording settings are always collected, after the interval ones.
        GetFrmRptPrmEvePeriod(Arg_RptPrmData)
        GetFrmRptPrmEveSwell(Arg_RptPrmData)
        GetFrmRptPrmEveDip(Arg_RptPrmData)
        GetFrmRptPrmEveInterruption(Arg_RptPrmData)

    End Sub

    ''' <summary>
    ''' １．[I]レポートパラメータファイルへの書込み
    ''' </summary>
    ''' <param name="Arg_RptPrmFile"></param>
    ''' <param name="Arg_RptPrmData"></param>
    ''' <remarks></remarks>
    Private Sub PutRptPrmData(ByVal Arg_RptPrmFile As String, ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        ' The StreamWriter is opened with append set to False, so an existing file is replaced
        ' from the start, using StreamWriter's default UTF-8 encoding. Lines come out in the
        ' dictionary's enumeration order, one per key.
        Dim WorkKey As String
        Dim WorkStrBuff As String
        ' ｜
        ' ｜処理１：レポートパラメータファイル書込みストリーム作成
        ' ｜
        Dim Oup_RptSw As System.IO.StreamWriter = New System.IO.StreamWriter(Arg_RptPrmFile, False)
        For Each WorkRecData As KeyValuePair(Of String, String()) In Arg_RptPrmData
            '================================================================================================
            'キーデータ取得
            WorkKey = WorkRecData.Key

            ' Keys are dropped by prefix only while Bol_RecInterval is False; with it True every
            ' key is written.
            If Bol_RecInterval = False Then
                If WorkKey.StartsWith(INTERVAL_SELECT_KEY) Then
                    Continue For
                End If
            End If

            '================================================================================================
            'レコードデータ作成

            'キーの値を取出し、文字列結合を行う。
            ''------------------------------------------------------------------------------------------------
            Dim WorkData(0) As String             'レコードデータの内容
            Dim WorkLineData As String
            WorkLineData = String.Empty           'レコードデータ作成バッファクリア

            ' The declared one-element array is replaced by the entry's own array. Elements are
            ' joined with a comma after each one but the last, so {"1"} gives "1" and {"0.5","2"}
            ' gives "0.5,2". A Nothing element adds no text, leaving an empty field between
            ' commas.
            WorkData = WorkRecData.Value

            For WkDimCnt As Integer = 0 To WorkData.Length - 1
                WorkLineData &= WorkData(WkDimCnt)            'データの内容
                If WkDimCnt < (WorkData.Length - 1) Then      '配列サイズ未満では","を連続
                    WorkLineData &= ","                       'データ区切りを付加
                End If
            Next

            '------------------------------------------------------------------------------------------------
            Select Case WorkKey

                ' Site, operator and notes are free text. They are Base64-encoded from UTF-8, and
                ' Base64 output holds no commas or line breaks, so anything typed there cannot
                ' split or extend the key=value line.
                Case DATA_INFO_SITE, DATA_INFO_OPERATOR, DATA_INFO_NOTES
                    WorkLineData = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(WorkLineData))
                Case Else
            End Select

            '----------------------------------------------------------------------------------
            '１レコードデータ作成
            WorkStrBuff = WorkKey & "=" & WorkLineData

            ''================================================================================================
            ''レコードデータ書込み
            Oup_RptSw.WriteLine(WorkStrBuff)
        Next

        ' ｜
        ' ｜処理２：レポートパラメータファイル書込みストリーム終了
        ' ｜
        Oup_RptSw.Close()

    End Sub

    ''' <summary>
    ''' 時間差情報
    ''' </summary>
    ''' <param name="Arg_DateFrom"></param>
    ''' <param name="Arg_DateTo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SubDateTime(ByVal Arg_DateFrom As Date, ByRef Arg_DateTo As Date) As String
        Dim TimSpan As TimeSpan
        Dim WrkDateTimeStr As String
        Dim WkDays As Integer
        Dim WkHours As Integer
        Dim WkMinutes As Integer
        Dim WkSeconds As Integer

        ' TimeSpan components are whole and separate: a span of 1 day, 2 h, 3 min and 4.9 s gives
        ' 1, 2, 3 and 4, dropping the fraction. If Arg_DateTo is earlier, every nonzero component
        ' comes out negative. Arg_DateTo is taken ByRef but is not changed.
        TimSpan = Arg_DateTo - Arg_DateFrom
        With TimSpan
            WkDays = .Days
            WkHours = .Hours
            WkMinutes = .Minutes
            WkSeconds = .Seconds
        End With

        ' Each number is followed by its unit title from the resources, so the result reads days,
        ' hours, minutes, seconds in that order with no separators beyond those titles.
        WrkDateTimeStr = WkDays.ToString & My.Resources.TitleDays & WkHours.ToString & My.Resources.TitleHour & WkMinutes.ToString & My.Resources.TitleMinute & WkSeconds.ToString & My.Resources.TitleSecond

        SubDateTime = WrkDateTimeStr
    End Function

    ''' <summary>
    ''' 年月日時分秒文字列取得。
    ''' </summary>
    ''' <param name="Arg_YMD"></param>
    ''' <param name="Arg_HMS"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDateTime(ByVal Arg_YMD As DateTimePicker, ByVal Arg_HMS As DateTimePicker) As String
        Dim WorkDateTime As String
        ' Only the date part of the first picker and only the time part of the second are used,
        ' joined by one space. The time picker's own date and the date picker's own time have no
        ' effect.
        WorkDateTime = Arg_YMD.Value.ToString(CONST_YYYYMMDD)
        WorkDateTime = WorkDateTime & " " & Arg_HMS.Value.ToString(CONST_HHMMSS)
        Return WorkDateTime
    End Function

    ''' <summary>
    ''' リストボタンクリックイベント
    ''' </summary>
    ''' <param name="Arg_CtrlName">指定ボタン名称</param>
    ''' <remarks></remarks>
    Private Sub EditEventData(ByVal Arg_CtrlName As String)
        ' Copies the list settings into a new Frm_FSDLLIST and passes the texts of controls
        ' Arg_CtrlName & 1 through Arg_CtrlName & Int_Prv_MaxCnt. It shows the dialog modally and,
        ' on OK, writes the sorted result back. The Str_Prv_* and related fields are read as they
        ' stand, so they must describe this list before the call.
        Dim WorkListForm As Frm_FSDLLIST = New Frm_FSDLLIST
        Dim WkCount As Integer = 0
        Dim WkControl As Control

        'リストwindowへの受け渡し
        WorkListForm.Str_Glb_DataType = Str_Prv_DataType
        WorkListForm.Dbl_Glb_Min = Dbl_Prv_Min
        WorkListForm.Dbl_Glb_Max = Dbl_Prv_Max
        WorkListForm.Int_Glb_DPlaces = Int_Prv_DPlaces
        WorkListForm.Int_Glb_MinCnt = Int_Prv_MinCnt
        WorkListForm.Int_Glb_MaxCnt = Int_Prv_MaxCnt
        '入力データがある場合渡す
        WkCount = 0
        ' ReDim to -1 creates a zero-length array, so the dialog receives an empty array rather
        ' than Nothing when no control has text.
        ReDim WorkListForm.Str_Glb_DataArea(-1)
        For WkWIndex As Integer = 1 To Int_Prv_MaxCnt
            WkControl = PrvFindControl(Me, Arg_CtrlName & WkWIndex)                  'コントロールの参照設定
            ' Empty controls are skipped and the rest are trimmed and packed without gaps, so
            ' filled controls 1, 3 and 4 become elements 0, 1 and 2.
            If WkControl.Text <> String.Empty Then
                ReDim Preserve WorkListForm.Str_Glb_DataArea(WkCount)
                WorkListForm.Str_Glb_DataArea(WkCount) = WkControl.Text.Trim
                WkCount = WkCount + 1
            End If
        Next

        WorkListForm.StartPosition = FormStartPosition.CenterParent
        ' Any result other than OK leaves the controls untouched.
        If WorkListForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'OKボタンがクリックされた場合、情報表示を行う。
            Dim WorkDataArea() As String
            WkCount = 0
            ReDim WorkDataArea(-1)

            ' Empty entries returned by the dialog are dropped, so the write-back receives only
            ' filled values.
            For WkWIndex As Integer = 0 To WorkListForm.Str_Glb_DataArea.Length - 1
                If WorkListForm.Str_Glb_DataArea(WkWIndex) <> String.Empty Then
                    ReDim Preserve WorkDataArea(WkCount)
                    WorkDataArea(WkCount) = WorkListForm.Str_Glb_DataArea(WkWIndex)
                    WkCount = WkCount + 1
                End If
            Next

            '編集結果をコントロールにセットする
            Select Case Str_Prv_DataType
                Case "I"
                    Call SetEditEventDataInt(Arg_CtrlName, WorkDataArea, Int_Prv_MaxCnt)      'コントロールへの書込み
                Case "D"
                    Call SetEditEventDataDbl(Arg_CtrlName, WorkDataArea, Int_Prv_MaxCnt)      'コントロールへの書込み

                Case Else

            End Select
        End If


        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here,
        ' after its results have been read.
        WorkListForm.Dispose()

    End Sub

    ''' <summary>
    ''' コントロールへのデータ設定（Int)
    ''' </summary>
    ''' <param name="Arg_CtrlName">コントロール名称</param>
    ''' <param name="Arg_DataArea">データとして表示する値</param>
    ''' <param name="Arg_DataCnt">最大広報サイズ</param>
    ''' <remarks></remarks>
    Private Sub SetEditEventDataInt(ByVal Arg_CtrlName As String, ByVal Arg_DataArea As String(), ByVal Arg_DataCnt As Integer)

        ' Parses each string to Integer and keeps its original text keyed by that number. It then
        ' sorts the numbers and writes their texts into controls 1 to Arg_DataCnt in ascending
        ' order, clearing the rest. For example, "30", "5", "12" give 5, 12, 30, so control 1
        ' shows "5", control 2 "12", control 3 "30", and later controls are blank. Non-integer
        ' text makes Integer.Parse throw. Two texts with the same value, such as "5" and "05",
        ' make Dictionary.Add throw.
        Dim DicEventMap As New Dictionary(Of Integer, String)
        ' Starts with one element. When Arg_DataArea is empty it stays {0}, but the length check
        ' below then fails for every index, so all controls are only cleared.
        Dim WorkCalibVals(0) As Integer

        DicEventMap.Clear()

        'コントロールへのデータ設定
        Dim WorkControl As Control
        'データ編集
        For WkDxIdx As Integer = 0 To Arg_DataArea.Length - 1
            ReDim Preserve WorkCalibVals(WkDxIdx)
            WorkCalibVals(WkDxIdx) = Integer.Parse(Arg_DataArea(WkDxIdx))
            DicEventMap.Add(WorkCalibVals(WkDxIdx), Arg_DataArea(WkDxIdx))
        Next

        Array.Sort(WorkCalibVals)

        'コントロールへのデータ設定
        For WkWIndex As Integer = 1 To Arg_DataCnt
            WorkControl = PrvFindControl(Me, Arg_CtrlName & WkWIndex)                     'コントロールの参照設定

            WorkControl.Text = String.Empty
            ' Indexes past the data count keep the empty text set just above. Values beyond
            ' Arg_DataCnt are sorted but never shown.
            If (WkWIndex - 1) < Arg_DataArea.Length Then
                WorkControl.Text = DicEventMap(WorkCalibVals(WkWIndex - 1))
            End If

        Next

    End Sub

    ''' <summary>
    ''' コントロールへのデータ設定
    ''' </summary>
    ''' <param name="Arg_CtrlName">コントロール名称</param>
    ''' <param name="Arg_DataArea">データとして表示する値</param>
    ''' <param name="Arg_DataCnt">最大広報サイズ</param>
    ''' <remarks></remarks>
    Private Sub SetEditEventDataDbl(ByVal Arg_CtrlName As String, ByVal Arg_DataArea As String(), ByVal Arg_DataCnt As Integer)

        ' Same steps as the Integer version, but Double.Parse follows the current culture's number
        ' format. "1.5" and "1.50" count as the same key and make Add throw. The original text is
        ' displayed, not a reformatted number.
        Dim DicEventMap As New Dictionary(Of Double, String)
        Dim WorkCalibVals(0) As Double

        DicEventMap.Clear()

        'コントロールへのデータ設定
        Dim WorkControl As Control
        'データ編集
        For WkDxIdx As Integer = 0 To Arg_DataArea.Length - 1
            ReDim Preserve WorkCalibVals(WkDxIdx)
            WorkCalibVals(WkDxIdx) = Double.Parse(Arg_DataArea(WkDxIdx))
            DicEventMap.Add(WorkCalibVals(WkDxIdx), Arg_DataArea(WkDxIdx))
        Next

        Array.Sort(WorkCalibVals)

        'コントロールへのデータ設定
        For WkWIndex As Integer = 1 To Arg_DataCnt
            WorkControl = PrvFindControl(Me, Arg_CtrlName & WkWIndex)                     'コントロールの参照設定

            WorkControl.Text = String.Empty
            If (WkWIndex - 1) < Arg_DataArea.Length Then
                WorkControl.Text = DicEventMap(WorkCalibVals(WkWIndex - 1))
            End If

        Next

    End Sub

    ''' <summary>
    ''' 測定期間取得設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetSetRetentionPeriod()
        '================================================================================================
        '測定期間FromToの表示を行う
        Lbl_DataKikan_From_YMD.Text = CDate(Prv_StartDate).ToShortDateString()                '年月日
        ' Start and end are split into a short date in the current culture and a time in
        ' CONST_HHMMSS. The span between them comes from SubDateTime.
        Lbl_DataKikan_From_HMS.Text = CDate(Prv_StartDate).ToString(CONST_HHMMSS)      '時分秒
        Lbl_DataKikan_To_YMD.Text = CDate(Prv_StopDate).ToShortDateString()                 '年月日
        Lbl_DataKikan_To_HMS.Text = CDate(Prv_StopDate).ToString(CONST_HHMMSS)       '時分秒
        Lbl_DataKikan_DHMS.Text = SubDateTime(CDate(Prv_StartDate), CDate(Prv_StopDate))
        ' The combined text reads: the caption of Lbl_DataKikan, the start date and time, the text
        ' of Lbl_Interval_TestRange as separator, the end date and time, and the span in brackets.
        ' Lbl_DataKikan is hidden next, but its text is still used here.
        Lbl_DataKikan_FromTo.Text = Lbl_DataKikan.Text & " :  " & Lbl_DataKikan_From_YMD.Text & " " & Lbl_DataKikan_From_HMS.Text & " " & Lbl_Interval_TestRange.Text & " " & Lbl_DataKikan_To_YMD.Text & " " & Lbl_DataKikan_To_HMS.Text & " (" & Lbl_DataKikan_DHMS.Text & ")"

        ' After this only the combined Lbl_DataKikan_FromTo stays visible; the separate labels
        ' keep their text but are hidden.
        Lbl_DataKikan.Visible = False
        Lbl_DataKikan_From_YMD.Visible = False
        Lbl_DataKikan_From_HMS.Visible = False
        Lbl_DataRange.Visible = False
        Lbl_DataKikan_To_YMD.Visible = False
        Lbl_DataKikan_To_HMS.Visible = False
        Lbl_DataKikan_DHMS.Visible = False
    End Sub

    ''' <summary>
    ''' 定周期測定期間の既定値（開始日時から7日間）
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetIntervalPeriodDef() As String

        '================================================================================================
        '期間：開始、終了
        Dim WorkTimeFromStr As String
        Dim WorkTimeToStr As String

        '================================================================================================
        WorkTimeFromStr = Prv_StartDate
        ' Returns "start,end" in the same comma layout as a file value. Start is Prv_StartDate
        ' unchanged, and end is seven days later at the same clock time; for example, a start at
        ' 08:30:00 gives an end at 08:30:00 seven days on.
        WorkTimeToStr = CDate(Prv_StartDate).AddDays(7).ToString("yyyy/MM/dd HH:mm:ss")

        Return WorkTimeFromStr & "," & WorkTimeToStr
    End Function

    ''' <summary>
    ''' 事象記録期間の既定値（開始日時から1年間）
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetEventPeriodDef() As String

        '================================================================================================
        '期間：開始、終了
        Dim WorkTimeFromStr As String
        Dim WorkTimeToStr As String

        '================================================================================================
        WorkTimeFromStr = Prv_StartDate
        ' AddYears keeps month, day and time, and moves a leap-day start to the last day of
        ' February when the next year has no leap day.
        WorkTimeToStr = CDate(Prv_StartDate).AddYears(1).ToString("yyyy/MM/dd HH:mm:ss")

        Return WorkTimeFromStr & "," & WorkTimeToStr
    End Function

    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <returns>Boolean型　(True)データＯＫ, (False)データＮＧ</returns>
    ''' <remarks>レポート作成に必要なデータか検証する。</remarks>
    Private Function FrmDataCheck() As Boolean

        '================================================================================================
        '戻り値・変更バッファ

        Dim WorkResult As Boolean = True

        '================================================================================================
        'データ取得期間

        Dim WorkDateTimeFrom As DateTime     'データ取得期間：開始
        ' Returns True only when every check that runs passes, and a failed check selects the tab
        ' holding the bad control and focuses it. Periods must be strictly increasing, so equal
        ' start and end fail. Ranges fail only when start exceeds end, so equal bounds pass.
        Dim WorkDateTimeTo As DateTime       'データ取得期間：終止

        '================================================================================================
        'フリッカ　測定範囲

        Dim WorkFliFromKikan As Double  'フリッカ　測定範囲：範囲開始
        Dim WorkFliToKikan As Double    'フリッカ　測定範囲：範囲終了

        '================================================================================================
        '不平衡率 測定範囲

        Dim WorkUnbFromKikan As Double    '不平衡率 測定範囲：範囲開始
        Dim WorkUnbToKikan As Double      '不平衡率 測定範囲：範囲終了

        '================================================================================================
        '高調波電解歪率 測定範囲

        Dim WorkHrmFromKikan As Double    '電解歪率　測定範囲：範囲開始
        Dim WorkHrmToKikan As Double      '電解歪率　測定範囲：範囲終了

        '================================================================================================
        'データ取得期間：開始、終了の値取得
        If Bol_RecInterval Then

            ' GetDateTime returns a string, and assigning it to a DateTime converts it using the
            ' current culture's date parsing.
            WorkDateTimeFrom = GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS)
            WorkDateTimeTo = GetDateTime(Dtp_Interval_To_YMD, Dtp_Interval_To_HMS)

            '開始日時と終了日時が逆転していた場合
            If WorkDateTimeFrom >= WorkDateTimeTo Then
                ' Tab 0 holds the interval settings; the event settings are Obj_Tab_Even, which is
                ' the only tab when the interval tab is removed. The first failed check selects its
                ' tab and focuses its control.
                Tab_Control.SelectedTab = Me.Tab_Control.TabPages(0)
                Dtp_Interval_From_YMD.Focus()
                WorkResult = False
            End If
        End If
        '================================================================================================
        'データ取得期間：開始、終了の値取得
        If WorkResult Then

            ' The event period is checked only if the interval period passed or was skipped, so at
            ' most one period failure is reported.
            WorkDateTimeFrom = GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS)
            WorkDateTimeTo = GetDateTime(Dtp_Event_To_YMD, Dtp_Event_To_HMS)

            '開始日時と終了日時が逆転していた場合
            If WorkDateTimeFrom >= WorkDateTimeTo Then
                Tab_Control.SelectedTab = Obj_Tab_Even
                Dtp_Event_From_YMD.Focus()
                WorkResult = False
            End If
        End If

        '================================================================================================
        If Bol_RecInterval Then

            '================================================================================================
            'フリッカ　測定範囲:開始と終了の逆転チェック

            WorkFliFromKikan = Me.Num_Flicker_Range_From.Value
            ' This flicker check is not guarded by WorkResult. If a period check already failed
            ' and the flicker range is also reversed, the flicker tab selection and focus replace
            ' the earlier ones. The unbalance and harmonics checks below run only while everything
            ' before them has passed. The Decimal control values are widened to Double for the
            ' comparison.
            WorkFliToKikan = Me.Num_Flicker_Range_To.Value

            '開始と終了が逆転していた場合
            If WorkFliFromKikan > WorkFliToKikan Then
                Tab_Control.SelectedTab = Me.Tab_Control.TabPages(0)
                Num_Flicker_Range_From.Focus()
                WorkResult = False
            End If
            If WorkResult Then
                '================================================================================================
                '不平衡率 測定範囲:開始と終了の逆転チェック
                WorkUnbFromKikan = Me.Num_Unbalance_Range_From.Value
                WorkUnbToKikan = Me.Num_Unbalance_Range_To.Value

                '開始と終了が逆転していた場合
                If WorkUnbFromKikan > WorkUnbToKikan Then
                    Tab_Control.SelectedTab = Me.Tab_Control.TabPages(0)
                    Num_Unbalance_Range_From.Focus()
                    WorkResult = False
                End If
            End If
            If WorkResult Then
                '================================================================================================
                '高調波電解歪率 測定範囲:開始と終了の逆転チェック

                WorkHrmFromKikan = Me.Num_Harmonics_Range_From.Value
                WorkHrmToKikan = Me.Num_Harmonics_Range_To.Value

                '開始と終了が逆転していた場合
                If WorkHrmFromKikan > WorkHrmToKikan Then
                    Tab_Control.SelectedTab = Me.Tab_Control.TabPages(0)
                    Num_Harmonics_Range_From.Focus()
                    WorkResult = False
                End If
            End If
        End If
        Return WorkResult

    End Function

End Class
