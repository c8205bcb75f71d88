' Supplies per-wiring layout numbers for a report and draws the top rows of each printed page.
' WiringHeadCount and SetIntegratedVal both take the wiring code from SumWiring1, or from
' SumWiring2 only when the first is empty. They take the clamp string from the same pair, then
' read a fixed table that has one branch for a non-empty clamp string and one for an empty one.
' SetPrintHeader draws three header rows through Fnc_Out_Item and Fnc_Out_Image, moving the shared
' top position down after each row so the caller can continue below it.
Option Strict Off
Option Explicit On

Imports CyteVik.Mod_MCALKEWC
Imports ZalroTra.My.Resources

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

    'データキー
    Private Prv_LstPrt_YmdHms As String             'リスト印刷日時

    '配線方式
    Private Function WiringHeadCount() As Integer

        ' Returns one column position for the active wiring code; the existing note calls it the
        ' index of the item's x coordinate. A wiring string that matches none of WiringCode(0) to
        ' WiringCode(10) leaves the return value at the Integer default of 0.
        Dim Str_Wiring As String                            '配線方式
        Dim Str_Clamp As String                             'クランプ実装率

        ' Set 1 wins whenever its wiring string is non-empty, and the clamp string then also comes
        ' from set 1, even if SumClamp1 is empty and SumClamp2 is not.
        Str_Wiring = SumWiring1
        Str_Clamp = SumClamp1
        If "" = Str_Wiring Then
            Str_Wiring = SumWiring2
            Str_Clamp = SumClamp2
        End If

        '項目のx座標が何番目か
        If "" <> Str_Clamp Then
            ' Clamp branch. Example: SumWiring1 empty, SumWiring2 equal to WiringCode(1) and
            ' SumClamp2 non-empty gives 142; with SumClamp2 empty the else branch gives 124. The
            ' gap between the branches is 27, 18, 9 or 0 depending on the wiring, and it matches
            ' the shift in the SetIntegratedVal offsets, so both tables have to be edited
            ' together.
            Select Case Str_Wiring
            Case WiringCode(0)                                  '1P2W
                WiringHeadCount = 90
            Case WiringCode(1)                                  '1P3W
                WiringHeadCount = 142
            Case WiringCode(2)                                  '3P3W2M(2CT)
                WiringHeadCount = 168
            Case WiringCode(3)                                  '3P3W3M
                WiringHeadCount = 194
            Case WiringCode(4)                                  '3P4W
                WiringHeadCount = 154
            Case WiringCode(5)                                  '5P3W
                WiringHeadCount = 258
            Case WiringCode(6)                                  '単相3W3L
                WiringHeadCount = 154
            Case WiringCode(7)                                  '三相4W
                WiringHeadCount = 240
            Case WiringCode(8)                                  '三相3WΔ-Δ
                WiringHeadCount = 204
            Case WiringCode(9)
                WiringHeadCount = 210
            Case WiringCode(10)
                ' WiringCode(10) gives 39 in both branches, while SetIntegratedVal sets every
                ' offset to 0 for the same code.
                WiringHeadCount = 39
            End Select
        Else
            Select Case Str_Wiring
            Case WiringCode(0)                                  '1P2W
                WiringHeadCount = 63
            Case WiringCode(1)                                  '1P3W
                WiringHeadCount = 124
            Case WiringCode(2)                                  '3P3W2M(2CT)
                WiringHeadCount = 159
            Case WiringCode(3)                                  '3P3W3M
                WiringHeadCount = 194
            Case WiringCode(4)                                  '3P4W
                WiringHeadCount = 136
            Case WiringCode(5)                                  '5P3W
                WiringHeadCount = 258
            Case WiringCode(6)                                  '単相3W3L
                WiringHeadCount = 136
            Case WiringCode(7)                                  '三相4W
                WiringHeadCount = 240
            Case WiringCode(8)                                  '三相3WΔ-Δ
                WiringHeadCount = 195
            Case WiringCode(9)                                  '三相3WΔ-Δ
                WiringHeadCount = 201
            Case WiringCode(10)
                WiringHeadCount = 39
            End Select
        End If

    End Function

    ''' <summary>
    ''' Fills eight ByRef offsets and a wiring number for the active wiring code, choosing the
    ''' wiring and clamp strings exactly as WiringHeadCount does. Within one case the offsets rise
    ''' by a fixed stride in the order WPp, WPm, WQip, WQcp, WQim, WQcm, WSp, WSm; for example
    ''' WiringCode(1) with a clamp string gives 113, 116 up to 134, a stride of 3. Arg_NO is the
    ''' index of the matched WiringCode entry. If nothing matches, no argument is written, so the
    ''' caller's values pass through unchanged.
    ''' </summary>
    Private Sub SetIntegratedVal(ByRef Arg_WPp As Integer, ByRef Arg_WPm As Integer, ByRef Arg_WQip As Integer, ByRef Arg_WQcp As Integer _
                                , ByRef Arg_WQim As Integer, ByRef Arg_WQcm As Integer, ByRef Arg_WSp As Integer, ByRef Arg_WSm As Integer, ByRef Arg_NO As Integer)

        Dim Str_Wiring As String
        Dim Str_Clamp As String

        Str_Wiring = SumWiring1
        Str_Clamp = SumClamp1
        If "" = Str_Wiring Then
            Str_Wiring = SumWiring2
            Str_Clamp = SumClamp2
        End If

        '配線方式別Offset設定
        If "" <> Str_Clamp Then
            ' Clamp table. The strides are 1, 3, 4, 5, 3, 7, 3, 7, 4 and 4 for WiringCode(0) to
            ' WiringCode(9). Codes 4 and 6 share one set of offsets, and so do codes 5 and 7.
            Select Case Str_Wiring
            Case WiringCode(0)                          '1P2W
                Arg_WPp = 75
                Arg_WPm = 76
                Arg_WQip = 77
                Arg_WQcp = 78
                Arg_WQim = 79
                Arg_WQcm = 80
                Arg_WSp = 81
                Arg_WSm = 82
                Arg_NO = 0
            Case WiringCode(1)                          '1P3W
                Arg_WPp = 113
                Arg_WPm = 116
                Arg_WQip = 119
                Arg_WQcp = 122
                Arg_WQim = 125
                Arg_WQcm = 128
                Arg_WSp = 131
                Arg_WSm = 134
                Arg_NO = 1
            Case WiringCode(2)                          '3P3W2M(2CT)
                Arg_WPp = 132
                Arg_WPm = 136
                Arg_WQip = 140
                Arg_WQcp = 144
                Arg_WQim = 148
                Arg_WQcm = 152
                Arg_WSp = 156
                Arg_WSm = 160
                Arg_NO = 2
            Case WiringCode(3)                          '3P3W3M
                Arg_WPp = 151
                Arg_WPm = 156
                Arg_WQip = 161
                Arg_WQcp = 166
                Arg_WQim = 171
                Arg_WQcm = 176
                Arg_WSp = 181
                Arg_WSm = 186
                Arg_NO = 3
            Case WiringCode(4)                          '3P4W
                Arg_WPp = 122
                Arg_WPm = 125
                Arg_WQip = 128
                Arg_WQcp = 131
                Arg_WQim = 134
                Arg_WQcm = 137
                Arg_WSp = 140
                Arg_WSm = 143
                Arg_NO = 4
            Case WiringCode(5)                          '5P3W
                Arg_WPp = 198
                Arg_WPm = 205
                Arg_WQip = 212
                Arg_WQcp = 219
                Arg_WQim = 226
                Arg_WQcm = 233
                Arg_WSp = 240
                Arg_WSm = 247
                Arg_NO = 5
            Case WiringCode(6)                          '単相3W3L
                Arg_WPp = 122
                Arg_WPm = 125
                Arg_WQip = 128
                Arg_WQcp = 131
                Arg_WQim = 134
                Arg_WQcm = 137
                Arg_WSp = 140
                Arg_WSm = 143
                Arg_NO = 6
            Case WiringCode(7)                          '三相4W
                Arg_WPp = 198
                Arg_WPm = 205
                Arg_WQip = 212
                Arg_WQcp = 219
                Arg_WQim = 226
                Arg_WQcm = 233
                Arg_WSp = 240
                Arg_WSm = 247
                Arg_NO = 7
            Case WiringCode(8)                          '3P3WΔ-Δ
                Arg_WPp = 165
                Arg_WPm = 169
                Arg_WQip = 173
                Arg_WQcp = 177
                Arg_WQim = 181
                Arg_WQcm = 185
                Arg_WSp = 189
                Arg_WSm = 193
                Arg_NO = 8
            Case WiringCode(9)                          '3P3WΔ-Δ
                Arg_WPp = 168
                Arg_WPm = 172
                Arg_WQip = 176
                Arg_WQcp = 180
                Arg_WQim = 184
                Arg_WQcm = 188
                Arg_WSp = 192
                Arg_WSm = 196
                Arg_NO = 9
            Case WiringCode(10)
                ' WiringCode(10) zeroes every offset while still reporting Arg_NO as 10.
                Arg_WPp = 0
                Arg_WPm = 0
                Arg_WQip = 0
                Arg_WQcp = 0
                Arg_WQim = 0
                Arg_WQcm = 0
                Arg_WSp = 0
                Arg_WSm = 0
                Arg_NO = 10
            End Select

        Else
            ' Without a clamp string the strides stay the same, but each start moves down by the
            ' same amount WiringHeadCount drops. That is 27 for code 0 (75 to 48), 18 for codes 1,
            ' 4 and 6, 9 for codes 2, 8 and 9, and 0 for codes 3, 5 and 7.
            Select Case Str_Wiring
            Case WiringCode(0)                          '1P2W
                Arg_WPp = 48
                Arg_WPm = 49
                Arg_WQip = 50
                Arg_WQcp = 51
                Arg_WQim = 52
                Arg_WQcm = 53
                Arg_WSp = 54
                Arg_WSm = 55
                Arg_NO = 0
            Case WiringCode(1)                          '1P3W
                Arg_WPp = 95
                Arg_WPm = 98
                Arg_WQip = 101
                Arg_WQcp = 104
                Arg_WQim = 107
                Arg_WQcm = 110
                Arg_WSp = 113
                Arg_WSm = 116
                Arg_NO = 1
            Case WiringCode(2)                          '3P3W2M(2CT)
                Arg_WPp = 123
                Arg_WPm = 127
                Arg_WQip = 131
                Arg_WQcp = 135
                Arg_WQim = 139
                Arg_WQcm = 143
                Arg_WSp = 147
                Arg_WSm = 151
                Arg_NO = 2
            Case WiringCode(3)                          '3P3W3M
                Arg_WPp = 151
                Arg_WPm = 156
                Arg_WQip = 161
                Arg_WQcp = 166
                Arg_WQim = 171
                Arg_WQcm = 176
                Arg_WSp = 181
                Arg_WSm = 186
                Arg_NO = 3
            Case WiringCode(4)                          '3P4W
                Arg_WPp = 104
                Arg_WPm = 107
                Arg_WQip = 110
                Arg_WQcp = 113
                Arg_WQim = 116
                Arg_WQcm = 119
                Arg_WSp = 122
                Arg_WSm = 125
                Arg_NO = 4
            Case WiringCode(5)                          '5P3W
                Arg_WPp = 198
                Arg_WPm = 205
                Arg_WQip = 212
                Arg_WQcp = 219
                Arg_WQim = 226
                Arg_WQcm = 233
                Arg_WSp = 240
                Arg_WSm = 247
                Arg_NO = 5
            Case WiringCode(6)                          '単相3W3L
                Arg_WPp = 104
                Arg_WPm = 107
                Arg_WQip = 110
                Arg_WQcp = 113
                Arg_WQim = 116
                Arg_WQcm = 119
                Arg_WSp = 122
                Arg_WSm = 125
                Arg_NO = 6
            Case WiringCode(7)                          '三相4W
                Arg_WPp = 198
                Arg_WPm = 205
                Arg_WQip = 212
                Arg_WQcp = 219
                Arg_WQim = 226
                Arg_WQcm = 233
                Arg_WSp = 240
                Arg_WSm = 247
                Arg_NO = 7
            Case WiringCode(8)                          '3P3WΔ-Δ
                Arg_WPp = 156
                Arg_WPm = 160
                Arg_WQip = 164
                Arg_WQcp = 168
                Arg_WQim = 172
                Arg_WQcm = 176
                Arg_WSp = 180
                Arg_WSm = 184
                Arg_NO = 8
            Case WiringCode(9)                          '3P3WΔ-Δ
                Arg_WPp = 159
                Arg_WPm = 163
                Arg_WQip = 167
                Arg_WQcp = 171
                Arg_WQim = 175
                Arg_WQcm = 179
                Arg_WSp = 183
                Arg_WSm = 187
                Arg_NO = 9
            Case WiringCode(10)
                Arg_WPp = 0
                Arg_WPm = 0
                Arg_WQip = 0
                Arg_WQcp = 0
                Arg_WQim = 0
                Arg_WQcm = 0
                Arg_WSp = 0
                Arg_WSm = 0
                Arg_NO = 10
            End Select
        End If

    End Sub

    '印刷ヘッダー
    Private Sub SetPrintHeader(ByRef Stf_Tmp As System.Drawing.StringFormat, ByRef Sng_Top As Single _
                                            , ByRef Sng_Left As Single, ByRef Sng_Right As Single _
                                            , ByRef Sng_Bottom As Single, ByVal e As _
                                            System.Drawing.Printing.PrintPageEventArgs _
                                            , ByRef Str_Page As String, ByVal PrtFont_ExHeadFoot As Font _
                                            , ByRef Sng_ExHeadFoot_LR_Width As Single, ByRef Sng_ExHeadFoot_Height As Single _
                                            , ByRef Sng_ExHeadFoot_C_Width As Single _
                                            , ByVal PrtFont_HeadFoot As Font _
                                            , ByRef Sng_HeadFoot_LR_Width As Single, ByRef Sng_HeadFoot_Height As Single)


        '//3行目
        Stf_Tmp.Alignment = StringAlignment.Near
        ' SetPrintHeader draws three rows and leaves Sng_Top below the last one, an advance of
        ' Sng_ExHeadFoot_Height plus twice Sng_HeadFoot_Height (for example 20 + 2 × 15 = 50). It
        ' overwrites the alignment of the caller's Stf_Tmp along the way and leaves it at
        ' Near/Near. The first row splits into left, centre and right cells: with Sng_Left 50, LR
        ' width 200 and C width 300 the cells start at 50, 250 and 550.
        Stf_Tmp.LineAlignment = StringAlignment.Near
        Dim Str_HeadText As String = Txt_Head_L.Text
        ' A cell whose trimmed text is exactly "1/1" prints Str_Page instead, so that text marks
        ' where the page string goes; any other text prints as typed.
        If Trim(Str_HeadText) = "1/1" Then Str_HeadText = Str_Page
        Fnc_Out_Item(e, Str_HeadText, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
        ' Each cell's image is drawn into the same rectangle as its text, using the matching
        ' Str_HeadFootPos entry (0 left, 1 centre, 2 right).
        Fnc_Out_Image(e, Str_HeadFootPos(0), Sng_Left, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)

        Stf_Tmp.Alignment = StringAlignment.Center
        Stf_Tmp.LineAlignment = StringAlignment.Near
        Str_HeadText = Txt_Head_C.Text
        If Trim(Str_HeadText) = "1/1" Then Str_HeadText = Str_Page
        Fnc_Out_Item(e, Str_HeadText, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)
        Fnc_Out_Image(e, Str_HeadFootPos(1), Sng_Left + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)

        Stf_Tmp.Alignment = StringAlignment.Far
        Stf_Tmp.LineAlignment = StringAlignment.Near
        Str_HeadText = Txt_Head_R.Text
        If Trim(Str_HeadText) = "1/1" Then Str_HeadText = Str_Page
        Fnc_Out_Item(e, Str_HeadText, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_C_Width + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
        Fnc_Out_Image(e, Str_HeadFootPos(2), Sng_Left + Sng_ExHeadFoot_C_Width + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
        ' Advancing Sng_Top here keeps the next rows from overlapping this one; because Sng_Top is
        ' ByRef, the caller also receives the new position.
        Sng_Top = Sng_Top + Sng_ExHeadFoot_Height

        '//日時行
        Stf_Tmp.Alignment = StringAlignment.Near
        Stf_Tmp.LineAlignment = StringAlignment.Near
        ' Title row: the resource title on the left and Prv_LstPrt_YmdHms right-aligned in a
        ' second cell that starts one Sng_HeadFoot_LR_Width further right, both in the smaller
        ' header font.
        Fnc_Out_Item(e, My.Resources.LstTitle, PrtFont_HeadFoot, Stf_Tmp, False, False, Sng_Left, Sng_Top, Sng_HeadFoot_LR_Width, Sng_HeadFoot_Height)
        Stf_Tmp.Alignment = StringAlignment.Far
        Stf_Tmp.LineAlignment = StringAlignment.Near
        Fnc_Out_Item(e, Prv_LstPrt_YmdHms, PrtFont_HeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_HeadFoot_LR_Width, Sng_Top, Sng_HeadFoot_LR_Width, Sng_HeadFoot_Height)
        Sng_Top = Sng_Top + Sng_HeadFoot_Height

        '//出力チェック行
        Stf_Tmp.Alignment = StringAlignment.Near
        Stf_Tmp.LineAlignment = StringAlignment.Near
        ' Output range line: start date and time, a wave dash, then end date and time. Dates
        ' follow the current culture's short date format while times use fixed 24-hour HH:mm:ss,
        ' and each date and its time come from separate pickers.
        Dim Str_Value As String = Dtp_PrtOutDate_Sta.Value.ToShortDateString & " " _
                                & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss") _
                                & " ～ " & Dtp_PrtOutDate_End.Value.ToShortDateString _
                                & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss")

        Fnc_Out_Item(e, Str_Value, PrtFont_HeadFoot, Stf_Tmp, False, False, Sng_Left, Sng_Top, Sng_HeadFoot_LR_Width, Sng_HeadFoot_Height)
        Sng_Top = Sng_Top + Sng_HeadFoot_Height

    End Sub

End Class
