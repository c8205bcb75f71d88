' Edits measurement presets in a user control. Initialize fills every combo box from environment
' key lists through Fnc_Initialize, then refreshes the screen. A preset file is loaded into the
' shared Prv_PresetIni and copied onto the edit controls by Fnc_SetParameter. A tree view switches
' among four overlapping edit panels. Fnc_BtnEnabled turns the save button on or off from a mode
' code and shows the current file name. New presets start from a default file in the application
' directory and are then treated as unsaved and editable.
Imports CyteVik

Partial Public Class Usc_Preset
    Inherits System.Windows.Forms.UserControl

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Caption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateTime As CyteVik.DataGridViewDateTimeColumn
    Friend WithEvents Chk_InrushCurrent As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Intrupt As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Dip As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Swell As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Transient As System.Windows.Forms.CheckBox
    Friend WithEvents Rad_Flicker_Filter_220V As System.Windows.Forms.RadioButton
    Friend WithEvents Lbl_InrushCurrent_Value As System.Windows.Forms.Label
    Friend WithEvents Lbl_Intrupt_Value As System.Windows.Forms.Label
    Friend WithEvents Lbl_Dip_Value As System.Windows.Forms.Label
    Friend WithEvents Lbl_Swell_Value As System.Windows.Forms.Label
    Friend WithEvents Lbl_Transient_Value As System.Windows.Forms.Label

#Region "定数定義"
    ''' <summary>
    ''' Mode code passed to Fnc_BtnEnabled that enables the save button; Tsb_PresetNew_Click uses it
    ''' after loading the default preset.
    ''' </summary>
    Private Const CONST_MODE_UPD As String = "EDT"
    ''' <summary>
    ''' Mode code passed to Fnc_BtnEnabled when a preset is shown as read, with nothing edited.
    ''' </summary>
    Private Const CONST_MODE_DSP As String = "DSP"
    ''' <summary>
    ''' Default preset file that Tsb_PresetNew_Click loads from the application directory to seed a
    ''' new preset.
    ''' </summary>
    Private Const CONST_PRESET_DEF As String = "preset.def"
    'プリセットファイルの拡張子
    Private Const CONST_PRESET_EXT As String = ".pre"

    'センサタイプ(Cmb_SensorType_1/2 の表示文字列)
    Private Const CONST_CLAMP_8124 As String = "8124 (1000A)"
    Private Const CONST_CLAMP_8125 As String = "8125 (500A)"
    Private Const CONST_CLAMP_8126 As String = "8126 (200A)"
    Private Const CONST_CLAMP_8127 As String = "8127 (100A)"
    Private Const CONST_CLAMP_8128 As String = "8128 (50A)"
    Private Const CONST_CLAMP_8129 As String = "8129"
    Private Const CONST_CLAMP_8146 As String = "8146 (10A)"
    Private Const CONST_CLAMP_8147 As String = "8147"
    Private Const CONST_CLAMP_8148 As String = "8148"
#End Region

#Region "変数定義"

    '最後に保存したファイル名
    Private Prv_SaveFileName As String
    ''' <summary>
    ''' Full path of the preset file in use. It is set by Fnc_SetPresetEdit and cleared to "" for a
    ''' preset that has no file of its own yet.
    ''' </summary>
    Private Prv_FullPathSaveFileName As String

    '編集中のプリセット情報
    Private Prv_PresetIni As New Cls_CSALPREI
    '高調波許容範囲(電圧/電流)
    Private Prv_DisplayData_V() As String = New String() {}
    ''' <summary>
    ''' Harmonic ranges kept as string arrays. Fnc_SetParameter replaces each whole array by
    ''' splitting the loaded comma-separated text, and joins the current array with commas to build
    ''' the default.
    ''' </summary>
    Private Prv_DisplayData_A() As String = New String() {}

    '通信対象の本体
    Private Prv_SerialNo As String
    Private Obj_Meter As Cls_CSALSRPT

