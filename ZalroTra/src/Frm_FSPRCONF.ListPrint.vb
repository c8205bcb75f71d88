' Prints a measurement data file as a paged list within the date and time range chosen on the
' form, with four data columns and sixty rows per page. Each PrintPage call reopens the file,
' skips to the line holding "DATE,TIME,", counts in-range rows again from zero and draws only the
' rows and column group that the shared Prv_LstPrt_ fields select. Before the first data row of a
' page it draws the page label and a summary block (average, maximum and its time, minimum and its
' time, column aliases) taken from per-column arrays filled elsewhere. At the end of each page it
' moves the column group, row start and pack counters forward and sets HasMorePages from them, so
' those fields must be set up before printing starts and carry state from one page to the next.
' Two small parsing helpers and three toolbar handlers that pass "True", "False" or "Default" to
' Fnc_SetAllCheck complete the file.
Imports CyteVik

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

#Region "Prv_DataFile"
#End Region

#Region "印刷処理_変数"
    ''' <summary>
    ''' Total page count, shown after the slash in the "current/total" page text on every page.
    ''' </summary>
    Private Prv_LstPrt_Page_All As Integer
    Private Prv_LstPrt_Page_Sta As Integer 'ページの指定(開始)
    Private Prv_LstPrt_Page_End As Integer 'ページの指定(終了)
    Private Prv_LstPrt_Row_Pcnt As Integer '行方向のページ数(60行/ページ)
    ''' <summary>
    ''' Added to the current page number each time a 60-row block is skipped because it lies outside
    ''' the selected pack and column range.
    ''' </summary>
    Private Prv_LstPrt_Col_Pcnt As Integer
    ''' <summary>
    ''' Page number printed on the current page. It moves forward after 60 drawn rows, when column
    ''' groups are stepped over to reach Col_Sta, and when blocks are skipped.
    ''' </summary>
    Private Prv_LstPrt_Current_Page As Integer
    ''' <summary>
    ''' Count of in-range rows met so far in this page's pass over the file. It is reset to 0 after
    ''' every page because the next page rereads the file from the top.
    ''' </summary>
    Private Prv_LstPrt_Current_Row As Integer
    ''' <summary>
    ''' One-based index of the first of the four columns drawn on this page, so the columns used are
    ''' Current_Col-1 to Current_Col+2 in FindSigleDataTarget. It moves in steps of four and wraps
    ''' to 1, for example 1, 5, 9, then back to 1.
    ''' </summary>
    Private Prv_LstPrt_Current_Col As Integer
    ''' <summary>
    ''' Pack counter, combined with Current_Col as Pac*10000+Col and compared against the start and
    ''' end keys. It rises by one when a column sweep finishes (Current_Col back to 1) or when a
    ''' block is skipped.
    ''' </summary>
    Private Prv_LstPrt_Current_Pac As Integer
    ''' <summary>
    ''' Only rows whose in-range count falls in Row_Sta..Row_End are drawn, and pages keep printing
    ''' while Row_Sta &lt;= Row_End.
    ''' </summary>
    Private Prv_LstPrt_Row_Sta As Integer 'データ位置の指定(開始)
    Private Prv_LstPrt_Row_End As Integer 'データ位置の指定(終了)
    ''' <summary>
    ''' Column where the selected range starts in Pac_Sta. Col_End is the column where it ends in
    ''' Pac_End.
    ''' </summary>
    Private Prv_LstPrt_Col_Sta As Integer 'パック間データ比較用(先頭データ)
    Private Prv_LstPrt_Col_End As Integer '終了位置データ比較用(末尾データ)
    ''' <summary>
    ''' Pac_Sta and Pac_End pair with Col_Sta and Col_End to form the composite start and end keys.
    ''' For example, pack 2 and column 5 give 20005, so columns must stay below 10000 for the
    ''' ordering to hold.
    ''' </summary>
    Private Prv_LstPrt_Pac_Sta As Integer 'パックの指定(開始)
    Private Prv_LstPrt_Pac_End As Integer 'パックの指定(終了)
#End Region

#Region "配列定義"

