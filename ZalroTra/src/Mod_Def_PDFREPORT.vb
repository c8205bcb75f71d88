''' <summary>
''' EN50160レポート共通定義
''' (レポートパラメータファイルのキー・ファイル名、レポートパラメータ画面のコントロール名)
''' </summary>
''' <remarks>
''' パラメータファイルは1行1項目の「キー=値1,値2,...」。キーは DATA_ / INTERVAL_ / EVENT_ のいずれかで
''' 始まり、読込み側はそれより短いキーの行を扱えないので、どのキーも INTERVAL_SELECT_KEY 以上の長さにする。
''' </remarks>
Public Module Mod_Def_PDFREPORT

    '■ファイル名
    ''' <summary>レポートパラメータファイル(データフォルダ内、評価プログラムへの引数)</summary>
    Public Const STR_RPT_PRM_FNAM As String = "en.properties"
    ''' <summary>初期レポートパラメータファイル(実行ファイルと同じフォルダ)</summary>
    Public Const STR_RPT_PRM_DEF_FNAM As String = "en.def"

    '■日時書式(期間の書込み・表示)
    Public Const CONST_YYYYMMDD As String = "yyyy/MM/dd"
    ''' <summary>
    ''' HH is the 24-hour field, so a time such as 13:05:00 needs no AM/PM marker; the date and time
    ''' parts are separate constants, so each can be written or shown on its own.
    ''' </summary>
    Public Const CONST_HHMMSS As String = "HH:mm:ss"

    '■キーの区分(先頭文字列)
    Public Const DATA_SELECT_KEY As String = "DATA_"
    ''' <summary>
    ''' At 9 characters this is the longest of the three prefixes (DATA_ is 5, EVENT_ is 6), and it
    ''' sets the minimum key length; DATA_FILE is exactly 9, so it still meets that rule.
    ''' </summary>
    Public Const INTERVAL_SELECT_KEY As String = "INTERVAL_"
    ''' <summary>
    ''' None of the three prefixes is the start of another, so each key falls into exactly one group
    ''' when it is classified by its leading text.
    ''' </summary>
    Public Const EVENT_SELECT_KEY As String = "EVENT_"

    '■測定情報
    Public Const DATA_FILE As String = "DATA_FILE"
    ''' <summary>測定場所・測定者・備考 (値はUTF-8のBase64)</summary>
    Public Const DATA_INFO_SITE As String = "DATA_INFO_SITE"
    ''' <summary>
    ''' Base64 output contains no comma or line break, so free text with commas stays a single value
    ''' on a single line.
    ''' </summary>
    Public Const DATA_INFO_OPERATOR As String = "DATA_INFO_OPERATOR"
    Public Const DATA_INFO_NOTES As String = "DATA_INFO_NOTES"

    '■定周期(Interval)データ
    ''' <summary>測定期間 (開始,終了)</summary>
    Public Const INTERVAL_PERIOD As String = "INTERVAL_PERIOD"
    ''' <summary>イベント期間で評価 ("1"/"0")</summary>
    Public Const INTERVAL_WITHEVENT As String = "INTERVAL_WITHEVENT"
    '周波数
    Public Const INTERVAL_FREQUENCY_ENABLE As String = "INTERVAL_FREQUENCY_ENABLE"
    ''' <summary>
    ''' Each test is a set of keys named INTERVAL_&lt;quantity&gt;_TESTn_ with ENABLE, PERIOD and
    ''' RANGE endings; frequency, voltage and harmonics have two tests, while flicker and unbalance
    ''' have one.
    ''' </summary>
    Public Const INTERVAL_FREQUENCY_TEST1_ENABLE As String = "INTERVAL_FREQUENCY_TEST1_ENABLE"
    Public Const INTERVAL_FREQUENCY_TEST1_PERIOD As String = "INTERVAL_FREQUENCY_TEST1_PERIOD"
    Public Const INTERVAL_FREQUENCY_TEST1_RANGE As String = "INTERVAL_FREQUENCY_TEST1_RANGE"
    Public Const INTERVAL_FREQUENCY_TEST2_ENABLE As String = "INTERVAL_FREQUENCY_TEST2_ENABLE"
    Public Const INTERVAL_FREQUENCY_TEST2_PERIOD As String = "INTERVAL_FREQUENCY_TEST2_PERIOD"
    Public Const INTERVAL_FREQUENCY_TEST2_RANGE As String = "INTERVAL_FREQUENCY_TEST2_RANGE"
    '電圧
    Public Const INTERVAL_VOLTAGE_ENABLE As String = "INTERVAL_VOLTAGE_ENABLE"
    Public Const INTERVAL_VOLTAGE_TEST1_ENABLE As String = "INTERVAL_VOLTAGE_TEST1_ENABLE"
    Public Const INTERVAL_VOLTAGE_TEST1_PERIOD As String = "INTERVAL_VOLTAGE_TEST1_PERIOD"
    Public Const INTERVAL_VOLTAGE_TEST1_RANGE As String = "INTERVAL_VOLTAGE_TEST1_RANGE"
    Public Const INTERVAL_VOLTAGE_TEST2_ENABLE As String = "INTERVAL_VOLTAGE_TEST2_ENABLE"
    Public Const INTERVAL_VOLTAGE_TEST2_PERIOD As String = "INTERVAL_VOLTAGE_TEST2_PERIOD"
    Public Const INTERVAL_VOLTAGE_TEST2_RANGE As String = "INTERVAL_VOLTAGE_TEST2_RANGE"
    'フリッカ
    Public Const INTERVAL_FLICKER1_ENABLE As String = "INTERVAL_FLICKER1_ENABLE"
    ''' <summary>
    ''' The group switch above is spelled INTERVAL_FLICKER1_ENABLE, unlike the other groups'
    ''' INTERVAL_&lt;quantity&gt;_ENABLE; the key text is what the file stores, so it has to stay
    ''' exactly as written.
    ''' </summary>
    Public Const INTERVAL_FLICKER_TEST1_ENABLE As String = "INTERVAL_FLICKER_TEST1_ENABLE"
    Public Const INTERVAL_FLICKER_TEST1_PERIOD As String = "INTERVAL_FLICKER_TEST1_PERIOD"
    Public Const INTERVAL_FLICKER_TEST1_RANGE As String = "INTERVAL_FLICKER_TEST1_RANGE"
    '不平衡率
    Public Const INTERVAL_UNBALANCE_ENABLE As String = "INTERVAL_UNBALANCE_ENABLE"
    Public Const INTERVAL_UNBALANCE_TEST1_ENABLE As String = "INTERVAL_UNBALANCE_TEST1_ENABLE"
    Public Const INTERVAL_UNBALANCE_TEST1_PERIOD As String = "INTERVAL_UNBALANCE_TEST1_PERIOD"
    Public Const INTERVAL_UNBALANCE_TEST1_RANGE As String = "INTERVAL_UNBALANCE_TEST1_RANGE"
    '高調波
    Public Const INTERVAL_HARMONICS_ENABLE As String = "INTERVAL_HARMONICS_ENABLE"
    Public Const INTERVAL_HARMONICS_TEST1_ENABLE As String = "INTERVAL_HARMONICS_TEST1_ENABLE"
    Public Const INTERVAL_HARMONICS_TEST1_PERIOD As String = "INTERVAL_HARMONICS_TEST1_PERIOD"
    Public Const INTERVAL_HARMONICS_TEST1_RANGE As String = "INTERVAL_HARMONICS_TEST1_RANGE"
    Public Const INTERVAL_HARMONICS_TEST2_ENABLE As String = "INTERVAL_HARMONICS_TEST2_ENABLE"
    Public Const INTERVAL_HARMONICS_TEST2_PERIOD As String = "INTERVAL_HARMONICS_TEST2_PERIOD"
    ''' <summary>次数2～25の各上限値 (INT_HARM_TST2_RANGE_MAX個)</summary>
    Public Const INTERVAL_HARMONICS_TEST2_RANGE As String = "INTERVAL_HARMONICS_TEST2_RANGE"
    ''' <summary>
    ''' 24 is the number of orders from 2 to 25 inclusive (25 - 2 + 1), so the TEST2 range line
    ''' carries 24 comma-separated limits.
    ''' </summary>
    Public Const INT_HARM_TST2_RANGE_MAX As Integer = 24

    '■事象(Event)データ
    ''' <summary>測定期間 (開始,終了)</summary>
    Public Const EVENT_PERIOD As String = "EVENT_PERIOD"
    '瞬時電圧上昇
    Public Const EVENT_SWELL_TEST1_ENABLE As String = "EVENT_SWELL_TEST1_ENABLE"
    Public Const EVENT_SWELL_TEST1_TIME As String = "EVENT_SWELL_TEST1_TIME"
    Public Const EVENT_SWELL_TEST1_VOLTAGE As String = "EVENT_SWELL_TEST1_VOLTAGE"
    '瞬時電圧低下
    Public Const EVENT_DIP_TEST1_ENABLE As String = "EVENT_DIP_TEST1_ENABLE"
    Public Const EVENT_DIP_TEST1_TIME As String = "EVENT_DIP_TEST1_TIME"
    Public Const EVENT_DIP_TEST1_VOLTAGE As String = "EVENT_DIP_TEST1_VOLTAGE"
    '停電
    Public Const EVENT_INTERRUPTION_TEST1_ENABLE As String = "EVENT_INTERRUPTION_TEST1_ENABLE"
    ''' <summary>
    ''' Interruption has only ENABLE and TIME keys, with no VOLTAGE key like swell and dip have.
    ''' </summary>
    Public Const EVENT_INTERRUPTION_TEST1_TIME As String = "EVENT_INTERRUPTION_TEST1_TIME"

    '■レポートパラメータ画面のコントロール名
    'タブ
    Public Const CONST_TAB_INTE_NAM As String = "Tab_IntervalData"
    ''' <summary>
    ''' These must match the Name of the tab pages on the report parameter screen, because the
    ''' controls are referred to by these strings.
    ''' </summary>
    Public Const CONST_TAB_EVEN_NAM As String = "Tab_EventData"
    '高調波次数別入力 (STR_NUDNUMXZI1 & 次数 & STR_NUDNUMXZI2)
    Public Const STR_NUDNUMXZI1 As String = "Num_"
    ''' <summary>
    ''' For order 25 the control name is "Num_" &amp; 25 &amp; "zi", which gives "Num_25zi".
    ''' </summary>
    Public Const STR_NUDNUMXZI2 As String = "zi"
    '事象の表示ラベル (名前 & 1～8)
    Public Const STR_LBLSWELLKIKAN As String = "Lbl_Swell_Kikan"
    Public Const STR_LBLSWELLVALUE As String = "Lbl_Swell_Value"
    Public Const STR_LBLDIPKIKAN As String = "Lbl_Dip_Kikan"
    Public Const STR_LBLDIPVALUE As String = "Lbl_Dip_Value"
    ''' <summary>
    ''' Interruption has a period label but no value label, which matches its lack of a VOLTAGE key.
    ''' </summary>
    Public Const STR_LBLINTERRUPTIONKIKAN As String = "Lbl_Interruption_Kikan"
    '事象の編集ボタン
    Public Const STR_BTNSWELLKIKANEDIT As String = "Btn_Swell_Kikan_Edit"
    Public Const STR_BTNSWELLVALUEEDIT As String = "Btn_Swell_Value_Edit"
    Public Const STR_BTNDIPKIKANEDIT As String = "Btn_Dip_Kikan_Edit"
    Public Const STR_BTNDIPVALUEEDIT As String = "Btn_Dip_Value_Edit"
    ''' <summary>
    ''' This constant holds the name of the interruption Kikan edit button, the only edit button in
    ''' the interruption group.
    ''' </summary>
    Public Const STR_BTNINTERRUPTIONVALUEEDIT As String = "Btn_Interruption_Kikan_Edit"

End Module
