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
    ''' Mode code passed to Fnc_BtnEnabled when a new preset is started.
    ''' </summary>
    Private Const CONST_MODE_UPD As String = "EDT"
    Private Const CONST_PRESET_DEF As String = "preset.def"
#End Region

#Region "変数定義"

    '最後に保存したファイル名
    Private Prv_SaveFileName As String
    Private Prv_FullPathSaveFileName As String

#End Region

    '
    '// 機能     : 初期化処理
    '//            プログラムロード時に1度だけ実行する
    '// 返り値   : なし
    '//
    Public Sub Initialize()

        '変数の初期化
        Me.Prv_SaveFileName = My.Resources.NoName
        ' An empty full path pairs with the NoName title until a file name is recorded.
        Me.Prv_FullPathSaveFileName = ""

        ' Fills the combo boxes before the full refresh that follows.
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

        Dim Ary_Str() As String, Ret_Val As Integer

        With Me.Cmb_Wiring
            ' ReDim to -1 gives a zero-length array, so each key is read into an empty array
            ' rather than into the previous key's values.
            ReDim Ary_Str(-1)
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
        ' One read feeds both sensor combos, so the two always offer the same list.
        Call ArrayToCombobox(Me.Cmb_SensorType_1, Ary_Str)
        Call ArrayToCombobox(Me.Cmb_SensorType_2, Ary_Str)

        ReDim Ary_Str(-1)
        Ret_Val = Com6315.Env.GetKeyValueArray("PresetCurrentRangeList", Ary_Str)
        Call ArrayToCombobox(Me.Cmb_CurrentRange_1, Ary_Str)
        ' Runs after the items for Cmb_CurrentRange_1 are loaded. Cmb_CurrentRange_2 gets its own
        ' call once its items are loaded.
        Call Fnc_Set_CurrentRange_1()

        ReDim Ary_Str(-1)
        ' The current range list is read again for the second combo instead of reusing the array
        ' from the first read.
        Ret_Val = Com6315.Env.GetKeyValueArray("PresetCurrentRangeList", Ary_Str)
        Call ArrayToCombobox(Me.Cmb_CurrentRange_2, Ary_Str)
        Call Fnc_Set_CurrentRange_2()

        With Me.Cmb_DCRange
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetDCRangeList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_DCRange, Ary_Str)

            ' The default is the item that IndexOfCombobox matches to "1", and it is applied only
            ' after the list has been filled.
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

        ' Called after the warning cycle list is filled, and before the remaining lists are
        ' loaded.
        Call Fnc_Set_DemandWarningCycle()

        With Me.Cmb_MachineInterval
            ReDim Ary_Str(-1)
            Ret_Val = Com6315.Env.GetKeyValueArray("PresetMachineIntervalList", Ary_Str)
            Call ArrayToCombobox(Me.Cmb_MachineInterval, Ary_Str)
        End With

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

        Me.Grp_PresetMain.Dock = DockStyle.Fill
        ' All four page panels are moved into Pnl_PresetEdit. Because each is then docked to fill
        ' it, they sit on top of each other, and only their Visible flags decide which page the
        ' user sees.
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

        ' Runs after every panel and group box has been docked.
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

        ' AfterSelect can arrive with no selected node, and then every panel is left as it was.
        If Me.Trv_PresetNavi.SelectedNode Is Nothing = False Then

            ' Every tree node needs a Tag. A node whose Tag is Nothing fails at this ToString
            ' call.
            s = Me.Trv_PresetNavi.SelectedNode.Tag.ToString

            '選択された項目により、対象パネルを表示設定
            If s = "EDIT2" Then
                ' Each branch sets all four flags, so exactly one page is visible after any node
                ' is selected.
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
                ' Any Tag other than EDIT2, EDIT3 or EDIT4 falls through to page 1, including an
                ' unknown Tag.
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
        ' For example, a startup folder of C:\App gives C:\App\preset.def, the file that a new
        ' preset starts from.
        s = Application.StartupPath & IO.Path.DirectorySeparatorChar & CONST_PRESET_DEF
        '新規作成時は既定PRESET情報を設定
        Call Fnc_SetPresetEdit(s)

        '条件設定情報一覧選択項目クリア
        Me.Dgr_PresetList.ClearSelection()

        ' Resets the save names to the same values Initialize uses: the NoName title and an empty
        ' full path.
        Prv_SaveFileName = My.Resources.NoName
        Prv_FullPathSaveFileName = ""

        '対象パネルのボタン生存設定
        Call Fnc_BtnEnabled(CONST_MODE_UPD)

    End Sub

#End Region

End Class
