' Fits the preset panel's channel header and clamp option to the selected wiring, and shows each
' event threshold as an absolute voltage or current. Clicking the wiring-image button raises the
' image event, rebuilds the channel labels and switches the buttons to update mode. The layout is
' rebuilt in two steps: every label is first reset to a default, then the wiring case changes only
' what differs. Checking an event box enables its numeric input and records "1" or "0" in the
' box's Tag. When a threshold changes, it is scaled by the VT or CT ratio and formatted by
' ToDecText, with the number of decimals set by the full-scale value.
Partial Public Class Usc_Preset
    Inherits System.Windows.Forms.UserControl

#Region "定数宣言(Const)"
    'モード

    '結線方式
    Private Const CONST_WIRING_1P2Wx1 As String = "1P2Wx1"
    Private Const CONST_WIRING_1P2Wx2 As String = "1P2Wx2"
    Private Const CONST_WIRING_1P2Wx3 As String = "1P2Wx3"
    Private Const CONST_WIRING_1P2Wx4 As String = "1P2Wx4"
    Private Const CONST_WIRING_1P3Wx1 As String = "1P3Wx1"
    Private Const CONST_WIRING_1P3Wx2 As String = "1P3Wx2"
    Private Const CONST_WIRING_3P3Wx1 As String = "3P3Wx1"
    Private Const CONST_WIRING_3P3Wx2 As String = "3P3Wx2"
    Private Const CONST_WIRING_3P3W3A As String = "3P3W3A"
    Private Const CONST_WIRING_3P4W As String = "3P4W"
    Private Const CONST_WIRING_4A As String = "4A"

#End Region

#Region "型宣言(Struct)"
    ''' <summary>
    ''' XMLの解析結果（セクション‐キー‐値）を保持するための構造体です
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Struct_IniItem
        Dim Section As String   'iniファイルに記載されているセクション名称
        Dim Key As String       'iniファイルに記載されているキー名称
        Dim Value As String     'iniファイルに記載されているキーに対する値
    End Structure

#End Region

