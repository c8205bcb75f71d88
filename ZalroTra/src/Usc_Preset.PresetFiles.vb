' Handles the preset toolbar of this control: it saves the on-screen settings as a preset file,
' deletes or sends a preset chosen in Dgr_PresetList, reads a meter's settings back onto the
' screen, resets a meter, and rebuilds the preset list. The save and import paths share the
' Prv_PresetIni object. Save fills it key by key and writes it to disk, import rebuilds its
' entries from text sent by the meter, and Fnc_Refresh loads each listed file into it. Every meter
' operation picks a serial number in a dialog, stores it in Prv_SerialNo, calls
' IF_CMD_CommunicateStart, then one command, then IF_CMD_CommunicateEnd, and checks
' IsIF_CMD_NormalEnd after each step. Save and delete end by calling Fnc_Refresh, so the grid
' always shows the files now on disk.
Imports CyteVik
Imports System.IO

Partial Public Class Usc_Preset
    Inherits System.Windows.Forms.UserControl

    '**********************************************************************
    '*　機能：保存ボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_PresetSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tsb_PresetSave.Click

        ' The name dialog is created before the input check, but it is only shown when
        ' Fnc_CheckInput returns True, so invalid input never reaches the file.
        Dim Frm As New Frm_FSPSNAME
        Dim Ret As Boolean

        Ret = Fnc_CheckInput()            ' 入力チェック

        If Ret Then
            Dim FileName As String
            Dim Data As String
            Dim CurrentRangeAValue As Decimal
            Dim TempCurrentRange As String

            ' The dialog opens with the name used by the last save, or with the no-name text that
            ' Fnc_Refresh sets when no presets exist.
            Frm.SaveFileName = Prv_SaveFileName

            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The nominal voltage is read once here so that the swell, dip and interruption
                ' thresholds below can be stored as absolute values instead of percentages.
                Dim sigmaLevel As Decimal = Num_NominalVoltage.Value
                ' The current range used for the inrush threshold is taken from the last item of
                ' the channel-1 range combo, not from the selected item.
                TempCurrentRange = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 1)
                If TempCurrentRange = "AUTO" Then
                    ' When the last item is AUTO, the item before it is used, so the scaling
                    ' always starts from a numeric range text.
                    TempCurrentRange = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 2)
                End If
                ' The unit suffix is removed and the multiplier chosen. For example, "500mA"
                ' becomes "500" with 0.001, giving 0.5, and "50A" becomes "50" with 1.0, giving
                ' 50. The mA test must come first because "mA" also contains "A".
                If (TempCurrentRange.Contains("mA")) Then
                    TempCurrentRange = TempCurrentRange.Substring(0, TempCurrentRange.LastIndexOf("mA"))
                    CurrentRangeAValue = 0.001D
                Else
                    TempCurrentRange = TempCurrentRange.Substring(0, TempCurrentRange.LastIndexOf("A"))
                    CurrentRangeAValue = 1.0D
                End If
                ' CurrentRangeAValue now holds the range in amperes and is used only for the
                ' inrush threshold at the end of the measurement section.
                CurrentRangeAValue = CurrentRangeAValue * CDec(TempCurrentRange)

                ' The chosen name is kept only after OK, so cancelling the dialog leaves the
                ' previous name in place for the next save.
                Prv_SaveFileName = Frm.SaveFileName         '後処理のため

                ' The file goes into the preset folder with CONST_PRESET_EXT appended. Fnc_Refresh
                ' lists only files whose extension matches this constant.
                FileName = Env.Path.Preset & Path.DirectorySeparatorChar & Prv_SaveFileName & CONST_PRESET_EXT

                ' ー基本ー
                Data = SelectedComboKey(Cmb_Wiring)             ' 配線
                ' Values are written into the shared Prv_PresetIni under the sections Basic,
                ' Measurement, Rec and Other. Nothing reaches disk until Save at the end of this
                ' handler.
                Prv_PresetIni.SetValue("Basic", "Wiring", Data)
                If Rad_Clamp_ON.Checked Then
                    Data = "1"              ' ON
                Else
                    Data = "0"              ' OFF
                End If
                Prv_PresetIni.SetValue("Basic", "ClampOP", Data)
                Data = SelectedComboKey(Cmb_VoltRange)          ' 電圧
                Prv_PresetIni.SetValue("Basic", "VoltRange", Data)

                ' The wiring text decides how many distinct channel settings exist on screen.
                Select Case Cmb_Wiring.Text

                    ' For these three wiring modes, every one of the four channels receives the
                    ' sensor type, range and CT ratio from the channel-1 controls.
                    Case CONST_WIRING_1P2Wx4, CONST_WIRING_1P3Wx2, CONST_WIRING_3P3Wx2

                        ' 3CH共通
                        Data = SelectedComboKey(Cmb_SensorType_1)           ' センサタイプ1
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH3", Data)
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH4", Data)
                        Data = SelectedComboKey(Cmb_CurrentRange_1)         ' レンジ1
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH3", Data)
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH4", Data)
                        Data = Utl_UnlocalizeDecSepa(Num_CtRatio_1.Value.ToString)                ' CT1
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH3", Data)
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH4", Data)

                    ' For any other wiring, channels 1 to 3 share the channel-1 controls and
                    ' channel 4 takes its own values from the _2 controls.
                    Case Else

                        ' 4CH
                        Data = SelectedComboKey(Cmb_SensorType_1)           ' センサタイプ1
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH3", Data)
                        Data = SelectedComboKey(Cmb_SensorType_2)           ' センサタイプ2
                        Prv_PresetIni.SetValue("Basic", "SensorType.CH4", Data)
                        Data = SelectedComboKey(Cmb_CurrentRange_1)         ' レンジ1
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH3", Data)
                        Data = SelectedComboKey(Cmb_CurrentRange_2)         ' レンジ2
                        Prv_PresetIni.SetValue("Basic", "CurrentRange.CH4", Data)
                        Data = Utl_UnlocalizeDecSepa(Num_CtRatio_1.Value.ToString)                ' CT1
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH1", Data)
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH2", Data)
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH3", Data)
                        Data = Utl_UnlocalizeDecSepa(Num_CtRatio_2.Value.ToString)                ' CT2
                        Prv_PresetIni.SetValue("Basic", "CtRatio.CH4", Data)

                End Select

                ' Like the CT ratios, the VT ratio and every other decimal entry pass through
                ' Utl_UnlocalizeDecSepa before being stored.
                Data = Utl_UnlocalizeDecSepa(Num_VtRatio.Value.ToString)                ' VT
                Prv_PresetIni.SetValue("Basic", "VtRatio", Data)
                Data = SelectedComboKey(Cmb_DCRange)                ' DCレンジ
                ' One DC range selection is written to both DC channels.
                Prv_PresetIni.SetValue("Basic", "DCRange.CH1", Data)
                Prv_PresetIni.SetValue("Basic", "DCRange.CH2", Data)
                Data = Utl_UnlocalizeDecSepa(Num_NominalVoltage.Value.ToString)                 '定格電圧
                Prv_PresetIni.SetValue("Basic", "NominalVoltage", Data)
                Data = SelectedComboKey(Cmb_Frequency)              ' 周波数
                Prv_PresetIni.SetValue("Basic", "Freq", Data)

                ' ー測定ー
                Data = SelectedComboKey(Cmb_DemandMeasureCycle)     ' 測定間隔
                Prv_PresetIni.SetValue("Measurement", "Dem.MCyc", Data)
                Data = SelectedComboKey(Cmb_DemandWarningCycle)     ' 契約間隔
                Prv_PresetIni.SetValue("Measurement", "Dem.WCyc", Data)
                Data = Utl_UnlocalizeDecSepa(Num_DemandVal.Value.ToString)                ' 契約電力
                Prv_PresetIni.SetValue("Measurement", "Dem.Target", Data)
                Data = SelectedComboKey(Cmb_DemandUnit)             ' デマンド単位
                Prv_PresetIni.SetValue("Measurement", "Dem.Unit", Data)

                ' This key uses the opposite polarity from most switches here: the F option stores
                ' "0" and the other option stores "1".
                If Rad_Harmonic_THD_F.Checked Then          ' 高調波基準F
                    Data = "0"
                Else
                    Data = "1"
                End If
                Prv_PresetIni.SetValue("Measurement", "Harm.THD", Data)
                ' The harmonic display selections are stored as comma-joined lists of the
                ' Prv_DisplayData_V and Prv_DisplayData_A arrays.
                Prv_PresetIni.SetValue("Measurement", "Harm.Vacc", String.Join(",", Prv_DisplayData_V))
                Prv_PresetIni.SetValue("Measurement", "Harm.Aacc", String.Join(",", Prv_DisplayData_A))
                If Rad_Harmonic_MaxHold_ON.Checked Then          ' 高調波最大値ホールド
                    Data = "1"
                Else
                    Data = "0"
                End If
                Prv_PresetIni.SetValue("Measurement", "Harm.Hold", Data)

                Data = Utl_UnlocalizeDecSepa(Num_Hysteresis.Value.ToString)             ' ヒステリシス
                Prv_PresetIni.SetValue("Measurement", "Quality.His", Data)

                ' 各項目の判定有効/無効 旧項目の登録・復元が出来なくなる
                Data = Chk_Transient.Tag.ToString              ' 過渡現象
                Prv_PresetIni.SetValue("Measurement", "Quality.TrsEna", Data)
                Data = Utl_UnlocalizeDecSepa(Num_Transient.Value.ToString)                     ' 過渡現象しきい値
                Prv_PresetIni.SetValue("Measurement", "Quality.Trs", Data)

                Data = Chk_Swell.Tag.ToString                 ' 電圧変動（瞬時）
                Prv_PresetIni.SetValue("Measurement", "Quality.SwlEna", Data)
                ' The swell percentage is converted to volts using the nominal voltage. For
                ' example, 110 with a nominal of 230 stores 253. The dip and interruption
                ' thresholds below use the same formula.
                Data = Utl_UnlocalizeDecSepa(((Num_Swell.Value * sigmaLevel / 100)).ToString)                 ' 　・〃　しきい値　上限
                Prv_PresetIni.SetValue("Measurement", "Quality.Swl", Data)

                Data = Chk_Dip.Tag.ToString                 ' 　・瞬時低下
                Prv_PresetIni.SetValue("Measurement", "Quality.DipEna", Data)
                Data = Utl_UnlocalizeDecSepa(((Num_Dip.Value * sigmaLevel / 100)).ToString)                 ' 　・〃　しきい値  下限
                Prv_PresetIni.SetValue("Measurement", "Quality.Dip", Data)

                Data = Chk_Intrupt.Tag.ToString                 ' 　・瞬時停止
                Prv_PresetIni.SetValue("Measurement", "Quality.IntEna", Data)
                Data = Utl_UnlocalizeDecSepa(((Num_Intrupt.Value * sigmaLevel / 100)).ToString)                 ' 　・〃　しきい値　　
                Prv_PresetIni.SetValue("Measurement", "Quality.Int", Data)

                Data = Chk_InrushCurrent.Tag.ToString                 ' 　・突入電流
                Prv_PresetIni.SetValue("Measurement", "Quality.IrcEna", Data)
                ' The inrush percentage is scaled by the range in amperes. For example, 200 with a
                ' 50A range stores 100, and with a 500mA range it stores 1.
                Data = Utl_UnlocalizeDecSepa(((Num_InrushCurrent.Value * CurrentRangeAValue / CDec(100))).ToString)                 ' 　・〃　しきい値　
                Prv_PresetIni.SetValue("Measurement", "Quality.Irc", Data)

                ' The flicker filter is stored as 230V=0, 220V=1, 120V=2, and 3 for any other
                ' selection.
                If Rad_Flicker_Filter_230V.Checked Then
                    Data = "0"
                ElseIf Rad_Flicker_Filter_220V.Checked Then
                    Data = "1"
                ElseIf Rad_Flicker_Filter_120V.Checked Then
                    Data = "2"
                Else
                    Data = "3"
                End If
                Prv_PresetIni.SetValue("Measurement", "Flk.Filter", Data)               ' フリッカフィルタ

                Data = Utl_UnlocalizeDecSepa(Num_PACondenser_PowerFactor.Value.ToString)                      ' 進相コンデンサ力率
                Prv_PresetIni.SetValue("Measurement", "C.PF", Data)

                ' ー記録ー
                If Rad_INH_Record_ON.Checked Then           ' 高調波記録項目
                    Data = "1"
                Else
                    Data = "0"
                End If
                Prv_PresetIni.SetValue("Rec", "Item.Harm", Data)

                If Rad_EVT_Record_ON.Checked Then           ' イベント記録項目
                    Data = "1"
                Else
                    Data = "0"
                End If
                Prv_PresetIni.SetValue("Rec", "Item.Events", Data)

                Data = SelectedComboKey(Cmb_MachineInterval)        ' 機械間隔
                Prv_PresetIni.SetValue("Rec", "Interval", Data)
                Data = SelectedComboKey(Cmb_SaveLocation)           ' 保存先
                Prv_PresetIni.SetValue("Rec", "Media", Data)

                ' The record type is stored as 0 for measurement, 1 for timed, and 2 when neither
                ' of the first two radio buttons is checked.
                If Rad_SydFlg.Checked Then              ' 測定
                    Data = "0"
                ElseIf Rad_RzkFlg.Checked Then          ' 時限
                    Data = "1"
                Else                                    ' 測定＋時限
                    Data = "2"
                End If
                Prv_PresetIni.SetValue("Rec", "Type", Data)

                ' "条件付手動"ラジオボタンチェック時の情報は廃止
                Data = Dtp_JknStaTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Prv_PresetIni.SetValue("Rec", "Time.Start", Data)
                Data = Dtp_JknEndTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Prv_PresetIni.SetValue("Rec", "Time.End", Data)
                Data = Dtp_JknStaDate.Value.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                Prv_PresetIni.SetValue("Rec", "Date.Start", Data)
                Data = Dtp_JknEndDate.Value.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
                Prv_PresetIni.SetValue("Rec", "Date.End", Data)

                ' 時刻指定だけどメンバ名とexcludeの為、従来のものを使用
                Data = Dtp_RzkStaDate.Value.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "-" & _
                       Dtp_RzkStaTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                ' The timed start and stop values join date and time with a hyphen into one
                ' "yyyy/MM/dd-HH:mm:ss" string.
                Prv_PresetIni.SetValue("Rec", "Datetime.Start", Data)
                Data = Dtp_RzkEndDate.Value.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "-" & _
                       Dtp_RzkEndTime.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                Prv_PresetIni.SetValue("Rec", "Datetime.Stop", Data)

                ' ーその他ー
                If Rad_Buzzer_ON.Checked Then
                    Data = "1"              ' ON
                Else
                    Data = "0"              ' OFF
                End If
                Prv_PresetIni.SetValue("Other", "Buzzer", Data)

                ' Strings.Right pads and cuts each part to a fixed width. For example, "7" and
                ' "45" give "07-045", and "123" in the first box keeps only "23".
                Data = Strings.Right("00" & Txt_IdNumber1.Text, 2) & _
                       "-" & _
                       Strings.Right("000" & Txt_IdNumber2.Text, 3)
                Prv_PresetIni.SetValue("Other", "ID", Data)

                Data = SelectedComboKey(Cmb_Language)           ' 言語
                Prv_PresetIni.SetValue("Other", "Lang", Data)
                Data = SelectedComboKey(Cmb_DateFormat)         ' 表示形式
                Prv_PresetIni.SetValue("Other", "DateFormat", Data)

                ' Prv_PresetIni is written out under the chosen name. The refresh that follows
                ' reuses the same object to Load every listed file.
                Prv_PresetIni.Save(FileName)
                Fnc_Refresh()           ' 画面リフレッシュ

            End If
        End If

    End Sub

    '**********************************************************************
    '*　機能：削除ボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_PresetDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tsb_PresetDel.Click

        ' A value of -1 stands for no selection. It survives when the grid is empty, which leaves
        ' both names empty and shows the select-file message.
        Dim selindex As Integer = -1
        Dim fileName As String = ""
        Dim msg As String
        Dim ret As DialogResult
        Dim presetFullPathFile As String = ""

        ' 現在選択されているインデックスを取得する
        If Dgr_PresetList.RowCount > 0 Then selindex = Dgr_PresetList.CurrentRow.Index

        If selindex > -1 Then   ' 選択されていたなら
            ' The hidden FullPathFileName cell supplies the file to delete, and the FileName cell
            ' is used only in the confirmation text.
            presetFullPathFile = Dgr_PresetList("FullPathFileName", selindex).Value.ToString
            fileName = Dgr_PresetList("FileName", selindex).Value.ToString
        End If
        '問い合わせメッセージ用
        If fileName = "" Or presetFullPathFile = "" Then
            MessageBox.Show(My.Resources.SelectFile, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        msg = My.Resources.DeleteFile & vbCrLf & "（" & fileName & "）"  '※メッセージを作成する
        ' The default button is No, so pressing Enter does not delete the file.
        ret = MessageBox.Show(msg, My.Resources.AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ret = DialogResult.Yes Then
            Try
                ' A failed delete only shows a message. The refresh still runs, so the list
                ' matches whatever is left on disk.
                File.Delete(presetFullPathFile)
            Catch ex As Exception
                MessageBox.Show(My.Resources.FileDeleteError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            Fnc_Refresh()           ' 画面リフレッシュ
        End If

    End Sub

    '**********************************************************************
    '*　機能：本体に送信ボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_PresetExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PresetExp.Click

        ' The send dialog is created up front but shown only after the input check passes and a
        ' grid row is selected.
        Dim Frm As New Frm_FSPSSEND
        Dim Alist() As String
        Dim Ret As Boolean
        Dim SelectIndex As Integer

        ' The input check runs even though the data sent comes from the selected file rather than
        ' from the screen, so invalid screen values block sending.
        Ret = Fnc_CheckInput()            ' 入力チェック

        If Ret Then

            '選択しているかチェック
            SelectIndex = -1
            If Dgr_PresetList.RowCount > 0 Then
                SelectIndex = Dgr_PresetList.CurrentRow.Index
            End If
            If SelectIndex > -1 Then

                ' シリアル取得
                Alist = SerialPortToSerialNo(ZalroTra.Frm_FSDMMAIN.Meter)

                ' シリアル選択画面～送信
                Frm.AryMachineSerial = Alist
                If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Prv_SerialNo = Frm.MachineSerial

                    ' The file to send comes from the current row's full-path cell, not from
                    ' Prv_SaveFileName.
                    Dim SaveFileName As String = Dgr_PresetList.Rows(SelectIndex).Cells("FullPathFileName").Value.ToString       '選択している設定ファイル
                    Dim FileData As String

                    ' The existence check covers files removed after the last refresh. The handler
                    ' exits before any communication starts.
                    If File.Exists(SaveFileName) = False Then
                        MessageBox.Show(My.Resources.PresetLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    'ファイル読み込み
                    FileData = My.Computer.FileSystem.ReadAllText(SaveFileName, System.Text.Encoding.GetEncoding("SHIFT-JIS"))

                    ' 実行
                    With ZalroTra.Frm_FSDMMAIN.Meter(Prv_SerialNo)

                        ' 通信開始
                        .IF_CMD_CommunicateStart()
                        ' If starting communication fails, the handler logs the status and exits
                        ' without calling IF_CMD_CommunicateEnd.
                        If Not .IsIF_CMD_NormalEnd Then
                            ' エラーの場合
                            MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            SystemLog(My.Resources.IfCmdError)
                            SystemLog("IF STATUS(IF_CMD_CommunicateStart) ->" & .CMD_Sts.ToString)
                            Exit Sub
                        End If

                        ' 設定書き込み
                        .IF_CMD_SetMainBodySetting(FileData)
                        ' Once communication has started, IF_CMD_CommunicateEnd below runs whether
                        ' the write succeeded or failed.
                        If Not .IsIF_CMD_NormalEnd Then
                            ' エラーの場合
                            MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            SystemLog(My.Resources.IfCmdError)
                            SystemLog("IF STATUS(IF_CMD_SetMainBodySetting) ->" & .CMD_Sts.ToString)
                        Else

                            MessageBox.Show(My.Resources.IfCmdNormalEnd, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' 通信終了
                        .IF_CMD_CommunicateEnd()

                    End With
                End If

            Else    '設定ファイルが選択されていない
                MessageBox.Show(My.Resources.SelectFile, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

    End Sub

    '**********************************************************************
    '*　機能：本体から取り込みボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_PresetImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PresetImp.Click

        ' Unlike save and send, import does not call Fnc_CheckInput, because the screen is
        ' overwritten from the meter's data.
        Dim Frm As New Frm_FSPSRECV
        Dim Alist() As String
        Dim DataArray() As String
        Dim Data As String = ""
        Dim Count As Integer
        Dim SectionData As String
        Dim ReadStatus As Integer

        ' シリアル取得
        Alist = SerialPortToSerialNo(Frm_FSDMMAIN.Meter)

        ' シリアル選択画面
        Frm.AryMachineSerial = Alist
        ' A cancelled dialog leaves Prv_SerialNo and the screen unchanged.
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim i As Integer

            Prv_SerialNo = Frm.MachineSerial

            ' 実行
            With ZalroTra.Frm_FSDMMAIN.Meter(Prv_SerialNo)

                ' 通信開始
                .IF_CMD_CommunicateStart()
                ' As with send, a failed start exits before IF_CMD_CommunicateEnd, while later
                ' failures still reach it.
                If Not .IsIF_CMD_NormalEnd Then
                    '  エラーの場合
                    MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SystemLog(My.Resources.IfCmdError)
                    SystemLog("IF STATUS(IF_CMD_CommunicateStart) ->" & .CMD_Sts.ToString)
                    Exit Sub
                End If

                ' 設定読み込み
                .IF_CMD_GetMainBodySetting(Data)            ' 本体のexportデータ取得
                ' IF_CMD_GetMainBodySetting fills Data by reference with the meter's settings
                ' text, and that text is parsed only on success.
                If Not .IsIF_CMD_NormalEnd Then
                    '  エラーの場合
                    MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SystemLog(My.Resources.IfCmdError)
                    SystemLog("IF STATUS(IF_CMD_GetMainBodySetting) ->" & .CMD_Sts.ToString)
                Else

                    ' データの切りだし
                    DataArray = Split(Data, vbCrLf)
                    ' SectionData carries the current section name down to every key line that
                    ' follows. ReadStatus counts the stored entries.
                    SectionData = ""
                    ReadStatus = 0

                    For i = 0 To DataArray.Length - 1

                        Data = Trim(DataArray(i))
                        ' Blank lines, including those left by trailing CRLFs, are skipped.
                        If Data = "" Then

                        Else

                            ' 【***】はセクション識別
                            Count = Data.IndexOf("="c)
                            ' A line with no "=" is treated as a section header. Its first and
                            ' last characters are removed, so "[Basic]" becomes "Basic".
                            If Count < 0 Then

                                ' セクションの始まりはiniファイルを参照
                                SectionData = Mid(Data, 2, Data.Length - 2)

                            Else

                                ' The array grows by one element per entry. Because the first
                                ' entry resizes it to a single element, entries left from an
                                ' earlier load are dropped and the import replaces them.
                                ReDim Preserve Prv_PresetIni.Prv_IniData(0 To ReadStatus)

                                Prv_PresetIni.Prv_IniData(ReadStatus).Section = SectionData
                                ' Count is the zero-based position of "=", while Mid is one-based.
                                ' For "Wiring=3", Count is 6, the key is "Wiring", and the value
                                ' starts at character 8, giving "3".
                                Prv_PresetIni.Prv_IniData(ReadStatus).Key = Mid(Data, 1, Count)
                                Prv_PresetIni.Prv_IniData(ReadStatus).Value = Mid(Data, Count + 2)
                                ReadStatus = ReadStatus + 1
                                ' Prv_CntData is kept equal to the number of entries stored so
                                ' far.
                                Prv_PresetIni.Prv_CntData = ReadStatus
                            End If
                        End If
                    Next

                    ' Fnc_SetParameter moves the rebuilt Prv_PresetIni entries onto the screen
                    ' controls. The settings file on disk is not changed.
                    Fnc_SetParameter()              ' 設定読み込み
                End If

                ' 通信終了
                .IF_CMD_CommunicateEnd()
            End With

        End If

    End Sub

    '**********************************************************************
    '*　機能：初期値リセットボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_PresetReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PresetReset.Click

        Dim Frm As New Frm_FSPSREST
        Dim Alist() As String

        ' シリアル取得
        Alist = SerialPortToSerialNo(Frm_FSDMMAIN.Meter)

        ' シリアル選択画面～設定リセット
        Frm.AryMachineSerial = Alist
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Prv_SerialNo = Frm.MachineSerial

            ' 実行
            With ZalroTra.Frm_FSDMMAIN.Meter(Prv_SerialNo)

                ' 通信開始
                .IF_CMD_CommunicateStart()
                ' The reset follows the same start, command and end order as send. A start failure
                ' exits without IF_CMD_CommunicateEnd.
                If Not .IsIF_CMD_NormalEnd Then
                    '  エラーの場合
                    MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SystemLog(My.Resources.IfCmdError)
                    SystemLog("IF STATUS(IF_CMD_CommunicateStart) ->" & .CMD_Sts.ToString)
                    Exit Sub
                End If

                ' 設定初期化
                .IF_CMD_Reset()
                ' Whether the reset succeeds or fails, the handler goes on to
                ' IF_CMD_CommunicateEnd.
                If Not .IsIF_CMD_NormalEnd Then
                    '  エラーの場合
                    MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SystemLog(My.Resources.IfCmdError)
                    SystemLog("IF STATUS(IF_CMD_Reset) ->" & .CMD_Sts.ToString)

                Else

                    MessageBox.Show(My.Resources.IfCmdNormalEnd, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' 通信終了
                .IF_CMD_CommunicateEnd()

            End With
        End If

    End Sub

    '**********************************************************************
    '*　機能：画面更新ボタンが押されたときの処理
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Private Sub Tsb_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tsb_Refresh.Click

        Fnc_Refresh()

    End Sub

    '**********************************************************************
    '*　機能：画面更新
    '*
    '*　返値：なし
    '*
    '*　備考：
    '**********************************************************************
    Public Sub Fnc_Refresh()

        Dim FullPathfileName As String          'パスだけじゃなくてパス名もファイル名も入ってるよ。
        Dim FilePath As String
        ' The array has five elements, and only the first four are filled for each grid row.
        Dim DataArray(4) As String

        ' プリセットデータを取得
        FilePath = Env.Path.Preset

        ' 表示クリア
        Dgr_PresetList.RowCount = 0

        ' ディレクトリが存在する場合
        If Directory.Exists(FilePath) Then
            ' 設定から読み込み
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(
                           FilePath, FileIO.SearchOption.SearchTopLevelOnly, "*.pre")
                FullPathfileName = foundFile
                Try

                    ' 拡張子チェック
                    If Path.GetExtension(FullPathfileName).ToUpper = CONST_PRESET_EXT.ToUpper Then
                        ' 情報取得
                        Dim Finfo As New IO.FileInfo(FullPathfileName)
                        ' iniファイル読み込み
                        Prv_PresetIni.Load(FullPathfileName)

                        ' The Caption value under Other is shown in the grid and defaults to an
                        ' empty string when the key is missing. The save handler never writes this
                        ' key.
                        Dim sCaption As String = Prv_PresetIni.GetVal("Other", "Caption", "")

                        ' Row columns are full path, file name, caption and last write time. The
                        ' UpdateTime column is used as the default sort key below.
                        DataArray(0) = FullPathfileName
                        DataArray(1) = Path.GetFileName(FullPathfileName)
                        DataArray(2) = sCaption
                        DataArray(3) = Finfo.LastWriteTime.ToString
                        Dgr_PresetList.Rows.Add(DataArray)
                    End If
                Catch ex As Exception

                End Try

            Next
        End If
        '
        If Dgr_PresetList.RowCount > 0 Then
            ' The user's current sort column and direction are kept. When the grid has never been
            ' sorted, it sorts by UpdateTime descending, so the newest preset comes first.
            Dim colhead As DataGridViewColumn = Dgr_PresetList.SortedColumn
            Dim colsort As System.ComponentModel.ListSortDirection
            If colhead Is Nothing Then   ' not sorted?
                colhead = Dgr_PresetList.Columns("UpdateTime")
                colsort = System.ComponentModel.ListSortDirection.Descending
            Else

                If Dgr_PresetList.SortOrder = Windows.Forms.SortOrder.Ascending Then
                    colsort = System.ComponentModel.ListSortDirection.Ascending
                Else
                    colsort = System.ComponentModel.ListSortDirection.Descending
                End If
            End If
            ' Sort
            Dgr_PresetList.Sort(colhead, colsort)
            ' First Row
            Dgr_PresetList.CurrentCell = Dgr_PresetList.Item("FileName", 0)
            Dgr_PresetList.CurrentRow.Selected = True
        Else
            ' データがない場合、デフォルトを作る

            ' ファイル名を〔no-name〕に
            Dim default_fullpath_file As String = My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & CONST_PRESET_DEF

            Fnc_SetPresetEdit(default_fullpath_file)
            ' The selection is cleared so that no grid row appears to match the loaded defaults.
            Dgr_PresetList.ClearSelection()


            ' The next save dialog then offers the no-name text, and the cleared full path records
            ' that no preset file is currently open.
            Prv_SaveFileName = My.Resources.NoName
            Prv_FullPathSaveFileName = ""


            ' The toolbar buttons are switched to the CONST_MODE_DSP state used when no preset is
            ' listed.
            Fnc_BtnEnabled(CONST_MODE_DSP)

        End If
    End Sub

End Class