#End Region

    '
    '// 機能     : 初期化処理
    '//            プログラムロード時に1度だけ実行する
    '// 返り値   : なし
    '//
    Public Sub Initialize()

        '変数の初期化
        Me.Prv_SaveFileName = My.Resources.NoName
        ' An empty full path marks that nothing has been saved yet; Lbl_FileName shows the NoName
        ' resource instead.
        Me.Prv_FullPathSaveFileName = ""

        ' The lists must be filled before Fnc_Refresh runs, because selections are made by looking
        ' up keys in the combo items.
        Call Fnc_Initialize()

        '全体を更新する
        Call Fnc_Refresh()

        '--- フォーカス制御 ---
        Me.Trv_PresetNavi.Select()

        'DataGridView
        Me.Dgr_PresetList.Select()

    End Sub

    '
    '// 機能     :  各コンボックスの初期化
    '// 返り値   : なし
    '//
    Public Sub Fnc_Initialize()

        ' Ary_Str is reused for every list. Each ReDim(-1) empties it before the next read, so
        ' entries from an earlier key cannot carry over into the next combo.
        Dim Ary_Str() As String, Ret_Val As Integer

        With Me.Cmb_Wiring
            ReDim Ary_Str(-1)
            ' Each list is read from the environment settings under its own key, and
            ' ArrayToCombobox loads the result into the combo box.
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetWiringList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_Wiring, Ary_Str)
        End With

        With Me.Cmb_VoltRange
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetVoltRangeList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_VoltRange, Ary_Str)
        End With

        ReDim Ary_Str(-1)
        Ret_Val = Com6315.Env.GetKeyValueArray("PresetSensorTypeList", Ary_Str)
        ' Both sensor type combos get the same list, so the two channels offer identical sensor
        ' choices.
        Call ArrayToCombobox(Me.Cmb_SensorType_1, Ary_Str)
        Call ArrayToCombobox(Me.Cmb_SensorType_2, Ary_Str)

        ReDim Ary_Str(-1)
        Ret_Val = Com6315.Env.GetKeyValueArray("PresetCurrentRangeList", Ary_Str)
        Call ArrayToCombobox(Me.Cmb_CurrentRange_1, Ary_Str)
        ' The current range list is read separately for each channel. Fnc_Set_CurrentRange_1 runs
        ' only after its combo has items.
        Call Fnc_Set_CurrentRange_1()

        ReDim Ary_Str(-1)
        Ret_Val = Com6315.Env.GetKeyValueArray("PresetCurrentRangeList", Ary_Str)
        Call ArrayToCombobox(Me.Cmb_CurrentRange_2, Ary_Str)
        Call Fnc_Set_CurrentRange_2()

        With Me.Cmb_DCRange
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDCRangeList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DCRange, Ary_Str)

            ' The initial selection is made by key through IndexOfCombobox, not by position in the
            ' list.
            .SelectedIndex = IndexOfCombobox(Me.Cmb_DCRange, "1")
        End With


        With Me.Cmb_Frequency
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetFrequencyList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_Frequency, Ary_Str)

            .SelectedIndex = IndexOfCombobox(Me.Cmb_Frequency, "1")
        End With

        With Me.Cmb_DemandMeasureCycle
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDemandMeasureCycleList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DemandMeasureCycle, Ary_Str)
        End With

        With Me.Cmb_DemandWarningCycle
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDemandWarningCycleList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DemandWarningCycle, Ary_Str)
        End With

        ' Called only after both the measurement cycle and warning cycle lists are filled, so it
        ' has the measurement cycle items to work from.
        Call Fnc_Set_DemandWarningCycle()

        With Me.Cmb_MachineInterval
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetMachineIntervalList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_MachineInterval, Ary_Str)
        End With

        ' This call likewise waits until the machine interval list is filled.
        Call Fnc_Set_MachineInterval()

        With Me.Cmb_DemandUnit
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDemandUnitList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DemandUnit, Ary_Str)
        End With

        With Me.Cmb_SaveLocation
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetSaveLocationList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_SaveLocation, Ary_Str)
        End With

        With Me.Cmb_Language
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetLanguageList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_Language, Ary_Str)
        End With

        With Me.Cmb_DateFormat
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDateFormatList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DateFormat, Ary_Str)
        End With

    End Sub

    '
    '// 機能     : ロードイベント
    '// 返り値   : なし
    Private Sub Usc_Preset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' All four edit panels are placed in Pnl_PresetEdit and docked Fill, so they overlap
        ' exactly. The tree view's AfterSelect shows one of them by toggling Visible.
        Me.Grp_PresetMain.Dock = DockStyle.Fill
        Me.Pnl_PresetEdit1.Parent = Me.Pnl_PresetEdit
        Me.Pnl_PresetEdit2.Parent = Me.Pnl_PresetEdit
        Me.Pnl_PresetEdit3.Parent = Me.Pnl_PresetEdit
        Me.Pnl_PresetEdit4.Parent = Me.Pnl_PresetEdit

        Me.Pnl_PresetEdit1.Dock = DockStyle.Fill
        Me.Pnl_PresetEdit2.Dock = DockStyle.Fill
        Me.Pnl_PresetEdit3.Dock = DockStyle.Fill
        Me.Pnl_PresetEdit4.Dock = DockStyle.Fill

        Me.Grp_PresetEdit1.Dock = DockStyle.Fill
        Me.Grp_PresetEdit2.Dock = DockStyle.Fill
        Me.Grp_PresetEdit3.Dock = DockStyle.Fill
        Me.Grp_PresetEdit4.Dock = DockStyle.Fill

        ' Runs after the docking is set up so it works on the final layout.
        Call Fnc_ViewChange()

    End Sub

