' Loads saved report parameters into this form's controls and reads them back out. The parameters
' are held in a Dictionary(Of String, String()) keyed by module constants, with "1"/"0" flags,
' numbers and dates stored as strings. Each SetRptPrm method first resets its group of controls,
' then applies the saved flags and values. The EnabledOnOff methods pass enabled state down from a
' master check box to its test check boxes and then to their input controls. Numbered controls are
' located by building their names and searching the form tree, and the GetFrmRptPrm methods write
' control values back into the same dictionary.
Imports System.Runtime.InteropServices
Imports C1.C1Pdf

Imports CyteVik.FenvilorPDF.Common
Imports CyteVik.FenvilorPDF.Report
Imports CyteVik.FenvilorPDF.FenvilorPdfCreate
Imports CyteVik.FenvilorPDF.PdfToImage


Imports ZalroTra.Mod_Def_PDFREPORT.EnumImageGetObject
Imports CyteVik

Imports ZalroTra.Mod_Def_PDFREPORT.EnumFlickerPoint
Imports CyteVik.Mod_COMCFG
Imports CyteVik.Mod_MCALUTIL

Imports ZalroTra.Mod_Def_PDFREPORT
Imports System.IO
Partial Public Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

#Region "Interval Unbalance Form Setting"
    ''' <summary>
    ''' Restores the unbalance section from the dictionary. Enabled state passes down two levels:
    ''' the master box enables the test box, and the test box enables its three inputs only if it
    ''' was itself enabled.
    ''' </summary>
    Private Sub SetRptPrmIntUnbalance(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Arr_String(0) As String
        Dim Int_Temp As Int32

        ' Resets the section first so that nothing from an earlier load survives when the saved
        ' flags are "0".
        Chk_Unbalance.Checked = False
        Chk_Unbalance_Hantei.Checked = False
        Chk_Unbalance_Hantei.Enabled = False
        Num_Unbalance_Kikan.Enabled = False
        Num_Unbalance_Range_From.Enabled = False
        Num_Unbalance_Range_To.Enabled = False

        ' Item throws KeyNotFoundException if the key is absent, and only element 0 is read. Any
        ' value other than exactly "1", including "", counts as off.
        Arr_String = Arg_RptPrmData.Item(INTERVAL_UNBALANCE_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Unbalance.Checked = True
            Chk_Unbalance_Hantei.Enabled = True
        End If

        Arr_String = Arg_RptPrmData.Item(INTERVAL_UNBALANCE_TEST1_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Unbalance_Hantei.Checked = True
            ' If the master flag was "0", the test box stays disabled here, so its inputs stay
            ' disabled even though the test box shows as checked.
            If Chk_Unbalance_Hantei.Enabled = True Then
                Num_Unbalance_Kikan.Enabled = True
                Num_Unbalance_Range_From.Enabled = True
                Num_Unbalance_Range_To.Enabled = True
            End If
        End If

        Arr_String = Arg_RptPrmData.Item(INTERVAL_UNBALANCE_TEST1_PERIOD)
        ' A value that fails to parse leaves the control's current value unchanged rather than
        ' resetting it.
        If Integer.TryParse(Arr_String(0), Int_Temp) Then
            Num_Unbalance_Kikan.Value = Int_Temp
        End If

        ' The range entry is expected to hold at least two strings, From at index 0 and To at
        ' index 1; a one-element array would fail on index 1.
        Arr_String = Arg_RptPrmData.Item(INTERVAL_UNBALANCE_TEST1_RANGE)
        If Integer.TryParse(Arr_String(0), Int_Temp) = True Then
            Num_Unbalance_Range_From.Value = Int_Temp
        End If
        If Integer.TryParse(Arr_String(1), Int_Temp) = True Then
            Num_Unbalance_Range_To.Value = Int_Temp
        End If

        ' Guarantees that every dependent control ends disabled whenever the master box is
        ' unchecked, whatever the earlier steps left enabled.
        If Chk_Unbalance.Checked = False Then
            Chk_Unbalance_Hantei.Enabled = False
            Num_Unbalance_Kikan.Enabled = False
            Num_Unbalance_Range_From.Enabled = False
            Num_Unbalance_Range_To.Enabled = False
        End If

    End Sub
#End Region

#Region "Interval Harmonics Form Setting"
    ''' <summary>
    ''' Restores the harmonics section: a master box, test 1 with a period and a From/To range, and
    ''' test 2 with a period plus 24 numbered controls that are filled from a string array.
    ''' </summary>
    Private Sub SetRptPrmIntHarmonics(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Arr_String() As String
        Dim Int_Temp As Int32
        Dim Int_Index As Int32
        Dim Dbl_Temp As Double

        Chk_Harmonics.Checked = False
        Chk_Harmonics_Hantei1.Checked = False
        Chk_Harmonics_Hantei1.Enabled = False
        Num_Harmonics_Kikan1.Enabled = False
        Num_Harmonics_Range_From.Enabled = False
        Num_Harmonics_Range_To.Enabled = False
        Chk_Harmonics_Hantei2.Checked = False
        Chk_Harmonics_Hantei2.Enabled = False
        Num_Harmonics_Kikan2.Enabled = False

        Dim Int_Loop As Int32
        Dim Ctrl_Temp As Control

        ' The numbered controls are named prefix & number & suffix for numbers 2 through 25. They
        ' are disabled and cleared here so that entries missing from the saved array stay empty.
        For Int_Loop = 2 To 25
            Ctrl_Temp = PrvFindControl(Me, STR_NUDNUMXZI1 & Int_Loop & STR_NUDNUMXZI2)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next

        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Harmonics.Checked = True
            Chk_Harmonics_Hantei1.Enabled = True
            Chk_Harmonics_Hantei2.Enabled = True
        End If

        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST1_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Harmonics_Hantei1.Checked = True
            If Chk_Harmonics_Hantei1.Enabled = True Then
                Num_Harmonics_Kikan1.Enabled = True
                Num_Harmonics_Range_From.Enabled = True
                Num_Harmonics_Range_To.Enabled = True
            End If
        End If

        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST1_PERIOD)
        If Integer.TryParse(Arr_String(0), Int_Temp) Then
            Num_Harmonics_Kikan1.Value = Int_Temp
        End If


        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST1_RANGE)
        If Integer.TryParse(Arr_String(0), Int_Temp) = True Then
            Num_Harmonics_Range_From.Value = Int_Temp
        End If
        If Integer.TryParse(Arr_String(1), Int_Temp) = True Then
            Num_Harmonics_Range_To.Value = Int_Temp
        End If

        ' Test 2 mirrors test 1, except that enabling it also turns on all 24 numbered controls.
        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST2_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Harmonics_Hantei2.Checked = True
            If Chk_Harmonics_Hantei2.Enabled = True Then
                Num_Harmonics_Kikan2.Enabled = True
                For Int_Loop = 2 To 25
                    Ctrl_Temp = PrvFindControl(Me, STR_NUDNUMXZI1 & Int_Loop & STR_NUDNUMXZI2)
                    Ctrl_Temp.Enabled = True
                Next
            End If
        End If

        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST2_PERIOD)
        If Integer.TryParse(Arr_String(0), Int_Temp) Then
            Num_Harmonics_Kikan2.Value = Int_Temp
        End If

        ' Array index i goes to control number 2 + i. For example, an array of three strings fills
        ' controls 2, 3 and 4. An entry that does not parse as a Double is skipped, so that
        ' control stays empty from the reset above.
        Arr_String = Arg_RptPrmData.Item(INTERVAL_HARMONICS_TEST2_RANGE)
        Int_Index = 0
        Int_Loop = 2
        For Int_Index = 0 To Arr_String.Length - 1
            If Mod_MCALUTIL.Utl_TryParseDouble(Arr_String(Int_Index), Dbl_Temp) Then
                Ctrl_Temp = PrvFindControl(Me, STR_NUDNUMXZI1 & (Int_Loop + Int_Index) & STR_NUDNUMXZI2)
                ' The original string is stored, not the parsed Double, so the text keeps the
                ' saved formatting.
                Ctrl_Temp.Text = Arr_String(Int_Index)
            End If
        Next

        ' As in the unbalance section, this forces every harmonics input disabled when the master
        ' box is off.
        If Chk_Harmonics.Checked = False Then
            Chk_Harmonics_Hantei1.Enabled = False
            Num_Harmonics_Kikan1.Enabled = False
            Num_Harmonics_Range_From.Enabled = False
            Num_Harmonics_Range_To.Enabled = False
            Chk_Harmonics_Hantei2.Enabled = False
            Num_Harmonics_Kikan2.Enabled = False
            For Int_Loop = 2 To 25
                Ctrl_Temp = PrvFindControl(Me, STR_NUDNUMXZI1 & Int_Loop & STR_NUDNUMXZI2)
                Ctrl_Temp.Enabled = False
            Next
        End If

    End Sub
#End Region


#Region "Event Period Form Setting"

    ''' <summary>
    ''' Restores the event period from a two-element array of date strings, start at index 0 and end
    ''' at index 1, and then refreshes the duration label.
    ''' </summary>
    Private Sub SetRptPrmEvePeriod(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Str_Temp As String
        Dim Str_Period(0) As String
        Dim Date_Temp As Date

        Str_Period = Arg_RptPrmData.Item(EVENT_PERIOD)

        Str_Temp = Str_Period(0)
        ' CDate throws an InvalidCastException if the saved text is not a recognizable date.
        Date_Temp = CDate(Str_Temp)
        ' A start outside the picker's range is pulled to MinDate, which widens the period rather
        ' than failing.
        If Date_Temp < Dtp_Event_From_YMD.MinDate Or Dtp_Event_From_YMD.MaxDate < Date_Temp Then
            Date_Temp = Dtp_Event_From_YMD.MinDate
        End If
        ' The same full date is given to both the date picker and the time picker; GetDateTime
        ' later combines the two back into one value.
        Dtp_Event_From_YMD.Value = Date_Temp
        Dtp_Event_From_HMS.Value = Date_Temp

        Str_Temp = Str_Period(1)
        Date_Temp = CDate(Str_Temp)
        If Date_Temp < Dtp_Event_To_YMD.MinDate Or Dtp_Event_To_YMD.MaxDate < Date_Temp Then
            Date_Temp = Dtp_Event_To_YMD.MaxDate
        End If
        Dtp_Event_To_YMD.Value = Date_Temp
        Dtp_Event_To_HMS.Value = Date_Temp

        ' The label shows the difference that SubDateTime computes from the combined From and To
        ' values now on the form.
        Lbl_Event_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS), GetDateTime(Dtp_Event_To_YMD, Dtp_Event_To_HMS))

    End Sub

    ''' <summary>
    ''' Keeps the length of the saved event period but anchors it on the From time already on the
    ''' form. For example, a saved period of 10:00 to 12:30 gives a span of 2:30, so if the form
    ''' shows 08:00 as its start, the end becomes 10:30 on that same day.
    ''' </summary>
    Private Sub SetRptPrmEvePeriodInp(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Str_Period() As String
        Dim Date_ERS As Date
        Dim Time_Span As TimeSpan

        Str_Period = Arg_RptPrmData.Item(EVENT_PERIOD)

        ' The span is end minus start, so a saved end earlier than the start gives a negative span
        ' and an end before the form's start.
        Time_Span = CDate(Str_Period(1)) - CDate(Str_Period(0))

        Time_Span = CDate(Str_Period(1)) - CDate(Str_Period(0))

        ' As in SetRptPrmEvePeriod, an out-of-range end is replaced by the picker's MaxDate.
        Date_ERS = CDate(GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS)) + Time_Span
        If Date_ERS < Dtp_Event_To_YMD.MinDate Or Dtp_Event_To_YMD.MaxDate < Date_ERS Then
            Date_ERS = Dtp_Event_To_YMD.MaxDate
        End If
        ' Both To pickers receive the same combined value, as in SetRptPrmEvePeriod.
        Dtp_Event_To_YMD.Value = Date_ERS
        Dtp_Event_To_HMS.Value = Date_ERS
        Lbl_Event_TestKikan_DHMS.Text = SubDateTime(GetDateTime(Dtp_Event_From_YMD, Dtp_Event_From_HMS), GetDateTime(Dtp_Event_To_YMD, Dtp_Event_To_HMS))
    End Sub
