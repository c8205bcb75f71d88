' Exports a measurement CSV file to a new CSV limited to a date/time window, checks the window
' input, shows the period length, and draws single report cells when printing. Fnc_Out_Csv first
' picks the output columns by testing graph code entries against wiring dictionaries, storing
' their keys and units in the Prv_Ary_Col arrays. It then reads the source file twice: the first
' pass fills the Prv_Ary_Head_* arrays with sums, counts, extremes and their times, and the second
' pass writes the header, five summary rows built from those arrays, a column title row and the
' in-window data rows. The four date/time picker handlers keep the period text current through
' Fnc_SetReportKikan.
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports CyteVik.Mod_MCALKEWC
Imports CyteVik.Mod_MCALUTIL

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Placeholder written for a missing or unparseable value; it also marks "no wiring" when it is
    ''' the first WIRING entry of the header, and Fnc_AdjustHeaderData drops header lines that
    ''' contain it after a quote.
    ''' </summary>
    Private Const CONST_VAL_NULL As String = "----"
    ''' <summary>
    ''' Cell text that makes Fnc_Out_Item return before drawing anything, so neither fill, border
    ''' nor text appears for that cell.
    ''' </summary>
    Private Const CONST_VAL_INVISIBLE As String = "invisible"
    ''' <summary>
    ''' Not a Const because Double.NaN.ToString is produced at run time in the current culture;
    ''' Fnc_Out_Item compares cell text with it to print the placeholder instead.
    ''' </summary>
    Private CONST_VAL_NAN As String = Double.NaN.ToString


    'データファイル
    Private Prv_DataFile As New Cls_CSALDATF
    '進捗状況バー
    Private Prv_ProgBar As CyteVik.Mod_MCALKEWC.Cls_ToolStripProgressBar


    '最終出力列数
    Private Prv_LstPrt_Row_All As Integer
    ''' <summary>
    ''' Prv_LstPrt_Col_All is the number of columns accepted in the first stage of Fnc_Out_Csv;
    ''' Prv_LstPrt_Row_All, just above, counts in-window rows in the summary pass, where a value of
    ''' 1 forces the max and min to be seeded.
    ''' </summary>
    Private Prv_LstPrt_Col_All As Integer

    '抽出した列データ
    Private Prv_Ary_Col() As String
    ''' <summary>
    ''' Keys and units of the accepted columns, in the same order, split from the divider-joined
    ''' strings built in Fnc_Out_Csv; index i in these arrays matches index i in the Prv_Ary_Head_*
    ''' arrays.
    ''' </summary>
    Private Prv_Ary_ColUnit() As String

    '列の集計値（平均値）
    Private Prv_Ary_Head_Avg() As Double
    '列の集計値（最大値）
    Private Prv_Ary_Head_Max() As Double
    '列の集計値（最小値）
    Private Prv_Ary_Head_Min() As Double
    '列の集計値（最大値出力時）
    Private Prv_Ary_Head_MaxTime() As String
    '列の集計値（最小値出力時）
    Private Prv_Ary_Head_MinTime() As String
    '列の集計用（データ数）
    Private Prv_Ary_Head_Data_Cnt() As Double


    ''' <summary>
    ''' Splits header text on CRLF and joins back every line not holding a quote followed by the
    ''' placeholder. For example "A", "B'----", "C" gives "A" CRLF "C"; blank lines before the first
    ''' kept line disappear because nothing has been collected yet.
    ''' </summary>
    Private Function Fnc_AdjustHeaderData(ByVal Arg_Header As String) As String

        Dim AryHeader() As String
        Dim Wk_Buff As String = ""
        Dim Fi As Integer

        '区切り文字「\r\n」にてsplit
        AryHeader = Split(Arg_Header, vbCrLf, )

        Wk_Buff = ""
        For Fi = 0 To AryHeader.Length - 1

            ' The double negative means "the marker is absent", so only such lines are kept; the
            ' ElseIf branch is reached only for lines that hold the marker.
            If Not AryHeader(Fi).IndexOf("'" & CONST_VAL_NULL) <> -1 Then

                If Wk_Buff <> "" Then
                    Wk_Buff &= vbCrLf
                End If
                Wk_Buff &= AryHeader(Fi)

            ElseIf Trim(AryHeader(Fi)) = "" Then
                'Nop
            End If
        Next Fi

        Return Wk_Buff

    End Function

    ''' <summary>
    ''' Arg_OutFileType 2 selects ";" as the divider, any other value ",". Returns True on success,
    ''' shows a success or error message box either way, and leaves Prv_Ary_Col and the summary
    ''' arrays filled for the run.
    ''' </summary>
    Private Function Fnc_Out_Csv(ByVal Arg_OutFile As String, ByVal Arg_OutFileType As Integer) As Boolean
        'csv出力を実行

        Dim Rtn_Bool As Boolean = True


        Dim StrmWrt As StreamWriter = Nothing
        Dim StrmRdr As StreamReader = Nothing


        'ヘッダ情報
        Dim Wk_HeaderInfo As String = ""

        Dim Wk_Reccnt As Integer
        Dim Wk_DataIdx As Integer
        Dim Wk_RowNo As Integer
        Dim Wk_FileRow As String = ""

        Dim Wk_FileCol As String = ""
        Dim Wk_FileColUnit() As String
        Dim Wk_FileColVal As String = ""
        Dim Wk_GrCtg As String = ""
        Dim IsData As Boolean = False
        Dim Wk_DateTme As String = ""
        Dim Wk_SpArray() As String
        Dim Wk_Array() As String
        Dim Wk_FileRec As String = ""
        Dim Wk_HdrFlg As Boolean = False
        Dim Wk_ColIdx As Integer
        Dim WK_Category As String = ""
        Dim WK_Buff As String
        Dim Wk_WiringNo1 As Boolean
        Dim Wk_WiringNo2 As Boolean
        Dim Wk_WiringNo3 As Boolean
        Dim Wk_WiringNo4 As Boolean
        Dim Wk_WiringNo5 As Boolean
        Dim Wk_WiringNo6 As Boolean
        Dim Wk_WiringFin As Boolean

        Dim WK_CelVal As Double
        Dim WK_StaDate As Date
        Dim WK_EndDate As Date
        Dim WK_RdDate As Date
        Dim wk_S_Wk_We1 As Dictionary(Of String, String)
        Dim wk_S_Wk_We2 As Dictionary(Of String, String)
        Dim WK_Div As String = "/"

        Rtn_Bool = True
        Wk_SpArray = New String() {}


        Dim Wk_CsvHdrCnt As Integer

        ' Start and end are built from the date of one picker and the time of another, formatted
        ' and parsed in the current culture; the same pair of values is checked by Fnc_CheckInput.
        WK_StaDate = Date.Parse(Dtp_PrtOutDate_Sta.Value.ToShortDateString() & " " & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss"))
        WK_EndDate = Date.Parse(Dtp_PrtOutDate_End.Value.ToShortDateString() & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss"))

        ' Data rows are used only when they have more than this many fields, for example at least
        ' 11 fields when the count is 10.
        Wk_CsvHdrCnt = WiringHeadCount()

        '区切り文字をセット
        If Arg_OutFileType = 2 Then
            WK_Div = ";"
        Else
            WK_Div = ","
        End If
        '' ''データ取得
        If Rtn_Bool Then

            Prv_LstPrt_Col_All = 0

            ' With no wiring in the header, the two dictionaries come from SumWiring1 and
            ' SumWiring2; otherwise both are read from the header's wiring, so the second lookup
            ' adds nothing.
            If Prv_DataFile.MeasureData.HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                'システム情報から項目抽出
                wk_S_Wk_We1 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring1)
                wk_S_Wk_We2 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring2)

            Else
                'ヘッダー情報から項目抽出
                wk_S_Wk_We1 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))
                wk_S_Wk_We2 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))
            End If

            ' Each entry is a comma-separated list whose fields 0 (the column key), 2 and 3 are
            ' looked up in the wiring dictionaries, with "False" as the default for a missing key;
            ' field 1 is not used.
            Wk_Reccnt = Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", Wk_SpArray)
            If Wk_Reccnt > 0 Then

                'グラフカテゴリ情報から項目を探す
                For Wk_ColIdx = 0 To Wk_Reccnt - 1

                    Wk_FileColUnit = Split(Wk_SpArray(Wk_ColIdx), ",")

                    If Wk_FileColUnit.Count >= 4 Then
                        ' No-wiring case: each of the three fields must be True in either
                        ' dictionary, and the key must also have a name in DicGraphColorSum. For
                        ' example, field 3 missing from We1 but True in We2 still passes.
                        If Prv_DataFile.MeasureData.HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                            'System.Inifileから取得したディクショナリデータにない時はWe1/これは昔のカテゴリIni用
                            Wk_WiringNo2 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(2), "False")
                            Wk_WiringNo5 = DicValue(wk_S_Wk_We2, Wk_FileColUnit(2), "False")

                            Wk_WiringNo3 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(3), "False")
                            Wk_WiringNo6 = DicValue(wk_S_Wk_We2, Wk_FileColUnit(3), "False")

                            Wk_WiringNo1 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(0), "False")
                            Wk_WiringNo4 = DicValue(wk_S_Wk_We2, Wk_FileColUnit(0), "False")

                            Wk_WiringFin = (Wk_WiringNo2 Or Wk_WiringNo5) And (Wk_WiringNo3 Or Wk_WiringNo6) And (Wk_WiringNo1 Or Wk_WiringNo4)

                            If Wk_WiringFin Then
                                Wk_GrCtg = Wk_FileColUnit(0)   'Key
                                Wk_FileRow = DicValue(Com6315.Env.DicGraphColorSum, Wk_GrCtg, "------")
                                If Wk_FileRow = "------" Then
                                    '名称が設定されていない
                                    Wk_WiringFin = False
                                End If
                            End If

                        Else
                            'System.Inifile
                            Wk_WiringNo2 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(3), "False")
                            ' Wiring case: all three fields must be True in the single dictionary;
                            ' the swapped use of fields 2 and 3 does not change the And result.
                            Wk_WiringNo3 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(2), "False")
                            Wk_WiringNo1 = DicValue(wk_S_Wk_We1, Wk_FileColUnit(0), "False")

                            Wk_WiringFin = Wk_WiringNo2 And Wk_WiringNo3 And Wk_WiringNo1
                        End If

                    Else
                        Wk_WiringFin = False
                    End If

                    ' An accepted column adds its key to Wk_FileCol and its unit, looked up by
                    ' field 2 with "***" as the default, to Wk_FileColVal, each joined by the
                    ' chosen divider.
                    If Wk_WiringFin Then
                        Prv_LstPrt_Col_All = Prv_LstPrt_Col_All + 1
                        If Wk_FileCol <> "" Then
                            Wk_FileCol = Wk_FileCol & WK_Div
                        End If
                        Wk_FileCol = Wk_FileCol & Wk_FileColUnit(0)

                        If Wk_FileColVal <> "" Then
                            Wk_FileColVal = Wk_FileColVal & WK_Div
                        End If
                        Wk_FileColVal = Wk_FileColVal & DicValue(Com6315.Env.DicGraphUnit, Wk_FileColUnit(2), "***")
                    End If
                Next
            End If

            Prv_Ary_Col = Split(Wk_FileCol, WK_Div)                  '出力項目中心データ
            Prv_Ary_ColUnit = Split(Wk_FileColVal, WK_Div)           '出力項目中心データ

            ' ReDim (N) creates N+1 elements and only 0 to N-1 are used. New string elements are
            ' Nothing, which VB compares as equal to "", so the time checks below seed the max and
            ' min on a column's first parsed value.
            ReDim Prv_Ary_Head_Avg(Prv_LstPrt_Col_All)
            ReDim Prv_Ary_Head_Max(Prv_LstPrt_Col_All)
            ReDim Prv_Ary_Head_Min(Prv_LstPrt_Col_All)
            ReDim Prv_Ary_Head_MaxTime(Prv_LstPrt_Col_All)
            ReDim Prv_Ary_Head_MinTime(Prv_LstPrt_Col_All)
            ReDim Prv_Ary_Head_Data_Cnt(Prv_LstPrt_Col_All)

            Sts_Msg.Text = My.Resources.IngComp
            '進捗状況
            Prv_ProgBar.Minimum = 0
            ' Wk_Reccnt counts every physical line read, header lines included, and is fed
            ' straight into the bar.
            Prv_ProgBar.Maximum = Prv_DataFile.FileRec
            Prv_ProgBar.Clear()

            Wk_Reccnt = 0
            Prv_LstPrt_Row_All = 0


            '小計行 --------------------------------------------------
            Try

                Dim Ary_DataFieldName() As String


                ' Position of a column key in this list is its field index in a split data row;
                ' both passes use the same lookup, so columns without a match are left out
                ' everywhere.
                Ary_DataFieldName = Com6315.GetGraphDataNames(Prv_DataFile.FileName)
                If Ary_DataFieldName Is Nothing OrElse Ary_DataFieldName.Length = 0 Then
                    '旧バージョンのcsvはグラフ出力時に項目れくが保存されていない場合があるので、その時はデフォルトを使用する
                    Ary_DataFieldName = Com6315.GraphDataName
                End If

                StrmRdr = New StreamReader(Prv_DataFile.FileName, System.Text.Encoding.Default)
                While StrmRdr.EndOfStream = False
                    Wk_Reccnt = Wk_Reccnt + 1
                    Prv_ProgBar.Value = Wk_Reccnt
                    Wk_FileRec = StrmRdr.ReadLine

                    ' Lines are skipped until one contains "DATE,TIME,"; that line itself is not
                    ' parsed, and every line after it is treated as data.
                    If Wk_HdrFlg = False Then
                        If Wk_FileRec.IndexOf("DATE,TIME,") >= 0 Then
                            Wk_HdrFlg = True
                        End If
                    Else
                        ' Source rows are always split on commas, whatever divider is chosen for
                        ' the output.
                        Wk_Array = Split(Wk_FileRec, ",", )

                        If Wk_Array.Length - 1 >= Wk_CsvHdrCnt Then

                            ' Fields 0 and 1 together give the row time; rows that do not parse
                            ' are skipped without error.
                            If DateTime.TryParse(Wk_Array(0) & " " & Wk_Array(1), WK_RdDate) = True Then
                                ' The window is inclusive at both ends; the first row later than
                                ' the end stops reading, so any later rows in the file are never
                                ' examined.
                                If WK_RdDate >= WK_StaDate And WK_RdDate <= WK_EndDate Then
                                    Prv_LstPrt_Row_All = Prv_LstPrt_Row_All + 1


                                    WK_Buff = Wk_Array(0) & " " & Wk_Array(1)
                                    Wk_DateTme = CDate(WK_Buff).ToShortDateString & " " & CDate(WK_Buff).ToLongTimeString

                                    For Wk_ColIdx = 0 To Prv_LstPrt_Col_All - 1
                                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                                        If Wk_DataIdx >= 0 Then

                                            If Utl_TryParseDouble(Wk_Array(Wk_DataIdx), WK_CelVal) = True Then
                                                ' Avg holds a running sum until output time, and
                                                ' only parsed cells are counted: values 2, "x", 4
                                                ' give sum 6, count 2, average 3.
                                                Prv_Ary_Head_Avg(Wk_ColIdx) = Prv_Ary_Head_Avg(Wk_ColIdx) + WK_CelVal
                                                Prv_Ary_Head_Data_Cnt(Wk_ColIdx) = Prv_Ary_Head_Data_Cnt(Wk_ColIdx) + 1
                                                ' Row number 1 refers to the first in-window row
                                                ' overall; the empty time check covers columns whose
                                                ' first parsed value comes on a later row.
                                                If Prv_LstPrt_Row_All = 1 Or WK_CelVal > Prv_Ary_Head_Max(Wk_ColIdx) Or Prv_Ary_Head_MaxTime(Wk_ColIdx) = "" Then
                                                    Prv_Ary_Head_Max(Wk_ColIdx) = WK_CelVal
                                                    Prv_Ary_Head_MaxTime(Wk_ColIdx) = Wk_DateTme
                                                End If
                                                If Prv_LstPrt_Row_All = 1 Or WK_CelVal < Prv_Ary_Head_Min(Wk_ColIdx) Or Prv_Ary_Head_MinTime(Wk_ColIdx) = "" Then
                                                    Prv_Ary_Head_Min(Wk_ColIdx) = WK_CelVal
                                                    Prv_Ary_Head_MinTime(Wk_ColIdx) = Wk_DateTme
                                                End If
                                            End If
                                        End If

                                    Next


                                ElseIf WK_RdDate > WK_EndDate Then
                                    Exit While

                                End If
                            End If
                        End If
                    End If

                End While
                StrmRdr.Close()

            Catch ex As Exception
                If StrmRdr IsNot Nothing Then StrmRdr.Close()
                ' Any read error stops the export before the output file is opened, and the error
                ' message box is shown.
                Rtn_Bool = False
            End Try

        End If

        If Rtn_Bool Then

            Sts_Msg.Text = My.Resources.IngOutPut
            '進捗状況
            Prv_ProgBar.Minimum = 0
            Prv_ProgBar.Maximum = Prv_DataFile.FileRec
            Prv_ProgBar.Clear()

            '本体 -------------------------------------------------

            Try

                Dim Ary_DataFieldName() As String


                Ary_DataFieldName = Com6315.GetGraphDataNames(Prv_DataFile.FileName)
                If Ary_DataFieldName Is Nothing OrElse Ary_DataFieldName.Length = 0 Then
                    '旧バージョンのcsvはグラフ出力時に項目れくが保存されていない場合があるので、その時はデフォルトを使用する
                    Ary_DataFieldName = Com6315.GraphDataName
                End If


                StrmRdr = New StreamReader(Prv_DataFile.FileName, System.Text.Encoding.Default)
                StrmWrt = New StreamWriter(Arg_OutFile, False, System.Text.Encoding.Default)

                ' The original header text is written first, with commas turned into the divider
                ' and Fnc_ReplaceValue applied to the four range and ratio keys, using "." and the
                ' culture's decimal separator.
                Wk_HeaderInfo = Prv_DataFile.MeasureData.HeadInfo.HEAD_INFO_SOURCE

                Wk_HeaderInfo = Wk_HeaderInfo.Replace(",", WK_Div)
                Wk_HeaderInfo = Fnc_ReplaceValue(Wk_HeaderInfo, "VOLT RANGE", ".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)
                Wk_HeaderInfo = Fnc_ReplaceValue(Wk_HeaderInfo, "VT RATIO", ".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)
                Wk_HeaderInfo = Fnc_ReplaceValue(Wk_HeaderInfo, "CURRENT RANGE", ".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)
                Wk_HeaderInfo = Fnc_ReplaceValue(Wk_HeaderInfo, "CT RATIO", ".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)

                ' Header lines are trimmed only in the no-wiring case, after the divider
                ' replacement.
                If Prv_DataFile.MeasureData.HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                    'ここで余計なヘッダー情報を切り出し
                    Wk_HeaderInfo = Fnc_AdjustHeaderData(Wk_HeaderInfo)
                End If

                StrmWrt.WriteLine(Wk_HeaderInfo)


                'サマリーヘッダ情報1行目
                Wk_HeaderInfo = WK_Div & WK_Div & My.Resources.TitleAvgVal & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1
                    WK_Category = DicValue(Com6315.Env.DicGraphCategory, Prv_Ary_Col(Wk_ColIdx), "***")

                    ' Columns of the power category, compared with CategoryCodePower(1), get "-"
                    ' in all five summary rows instead of a value.
                    If WK_Category = Com6315.CategoryCodePower(1) Then
                        '電力の場合は、電力計数値を消す
                        Wk_HeaderInfo = Wk_HeaderInfo & "-" & WK_Div
                    Else
                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                        If Wk_DataIdx >= 0 Then
                            If Prv_Ary_Head_Data_Cnt(Wk_ColIdx) > 0 Then
                                ' The average is written in "E" format, so 3 becomes
                                ' "3.000000E+000" with the culture's decimal separator; a column
                                ' with no parsed values gets the placeholder.
                                WK_CelVal = Prv_Ary_Head_Avg(Wk_ColIdx) / Prv_Ary_Head_Data_Cnt(Wk_ColIdx)
                                Wk_HeaderInfo = Wk_HeaderInfo & WK_CelVal.ToString("E") & WK_Div
                            Else
                                Wk_HeaderInfo = Wk_HeaderInfo & CONST_VAL_NULL & WK_Div
                            End If
                        End If
                    End If
                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)

                'サマリーヘッダ情報２行目
                Wk_HeaderInfo = WK_Div & WK_Div & My.Resources.TitleMaxVal & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1
                    WK_Category = DicValue(Com6315.Env.DicGraphCategory, Prv_Ary_Col(Wk_ColIdx), "***")
                    If WK_Category = Com6315.CategoryCodePower(1) Then

                        '電力の場合は、電力計数値を消す
                        Wk_HeaderInfo = Wk_HeaderInfo & "-" & WK_Div
                    Else
                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                        If Wk_DataIdx >= 0 Then
                            WK_CelVal = Prv_Ary_Head_Max(Wk_ColIdx)
                            Wk_HeaderInfo = Wk_HeaderInfo & WK_CelVal.ToString("E") & WK_Div
                        End If
                    End If
                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)

                'サマリーヘッダ情報3行目
                Wk_HeaderInfo = WK_Div & WK_Div & My.Resources.TitleMaxValTime & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1

                    WK_Category = DicValue(Com6315.Env.DicGraphCategory, Prv_Ary_Col(Wk_ColIdx), "***")
                    If WK_Category = Com6315.CategoryCodePower(1) Then

                        '電力の場合は、電力計数値を消す
                        Wk_HeaderInfo = Wk_HeaderInfo & "-" & WK_Div
                    Else

                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                        If Wk_DataIdx >= 0 Then
                            Wk_HeaderInfo = Wk_HeaderInfo & Prv_Ary_Head_MaxTime(Wk_ColIdx) & WK_Div
                        End If
                    End If

                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)

                'サマリーヘッダ情報4行目
                Wk_HeaderInfo = WK_Div & WK_Div & My.Resources.TitleMinVal & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1
                    WK_Category = DicValue(Com6315.Env.DicGraphCategory, Prv_Ary_Col(Wk_ColIdx), "***")

                    If WK_Category = Com6315.CategoryCodePower(1) Then
                        '電力の場合は、電力計数値を消す
                        Wk_HeaderInfo = Wk_HeaderInfo & "-" & WK_Div
                    Else

                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                        If Wk_DataIdx >= 0 Then
                            WK_CelVal = Prv_Ary_Head_Min(Wk_ColIdx)
                            Wk_HeaderInfo = Wk_HeaderInfo & WK_CelVal.ToString("E") & WK_Div
                        End If
                    End If
                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)

                'サマリーヘッダ情報5行目
                Wk_HeaderInfo = WK_Div & WK_Div & My.Resources.TitleMinValTime & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1

                    WK_Category = DicValue(Com6315.Env.DicGraphCategory, Prv_Ary_Col(Wk_ColIdx), "***")

                    If WK_Category = Com6315.CategoryCodePower(1) Then
                        '電力の場合は、電力計数値を消す
                        Wk_HeaderInfo = Wk_HeaderInfo & "-" & WK_Div
                    Else
                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                        If Wk_DataIdx >= 0 Then
                            Wk_HeaderInfo = Wk_HeaderInfo & Prv_Ary_Head_MinTime(Wk_ColIdx) & WK_Div
                        End If
                    End If
                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)

                'データヘッダ情報
                Wk_HeaderInfo = "No" & WK_Div & "DateTime" & WK_Div & "ELAPSED TIME" & WK_Div

                For Wk_ColIdx = 0 To Prv_Ary_Col.Length - 1

                    Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                    If Wk_DataIdx >= 0 Then
                        'グラフのアイテム名
                        Wk_HeaderInfo = Wk_HeaderInfo & _
                                        DicValue(Com6315.Env.DicGraphAlias, Prv_Ary_Col(Wk_ColIdx), "") & _
                                        "[" & Prv_Ary_ColUnit(Wk_ColIdx) & "]" & WK_Div
                    End If
                Next
                StrmWrt.WriteLine(Wk_HeaderInfo)


                ' The second pass reopens the source from the start and applies the same header,
                ' length, parse and window filters as the summary pass.
                IsData = False
                Wk_Reccnt = 0
                Wk_RowNo = 0
                While StrmRdr.EndOfStream = False

                    Wk_Reccnt = Wk_Reccnt + 1
                    Prv_ProgBar.Value = Wk_Reccnt
                    Wk_FileRec = StrmRdr.ReadLine

                    If IsData = False Then
                        If Wk_FileRec.IndexOf("DATE,TIME,") >= 0 Then
                            IsData = True
                        End If
                    Else
                        Wk_Array = Split(Wk_FileRec, ",", )

                        If Wk_Array.Length - 1 >= Wk_CsvHdrCnt Then

                            If DateTime.TryParse(Wk_Array(0) & " " & Wk_Array(1), WK_RdDate) = True Then
                                If WK_RdDate >= WK_StaDate And WK_RdDate <= WK_EndDate Then
                                    Wk_FileRow = ""
                                    ' Row numbers count only written rows, starting at 1, and
                                    ' field 2 of the source is copied unchanged as the elapsed
                                    ' time.
                                    Wk_RowNo = Wk_RowNo + 1
                                    Wk_FileRow = Wk_FileRow & Wk_RowNo.ToString() & WK_Div
                                    WK_Buff = Wk_Array(0) & " " & Wk_Array(1)
                                    Wk_FileRow = Wk_FileRow & CDate(WK_Buff).ToShortDateString & " " & CDate(WK_Buff).ToLongTimeString & WK_Div

                                    WK_Buff = Wk_Array(2)
                                    Wk_FileRow = Wk_FileRow & WK_Buff & WK_Div

                                    For Wk_ColIdx = 0 To Prv_LstPrt_Col_All - 1
                                        Wk_DataIdx = Array.IndexOf(Ary_DataFieldName, Prv_Ary_Col(Wk_ColIdx))
                                        If Wk_DataIdx >= 0 Then
                                            ' Values are parsed again and rewritten in "E" format;
                                            ' cells that fail to parse become the placeholder, so
                                            ' every written row keeps the same column count. Every
                                            ' row ends with a trailing divider.
                                            If Utl_TryParseDouble(Wk_Array(Wk_DataIdx), WK_CelVal) = True Then
                                                Wk_FileRow = Wk_FileRow & WK_CelVal.ToString("E") & WK_Div
                                            Else
                                                Wk_FileRow = Wk_FileRow & CONST_VAL_NULL & WK_Div
                                            End If
                                        End If
                                    Next
                                    StrmWrt.WriteLine(Wk_FileRow)

                                ElseIf WK_RdDate > WK_EndDate Then
                                    Exit While

                                End If
                            End If
                        End If
                    End If

                End While
                StrmRdr.Close()

                StrmWrt.Close()

            Catch ex As Exception
                ' On an error both streams are closed, and the output file may be left partly
                ' written.
                If StrmRdr IsNot Nothing Then StrmRdr.Close()
                If StrmWrt IsNot Nothing Then StrmWrt.Close()
                Rtn_Bool = False
            End Try

        End If

        ' Status text and progress are reset whether or not the export succeeded.
        Sts_Msg.Text = ""
        '進捗状況
        Prv_ProgBar.Clear()

        If Rtn_Bool = True Then
            MessageBox.Show(My.Resources.CsvSaveNormalEnd, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.CsvSaveError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return Rtn_Bool

    End Function


    ''' <summary>
    ''' Returns False and shows the first failing check's message, moving focus to the start control
    ''' of that check.
    ''' </summary>
    Private Function Fnc_CheckInput() As Boolean

        Dim Rtn As Boolean
        Dim WK_ErMsg As String = ""
        Dim Wk_StaData As String = ""
        Dim Wk_EndData As String = ""

        Rtn = True

        '■日時指定
        If Rtn Then
            ' Both ends are formatted as fixed-width yyyyMMddHHmmss digit strings, so string
            ' comparison gives time order; equal start and end pass.
            Wk_StaData = Dtp_PrtOutDate_Sta.Value.ToString("yyyyMMdd") & Dtp_PrtOutTime_Sta.Value.ToString("HHmmss")
            Wk_EndData = Dtp_PrtOutDate_End.Value.ToString("yyyyMMdd") & Dtp_PrtOutTime_End.Value.ToString("HHmmss")
            If Wk_StaData > Wk_EndData Then
                Rtn = False
                WK_ErMsg = My.Resources.TermError
                Dtp_PrtOutDate_Sta.Focus()
            End If
        End If

        ''大小逆転
        If Rtn Then
            ' The keys of the selected start and end weekend entries are compared as strings; a
            ' start key greater than the end key fails.
            Wk_StaData = SelectedComboKey(Cmb_WeekEnd_Sta)
            Wk_EndData = SelectedComboKey(Cmb_WeekEnd_End)
            If Wk_StaData > Wk_EndData Then
                Rtn = False
                WK_ErMsg = My.Resources.WeekEndSetError
                Cmb_WeekEnd_Sta.Focus()
            End If
        End If

        If Rtn = False Then
            MessageBox.Show(WK_ErMsg, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return Rtn

    End Function

    Private Sub Dtp_PrtOutDate_Sta_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Dtp_PrtOutDate_Sta.ValueChanged
        Fnc_SetReportKikan()
    End Sub


    Private Sub Dtp_PrtOutTime_Sta_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Dtp_PrtOutTime_Sta.ValueChanged
        Fnc_SetReportKikan()
    End Sub

    Private Sub Dtp_PrtOutDate_End_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Dtp_PrtOutDate_End.ValueChanged
        Fnc_SetReportKikan()
    End Sub


    Private Sub Dtp_PrtOutTime_End_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Dtp_PrtOutTime_End.ValueChanged
        Fnc_SetReportKikan()
    End Sub

    ''' <summary>
    ''' Joins each picker's date with the other picker's time, parses the result, and shows the
    ''' difference as days, hours, minutes and seconds with resource labels. For example, 08:00:00
    ''' to 09:30:15 on the next day shows 1, 1, 30 and 15. An end before the start gives negative
    ''' parts, and any conversion error clears the text.
    ''' </summary>
    Private Sub Fnc_SetReportKikan()

        Dim WK_StaDate As Date
        Dim WK_EndDate As Date
        Dim WK_DiffTim As System.TimeSpan

        Try
            WK_StaDate = CDate(Dtp_PrtOutDate_Sta.Value.Date() & " " & Dtp_PrtOutTime_Sta.Value.ToLongTimeString())
            WK_EndDate = CDate(Dtp_PrtOutDate_End.Value.Date() & " " & Dtp_PrtOutTime_End.Value.ToLongTimeString())

            WK_DiffTim = WK_EndDate - WK_StaDate
            Txt_ReportKikan.Text = WK_DiffTim.Days.ToString() & My.Resources.TitleDays & WK_DiffTim.Hours.ToString() & My.Resources.TitleHour & WK_DiffTim.Minutes.ToString() & My.Resources.TitleMinute & WK_DiffTim.Seconds.ToString() & My.Resources.TitleSecond

        Catch ex As Exception
            Txt_ReportKikan.Text = ""

        End Try

    End Sub

    Private Sub Cmb_PayMoney_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_PayMoney.SelectedIndexChanged

        Dim WK_Money As String

        ' The selected key of the pay combo is shown unchanged in both the day and night labels.
        WK_Money = SelectedComboKey(Cmb_PayMoney)

        Lbl_PayMoney_Day.Text = WK_Money
        Lbl_PayMoney_Night.Text = WK_Money

    End Sub

    ''' <summary>
    ''' Draws one report cell: a Moccasin or white fill, an optional border, then the text. Drawing
    ''' errors are swallowed, so one failing cell does not stop the page.
    ''' </summary>
    Private Sub Fnc_Out_Item(ByVal e As PrintPageEventArgs, ByVal Arg_Txt As String, ByVal Arg_Font As Font, ByVal Arg_StrFormat As StringFormat, ByVal Arg_Border As Boolean, ByVal Arg_BkColor As Boolean, ByVal Arg_X As Single, ByVal Arg_Y As Single, ByVal Arg_Width As Single, ByVal Arg_Height As Single)

        Dim X As Single
        Dim Y As Single
        Dim W As Single
        Dim H As Single

        X = Arg_X * 1.0F
        Y = Arg_Y * 1.0F
        W = Arg_Width * 1.0F
        H = Arg_Height * 1.0F


        Try
            '配置されたテキストの文字列が"invisible"なら印字しない
            If Arg_Txt = CONST_VAL_INVISIBLE Then
                Exit Sub
            End If

            ' The fill comes first so that the border and text are drawn on top of it.
            If Arg_BkColor Then
                e.Graphics.FillRectangle(Brushes.Moccasin, X, Y, W, H)
            Else
                e.Graphics.FillRectangle(Brushes.White, X, Y, W, H)
            End If

            If Arg_Border Then
                '枠を書く
                e.Graphics.DrawRectangle(Pens.Black, X, Y, W, H)
            End If


            ' A NaN cell still gets its fill and border; only its text is replaced by the
            ' placeholder.
            If Arg_Txt = CONST_VAL_NAN Then
                Arg_Txt = CONST_VAL_NULL
            End If

            e.Graphics.DrawString(Arg_Txt, Arg_Font, Brushes.Black, New RectangleF(X, Y, W, H), Arg_StrFormat)

        Catch ex As Exception

        End Try

    End Sub

End Class
