' Handles the buttons and check boxes of the report parameter form, and moves report parameters
' between a name=value text file, the shared dictionary Dic_RptPrmData and the form's controls.
' Loading runs GetRptPrmData (file to dictionary) and then SetRptPrmData or SetRptPrmDataInp
' (dictionary to controls). Saving goes the other way: GetFrmRptPrmData fills the dictionary and
' PutRptPrmData writes it, either to the measurement folder (OK) or to a file the user picks
' (Export). Check-box handlers pass each new Checked state to an EnabledOnOff routine, and the
' date-picker handlers keep each date/time picker pair equal and refresh the shown duration. The
' SetRptPrmInt and SetRptPrmEve routines index the dictionary directly, so every key they read
' must be in it before they run; a missing key raises KeyNotFoundException.
Imports System.IO
Imports CyteVik

Partial Public Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

#Region "ボタンクリックイベント"

    ''' <summary>
    ''' 変動間隔データの設定　画面を表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Interruption_Kikan_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Interruption_Kikan_Edit.Click
        ' 画面表示用パラメータセット
        Str_Prv_DataType = "I"
        ' The data type code and these limits are kept in form-level fields rather than passed as
        ' arguments: values from 1.0 to 9999.0 with no decimal places, and counts from 1 to 8.
        ' They are all assigned before the EditEventData call below, so that call sees this
        ' button's values and none left over from an earlier setting.
        Dbl_Prv_Min = 1.0
        Dbl_Prv_Max = 9999.0
        Int_Prv_DPlaces = 0
        Int_Prv_MinCnt = 1
        Int_Prv_MaxCnt = 8

        ' 期間画面表示処理
        EditEventData(STR_LBLINTERRUPTIONKIKAN)
    End Sub

    ''' <summary>
    ''' 出力データ全選択ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectAll.Click
        '選択メニュー有効/無効
        EnabledOnOffSelectAll(True)
    End Sub
    ''' <summary>
    ''' 出力データ全選択解除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_SelectClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectClear.Click
        '選択メニュー有効/無効
        EnabledOnOffSelectAll(False)
    End Sub

    ''' <summary>
    ''' 出力データインポートボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Import.Click
        ' インポート処理
        ImportExecute()
    End Sub
    ''' <summary>
    ''' 出力データエクスポートボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Export.Click
        ' データチェック
        If FrmDataCheck() Then
            ' エクスポート処理
            ExportExecute()
        End If

    End Sub
    ''' <summary>
    ''' 初期値に戻すボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Default.Click
        ' デフォルト処理
        DefaultExecute()
    End Sub
    ''' <summary>
    ''' デフォルト処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DefaultExecute()
        ' レポートパラメータファイル名
        Str_RptPrmFile = My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & STR_RPT_PRM_DEF_FNAM
        ' レポートパラメータデータ取得処理
        GetSetRptPrmData(Str_RptPrmFile, Bol_RecInterval, Dic_RptPrmData, True)
    End Sub

    ''' <summary>
    ''' ＯＫボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        ' Stays empty unless the form check passes; the path is only built after the parameters
        ' have been written.
        Dim ExportPath As String = String.Empty
        ' データチェック
        If FrmDataCheck() Then
            ' OK処理
            OKExecute()

            ' Once OKExecute has written the parameter file, the "en" subfolder of the measurement
            ' folder is removed. The recursive True also deletes its files and subfolders.
            ExportPath = MeasureData.FolderName & Path.DirectorySeparatorChar & "en"
            ' Directory.Delete throws DirectoryNotFoundException when the folder is absent, so its
            ' existence is tested first.
            If Directory.Exists(ExportPath) Then
                Directory.Delete(ExportPath, True)
            End If

        Else
            ' When the check fails, nothing is written and the "en" folder is kept; Bol_ChkData
            ' records the failed check.
            Bol_ChkData = False
        End If

    End Sub

    ' 周波数 チェック変更
    Private Sub Chk_Frequency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Frequency.CheckedChanged
        ' Each check-box handler passes the box's new state to its EnabledOnOff routine. Because
        ' setting Checked in code also raises these events, the SetRptPrmInt loaders below trigger
        ' the same routines.
        EnabledOnOffFrequency(Chk_Frequency.Checked)
    End Sub

    Private Sub Chk_Frequency_Hantei1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Frequency_Hantei1.CheckedChanged
        ' The first frequency test has its own check box, separate from the main frequency check
        ' box.
        EnabledOnOffFreHantei1(Chk_Frequency_Hantei1.Checked)
    End Sub

    Private Sub Chk_Frequency_Hantei2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Frequency_Hantei2.CheckedChanged
        EnabledOnOffFreHantei2(Chk_Frequency_Hantei2.Checked)
    End Sub

    ' 電圧 チェック変更
    Private Sub Chk_Voltage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Voltage.CheckedChanged
        ' The voltage handlers follow the same main/test1/test2 layout as the frequency ones.
        EnabledOnOffVoltage(Chk_Voltage.Checked)
    End Sub

    Private Sub Chk_Voltage_Hantei1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Voltage_Hantei1.CheckedChanged
        EnabledOnOffVolHantei1(Chk_Voltage_Hantei1.Checked)
    End Sub

    Private Sub Chk_Voltage_Hantei2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Voltage_Hantei2.CheckedChanged
        EnabledOnOffVolHantei2(Chk_Voltage_Hantei2.Checked)
    End Sub

    ' フリッカー チェック変更
    Private Sub Chk_Flicker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Flicker.CheckedChanged
        ' Flicker has only one test, so it has two handlers instead of three.
        EnabledOnOffFlicker(Chk_Flicker.Checked)
    End Sub

    Private Sub Chk_Flicker_Hantei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Flicker_Hantei.CheckedChanged
        EnabledOnOffFliHantei(Chk_Flicker_Hantei.Checked)
    End Sub

    ' 不平衡率 チェック変更
    Private Sub Chk_Unbalance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Unbalance.CheckedChanged
        ' Unbalance follows the flicker layout: one main check box and one test check box.
        EnabledOnOffUnbalance(Chk_Unbalance.Checked)
    End Sub

    Private Sub Chk_Unbalance_Hantei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Unbalance_Hantei.CheckedChanged
        EnabledOnOffUnbHantei(Chk_Unbalance_Hantei.Checked)
    End Sub

    ' 高調波 チェック変更
    Private Sub Chk_Harmonics_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics.CheckedChanged
        ' The harmonics handlers follow the frequency layout, with two separate tests.
        EnabledOnOffHarmonics(Chk_Harmonics.Checked)
    End Sub

    Private Sub Chk_Harmonics_Hantei1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_Hantei1.CheckedChanged
        EnabledOnOffHarHantei1(Chk_Harmonics_Hantei1.Checked)
    End Sub

    Private Sub Chk_Harmonics_Hantei2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_Hantei2.CheckedChanged
        EnabledOnOffHarHantei2(Chk_Harmonics_Hantei2.Checked)
    End Sub

    ' 瞬時電圧上昇 チェック変更
    Private Sub Chk_Swell_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Swell.CheckedChanged
        ' Each event item (swell, dip, interruption) has a single check box with no separate test
        ' check box.
        EnabledOnOffSwell(Chk_Swell.Checked)
    End Sub

    ' 瞬時電圧低下 チェック変更
    Private Sub Chk_Dip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Dip.CheckedChanged
        EnabledOnOffDip(Chk_Dip.Checked)
    End Sub

    ' 停電 チェック変更
    Private Sub Chk_Interruption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Interruption.CheckedChanged
        EnabledOnOffInterruption(Chk_Interruption.Checked)
    End Sub

    ' Interval 測定期間変更
    Private Sub Dtp_Interval_Kikan_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtp_Interval_From_YMD.ValueChanged, Dtp_Interval_From_HMS.ValueChanged, Dtp_Interval_To_HMS.ValueChanged, Dtp_Interval_To_YMD.ValueChanged
        ' Each YMD/HMS pair shows one moment in two pickers. The changed picker's Value is copied
        ' into its partner. That assignment raises the partner's ValueChanged and re-enters this
        ' handler, which copies the same value back, so the pair settles at once.
        If sender Is Dtp_Interval_From_YMD Then
            Dtp_Interval_From_HMS.Value = Dtp_Interval_From_YMD.Value
        End If
        If sender Is Dtp_Interval_From_HMS Then
            Dtp_Interval_From_YMD.Value = Dtp_Interval_From_HMS.Value
        End If
        If sender Is Dtp_Interval_To_YMD Then
            Dtp_Interval_To_HMS.Value = Dtp_Interval_To_YMD.Value
        End If
        If sender Is Dtp_Interval_To_HMS Then
            Dtp_Interval_To_YMD.Value = Dtp_Interval_To_HMS.Value
        End If
        ' The duration label is rebuilt after every change, from the combined From and To moments,
        ' so it always matches what the pickers show.
        Lbl_Interval_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS), _
                                                       GetDateTime(Dtp_Interval_To_YMD, Dtp_Interval_To_HMS))
    End Sub

    ' Event 測定期間変更
    Private Sub Dtp_Event_Kikan_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtp_Event_To_HMS.ValueChanged, Dtp_Event_To_YMD.ValueChanged, Dtp_Event_From_HMS.ValueChanged, Dtp_Event_From_YMD.ValueChanged
        ' Same pairing and label refresh as the Interval handler, applied to the Event pickers.
        If sender Is Dtp_Event_From_YMD Then
            Dtp_Event_From_HMS.Value = Dtp_Event_From_YMD.Value
        End If
        If sender Is Dtp_Event_From_HMS Then
            Dtp_Event_From_YMD.Value = Dtp_Event_From_HMS.Value
        End If
        If sender Is Dtp_Event_To_YMD Then
            Dtp_Event_To_HMS.Value = Dtp_Event_To_YMD.Value
        End If
        If sender Is Dtp_Event_To_HMS Then
            Dtp_Event_To_YMD.Value = Dtp_Event_To_HMS.Value
        End If
        Lbl_Event_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS), _
                                                    GetDateTime(Dtp_Event_To_YMD, Dtp_Event_To_HMS))
    End Sub

    ''' <summary>
    ''' レポートパラメータデータ取得・セット処理
    ''' </summary>
    ''' <param name="Arg_RptPrmFile">レポートパラメータファイル</param>
    ''' <param name="Arg_RecInterval">記録間隔有無</param>
    ''' <param name="Arg_RptPrmData">レポートパラメータデータ</param>
    ''' <param name="Arg_Default">デフォルト</param>
    ''' <remarks></remarks>
    Private Sub GetSetRptPrmData(ByVal Arg_RptPrmFile As String, _
                                 ByVal Arg_RecInterval As Boolean, _
                                 ByVal Arg_RptPrmData As Dictionary(Of String, String()), _
                                 Optional ByVal Arg_Default As Boolean = False)
        ' The retention period is handled before the file is read. The read must then finish
        ' before SetRptPrmData runs, because SetRptPrmData takes every value from the dictionary
        ' that GetRptPrmData has just refilled.
        GetSetRetentionPeriod()
        ' レポートパラメータデータ取得処理
        GetRptPrmData(Arg_RptPrmFile, Arg_RptPrmData)
        ' フォームにレポートパラメータデータセット処理
        SetRptPrmData(Arg_RecInterval, Arg_RptPrmData, Arg_Default)
    End Sub

    ''' <summary>
    ''' Copies the current control values into Dic_RptPrmData, then writes the whole dictionary to
    ''' STR_RPT_PRM_FNAM in the measurement folder. The saved file therefore reflects the form as it
    ''' is when OK is pressed.
    ''' </summary>
    Private Sub OKExecute()
        ' レポートパラメータデータ取得
        GetFrmRptPrmData(Bol_RecInterval, Dic_RptPrmData)

        ' レポートパラメータ用データ出力
        Dim wPath As String = MeasureData.FolderName & Path.DirectorySeparatorChar & STR_RPT_PRM_FNAM
        ' The same writer is used by ExportExecute; only the target path differs.
        PutRptPrmData(wPath, Dic_RptPrmData)
    End Sub

    ''' <summary>
    ''' レポートパラメータデータ取得処理
    ''' </summary>
    ''' <param name="Arg_RptPrmFile">レポートパラメータファイル</param>
    ''' <param name="Arg_RptPrmData">レポートパラメータデータ</param>
    ''' <remarks></remarks>
    Private Sub GetRptPrmData(ByVal Arg_RptPrmFile As String, _
                              ByRef Arg_RptPrmData As Dictionary(Of String, String()), _
                              Optional ByRef Arg_PrmData As Boolean = False, _
                              Optional ByRef Arg_PrmInte As Boolean = False, _
                              Optional ByRef Arg_PrmEven As Boolean = False)
        ' ストリームリーダー
        Dim Stream As New StreamReader(Arg_RptPrmFile, System.Text.Encoding.Default)
        ' The Finally closes the reader even when a line throws during parsing, for example on an
        ' invalid Base64 value or a duplicate key.
        Try
        ' レポートパラメータクリア
        Arg_RptPrmData.Clear()
        ' The dictionary was emptied just above, so keys from an earlier load never survive a new
        ' read. Peek returns -1 at the end of the stream, which ends the loop.
        While Stream.Peek > -1
            ' 読み込み
            Dim Textread As String = Stream.ReadLine
            '空白行はデータが存在しないので処理をスキップさせる
            If Textread.Trim = "" Then
                ' Blank or whitespace-only lines are skipped before they are split.
                Continue While
            End If
            ' NameとValue(イコール分割)
            Dim Line() As String = Split(Textread, "=")
            ' Only names that begin with the data, interval or event prefix are kept; every other
            ' line is ignored. The comparison is ordinal, so it is exact and case-sensitive.
            If String.CompareOrdinal(Line(0).Substring(0, DATA_SELECT_KEY.Length), DATA_SELECT_KEY) = 0 Or _
                String.CompareOrdinal(Line(0).Substring(0, INTERVAL_SELECT_KEY.Length), INTERVAL_SELECT_KEY) = 0 Or _
                String.CompareOrdinal(Line(0).Substring(0, EVENT_SELECT_KEY.Length), EVENT_SELECT_KEY) = 0 Then

                'パラメータ出力フラグセット
                If String.CompareOrdinal(Line(0).Substring(0, DATA_SELECT_KEY.Length), DATA_SELECT_KEY) = 0 Then
                    ' These ByRef flags are only ever set to True, never reset, so the caller's
                    ' variables must start as False. They tell the caller which sections the file
                    ' contained.
                    Arg_PrmData = True
                ElseIf String.CompareOrdinal(Line(0).Substring(0, INTERVAL_SELECT_KEY.Length), INTERVAL_SELECT_KEY) = 0 Then
                    ' GetSetRptPrmDataInp uses this flag to decide whether the Interval controls
                    ' are overwritten on import.
                    Arg_PrmInte = True
                ElseIf String.CompareOrdinal(Line(0).Substring(0, EVENT_SELECT_KEY.Length), EVENT_SELECT_KEY) = 0 Then
                    ' Likewise, this flag decides whether the Event tab is restored and filled on
                    ' import.
                    Arg_PrmEven = True
                End If

                '従来ファイルに設定がないデータの初期値(測定開始～終了)を取得
                Dim Wstr As String()
                ' For the two period keys, the value in the file is replaced by a default range
                ' when Bol_EnFile is False. Any other key keeps the value read from the file.
                Select Case Line(0)
                    Case INTERVAL_PERIOD
                        If Bol_EnFile = False Then
                            Line(1) = GetIntervalPeriodDef()
                        End If
                    Case EVENT_PERIOD
                        If Bol_EnFile = False Then
                            Line(1) = GetEventPeriodDef()
                        End If
                End Select

                ' Site, operator and notes are stored as Base64 of UTF-8 text and decoded into a
                ' single-element array. The value is taken as everything after "name=" rather than
                ' Line(1), because Base64 padding contains "=". For example, "NAME=abc=" splits
                ' into "NAME", "abc" and "", which would lose the padding, while the substring
                ' keeps "abc=".
                If DATA_INFO_SITE = Line(0) Or DATA_INFO_OPERATOR = Line(0) Or DATA_INFO_NOTES = Line(0) Then   '測定場所・測定者・備考
                    ReDim Wstr(0)
                    Wstr(0) = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(Textread.Substring(Line(0).Length + 1)))
                    ' Dictionary.Add throws ArgumentException if the file repeats a name. The
                    ' Finally block still closes the file in that case.
                    Arg_RptPrmData.Add(Line(0), Wstr)
                Else
                    ' Other values become comma-separated arrays. For example, "a,b" gives
                    ' {"a","b"}, and a value with no comma gives a one-element array.
                    Arg_RptPrmData.Add(Line(0), Split(Line(1), ","))
                End If
            End If
        End While
        Finally
        ' クローズ
        Stream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' フォームにレポートパラメータデータセット処理
    ''' </summary>
    ''' <param name="Arg_RptPrmData">レポートパラメータデータ</param>
    ''' <remarks></remarks>
    Private Sub SetRptPrmData(ByVal Arg_RecInterval As Boolean, _
                              ByVal Arg_RptPrmData As Dictionary(Of String, String()), _
                              Optional ByVal Arg_Default As Boolean = False)
        ' The three text fields are filled only when their keys exist, so an older file without
        ' them leaves the boxes unchanged. The Interval and Event loaders, by contrast, require
        ' their keys.
        Dim Wstr As String()

        ''測定場所
        If Arg_RptPrmData.ContainsKey(DATA_INFO_SITE) Then
            Wstr = Arg_RptPrmData(DATA_INFO_SITE)
            Txt_TestSite.Text = Wstr(0)
        End If
        ''測定者
        If Arg_RptPrmData.ContainsKey(DATA_INFO_OPERATOR) Then
            Wstr = Arg_RptPrmData(DATA_INFO_OPERATOR)
            Txt_Operator.Text = Wstr(0)
        End If
        ''備考
        If Arg_RptPrmData.ContainsKey(DATA_INFO_NOTES) Then
            Wstr = Arg_RptPrmData(DATA_INFO_NOTES)
            Txt_Notes.Text = Wstr(0)
        End If


        '記録間隔内容がある場合　データセット
        If Arg_RecInterval Then
            ' Intervalデータ　測定期間
            If Arg_Default = False Then
                ' When loading defaults, the Interval period is left unchanged, so "return to
                ' defaults" resets settings but keeps the measurement period already shown.
                SetRptPrmIntPeriod(Arg_RptPrmData)
            End If

            ' Intervalデータ　イベント確認作業
            SetRptPrmIntWithevent(Arg_RptPrmData)

            ' Intervalデータ　周波数
            SetRptPrmIntFrequency(Arg_RptPrmData)

            ' Intervalデータ　電圧
            SetRptPrmIntVoltage(Arg_RptPrmData)

            ' Intervalデータ　フリッカー
            SetRptPrmIntFlicker(Arg_RptPrmData)

            ' Intervalデータ　不平衡率
            SetRptPrmIntUnbalance(Arg_RptPrmData)

            ' Intervalデータ　高調波
            SetRptPrmIntHarmonics(Arg_RptPrmData)

        Else
            ' The flag makes the Interval tab removal happen only once; later loads with no
            ' recording interval skip it.
            If Bol_RecIntervalFalseChk = False Then
                '記録間隔データがない場合　記録間隔はデフォルトのままなので削除
                ' Removing the selected Interval tab leaves the Event tab hidden on Mono, so the
                ' Event tab is selected first.
                Tab_Control.SelectedTab = Obj_Tab_Even
                Tab_Control.TabPages.Remove(Obj_Tab_Inte)
                ' Once this is True it is never cleared here, so the Interval tab stays removed
                ' for the rest of this form's lifetime as far as this file shows.
                Bol_RecIntervalFalseChk = True
            End If

        End If

        '   Eventデータ　測定期間
        '    Event Period 設定
        If Arg_Default = False Then
            ' As with the Interval period, defaults do not overwrite the Event period.
            SetRptPrmEvePeriod(Arg_RptPrmData)
        End If
        '   Eventデータ　瞬時電圧上昇
        SetRptPrmEveSwell(Arg_RptPrmData)

        '   Eventデータ　瞬時電圧低下
        SetRptPrmEveDip(Arg_RptPrmData)

        '   Eventデータ　停電
        SetRptPrmEveInterruption(Arg_RptPrmData)

    End Sub


    ''' <summary>
    ''' フォームにレポートパラメータデータセット処理
    ''' </summary>
    ''' <param name="Arg_RptPrmData">レポートパラメータデータ</param>
    ''' <remarks></remarks>
    Private Sub SetRptPrmDataInp(ByVal Arg_RptPrmData As Dictionary(Of String, String()), _
                                 ByVal Arg_PrmInte As Boolean, _
                                 ByVal Arg_PrmEven As Boolean)

        'インターバル
        If Arg_PrmInte = True Then
            ' On import, Interval values are applied only when the file had Interval keys and the
            ' Interval tab is still present. The tab is absent when it was removed because there
            ' is no recording interval.
            If Tab_Control.TabPages.ContainsKey(CONST_TAB_INTE_NAM) = True Then

                ' Intervalデータ　測定期間
                SetRptPrmIntPeriodInp(Arg_RptPrmData)

                ' Intervalデータ　イベント確認作業
                SetRptPrmIntWithevent(Arg_RptPrmData)

                ' Intervalデータ　周波数
                SetRptPrmIntFrequency(Arg_RptPrmData)

                ' Intervalデータ　電圧
                SetRptPrmIntVoltage(Arg_RptPrmData)

                ' Intervalデータ　フリッカー
                SetRptPrmIntFlicker(Arg_RptPrmData)

                ' Intervalデータ　不平衡率
                SetRptPrmIntUnbalance(Arg_RptPrmData)

                ' Intervalデータ　高調波
                SetRptPrmIntHarmonics(Arg_RptPrmData)

            End If
        End If

        'イベント
        If Arg_PrmEven = True Then
            ' A file with Event keys brings the Event tab back if it is missing. TabPages.Add
            ' appends the tab after any existing pages.
            If Tab_Control.TabPages.ContainsKey(CONST_TAB_EVEN_NAM) = False Then
                'イベントタブが含まれていない場合、削除されていたタブを追加する
                Tab_Control.TabPages.Add(Obj_Tab_Even)
            End If

            '   Eventデータ　測定期間
            '    Event Period 設定
            SetRptPrmEvePeriodInp(Arg_RptPrmData)

            '   Eventデータ　瞬時電圧上昇
            SetRptPrmEveSwell(Arg_RptPrmData)

            '   Eventデータ　瞬時電圧低下
            SetRptPrmEveDip(Arg_RptPrmData)

            '   Eventデータ　停電
            SetRptPrmEveInterruption(Arg_RptPrmData)
        End If

    End Sub

    'Intervalデータ　測定期間
    Private Sub SetRptPrmIntPeriod(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        ' INTERVAL_PERIOD holds the start in element 0 and the end in element 1. A start outside
        ' the picker's range falls back to MinDate, and an end outside it falls back to MaxDate.
        ' This keeps the Value assignments within range, since DateTimePicker throws
        ' ArgumentOutOfRangeException for values outside MinDate..MaxDate.
        Dim WDateTime As Date
        Dim Strdt As String

        Dim Strs As String()
        Dim datestr As String

        'INTERVAL_PERIOD
        Strs = Arg_RptPrmData(INTERVAL_PERIOD)
        Strdt = Strs(0)
        WDateTime = CDate(Strdt)
        ' 開始最小値／最大値チェック
        If WDateTime < Dtp_Interval_From_YMD.MinDate Or _
           Dtp_Interval_From_YMD.MaxDate < WDateTime Then
            ' Only the start is moved to the lower bound; an in-range end is kept as read.
            WDateTime = Dtp_Interval_From_YMD.MinDate
        End If
        Dtp_Interval_From_YMD.Value = WDateTime
        ' Both pickers of the pair get the same moment: one shows the date and the other the time.
        Dtp_Interval_From_HMS.Value = WDateTime

        datestr = Strs(1)
        WDateTime = CDate(datestr)
        ' 終了最小値／最大値チェック
        If WDateTime < Dtp_Interval_To_YMD.MinDate Or _
           Dtp_Interval_To_YMD.MaxDate < WDateTime Then
            ' An out-of-range end is moved to the upper bound, so the period stays as wide as
            ' possible.
            WDateTime = Dtp_Interval_To_YMD.MaxDate
        End If
        Dtp_Interval_To_YMD.Value = WDateTime
        Dtp_Interval_To_HMS.Value = WDateTime

        ' The label is refreshed here because this path sets both pickers of each pair directly.
        Lbl_Interval_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS), _
                                                       GetDateTime(Dtp_Interval_To_YMD, Dtp_Interval_To_HMS))

    End Sub

    'Intervalデータ　測定期間
    Private Sub SetRptPrmIntPeriodInp(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        ' On import, only the length of the stored period is used, and the start currently shown
        ' is kept. For example, a file period of 2 days 3 hours sets the end to the current start
        ' plus 2 days 3 hours.
        Dim WDateTime As Date

        Dim Strs As String()
        Dim Span As System.TimeSpan

        'INTERVAL_PERIOD
        Strs = Arg_RptPrmData(INTERVAL_PERIOD)
        ' Span is the file's end minus its start; a reversed pair gives a negative span.
        Span = CDate(Strs(1)) - CDate(Strs(0))
        Span = CDate(Strs(1)) - CDate(Strs(0))

        '測定期間終了に対して、現在日付(Dtp_Interval_From)+期間(Span)の設定
        WDateTime = CDate(GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS)) + Span
        ' Both end pickers get the computed moment and the duration label is rebuilt from the
        ' pickers.
        Dtp_Interval_To_YMD.Value = WDateTime
        Dtp_Interval_To_HMS.Value = WDateTime
        Lbl_Interval_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS), _
                                                 GetDateTime(Dtp_Interval_To_YMD, Dtp_Interval_To_HMS))

    End Sub

    'Intervalデータ　イベント確認作業
    Private Sub SetRptPrmIntWithevent(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        Dim Strs As String()
        '    Interval Withevent 設定
        Strs = Arg_RptPrmData(INTERVAL_WITHEVENT)
        ' Only the exact string "1" checks the box; "0", an empty string or any other text clears
        ' it.
        If Strs(0) = "1" Then
            Chk_Interval_EventKikan.Checked = True
        Else
            Chk_Interval_EventKikan.Checked = False
        End If
    End Sub

    'Intervalデータ　周波数
    Private Sub SetRptPrmIntFrequency(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        Dim Strs As String()
        Dim num As Integer

        ' Every frequency control is first reset to unchecked and disabled, so the final state
        ' depends only on the dictionary. The Checked writes here raise the CheckedChanged
        ' handlers above.
        Chk_Frequency.Checked = False
        Chk_Frequency_Hantei1.Checked = False
        Chk_Frequency_Hantei1.Enabled = False
        Num_Frequency_Kikan1.Enabled = False
        Num_Frequency_Range1_From.Enabled = False
        Num_Frequency_Range1_To.Enabled = False

        Chk_Frequency_Hantei2.Checked = False
        Chk_Frequency_Hantei2.Enabled = False
        Num_Frequency_Kikan2.Enabled = False
        Num_Frequency_Range2_From.Enabled = False
        Num_Frequency_Range2_To.Enabled = False

        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_ENABLE)
        ' The test check boxes become usable only when the main frequency value is "1".
        If Strs(0) = "1" Then
            ' Frequency ONの場合　有効
            Chk_Frequency.Checked = True
            ' チェックボックス有効
            Chk_Frequency_Hantei1.Enabled = True
            Chk_Frequency_Hantei2.Enabled = True
        End If

        ' FrequencyTest1
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST1_ENABLE)
        ' A test can be checked even while its check box is disabled. Its numeric inputs are
        ' enabled only when the test check box is both checked and enabled.
        If Strs(0) = "1" Then
            Chk_Frequency_Hantei1.Checked = True
            ' コントロールが有効な場合　数値をセット
            If Chk_Frequency_Hantei1.Enabled Then
                ' チェックボックス有効
                Num_Frequency_Kikan1.Enabled = True
                Num_Frequency_Range1_From.Enabled = True
                Num_Frequency_Range1_To.Enabled = True
            End If
        End If
        ' 判定期間
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST1_PERIOD)
        ' Values are loaded whether or not the inputs are enabled, so disabled fields still show
        ' the file's numbers. Text that does not parse as Integer leaves the previous value.
        ' Parsed values must lie within the control's Minimum..Maximum, because
        ' NumericUpDown.Value throws outside that range.
        If Integer.TryParse(Strs(0), num) Then
            Num_Frequency_Kikan1.Value = num
        End If
        ' 判定上下限値
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST1_RANGE)
        ' Range element 0 fills the From box and element 1 fills the To box. Each is parsed on its
        ' own, so one bad element does not block the other.
        If Integer.TryParse(Strs(0), num) Then
            Num_Frequency_Range1_From.Value = num
        End If
        If Integer.TryParse(Strs(1), num) Then
            Num_Frequency_Range1_To.Value = num
        End If

        ' FrequencyTest2
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST2_ENABLE)
        ' Test 2 follows the same enabling rule as test 1.
        If Strs(0) = "1" Then
            Chk_Frequency_Hantei2.Checked = True
            ' コントロールが有効な場合　数値をセット
            If Chk_Frequency_Hantei2.Enabled Then
                ' チェックボックス有効
                Num_Frequency_Kikan2.Enabled = True
                Num_Frequency_Range2_From.Enabled = True
                Num_Frequency_Range2_To.Enabled = True
            End If
        End If
        ' 判定期間
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST2_PERIOD)
        If Integer.TryParse(Strs(0), num) Then
            Num_Frequency_Kikan2.Value = num
        End If
        ' 判定上下限値
        Strs = Arg_RptPrmData(INTERVAL_FREQUENCY_TEST2_RANGE)
        If Integer.TryParse(Strs(0), num) Then
            Num_Frequency_Range2_From.Value = num
        End If
        If Integer.TryParse(Strs(1), num) Then
            Num_Frequency_Range2_To.Value = num
        End If

        ' Final pass: with the main box unchecked, every dependent control is disabled again. For
        ' example, main "0" with test1 "1" leaves test1 checked but disabled, and its numbers
        ' loaded but greyed out.
        If Chk_Frequency.Checked = False Then
            Chk_Frequency_Hantei1.Enabled = False
            Num_Frequency_Kikan1.Enabled = False
            Num_Frequency_Range1_From.Enabled = False
            Num_Frequency_Range1_To.Enabled = False

            Chk_Frequency_Hantei2.Enabled = False
            Num_Frequency_Kikan2.Enabled = False
            Num_Frequency_Range2_From.Enabled = False
            Num_Frequency_Range2_To.Enabled = False
        End If
    End Sub

    'Intervalデータ　電圧
    Private Sub SetRptPrmIntVoltage(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        Dim Strs As String()
        Dim num As Integer

        ' Voltage uses the same reset, enable and load sequence as frequency, with its own keys.
        Chk_Voltage.Checked = False
        Chk_Voltage_Hantei1.Checked = False
        Chk_Voltage_Hantei1.Enabled = False
        Num_Voltage_Kikan1.Enabled = False
        Num_Voltage_Range1_From.Enabled = False
        Num_Voltage_Range1_To.Enabled = False

        Chk_Voltage_Hantei2.Checked = False
        Chk_Voltage_Hantei2.Enabled = False
        Num_Voltage_Kikan2.Enabled = False
        Num_Voltage_Range2_From.Enabled = False
        Num_Voltage_Range2_To.Enabled = False

        ' Votage ON/OFF
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_ENABLE)
        ' The main voltage value "1" enables both voltage test check boxes.
        If Strs(0) = "1" Then
            Chk_Voltage.Checked = True
            Chk_Voltage_Hantei1.Enabled = True
            Chk_Voltage_Hantei2.Enabled = True
        End If
        ' VotageTest1
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_ENABLE)
        If Strs(0) = "1" Then
            Chk_Voltage_Hantei1.Checked = True
            ' コントロールが有効な場合　数値をセット
            If Chk_Voltage_Hantei1.Enabled Then
                Num_Voltage_Kikan1.Enabled = True
                Num_Voltage_Range1_From.Enabled = True
                Num_Voltage_Range1_To.Enabled = True
            End If
        End If
        ' 判定期間
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_PERIOD)
        ' Unparseable period or range text leaves the previous voltage value unchanged.
        If Integer.TryParse(Strs(0), num) Then
            Num_Voltage_Kikan1.Value = num
        End If
        ' 判定上下限
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST1_RANGE)
        If Integer.TryParse(Strs(0), num) Then
            Num_Voltage_Range1_From.Value = num
        End If
        If Integer.TryParse(Strs(1), num) Then
            Num_Voltage_Range1_To.Value = num
        End If

        ' VotageTest2
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_ENABLE)
        If Strs(0) = "1" Then
            Chk_Voltage_Hantei2.Checked = True
            ' コントロールが有効な場合　数値をセット
            If Chk_Voltage_Hantei2.Enabled Then
                Num_Voltage_Kikan2.Enabled = True
                Num_Voltage_Range2_From.Enabled = True
                Num_Voltage_Range2_To.Enabled = True
            End If
        End If
        ' 判定期間
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_PERIOD)
        If Integer.TryParse(Strs(0), num) Then
            Num_Voltage_Kikan2.Value = num
        End If
        ' 判定上下限
        Strs = Arg_RptPrmData(INTERVAL_VOLTAGE_TEST2_RANGE)
        If Integer.TryParse(Strs(0), num) Then
            Num_Voltage_Range2_From.Value = num
        End If
        If Integer.TryParse(Strs(1), num) Then
            Num_Voltage_Range2_To.Value = num
        End If

        ' As with frequency, an unchecked main box finally disables every voltage test control.
        If Chk_Voltage.Checked = False Then
            Chk_Voltage_Hantei1.Enabled = False
            Num_Voltage_Kikan1.Enabled = False
            Num_Voltage_Range1_From.Enabled = False
            Num_Voltage_Range1_To.Enabled = False

            Chk_Voltage_Hantei2.Enabled = False
            Num_Voltage_Kikan2.Enabled = False
            Num_Voltage_Range2_From.Enabled = False
            Num_Voltage_Range2_To.Enabled = False
        End If
    End Sub

    'Intervalデータ　フリッカー
    Private Sub SetRptPrmIntFlicker(ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        ' Flicker has one test. The period is parsed as Integer, but the range uses
        ' Utl_TryParseDouble, so it can carry fractional limits.
        Dim Strs As String()
        Dim num As Double
        Dim num2 As Integer

        Chk_Flicker.Checked = False
        Chk_Flicker_Hantei.Checked = False
        Chk_Flicker_Hantei.Enabled = False
        Num_Flicker_Kikan.Enabled = False
        Num_Flicker_Range_From.Enabled = False
        Num_Flicker_Range_To.Enabled = False

        Strs = Arg_RptPrmData(INTERVAL_FLICKER1_ENABLE)
        ' The enable key is INTERVAL_FLICKER1_ENABLE, while the test keys use the TEST1 names.
        If Strs(0) = "1" Then
            Chk_Flicker.Checked = True
            Chk_Flicker_Hantei.Enabled = True
        End If
        Strs = Arg_RptPrmData(INTERVAL_FLICKER_TEST1_ENABLE)
        If Strs(0) = "1" Then
            Chk_Flicker_Hantei.Checked = True
            ' コントロールが有効な場合　数値をセット
            If Chk_Flicker_Hantei.Enabled Then
                Num_Flicker_Kikan.Enabled = True
                Num_Flicker_Range_From.Enabled = True
                Num_Flicker_Range_To.Enabled = True
            End If
        End If

        ' 判定期間
        Strs = Arg_RptPrmData(INTERVAL_FLICKER_TEST1_PERIOD)
        If Integer.TryParse(Strs(0), num2) Then
            Num_Flicker_Kikan.Value = num2
        End If

        ' 判定上下限
        Strs = Arg_RptPrmData(INTERVAL_FLICKER_TEST1_RANGE)
        ' A failed parse leaves the previous range value, as with the integer fields.
        If Utl_TryParseDouble(Strs(0), num) Then
            Num_Flicker_Range_From.Value = num
        End If
        If Utl_TryParseDouble(Strs(1), num) Then
            Num_Flicker_Range_To.Value = num
        End If

        ' With flicker off, the test check box and its inputs end disabled, even if the file
        ' marked the test as on.
        If Chk_Flicker.Checked = False Then
            Chk_Flicker_Hantei.Enabled = False
            Num_Flicker_Kikan.Enabled = False
            Num_Flicker_Range_From.Enabled = False
            Num_Flicker_Range_To.Enabled = False
        End If
    End Sub

#End Region

#Region " 入出力ボタン処理 "
    ''' <summary>
    ''' インポート処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ImportExecute()
        ' 参照するフォルダ
        Dim CurrentDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' インポートファイルダイアログ
        Dim importFileDialog As New OpenFileDialog()
        ' 初期表示するディレクトリ
        importFileDialog.InitialDirectory = CurrentDirectory
        ' マルチセレクト
        importFileDialog.Multiselect = False
        ' 拡張子でフィルタ
        importFileDialog.Filter = My.Resources.ReportParameterExt
        ' ダイアログ　表示
        If importFileDialog.ShowDialog() = DialogResult.OK Then
            ' The dialog opens in the user's Documents folder and allows a single file. Cancelling
            ' leaves the form untouched, and OK replaces Dic_RptPrmData with the file's contents.
            GetSetRptPrmDataInp(importFileDialog.FileName, Bol_RecInterval, Dic_RptPrmData)
        End If

    End Sub

    ''' <summary>
    ''' インポートファイルからレポートパラメータデータ取得・セット処理
    ''' </summary>
    ''' <param name="Arg_RptPrmFile">レポートパラメータファイル</param>
    ''' <param name="Arg_RecInterval">記録間隔有無</param>
    ''' <param name="Arg_RptPrmData">レポートパラメータデータ</param>
    ''' <remarks></remarks>
    Private Sub GetSetRptPrmDataInp(ByVal Arg_RptPrmFile As String, _
                                    ByVal Arg_RecInterval As Boolean, _
                                    ByVal Arg_RptPrmData As Dictionary(Of String, String()))
        ' Both flags start False and are set only when the file holds matching keys. The data flag
        ' argument is omitted because import does not use it.
        Dim Bol_PrmInte As Boolean
        Dim Bol_PrmEven As Boolean
        ' レポートパラメータデータ取得処理
        GetRptPrmData(Arg_RptPrmFile, Arg_RptPrmData, , Bol_PrmInte, Bol_PrmEven)
        ' フォームにレポートパラメータデータセット処理
        SetRptPrmDataInp(Arg_RptPrmData, Bol_PrmInte, Bol_PrmEven)
    End Sub

    ''' <summary>
    ''' エクスポート処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExportExecute()
        ' 参照するフォルダ
        Dim CurrentDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' エクスポートファイルダイアログ
        Dim exportFileDialog As New SaveFileDialog()
        ' 初期表示するディレクトリ
        exportFileDialog.InitialDirectory = CurrentDirectory
        ' ファイル名
        exportFileDialog.FileName = STR_RPT_PRM_FNAM
        ' 拡張子でフィルタ
        exportFileDialog.Filter = My.Resources.ReportParameterExt
        ' ダイアログ　表示
        If exportFileDialog.ShowDialog() = DialogResult.OK Then
            ' フォームからパラメータデータ取得処理
            GetFrmRptPrmData(Bol_RecInterval, Dic_RptPrmData)

            ' エクスポート処理
            PutRptPrmData(exportFileDialog.FileName, Dic_RptPrmData)

        End If

    End Sub
#End Region

End Class