#End Region

    ''' <summary>
    ''' Restores the swell section: one flag, two edit buttons, and two rows of eight numbered
    ''' controls filled from the time array and the voltage array.
    ''' </summary>
    Private Sub SetRptPrmEveSwell(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Arr_String() As String
        Dim Int_Temp As Int32
        Dim Int_Loop As Int32
        Dim Dbl_Temp As Double

        Dim Ctrl_Temp As Control

        Chk_Swell.Checked = False
        Btn_Swell_Kikan_Edit.Enabled = False
        Btn_Swell_Value_Edit.Enabled = False
        ' Both rows are disabled and cleared before the saved values are applied, so positions
        ' missing from the arrays stay blank.
        For Int_Loop = 1 To 8
            Ctrl_Temp = PrvFindControl(Tab_Control, STR_LBLSWELLKIKAN & Int_Loop)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next
        For Int_Loop = 1 To 8
            Ctrl_Temp = PrvFindControl(Me, STR_LBLSWELLVALUE & Int_Loop)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next

        Arr_String = Arg_RptPrmData.Item(EVENT_SWELL_TEST1_ENABLE)
        ' The flag enables the check box's buttons and all sixteen controls together; there is no
        ' second level here as there is in the interval sections.
        If Arr_String(0) = "1" Then
            Chk_Swell.Checked = True
            Btn_Swell_Kikan_Edit.Enabled = True
            Btn_Swell_Value_Edit.Enabled = True
            For Int_Loop = 1 To 8
                Ctrl_Temp = PrvFindControl(Me, STR_LBLSWELLKIKAN & Int_Loop)
                Ctrl_Temp.Enabled = True
            Next
            For Int_Loop = 1 To 8
                Ctrl_Temp = PrvFindControl(Me, STR_LBLSWELLVALUE & Int_Loop)
                Ctrl_Temp.Enabled = True
            Next
        End If

        Arr_String = Arg_RptPrmData.Item(EVENT_SWELL_TEST1_TIME)
        Int_Loop = 1

        ' Array index i goes to control number 1 + i, so index 0 fills control 1. Entries that do
        ' not parse as a Double are skipped, and their controls stay empty.
        For Int_Temp = 0 To Arr_String.Length - 1
            If Utl_TryParseDouble(Arr_String(Int_Temp), Dbl_Temp) = True Then
                Ctrl_Temp = PrvFindControl(Me, STR_LBLSWELLKIKAN & (Int_Loop + Int_Temp))
                Ctrl_Temp.Text = Arr_String(Int_Temp)
            End If
        Next

        Arr_String = Arg_RptPrmData.Item(EVENT_SWELL_TEST1_VOLTAGE)
        Int_Loop = 1

        For Int_Temp = 0 To Arr_String.Length - 1
            If Utl_TryParseDouble(Arr_String(Int_Temp), Dbl_Temp) = True Then
                Ctrl_Temp = PrvFindControl(Me, STR_LBLSWELLVALUE & (Int_Loop + Int_Temp))
                Ctrl_Temp.Text = Arr_String(Int_Temp)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Restores the dip section in the same way as the swell section: reset, apply the flag, then
    ''' fill control number 1 + i from array index i for both the time row and the voltage row.
    ''' </summary>
    Private Sub SetRptPrmEveDip(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Arr_String() As String
        Dim Int_Temp As Int32
        Dim Int_Loop As Int32
        Dim Dbl_Temp As Double

        Dim Ctrl_Temp As Control

        Chk_Dip.Checked = False
        Btn_Dip_Kikan_Edit.Enabled = False
        Btn_Dip_Value_Edit.Enabled = False
        For Int_Loop = 1 To 8
            Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPKIKAN & Int_Loop)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next
        For Int_Loop = 1 To 8
            Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPVALUE & Int_Loop)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next

        Arr_String = Arg_RptPrmData.Item(EVENT_DIP_TEST1_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Dip.Checked = True
            Btn_Dip_Kikan_Edit.Enabled = True
            Btn_Dip_Value_Edit.Enabled = True
            For Int_Loop = 1 To 8
                Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPKIKAN & Int_Loop)
                Ctrl_Temp.Enabled = True
            Next
            For Int_Loop = 1 To 8
                Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPVALUE & Int_Loop)
                Ctrl_Temp.Enabled = True
            Next
        End If

        Arr_String = Arg_RptPrmData.Item(EVENT_DIP_TEST1_TIME)
        Int_Loop = 1

        For Int_Temp = 0 To Arr_String.Length - 1
            If Utl_TryParseDouble(Arr_String(Int_Temp), Dbl_Temp) = True Then
                Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPKIKAN & (Int_Loop + Int_Temp))
                Ctrl_Temp.Text = Arr_String(Int_Temp)
            End If
        Next

        Arr_String = Arg_RptPrmData.Item(EVENT_DIP_TEST1_VOLTAGE)
        Int_Loop = 1

        For Int_Temp = 0 To Arr_String.Length - 1
            If Utl_TryParseDouble(Arr_String(Int_Temp), Dbl_Temp) = True Then
                Ctrl_Temp = PrvFindControl(Me, STR_LBLDIPVALUE & (Int_Loop + Int_Temp))
                Ctrl_Temp.Text = Arr_String(Int_Temp)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Restores the interruption section, which has a single row of eight numbered time controls
    ''' and one edit button, using the same reset-then-fill pattern.
    ''' </summary>
    Private Sub SetRptPrmEveInterruption(ByVal Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Arr_String() As String
        Dim Int_Temp As Int32
        Dim Int_Loop As Int32
        Dim Dbl_Temp As Double

        Dim Ctrl_Temp As Control

        Chk_Interruption.Checked = False
        Btn_Interruption_Kikan_Edit.Enabled = False
        For Int_Loop = 1 To 8
            Ctrl_Temp = PrvFindControl(Me, STR_LBLINTERRUPTIONKIKAN & Int_Loop)
            Ctrl_Temp.Enabled = False
            Ctrl_Temp.Text = String.Empty
        Next

        Arr_String = Arg_RptPrmData.Item(EVENT_INTERRUPTION_TEST1_ENABLE)
        If Arr_String(0) = "1" Then
            Chk_Interruption.Checked = True
            Btn_Interruption_Kikan_Edit.Enabled = True
            For Int_Loop = 1 To 8
                Ctrl_Temp = PrvFindControl(Me, STR_LBLINTERRUPTIONKIKAN & Int_Loop)
                Ctrl_Temp.Enabled = True
            Next
        End If

        Arr_String = Arg_RptPrmData.Item(EVENT_INTERRUPTION_TEST1_TIME)
        Int_Loop = 1

        For Int_Temp = 0 To Arr_String.Length - 1
            If Utl_TryParseDouble(Arr_String(Int_Temp), Dbl_Temp) = True Then
                Ctrl_Temp = PrvFindControl(Me, STR_LBLINTERRUPTIONKIKAN & (Int_Loop + Int_Temp))
                Ctrl_Temp.Text = Arr_String(Int_Temp)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every section's master check box and test check boxes to the same value. Only the
    ''' Checked values change here; this method sets no Enabled property.
    ''' </summary>
    Private Sub EnabledOnOffSelectAll(ByVal Arg_Check As Boolean)

        Chk_Interval_EventKikan.Checked = Arg_Check

        Chk_Frequency.Checked = Arg_Check
        Chk_Frequency_Hantei1.Checked = Arg_Check
        Chk_Frequency_Hantei2.Checked = Arg_Check

        Chk_Voltage.Checked = Arg_Check
        Chk_Voltage_Hantei1.Checked = Arg_Check
        Chk_Voltage_Hantei2.Checked = Arg_Check
        Chk_Flicker.Checked = Arg_Check
        Chk_Flicker_Hantei.Checked = Arg_Check

        Chk_Unbalance.Checked = Arg_Check
        Chk_Unbalance_Hantei.Checked = Arg_Check

        Chk_Harmonics.Checked = Arg_Check
        Chk_Harmonics_Hantei1.Checked = Arg_Check
        Chk_Harmonics_Hantei2.Checked = Arg_Check

        Chk_Swell.Checked = Arg_Check
        Chk_Dip.Checked = Arg_Check
        Chk_Interruption.Checked = Arg_Check


    End Sub

#Region "Frequency Enabled"
    ''' <summary>
    ''' Cascades enabled state for the frequency section. Both test boxes follow the argument, and
    ''' each test's inputs are enabled only if the argument is True and that test box is checked.
    ''' </summary>
    Private Sub EnabledOnOffFrequency(ByVal Arg_Param As Boolean)
        Chk_Frequency_Hantei1.Enabled = Arg_Param
        ' The If picks False when the section is off, and otherwise the test box's own check
        ' state. For example, Arg_Param True with Hantei1 unchecked disables Kikan1 and both range
        ' inputs.
        EnabledOnOffFreHantei1(If(Arg_Param = False, Arg_Param, Chk_Frequency_Hantei1.Checked))
        Chk_Frequency_Hantei2.Enabled = Arg_Param
        EnabledOnOffFreHantei2(If(Arg_Param = False, Arg_Param, Chk_Frequency_Hantei2.Checked))
    End Sub

    ''' <summary>
    ''' Sets the enabled state of test 1's period and From/To controls together, so they are always
    ''' either all on or all off.
    ''' </summary>
    Private Sub EnabledOnOffFreHantei1(ByVal Arg_Param As Boolean)
        Num_Frequency_Kikan1.Enabled = Arg_Param
        Num_Frequency_Range1_From.Enabled = Arg_Param
        Num_Frequency_Range1_To.Enabled = Arg_Param
    End Sub

    Private Sub EnabledOnOffFreHantei2(ByVal Arg_Param As Boolean)
        Num_Frequency_Kikan2.Enabled = Arg_Param
        Num_Frequency_Range2_From.Enabled = Arg_Param
        Num_Frequency_Range2_To.Enabled = Arg_Param
    End Sub

#End Region

#Region "Voltage Enabled"
    ''' <summary>
    ''' Same cascade as the frequency section, applied to the voltage controls.
    ''' </summary>
    Private Sub EnabledOnOffVoltage(ByVal Arg_Param As Boolean)
        Chk_Voltage_Hantei1.Enabled = Arg_Param
        EnabledOnOffVolHantei1(If(Arg_Param = False, Arg_Param, Chk_Voltage_Hantei1.Checked))
        Chk_Voltage_Hantei2.Enabled = Arg_Param
        EnabledOnOffVolHantei2(If(Arg_Param = False, Arg_Param, Chk_Voltage_Hantei2.Checked))
    End Sub

    Private Sub EnabledOnOffVolHantei1(ByVal Arg_Param As Boolean)
        Num_Voltage_Kikan1.Enabled = Arg_Param
        Num_Voltage_Range1_From.Enabled = Arg_Param
        Num_Voltage_Range1_To.Enabled = Arg_Param
    End Sub

    Private Sub EnabledOnOffVolHantei2(ByVal Arg_Param As Boolean)
        Num_Voltage_Kikan2.Enabled = Arg_Param
        Num_Voltage_Range2_From.Enabled = Arg_Param
        Num_Voltage_Range2_To.Enabled = Arg_Param
    End Sub

#End Region

#Region "Flicker Enabled"
    ''' <summary>
    ''' Same cascade for the flicker section, which has only one test box.
    ''' </summary>
    Private Sub EnabledOnOffFlicker(ByVal Arg_Param As Boolean)
        Chk_Flicker_Hantei.Enabled = Arg_Param
        EnabledOnOffFliHantei(If(Arg_Param = False, Arg_Param, Chk_Flicker_Hantei.Checked))
    End Sub

    Private Sub EnabledOnOffFliHantei(ByVal Arg_Param As Boolean)
        Num_Flicker_Kikan.Enabled = Arg_Param
        Num_Flicker_Range_From.Enabled = Arg_Param
        Num_Flicker_Range_To.Enabled = Arg_Param
    End Sub

#End Region

#Region "Unbalance Enabled"

    ''' <summary>
    ''' Same cascade for the unbalance section. It matches the enabled states that
    ''' SetRptPrmIntUnbalance applies when it loads the section.
    ''' </summary>
    Private Sub EnabledOnOffUnbalance(ByVal Arg_Param As Boolean)
        Chk_Unbalance_Hantei.Enabled = Arg_Param
        EnabledOnOffUnbHantei(If(Arg_Param = False, Arg_Param, Chk_Unbalance_Hantei.Checked))
    End Sub

    Private Sub EnabledOnOffUnbHantei(ByVal Arg_Param As Boolean)
        Num_Unbalance_Kikan.Enabled = Arg_Param
        Num_Unbalance_Range_From.Enabled = Arg_Param
        Num_Unbalance_Range_To.Enabled = Arg_Param
    End Sub

#End Region

#Region "Harmonics Enabled"
    ''' <summary>
    ''' Same cascade for the harmonics section. Test 2's inputs include the 24 numbered controls
    ''' handled below.
    ''' </summary>
    Private Sub EnabledOnOffHarmonics(ByVal Arg_Param As Boolean)
        Chk_Harmonics_Hantei1.Enabled = Arg_Param
        EnabledOnOffHarHantei1(If(Arg_Param = False, Arg_Param, Chk_Harmonics_Hantei1.Checked))
        Chk_Harmonics_Hantei2.Enabled = Arg_Param
        EnabledOnOffHarHantei2(If(Arg_Param = False, Arg_Param, Chk_Harmonics_Hantei2.Checked))
    End Sub

    Private Sub EnabledOnOffHarHantei1(ByVal Arg_Param As Boolean)
        Num_Harmonics_Kikan1.Enabled = Arg_Param
        Num_Harmonics_Range_From.Enabled = Arg_Param
        Num_Harmonics_Range_To.Enabled = Arg_Param
    End Sub

    ''' <summary>
    ''' Passing False for the text flag leaves each numbered control's text untouched, and a name
    ''' that finds no control is skipped.
    ''' </summary>
    Private Sub EnabledOnOffHarHantei2(ByVal Arg_Param As Boolean)
        Num_Harmonics_Kikan2.Enabled = Arg_Param
        Dim index As Integer = 2
        Do Until index > 25
            Dim Str_Name As String = STR_NUDNUMXZI1 & index & STR_NUDNUMXZI2
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
    End Sub

#End Region

#Region "Swell Enabled"

    ''' <summary>
    ''' Enables or disables the swell edit buttons and both rows of eight numbered controls. Check
    ''' state and text are left as they are.
    ''' </summary>
    Private Sub EnabledOnOffSwell(ByVal Arg_Param As Boolean)
        Btn_Swell_Kikan_Edit.Enabled = Arg_Param
        Btn_Swell_Value_Edit.Enabled = Arg_Param
        Dim index As Integer = 1
        Dim Str_Name As String
        Do Until index > 8
            Str_Name = STR_LBLSWELLKIKAN & index
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
        index = 1
        Do Until index > 8
            Str_Name = STR_LBLSWELLVALUE & index
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
    End Sub

#End Region

#Region "Dip Enabled"
    ''' <summary>
    ''' Dip counterpart of EnabledOnOffSwell, with the same buttons and two rows of eight.
    ''' </summary>
    Private Sub EnabledOnOffDip(ByVal Arg_Param As Boolean)
        Btn_Dip_Kikan_Edit.Enabled = Arg_Param
        Btn_Dip_Value_Edit.Enabled = Arg_Param
        Dim index As Integer = 1
        Dim Str_Name As String
        Do Until index > 8
            Str_Name = STR_LBLDIPKIKAN & index
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
        index = 1
        Do Until index > 8
            Str_Name = STR_LBLDIPVALUE & index
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
    End Sub
#End Region

#Region "Interruption Enabled"
    ''' <summary>
    ''' Unlike the swell and dip methods, this one also sets the interruption check box's Checked
    ''' value to the argument before enabling the button and the eight controls.
    ''' </summary>
    Private Sub EnabledOnOffInterruption(ByVal Arg_Param As Boolean)
        Chk_Interruption.Checked = Arg_Param
        Btn_Interruption_Kikan_Edit.Enabled = Arg_Param
        Dim index As Integer = 1
        Do Until index > 8
            Dim Str_Name As String = STR_LBLINTERRUPTIONKIKAN & index
            EnabledOnOffFindControl(Me, Str_Name, Arg_Param, False, String.Empty)
            index += 1
        Loop
    End Sub
#End Region

#Region "Enabled On/Off Control Find"
    ''' <summary>
    ''' Controls.Find with True searches every nested container under the parent, and the first
    ''' match is returned. Nothing is returned when no control has that name, so callers that
    ''' dereference the result depend on the name existing.
    ''' </summary>
    Private Function PrvFindControl(ByVal Obj_CtrlParent_Arg As Control, ByVal Arg_CtrlName As String) As Control
        Dim Ary_CtrlArg() As Control = Obj_CtrlParent_Arg.Controls.Find(Arg_CtrlName, True)
        If Ary_CtrlArg.Length > 0 Then
            Return Ary_CtrlArg(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Looks a control up by name, sets its Enabled value, and replaces its text only when
    ''' Arg_TexeSet is True. A missing control is ignored.
    ''' </summary>
    Private Sub EnabledOnOffFindControl(ByVal Arg_CtrlParent As Control, ByVal Arg_CtrlName As String, ByVal Arg_Enabled As Boolean, ByVal Arg_TexeSet As Boolean, ByVal Arg_TextData As String)
        Dim Ctrl_Temp As Control = PrvFindControl(Arg_CtrlParent, Arg_CtrlName)
        If Ctrl_Temp IsNot Nothing Then
            Ctrl_Temp.Enabled = Arg_Enabled
            If Arg_TexeSet = True Then
                Ctrl_Temp.Text = Arg_TextData
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Writes the file name and the site, operator and notes text boxes into the dictionary as
    ''' one-element arrays. Setting Item adds the key or replaces an existing entry.
    ''' </summary>
    Private Sub GetFrmRptPrmDataInfo(ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        ' GetFileName drops the directory part, so only the bare file name is stored.
        Arg_RptPrmData.Item(DATA_FILE) = New String() _
        {System.IO.Path.GetFileName(MeasureData.FileName)}
        Arg_RptPrmData.Item(DATA_INFO_SITE) = New String() _
        {Txt_TestSite.Text}
        Arg_RptPrmData.Item(DATA_INFO_OPERATOR) = New String() _
        {Txt_Operator.Text}
        Arg_RptPrmData.Item(DATA_INFO_NOTES) = New String() _
        {Txt_Notes.Text}

    End Sub

#Region "Frm_Interval_Report Get Parameter"
    ''' <summary>
    ''' Stores the interval From and To as a two-element array in the same start-then-end order that
    ''' the period loaders read.
    ''' </summary>
    Private Sub GetFrmRptPrmIntPeriod(ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        Arg_RptPrmData.Item(INTERVAL_PERIOD) = New String() _
        {GetDateTime(Dtp_Interval_From_YMD, Dtp_Interval_From_HMS), _
        GetDateTime(Dtp_Interval_To_YMD, Dtp_Interval_To_HMS)}

    End Sub

    ''' <summary>
    ''' Stores the check box as "1" or "0", which is the flag form the SetRptPrm methods test for.
    ''' </summary>
    Private Sub GetFrmRptPrmIntWithevent(ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Strings(0) As String

        'Set Checkbox Start
        If Chk_Interval_EventKikan.Checked = True Then
            Strings(0) = "1"
        Else
            Strings(0) = "0"
        End If
        Arg_RptPrmData.Item(INTERVAL_WITHEVENT) = Strings

    End Sub

    ''' <summary>
    ''' Writes the frequency section in the layout the loaders expect: a flag, a one-element period
    ''' and a two-element From/To range for each test.
    ''' </summary>
    Private Sub GetFrmRptPrmIntFrequency(ByRef Arg_RptPrmData As Dictionary(Of String, String()))

        Dim Strings(0) As String

        'Set Checkbox Start

        If Chk_Frequency.Checked = True Then
            Strings(0) = "1"
        Else
            Strings(0) = "0"
        End If

        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_ENABLE) = Strings
        ' The dictionary keeps a reference to the array, so a fresh array is needed before each
        ' new key; reusing the same array would overwrite values already stored.
        ReDim Strings(0)

        If Chk_Frequency_Hantei1.Checked = True Then
            Strings(0) = "1"
        Else
            Strings(0) = "0"
        End If
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST1_ENABLE) = Strings
        ReDim Strings(0)

        Strings(0) = Num_Frequency_Kikan1.Value.ToString
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST1_PERIOD) = Strings
        ' The range entries need two slots, From at index 0 and To at index 1, matching what the
        ' loaders read.
        ReDim Strings(1)
        Strings(0) = Num_Frequency_Range1_From.Value.ToString
        Strings(1) = Num_Frequency_Range1_To.Value.ToString
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST1_RANGE) = Strings
        ReDim Strings(0)

        If Chk_Frequency_Hantei2.Checked = True Then
            Strings(0) = "1"
        Else
            Strings(0) = "0"
        End If
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST2_ENABLE) = Strings
        ReDim Strings(0)
        Strings(0) = Num_Frequency_Kikan2.Value.ToString
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST2_PERIOD) = Strings
        ReDim Strings(1)
        Strings(0) = Num_Frequency_Range2_From.Value.ToString
        Strings(1) = Num_Frequency_Range2_To.Value.ToString
        Arg_RptPrmData.Item(INTERVAL_FREQUENCY_TEST2_RANGE) = Strings
        'Set CheckBox End

    End Sub
#End Region

End Class