#End Region

    ''' <summary>
    ''' Number format used by the non-"0" list format for graph types other than GraphTypeCode(2),
    ''' which use "0.0000" instead.
    ''' </summary>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "#,##0.00000"

    ''' <summary>
    ''' Returns True when the first character of s is a digit or a sign: "-3.5" and "+1" give True,
    ''' "A1" gives False. An empty string has an empty first character and so gives False. The ByRef
    ''' flag is not touched.
    ''' </summary>
    Private Function WP_Data_Check(ByVal s As String, ByRef f As Boolean) As Boolean
        Dim Num_W(11) As String
        Num_W(0) = "0"
        Num_W(1) = "1"
        Num_W(2) = "2"
        Num_W(3) = "3"
        Num_W(4) = "4"
        Num_W(5) = "5"
        Num_W(6) = "6"
        Num_W(7) = "7"
        Num_W(8) = "8"
        Num_W(9) = "9"
        Num_W(10) = "-"
        Num_W(11) = "+"
        Dim ir As Integer
        Dim s_val As String = ""

        s_val = Mid(s, 1, 1)

        ' Linear search through all twelve accepted characters, returning at the first match.
        For ir = 0 To UBound(Num_W)
            If s_val = Num_W(ir) Then
                Return True
            End If
        Next ir
        Return False
    End Function

    ''' <summary>
    ''' Stores the parsed value in result and returns True only when Val reads a non-negative
    ''' leading number and Utl_TryParseDouble succeeds. A negative start such as "-1" returns False
    ''' without touching result. If Val is non-negative but the parse fails, control reaches the end
    ''' of the function, which returns the Boolean default, False, and result is again left
    ''' unchanged.
    ''' </summary>
    Private Function Get_Start_Data(s As String, ByRef result As Double) As Boolean
        Dim d As Double = 0
        'ピリオドからカンマに変換してDouble型に変換する
        If Val(s) >= 0 Then
            If Utl_TryParseDouble(s, d) Then
                result = d
                Return True
            End If
        Else
            Return False
        End If
    End Function

