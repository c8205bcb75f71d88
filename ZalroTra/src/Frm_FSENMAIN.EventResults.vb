' Fills the result panels of three event tests (swell, dip and int) with measured values, judgment
' codes and the test period, and sets the splitter that divides the list and detail views.
' SetData_Event reads the period from Dic_Param through Ary_ParamKey and the row values from
' Dic_Result through Ary_ResultKey, so the form's other code must fill those four members before
' calling it. It calls Calc_YoukyuKikan to turn the start and end times into a duration text.
' Fnc_ResultCheck compares one value against a limit, with the test direction chosen by a category
' string. The three toolbar handlers only move the splitter of Spl_EN50160View and keep no state
' of their own.
Imports CyteVik

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region " Const "

    ''' <summary>
    ''' SetData_Event's Select Case compares against these names with the default case-sensitive
    ''' comparison, so a caller must pass one of these strings exactly or no label is changed.
    ''' </summary>
    Private Const Str_TestName_Swell = "SwellTest"
    Private Const Str_TestName_Dip = "DipTest"
    Private Const Str_TestName_Int = "IntTest"

    ''' <summary>
    ''' Judgment codes expected in the result row of Dic_Result. OK is shown in green, and both NG
    ''' codes are shown in red with their own resource texts.
    ''' </summary>
    Private Const Str_Res_OK As String = "OK"
    Private Const Str_Res_NG1 As String = "NG1"
    Private Const Str_Res_NG2 As String = "NG2"

    ''' <summary>
    ''' Categories accepted by Fnc_ResultCheck. GOOD takes the same branch as MIN, and any other
    ''' string makes the check return False.
    ''' </summary>
    Private Const Str_Category_MAX As String = "MAX"
    Private Const Str_Category_MIN As String = "MIN"
    Private Const Str_Category_GOOD As String = "GOOD"

#End Region

#Region "◆Membar"

    '----- Test ----- '

#End Region

#Region "◆Const"

#End Region

#Region " Controls "

#End Region