#Region "トリガーイベント"
    '
    '// 機能     : ツリービューのイベント
    '                                      Trv_PresetNavi.SelectedNode.Tag による分岐処理
    '//            シンプルはパネル制御のみ
    '// 返り値   : なし
    Private Sub Trv_PresetNavi_AfterSelect(ByVal sender As System.Object, _
                                           ByVal e As System.Windows.Forms.TreeViewEventArgs) _
                                           Handles Trv_PresetNavi.AfterSelect

        Dim s As String

        ' Does nothing when no node is selected. Each node is expected to carry a Tag, whose text
        ' selects the panel.
        If Me.Trv_PresetNavi.SelectedNode Is Nothing = False Then

            s = Me.Trv_PresetNavi.SelectedNode.Tag.ToString

            '選択された項目により、対象パネルを表示設定
            If s = "EDIT2" Then
                Me.Pnl_PresetEdit1.Visible = False
                Me.Pnl_PresetEdit2.Visible = True
                Me.Pnl_PresetEdit3.Visible = False
                Me.Pnl_PresetEdit4.Visible = False

            ElseIf s = "EDIT3" Then
                Me.Pnl_PresetEdit1.Visible = False
                Me.Pnl_PresetEdit2.Visible = False
                Me.Pnl_PresetEdit3.Visible = True
                Me.Pnl_PresetEdit4.Visible = False

            ElseIf s = "EDIT4" Then
                Me.Pnl_PresetEdit1.Visible = False
                Me.Pnl_PresetEdit2.Visible = False
                Me.Pnl_PresetEdit3.Visible = False
                Me.Pnl_PresetEdit4.Visible = True
            Else
                Me.Pnl_PresetEdit1.Visible = True
                Me.Pnl_PresetEdit2.Visible = False
                Me.Pnl_PresetEdit3.Visible = False
                Me.Pnl_PresetEdit4.Visible = False

            End If

        End If


    End Sub

    '
    '// 機能     : ボタンイベント	新規作成
    '//            シンプルは一から設定
    '// 返り値   : なし
    Private Sub Tsb_PresetNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PresetNew.Click
        Dim s As String
        ' The default preset is looked up next to the executable, not in the current working
        ' directory.
        s = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & CONST_PRESET_DEF
        '新規作成時は既定PRESET情報を設定
        Call Fnc_SetPresetEdit(s)

        '条件設定情報一覧選択項目クリア
        Me.Dgr_PresetList.ClearSelection()

        ' Fnc_SetPresetEdit stored the default file's path as the full path. It is reset here so
        ' the new preset is not tied to the default file.
        Prv_SaveFileName = My.Resources.NoName
        Prv_FullPathSaveFileName = ""

        '対象パネルのボタン生存設定
        Call Fnc_BtnEnabled(CONST_MODE_UPD)

    End Sub