#Region "印刷処理"

    ''' <summary>
    ''' Draws one page of the list and decides whether another page follows. The PrintDocument calls
    ''' it once per page, so every pass restarts the file read while the Prv_LstPrt_ fields carry
    ''' the position between pages. A row is drawn only when its date and time lie in the picker
    ''' range, its in-range count lies in Row_Sta..Row_End, and the pack/column key lies between the
    ''' start and end keys. The read for a page ends after 60 drawn rows, at the first row past the
    ''' end time, or at the end of the file.
    ''' </summary>
    Private Sub PrDoc_List_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_List.PrintPage
        Dim Max_Val As Double
        Dim tmp_val As String
        Dim prt_str As String

        Dim read_data() As String

        Dim dt As Date
        Dim dt_sta As Date
        Dim dt_end As Date
        Dim ProgVal As Integer
        Dim prt_row As Integer = 0
        Dim prt_col As Integer = 0
        Dim ir As Integer

        Dim cur_row As Integer = 0
        Dim str_axis As Single

        Dim ir_sta As Integer
        Dim ir_end As Integer
        Dim iv_sta As Integer
        Dim iv_end As Integer
        Dim iv_cur As Integer
        Dim ir_wiring As Integer

        ' Fonts and string formats created here are disposed at the end of the method. fnt_Print
        ' (7 pt) is used for cells, fnt_Head (10 pt) for the page label and fnt_Header (12 pt) for
        ' header and footer text.
        Dim fnt_Print As New Font(My.Resources.PrtFontType, 7)
        Dim fnt_Header As Font
        Dim fnt_Head As New Font(My.Resources.PrtFontType, 10)
        Dim strmRd As System.IO.StreamReader
        Dim x_right As Single
        Dim y_bottom As Single
        Dim strFormat As New System.Drawing.StringFormat

        Dim x_left As Single = e.MarginBounds.Left
        Dim y_top As Single = e.MarginBounds.Top
        Dim x_width As Single
        Dim y_height As Single
        x_right = e.MarginBounds.Right
        y_bottom = e.MarginBounds.Bottom

        Dim col_wt As Single    '列の幅設定 wt = Width
        Dim y_axis As Single    'ページの印刷開始y座標
        Dim wt_no As Single
        Dim y_header As Single
        Dim wt_item_head As Single
        Dim wt_item As Single     '項目列幅設定
        Dim ht_item_head As Single     '項目高さ設定
        Dim pos_item_head As Single
        Dim pos_item As Single
        Dim ht_head_foot As Single

        ' Printable area inside the margins; every column width below is a fraction of x_width.
        x_width = x_right - x_left
        y_height = y_bottom - y_top

        Dim strFormat_R As New System.Drawing.StringFormat


        ' Fixed layout sizes in page units: 18 for the page label band, a 10 gap before the
        ' summary block, 15 per summary row, 14.5 per data row, 34 for the No cell, and 124 for
        ' the date-time cell and each data cell.
        y_header = 18   'Header領域設定
        wt_no = 10
        wt_item_head = 15
        ht_item_head = 14.5
        pos_item_head = 124
        pos_item = 34

        Dim str_Prt As String = ""
        Dim flg_prt As Boolean = False
        Dim flg_prt_end As Boolean = False

        Dim str_category As String = ""
        Dim prt_Item() As String = {}


        Dim ir_item As Integer
        Dim str_dtaname As String

        fnt_Header = New Font(My.Resources.PrtFontType, 12)

        ht_head_foot = 34
        ' The first drawing line sits below the label band and the head/foot band. With a top
        ' margin of 100 it is at 100 + 18 + 34 = 152.
        y_axis = e.MarginBounds.Top + y_header + ht_head_foot

        Dim tmp_PageCnt As String
        Dim str_Page As String = ""
        Dim cnt As Integer
        Dim ofs As Integer

        ' The header and footer split the width 30/40/30 (col_wt, str_axis, col_wt), and wt_item
        ' is half the width, used to right-align the page label in the right half. A 650-wide area
        ' gives 195, 260 and 325.
        wt_item = Math.Floor(x_width * 0.5)
        str_axis = Math.Floor(x_width * 0.4)
        col_wt = Math.Floor(x_width * 0.3)
        Dim ary_wiring() As String = WiringCode
        ' Index of the file's first wiring code in WiringCode. An unknown code gives -1 from
        ' IndexOf, which Math.Max turns into 0, so the first wiring format is used.
        ir_wiring = Math.Max(Array.IndexOf(ary_wiring, Prv_DataFile.MeasureData.HeadInfo.WIRING(0)), 0)
        'SPLUSファイルの0秒データ取得(カラム数取得用)
        str_dtaname = "2000/01/01,00:00:00,00000:00:01," & FormatMeasureData(ir_wiring)
        ' prt_Item holds one entry per CSV field of that synthetic line. prt_Item(ir_item) is the
        ' sample text passed with a value to FormatMeasureNumber for the column at the same
        ' position.
        prt_Item = str_dtaname.Split(","c)

        ' Page text such as "3/12", reused for the page label and for any footer cell whose
        ' trimmed text is "1/1".
        str_Page = Prv_LstPrt_Current_Page.ToString & "/" & Prv_LstPrt_Page_All.ToString

        ' Both branches centre the values. The non-"0" format also measures trailing spaces, so
        ' padded values keep their width.
        If SettingListNumberFormat = "0" Then
            strFormat_R.Alignment = StringAlignment.Center
            strFormat_R.LineAlignment = StringAlignment.Center
        Else
            strFormat_R.Alignment = StringAlignment.Center
            strFormat_R.LineAlignment = StringAlignment.Center
            strFormat_R.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        End If
        Dim Wiring_Count As Integer
        ' Lines with fewer than Wiring_Count+1 fields are skipped in the loop below.
        Wiring_Count = WiringHeadCount()
        Call SetPrintHeader(strFormat, y_top, x_left, x_right, y_bottom, e, str_Page, fnt_Header, col_wt, ht_head_foot, str_axis, fnt_Head, wt_item, y_header)

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Center
        ' Range bounds are built from separate date and time pickers: the date as a short date
        ' plus the time as HH:mm:ss. The result is then parsed back with DateTime.Parse under the
        ' current culture.
        Dim tmpstr1 As String = Dtp_PrtOutDate_Sta.Value.ToShortDateString()
        Dim SPACE As String = " "
        dt_sta = DateTime.Parse(tmpstr1 & SPACE & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss"))
        dt_end = DateTime.Parse(Dtp_PrtOutDate_End.Value.ToShortDateString & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss"))

        ' The file is reopened on every page and closed in Finally.
        strmRd = New System.IO.StreamReader(Prv_DataFile.FileName, System.Text.Encoding.Default)

        Try
#Region "データ期待種別名前に関するプログラムを修正します"

            Dim GraphDtl() As String
            ' Names of the file's data columns, with GraphDataName used when none come back.
            ' Positions in GraphDtl serve as field positions in each CSV line and in prt_Item.
            GraphDtl = GetGraphDataNames(Prv_DataFile.FileName)
            If IsNothing(GraphDtl) OrElse 0 = GraphDtl.Length Then
                GraphDtl = GraphDataName
            End If
            Dim FindSigleDataTarget() As String
            ' Empty array that grows by one for each name of Prv_Ary_Col also found in GraphDtl,
            ' keeping Prv_Ary_Col order. Its index is the column number that the column group
            ' walks through.
            ReDim FindSigleDataTarget(-1)

            For Each tmpName As String In Prv_Ary_Col
                ' On a String array this resolves to Enumerable.Contains, an exact match with the
                ' default string comparer.
                If GraphDtl.Contains(tmpName) Then
                    ReDim Preserve FindSigleDataTarget(FindSigleDataTarget.Length)
                    FindSigleDataTarget(FindSigleDataTarget.Length - 1) = tmpName
                End If
            Next

#End Region

            Do While strmRd.EndOfStream = False

                ' The progress bar counts every line read on this page, header lines included, and
                ' starts again from 1 on each page.
                ProgVal = ProgVal + 1
                Prv_ProgBar.Value = ProgVal
                str_Prt = strmRd.ReadLine

                ' The line containing "DATE,TIME," and every line before it are skipped; only the
                ' lines after it are treated as data.
                If flg_prt = False Then
                    If str_Prt.IndexOf("DATE,TIME,") >= 0 Then
                        flg_prt = True
                    End If
                    Continue Do
                End If
                ' Split keeps empty fields, so field positions line up with GraphDtl positions.
                read_data = Split(str_Prt, ",")

                ir_end = read_data.Length - 1       'データ項目数
                If ir_end < Wiring_Count Then
                    Continue Do
                End If


                ' Fields 0 and 1 are the date and time. Lines whose pair does not parse are
                ' ignored and not counted.
                If DateTime.TryParse(read_data(0) & " " & read_data(1), dt) = True Then
                    '範囲内データ検索
                    If dt >= dt_sta And dt <= dt_end Then
                        ' Both counters count only rows inside the time range. Current_Row is the
                        ' number printed in the No column, and cur_row counts toward the 60-row
                        ' block check further down.
                        Prv_LstPrt_Current_Row = Prv_LstPrt_Current_Row + 1
                        cur_row = cur_row + 1
#Region "範囲内データ検索(全データ検索)"
                        ' Only rows in Row_Sta..Row_End take part in drawing and in the 60-row
                        ' page break.
                        If Prv_LstPrt_Current_Row >= Prv_LstPrt_Row_Sta And Prv_LstPrt_Current_Row <= Prv_LstPrt_Row_End Then
                            ' On the starting pack, if the column group is still before Col_Sta,
                            ' it steps forward four columns at a time, at most four steps, and
                            ' moves the page number by the number of steps taken. For example,
                            ' Current_Col 1 with Col_Sta 9 reaches 5 and then 9, adding 2 pages.
                            If Prv_LstPrt_Current_Pac = Prv_LstPrt_Pac_Sta And Prv_LstPrt_Current_Col < Prv_LstPrt_Col_Sta Then
                                ir_sta = 1
                                ir_end = ir_sta + 4
                                For ir = ir_sta To ir_end - 1
                                    Prv_LstPrt_Current_Col = Prv_LstPrt_Current_Col + 4
                                    If Prv_LstPrt_Current_Col >= Prv_LstPrt_Col_Sta Then
                                        Prv_LstPrt_Current_Page = Prv_LstPrt_Current_Page + ir
                                        Exit For
                                    End If
                                Next ir

                            End If
                            '範囲内データ検索(改)
                            iv_sta = Prv_LstPrt_Pac_Sta * 10000 + Prv_LstPrt_Col_Sta
                            ' The composite keys order positions by pack first, then column. Pack
                            ' 1 and column 5 give 10005, and pack 1 column 9 gives 10009, which
                            ' lies inside a range ending at 20001.
                            iv_end = Prv_LstPrt_Pac_End * 10000 + Prv_LstPrt_Col_End
                            iv_cur = Prv_LstPrt_Current_Pac * 10000 + Prv_LstPrt_Current_Col

                            ' prt_row counts the rows drawn on this page and drives the 60-row
                            ' break.
                            If iv_cur >= iv_sta And iv_cur <= iv_end Then
                                prt_row = prt_row + 1
                                ' The page label, rule and summary block are drawn once, before
                                ' the first data row of the page.
                                If flg_prt_end = False Then
                                    flg_prt_end = True

                                    strFormat.Alignment = StringAlignment.Far
                                    strFormat.LineAlignment = StringAlignment.Near

                                    tmp_PageCnt = My.Resources.LstPage & "： "
                                    tmp_PageCnt = tmp_PageCnt & str_Page

                                    ' Page label in the right half, right-aligned.
                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Head, strFormat, False, False, x_left + wt_item, y_axis, wt_item, y_header)

                                    y_axis = y_axis + y_header
                                    e.Graphics.DrawLine(Pens.Black, x_left, y_axis, x_left + x_width, y_axis)
                                    strFormat.Alignment = StringAlignment.Center
                                    strFormat.LineAlignment = StringAlignment.Center

                                    y_axis = y_axis + wt_no
                                    ' Each summary row starts with an empty No cell and a title
                                    ' cell, followed by one cell per shown column at x_left + 34 +
                                    ' 124*cnt. Because cnt counts only cells actually drawn, a
                                    ' column that is left out leaves no gap.
                                    Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, My.Resources.TitleAvgVal, fnt_Print, strFormat, True, False, x_left + pos_item, y_axis, pos_item_head, wt_item_head)
                                    cnt = 0
                                    ' The four data columns for this page are indices
                                    ' Current_Col-1 to Current_Col+2, so Current_Col 5 shows
                                    ' indices 4 to 7. Indices at or beyond Prv_LstPrt_Col_All or
                                    ' FindSigleDataTarget.Length are left out.
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then

                                                tmp_PageCnt = Nothing
                                                ' Columns whose category equals CategoryCodePower(1)
                                                ' show "-" in the value and time summary rows and
                                                ' jump straight to the drawing step.
                                                str_category = DicValue(Env.DicGraphCategory, FindSigleDataTarget(ir), "***")
                                                If str_category = CategoryCodePower(1) Then
                                                    tmp_PageCnt = "-"
                                                    GoTo DispCustomerData
                                                End If

                                                ' A column missing from GraphDtl leaves tmp_PageCnt
                                                ' as Nothing, so no cell is drawn and cnt does not
                                                ' move.
                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    ofs = Array.IndexOf(Prv_Ary_Col, FindSigleDataTarget(ir))
                                                    prt_str = prt_Item(ir_item)

                                                    ' Prv_Ary_Head_Avg holds a running total, so the
                                                    ' average is the total divided by the count: 30 over
                                                    ' 12 values gives 2.5. With a count of zero the cell
                                                    ' shows CONST_VAL_NULL instead of dividing.
                                                    If Prv_Ary_Head_Data_Cnt(ofs) > 0 Then
                                                        Max_Val = Prv_Ary_Head_Avg(ofs) / Prv_Ary_Head_Data_Cnt(ofs)
                                                        '日本語化
                                                        If SettingListNumberFormat = "0" Then
                                                            ' Format "0" formats the value with the sample text
                                                            ' from prt_Item. Other formats use AutoUnitFormat,
                                                            ' with four decimals for GraphTypeCode(2) types and
                                                            ' CONST_FORMAT_GRAPH_NUM otherwise. Both paths then
                                                            ' localise the decimal separator.
                                                            tmp_PageCnt = FormatMeasureNumber(Max_Val, prt_str)
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)

                                                        Else
                                                            tmp_val = DicValue(Env.DicGraphType, FindSigleDataTarget(ir), "***")
                                                            If tmp_val = GraphTypeCode(2) Then
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, "0.0000")
                                                            Else
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, CONST_FORMAT_GRAPH_NUM)
                                                            End If
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)
                                                        End If
                                                        '日本語化
                                                    Else
                                                        tmp_PageCnt = CONST_VAL_NULL
                                                    End If
                                                End If

