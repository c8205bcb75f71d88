' Handles the input events of the preset editing control. Fnc_CheckInput validates the required
' selections and the recording ranges. Entering a grid row loads that preset file into the editor.
' Changing a sensor type rebuilds its current-range list, and changing the demand measure cycle
' rebuilds the warning-cycle and device-interval lists. Changes to voltage range, VT ratio or
' nominal voltage rerun Num_ValueChanged on the transient, swell, dip and interruption boxes, and
' channel 1 changes rerun it on inrush current. Nearly every edit handler ends with
' Fnc_BtnEnabled(CONST_MODE_UPD), and a toolbar button sets a chosen meter's clock over IF_CMD
' calls.
Option Explicit On

Imports CyteVik.Mod_MCALKEWC
Imports FENVILOR_File
Imports Commons.Commons
Imports CyteVik
Imports CyteVik.Mod_MCALSRPT

Partial Public Class Usc_Preset
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, since each later block only
    ''' runs while Ret is still True. The navigation tree is moved to the page that holds the
    ''' failing control ("Basic", "Measurement" or "Rec") and that control gets focus, so the user
    ''' sees one message about one control. Returns True only when every check passes.
    ''' </summary>
    Private Function Fnc_CheckInput() As Boolean

        Dim Ret As Boolean = True

        Dim wEdt As String
        Dim wDispDetail As String = ""
        Dim wdt As String = ""

        wEdt = ""

        ' Taking focus away from the control being edited lets its LostFocus handling run first,
        ' such as the blank NumericUpDown reset below, before any value is read.
        Trv_PresetNavi.Focus()

        If Ret = True Then
            ' An empty key is treated as "nothing chosen". A combo left at SelectedIndex -1, for
            ' example because its settings list came back empty, fails here with PresetSelError.
            Select Case SelectedComboKey(Cmb_Wiring)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_Wiring.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_VoltRange)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_VoltRange.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_SensorType_1)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_SensorType_1.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_SensorType_2)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_SensorType_2.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_CurrentRange_1)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_CurrentRange_1.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_CurrentRange_2)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_CurrentRange_2.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_DCRange)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_DCRange.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_Frequency)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Basic")
                    Cmb_Frequency.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_DemandMeasureCycle)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Measurement")
                    Cmb_DemandMeasureCycle.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_DemandWarningCycle)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Measurement")
                    Cmb_DemandWarningCycle.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_DemandUnit)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Measurement")
                    Cmb_DemandUnit.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_MachineInterval)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Rec")
                    Cmb_MachineInterval.Focus()
            End Select
        End If

        If Ret = True Then
            Select Case SelectedComboKey(Cmb_SaveLocation)
                Case ""
                    Ret = False
                    wDispDetail = My.Resources.PresetSelError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Rec")
                    Cmb_SaveLocation.Focus()
            End Select
        End If

        ' The fixed-width "yyyyMMdd" + "HHmmss" strings sort in the same order as the moments they
        ' encode, so a plain string comparison orders start and end. For example, with equal
        ' dates, a start of 100000 against an end of 095959 compares greater and is rejected.
        ' Equal start and end pass, because only a strictly greater start fails.
        If Ret = True AndAlso Rad_RzkFlg.Checked = True Then
            wdt = Dtp_RzkStaDate.Value.ToString("yyyyMMdd") & Dtp_RzkStaTime.Value.ToString("HHmmss")
            wEdt = Dtp_RzkEndDate.Value.ToString("yyyyMMdd") & Dtp_RzkEndTime.Value.ToString("HHmmss")
            If wdt > wEdt Then
                Ret = False
                wDispDetail = My.Resources.PresetRangeError
                Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Rec")
                Dtp_RzkStaDate.Focus()
            End If
        End If

        ' The time-of-day and the date are compared separately, not as one timestamp. A start time
        ' of 220000 with an end time of 020000 fails on "220000" > "020000", even when the end
        ' date is days later. The time check runs first, so its error and focus take precedence
        ' over the date check.
        If Ret = True AndAlso Rad_JknFlg.Checked = True Then
            wdt = Dtp_JknStaTime.Value.ToString("HHmmss")
            wEdt = Dtp_JknEndTime.Value.ToString("HHmmss")
            If wdt > wEdt Then
                Ret = False
                wDispDetail = My.Resources.PresetRangeError
                Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Rec")
                Dtp_JknStaTime.Focus()
            End If

            If Ret = True Then
                wdt = Dtp_JknStaDate.Value.ToString("yyyyMMdd")
                wEdt = Dtp_JknEndDate.Value.ToString("yyyyMMdd")
                If wdt > wEdt Then
                    Ret = False
                    wDispDetail = My.Resources.PresetRangeError
                    Trv_PresetNavi.SelectedNode = Trv_PresetNavi.Nodes("Rec")
                    Dtp_JknStaDate.Focus()
                End If
            End If
        End If

        ' Only the message from the single failing check is shown, after the tree page and focus
        ' have already been moved to that control.
        If Ret = False Then
            MessageBox.Show(wDispDetail, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return Ret
    End Function

    Private Sub Dgr_PresetList_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_PresetList.RowEnter

        ' Mono raises RowEnter for a row added with Rows.Add(values) before its values are set;
        ' the row is entered again once it holds its file name.
        If Dgr_PresetList.Item("FullPathFileName", e.RowIndex).Value Is Nothing Then Exit Sub
        ' The full path is what Fnc_SetPresetEdit loads into the editor, while the file name
        ' column supplies the save name below.
        Dim wFile As String = Dgr_PresetList.Item("FullPathFileName", e.RowIndex).Value.ToString
        Prv_SaveFileName = Dgr_PresetList.Item("FileName", e.RowIndex).Value.ToString
        ' Replace strips every occurrence of CONST_PRESET_EXT anywhere in the name, not only a
        ' trailing one, so Prv_SaveFileName holds the bare name used when the preset is saved
        ' again.
        Prv_SaveFileName = Prv_SaveFileName.Replace(CONST_PRESET_EXT, "")

        Fnc_SetPresetEdit(wFile)
    End Sub

    Private Sub NumericUpDown_LostFocus(sender As Object, e As System.EventArgs) _
    Handles Num_VtRatio.LostFocus, _
    Num_NominalVoltage.LostFocus, _
    Num_CtRatio_1.LostFocus, _
    Num_CtRatio_2.LostFocus, _
    Num_DemandVal.LostFocus, _
    Num_Transient.LostFocus, _
    Num_Hysteresis.LostFocus, _
    Num_InrushCurrent.LostFocus, _
    Num_Intrupt.LostFocus, _
    Num_Dip.LostFocus, _
    Num_Swell.LostFocus, _
    Num_PACondenser_PowerFactor.LostFocus

        ' Shared by every NumericUpDown listed in the Handles clause; the sender is the box that
        ' lost focus.
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        With nud
            ' A box cleared by the user has empty Text. It is reset to its Minimum, and the Text
            ' is written back explicitly so the number is shown even when Value already equalled
            ' Minimum and did not change.
            If .Text = "" Then
                .Value = .Minimum
                .Text = .Value.ToString()
            End If
        End With
    End Sub

    Private Sub Txt_IdNumber1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_IdNumber1.KeyPress
        ' Keys.D0 to Keys.D9 have the same codes as the characters "0" to "9", so only digits and
        ' backspace reach the box. Anything else, including a minus sign or a decimal point, is
        ' swallowed by setting Handled. Pasted text does not pass through KeyPress.
        If (e.KeyChar < ChrW(Keys.D0) Or e.KeyChar > ChrW(Keys.D9)) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_IdNumber2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_IdNumber2.KeyPress
        ' Same digit-and-backspace filter as the first ID box.
        If (e.KeyChar < ChrW(Keys.D0) Or e.KeyChar > ChrW(Keys.D9)) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the channel 1 current-range list from the settings list named after the sensor key.
    ''' For example, key K reads "PresetCurrentRangeKList". A default entry is then selected by the
    ''' sensor's display text, not its key.
    ''' </summary>
    Private Sub Fnc_Set_CurrentRange_1()

        Dim wInfo() As String
        Dim wKeisu As Integer
        Dim wKey1 As String
        Dim wKey2 As String

        wKey1 = SelectedComboKey(Cmb_SensorType_1)
        wKey2 = "PresetCurrentRange" & wKey1 & "List"

        wInfo = New String() {}
        wKeisu = Com6315.Env.GetKeyValueArray(wKey2, wInfo)

        ArrayToCombobox(Cmb_CurrentRange_1, wInfo)

        Select Case Cmb_SensorType_1.Text
            ' These sensors default to the second entry, so their list must hold at least two
            ' items or setting SelectedIndex throws.
            Case CONST_CLAMP_8128, CONST_CLAMP_8127, CONST_CLAMP_8126, CONST_CLAMP_8125, CONST_CLAMP_8124, CONST_CLAMP_8146, CONST_CLAMP_8147, CONST_CLAMP_8148
                Cmb_CurrentRange_1.SelectedIndex = 1
            ' This sensor defaults to the third entry and needs at least three items.
            Case CONST_CLAMP_8129
                Cmb_CurrentRange_1.SelectedIndex = 2
            Case Else
                ' Every other sensor takes the last entry. An empty list gives Count - 1 = -1,
                ' which leaves nothing selected, and Fnc_CheckInput then rejects the empty current
                ' range.
                Cmb_CurrentRange_1.SelectedIndex = Cmb_CurrentRange_1.Items.Count - 1
        End Select

    End Sub

    ''' <summary>
    ''' Channel 2 counterpart of Fnc_Set_CurrentRange_1. It reads the list named after
    ''' Cmb_SensorType_2's key and uses the same default-index rules and item-count needs.
    ''' </summary>
    Private Sub Fnc_Set_CurrentRange_2()

        Dim wInfo() As String
        Dim wKeisu As Integer
        Dim wKey1 As String
        Dim wKey2 As String

        wKey1 = SelectedComboKey(Cmb_SensorType_2)
        wKey2 = "PresetCurrentRange" & wKey1 & "List"

        wInfo = New String() {}
        wKeisu = Com6315.Env.GetKeyValueArray(wKey2, wInfo)

        ArrayToCombobox(Cmb_CurrentRange_2, wInfo)

        Select Case Cmb_SensorType_2.Text
            Case CONST_CLAMP_8128, CONST_CLAMP_8127, CONST_CLAMP_8126, CONST_CLAMP_8125, CONST_CLAMP_8124, CONST_CLAMP_8146, CONST_CLAMP_8147, CONST_CLAMP_8148
                Cmb_CurrentRange_2.SelectedIndex = 1
            Case CONST_CLAMP_8129
                Cmb_CurrentRange_2.SelectedIndex = 2
            Case Else
                Cmb_CurrentRange_2.SelectedIndex = Cmb_CurrentRange_2.Items.Count - 1
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons, so a switch raises it twice, once for the button
    ''' unchecked and once for the one checked. Both passes read the current Checked states and end
    ''' in the same result. The Rzk pickers are enabled only for Rad_RzkFlg, the Jkn pickers only
    ''' for Rad_JknFlg, and neither set for any other state. This matches Fnc_CheckInput, which only
    ''' checks the range of the checked mode.
    ''' </summary>
    Private Sub Rad_JknFlg_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_JknFlg.CheckedChanged, Rad_RzkFlg.CheckedChanged, Rad_SydFlg.CheckedChanged
        If Rad_JknFlg.Checked = True Then
            Dtp_RzkStaDate.Enabled = False
            Dtp_RzkStaTime.Enabled = False
            Dtp_RzkEndDate.Enabled = False
            Dtp_RzkEndTime.Enabled = False
            Dtp_JknStaTime.Enabled = True
            Dtp_JknEndTime.Enabled = True
            Dtp_JknStaDate.Enabled = True
            Dtp_JknEndDate.Enabled = True
        Else
            If Rad_RzkFlg.Checked = True Then
                Dtp_RzkStaDate.Enabled = True
                Dtp_RzkStaTime.Enabled = True
                Dtp_RzkEndDate.Enabled = True
                Dtp_RzkEndTime.Enabled = True
                Dtp_JknStaTime.Enabled = False
                Dtp_JknEndTime.Enabled = False
                Dtp_JknStaDate.Enabled = False
                Dtp_JknEndDate.Enabled = False
            Else
                Dtp_RzkStaDate.Enabled = False
                Dtp_RzkStaTime.Enabled = False
                Dtp_RzkEndDate.Enabled = False
                Dtp_RzkEndTime.Enabled = False
                Dtp_JknStaTime.Enabled = False
                Dtp_JknEndTime.Enabled = False
                Dtp_JknStaDate.Enabled = False
                Dtp_JknEndDate.Enabled = False
            End If
        End If

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_Wiring_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_Wiring.SelectionChangeCommitted
        ' The view is updated for the new wiring before the button state is refreshed.
        Fnc_ViewChange()
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_Clamp_ON_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_Clamp_ON.CheckedChanged, Rad_Clamp_OFF.CheckedChanged
        Fnc_ViewChange()
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_VoltRange_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_VoltRange.SelectionChangeCommitted
        ' Fnc_ChangeVRange runs first, so the four Num_ValueChanged calls that follow run after
        ' the range change. Num_ValueChanged is called directly with the box as sender and Nothing
        ' as event args.
        Fnc_ChangeVRange()

        Num_ValueChanged(Num_Transient, Nothing)
        Num_ValueChanged(Num_Swell, Nothing)
        Num_ValueChanged(Num_Dip, Nothing)
        Num_ValueChanged(Num_Intrupt, Nothing)

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_VtRatio_ValueChanged(sender As Object, e As System.EventArgs) Handles Num_VtRatio.ValueChanged
        ' A VT ratio change reruns the same four voltage-related boxes as a voltage range change,
        ' but without calling Fnc_ChangeVRange.
        Num_ValueChanged(Num_Transient, Nothing)
        Num_ValueChanged(Num_Swell, Nothing)
        Num_ValueChanged(Num_Dip, Nothing)
        Num_ValueChanged(Num_Intrupt, Nothing)

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_SensorType_1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_SensorType_1.SelectionChangeCommitted

        ' The current-range list is rebuilt and defaulted before inrush current is recalculated
        ' and Fnc_ChangeCurrentRange runs, so both see the newly selected range.
        Fnc_Set_CurrentRange_1()

        Num_ValueChanged(Num_InrushCurrent, Nothing)
        Fnc_ChangeCurrentRange()

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_SensorType_2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_SensorType_2.SelectionChangeCommitted

        ' Only channel 1 drives Num_InrushCurrent and Fnc_ChangeCurrentRange. A channel 2 sensor
        ' change only rebuilds its own range list.
        Fnc_Set_CurrentRange_2()

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_CurrentRange_1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_CurrentRange_1.SelectionChangeCommitted

        ' The order is the reverse of the sensor-type handler: Fnc_ChangeCurrentRange runs before
        ' inrush current is recalculated.
        Fnc_ChangeCurrentRange()

        Num_ValueChanged(Num_InrushCurrent, Nothing)
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_CurrentRange_2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_CurrentRange_2.SelectionChangeCommitted

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_CtRatio_1_ValueChanged(sender As Object, e As System.EventArgs) Handles Num_CtRatio_1.ValueChanged
        'CT比に応じてインラッシュの初期値を変更する
        Num_ValueChanged(Num_InrushCurrent, Nothing)
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_CtRatio_2_ValueChanged(sender As Object, e As System.EventArgs) Handles Num_CtRatio_2.ValueChanged
        ' Unlike the channel 1 CT ratio, this does not recalculate inrush current.
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_DCRange_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_DCRange.SelectionChangeCommitted

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_NominalVoltage_ValueChanged(sender As Object, e As System.EventArgs) Handles Num_NominalVoltage.ValueChanged

        ' Fnc_ChangeNominalVoltage runs before the four voltage-related boxes are rerun, the same
        ' ordering as the voltage range handler.
        Fnc_ChangeNominalVoltage()

        Num_ValueChanged(Num_Transient, Nothing)
        Num_ValueChanged(Num_Swell, Nothing)
        Num_ValueChanged(Num_Dip, Nothing)
        Num_ValueChanged(Num_Intrupt, Nothing)

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_Frequency_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_Frequency.SelectionChangeCommitted

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_DemandMeasureCycle_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_DemandMeasureCycle.SelectionChangeCommitted
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_DemandWarningCycle_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_DemandWarningCycle.SelectionChangeCommitted
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    ''' <summary>
    ''' TextChanged, not ValueChanged, so typing alone marks the preset as edited before the value
    ''' is committed. The same applies to the other NumericUpDown TextChanged handlers below.
    ''' </summary>
    Private Sub Num_DemandVal_TextChanged(sender As Object, e As System.EventArgs) Handles Num_DemandVal.TextChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_DemandUnit_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_DemandUnit.SelectionChangeCommitted
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_Harmonic_THD_F_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_Harmonic_THD_F.CheckedChanged, _
        Rad_Harmonic_THD_R.CheckedChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_Harmonic_MaxHold_ON_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_Harmonic_MaxHold_ON.CheckedChanged, Rad_Harmonic_MaxHold_OFF.CheckedChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_Hysteresis_TextChanged(sender As Object, e As System.EventArgs) Handles Num_Hysteresis.TextChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_Transient_TextChanged(sender As Object, e As System.EventArgs) Handles Num_Transient.TextChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_swell_TextChanged(sender As Object, e As System.EventArgs) Handles Num_Swell.TextChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_Dip_TextChanged(sender As Object, e As System.EventArgs) Handles Num_Dip.TextChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_Intrupt_TextChanged(sender As Object, e As System.EventArgs) Handles Num_Intrupt.TextChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_InrushCurrent_TextChanged(sender As Object, e As System.EventArgs) Handles Num_InrushCurrent.TextChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_Flicker_Filter_230V_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_Flicker_Filter_100V.CheckedChanged, _
     Rad_Flicker_Filter_120V.CheckedChanged, _
      Rad_Flicker_Filter_230V.CheckedChanged, _
       Rad_Flicker_Filter_220V.CheckedChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Num_PACondenser_PowerFactor_TextChanged(sender As Object, e As System.EventArgs) Handles Num_PACondenser_PowerFactor.TextChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_INH_Record_ON_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_INH_Record_OFF.CheckedChanged, Rad_INH_Record_ON.CheckedChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_EVT_Record_ON_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_EVT_Record_OFF.CheckedChanged, Rad_EVT_Record_ON.CheckedChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_MachineInterval_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_MachineInterval.SelectionChangeCommitted

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_SaveLocation_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_SaveLocation.SelectionChangeCommitted

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_RzkStaDate_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_RzkStaDate.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_RzkStaTime_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_RzkStaTime.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_RzkEndDate_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_RzkEndDate.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_RzkEndTime_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_RzkEndTime.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_JknStaTime_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_JknStaTime.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_JknEndTime_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_JknEndTime.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_JknStaDate_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_JknStaDate.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Dtp_JknEndDate_ValueChanged(sender As Object, e As System.EventArgs) Handles Dtp_JknEndDate.ValueChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Rad_BuzzerOn_CheckedChanged(sender As Object, e As System.EventArgs) Handles Rad_Buzzer_ON.CheckedChanged, Rad_Buzzer_OFF.CheckedChanged

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Txt_IdNumber1_TextChanged(sender As Object, e As System.EventArgs) Handles Txt_IdNumber1.TextChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Txt_IdNumber2_TextChanged(sender As Object, e As System.EventArgs) Handles Txt_IdNumber2.TextChanged
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_Language_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_Language.SelectionChangeCommitted
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Private Sub Cmb_DateFormat_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles Cmb_DateFormat.SelectionChangeCommitted
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub


    '
    ' Demand周期 選択変更後のイベント処理
    '
    Private Sub Cmb_DemandMeasureCycle_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Cmb_DemandMeasureCycle.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the index is set in code, not only by the user, so
        ' loading a measure cycle also rebuilds both dependent lists. Any value set on those two
        ' combos before the measure cycle changes is replaced by their last entry.
        Fnc_Set_DemandWarningCycle()
        Fnc_Set_MachineInterval()

    End Sub

    Private Sub Fnc_Set_DemandWarningCycle()

        ' The dependent list is chosen by the measure-cycle key, e.g. key K reads
        ' "PresetDemandWarningCycleKList".
        Dim wMeasureCycle As String = SelectedComboKey(Cmb_DemandMeasureCycle)
        With Cmb_DemandWarningCycle

            Dim wInfo(-1) As String
            Dim wKeisu As Integer
            Dim wKey As String = "PresetDemandWarningCycle" & wMeasureCycle & "List"

            wKeisu = Com6315.Env.GetKeyValueArray(wKey, wInfo)

            ArrayToCombobox(Cmb_DemandWarningCycle, wInfo)

            ' The last entry is the default. An empty list gives -1 and leaves nothing selected,
            ' which Fnc_CheckInput reports.
            .SelectedIndex = CInt(.Items.Count - 1)

            ' For measure-cycle key "99" the warning-cycle combo is filled and defaulted but
            ' locked, so the user cannot change it.
            If wMeasureCycle = "99" Then
                .Enabled = False
            Else
                .Enabled = True
            End If

        End With
    End Sub

    '演算周期による機器記録周期コンボ 切り替え処理
    Private Sub Fnc_Set_MachineInterval()
        ' Reads "PresetMachineInterval" + measure-cycle key + "List", refills the combo and
        ' defaults to the last entry. Unlike the warning cycle, it is never disabled.
        Dim wMeasureCycle As String = SelectedComboKey(Cmb_DemandMeasureCycle)
        With Cmb_MachineInterval
            Dim wInfo(-1) As String
            Dim wKeisu As Integer
            Dim wKey As String = "PresetMachineInterval" & wMeasureCycle & "List"

            wKeisu = Com6315.Env.GetKeyValueArray(wKey, wInfo)
            ArrayToCombobox(Cmb_MachineInterval, wInfo)

            .SelectedIndex = CInt(.Items.Count - 1)

        End With

    End Sub

    Private Sub Tsb_PCTimeSet_Click(sender As System.Object, e As System.EventArgs) Handles Tsb_PCTimeSet.Click

        ' The dialog is given the serial numbers of the connected meters and returns the one the
        ' user picks.
        Dim mForm As Frm_FSPSSEND = New Frm_FSPSSEND
        Dim aryInfo() As String
        Dim wIndex As Integer = -1
        aryInfo = SerialPortToSerialNo(Frm_FSDMMAIN.Meter)
        mForm.AryMachineSerial = aryInfo

        If mForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Prv_SerialNo = mForm.MachineSerial
            ' The picked serial selects the meter object that carries out the IF_CMD calls below.
            Obj_Meter = My.Forms.Frm_FSDMMAIN.Meter(Prv_SerialNo)

            ' IsIF_CMD_NormalEnd is checked after each command. Setting the time is only attempted
            ' when opening communication succeeded, and each failure shows IfCmdError.
            Obj_Meter.IF_CMD_CommunicateStart()
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                ' IF_CMD実行エラー
                MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Sends the PC's current local time to the meter.
                Obj_Meter.IF_CMD_SetTimeNow(Now, True)
                If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                    ' IF_CMD実行エラー
                    MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' IF_CMD正常
                    MessageBox.Show(My.Resources.IfCmdNormalEnd, My.Resources.AppName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' Reached after both success and failure inside the OK branch, so a started session is
            ' closed whatever the command results were.
            Obj_Meter.IF_CMD_CommunicateEnd()

        End If
        ' The dialog is disposed whether or not the user confirmed.
        mForm.Dispose()

    End Sub

    ''' <summary>
    ''' Raised for the host with the voltage and current display data it needs to open the harmonic
    ''' permissible-range editor.
    ''' </summary>
    Public Event ExEventViewPermissibleRange As ExEventViewPermissibleRangeEventHandler
    Private Sub Btn_Harmonic_PermissibleRange_Edit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Harmonic_PermissibleRange_Edit.Click
        RaiseEvent ExEventViewPermissibleRange(Prv_DisplayData_V, Prv_DisplayData_A)
        ' Opening the permissible-range editor marks the preset as edited, even before anything in
        ' it changes.
        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    Public Event ExEventViewWiringImage As ExEventViewWiringImageEventHandler
End Class
