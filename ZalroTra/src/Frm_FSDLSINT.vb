' A settings dialog for three linked choices: demand measure cycle, demand warning cycle and
' machine interval, each picked from a combobox. On load, the lists come from preset key arrays in
' Com6315.Env, and the stored SyncSetting values are preselected. Changing the measure cycle
' rebuilds the other two lists from presets keyed by the chosen cycle. OK checks that all three
' have a selection, copies the selected keys into the fields behind the read-only properties,
' writes them back to SyncSetting and saves. Callers should read the properties only after a
' DialogResult of OK, since the fields are assigned nowhere else.
Imports CyteVik.Mod_MCALKEWC

Public Class Frm_FSDLSINT

    Private _DemandMeasureCycle As String
    Public ReadOnly Property DemandMeasureCycle As String
        Get
            Return Me._DemandMeasureCycle
        End Get
    End Property
    Private _DemandWarningCycle As String
    Public ReadOnly Property DemandWarningCycle As String
        Get
            Return Me._DemandWarningCycle
        End Get
    End Property
    Private _MachineInterval As String
    Public ReadOnly Property MachineInterval As String
        Get
            Return Me._MachineInterval
        End Get
    End Property

    Private Sub Frm_FSDLSINT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ValueArray() As String
        Dim Ex As Exception
        Try
            '需量周期密码
            ValueArray = {}
            Com6315.Env.GetKeyValueArray("PresetDemandMeasureCycleList", ValueArray)
            ArrayToCombobox(Me.Cmb_DemandMeasureCycle, ValueArray)
            ' Selecting a cycle here raises SelectedIndexChanged, which fills the warning and
            ' machine interval lists for that cycle before they are preselected below; "13" is
            ' used when no value is stored.
            Me.Cmb_DemandMeasureCycle.SelectedIndex = IndexOfCombobox(Me.Cmb_DemandMeasureCycle, Com6315.Env.GetValue("SyncSetting", "DemandMeasureCycle", "13"))

            '需量预报警周期
            ' The general preset list is loaded only when no cycle is selected, so the
            ' cycle-specific warning list from the change handler is kept.
            If Me.Cmb_DemandMeasureCycle.SelectedIndex = -1 Then
                ValueArray = {}
                Com6315.Env.GetKeyValueArray("PresetDemandWarningCycleList", ValueArray)
                ArrayToCombobox(Me.Cmb_DemandWarningCycle, ValueArray)
            End If
            Me.Cmb_DemandWarningCycle.SelectedIndex = IndexOfCombobox(Me.Cmb_DemandWarningCycle, Com6315.Env.GetValue("SyncSetting", "DemandWarningCycle", "11"))

            '机械和差防止时限
            Me.Cmb_MachineInterval.SelectedIndex = IndexOfCombobox(Me.Cmb_MachineInterval, Com6315.Env.GetValue("SyncSetting", "MachineInterval", "1"))

        Catch ex1 As Exception
            ' Any failure ends loading at that step with no message, leaving the remaining
            ' comboboxes as they were.
            Ex = ex1
        End Try
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        Dim Ex As Exception
        Try
            '檢查輸入欄位
            If Me.Cmb_DemandMeasureCycle.SelectedIndex = -1 Then
                MessageBox.Show(My.Resources.DemandMeasureCycleNoneError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If Me.Cmb_DemandWarningCycle.SelectedIndex = -1 Then
                MessageBox.Show(My.Resources.DemandWarningCycleNoneError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If Me.Cmb_MachineInterval.SelectedIndex = -1 Then
                MessageBox.Show(My.Resources.MachineIntervalNoneError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            '記錄使用者輸入值
            Me._DemandMeasureCycle = SelectedComboKey(Me.Cmb_DemandMeasureCycle)
            Me._DemandWarningCycle = SelectedComboKey(Me.Cmb_DemandWarningCycle)
            Me._MachineInterval = SelectedComboKey(Me.Cmb_MachineInterval)

            Com6315.Env.SetValue("SyncSetting", "DemandMeasureCycle", Me.DemandMeasureCycle)
            Com6315.Env.SetValue("SyncSetting", "DemandWarningCycle", Me.DemandWarningCycle)
            Com6315.Env.SetValue("SyncSetting", "MachineInterval", Me.MachineInterval)
            Com6315.Env.Save()

            ' DialogResult OK tells the caller that the properties now hold the chosen keys; if
            ' validation returns early, the dialog stays open.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex1 As Exception
            Ex = ex1
        End Try

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Cmb_DemandMeasureCycle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_DemandMeasureCycle.SelectedIndexChanged
        Dim SelectedKey As String
        Dim Result As Integer
        Dim ValueArray() As String
        Dim EnvString As String
        SelectedKey = SelectedComboKey(Me.Cmb_DemandMeasureCycle)
        '需量预报警周期, 与需量周期密码相关, 但周期密码为99, 不可设定预报警周期, 设为0, 并disable combobox
        With Me.Cmb_DemandWarningCycle
            ValueArray = {}
            ' The list key embeds the selected cycle, so cycle "13" reads
            ' PresetDemandWarningCycle13List.
            EnvString = String.Concat("PresetDemandWarningCycle", SelectedKey, "List")
            Result = Com6315.Env.GetKeyValueArray(EnvString, ValueArray)
            ArrayToCombobox(Me.Cmb_DemandWarningCycle, ValueArray)
            .SelectedIndex = 0
            ' With cycle "99" the box is disabled but keeps index 0 selected, so the OK check
            ' still passes and that first entry is saved.
            If SelectedKey = "99" Then
                .Enabled = False
            Else
                .Enabled = True
            End If
        End With
        '机械和差防止时限, 与需量周期密码相关
        With Me.Cmb_MachineInterval
            ValueArray = {}
            EnvString = String.Concat("PresetMachineInterval", SelectedKey, "List")
            Result = Com6315.Env.GetKeyValueArray(EnvString, ValueArray)
            ArrayToCombobox(Me.Cmb_MachineInterval, ValueArray)
            ' Defaults to the last preset; if the list is empty, Count - 1 is -1, leaving no
            ' selection, and OK then reports the missing machine interval.
            .SelectedIndex = .Items.Count - 1
        End With
    End Sub
End Class