' Shared drawing point for the "-" case and the computed value.
DispCustomerData:
                                                If tmp_PageCnt IsNot Nothing Then
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If '< FindSigleDataTarget.Length
                                        End If
                                    Next ir

                                    y_axis = y_axis + wt_item_head
                                    Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, My.Resources.TitleMaxVal, fnt_Print, strFormat, True, False, x_left + pos_item, y_axis, pos_item_head, wt_item_head)

                                    cnt = 0
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1

                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then

                                                tmp_PageCnt = Nothing
                                                str_category = DicValue(Env.DicGraphCategory, FindSigleDataTarget(ir), "***")
                                                If str_category = CategoryCodePower(1) Then
                                                    tmp_PageCnt = "-"
                                                    GoTo DispCustomerData2
                                                End If

                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    ofs = Array.IndexOf(Prv_Ary_Col, FindSigleDataTarget(ir))
                                                    prt_str = prt_Item(ir_item)

                                                    If Prv_Ary_Head_Data_Cnt(ofs) > 0 Then
                                                        ' The maximum row follows the same rules as the
                                                        ' average row but uses the stored maximum without
                                                        ' division.
                                                        Max_Val = CType(Prv_Ary_Head_Max(ofs), Double)
                                                        '日本語化
                                                        If SettingListNumberFormat = "0" Then
                                                            tmp_PageCnt = FormatMeasureNumber(Max_Val, prt_str)
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)

                                                        Else
                                                            tmp_val = DicValue(Env.DicGraphType, FindSigleDataTarget(ir), "***")
                                                            If tmp_val = GraphTypeCode(2) Then
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, "0.0000")
                                                            Else
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, CONST_FORMAT_GRAPH_NUM)
                                                            End If
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)
                                                        End If
                                                        '日本語化
                                                    Else
                                                        tmp_PageCnt = CONST_VAL_NULL
                                                    End If
                                                End If

