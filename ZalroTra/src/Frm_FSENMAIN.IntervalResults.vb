' Fills one Usc_Interval results panel for an interval test from the form's shared Dic_Param and
' Dic_Result dictionaries, which are indexed by the string form of Ary_ParamKey and Ary_ResultKey
' entries and must be filled before the call. The test period and the required-period text come
' first, then the test name picks a two-column or a four-column layout. In either layout rows 2 to
' 4 are shown, their cells are parsed to Double, and each measured column is compared with the
' first column through Fnc_ResultCheck to set an OK or NG mark and colour. Rows 5 and 6 are copied
' as text, and the stored overall verdict for each column is mapped to an OK or NG label. Any
' exception is reported in an error message box titled with the test name.
Imports AMCOM.AMCOM
Imports CyteVik.Mod_MCAEN
Imports CyteVik.Mod_MCALUTIL
Imports CyteVik.Mod_MCAPRT
Imports CyteVik.Mod_MCAAmc
Imports CyteVik.Mod_MCAFS
Imports CyteVik.Mod_MCALOG
Imports CyteVik.Mod_MCAPLC.ClassIo
Imports CyteVik.Mod_MCAPLC.ClassIo2
Imports CyteVik.Mod_MCAComm

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region " 試験結果セット "

    ''' <summary>試験結果セット</summary>
    ''' <param name="Usc_Name">User Control</param>
    ''' <param name="Str_TestName">試験項目</param>
    ''' <param name="Str_YoukyuKikan_Msg">要求期間表示用メッセージ</param>
    ''' <history>
    '''   2016/08/29 新規
    ''' </history>
    Private Sub SetData_Interval(ByVal Usc_Name As Usc_Interval, ByVal Str_TestName As String, ByVal Str_YoukyuKikan_Msg As String)

        ' Assigning Nothing to a Double gives 0.0, so a cell that fails the IsNumeric test below
        ' reaches Fnc_ResultCheck as zero rather than being skipped. The A values always come from
        ' the first column and are the reference that every other column is compared against.
        Dim ValueMinA As Double = Nothing
        Dim ValueMaxA As Double = Nothing
        Dim ValueMinB As Double = Nothing
        Dim ValueMaxB As Double = Nothing
        Dim ValueMinC As Double = Nothing
        Dim ValueMaxC As Double = Nothing
        Dim ValueGoodA As Double = Nothing
        Dim ValueGoodB As Double = Nothing
        Dim ValueGoodC As Double = Nothing

        ' The _Harm1 variables hold the fourth column and are only filled in the four-column
        ' branch; in the two-column branch they stay 0 and are never read.
        Dim ValueMinC_Harm1 As Double = Nothing
        Dim ValueMaxC_Harm1 As Double = Nothing
        Dim ValueGoodC_Harm1 As Double = Nothing

        ' Everything below runs inside one Try, so a failure partway leaves the labels already
        ' written in place and skips the rest; the panel is not cleared first.
        Try
            ' Entry 0 of Ary_ParamKey selects a string array whose first two elements are the
            ' period start and end. Dic_Param and Ary_ParamKey are form-level state, so they must
            ' already hold the current test's parameters.
            Dim Ary_Param() As String = Dic_Param(Ary_ParamKey(0).ToString)

            With Usc_Name

                ' CType from String to DateTime uses VB's culture-aware date conversion; a string
                ' that is not a date throws InvalidCastException, which the Catch reports before
                ' any later label is written.
                Dim StartTime As DateTime = CType(Ary_Param(0), DateTime)
                .Lbl_Period_From_YMD.Text = StartTime.ToShortDateString
                ' Date and time of day go to separate labels, the date in the current culture's
                ' short date pattern and the time in the CONST_STR_HHMMSS format.
                .Lbl_Period_From_HMS.Text = StartTime.ToString(CONST_STR_HHMMSS)

                Dim EndTime As DateTime = CType(Ary_Param(1), DateTime)
                .Lbl_Period_To_YMD.Text = EndTime.ToShortDateString
                .Lbl_Period_To_HMS.Text = EndTime.ToString(CONST_STR_HHMMSS)
                ' Calc_YoukyuKikan receives both parsed DateTime values, and the text it returns
                ' is shown as the test period.
                .Lbl_ShikenKikan.Text = Calc_YoukyuKikan(StartTime, EndTime)
                ' Str_YoukyuKikan_Msg is a composite format string taking three arguments: {0} is
                ' the first element of parameter entry 1, while {1} and {2} are the first-column
                ' cells of result entries 1 and 2, each passed through Utl_LocalizeDecSepa. For
                ' example a message "{0} h / {1} / {2}" with "24", "49.5" and "50.5" shows those
                ' three strings in that order. A placeholder beyond {2} in the caller's message
                ' throws FormatException into the Catch.
                .Lbl_Youkyukikan.Text = String.Format(Str_YoukyuKikan_Msg, _
                                                      Utl_LocalizeDecSepa(Dic_Param(Ary_ParamKey(1).ToString)(0)), _
                                                      Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0)), _
                                                      Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0)))

                ' The test name decides how many result columns exist: the first group uses
                ' columns 1 and 2, the second group columns 1 to 4. A name outside both groups
                ' matches no Case, so only the period labels change.
                Select Case Str_TestName

                    ' Two-column layout. Each result entry read here must hold at least two
                    ' elements; an entry with fewer throws and ends the method in the Catch.
                    Case Str_TestName_Freq1, Str_TestName_Freq2, _
                         Str_TestName_VUnb

                        ' Result entry 0 supplies row 1 as text, with no marker and no check.
                        .Lbl_Row1_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(0))
                        .Lbl_Row1_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(1))
                        ' Rows 2 to 4 prefix the first column with the Over, Under and Over
                        ' resource markers, so that label text is not a plain number; the parse
                        ' below reads Dic_Result again, not the label, so the marker never reaches
                        ' IsNumeric.
                        .Lbl_Row2_Col1.Text = My.Resources.Str_ResultMark_Over & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
                        .Lbl_Row2_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
                        .Lbl_Row3_Col1.Text = My.Resources.Str_ResultMark_Under & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
                        .Lbl_Row3_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
                        .Lbl_Row4_Col1.Text = My.Resources.Str_ResultMark_Over & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))
                        .Lbl_Row4_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))

                        '値セット
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))) Then
                            ' IsNumeric and CDbl both see the same Utl_LocalizeDecSepa output, so
                            ' a string accepted by the test is parsed under the same culture
                            ' rules. Result entry 1 feeds the Min pair and entry 2 the Max pair; a
                            ' cell such as "-" or empty text fails IsNumeric and leaves its
                            ' variable at 0.
                            ValueMinA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))) Then
                            ValueMinB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))) Then
                            ValueMaxA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))) Then
                            ValueMaxB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1)))
                        End If
                        ' Result entry 3 feeds the Good pair, checked with the GOOD category
                        ' below.
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))) Then
                            ValueGoodA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))) Then
                            ValueGoodB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1)))
                        End If

                        'MIN
                        If .Lbl_Row2_Col2.Text <> "-" Then
                            ' A column-2 label reading exactly "-" skips the check as not
                            ' applicable. Otherwise Fnc_ResultCheck gets the first-column
                            ' reference, the column-2 value and the category, and True means NG.
                            ' Example: entry 1 holding {"49.5","49.8"} calls Fnc_ResultCheck(49.5,
                            ' 49.8, Str_Category_MIN), and its Boolean alone picks red NG or green
                            ' OK. A cell that is neither "-" nor numeric still passes the "-"
                            ' test, so the check runs with 0 in its place.
                            If Fnc_ResultCheck(ValueMinA, ValueMinB, Str_Category_MIN) Then
                                .Lbl_Row2_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row2_Col2.ForeColor = Color.Red
                                .Lbl_Row2_Col2_Chk.ForeColor = Color.Red
                            Else
                                ' On OK the value returns to black and the mark turns green,
                                ' replacing any red left on these labels by an earlier NG.
                                .Lbl_Row2_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row2_Col2.ForeColor = Color.Black
                                .Lbl_Row2_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            ' For "-" the mark text is cleared and the value set to black; the
                            ' mark's ForeColor is left as it was, which shows nothing while its
                            ' text is empty.
                            .Lbl_Row2_Col2_Chk.Text = ""
                            .Lbl_Row2_Col2.ForeColor = Color.Black
                        End If

                        'MAX
                        If .Lbl_Row3_Col2.Text <> "-" Then
                            ' The Max pair repeats the same pattern with the MAX category, using
                            ' row 3's label text for the "-" test.
                            If Fnc_ResultCheck(ValueMaxA, ValueMaxB, Str_Category_MAX) Then
                                .Lbl_Row3_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row3_Col2.ForeColor = Color.Red
                                .Lbl_Row3_Col2_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row3_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row3_Col2.ForeColor = Color.Black
                                .Lbl_Row3_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row3_Col2_Chk.Text = ""
                            .Lbl_Row3_Col2.ForeColor = Color.Black
                        End If

                        'GOOD
                        If .Lbl_Row4_Col2.Text <> "-" Then
                            ' The Good pair uses the GOOD category; row 4 is checked exactly like
                            ' rows 2 and 3.
                            If Fnc_ResultCheck(ValueGoodA, ValueGoodB, Str_Category_GOOD) Then
                                .Lbl_Row4_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row4_Col2.ForeColor = Color.Red
                                .Lbl_Row4_Col2_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row4_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row4_Col2.ForeColor = Color.Black
                                .Lbl_Row4_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row4_Col2_Chk.Text = ""
                            .Lbl_Row4_Col2.ForeColor = Color.Black
                        End If

                        '判定
                        .Lbl_Row5_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(0))
                        ' Rows 5 and 6 come from result entries 4 and 5 and are displayed with no
                        ' numeric check or colouring.
                        .Lbl_Row5_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(1))
                        .Lbl_Row6_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(0))
                        .Lbl_Row6_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(1))

                        ' The overall verdict is column 2 of result entry 6, compared as stored
                        ' without Utl_LocalizeDecSepa, unlike the four-column branch.
                        Dim strResult As String = Dic_Result(Ary_ResultKey(6).ToString)(1)

                        ' Only Str_Res_OK and Str_Res_NG are recognised; any other value,
                        ' including empty text, leaves Lbl_Result_Col2's previous text and colour
                        ' unchanged because there is no Case Else.
                        Select Case strResult
                            Case Str_Res_OK
                                .Lbl_Result_Col2.Text = My.Resources.Str_OK
                                .Lbl_Result_Col2.ForeColor = Color.Green
                            Case Str_Res_NG
                                .Lbl_Result_Col2.Text = My.Resources.Str_NG
                                .Lbl_Result_Col2.ForeColor = Color.Red
                        End Select

                    ' Four-column layout: column 1 is the reference and columns 2, 3 and 4 are
                    ' each compared with it. Every result entry read here needs at least four
                    ' elements.
                    Case Str_TestName_Volt1, Str_TestName_Volt2, Str_TestName_Flick, _
                         Str_TestName_Harm1

                        ' Row 1 again comes from result entry 0, now across all four columns.
                        .Lbl_Row1_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(0))
                        .Lbl_Row1_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(1))
                        .Lbl_Row1_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(2))
                        .Lbl_Row1_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(3))

                        ' Rows 2 to 4 carry the same Over, Under and Over markers on column 1 as
                        ' the two-column layout; columns 2 to 4 are shown without a marker.
                        .Lbl_Row2_Col1.Text = My.Resources.Str_ResultMark_Over & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
                        .Lbl_Row2_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
                        .Lbl_Row2_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2))
                        .Lbl_Row2_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(3))

                        .Lbl_Row3_Col1.Text = My.Resources.Str_ResultMark_Under & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
                        .Lbl_Row3_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
                        .Lbl_Row3_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2))
                        .Lbl_Row3_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(3))

                        .Lbl_Row4_Col1.Text = My.Resources.Str_ResultMark_Over & Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))
                        .Lbl_Row4_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))
                        .Lbl_Row4_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2))
                        .Lbl_Row4_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(3))


                        '値セット
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))) Then
                            ' The parse mirrors the two-column branch, extended so column 3 fills
                            ' the C variables and column 4 the _Harm1 variables. Each non-numeric
                            ' cell leaves its variable at 0.
                            ValueMinA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))) Then
                            ValueMinB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2))) Then
                            ValueMinC = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(3))) Then
                            ValueMinC_Harm1 = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(3)))
                        End If

                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))) Then
                            ValueMaxA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))) Then
                            ValueMaxB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2))) Then
                            ValueMaxC = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(3))) Then
                            ValueMaxC_Harm1 = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(3)))
                        End If

                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))) Then
                            ValueGoodA = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))) Then
                            ValueGoodB = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2))) Then
                            ValueGoodC = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2)))
                        End If
                        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(3))) Then
                            ValueGoodC_Harm1 = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(3)))
                        End If

                        'MIN
                        If .Lbl_Row2_Col2.Text <> "-" Then
                            ' Column 2 of row 2 is checked as in the two-column branch; columns 3
                            ' and 4 follow with the same first-column reference ValueMinA.
                            If Fnc_ResultCheck(ValueMinA, ValueMinB, Str_Category_MIN) Then
                                .Lbl_Row2_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row2_Col2.ForeColor = Color.Red
                                .Lbl_Row2_Col2_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row2_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row2_Col2.ForeColor = Color.Black
                                .Lbl_Row2_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row2_Col2_Chk.Text = ""
                            .Lbl_Row2_Col2.ForeColor = Color.Black
                        End If
                        If .Lbl_Row2_Col3.Text <> "-" Then
                            ' Example: entry 1 holding {"49.5","49.8","49.2",...} calls
                            ' Fnc_ResultCheck(49.5, 49.2, MIN) here; if column 4's label reads
                            ' "-", its mark is cleared with no call.
                            If Fnc_ResultCheck(ValueMinA, ValueMinC, Str_Category_MIN) Then
                                .Lbl_Row2_Col3_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row2_Col3.ForeColor = Color.Red
                                .Lbl_Row2_Col3_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row2_Col3_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row2_Col3.ForeColor = Color.Black
                                .Lbl_Row2_Col3_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row2_Col3_Chk.Text = ""
                            .Lbl_Row2_Col3.ForeColor = Color.Black
                        End If
                        If .Lbl_Row2_Col4.Text <> "-" Then
                            ' Column 4 compares against ValueMinC_Harm1, so its mark depends on
                            ' the fourth element of result entry 1.
                            If Fnc_ResultCheck(ValueMinA, ValueMinC_Harm1, Str_Category_MIN) Then
                                .Lbl_Row2_Col4_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row2_Col4.ForeColor = Color.Red
                                .Lbl_Row2_Col4_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row2_Col4_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row2_Col4.ForeColor = Color.Black
                                .Lbl_Row2_Col4_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row2_Col4_Chk.Text = ""
                            .Lbl_Row2_Col4.ForeColor = Color.Black
                        End If

                        'MAX
                        If .Lbl_Row3_Col2.Text <> "-" Then
                            ' Row 3 checks the three Max columns against ValueMaxA with the MAX
                            ' category, in the same column order as row 2.
                            If Fnc_ResultCheck(ValueMaxA, ValueMaxB, Str_Category_MAX) Then
                                .Lbl_Row3_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row3_Col2.ForeColor = Color.Red
                                .Lbl_Row3_Col2_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row3_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row3_Col2.ForeColor = Color.Black
                                .Lbl_Row3_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row3_Col2_Chk.Text = ""
                            .Lbl_Row3_Col2.ForeColor = Color.Black
                        End If
                        If .Lbl_Row3_Col3.Text <> "-" Then
                            If Fnc_ResultCheck(ValueMaxA, ValueMaxC, Str_Category_MAX) Then
                                .Lbl_Row3_Col3_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row3_Col3.ForeColor = Color.Red
                                .Lbl_Row3_Col3_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row3_Col3_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row3_Col3.ForeColor = Color.Black
                                .Lbl_Row3_Col3_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row3_Col3_Chk.Text = ""
                            .Lbl_Row3_Col3.ForeColor = Color.Black
                        End If
                        If .Lbl_Row3_Col4.Text <> "-" Then
                            ' Column 4 of row 3 uses ValueMaxC_Harm1, the fourth element of result
                            ' entry 2.
                            If Fnc_ResultCheck(ValueMaxA, ValueMaxC_Harm1, Str_Category_MAX) Then
                                .Lbl_Row3_Col4_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row3_Col4.ForeColor = Color.Red
                                .Lbl_Row3_Col4_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row3_Col4_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row3_Col4.ForeColor = Color.Black
                                .Lbl_Row3_Col4_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row3_Col4_Chk.Text = ""
                            .Lbl_Row3_Col4.ForeColor = Color.Black
                        End If

                        'GOOD
                        If .Lbl_Row4_Col2.Text <> "-" Then
                            ' Row 4 checks the three Good columns against ValueGoodA with the GOOD
                            ' category.
                            If Fnc_ResultCheck(ValueGoodA, ValueGoodB, Str_Category_GOOD) Then
                                .Lbl_Row4_Col2_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row4_Col2.ForeColor = Color.Red
                                .Lbl_Row4_Col2_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row4_Col2_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row4_Col2.ForeColor = Color.Black
                                .Lbl_Row4_Col2_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row4_Col2_Chk.Text = ""
                            .Lbl_Row4_Col2.ForeColor = Color.Black
                        End If
                        If .Lbl_Row4_Col3.Text <> "-" Then
                            If Fnc_ResultCheck(ValueGoodA, ValueGoodC, Str_Category_GOOD) Then
                                .Lbl_Row4_Col3_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row4_Col3.ForeColor = Color.Red
                                .Lbl_Row4_Col3_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row4_Col3_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row4_Col3.ForeColor = Color.Black
                                .Lbl_Row4_Col3_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row4_Col3_Chk.Text = ""
                            .Lbl_Row4_Col3.ForeColor = Color.Black
                        End If
                        If .Lbl_Row4_Col4.Text <> "-" Then
                            ' Column 4 of row 4 uses ValueGoodC_Harm1, the fourth element of
                            ' result entry 3; this is the last per-cell check.
                            If Fnc_ResultCheck(ValueGoodA, ValueGoodC_Harm1, Str_Category_GOOD) Then
                                .Lbl_Row4_Col4_Chk.Text = My.Resources.Str_Check_NG
                                .Lbl_Row4_Col4.ForeColor = Color.Red
                                .Lbl_Row4_Col4_Chk.ForeColor = Color.Red
                            Else
                                .Lbl_Row4_Col4_Chk.Text = My.Resources.Str_Check_OK
                                .Lbl_Row4_Col4.ForeColor = Color.Black
                                .Lbl_Row4_Col4_Chk.ForeColor = Color.Green
                            End If
                        Else
                            .Lbl_Row4_Col4_Chk.Text = ""
                            .Lbl_Row4_Col4.ForeColor = Color.Black
                        End If

                        '判定
                        .Lbl_Row5_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(0))
                        ' Rows 5 and 6 are copied across all four columns with no check, as in the
                        ' two-column branch.
                        .Lbl_Row5_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(1))
                        .Lbl_Row5_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(2))
                        .Lbl_Row5_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(3))

                        .Lbl_Row6_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(0))
                        .Lbl_Row6_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(1))
                        .Lbl_Row6_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(2))
                        .Lbl_Row6_Col4.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(5).ToString)(3))

                        ' Each column's verdict comes from result entry 6, columns 2 to 4, passed
                        ' through Utl_LocalizeDecSepa before being compared with Str_Res_OK and
                        ' Str_Res_NG.
                        Dim strResult As String = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(6).ToString)(1))
                        Dim strResultB As String = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(6).ToString)(2))
                        Dim strResultC As String = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(6).ToString)(3))

                        ' The three verdicts are mapped independently, so one column can show NG
                        ' while another shows OK; an unrecognised value leaves that column's
                        ' result label untouched.
                        Select Case strResult
                            Case Str_Res_OK
                                .Lbl_Result_Col2.Text = My.Resources.Str_OK
                                .Lbl_Result_Col2.ForeColor = Color.Green
                            Case Str_Res_NG
                                .Lbl_Result_Col2.Text = My.Resources.Str_NG
                                .Lbl_Result_Col2.ForeColor = Color.Red
                        End Select
                        Select Case strResultB
                            Case Str_Res_OK
                                .Lbl_Result_Col3.Text = My.Resources.Str_OK
                                .Lbl_Result_Col3.ForeColor = Color.Green
                            Case Str_Res_NG
                                .Lbl_Result_Col3.Text = My.Resources.Str_NG
                                .Lbl_Result_Col3.ForeColor = Color.Red
                        End Select
                        Select Case strResultC
                            Case Str_Res_OK
                                .Lbl_Result_Col4.Text = My.Resources.Str_OK
                                .Lbl_Result_Col4.ForeColor = Color.Green
                            Case Str_Res_NG
                                .Lbl_Result_Col4.Text = My.Resources.Str_NG
                                .Lbl_Result_Col4.ForeColor = Color.Red
                        End Select

                End Select

            End With

        Catch ex As Exception
            ' Any failure, such as a missing dictionary key, a short result array, a date string
            ' that cannot be converted or a bad format string, is shown here with the test name as
            ' caption and is not rethrown, so the caller continues after the dialog closes.
            System.Windows.Forms.MessageBox.Show(ex.Message, Str_TestName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

#End Region


End Class