#Region "Sub"
    ''' <summary>
    ''' Writes one test's period, duration, value grid and judgment row to its labels, choosing the
    ''' label set by Str_TestName. Swell and dip write to their own user controls, with four value
    ''' rows from result keys 0 to 3 and the judgment from key 4. Int writes to labels on this form,
    ''' with five value rows from keys 0 to 4 and the judgment from key 5. A name that matches none
    ''' of the three leaves every label unchanged.
    ''' </summary>
    Private Sub SetData_Event(ByVal Str_TestName As String)
        Dim Dtm_DateTime_Start As DateTime
        Dim Dtm_DateTime_End As DateTime
        Dim Str_YoukyuKikan As String
        Dim Str_Result_Col1 As String
        Dim Str_Result_Col2 As String
        Dim Str_Result_Col3 As String
        ' The empty Catch ends the method quietly on any exception, such as a missing dictionary
        ' key, a short array or a date string CDate cannot parse. Labels written before the
        ' failing step keep their new text, and later labels keep whatever they showed before.
        Try
            Dim Ary_TimeInfo As String()
            Dim Str_Temp As String

            ' The first parameter entry holds the start date text at index 0 and the end date text
            ' at index 1. Both are parsed with CDate in each branch below.
            Ary_TimeInfo = Dic_Param(Ary_ParamKey(0).ToString)
            Str_Temp = ""
            ' The fourth parameter key is optional. With three or fewer keys Str_Temp stays an
            ' empty string, and the swell and dip Row3_Col0 labels show that value after
            ' Utl_LocalizeDecSepa instead of raising an index error. The int branch never reads
            ' Str_Temp.
            If 3 < Ary_ParamKey.Length Then
                Str_Temp = Dic_Param(Ary_ParamKey(3).ToString)(0)
            End If

            ' The three branches are the same up to the value rows and differ only in their target
            ' labels and in how many result keys they read.
            Select Case Str_TestName
                Case Str_TestName_Swell
                    'Swell
                    Dtm_DateTime_Start = CDate(Ary_TimeInfo(0))
                    ' The date part uses the current culture's short date pattern, and the time
                    ' part uses the format in CONST_STR_HHMMSS, so the same instant can look
                    ' different on machines with different regional settings.
                    Usc_Event_Swell_Test.Lbl_Period_From_YMD.Text = Dtm_DateTime_Start.ToShortDateString
                    Usc_Event_Swell_Test.Lbl_Period_From_HMS.Text = Dtm_DateTime_Start.ToString(CONST_STR_HHMMSS)

                    Dtm_DateTime_End = CDate(Ary_TimeInfo(1))
                    Usc_Event_Swell_Test.Lbl_Period_To_YMD.Text = Dtm_DateTime_End.ToShortDateString
                    Usc_Event_Swell_Test.Lbl_Period_To_HMS.Text = Dtm_DateTime_End.ToString(CONST_STR_HHMMSS)

                    Str_YoukyuKikan = Calc_YoukyuKikan(Dtm_DateTime_Start, Dtm_DateTime_End)
                    Usc_Event_Swell_Test.Lbl_ShikenKikan.Text = Str_YoukyuKikan


                    '---Row1
                    Usc_Event_Swell_Test.Lbl_Row1_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(0))
                    ' Each Dic_Result entry must hold at least three strings, one for each of Col1
                    ' to Col3. Every value is passed through Utl_LocalizeDecSepa before display,
                    ' while the judgment codes below are compared raw.
                    Usc_Event_Swell_Test.Lbl_Row1_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(1))
                    Usc_Event_Swell_Test.Lbl_Row1_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(2))

                    '---Row2
                    Usc_Event_Swell_Test.Lbl_Row2_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
                    Usc_Event_Swell_Test.Lbl_Row2_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
                    Usc_Event_Swell_Test.Lbl_Row2_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2))

                    '---Row3
                    Usc_Event_Swell_Test.Lbl_Row3_Col0.Text = Utl_LocalizeDecSepa(Str_Temp)
                    ' Row 3 is the only row with a Col0 label, and it is filled from the optional
                    ' fourth parameter rather than from Dic_Result.
                    Usc_Event_Swell_Test.Lbl_Row3_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
                    Usc_Event_Swell_Test.Lbl_Row3_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
                    Usc_Event_Swell_Test.Lbl_Row3_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2))

                    '---Row4
                    Usc_Event_Swell_Test.Lbl_Row4_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))
                    Usc_Event_Swell_Test.Lbl_Row4_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))
                    Usc_Event_Swell_Test.Lbl_Row4_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2))

                    '--- Result
                    'コメントは試験条件を判定し、OK/NG表示を行う

                    Str_Result_Col1 = Dic_Result(Ary_ResultKey(4).ToString)(0)
                    ' The result row holds judgment codes, not numbers. Each column is matched
                    ' separately, so a single row can mix OK and NG.
                    Str_Result_Col2 = Dic_Result(Ary_ResultKey(4).ToString)(1)
                    Str_Result_Col3 = Dic_Result(Ary_ResultKey(4).ToString)(2)

                    ' A code other than OK, NG1 or NG2, including an empty string, matches no case
                    ' and leaves that label's text and colour as they were.
                    Select Case Str_Result_Col1
                        Case Str_Res_OK
                            Usc_Event_Swell_Test.Lbl_Result_Col1.Text = My.Resources.Str_Normal
                            Usc_Event_Swell_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col1.Text = My.Resources.Str_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col1.Text = My.Resources.Str_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col2
                        Case Str_Res_OK
                            Usc_Event_Swell_Test.Lbl_Result_Col2.Text = My.Resources.Str_Normal
                            Usc_Event_Swell_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col2.Text = My.Resources.Str_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col2.Text = My.Resources.Str_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col3
                        Case Str_Res_OK
                            Usc_Event_Swell_Test.Lbl_Result_Col3.Text = My.Resources.Str_Normal
                            Usc_Event_Swell_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col3.Text = My.Resources.Str_NG1
                            Usc_Event_Swell_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col3.Text = My.Resources.Str_NG2
                            Usc_Event_Swell_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Red
                    End Select

                Case Str_TestName_Dip
                    'Dip
                    Dtm_DateTime_Start = CDate(Ary_TimeInfo(0))
                    ' Same steps as the swell branch, applied to the dip user control, using the
                    ' same key indexes 0 to 4 and the same optional Row3_Col0 value.
                    Usc_Event_Dip_Test.Lbl_Period_From_YMD.Text = Dtm_DateTime_Start.ToShortDateString
                    Usc_Event_Dip_Test.Lbl_Period_From_HMS.Text = Dtm_DateTime_Start.ToString(CONST_STR_HHMMSS)

                    Dtm_DateTime_End = CDate(Ary_TimeInfo(1))
                    Usc_Event_Dip_Test.Lbl_Period_To_YMD.Text = Dtm_DateTime_End.ToShortDateString
                    Usc_Event_Dip_Test.Lbl_Period_To_HMS.Text = Dtm_DateTime_End.ToString(CONST_STR_HHMMSS)

                    Str_YoukyuKikan = Calc_YoukyuKikan(Dtm_DateTime_Start, Dtm_DateTime_End)
                    Usc_Event_Dip_Test.Lbl_ShikenKikan.Text = Str_YoukyuKikan

                    '---Row1
                    Usc_Event_Dip_Test.Lbl_Row1_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(0))
                    Usc_Event_Dip_Test.Lbl_Row1_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(1))
                    Usc_Event_Dip_Test.Lbl_Row1_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(2))

                    '---Row2
                    Usc_Event_Dip_Test.Lbl_Row2_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
                    Usc_Event_Dip_Test.Lbl_Row2_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
                    Usc_Event_Dip_Test.Lbl_Row2_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2))

                    '---Row3
                    Usc_Event_Dip_Test.Lbl_Row3_Col0.Text = Utl_LocalizeDecSepa(Str_Temp)
                    Usc_Event_Dip_Test.Lbl_Row3_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
                    Usc_Event_Dip_Test.Lbl_Row3_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
                    Usc_Event_Dip_Test.Lbl_Row3_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2))

                    '---Row4
                    Usc_Event_Dip_Test.Lbl_Row4_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))
                    Usc_Event_Dip_Test.Lbl_Row4_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))
                    Usc_Event_Dip_Test.Lbl_Row4_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2))

                    '--- Result
                    'コメントは試験条件を判定し、OK/NG表示を行う
                    Str_Result_Col1 = Dic_Result(Ary_ResultKey(4).ToString)(0)
                    Str_Result_Col2 = Dic_Result(Ary_ResultKey(4).ToString)(1)
                    Str_Result_Col3 = Dic_Result(Ary_ResultKey(4).ToString)(2)

                    Select Case Str_Result_Col1
                        Case Str_Res_OK
                            Usc_Event_Dip_Test.Lbl_Result_Col1.Text = My.Resources.Str_Normal
                            Usc_Event_Dip_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col1.Text = My.Resources.Str_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col1.Text = My.Resources.Str_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col1.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col2
                        Case Str_Res_OK
                            Usc_Event_Dip_Test.Lbl_Result_Col2.Text = My.Resources.Str_Normal
                            Usc_Event_Dip_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col2.Text = My.Resources.Str_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col2.Text = My.Resources.Str_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col2.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col3
                        Case Str_Res_OK
                            Usc_Event_Dip_Test.Lbl_Result_Col3.Text = My.Resources.Str_Normal
                            Usc_Event_Dip_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Green
                        Case Str_Res_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col3.Text = My.Resources.Str_NG1
                            Usc_Event_Dip_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Red
                        Case Str_Res_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col3.Text = My.Resources.Str_NG2
                            Usc_Event_Dip_Test.Lbl_Result_Col3.ForeColor = System.Drawing.Color.Red
                    End Select

                ' The int test has labels directly on this form and one more value row than swell
                ' and dip, so its judgment row moves from key 4 to key 5. Ary_ResultKey therefore
                ' needs at least six entries here.
                Case Str_TestName_Int
                    'Int
                    Dtm_DateTime_Start = CDate(Ary_TimeInfo(0))
                    ' The period labels are filled the same way as in the other branches, just on
                    ' the form's own labels.
                    Lbl_Int_Test_Period_From_YMD.Text = Dtm_DateTime_Start.ToShortDateString
                    Lbl_Int_Test_Period_From_HMS.Text = Dtm_DateTime_Start.ToString(CONST_STR_HHMMSS)

                    Dtm_DateTime_End = CDate(Ary_TimeInfo(1))
                    Lbl_Int_Test_Period_To_YMD.Text = Dtm_DateTime_End.ToShortDateString
                    Lbl_Int_Test_Period_To_HMS.Text = Dtm_DateTime_End.ToString(CONST_STR_HHMMSS)

                    Str_YoukyuKikan = Calc_YoukyuKikan(Dtm_DateTime_Start, Dtm_DateTime_End)
                    Lbl_Int_Test_ShikenKikan.Text = Str_YoukyuKikan

                    '----SrcRowNo:0
                    Lbl_Int_Test_Row1_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(0))
                    ' The source row numbers in the section comments are zero-based key indexes,
                    ' while the label names count rows from 1.
                    Lbl_Int_Test_Row1_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(1))
                    Lbl_Int_Test_Row1_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(0).ToString)(2))

                    '----SrcRowNo:1
                    Lbl_Int_Test_Row2_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(0))
                    Lbl_Int_Test_Row2_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(1))
                    Lbl_Int_Test_Row2_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString)(2))

                    '-----SrcRowNo:2
                    Lbl_Int_Test_Row3_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(0))
                    Lbl_Int_Test_Row3_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(1))
                    Lbl_Int_Test_Row3_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString)(2))

                    '----SrcRowNo:3
                    Lbl_Int_Test_Row4_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(0))
                    Lbl_Int_Test_Row4_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(1))
                    Lbl_Int_Test_Row4_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(3).ToString)(2))

                    '----SrcRowNo:4
                    Lbl_Int_Test_Row5_Col1.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(0))
                    ' This fifth value row exists only in the int test. It reads key 4, which the
                    ' swell and dip branches use for judgments.
                    Lbl_Int_Test_Row5_Col2.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(1))
                    Lbl_Int_Test_Row5_Col3.Text = Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(4).ToString)(2))

                    '--- Result
                    'コメントは試験条件を判定し、OK/NG表示を行う

                    Str_Result_Col1 = Dic_Result(Ary_ResultKey(5).ToString)(0)
                    ' Judgment codes for the int test come from key 5, one code for each of the
                    ' three columns.
                    Str_Result_Col2 = Dic_Result(Ary_ResultKey(5).ToString)(1)
                    Str_Result_Col3 = Dic_Result(Ary_ResultKey(5).ToString)(2)

                    Select Case Str_Result_Col1
                        ' The literal strings match Str_Res_OK, Str_Res_NG1 and Str_Res_NG2, so
                        ' the codes are judged the same way as in the swell and dip branches.
                        ' Changing those constants would not change these cases.
                        Case "OK"
                            Lbl_Int_Test_Result_Col1.Text = My.Resources.Str_Normal
                            Lbl_Int_Test_Result_Col1.ForeColor = System.Drawing.Color.Green
                        Case "NG1"
                            Lbl_Int_Test_Result_Col1.Text = My.Resources.Str_NG1
                            Lbl_Int_Test_Result_Col1.ForeColor = System.Drawing.Color.Red
                        Case "NG2"
                            Lbl_Int_Test_Result_Col1.Text = My.Resources.Str_NG2
                            Lbl_Int_Test_Result_Col1.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col2
                        Case "OK"
                            Lbl_Int_Test_Result_Col2.Text = My.Resources.Str_Normal
                            Lbl_Int_Test_Result_Col2.ForeColor = System.Drawing.Color.Green
                        Case "NG1"
                            Lbl_Int_Test_Result_Col2.Text = My.Resources.Str_NG1
                            Lbl_Int_Test_Result_Col2.ForeColor = System.Drawing.Color.Red
                        Case "NG2"
                            Lbl_Int_Test_Result_Col2.Text = My.Resources.Str_NG2
                            Lbl_Int_Test_Result_Col2.ForeColor = System.Drawing.Color.Red
                    End Select

                    Select Case Str_Result_Col3
                        Case "OK"
                            Lbl_Int_Test_Result_Col3.Text = My.Resources.Str_Normal
                            Lbl_Int_Test_Result_Col3.ForeColor = System.Drawing.Color.Green
                        Case "NG1"
                            Lbl_Int_Test_Result_Col3.Text = My.Resources.Str_NG1
                            Lbl_Int_Test_Result_Col3.ForeColor = System.Drawing.Color.Red
                        Case "NG2"
                            Lbl_Int_Test_Result_Col3.Text = My.Resources.Str_NG2
                            Lbl_Int_Test_Result_Col3.ForeColor = System.Drawing.Color.Red
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a duration text from the two largest units of the span, starting at the largest unit
    ''' that is not zero, and uses Str_*Range resource texts for the leading unit. The second unit
    ''' is shown only when it is not zero, and smaller units are dropped without rounding.
    ''' </summary>
    Private Function Calc_YoukyuKikan(ByVal Dtm_DateTime_Start As DateTime, ByVal Dtm_DateTime_End As DateTime) As String
        Dim Int_Day As Integer
        Dim Int_Hour As Integer
        Dim Int_Minutes As Integer
        Dim Int_Seconds As Integer
        Dim Str_KikanEn As String = ""


        ' TimeSpan components are each whole remainders, so Hours is 0 to 23 and Minutes and
        ' Seconds are 0 to 59 for a forward span. An end before the start gives negative
        ' components, which are not zero, so they still pick their branches.
        Dim TS As TimeSpan = Dtm_DateTime_End - Dtm_DateTime_Start
        Int_Day = TS.Days
        Int_Hour = TS.Hours
        Int_Minutes = TS.Minutes
        Int_Seconds = TS.Seconds

        ' Example: start 10:00:00 and end 13:30:15 the next day give Days 1 and Hours 3, so the
        ' text is 1 with Str_Date, then 3 with Str_HourRange, and the 30 minutes are dropped. With
        ' Days 1, Hours 0 and Minutes 45 the minutes are dropped too, leaving 1 with
        ' Str_DateRange.
        If Not Int_Day = 0 Then
            If Not Int_Hour = 0 Then
                Str_KikanEn = Int_Day & My.Resources.Str_Date & " " & Int_Hour & My.Resources.Str_HourRange
            Else
                Str_KikanEn = Int_Day & My.Resources.Str_DateRange
            End If
        Else
            ' Under one day: for example, 2 hours 5 minutes gives 2 with Str_HourRange and 5 with
            ' Str_Minutes, while exactly 2 hours gives 2 with Str_HourRange only.
            If Not Int_Hour = 0 Then
                If Not Int_Minutes = 0 Then
                    Str_KikanEn = Int_Hour & My.Resources.Str_HourRange & " " & Int_Minutes & My.Resources.Str_Minutes
                Else
                    Str_KikanEn = Int_Hour & My.Resources.Str_HourRange
                End If
            Else
                ' Under one hour: for example, 4 minutes 20 seconds gives 4 with Str_MinutesRange
                ' and 20 with Str_Sec, while exactly 4 minutes gives 4 with Str_MinutesRange only.
                If Not Int_Minutes = 0 Then
                    If Not Int_Seconds = 0 Then
                        Str_KikanEn = Int_Minutes & My.Resources.Str_MinutesRange & " " & Int_Seconds & My.Resources.Str_Sec
                    Else
                        Str_KikanEn = Int_Minutes & My.Resources.Str_MinutesRange
                    End If
                Else
                    ' Also covers equal start and end times, which give 0 with Str_SecRange, so
                    ' the method never returns an empty string.
                    Str_KikanEn = CStr(Int_Seconds) & My.Resources.Str_SecRange
                End If
            End If
        End If

        Return Str_KikanEn
    End Function

    ''' <summary>
    ''' Returns True only when the measured value is strictly on the passing side of the requested
    ''' limit. Equal values count as NG in every category.
    ''' </summary>
    Private Function Fnc_ResultCheck(ByVal Dbl_Request As Double, ByVal Dbl_Result As Double, ByVal Str_Category As String) As Boolean

        Dim Bln_Rtn As Boolean
        Bln_Rtn = False     '初期値（NG）

        ' MIN and GOOD pass when the result is below the request. For example, request 10 with
        ' result 9.5 is True, and request 10 with result 10 is False.
        Select Case Str_Category
            Case Str_Category_MIN, Str_Category_GOOD
                If Dbl_Request > Dbl_Result Then
                    Bln_Rtn = True      'データ設定より、測定データが小さい（OK）
                End If

            ' MAX passes when the result is above the request. For example, request 230 with
            ' result 231 is True. A category that matches none of the cases keeps the initial
            ' False.
            Case Str_Category_MAX
                If Dbl_Request < Dbl_Result Then
                    Bln_Rtn = True      'データ設定より、測定データが大きい（OK）
                End If
        End Select

        Return Bln_Rtn

    End Function