DispCustomerData2:
                                                If tmp_PageCnt IsNot Nothing Then
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If
                                        End If
                                    Next ir


                                    y_axis = y_axis + wt_item_head
                                    Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, My.Resources.TitleMaxValTime, fnt_Print, strFormat, True, False, x_left + pos_item, y_axis, pos_item_head, wt_item_head)
                                    cnt = 0
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then
                                                tmp_PageCnt = Nothing

                                                str_category = DicValue(Env.DicGraphCategory, FindSigleDataTarget(ir), "***")
                                                If str_category = CategoryCodePower(1) Then
                                                    tmp_PageCnt = "-"
                                                    GoTo DispCustomerData3
                                                End If

                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    ofs = Array.IndexOf(Prv_Ary_Col, FindSigleDataTarget(ir))
                                                    ' The time of the maximum is printed as stored, and
                                                    ' a missing time shows CONST_VAL_NULL. No count
                                                    ' check applies here.
                                                    tmp_PageCnt = Prv_Ary_Head_MaxTime(ofs)
                                                    If tmp_PageCnt Is Nothing Then
                                                        tmp_PageCnt = CONST_VAL_NULL
                                                    End If
                                                End If

DispCustomerData3:
                                                If tmp_PageCnt IsNot Nothing Then
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If
                                        End If
                                    Next ir
                                    y_axis = y_axis + wt_item_head


                                    Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, My.Resources.TitleMinVal, fnt_Print, strFormat, True, False, x_left + pos_item, y_axis, pos_item_head, wt_item_head)

                                    cnt = 0
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then
                                                tmp_PageCnt = Nothing
                                                str_category = DicValue(Env.DicGraphCategory, FindSigleDataTarget(ir), "***")
                                                If str_category = CategoryCodePower(1) Then
                                                    tmp_PageCnt = "-"
                                                    GoTo DispCustomerData4
                                                End If
                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    ofs = Array.IndexOf(Prv_Ary_Col, FindSigleDataTarget(ir))
                                                    prt_str = prt_Item(ir_item)

                                                    If Prv_Ary_Head_Data_Cnt(ofs) > 0 Then
                                                        ' The minimum row mirrors the maximum row, using the
                                                        ' stored minimum.
                                                        Max_Val = CType(Prv_Ary_Head_Min(ofs), Double)
                                                        '日本語化
                                                        If SettingListNumberFormat = "0" Then
                                                            tmp_PageCnt = FormatMeasureNumber(Max_Val, prt_str)
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)

                                                        Else
                                                            tmp_val = DicValue(Env.DicGraphType, FindSigleDataTarget(ir), "***")
                                                            If tmp_val = GraphTypeCode(2) Then
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, "0.0000")
                                                            Else
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, CONST_FORMAT_GRAPH_NUM)
                                                            End If
                                                            tmp_PageCnt = Utl_LocalizeDecSepa(tmp_PageCnt)
                                                        End If
                                                        '日本語化
                                                    Else
                                                        tmp_PageCnt = CONST_VAL_NULL
                                                    End If
                                                End If