#End Region

#Region "内部処理"
    '
    '// 機能     : プリセットファイルを読み込み、編集画面に表示する
    '// 引数     : Arg_FileName = プリセットファイル(フルパス)
    '// 返り値   : なし
    Private Sub Fnc_SetPresetEdit(ByVal Arg_FileName As String)

        ' Loading replaces the contents of Prv_PresetIni before the screen is updated from it.
        ' Prv_SaveFileName is not changed here, so the label keeps its previous text.
        Prv_PresetIni.Load(Arg_FileName)
        Prv_FullPathSaveFileName = Arg_FileName

        Call Fnc_SetParameter()

        '読み込んだままの状態
        Call Fnc_BtnEnabled(CONST_MODE_DSP)

    End Sub

    '
    '// 機能     : Prv_PresetIni の内容を編集画面に設定する(保存処理の逆)
    '//            ファイルにないキーは画面の現在値のまま
    '// 返り値   : なし
    Private Sub Fnc_SetParameter()

        Dim Data As String
        Dim sigmaLevel As Decimal
        Dim CurrentRangeAValue As Decimal
        Dim TempCurrentRange As String
        Dim Pos As Integer

        ' The numeric defaults pass through Utl_UnlocalizeDecSepa to match the file text. Every
        ' value read goes through Utl_LocalizeDecSepa before CDec, so file numbers and on-screen
        ' numbers can use different decimal separators.
        With Prv_PresetIni
            ' ー基本ー
            Cmb_Wiring.SelectedIndex = IndexOfCombobox(Cmb_Wiring, .GetVal("Basic", "Wiring", SelectedComboKey(Cmb_Wiring)))
            ' For an ON/OFF pair, the file value "1" selects ON and any other value selects OFF.
            ' The default comes from the pair's current state, so a missing key keeps it.
            If .GetVal("Basic", "ClampOP", IIf(Rad_Clamp_ON.Checked, "1", "0").ToString) = "1" Then
                Rad_Clamp_ON.Checked = True
            Else
                Rad_Clamp_OFF.Checked = True
            End If
            Cmb_VoltRange.SelectedIndex = IndexOfCombobox(Cmb_VoltRange, .GetVal("Basic", "VoltRange", SelectedComboKey(Cmb_VoltRange)))
            ' CH1 holds set 1 and CH4 set 2; each sensor selects its own range list.
            Cmb_SensorType_1.SelectedIndex = IndexOfCombobox(Cmb_SensorType_1, .GetVal("Basic", "SensorType.CH1", SelectedComboKey(Cmb_SensorType_1)))
            ' The range list for the sensor just chosen must be set before the stored range is
            ' looked up, or the range key could be searched for in the wrong list.
            Call Fnc_Set_CurrentRange_1()
            Cmb_CurrentRange_1.SelectedIndex = IndexOfCombobox(Cmb_CurrentRange_1, .GetVal("Basic", "CurrentRange.CH1", SelectedComboKey(Cmb_CurrentRange_1)))
            Cmb_SensorType_2.SelectedIndex = IndexOfCombobox(Cmb_SensorType_2, .GetVal("Basic", "SensorType.CH4", SelectedComboKey(Cmb_SensorType_2)))
            Call Fnc_Set_CurrentRange_2()
            Cmb_CurrentRange_2.SelectedIndex = IndexOfCombobox(Cmb_CurrentRange_2, .GetVal("Basic", "CurrentRange.CH4", SelectedComboKey(Cmb_CurrentRange_2)))
            Num_CtRatio_1.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Basic", "CtRatio.CH1", Utl_UnlocalizeDecSepa(Num_CtRatio_1.Value.ToString))))
            Num_CtRatio_2.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Basic", "CtRatio.CH4", Utl_UnlocalizeDecSepa(Num_CtRatio_2.Value.ToString))))
            Num_VtRatio.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Basic", "VtRatio", Utl_UnlocalizeDecSepa(Num_VtRatio.Value.ToString))))
            Cmb_DCRange.SelectedIndex = IndexOfCombobox(Cmb_DCRange, .GetVal("Basic", "DCRange.CH1", SelectedComboKey(Cmb_DCRange)))
            Num_NominalVoltage.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Basic", "NominalVoltage", Utl_UnlocalizeDecSepa(Num_NominalVoltage.Value.ToString))))
            Cmb_Frequency.SelectedIndex = IndexOfCombobox(Cmb_Frequency, .GetVal("Basic", "Freq", SelectedComboKey(Cmb_Frequency)))
            ' Fnc_ViewChange runs once all basic settings are on screen, before the measurement
            ' values are read.
            Call Fnc_ViewChange()

            ' ー測定ー 測定間隔が契約間隔・機械間隔の一覧を決めるため先に設定
            Cmb_DemandMeasureCycle.SelectedIndex = IndexOfCombobox(Cmb_DemandMeasureCycle, .GetVal("Measurement", "Dem.MCyc", SelectedComboKey(Cmb_DemandMeasureCycle)))
            Cmb_DemandWarningCycle.SelectedIndex = IndexOfCombobox(Cmb_DemandWarningCycle, .GetVal("Measurement", "Dem.WCyc", SelectedComboKey(Cmb_DemandWarningCycle)))
            Num_DemandVal.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Dem.Target", Utl_UnlocalizeDecSepa(Num_DemandVal.Value.ToString))))
            Cmb_DemandUnit.SelectedIndex = IndexOfCombobox(Cmb_DemandUnit, .GetVal("Measurement", "Dem.Unit", SelectedComboKey(Cmb_DemandUnit)))
            ' This pair is the reverse of the others: "0" selects THD_F and any other value
            ' selects THD_R.
            If .GetVal("Measurement", "Harm.THD", IIf(Rad_Harmonic_THD_F.Checked, "0", "1").ToString) = "0" Then
                Rad_Harmonic_THD_F.Checked = True
            Else
                Rad_Harmonic_THD_R.Checked = True
            End If
            Prv_DisplayData_V = Split(.GetVal("Measurement", "Harm.Vacc", String.Join(",", Prv_DisplayData_V)), ",")
            Prv_DisplayData_A = Split(.GetVal("Measurement", "Harm.Aacc", String.Join(",", Prv_DisplayData_A)), ",")
            If .GetVal("Measurement", "Harm.Hold", IIf(Rad_Harmonic_MaxHold_ON.Checked, "1", "0").ToString) = "1" Then
                Rad_Harmonic_MaxHold_ON.Checked = True
            Else
                Rad_Harmonic_MaxHold_OFF.Checked = True
            End If
            Num_Hysteresis.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.His", Utl_UnlocalizeDecSepa(Num_Hysteresis.Value.ToString))))

            ' The file holds volts and amperes, the screen percentages of the nominal voltage and
            ' of the current range, as in Tsb_PresetSave_Click.
            sigmaLevel = Num_NominalVoltage.Value
            ' The full-scale current is taken from the highest-index entry of channel 1's range
            ' list. If that entry is "AUTO", the entry before it is used. Each entry must end in
            ' "A" or "mA" with a number in front.
            TempCurrentRange = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 1)
            If TempCurrentRange = "AUTO" Then
                TempCurrentRange = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 2)
            End If
            If (TempCurrentRange.Contains("mA")) Then
                TempCurrentRange = TempCurrentRange.Substring(0, TempCurrentRange.LastIndexOf("mA"))
                ' Milliampere entries are scaled to amperes. For example, "500mA" gives 500 *
                ' 0.001 = 0.5 A, and "50A" gives 50 A.
                CurrentRangeAValue = 0.001D
            Else
                TempCurrentRange = TempCurrentRange.Substring(0, TempCurrentRange.LastIndexOf("A"))
                CurrentRangeAValue = 1.0D
            End If
            CurrentRangeAValue = CurrentRangeAValue * CDec(TempCurrentRange)

            ' The default for each enable flag is the checkbox's Tag text, not its checked state.
            ' Only "1" checks the box.
            Chk_Transient.Checked = (.GetVal("Measurement", "Quality.TrsEna", Chk_Transient.Tag.ToString) = "1")
            Num_Transient.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.Trs", Utl_UnlocalizeDecSepa(Num_Transient.Value.ToString))))
            Chk_Swell.Checked = (.GetVal("Measurement", "Quality.SwlEna", Chk_Swell.Tag.ToString) = "1")
            Num_Swell.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.Swl", Utl_UnlocalizeDecSepa((Num_Swell.Value * sigmaLevel / 100).ToString)))) * 100 / sigmaLevel
            Chk_Dip.Checked = (.GetVal("Measurement", "Quality.DipEna", Chk_Dip.Tag.ToString) = "1")
            Num_Dip.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.Dip", Utl_UnlocalizeDecSepa((Num_Dip.Value * sigmaLevel / 100).ToString)))) * 100 / sigmaLevel
            Chk_Intrupt.Checked = (.GetVal("Measurement", "Quality.IntEna", Chk_Intrupt.Tag.ToString) = "1")
            Num_Intrupt.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.Int", Utl_UnlocalizeDecSepa((Num_Intrupt.Value * sigmaLevel / 100).ToString)))) * 100 / sigmaLevel
            Chk_InrushCurrent.Checked = (.GetVal("Measurement", "Quality.IrcEna", Chk_InrushCurrent.Tag.ToString) = "1")
            ' Inrush current is stored in amperes and shown as a percentage of that full-scale
            ' current. For example, with a 50 A range, a stored 1.5 shows as 1.5 * 100 / 50 = 3.
            Num_InrushCurrent.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "Quality.Irc", Utl_UnlocalizeDecSepa((Num_InrushCurrent.Value * CurrentRangeAValue / CDec(100)).ToString)))) * 100 / CurrentRangeAValue

            ' The default "" matches no case, so a missing or unknown filter code leaves the four
            ' radio buttons as they are. The record type selection below works the same way.
            Select Case .GetVal("Measurement", "Flk.Filter", "")
                Case "0" : Rad_Flicker_Filter_230V.Checked = True
                Case "1" : Rad_Flicker_Filter_220V.Checked = True
                Case "2" : Rad_Flicker_Filter_120V.Checked = True
                Case "3" : Rad_Flicker_Filter_100V.Checked = True
            End Select
            Num_PACondenser_PowerFactor.Value = CDec(Utl_LocalizeDecSepa(.GetVal("Measurement", "C.PF", Utl_UnlocalizeDecSepa(Num_PACondenser_PowerFactor.Value.ToString))))

            ' ー記録ー
            If .GetVal("Rec", "Item.Harm", IIf(Rad_INH_Record_ON.Checked, "1", "0").ToString) = "1" Then
                Rad_INH_Record_ON.Checked = True
            Else
                Rad_INH_Record_OFF.Checked = True
            End If
            If .GetVal("Rec", "Item.Events", IIf(Rad_EVT_Record_ON.Checked, "1", "0").ToString) = "1" Then
                Rad_EVT_Record_ON.Checked = True
            Else
                Rad_EVT_Record_OFF.Checked = True
            End If
            Cmb_MachineInterval.SelectedIndex = IndexOfCombobox(Cmb_MachineInterval, .GetVal("Rec", "Interval", SelectedComboKey(Cmb_MachineInterval)))
            Cmb_SaveLocation.SelectedIndex = IndexOfCombobox(Cmb_SaveLocation, .GetVal("Rec", "Media", SelectedComboKey(Cmb_SaveLocation)))
            Select Case .GetVal("Rec", "Type", "")
                Case "0" : Rad_SydFlg.Checked = True        ' 測定
                Case "1" : Rad_RzkFlg.Checked = True        ' 時限
                Case "2" : Rad_JknFlg.Checked = True        ' 測定＋時限
            End Select

            ' An empty date or time leaves the picker as it is.
            Data = .GetVal("Rec", "Time.Start", "")
            ' Only the time of day is taken from the file. The date part is always today, so
            ' "08:30:00" gives today at 8:30.
            If Data <> "" Then Dtp_JknStaTime.Value = Date.Today + TimeSpan.Parse(Data)
            Data = .GetVal("Rec", "Time.End", "")
            If Data <> "" Then Dtp_JknEndTime.Value = Date.Today + TimeSpan.Parse(Data)
            Data = .GetVal("Rec", "Date.Start", "")
            If Data <> "" Then Dtp_JknStaDate.Value = CDate(Data)
            Data = .GetVal("Rec", "Date.End", "")
            If Data <> "" Then Dtp_JknEndDate.Value = CDate(Data)
            ' "yyyy/MM/dd-HH:mm:ss": the time follows the last "-".
            Data = .GetVal("Rec", "Datetime.Start", "")
            ' A missing key returns "", where LastIndexOf gives -1, so both pickers are left
            ' unchanged. Pos must be above 0, so a "-" in the first position is also skipped.
            Pos = Data.LastIndexOf("-")
            If Pos > 0 Then
                Dtp_RzkStaDate.Value = CDate(Data.Substring(0, Pos))
                Dtp_RzkStaTime.Value = Date.Today + TimeSpan.Parse(Data.Substring(Pos + 1))
            End If
            Data = .GetVal("Rec", "Datetime.Stop", "")
            Pos = Data.LastIndexOf("-")
            If Pos > 0 Then
                Dtp_RzkEndDate.Value = CDate(Data.Substring(0, Pos))
                Dtp_RzkEndTime.Value = Date.Today + TimeSpan.Parse(Data.Substring(Pos + 1))
            End If

            ' ーその他ー
            If .GetVal("Other", "Buzzer", IIf(Rad_Buzzer_ON.Checked, "1", "0").ToString) = "1" Then
                Rad_Buzzer_ON.Checked = True
            Else
                Rad_Buzzer_OFF.Checked = True
            End If
            ' "07-045" gives 07 and 045.
            Data = .GetVal("Other", "ID", Txt_IdNumber1.Text & "-" & Txt_IdNumber2.Text)
            Pos = Data.IndexOf("-")
            If Pos >= 0 Then
                Txt_IdNumber1.Text = Data.Substring(0, Pos)
                Txt_IdNumber2.Text = Data.Substring(Pos + 1)
            End If
            Cmb_Language.SelectedIndex = IndexOfCombobox(Cmb_Language, .GetVal("Other", "Lang", SelectedComboKey(Cmb_Language)))
            Cmb_DateFormat.SelectedIndex = IndexOfCombobox(Cmb_DateFormat, .GetVal("Other", "DateFormat", SelectedComboKey(Cmb_DateFormat)))
        End With

    End Sub

    '
    '// 機能     : ボタンの生存設定
    '//            CONST_MODE_DSP : 読み込んだまま(保存不可)
    '//            CONST_MODE_UPD : 編集あり(保存可)
    '// 返り値   : なし
    Private Sub Fnc_BtnEnabled(ByVal Arg_Mode As String)

        ' Only CONST_MODE_UPD enables saving; any other mode string disables it. The file name
        ' label is refreshed on every call, whatever the mode.
        Tsb_PresetSave.Enabled = (Arg_Mode = CONST_MODE_UPD)
        Lbl_FileName.Text = Prv_SaveFileName

    End Sub
#End Region

End Class