#Region "イベント宣言(Event)"
    ''' <summary>
    ''' The arrays are passed ByRef, so a handler may assign new arrays that the raiser then sees.
    ''' </summary>
    Public Delegate Sub ExEventViewPermissibleRangeEventHandler(ByRef Prv_DisplayData_V() As String, ByRef Prv_DisplayData_A() As String)
    Public Delegate Sub ExEventViewWiringImageEventHandler(ByVal Cmb_Wiring As System.Windows.Forms.ComboBox)

#End Region

#Region "プロパティ宣言"

#End Region

#Region "イベント実装"

    ''' <summary>
    ''' The image event goes out before the layout is rebuilt, and the update-mode button state is
    ''' set last.
    ''' </summary>
    Private Sub Btn_WiringImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WiringImg.Click
        RaiseEvent ExEventViewWiringImage(Cmb_Wiring)

        'CH表示の調整用
        Call Fnc_ViewChange()

        Call Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    ''' <summary>
    ''' Any wiring text not listed below leaves all four labels hidden and does not touch the clamp
    ''' controls.
    ''' </summary>
    Private Sub Fnc_ViewChange()
        Dim Wiring As String = Cmb_Wiring.Text

        'コントロールの表示をリセット
        Call Fnc_View_Init()

        '測定対象CH
        Select Case Wiring
            ' With clamp OFF, only Lbl_Channel_2 is shown, relabelled "1ch" at its default x of
            ' 176, and the second sensor/range/ratio set is hidden. With clamp ON, all four
            ' default labels are shown.
            Case CONST_WIRING_1P2Wx1
                If Rad_Clamp_OFF.Checked = True Then

                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_2.Text = "1ch"
                    Call Fnc_AtherCh_Hidden()

                Else

                    Lbl_Channel_1.Visible = True
                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_3.Visible = True
                    Lbl_Channel_4.Visible = True

                End If

                ' Fnc_Clamp_ON only enables the controls and does not change which radio is
                ' checked, so the branch above used the user's current choice.
                Call Fnc_Clamp_ON()

            Case CONST_WIRING_1P2Wx2
                If Rad_Clamp_OFF.Checked = True Then

                    Lbl_Channel_1.Visible = True
                    Lbl_Channel_1.Text = "1ch"
                    ' Width 106 instead of the default 49, so one label covers the space of two
                    ' channel columns. The same bounds are reused for the paired labels further
                    ' down.
                    Lbl_Channel_1.SetBounds(89, 11, 106, 12)

                    Lbl_Channel_3.Visible = True
                    Lbl_Channel_3.Text = "2ch"
                    Lbl_Channel_3.SetBounds(218, 11, 106, 12)

                    Call Fnc_AtherCh_Hidden()

                Else

                    Lbl_Channel_1.Visible = True
                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_3.Visible = True
                    Lbl_Channel_4.Visible = True

                End If

                Call Fnc_Clamp_ON()

            Case CONST_WIRING_1P2Wx3
                If Rad_Clamp_OFF.Checked = True Then

                    ' Clamp OFF shows labels 1 to 3 with their default text and hides the second
                    ' control set. Clamp ON adds label 4.
                    Lbl_Channel_1.Visible = True
                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_3.Visible = True
                    Call Fnc_AtherCh_Hidden()

                Else

                    Lbl_Channel_1.Visible = True
                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_3.Visible = True
                    Lbl_Channel_4.Visible = True

                End If

                Call Fnc_Clamp_ON()

            ' Four labels on a tighter 52 px pitch (104, 156, 208, 260) instead of the default 72
            ' px. The clamp is forced OFF.
            Case CONST_WIRING_1P2Wx4
                Lbl_Channel_1.Visible = True
                Lbl_Channel_1.SetBounds(104, 11, 49, 12)

                Lbl_Channel_2.Visible = True
                Lbl_Channel_2.SetBounds(156, 11, 49, 12)

                Lbl_Channel_3.Visible = True
                Lbl_Channel_3.SetBounds(208, 11, 49, 12)

                Lbl_Channel_4.Visible = True
                Lbl_Channel_4.SetBounds(260, 11, 49, 12)

                Call Fnc_AtherCh_Hidden()
                Call Fnc_Clamp_OFF()

            ' All four default labels are shown. Fnc_AtherCh_Hidden is not called here, so the
            ' second control set stays visible. The clamp is forced OFF.
            Case CONST_WIRING_4A
                Lbl_Channel_1.Visible = True
                Lbl_Channel_2.Visible = True
                Lbl_Channel_3.Visible = True
                Lbl_Channel_4.Visible = True

                Call Fnc_Clamp_OFF()

            ' One label, "1,2ch", covers the first pair. With clamp ON it moves to x 159, and
            ' labels 3 and 4 keep their defaults.
            Case CONST_WIRING_1P3Wx1, CONST_WIRING_3P3Wx1
                If Rad_Clamp_OFF.Checked = True Then

                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_2.Text = "1,2ch"
                    Call Fnc_AtherCh_Hidden()

                Else

                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_2.Text = "1,2ch"
                    Lbl_Channel_2.SetBounds(159, 11, 49, 12)

                    Lbl_Channel_3.Visible = True
                    Lbl_Channel_4.Visible = True

                End If

                Call Fnc_Clamp_ON()

            ' Two system labels, each spanning two channels. The clamp is forced OFF.
            Case CONST_WIRING_1P3Wx2, CONST_WIRING_3P3Wx2
                Lbl_Channel_1.Visible = True
                Lbl_Channel_1.Text = "系統1(1,2ch)"
                Lbl_Channel_1.SetBounds(89, 11, 106, 12)
                Lbl_Channel_3.Visible = True
                Lbl_Channel_3.Text = "系統2(3,4ch)"
                Lbl_Channel_3.SetBounds(218, 11, 106, 12)
                Call Fnc_AtherCh_Hidden()
                Call Fnc_Clamp_OFF()

            Case CONST_WIRING_3P3W3A, CONST_WIRING_3P4W
                If Rad_Clamp_OFF.Checked = True Then

                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_2.Text = "1,2,3ch"
                    Call Fnc_AtherCh_Hidden()

                Else

                    ' With clamp ON, "4ch" is shown beside the three-phase label.
                    Lbl_Channel_2.Visible = True
                    Lbl_Channel_2.Text = "1,2,3ch"
                    Lbl_Channel_4.Visible = True
                    Lbl_Channel_4.Text = "4ch"
                End If

                Call Fnc_Clamp_ON()

        End Select

    End Sub

    ''' <summary>
    ''' Restores every label to hidden, with its default text and 72 px spacing, and shows the
    ''' second control set, so no case inherits text, bounds or visibility from the wiring chosen
    ''' before.
    ''' </summary>
    Private Sub Fnc_View_Init()
        'CH表示の初期化
        Lbl_Channel_1.Visible = False
        Lbl_Channel_1.Text = "1ch"
        Lbl_Channel_1.SetBounds(104, 11, 49, 12)

        Lbl_Channel_2.Visible = False
        Lbl_Channel_2.Text = "2ch"
        Lbl_Channel_2.SetBounds(176, 11, 49, 12)

        Lbl_Channel_3.Visible = False
        Lbl_Channel_3.Text = "3ch"
        Lbl_Channel_3.SetBounds(248, 11, 49, 12)

        Lbl_Channel_4.Visible = False
        Lbl_Channel_4.Text = "4ch"
        Lbl_Channel_4.SetBounds(320, 11, 49, 12)

        '各CH表示の初期化
        'Clampは、結線内容によってはOFF固定になるため除去

        Cmb_SensorType_1.Visible = True
        Cmb_SensorType_2.Visible = True
        Cmb_CurrentRange_1.Visible = True
        Cmb_CurrentRange_2.Visible = True
        Num_CtRatio_1.Visible = True
        Num_CtRatio_2.Visible = True

    End Sub

    Private Sub Fnc_Clamp_ON()
        'Clamp (ON/OFF)
        Lbl_Clamp.Enabled = True
        Rad_Clamp_OFF.Enabled = True
        Rad_Clamp_ON.Enabled = True

    End Sub

    ''' <summary>
    ''' OFF is checked before the pair is disabled, so a wiring without clamp support never stays on
    ''' ON.
    ''' </summary>
    Private Sub Fnc_Clamp_OFF()
        'Clamp (ON/OFF)
        Lbl_Clamp.Enabled = False
        Rad_Clamp_OFF.Checked = True
        Rad_Clamp_OFF.Enabled = False
        Rad_Clamp_ON.Enabled = False

    End Sub

    Private Sub Fnc_AtherCh_Hidden()
        Cmb_SensorType_2.Visible = False
        Cmb_CurrentRange_2.Visible = False
        Num_CtRatio_2.Visible = False
    End Sub


    Private Sub Fnc_ChangeVRange()

    End Sub
    Private Sub Fnc_ChangeNominalVoltage()

    End Sub

    Private Sub Fnc_ChangeCurrentRange()

    End Sub