DispCustomerData4:
                                                If tmp_PageCnt IsNot Nothing Then
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If
                                        End If
                                    Next ir

                                    y_axis = y_axis + wt_item_head
                                    Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, My.Resources.TitleMinValTime, fnt_Print, strFormat, True, False, x_left + pos_item, y_axis, pos_item_head, wt_item_head)
                                    cnt = 0

                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then

                                                tmp_PageCnt = Nothing

                                                str_category = DicValue(Env.DicGraphCategory, FindSigleDataTarget(ir), "***")
                                                If str_category = CategoryCodePower(1) Then
                                                    tmp_PageCnt = "-"
                                                    GoTo DispCustomerData5
                                                End If

                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    ofs = Array.IndexOf(Prv_Ary_Col, FindSigleDataTarget(ir))
                                                    ' The time of the minimum follows the same rules as
                                                    ' the time of the maximum.
                                                    tmp_PageCnt = Prv_Ary_Head_MinTime(ofs)
                                                    If tmp_PageCnt Is Nothing Then
                                                        tmp_PageCnt = CONST_VAL_NULL
                                                    End If
                                                End If

DispCustomerData5:
                                                If tmp_PageCnt IsNot Nothing Then
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If
                                        End If
                                    Next ir

                                    y_axis = y_axis + wt_item_head
                                    ' Column heading row: No, DateTime and each column's alias
                                    ' from DicGraphAlias, or an empty cell when there is none.
                                    ' Power-category columns are not replaced with "-" in this
                                    ' row.
                                    Call Fnc_Out_Item(e, "No", fnt_Print, strFormat, True, True, x_left, y_axis, pos_item, wt_item_head)
                                    Call Fnc_Out_Item(e, "DateTime", fnt_Print, strFormat, True, True, x_left + pos_item, y_axis, pos_item_head, wt_item_head)
                                    cnt = 0
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then

                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then
                                                    tmp_PageCnt = DicValue(Env.DicGraphAlias, FindSigleDataTarget(ir), "")
                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, True, x_left + pos_item + pos_item_head * cnt, y_axis, pos_item_head, wt_item_head)
                                                End If
                                            End If
                                        End If
                                    Next ir

                                    ' Data rows continue from the bottom of the heading row.
                                    y_top = y_axis
                                End If


                                ' Each data row moves down 14.5 before drawing, so the first row
                                ' sits directly under the heading row.
                                y_top = y_top + ht_item_head

                                ' The No column shows the in-range row count. It keeps counting
                                ' across pages because rows before Row_Sta are still counted on
                                ' each pass.
                                Call Fnc_Out_Item(e, Prv_LstPrt_Current_Row.ToString, fnt_Print, strFormat, True, False, x_left, y_top, pos_item, ht_item_head)
                                Call Fnc_Out_Item(e, "", fnt_Print, strFormat, True, False, x_left + pos_item, y_top, pos_item_head, ht_item_head)

                                tmp_PageCnt = ""
                                ' Dates that parse are reprinted in the current culture's short
                                ' date form; others are printed as read.
                                If IsDate(read_data(0)) Then
                                    tmp_PageCnt = tmp_PageCnt & CDate(read_data(0)).ToShortDateString()
                                Else
                                    tmp_PageCnt = tmp_PageCnt & read_data(0)
                                End If
                                tmp_PageCnt = tmp_PageCnt & " "
                                tmp_PageCnt = tmp_PageCnt & read_data(1)
                                Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat, True, False, x_left + pos_item, y_top, pos_item_head, ht_item_head)

                                ' Data cells use the same four-column window and cnt placement as
                                ' the summary rows, drawn with strFormat_R.
                                If Prv_LstPrt_Col_All > 0 Then
                                    cnt = 0
                                    ir_sta = Prv_LstPrt_Current_Col - 1
                                    ir_end = ir_sta + 4
                                    For ir = ir_sta To ir_end - 1
                                        If ir < Prv_LstPrt_Col_All Then
                                            If ir < FindSigleDataTarget.Length Then

                                                ir_item = Array.IndexOf(GraphDtl, FindSigleDataTarget(ir))
                                                If ir_item >= 0 Then

                                                    ' Format "0" prints the field text with only the
                                                    ' decimal separator localised. Otherwise, a value
                                                    ' that parses is reformatted with AutoUnitFormat,
                                                    ' and one that does not parse is printed as read.
                                                    If SettingListNumberFormat = "0" Then
                                                        tmp_PageCnt = Utl_LocalizeDecSepa(read_data(ir_item))
                                                    Else
                                                        tmp_PageCnt = read_data(ir_item)

                                                        If Utl_TryParseDouble(tmp_PageCnt, Max_Val) Then
                                                            tmp_val = DicValue(Env.DicGraphType, FindSigleDataTarget(ir), "***")
                                                            If tmp_val = GraphTypeCode(2) Then
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, "0.0000")
                                                            Else
                                                                tmp_PageCnt = AutoUnitFormat(Max_Val, CONST_FORMAT_GRAPH_NUM)
                                                            End If
                                                        End If

                                                    End If

                                                    cnt = cnt + 1
                                                    Call Fnc_Out_Item(e, tmp_PageCnt, fnt_Print, strFormat_R, True, False, x_left + pos_item + pos_item_head * cnt, y_top, pos_item_head, ht_item_head)
                                                End If
                                            End If '< FindSigleDataTarget.Length
                                        End If
                                    Next ir
                                End If
                            End If
                            ' After 60 drawn rows the page is full: the page number moves on by
                            ' one, the column group moves on by four, and the read stops. The
                            ' column wraps to 1 once past Col_All, or, when the start and end
                            ' packs are the same, once past Col_End; with Col_End 8 it goes 1, 5,
                            ' then back to 1.
                            If prt_row >= 60 Then
                                Prv_LstPrt_Current_Page = Prv_LstPrt_Current_Page + 1
                                Prv_LstPrt_Current_Col = Prv_LstPrt_Current_Col + 4
                                If Prv_LstPrt_Current_Col <= Prv_LstPrt_Col_All Then
                                    If Prv_LstPrt_Pac_Sta = Prv_LstPrt_Pac_End Then
                                        If Prv_LstPrt_Current_Col > Prv_LstPrt_Col_End Then
                                            Prv_LstPrt_Current_Col = 1
                                        End If
                                    End If
                                Else
                                    Prv_LstPrt_Current_Col = 1
                                End If
                                Exit Do
                            End If
                        End If
                        '改修
                        If cur_row >= 60 And Prv_LstPrt_Pac_Sta <> 0 And Prv_LstPrt_Current_Col = 1 Then
                            '範囲内データ検索(改)
                            iv_sta = Prv_LstPrt_Pac_Sta * 10000 + Prv_LstPrt_Col_Sta
                            iv_end = Prv_LstPrt_Pac_End * 10000 + Prv_LstPrt_Col_End
                            iv_cur = Prv_LstPrt_Current_Pac * 10000 + Prv_LstPrt_Current_Col

                            If iv_cur < iv_sta Or iv_cur > iv_end Then
                                Prv_LstPrt_Current_Page = Prv_LstPrt_Current_Page + Prv_LstPrt_Col_Pcnt
                                Prv_LstPrt_Current_Pac = Prv_LstPrt_Current_Pac + 1
                            End If
                            cur_row = 0
                        End If