#End Region

#Region " Mouse Click (Toolbar) "

#Region "一覧"
    ''' <summary>
    ''' Sets the splitter to the full control height, so the list panel takes all the space the
    ''' splitter allows and the detail panel is pushed out of view.
    ''' </summary>
    Private Sub Tmi_Disp_Menu_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmi_Disp_Menu_List.Click
        '一覧表示

        Dim Int_SplitPos As Integer

        ' The height is read at click time, so the list view fills the control at its current
        ' size.
        Int_SplitPos = Spl_EN50160View.Height
        Spl_EN50160View.SplitterDistance = Int_SplitPos

    End Sub
#End Region

#Region "詳細"
    ''' <summary>
    ''' A splitter distance of 0 gives the first panel no space, so the detail panel takes all the
    ''' space the splitter allows.
    ''' </summary>
    Private Sub Tmi_Disp_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmi_Disp_Detail.Click

        '詳細表示
        Spl_EN50160View.SplitterDistance = 0

    End Sub
#End Region

#Region "一覧+詳細"
    ''' <summary>
    ''' Puts the splitter near the middle, leaving room for both the list and the detail panels.
    ''' </summary>
    Private Sub Tmi_Disp_Menu_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmi_Disp_Menu_All.Click
        Dim Int_SplitPos As Integer

        '一覧+詳細表示
        Int_SplitPos = Spl_EN50160View.Height - 16
        ' The division yields a Double, and CInt rounds halves to the nearest even number. For
        ' example, height 417 gives 401 / 2 = 200.5, which becomes 200, while height 419 gives 403
        ' / 2 = 201.5, which becomes 202.
        Int_SplitPos = CInt(Int_SplitPos / 2)
        ' The distance comes from the height at click time, so the split is not recomputed when
        ' the control is resized later.
        Spl_EN50160View.SplitterDistance = Int_SplitPos

    End Sub
#End Region

#End Region

End Class