#End Region

#Region "Address - イベント"
    ''' <summary>
    ''' The Tag carries the checkbox state as the text "1" or "0", and the matching threshold input
    ''' is usable only while its box is checked.
    ''' </summary>
    Private Sub Chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_InrushCurrent.CheckedChanged, Chk_Intrupt.CheckedChanged, Chk_Dip.CheckedChanged, Chk_Swell.CheckedChanged, Chk_Transient.CheckedChanged
        Dim objChk As CheckBox = CType(sender, CheckBox)
        objChk.Tag = IIf(objChk.Checked = True, "1", "0")

        If objChk Is Chk_Transient Then
            Num_Transient.Enabled = objChk.Checked
        ElseIf objChk Is Chk_Swell Then
            Num_Swell.Enabled = objChk.Checked
        ElseIf objChk Is Chk_Dip Then
            Num_Dip.Enabled = objChk.Checked
        ElseIf objChk Is Chk_Intrupt Then
            Num_Intrupt.Enabled = objChk.Checked
        ElseIf objChk Is Chk_InrushCurrent Then
            Num_InrushCurrent.Enabled = objChk.Checked
        End If

        Fnc_BtnEnabled(CONST_MODE_UPD)
    End Sub

    ''' <summary>
    ''' Items are expected to be DictionaryEntry, and the Value is returned as text. An index
    ''' outside the list, including -1 on an empty list, gives "".
    ''' </summary>
    Private Function GetComboValue(ByRef Arg_Cmb As ComboBox, ByVal idx As Integer) As String
        Dim rtn As String = ""

        If 0 <= idx And idx < Arg_Cmb.Items.Count Then
            Dim Wrk_DicWiring As DictionaryEntry = Arg_Cmb.Items(idx)
            rtn = Wrk_DicWiring.Value.ToString
        End If

        Return rtn
    End Function


    Private Sub Num_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_Transient.ValueChanged, Num_InrushCurrent.ValueChanged, Num_Intrupt.ValueChanged, Num_Dip.ValueChanged, Num_Swell.ValueChanged
        Try
            Dim wkV As Decimal
            Dim wkA As Decimal
            Dim VRange As Decimal
            Dim wkRangeA As Decimal
            Dim wkValue As Decimal

            ' The last character of the voltage range text is dropped before parsing, so "600V"
            ' gives 600. An empty or non-numeric text throws, and the exception is swallowed
            ' below, leaving the labels unchanged.
            VRange = CDec(CDbl(Cmb_VoltRange.Text.Substring(0, Cmb_VoltRange.Text.Length - 1)))
            Dim wkValA As Decimal = Num_VtRatio.Value
            Dim wkValB As Decimal = Num_CtRatio_1.Value

            wkV = VRange * wkValA

            ' The current full scale comes from the last range entry, or from the one before it
            ' when the last is "AUTO".
            Dim wrk As String = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 1)
            If "AUTO" = wrk Then
                wrk = GetComboValue(Cmb_CurrentRange_1, Cmb_CurrentRange_1.Items.Count - 2)
            End If

            ' "500mA" becomes 500 × 0.001 = 0.5 A. A text containing neither unit makes Substring
            ' get length -1 and throw.
            If wrk.Contains("mA") Then
                wrk = wrk.Substring(0, wrk.LastIndexOf("mA"))
                wkA = CDec(0.001)
            Else
                wrk = wrk.Substring(0, wrk.LastIndexOf("A"))
                wkA = 1
            End If


            wkA = wkA * CDec(CDbl(wrk))

            ' Full-scale current is the range multiplied by the CT ratio. Full-scale voltage (wkV)
            ' is the voltage range multiplied by the VT ratio.
            wkRangeA = wkA * wkValB


            If sender Is Num_Transient Then

                wkValue = Num_Transient.Value * wkValA

                Lbl_Transient_Value.Text = "( " & ToDecText(5, wkValue, wkV) & "Vpeak )"
            ElseIf sender Is Num_Swell Then

                ' Swell, dip and interrupt are percentages of the nominal voltage. For example,
                ' 110 % of 100 V with a VT ratio of 1 gives 110, shown as "( 110.00Vrms )" against
                ' a 600 V full scale.
                wkValue = (Num_Swell.Value * Num_NominalVoltage.Value * wkValA) / 100

                Lbl_Swell_Value.Text = "( " & ToDecText(5, wkValue, wkV) & "Vrms )"
            ElseIf sender Is Num_Dip Then

                wkValue = (Num_Dip.Value * Num_NominalVoltage.Value * wkValA) / 100

                Lbl_Dip_Value.Text = "( " & ToDecText(5, wkValue, wkV) & "Vrms )"
            ElseIf sender Is Num_Intrupt Then

                wkValue = (Num_Intrupt.Value * Num_NominalVoltage.Value * wkValA) / 100

                Lbl_Intrupt_Value.Text = "( " & ToDecText(5, wkValue, wkV) & "Vrms )"

            ElseIf sender Is Num_InrushCurrent Then

                ' Inrush is a percentage of the full-scale current and is formatted with 4 digits
                ' instead of 5.
                wkValue = (Num_InrushCurrent.Value * wkRangeA) / 100

                Lbl_InrushCurrent_Value.Text = "( " & ToDecText(4, wkValue, wkRangeA) & "Arms )"

            End If

        Catch ex As Exception

        End Try


    End Sub

    '値を変換
    Private Function ToDecText(ByVal digit As Integer, ByVal val As Decimal, ByVal base As Decimal) As String
        Dim OrgVal As UInt32            '値
        Dim DicimeT() As UInt32        ' 10^? 
        Dim StrVal As String           ' 値のテキスト(文字列)
        Dim StrUnit() As String        ' 単位名称

        '      E+ 3 +  2 +  1 +  0 +  -1 +   -2 +  -3 +  -4 +  -5 +  -6 +  -7 +  -8
        ' G  +  M  +  k +    
        ' m  +  u  +  n  +  p

        '単位サイズ
        Dim UnitUnit() As Double = {0.000000000001, 0.000000001, 0.000001, 0.001, 1, 1000, _
                      1000000, 1000000000, 1000000000000}

        '10の倍数
        DicimeT = {1, 10, 100, 1000, 10000, 100000, 1000000, 10000000, 100000000, 1000000000}

        '単位文字列
        StrUnit = {"p", "n", "u", "m", "", "k", "M", "G", "T"}


        Dim i As Integer        ' for文用
        Dim n As Integer        '基準値の小数点以外の桁数
        Dim vn As Integer       '値の小数点以外の桁数
        Dim wrkVal As Double    '計算用(判定用)
        Dim Base1 As Decimal
        Dim DecVal As UInt32    '小数点以下の値


        StrVal = ""

        '基準値のコンバート
        For i = 8 To 0 Step -1
            ' Scanning from T down to p, this picks the largest unit for which base is at least 10
            ' units. A base of 600 selects 1 (no prefix), and 60000 selects k. A base below 1e-11
            ' lets i run to -1, and the UnitUnit(i) lookup then throws.
            wrkVal = UnitUnit(i) * 10
            If wrkVal > base Then
                Continue For            'コンテニュー
            End If
            Exit For
        Next

        ' After scaling, base lies from 10 up to just under 10000 units, so it has 2 to 4 integer
        ' digits.
        Base1 = UnitUnit(i)
        n = digit + 1

        '基準値の調整
        base = base / Base1


        'DADT 内容の先頭を求める
        OrgVal = CType(base, UInt32)

        ' n becomes the number of integer digits of the scaled base. For 600, 600 < 1000 gives n =
        ' 3. CType rounds rather than truncates.
        n = 1
        If 0 < OrgVal Then
            For j As Integer = 0 To UBound(DicimeT)
                If OrgVal < DicimeT(j) Then
                    n = j
                    Exit For
                End If
            Next
        End If

        '表示する値の調整
        vn = digit + 1

        '値の調整
        val = val / Base1

        ' A negative val cannot convert to UInt32 and throws here. A value of zero keeps vn at 1,
        ' so a single "0" is printed.
        OrgVal = CType(Math.Floor(val), UInt32)
        vn = 1

        If 0 < OrgVal Then
            For j As Integer = 0 To UBound(DicimeT)
                If OrgVal < DicimeT(j) Then
                    vn = j
                    Exit For
                End If
            Next
        End If


        Dim m As Integer

        ' Decimal places are digit minus the base's integer digits. For digit 5 and base 600, m =
        ' 2. For digit 4 and a 4-digit base, m = 0, and no decimal point is written.
        m = digit - n

        Dim DeciV As UInt32

        ' Starting at 10^(vn-1), each pass prints one integer digit from most to least
        ' significant. 110 prints 1, 1, 0.
        DeciV = DicimeT(vn - 1)

        ' val の整数部桁数分ループ
        While 0 < DeciV

            StrVal = StrVal & CStr(CUInt(Math.Floor(OrgVal / DeciV)) Mod 10)

            DeciV = CType(Math.Floor(DeciV / 10), UInt32)
        End While

        '小数点以下があれば...
        If 0 < m Then
            StrVal = StrVal & "."

            DeciV = DicimeT(m)
            ' DecVal holds the first m fractional digits as an integer. For 110 and m = 2,
            ' floor(11000) mod 100 gives 0, which prints as "00".
            DecVal = CUInt(Math.Floor(val * DeciV)) Mod DeciV


            '現在の桁
            DeciV = DicimeT(m - 1)

            While 0 < DeciV
                StrVal = StrVal & CStr(CUInt(Math.Floor(DecVal / DeciV)) Mod 10)


                DeciV = CType(Math.Floor(DeciV / 10), UInt32)
            End While
        End If

        ' The unit prefix chosen at the start is appended, for example "110.00" with "" or "1.50"
        ' with "k".
        ToDecText = StrVal & StrUnit(i)
    End Function
#End Region

End Class
