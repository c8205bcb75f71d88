' Loads a test data file (ENDAT) into the form's Dic_Prv_* dictionaries, shows its contents in the
' on-screen summary, and draws one printed report page. GetEnDat must run first, because every
' display routine reads only the dictionaries it fills. DspEnDat then calls the section routines
' in a fixed order and threads two ByRef counters through them: one numbers the items shown and
' one totals the detail pages, which sets each item's "P." label. Interval-type sections go
' through DspSectionTyp1, which writes value text, draws a percentage bar chart with DspChart and
' snapshots the chart into a PictureBox. Event-type sections go through DspSectionTyp2, which
' shows per-phase counts, extremes and durations. Fnc_Print_type4 draws a header, a value table,
' results and three images down the page, moving a vertical cursor the caller owns.
Imports System.IO
Imports CyteVik.Mod_MCALUTIL

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "テスト結果再生 印刷"

    ''' <summary>
    ''' IEC Ed.2 ファイル印刷処理（３枚目）
    ''' </summary>
    Private Sub Fnc_Print_type4(ByVal Sng_Margin_Left As Single, _
                                ByVal Sng_Margin_Top As Single, _
                                ByVal Sng_Margin_Right As Single, _
                                ByVal Sng_Margin_Bottom As Single, _
                                ByRef Sng_Top_Page As Single, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                ByVal Font_Title As Font, _
                                ByVal Font_Bold As Font, _
                                ByVal Font_Normal As Font, _
                                ByVal Str_Title As String, _
                                ByVal Str_Title1 As String, _
                                ByVal Str_Title2 As String, _
                                ByVal Str_Title3 As String, _
                                ByVal Str_Period() As String, _
                                ByVal Str_Value(,) As String, _
                                ByVal Str_Result() As String, _
                                ByVal Color_Result() As Color, _
                                ByVal Pic_PrintImg1 As PictureBox, _
                                ByVal Pic_PrintImg2 As PictureBox, _
                                ByVal Pic_PrintImg3 As PictureBox)
        Dim Sng_Width As Single
        Dim Sng_Height As Single
        Dim sf As StringFormat = New StringFormat

        ' Usable width between the margins. Every horizontal rule below starts at the left margin
        ' and spans exactly this width.
        Sng_Width = Sng_Margin_Right - Sng_Margin_Left
        Sng_Height = Sng_Margin_Bottom - Sng_Margin_Top

        ' With Far alignment the x passed to DrawString is the right edge of the text, so 390,
        ' 490, 625, 660 and 760 act as right-aligned column edges. Calls that omit sf, such as the
        ' one at 510, start their text at x instead.
        sf.Alignment = StringAlignment.Far

        '**** ヘッダー ****
        ' ファイル名

        Sng_Top_Page = Sng_Top_Page + 18
        ' Sng_Top_Page is ByRef and works as a running cursor, so after this routine the caller
        ' knows where the drawn content ends.
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 25
        ' 黒線(太)
        Using Pen_Line As New Pen(Color.Black, 4)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        ' パラメータ名
        Sng_Top_Page = Sng_Top_Page + 2
        ' The header row reads Str_Period indices 0 to 5, so the array needs at least six entries.
        ' Entry 5 sits alone on a second line under the 760 column.
        e.Graphics.DrawString(Str_Period(0), Font_Normal, Brushes.Black, 390, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Period(1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Period(2), Font_Normal, Brushes.Black, 510, Sng_Top_Page)
        e.Graphics.DrawString(Str_Period(3), Font_Normal, Brushes.Black, 660, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Period(4), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 19
        e.Graphics.DrawString(Str_Period(5), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        ' パラメータデータ
        Sng_Top_Page = Sng_Top_Page + 35
        ' Str_Value is read as a table of rows 0 to 5 and columns 0 to 3. Row 0 is a bold heading
        ' at the left margin and rows 1 to 5 are indented 20 units. Columns 1 to 3 are
        ' right-aligned at 490, 625 and 760, the same edges the result row uses.
        e.Graphics.DrawString(Str_Value(0, 0), Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(0, 1), Font_Bold, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(0, 2), Font_Bold, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(0, 3), Font_Bold, Brushes.Black, 760, Sng_Top_Page, sf)
        ' 黒線(細)
        Sng_Top_Page = Sng_Top_Page + 20
        Using Pen_Line As New Pen(Color.Black, 2)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        Sng_Top_Page = Sng_Top_Page + 2
        ' Each later row moves the cursor down 20 units, so five normal rows take 2 + 4×20 = 82
        ' units below the thin rule.
        e.Graphics.DrawString(Str_Value(1, 0), Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(1, 1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(1, 2), Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(1, 3), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Str_Value(2, 0), Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(2, 1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(2, 2), Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(2, 3), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Str_Value(3, 0), Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(3, 1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(3, 2), Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(3, 3), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Str_Value(4, 0), Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(4, 1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(4, 2), Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(4, 3), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawString(Str_Value(5, 0), Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Str_Value(5, 1), Font_Normal, Brushes.Black, 490, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(5, 2), Font_Normal, Brushes.Black, 625, Sng_Top_Page, sf)
        e.Graphics.DrawString(Str_Value(5, 3), Font_Normal, Brushes.Black, 760, Sng_Top_Page, sf)

        ' 判定結果
        Sng_Top_Page = Sng_Top_Page + 20
        Using Pen_Line As New Pen(Color.Black, 2)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        Sng_Top_Page = Sng_Top_Page + 2
        Dim brush As System.Drawing.Brush
        ' Each result gets its own brush in the colour at the same index, so Str_Result and
        ' Color_Result each need at least three entries. Each SolidBrush is disposed right after
        ' use because it holds a GDI+ resource.
        brush = New SolidBrush(Color_Result(0))
        e.Graphics.DrawString(Str_Result(0), Font_Bold, brush, 490, Sng_Top_Page, sf)
        brush.Dispose()
        brush = New SolidBrush(Color_Result(1))
        e.Graphics.DrawString(Str_Result(1), Font_Bold, brush, 625, Sng_Top_Page, sf)
        brush.Dispose()
        brush = New SolidBrush(Color_Result(2))
        e.Graphics.DrawString(Str_Result(2), Font_Bold, brush, 760, Sng_Top_Page, sf)
        brush.Dispose()

        ' Swellグラフ

        Sng_Top_Page = Sng_Top_Page + 38
        ' タイトル
        e.Graphics.DrawString(Str_Title1, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 黒線(細)
        Using Pen_Line As New Pen(Color.Black, 2)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        Sng_Top_Page = Sng_Top_Page + 7
        ' グラフ 
        e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        ' DrawImage with only a position gives no target size. The next block starts
        ' PictureBox.Height + 20 below this top, so the control's height, not the bitmap's,
        ' decides how much space is kept.
        e.Graphics.DrawImage(Pic_PrintImg1.Image, Sng_Margin_Left, Sng_Top_Page)

        ' Dipグラフ

        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg1.Height + 20
        ' タイトル
        e.Graphics.DrawString(Str_Title2, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 黒線(細)
        Using Pen_Line As New Pen(Color.Black, 2)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        Sng_Top_Page = Sng_Top_Page + 7
        ' グラフ 
        e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        ' The second image follows the same pattern: 20 units for the title, 7 units past the
        ' rule, then the image.
        e.Graphics.DrawImage(Pic_PrintImg2.Image, Sng_Margin_Left, Sng_Top_Page)

        ' Interruptionグラフ

        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg2.Height + 20
        ' タイトル
        e.Graphics.DrawString(Str_Title3, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)

        Sng_Top_Page = Sng_Top_Page + 20
        ' 黒線(細)
        Using Pen_Line As New Pen(Color.Black, 2)
            e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        End Using

        Sng_Top_Page = Sng_Top_Page + 7
        ' グラフ 
        e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_PrintImg3.Image, Sng_Margin_Left, Sng_Top_Page)

        ' Leaves the cursor at the bottom of the third image. Relative to the value on entry, the
        ' first image top is 288 units down (18+25+2+19+35+20+2+4×20+20+2+38+20+7). Each of the
        ' next two images adds 47 plus the previous PictureBox height. For three 200-unit pictures
        ' the cursor ends 382 + 600 = 982 units below its entry value.
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg3.Height
        ' The StringFormat is created for each call and released here at the end.
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' 指定されたENDATファイルの読込み
    ''' </summary>
    ''' <param name="Arg_EnDatFile">ENDATファイルのパス</param>
    Private Sub GetEnDat(ByVal Arg_EnDatFile As String)
        ' Encoding.Default is the system ANSI code page, so plain values depend on the machine's
        ' code page. The three free-text fields are stored as Base64 of UTF-8 instead. If opening
        ' the file throws, the dictionaries below have not been cleared yet, so the previously
        ' loaded data stays.
        Dim oSR As New StreamReader(Arg_EnDatFile, System.Text.Encoding.Default)
        Dim Str As String
        Dim current_sec As String = String.Empty
        Dim Work() As String
        Dim Arr_Work() As String

        ' All twelve dictionaries are emptied first so data from a previous file never mixes with
        ' this one. A section missing from the file leaves its dictionary empty, and the display
        ' routines treat that as "no test".
        Dic_Prv_Info.Clear()
        Dic_Prv_Freq1.Clear()
        Dic_Prv_Freq2.Clear()
        Dic_Prv_Volt1.Clear()
        Dic_Prv_Volt2.Clear()
        Dic_Prv_Flicker1.Clear()
        Dic_Prv_Vunb1.Clear()
        Dic_Prv_Harm1.Clear()
        Dic_Prv_Harm2.Clear()
        Dic_Prv_Swell1.Clear()
        Dic_Prv_Dip1.Clear()
        Dic_Prv_Int1.Clear()

        ' Finally closes the reader even when parsing throws, for example on a repeated key in
        ' Dictionary.Add or invalid Base64. The exception still reaches the caller.
        Try
        '//データファイル読込み
        While oSR.Peek > -1
            ' Peek returns -1 only at end of stream, so each pass of the loop reads exactly one
            ' line.
            Str = oSR.ReadLine
            ' Blank lines and whitespace-only lines are skipped before splitting.
            If Str.Trim = "" Then
                Continue While
            End If

            ' Split cuts at every "=", so Work(1) holds only the text before a second "=". A line
            ' without "=" yields a single element.
            Work = Microsoft.VisualBasic.Split(Str, "=")
            ' A line starting with "[" is a section header. Every following key line goes into
            ' that section's dictionary until the next header.
            If Work(0).Substring(0, 1) = "[" Then
                current_sec = Work(0)
                Continue While
            End If

            ' Lines under a section not listed in this Select are read and dropped.
            Select Case current_sec
                Case CONST_STR_SEC_INFO
                    ' Site, operator and notes are the free-text fields, encoded as Base64 of
                    ' UTF-8.
                    If CONST_STR_SEC_SITE = Work(0) _
                    Or CONST_STR_SEC_OPERATOR = Work(0) _
                    Or CONST_STR_SEC_NOTES = Work(0) Then
                        Arr_Work = New String(0) {}
                        ' The text is taken from just past the key and its "=" rather than from
                        ' Work(1), because Base64 padding uses "=" and Split would cut it off. For
                        ' a four-character key, decoding starts at index 5. The result is stored
                        ' as a one-element array so readers use index 0 as for other entries.
                        Arr_Work(0) = _
                          System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(Str.Substring(Work(0).Length + 1)))
                        Dic_Prv_Info.Add(Work(0), Arr_Work)
                    Else
                        ' Other values are split on commas: "a,b,c" gives three elements, and a
                        ' value with no comma gives one. An empty value gives one empty string,
                        ' which DspInfoSection checks with IsNullOrEmpty.
                        Dic_Prv_Info.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))
                    End If

                Case CONST_STR_SEC_FREQ1
                    ' Each test dictionary maps a key to its comma-split values. A key repeated
                    ' within one section makes Add throw.
                    Dic_Prv_Freq1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_FREQ2
                    Dic_Prv_Freq2.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_VOLT1
                    Dic_Prv_Volt1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_VOLT2
                    Dic_Prv_Volt2.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_FLICKER1
                    Dic_Prv_Flicker1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_VUNB1
                    Dic_Prv_Vunb1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_HARM1
                    Dic_Prv_Harm1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_HARM2
                    Dic_Prv_Harm2.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_SWELL1
                    Dic_Prv_Swell1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_DIP1
                    Dic_Prv_Dip1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

                Case CONST_STR_SEC_INT1
                    Dic_Prv_Int1.Add(Work(0), Microsoft.VisualBasic.Split(Work(1), ","))

            End Select

        End While

        Finally
            oSR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' 指定されたENDAT一覧を表示
    ''' </summary>
    Private Sub DspEnDat()

        ' ■各情報毎にデータをコントロールにセット及びコントロールの表示設定
        ' 測定情報
        DspInfoSection()

        ' ページ内のインデックス用
        Dim Int_DspNo As Integer = 0
        ' 表示ページ用   0:1st Page 1:2nd Page
        Dim Int_DspPageNo As Integer = 0

        ' 周波数
        DspFreqSection(Int_DspNo, Int_DspPageNo)

        ' 電圧
        DspVoltSection(Int_DspNo, Int_DspPageNo)

        ' フリッカ
        DspFlickerSection(Int_DspNo, Int_DspPageNo)

        ' 不平衡
        DspVunbSection(Int_DspNo, Int_DspPageNo)

        ' 高調波
        DspHarmSection(Int_DspNo, Int_DspPageNo)

        ' 瞬時値電圧低下
        Usc_EN_Swell.Lbl_Ttl.Text = Str_TestName(5)
        ' The event items are made visible here because DspSectionTyp2 only ever hides an item,
        ' and does so when its section is empty.
        Usc_EN_Swell.Visible = True
        ' Int_DspNo and Int_DspPageNo pass ByRef through every section call in this fixed order.
        ' Items are therefore numbered and paged in display order, and an empty section uses
        ' neither a number nor a page. Reordering the calls renumbers the items and shifts every
        ' later "P." label.
        DspSectionTyp2(Usc_EN_Swell, Int_DspNo, Int_DspPageNo)

        ' 短時間電圧低下
        Usc_EN_Dip.Lbl_Ttl.Text = Str_TestName(6)
        ' Dip and Int take their value-column title from resources. Swell keeps whatever title its
        ' control already has.
        Usc_EN_Dip.Lbl_ValueTtl.Text = My.Resources.Str_Dsp_DipValTitle
        Usc_EN_Dip.Visible = True
        DspSectionTyp2(Usc_EN_Dip, Int_DspNo, Int_DspPageNo)

        ' 短時間停電
        Usc_EN_Int.Lbl_Ttl.Text = Str_TestName(7)
        Usc_EN_Int.Lbl_ValueTtl.Text = My.Resources.Str_Dsp_IntValTitle
        Usc_EN_Int.Visible = True
        DspSectionTyp2(Usc_EN_Int, Int_DspNo, Int_DspPageNo)

    End Sub

    ''' <summary>
    ''' 測定情報の表示処理
    ''' </summary>
    Private Sub DspInfoSection()
        Dim Arr_Work() As String
        Dim Str_Dsp_DataFileName As String

        ' The date and time shown are the current clock at display time, not a value from the
        ' file.
        Lbl_DateTime.Text = Now.ToShortDateString & " " & Now.ToString(CONST_STR_HHMMSS)

        '0_Site
        If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_SITE) Then
            Arr_Work = Dic_Prv_Info(CONST_STR_SEC_SITE)
            ' Site, operator and notes are optional. When a key is absent its label shows "-".
            Lbl_TestSiteValue.Text = Arr_Work(0)
        Else
            Lbl_TestSiteValue.Text = "-"
        End If

        '0_Operator
        If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_OPERATOR) Then
            Arr_Work = Dic_Prv_Info(CONST_STR_SEC_OPERATOR)
            Lbl_OperatorValue.Text = Arr_Work(0)
        Else
            Lbl_OperatorValue.Text = "-"
        End If

        '0_Notes
        If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_NOTES) Then
            Arr_Work = Dic_Prv_Info(CONST_STR_SEC_NOTES)
            Lbl_NotesValue.Text = Arr_Work(0)
        Else
            Lbl_NotesValue.Text = "-"
        End If

        '0_Instrument
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_TERGET)
        ' The instrument key is read without ContainsKey, so a file without it raises
        ' KeyNotFoundException. The same holds for every entry below that is read directly from
        ' Dic_Prv_Info.
        Lbl_InstrumentName.Text = Arr_Work(0)

        ' INTERVALの場合
        If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_PERIOD_INTERVAL) Then
            ' The data period comes from INTERVAL when present and otherwise from EVENT, so
            ' INTERVAL wins when both exist. CDate parses each string by the current culture, and
            ' the result is shown as a short date plus a CONST_STR_HHMMSS time.
            Arr_Work = Dic_Prv_Info(CONST_STR_SEC_PERIOD_INTERVAL)
            ' 0_From(=START)(2008/06/30 13:40:50形式)

            If String.IsNullOrEmpty(Arr_Work(0)) Then
                Lbl_DataKikan_From_YMD.Text = String.Empty
                Lbl_DataKikan_From_HMS.Text = String.Empty
            Else
                Lbl_DataKikan_From_YMD.Text = CDate(Arr_Work(0)).ToShortDateString()
                Lbl_DataKikan_From_HMS.Text = CDate(Arr_Work(0)).ToString(CONST_STR_HHMMSS)
            End If

            ' 1_To(=END)(2008/06/30 13:40:50形式)

            If Arr_Work.Length < 2 OrElse String.IsNullOrEmpty(Arr_Work(1)) Then
                ' The Length < 2 test covers a value with no comma, and OrElse ensures Arr_Work(1)
                ' is never read in that case. The end labels are then left empty.
                Lbl_DataKikan_To_YMD.Text = String.Empty
                Lbl_DataKikan_To_HMS.Text = String.Empty
            Else
                Lbl_DataKikan_To_YMD.Text = CDate(Arr_Work(1)).ToShortDateString()
                Lbl_DataKikan_To_HMS.Text = CDate(Arr_Work(1)).ToString(CONST_STR_HHMMSS)
            End If
            ' EVENT(EVENTのない機種もあり)
        ElseIf Dic_Prv_Info.ContainsKey(CONST_STR_SEC_PERIOD_EVENT) Then
            Arr_Work = Dic_Prv_Info(CONST_STR_SEC_PERIOD_EVENT)
            ' 0_From(=START)(2008/06/30 13:40:50形式)

            If String.IsNullOrEmpty(Arr_Work(0)) Then
                Lbl_DataKikan_From_YMD.Text = String.Empty
                Lbl_DataKikan_From_HMS.Text = String.Empty
            Else
                Lbl_DataKikan_From_YMD.Text = CDate(Arr_Work(0)).ToShortDateString()
                Lbl_DataKikan_From_HMS.Text = CDate(Arr_Work(0)).ToString(CONST_STR_HHMMSS)
            End If

            ' 1_To(=END)(2008/06/30 13:40:50形式)

            If Arr_Work.Length < 2 OrElse String.IsNullOrEmpty(Arr_Work(1)) Then
                Lbl_DataKikan_To_YMD.Text = String.Empty
                Lbl_DataKikan_To_HMS.Text = String.Empty
            Else
                Lbl_DataKikan_To_YMD.Text = CDate(Arr_Work(1)).ToShortDateString()
                Lbl_DataKikan_To_HMS.Text = CDate(Arr_Work(1)).ToString(CONST_STR_HHMMSS)
            End If

        End If

        'Period1(Withevent)
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_WITHEVENT)
        ' The separate event row is filled only when both EVENT and INTERVAL exist. With EVENT
        ' alone, its range has already filled the data-period labels above.
        If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_PERIOD_EVENT) Then
            If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_PERIOD_INTERVAL) Then
                Arr_Work = Dic_Prv_Info(CONST_STR_SEC_PERIOD_EVENT)
                ' 0_From(=START)(2008/06/30 13:40:50形式)
                If String.IsNullOrEmpty(Arr_Work(0)) Then
                    Lbl_Event_From_YMD.Text = String.Empty
                    Lbl_Event_From_HMS.Text = String.Empty
                Else
                    Lbl_Event_From_YMD.Text = CDate(Arr_Work(0)).ToShortDateString()
                    Lbl_Event_From_HMS.Text = CDate(Arr_Work(0)).ToString(CONST_STR_HHMMSS)
                End If

                ' 1_To(=END)(2008/06/30 13:40:50形式)
                If Arr_Work.Length < 2 OrElse String.IsNullOrEmpty(Arr_Work(1)) Then
                    Lbl_Event_To_YMD.Text = String.Empty
                    Lbl_Event_To_HMS.Text = String.Empty
                Else
                    Lbl_Event_To_YMD.Text = CDate(Arr_Work(1)).ToShortDateString()
                    Lbl_Event_To_HMS.Text = CDate(Arr_Work(1)).ToString(CONST_STR_HHMMSS)
                End If
            Else
                ' The whole event row is hidden, including its parentheses and hyphen labels. Each
                ' label's text is also cleared.
                Lbl_Event_From_YMD.Text = String.Empty
                Lbl_Event_From_HMS.Text = String.Empty
                Lbl_Event_To_YMD.Text = String.Empty
                Lbl_Event_To_HMS.Text = String.Empty
                Lbl_Event.Text = String.Empty
                Lbl_ParenS1.Text = String.Empty
                Lbl_ParenE1.Text = String.Empty
                Lbl_Hyphen2.Text = String.Empty

                Lbl_Event_From_YMD.Visible = False
                Lbl_Event_From_HMS.Visible = False
                Lbl_Event_To_YMD.Visible = False
                Lbl_Event_To_HMS.Visible = False
                Lbl_Event.Visible = False
                Lbl_ParenS1.Visible = False
                Lbl_ParenE1.Visible = False
                Lbl_Hyphen2.Visible = False
            End If
        Else
            ' With no EVENT entry the event row is hidden in the same way.
            Lbl_Event_From_YMD.Text = String.Empty
            Lbl_Event_From_HMS.Text = String.Empty
            Lbl_Event_To_YMD.Text = String.Empty
            Lbl_Event_To_HMS.Text = String.Empty
            Lbl_Event.Text = String.Empty
            Lbl_ParenS1.Text = String.Empty
            Lbl_ParenE1.Text = String.Empty
            Lbl_Hyphen2.Text = String.Empty

            Lbl_Event_From_YMD.Visible = False
            Lbl_Event_From_HMS.Visible = False
            Lbl_Event_To_YMD.Visible = False
            Lbl_Event_To_HMS.Visible = False
            Lbl_Event.Visible = False
            Lbl_ParenS1.Visible = False
            Lbl_ParenE1.Visible = False
            Lbl_Hyphen2.Visible = False
        End If

        '0_DataFileName
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_INP)
        ' The displayed file name joins the first values of INP, INH and EVT with "/". First
        ' values a, b and c give "a/b/c".
        Str_Dsp_DataFileName = Arr_Work(0)
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_INH)
        Str_Dsp_DataFileName = Str_Dsp_DataFileName & "/" & Arr_Work(0)
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_EVT)
        Str_Dsp_DataFileName = Str_Dsp_DataFileName & "/" & Arr_Work(0)
        Lbl_DataFileName.Text = Str_Dsp_DataFileName

        'Wiring
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_WIRING)
        Lbl_ConnectingType.Text = Arr_Work(0)
        '0_OfficialFrequency
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_FREQ)
        Lbl_OfficialFrequencyValue.Text = Arr_Work(0)
        '0_OfficialVoltage
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_VOLT)
        Lbl_OfficialVoltageValue.Text = Arr_Work(0)
        '0_THD
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_THD)
        Lbl_THDValue.Text = Arr_Work(0)

        '0_Hysteresis
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_HIS)
        Lbl_HysteresisRate.Text = Arr_Work(0)
        '0_Swell
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_SWELL)
        Lbl_SwellRate.Text = Arr_Work(0)
        ' Swell, Dip and Interruption each need at least two elements. The second is passed
        ' through Utl_LocalizeDecSepa and shown in parentheses.
        Lbl_SwellValue.Text = "(" & Utl_LocalizeDecSepa(Arr_Work(1)) & ")"
        '0_Dip
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_DIP)
        Lbl_DipRate.Text = Arr_Work(0)
        Lbl_DipValue.Text = "(" & Utl_LocalizeDecSepa(Arr_Work(1)) & ")"
        '0_Interruption
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_INT)
        Lbl_InterruptionRate.Text = Arr_Work(0)
        Lbl_InterruptionValue.Text = "(" & Utl_LocalizeDecSepa(Arr_Work(1)) & ")"

        '0_Judge1 or 4
        Arr_Work = Dic_Prv_Info(CONST_STR_SEC_EN)

        ' Only a trimmed value of "0" shows Lbn_En; any other value hides it.
        If Arr_Work(0).Trim = "0" Then
            Lbn_En.Visible = True
        Else
            Lbn_En.Visible = False
        End If

        If Lbl_Judgment Is Nothing Then            '中身がクリアされている?
            ' Lbl_Judgment is created on first need, added to Pnl_Info and reused by later calls.
            ' Its font is a bold copy of Lbl_Title's font.
            Lbl_Judgment = New Label()
            Lbl_Judgment.Font = New Font(Lbl_Title.Font, FontStyle.Bold)
            Pnl_Info.Controls.Add(Lbl_Judgment)
            Lbl_Judgment.AutoSize = True
        End If

        With Lbl_Judgment
            ' The label is placed at the right end of Lbl_Title on every call, so it follows the
            ' title if the title's width has changed.
            .Location = New Point( _
                            Lbl_Title.Location.X + Lbl_Title.Width _
                            , Lbl_Title.Location.Y)

            If Dic_Prv_Info.ContainsKey(CONST_STR_SEC_JUDGMENT) Then
                Arr_Work = Dic_Prv_Info(CONST_STR_SEC_JUDGMENT)
            Else
                Arr_Work = Nothing
            End If

            ' A judgment is shown only when the entry has exactly one element. A missing key or
            ' several values give empty text and leave ForeColor unchanged.
            If Arr_Work Is Nothing OrElse Arr_Work.Length <> 1 Then                 '結果が空の場合
                .Text = ""
            Else
                ' Only an exact match with Str_Res_OK shows the green OK text. Any other single
                ' value shows red NG.
                If Str_Res_OK = Arr_Work(0) Then
                    .ForeColor = Color.Green
                    .Text = "-" & My.Resources.Str_OK & "-"
                Else
                    .ForeColor = Color.Red
                    .Text = "-" & My.Resources.Str_NG & "-"
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' 周波数セッションの表示処理
    ''' </summary>
    ''' <param name="Int_DspNo">ページ内のインデックス</param>
    ''' <param name="Int_DspPageNo">表示ページ</param>
    Private Sub DspFreqSection(ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        Usc_EN_Freq.Lbl_Ttl.Text = Str_TestName(0)

        ' Heights are set from the stored Int_Prv_* values on every call, so sizing starts from
        ' the same baseline whatever an earlier display changed.
        Usc_EN_Freq.Height = Int_Prv_Pnl_Height     'パネル高
        Usc_EN_Freq.Flp_Flp.Height = Int_Prv_Flp_Height     'フローパネル(不明なのに必要？、高さは子コントロール依存)
        Usc_EN_Freq.Pnl_Pnl1.Height = Int_Prv_Pnl1_Height   'パネル１高
        Usc_EN_Freq.Pnl_Pnl2.Height = Int_Prv_Pnl2_Height   'パネル２高
        Usc_EN_Freq.Chr_Chr1.Height = Int_Prv_Chr1_Height   'チャート１高
        Usc_EN_Freq.Chr_Chr2.Height = Int_Prv_Chr2_Height   'チャート2高

        ' The flow panel and panel 2 are made visible first. DspSectionTyp1 then sets each panel's
        ' visibility from whether its test has data.
        Usc_EN_Freq.Visible = True
        Usc_EN_Freq.Flp_Flp.Visible = True
        Usc_EN_Freq.Pnl_Pnl2.Visible = True


        DspSectionTyp1(Usc_EN_Freq, Int_DspNo, Int_DspPageNo)

        ' Chart widths are taken from the flow panel's width after DspSectionTyp1 has laid it out,
        ' minus Int_Prv_FC_Interval.
        Usc_EN_Freq.Chr_Chr1.Width = Usc_EN_Freq.Flp_Flp.Width - Int_Prv_FC_Interval
        Usc_EN_Freq.Chr_Chr2.Width = Usc_EN_Freq.Flp_Flp.Width - Int_Prv_FC_Interval

    End Sub
    ''' <summary>
    ''' 電圧セッションの表示処理
    ''' </summary>
    ''' <param name="Int_DspNo">ページ内のインデックス</param>
    ''' <param name="Int_DspPageNo">表示ページ</param>
    Private Sub DspVoltSection(ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        Usc_EN_Volt.Lbl_Ttl.Text = Str_TestName(1)
        ' Voltage has both a test 1 and a test 2 dictionary, chosen inside DspSectionTyp1.
        DspSectionTyp1(Usc_EN_Volt, Int_DspNo, Int_DspPageNo)
    End Sub

    ''' <summary>
    ''' フリッカセッションの表示処理
    ''' </summary>
    ''' <param name="Int_DspNo">ページ内のインデックス</param>
    ''' <param name="Int_DspPageNo">表示ページ</param>
    Private Sub DspFlickerSection(ByRef Int_DspNo As Integer, _
                                  ByRef Int_DspPageNo As Integer)
        Usc_EN_Flicker.Lbl_Ttl.Text = Str_TestName(2)
        ' Flicker has only a test 1 dictionary. DspSectionTyp1 substitutes an empty test 2, so
        ' panel 2 is hidden.
        DspSectionTyp1(Usc_EN_Flicker, Int_DspNo, Int_DspPageNo)
    End Sub

    ''' <summary>
    ''' 不平衡セッションの表示処理
    ''' </summary>
    ''' <param name="Int_DspNo">ページ内のインデックス</param>
    ''' <param name="Int_DspPageNo">表示ページ</param>
    Private Sub DspVunbSection(ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        Usc_EN_Vunb.Lbl_Ttl.Text = Str_TestName(3)
        ' Voltage unbalance likewise has only test 1.
        DspSectionTyp1(Usc_EN_Vunb, Int_DspNo, Int_DspPageNo)
    End Sub

    ''' <summary>
    ''' 高調波セッションの表示処理
    ''' </summary>
    ''' <param name="Int_DspNo">ページ内のインデックス</param>
    ''' <param name="Int_DspPageNo">表示ページ</param>
    Private Sub DspHarmSection(ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        Usc_EN_Harm.Lbl_Ttl.Text = Str_TestName(4)
        ' Harmonics are also what DspSectionTyp1 falls back to in its final Else branch.
        DspSectionTyp1(Usc_EN_Harm, Int_DspNo, Int_DspPageNo)
    End Sub

    ''' <summary>
    ''' 区間試験項目(試験1・試験2)の表示処理
    ''' </summary>
    ''' <param name="Usc_Name">表示先の項目</param>
    ''' <param name="Int_DspNo">項目番号(表示した項目ごとに1進む)</param>
    ''' <param name="Int_DspPageNo">詳細ページ数の累計(項目の頁は累計+2、1頁目は一覧)</param>
    Private Sub DspSectionTyp1(ByVal Usc_Name As Usc_EN_Interval, _
                               ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        Dim Dic_Test1 As Dictionary(Of String, String()) = Nothing
        Dim Dic_Test2 As Dictionary(Of String, String()) = Nothing
        Dim Int_PageCnt1 As Integer = 0
        Dim Int_PageCnt2 As Integer = 0

        ' The item decides which EN data sections it shows; tests 1 and 2 share one item.
        If Usc_Name Is Usc_EN_Freq Then
            ' The Is comparisons select the dictionaries and page counts by control identity. Any
            ' control not matched here is handled as harmonics.
            Dic_Test1 = Dic_Prv_Freq1
            Dic_Test2 = Dic_Prv_Freq2
            ' Ary_TestPageCnt gives the number of detail pages each test takes, which advances the
            ' running page total.
            Int_PageCnt1 = Ary_TestPageCnt(Enm_PrintTest.Tab_Freq_Test1)
            Int_PageCnt2 = Ary_TestPageCnt(Enm_PrintTest.Tab_Freq_Test2)
        ElseIf Usc_Name Is Usc_EN_Volt Then
            Dic_Test1 = Dic_Prv_Volt1
            Dic_Test2 = Dic_Prv_Volt2
            Int_PageCnt1 = Ary_TestPageCnt(Enm_PrintTest.Tab_Volt_Test1)
            Int_PageCnt2 = Ary_TestPageCnt(Enm_PrintTest.Tab_Volt_Test2)
        ElseIf Usc_Name Is Usc_EN_Flicker Then
            Dic_Test1 = Dic_Prv_Flicker1
            Int_PageCnt1 = Ary_TestPageCnt(Enm_PrintTest.Tab_Flick_Test)
        ElseIf Usc_Name Is Usc_EN_Vunb Then
            Dic_Test1 = Dic_Prv_Vunb1
            Int_PageCnt1 = Ary_TestPageCnt(Enm_PrintTest.Tab_Vunb_Test)
        Else
            Dic_Test1 = Dic_Prv_Harm1
            Dic_Test2 = Dic_Prv_Harm2
            Int_PageCnt1 = Ary_TestPageCnt(Enm_PrintTest.Tab_Harm_Test1)
            Int_PageCnt2 = Ary_TestPageCnt(Enm_PrintTest.Tab_Harm_Test2)
        End If

        ' Flicker and unbalance leave Dic_Test2 as Nothing. An empty dictionary lets the Count
        ' checks below handle every item the same way.
        If Dic_Test2 Is Nothing Then Dic_Test2 = New Dictionary(Of String, String())

        ' 試験なし
        If Dic_Test1.Count = 0 AndAlso Dic_Test2.Count = 0 Then
            ' A hidden item takes no number and does not move the page total.
            Usc_Name.Visible = False
            Exit Sub
        End If

        Usc_Name.Visible = True
        ' Only shown items are numbered, so numbers stay consecutive when sections are skipped.
        Int_DspNo = Int_DspNo + 1
        Usc_Name.Lbl_No.Text = Int_DspNo.ToString & "."

        ' 試験1
        Usc_Name.Pnl_Pnl1.Visible = (Dic_Test1.Count > 0)
        ' Test 1's label uses the current page total, and the total then grows by test 1's page
        ' count. Entering with 0 and a 2-page test 1, test 1 shows "P.2" and test 2 shows "P.4".
        ' With a 1-page test 2, the next item starts at "P.5". When test 1 is empty, test 2 takes
        ' its page slot.
        If Dic_Test1.Count > 0 Then
            Usc_Name.Judgment1 = DspSectionTyp1_Test(Dic_Test1, Usc_Name.Lbl_Value1, Usc_Name.Lbl_Page1, Usc_Name.Chr_Chr1, Usc_Name.Pic_Pic1, Int_DspPageNo)
            Int_DspPageNo = Int_DspPageNo + Int_PageCnt1
        End If

        ' 試験2
        Usc_Name.Pnl_Pnl2.Visible = (Dic_Test2.Count > 0)
        If Dic_Test2.Count > 0 Then
            Usc_Name.Judgment2 = DspSectionTyp1_Test(Dic_Test2, Usc_Name.Lbl_Value2, Usc_Name.Lbl_Page2, Usc_Name.Chr_Chr2, Usc_Name.Pic_Pic2, Int_DspPageNo)
            Int_DspPageNo = Int_DspPageNo + Int_PageCnt2
        End If

    End Sub

    ''' <summary>
    ''' 区間試験1件の表示(値・頁・グラフ)
    ''' </summary>
    ''' <returns>判定(Usc_EN_Interval.Judgment_Pass/Fail/none)</returns>
    Private Function DspSectionTyp1_Test(ByVal Dic_Test As Dictionary(Of String, String()), _
                                         ByVal Lbl_Value As Label, _
                                         ByVal Lbl_Page As Label, _
                                         ByVal Chr_Chart As System.Windows.Forms.DataVisualization.Charting.Chart, _
                                         ByVal Pic_Img As PictureBox, _
                                         ByVal Int_DspPageNo As Integer) As Integer
        ' The array starts empty, so a missing VALUE key gives zero points. The arrays are then
        ' ReDim'd to length 0 (upper bound -1), the loop is skipped and the value label ends up
        ' empty.
        Dim Arr_Work() As String = New String() {}
        Dim Wrk_ChrInf As Sct_ChrInf
        Dim Str_Value As String = ""

        ' 範囲内の割合(相ごと、%)
        If Dic_Test.ContainsKey(CONST_STR_SEC_VALUE) Then
            Arr_Work = Dic_Test(CONST_STR_SEC_VALUE)
        End If
        Wrk_ChrInf.Obj_Chart = Chr_Chart
        Wrk_ChrInf.Str_ChartAreas = Chr_Chart.ChartAreas(0).Name
        Wrk_ChrInf.Str_Series = Chr_Chart.Series(0).Name
        Wrk_ChrInf.Int_PointCnt = Arr_Work.Length
        Wrk_ChrInf.Bol_YttlON = True
        ReDim Wrk_ChrInf.Dbl_Points(Arr_Work.Length - 1)
        ReDim Wrk_ChrInf.Str_Xttls(Arr_Work.Length - 1)
        For Idx As Integer = 0 To Arr_Work.Length - 1
            ' A lone value gets an empty x title, and Trim removes the leading space, so the label
            ' reads like "98.5 %". Several values give "V1 98.5 % / V2 97 %", with numbers as
            ' Utl_LocalizeDecSepa renders them.
            If Arr_Work.Length = 1 Then
                Wrk_ChrInf.Str_Xttls(Idx) = ""
            Else
                Wrk_ChrInf.Str_Xttls(Idx) = "V" & (Idx + 1).ToString
            End If
            ' A value that does not parse is plotted as 0, but the label still shows its raw text.
            If Not Utl_TryParseDouble(Arr_Work(Idx), Wrk_ChrInf.Dbl_Points(Idx)) Then
                Wrk_ChrInf.Dbl_Points(Idx) = 0
            End If
            If Str_Value <> "" Then Str_Value = Str_Value & " / "
            Str_Value = Str_Value & (Wrk_ChrInf.Str_Xttls(Idx) & " " & Utl_LocalizeDecSepa(Arr_Work(Idx)) & " %").Trim
        Next
        Lbl_Value.Text = Str_Value

        ' 要求値(%)
        Wrk_ChrInf.Dbl_Request = 0
        ' The request line stays at 0 when the key is absent. Only the first element is used.
        If Dic_Test.ContainsKey(CONST_STR_SEC_REQUEST) Then
            Utl_TryParseDouble(Dic_Test(CONST_STR_SEC_REQUEST)(0), Wrk_ChrInf.Dbl_Request)
        End If
        ' DspChart must run before the snapshot below, or the bitmap would show the chart's
        ' previous contents.
        DspChart(Wrk_ChrInf)

        ' 印刷用イメージ
        Dim Bmp_Chart As New Bitmap(Chr_Chart.Width, Chr_Chart.Height)
        ' The bitmap is the chart's own size and replaces the PictureBox image, so the picture
        ' holds the chart as just drawn.
        Chr_Chart.DrawToBitmap(Bmp_Chart, New Rectangle(0, 0, Chr_Chart.Width, Chr_Chart.Height))
        Pic_Img.Image = Bmp_Chart

        ' 詳細の頁(1頁目は一覧)
        Lbl_Page.Text = "P." & (Int_DspPageNo + 2).ToString

        ' The page is the running total + 2 because page 1 is the summary list, so the first
        ' detail page is P.2. The judgment is returned for the caller to store on the item.
        Return DspJudgment(Dic_Test)
    End Function

    ''' <summary>
    ''' 判定(RESULTキー)をUsc_EN_*の判定値へ
    ''' </summary>
    Private Function DspJudgment(ByVal Dic_Test As Dictionary(Of String, String())) As Integer
        ' Without a RESULT entry the item has no judgment rather than a failure.
        If Not Dic_Test.ContainsKey(Str_Key_Result) Then
            Return Usc_EN_Interval.Judgment_none
        End If
        ' Only the first element is compared, and it must equal Str_Res_OK exactly. Anything else
        ' counts as Fail.
        If Dic_Test(Str_Key_Result)(0) = Str_Res_OK Then
            Return Usc_EN_Interval.Judgment_Pass
        End If
        Return Usc_EN_Interval.Judgment_Fail
    End Function

    ''' <summary>
    ''' 範囲内の割合の棒グラフ(要求値の線つき)
    ''' </summary>
    Private Sub DspChart(ByVal Arg_ChrInf As Sct_ChrInf)
        ' A new StripLine is built on each call and replaces the one removed below.
        Dim Stl_Request As New System.Windows.Forms.DataVisualization.Charting.StripLine

        With Arg_ChrInf.Obj_Chart
            ' The series is cleared before refilling, so calling again for the same chart does not
            ' pile up points.
            .Legends(0).Enabled = False
            .Series(Arg_ChrInf.Str_Series).Points.Clear()
            .Series(Arg_ChrInf.Str_Series).ChartType = DataVisualization.Charting.SeriesChartType.Column
            ' The colour comes from a hex string given a "0x" prefix and passed to
            ' ColorTranslator.FromHtml.
            .Series(Arg_ChrInf.Str_Series).Color = ColorTranslator.FromHtml("0x" & Str_Color_Freq1)
            For Idx As Integer = 0 To Arg_ChrInf.Int_PointCnt - 1
                ' Points take x values 1..n, and each point's axis label is its V title (or blank
                ' for a lone value).
                .Series(Arg_ChrInf.Str_Series).Points.AddXY(Idx + 1, Arg_ChrInf.Dbl_Points(Idx))
                .Series(Arg_ChrInf.Str_Series).Points(Idx).AxisLabel = Arg_ChrInf.Str_Xttls(Idx)
            Next
            With .ChartAreas(Arg_ChrInf.Str_ChartAreas)
                ' The Y axis is fixed at 0 to 100 because the plotted values are percentages.
                .AxisY.Minimum = 0
                .AxisY.Maximum = 100
                .AxisY.LabelStyle.Enabled = Arg_ChrInf.Bol_YttlON
                .AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                .AxisX.MajorGrid.Enabled = False
                ' Only the first strip line is removed before one is added, so a chart that only
                ' ever gets lines from here keeps exactly one request line across calls.
                If .AxisY.StripLines.Count > 0 Then
                    .AxisY.StripLines.RemoveAt(0)
                End If
                ' 要求値の線
                Stl_Request.Interval = 0
                ' With Interval 0 the strip is drawn once, at IntervalOffset. A request of 95
                ' gives a single red band 0.3 units wide at 95 on the 0 to 100 axis.
                Stl_Request.IntervalOffset = Arg_ChrInf.Dbl_Request
                Stl_Request.StripWidth = 0.3
                Stl_Request.BackColor = Color.Red
                Stl_Request.BorderColor = Color.Red
                .AxisY.StripLines.Add(Stl_Request)
            End With
        End With
    End Sub

    ''' <summary>
    ''' 事象試験項目(瞬時電圧上昇・低下・停電)の表示処理
    ''' </summary>
    ''' <param name="Usc_Name">表示先の項目</param>
    ''' <param name="Int_DspNo">項目番号(表示した項目ごとに1進む)</param>
    ''' <param name="Int_DspPageNo">詳細ページ数の累計(項目の頁は累計+2、1頁目は一覧)</param>
    Private Sub DspSectionTyp2(ByVal Usc_Name As Usc_EN_Event, _
                               ByRef Int_DspNo As Integer, _
                               ByRef Int_DspPageNo As Integer)
        ' Swell is the default. Dip and Int override it below, and any other control keeps the
        ' Swell data.
        Dim Dic_Test As Dictionary(Of String, String()) = Dic_Prv_Swell1
        Dim Int_PageCnt As Integer = Ary_TestPageCnt(Enm_PrintTest.Tab_Swell_Test)
        ' These parallel label arrays are indexed by phase 0 to 2, matching the loop below.
        Dim Lbl_DataTtl() As Label = {Usc_Name.Lbl_DataTtl1, Usc_Name.Lbl_DataTtl2, Usc_Name.Lbl_DataTtl3}
        Dim Lbl_Count() As Label = {Usc_Name.Lbl_Count1, Usc_Name.Lbl_Count2, Usc_Name.Lbl_Count3}
        Dim Lbl_Value() As Label = {Usc_Name.Lbl_Value1, Usc_Name.Lbl_Value2, Usc_Name.Lbl_Value3}
        Dim Lbl_ValueUnit() As Label = {Usc_Name.Lbl_ValueUnit1, Usc_Name.Lbl_ValueUnit2, Usc_Name.Lbl_ValueUnit3}
        Dim Lbl_Kikan() As Label = {Usc_Name.Lbl_Kikan1, Usc_Name.Lbl_Kikan2, Usc_Name.Lbl_Kikan3}
        Dim Lbl_KikanUnit() As Label = {Usc_Name.Lbl_KikanUnit1, Usc_Name.Lbl_KikanUnit2, Usc_Name.Lbl_KikanUnit3}

        If Usc_Name Is Usc_EN_Dip Then
            Dic_Test = Dic_Prv_Dip1
            Int_PageCnt = Ary_TestPageCnt(Enm_PrintTest.Tab_Dip_Test)
        ElseIf Usc_Name Is Usc_EN_Int Then
            Dic_Test = Dic_Prv_Int1
            Int_PageCnt = Ary_TestPageCnt(Enm_PrintTest.Tab_Int_Test)
        End If

        ' 試験なし
        If Dic_Test.Count = 0 Then
            ' An empty section hides the item and leaves the number and page counters unchanged.
            Usc_Name.Visible = False
            Exit Sub
        End If

        ' Numbering is shared with the interval items through the same ByRef counter, so event
        ' items continue that sequence.
        Int_DspNo = Int_DspNo + 1
        Usc_Name.Lbl_No.Text = Int_DspNo.ToString & "."

        ' 相ごとの件数・最大(最小)値(%)・最長継続時間(s)
        For Idx As Integer = 0 To 2
            ' Three phases are always labelled V1 to V3, whatever the file holds. A missing phase
            ' value shows "-".
            Lbl_DataTtl(Idx).Text = "V" & (Idx + 1).ToString
            Lbl_Count(Idx).Text = DspSectionTyp2_Value(Dic_Test, CONST_STR_SEC_COUNT, Idx)
            Lbl_Value(Idx).Text = DspSectionTyp2_Value(Dic_Test, CONST_STR_SEC_VALUE, Idx)
            Lbl_ValueUnit(Idx).Text = "%"
            Lbl_Kikan(Idx).Text = DspSectionTyp2_Value(Dic_Test, CONST_STR_SEC_TIME, Idx)
            Lbl_KikanUnit(Idx).Text = My.Resources.Str_Sec.Trim
        Next

        ' The page label uses the same scheme as DspSectionTyp1: the running total + 2, then the
        ' total grows by this test's page count.
        Usc_Name.Lbl_Page.Text = "P." & (Int_DspPageNo + 2).ToString
        Int_DspPageNo = Int_DspPageNo + Int_PageCnt

        ' The judgment is read from the same RESULT key as interval tests, through DspJudgment.
        Usc_Name.Judgment = DspJudgment(Dic_Test)

    End Sub

    ''' <summary>
    ''' 事象試験の相の値(ないときは"-")
    ''' </summary>
    Private Function DspSectionTyp2_Value(ByVal Dic_Test As Dictionary(Of String, String()), ByVal Str_Key As String, ByVal Idx As Integer) As String
        ' The key must exist and its list must reach the requested phase. For a COUNT value of
        ' "3,0", Idx 2 returns "-".
        If Dic_Test.ContainsKey(Str_Key) AndAlso Dic_Test(Str_Key).Length > Idx Then
            Return Utl_LocalizeDecSepa(Dic_Test(Str_Key)(Idx))
        End If
        Return "-"
    End Function
#End Region
End Class
