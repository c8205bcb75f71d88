Option Explicit On

Partial Public Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Dip_Kikan_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Kikan_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interruption_Kikan_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Interruption_Kikan_Edit As System.Windows.Forms.Button
    ''' <summary>
    ''' The swell and dip edit buttons below each fill the shared editing limits (data type, minimum
    ''' and maximum value, decimal places, minimum and maximum item count) and then call
    ''' EditEventData with a label key. The limits must be set before the call, because
    ''' EditEventData is handed only the key.
    ''' </summary>
    Friend WithEvents Btn_Dip_Value_Edit As System.Windows.Forms.Button
    Friend WithEvents Btn_Dip_Kikan_Edit As System.Windows.Forms.Button
    Friend WithEvents Btn_Swell_Value_Edit As System.Windows.Forms.Button
    Friend WithEvents Btn_Swell_Kikan_Edit As System.Windows.Forms.Button
    ''' <summary>
    ''' Date pickers come in YMD/HMS pairs for each end of a period. Load gives both pickers of a
    ''' pair the same MinDate, MaxDate and Value.
    ''' </summary>
    Friend WithEvents Dtp_Interval_From_YMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Interval_From_HMS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Interval_To_HMS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Interval_To_YMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Event_To_HMS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Event_To_YMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Event_From_HMS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_Event_From_YMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_DataKikan_FromTo As System.Windows.Forms.Label
    Friend WithEvents Lbl_TestSite As System.Windows.Forms.Label
    Friend WithEvents Lbl_Operator As System.Windows.Forms.Label
    Friend WithEvents Lbl_Notes As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Notes As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Operator As System.Windows.Forms.TextBox
    Friend WithEvents Txt_TestSite As System.Windows.Forms.TextBox

#Region "フォーム終了イベント"
    ''' <summary>
    ''' Closing is blocked only while Bol_ChkData is False. The first attempt is cancelled and the
    ''' flag is set, so the next attempt goes through. Load sets the flag True at its end, so after
    ''' a normal load this handler lets the form close.
    ''' </summary>
    Private Sub Frm_FSDLREPR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Bol_ChkData = False Then
            e.Cancel = True
            Bol_ChkData = True
            Exit Sub
        End If

    End Sub
#End Region

#Region "フォームロードイベント"
    ''' <summary>
    ''' Load reads the recording interval, chooses the parameter file, and derives start and stop
    ''' times from the header. It then bounds all eight date pickers to that span and sets their
    ''' default periods. Last, it loads the report parameters and sets both flags.
    ''' </summary>
    Private Sub Frm_FSDLREPR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '記録間隔
        Dim Str_Work() As String = MeasureData.HeadInfo.INTERVAL.Split(" ")
        '単位が秒で値が10秒以下の場合には
        '１秒毎の記録なので時刻データ無し
        Dim Int_RecInt As Integer = CInt(Str_Work(0))
        ' INTERVAL must be a whole number, one space, then a unit. Example: "10 sec." gives 10 and
        ' "sec.", and 10 <= 10, so the result is True. "1 min." gives False. A missing unit part
        ' throws an index error, and a non-numeric first part makes CInt throw.
        Bol_RecInterval = If(Str_Work(1) = "sec." AndAlso Int_RecInt <= 10, True, False)

        'フォルダのパスファイル名を設定する
        'レポートファイルパス
        Str_RptPrmFile = MeasureData.FolderName & System.IO.Path.DirectorySeparatorChar & STR_RPT_PRM_FNAM
        ' A parameter file in the measurement folder is used first. Bol_EnFile records whether it
        ' was found.
        If System.IO.File.Exists(Str_RptPrmFile) = True Then
            Bol_EnFile = True
        Else
            'パラメタファイルが無い場合には初期パラメタファイルを読み込む
            Str_RptPrmFile = My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & STR_RPT_PRM_DEF_FNAM
            ' Without a folder file, the default file beside the application executable is read.
            ' Bol_EnFile stays False only until the end of Load sets it True.
            Bol_EnFile = False
        End If

        '計測開始時間
        If String.IsNullOrEmpty(MeasureData.HeadInfo.START_TIME) Then
            ' With no start time the current moment is used. It is formatted here and parsed back
            ' below with the same current culture.
            Prv_StartDate = Now.ToString("yyyy/MM/dd HH:mm:ss") '定周期記録開始時刻
        Else
            ' Replacing the underscore with a space gives DateTime.Parse a date and time it can
            ' read.
            Prv_StartDate = MeasureData.HeadInfo.START_TIME.Replace("_", " ")
        End If

        '計測終了時間
        If String.IsNullOrEmpty(MeasureData.HeadInfo.STOP_TIME) Then
            ' With no stop time the range ends one week after now, which matches the default
            ' one-week period below.
            Prv_StopDate = Now.AddDays(7).ToString("yyyy/MM/dd HH:mm:ss")
        Else
            Prv_StopDate = MeasureData.HeadInfo.STOP_TIME.Replace("_", " ")
        End If

        '開始日時、終了日時の設定
        Dim DtStart As DateTime = DateTime.Parse(Prv_StartDate)
        ' An unreadable stamp makes Parse throw here. The stop must not be earlier than the start,
        ' or setting MaxDate below MinDate on the pickers throws.
        Dim DtStop As DateTime = DateTime.Parse(Prv_StopDate)
        'デフォルト計測期間設定
        Dim DtFrom As DateTime = DtStart
        Dim DtTo As DateTime = DtStop
        '瞬時値データ計測期間を計測開始時刻より一週間とする
        If DtStop.Subtract(DtStart).Days >= 7 Then
            ' Days counts whole days only. Example: a 10-day span gives DtTo = start + 7 days. A
            ' span of 6 days 23 hours gives 6, so DtTo stays at the stop time.
            DtTo = DtFrom.AddDays(7)
        End If

        'データ計測期間（開始）
        With Dtp_Interval_From_YMD
            ' MinDate and MaxDate are set before Value because a DateTimePicker rejects a Value
            ' outside its range. DtFrom equals the start, so it always fits.
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtFrom
        End With
        ' The HMS picker gets exactly the same range and value as its YMD partner, so the two stay
        ' in step.
        With Dtp_Interval_From_HMS
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtFrom
        End With

        'データ計測期間（終了）
        With Dtp_Interval_To_YMD
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtTo
        End With
        With Dtp_Interval_To_HMS
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtTo
        End With

        'イベントデータ計測期間
        'デフォルト計測期間（開始）
        'イベントデータ計測期間を計測開始時刻より一年とする（閏年を考慮して計算）
        Dim Int_Year As Integer = 365
        ' The leap check uses the stop year. Example: with a leap stop year the threshold is 366,
        ' so a 400-day span ends the event period at start + 1 year, while a 300-day span ends it
        ' at the stop time.
        If DateTime.IsLeapYear(DtStop.Year) Then Int_Year += 1
        'デフォルト計測期間（終了）
        DtTo = If(DtStop.Subtract(DtStart).Days >= Int_Year, DtFrom.AddYears(1), DtStop)

        ' Event pickers share the interval pickers' bounds and start value; only their end value
        ' differs.
        With Dtp_Event_From_YMD
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtFrom
        End With
        With Dtp_Event_From_HMS
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtFrom
        End With
        'デフォルト計測期間（終了）
        With Dtp_Event_To_YMD
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtTo
        End With
        With Dtp_Event_To_HMS
            .MinDate = DtStart
            .MaxDate = DtStop
            .Value = DtTo
        End With

        '瞬時値データをを取得する
        Obj_Tab_Inte = Tab_Control.TabPages(CONST_TAB_INTE_NAM)
        Obj_Tab_Even = Tab_Control.TabPages(CONST_TAB_EVEN_NAM)

        ''''パラメーターを取得する
        '   引数   パラメータFILEパス  , 移動平均データなし(コピー元)
        GetSetRptPrmData(Str_RptPrmFile, Bol_RecInterval, Dic_RptPrmData, False)

        ' Both flags are set only after the parameters are loaded. Bol_ChkData True lets
        ' FormClosing allow the close.
        Bol_EnFile = True
        Bol_ChkData = True

    End Sub
#End Region

#Region "突偶滑つ偕左つ右つ"
    '-------------------------
    '協蛎睨 垢鮓颶 突偶滑つ
    '-------------------------
    Private Sub Btn_Swell_Kikan_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Swell_Kikan_Edit.Click
        '-----------------------------------
        'データタイプ
        Str_Prv_DataType = "D"  'Double
        '最小値
        Dbl_Prv_Min = 0.01
        '最大値
        Dbl_Prv_Max = 999.99
        '小数点位置(小数点以下の桁数)
        Int_Prv_DPlaces = 2
        '最小数
        Int_Prv_MinCnt = 1
        '最大数
        Int_Prv_MaxCnt = 8
        '-----------------------------------

        EditEventData(STR_LBLSWELLKIKAN)
    End Sub
    '-------------------------
    '協蛎睨 垢鮓颶 突偶滑つ
    '-------------------------
    Private Sub Btn_Swell_Value_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Swell_Value_Edit.Click
        '-----------------------------------
        'データタイプ
        Str_Prv_DataType = "I"  'Integer
        '最小値
        Dbl_Prv_Min = 111
        '最大値
        Dbl_Prv_Max = 999
        '小数点位置(小数点以下の桁数)
        Int_Prv_DPlaces = 0
        '最小数
        Int_Prv_MinCnt = 0
        '最大数
        Int_Prv_MaxCnt = 8
        '-----------------------------------

        EditEventData(STR_LBLSWELLVALUE)
    End Sub

    '-------------------------
    '礎刹暁 垢鮓颶 突偶滑つ
    '-------------------------
    Private Sub Btn_Dip_Kikan_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Dip_Kikan_Edit.Click
        '-----------------------------------
        'データタイプ
        Str_Prv_DataType = "D"  'Double
        '最小値
        Dbl_Prv_Min = 0.01
        '最大値
        Dbl_Prv_Max = 999.99
        '小数点位置(小数点以下の桁数)
        Int_Prv_DPlaces = 2
        '最小数
        Int_Prv_MinCnt = 1
        '最大数
        Int_Prv_MaxCnt = 8
        '-----------------------------------

        EditEventData(STR_LBLDIPKIKAN)
    End Sub
    '-------------------------
    '礎刹暁 垢鮓颶 突偶滑つ
    '-------------------------
    Private Sub Btn_Dip_Value_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Dip_Value_Edit.Click
        '-----------------------------------
        'データタイプ
        Str_Prv_DataType = "I"  'Integer
        '最小値
        Dbl_Prv_Min = 2
        '最大値
        Dbl_Prv_Max = 89
        '小数点位置(小数点以下の桁数)
        Int_Prv_DPlaces = 0
        '最小数
        Int_Prv_MinCnt = 0
        '最大数
        Int_Prv_MaxCnt = 8
        '-----------------------------------

        EditEventData(STR_LBLDIPVALUE)
    End Sub

#End Region

End Class