#End Region


                    ElseIf dt > dt_end Then
                        ' Rows are taken to be in time order, so the first row past the end time
                        ' ends this page's read.
                        Exit Do
                    End If
                End If

            Loop
        Catch ex As Exception
            ' Exceptions are passed on to the caller after Finally closes the reader.
            Throw ex
        Finally
            strmRd.Close()
        End Try

        ' If the read stopped exactly at Row_End with a part-filled page, the column group still
        ' moves on by four, wrapping to 1 past Col_End. The next page then shows the next columns
        ' for the same rows.
        If Prv_LstPrt_Current_Row = Prv_LstPrt_Row_End Then
            If prt_row <> 60 Then
                Prv_LstPrt_Current_Page = Prv_LstPrt_Current_Page + 1
                Prv_LstPrt_Current_Col = Prv_LstPrt_Current_Col + 4
                If Prv_LstPrt_Current_Col > Prv_LstPrt_Col_End Then
                    Prv_LstPrt_Current_Col = 1
                End If
            End If
        End If
        ' Current_Col at 1 means every column of this row block has been printed. The next page
        ' therefore starts at the row after the last one counted, and the pack counter moves on.
        If Prv_LstPrt_Current_Col = 1 Then
            Prv_LstPrt_Row_Sta = Prv_LstPrt_Current_Row + 1
            Prv_LstPrt_Current_Pac = Prv_LstPrt_Current_Pac + 1
        End If

        iv_sta = Prv_LstPrt_Pac_Sta * 10000 + Prv_LstPrt_Col_Sta
        iv_end = Prv_LstPrt_Pac_End * 10000 + Prv_LstPrt_Col_End
        iv_cur = Prv_LstPrt_Current_Pac * 10000 + Prv_LstPrt_Current_Col
        ' Once past the last pack and column, Row_Sta is set past Row_End so that HasMorePages below
        ' turns False.
        If iv_cur > iv_end Then
            Prv_LstPrt_Row_Sta = Prv_LstPrt_Row_End + 1
        End If

        ' The next page counts rows again from the top of the file.
        Prv_LstPrt_Current_Row = 0

        ' The footer band sits 1.2 row heights below the last drawn row, so it follows the content
        ' rather than the bottom of the page.
        y_top = y_top + ht_item_head * 1.2
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Near
        '日本語化
        tmp_PageCnt = Txt_Foot_L.Text
        If Trim(tmp_PageCnt) = "1/1" Then
            tmp_PageCnt = str_Page
        End If
        Fnc_Out_Item(e, tmp_PageCnt, fnt_Header, strFormat, False, False, x_left, y_top, col_wt, ht_head_foot)
        Fnc_Out_Image(e, Str_HeadFootPos(3), x_left, y_top, col_wt, ht_head_foot)

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Near
        tmp_PageCnt = Txt_Foot_C.Text
        If Trim(tmp_PageCnt) = "1/1" Then
            tmp_PageCnt = str_Page
        End If
        Fnc_Out_Item(e, tmp_PageCnt, fnt_Header, strFormat, False, False, x_left + col_wt, y_top, str_axis, ht_head_foot)
        Fnc_Out_Image(e, Str_HeadFootPos(4), x_left + col_wt, y_top, str_axis, ht_head_foot)

        strFormat.Alignment = StringAlignment.Far
        strFormat.LineAlignment = StringAlignment.Near
        tmp_PageCnt = Txt_Foot_R.Text
        If Trim(tmp_PageCnt) = "1/1" Then
            tmp_PageCnt = str_Page
        End If
        Fnc_Out_Item(e, tmp_PageCnt, fnt_Header, strFormat, False, False, x_left + col_wt + str_axis, y_top, col_wt, ht_head_foot)
        Fnc_Out_Image(e, Str_HeadFootPos(5), x_left + col_wt + str_axis, y_top, col_wt, ht_head_foot)

        ' Printing continues while Row_Sta does not lie past Row_End.
        If Prv_LstPrt_Row_Sta <= Prv_LstPrt_Row_End Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

        ' Releases the fonts and formats created above; the Graphics object belongs to the print
        ' event.
        fnt_Print.Dispose()
        fnt_Head.Dispose()
        fnt_Header.Dispose()
        strFormat.Dispose()
        strFormat_R.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Passes "True" to Fnc_SetAllCheck.
    ''' </summary>
    Private Sub Tsb_CheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CheckAll.Click
        Call Fnc_SetAllCheck("True")

    End Sub

    Private Sub Tsb_UncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_UncheckAll.Click
        ' Passes "False" to Fnc_SetAllCheck.
        Call Fnc_SetAllCheck("False")
    End Sub

    Private Sub Tsb_DefCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DefCheckAll.Click
        ' Passes "Default" to Fnc_SetAllCheck.
        Call Fnc_SetAllCheck("Default")
    End Sub
End Class
