' Draws the whole printed report onto one page when the print document asks for a page. The header
' and footer each come from three text boxes with an image slot, and the measurement period is
' printed as three lines. Below that comes a stack of bordered tables, and each table appears only
' when its check box on the form is ticked. Every value cell prints a form field whose name starts
' with Prv_, and Fnc_CalcReport runs first when Prv_ReportInit is set. One running Y coordinate,
' pOrgPosY, is threaded through all the tables, so the order of the blocks fixes their vertical
' order on the page. Columns are a fixed 110 units wide, and the status text and progress bar are
' updated while drawing and reset at the end.
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.C1Pdf
Imports CyteVik.Mod_MCALKEWC
Imports FenvilorCmn.Mod_Commonfnc
Imports FenvilorCmn.Mod_CommonBase

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form
     
#Region "印刷処理　＞　実帳票印刷処理 "
    ''' <summary>
    ''' 印刷処理 実帳票印刷処理
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="PrintPageEventArgs" /> instance containing the event data.</param>
    ''' <remarks></remarks>
    Private Sub PrDoc_Report_PrintPage(ByVal sender As System.Object, ByVal e As _
          System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_Report.PrintPage

        '************************************************************
        ' ・印刷データの作成は印刷する都度行う
        ' (印刷スレッドでのUI更新を考慮しなくてよい様にするため)
        '************************************************************

        Dim defFont As New Font(My.Resources.PrtFontType, My.Resources.PrtFontSize)
        ' The 12-point font is used for the three header slots and the three footer slots only.
        ' Table cells use defFont, and the oil and CO2 column titles use pPrFont.
        Dim defFont_ChanneltItle As New Font(My.Resources.PrtFontType, 12)
        Dim pPrFont As Font

        ''トータル行数
        Dim pLineCnt As Integer = 0

        Dim pOrgPosX As Single      ' Printing position by X coordinate
        Dim pOrgPosY As Single      ' Printing position by Y coordinate

        Dim pPageRight As Single    ' Printing position by X coordinate (max)
        Dim pPageBottom As Single   ' Printing position by Y coordinate (max)

        Dim pSizeX As Single        ' Whole writing area size by X coordinate
        Dim pSizeY As Single        ' Whole writing area size by Y coordinate

        Dim p0PosX As Single        ' Top left position by X coordinate
        Dim p0PosY As Single        ' Top left position by Y coordinate
        ' strFormat is the shared alignment for captions and free text, and it is reassigned many
        ' times below. Each block relies on whatever alignment the previous block left, so moving
        ' a block means checking which alignment it inherits.
        Dim strFormat As StringFormat
        ' Once set, CmF stays right-aligned and vertically centred for every numeric value cell,
        ' so the figures in a column line up on their right edge whatever their length.
        Dim CmF As StringFormat

        '帳票タイトルの位置とサイズ設定
        Dim pHeadHeight As Single = 34
        ' This gap is added below the 34-unit header band before the first period line. With a top
        ' margin of 100 the start-date line therefore sits at 140.
        Dim pLineSpace As Single = 6

        Dim pItemSizeX As Single
        ' This is the height of one table row. Every row advance and every spanned cell height is
        ' a multiple of it, for example seven rows give 108.5 and three rows give 46.5.
        Dim pItemSizeY As Single = 15.5
        ' The column width is fixed and does not depend on the paper size. Column k starts at
        ' pOrgPosX + 110 * k, so the widest tables (six columns, k = 0 to 5) need 660 units of
        ' margin width, and five-column tables need 550.
        Dim pItemSizeWideX As Single = 110

        ' This gap is added before each section title on top of the row height. A new section's
        ' title row therefore starts 25.5 units below the top of the previous section's last row.
        Dim pSpaceY As Single = 10


        ' This font takes its size from its own resource and is passed only to the oil and CO2
        ' column titles. Changing that resource affects nothing else on the page.
        pPrFont = New Font(My.Resources.PrtFontType, My.Resources.PntOilFontSize)

        Dim pStrPowerUnit As String
        Dim strEleUnitSel As String
        ' This flag is reused for each of the four channel-heading tests in the channel parameter
        ' block. Each test overwrites it before it is read.
        Dim YesNo As Boolean

        '電力単位選択コンボの値を格納
        strEleUnitSel = mod_MCALKEWC.SelectedComboKey(Cmb_EleUnit)
        ' The combo's key decides whether a prefix is used at all, but the combo's displayed text
        ' is what actually gets printed in front of every unit heading.
        pStrPowerUnit = Cmb_EleUnit.Text


        ' A key of "-" blanks the prefix so the headings read plain Wh, VARh, W, VA and so on. Any
        ' other key keeps the displayed text as a prefix, so a combo text of k would print kWh and
        ' kVAR.
        If strEleUnitSel = "-" Then
            pStrPowerUnit = ""
        End If

        '用紙サイズの取得
        pOrgPosX = e.MarginBounds.Left
        ' Every position on the page is taken from MarginBounds, which in the default page unit is
        ' given in hundredths of an inch. Nothing is placed relative to the paper edge, so
        ' changing the page margins moves the whole report.
        pOrgPosY = e.MarginBounds.Top
        pPageRight = e.MarginBounds.Right
        pPageBottom = e.MarginBounds.Bottom

        '印刷範囲全体のサイズを設定
        pSizeX = pPageRight - pOrgPosX
        pSizeY = pPageBottom - pOrgPosY

        '文字列用のオブジェクトを生成
        strFormat = New StringFormat()
        CmF = New StringFormat()

        '描画クラスの生成
        Dim g As Graphics = e.Graphics


        'A4ヨコの場合
        pItemSizeX = pSizeX


        '印刷ページオブジェクト上のＸ座標
        pItemSizeX = Int(pSizeX * 0.4)
        ' The header and footer bands are split 30/40/30 across the margin width, and Int
        ' truncates each share. For A4 landscape with one-inch margins the width is 1069, which
        ' gives side slots of 320 and a centre of 427. The right slot therefore ends 2 units short
        ' of the right margin.
        Dim pItemSizeX_L As Single = Int(pSizeX * 0.3)
        Dim pYPosi As Single

        '初版時のプレビュー計算処理
        If Prv_ReportInit = True Then
            ' Fnc_CalcReport runs only while Prv_ReportInit is True, and the flag is cleared
            ' straight after. A later PrintPage call, such as printing again from the same
            ' preview, reuses the Prv_ values already in place unless something sets the flag
            ' again.
            Fnc_CalcReport()
            Prv_ReportInit = False
        End If



        ' The status text is set at the start of drawing and cleared once the page is finished, so
        ' it is visible only while this handler runs.
        Sts_Msg.Text = My.Resources.IngOutPut

        'プログレスバークリア
        Prv_ProgBar.Minimum = 0
        ' Four increments follow in this method: here, after the period lines, after all tables,
        ' and after the footer. Starting from the value Clear leaves, they step the bar up to its
        ' Maximum of 4.
        Prv_ProgBar.Maximum = 4
        Prv_ProgBar.Clear()
        ' This is the first of the four steps, and it marks the start of drawing before the header
        ' is output.
        Prv_ProgBar.Value = Prv_ProgBar.Value + 1

        ''ヘッダー位置の設定

        '左リストボックスに設定されたヘッド処理の実行
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Near
        ' pYPosi is reset to the top margin before each header slot so all three slots share one
        ' band. pOrgPosY moves past the 34-unit band only after all three slots are drawn.
        pYPosi = pOrgPosY
        ' Each slot draws its text first and then passes the same rectangle to Fnc_Out_Image with
        ' that slot's entry of Str_HeadFootPos. Indexes 0 to 2 serve the header left, centre and
        ' right, and indexes 3 to 5 serve the footer in the same order.
        Fnc_Out_Item(e, Txt_Head_L.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX, pYPosi, pItemSizeX_L, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(0), pOrgPosX, pYPosi, pItemSizeX_L, pHeadHeight)

        '中コントロールに設定されたヘッドを処理の実行
        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Near
        pYPosi = pOrgPosY
        ' The centre slot starts one side-slot width in from the left margin and is 40 percent of
        ' the margin width wide. Its text is centred horizontally within that width.
        Fnc_Out_Item(e, Txt_Head_C.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX + pItemSizeX_L, pYPosi, pItemSizeX, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(1), pOrgPosX + pItemSizeX_L, pYPosi, pItemSizeX, pHeadHeight)


        '右コントロールに設定されたヘッドを処理の実行
        strFormat.Alignment = StringAlignment.Far
        strFormat.LineAlignment = StringAlignment.Near
        pYPosi = pOrgPosY
        ' The right slot starts after the left and centre slots and is right-aligned, so its text
        ' ends at the slot's right edge rather than the page margin.
        Fnc_Out_Item(e, Txt_Head_R.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX + pItemSizeX + pItemSizeX_L, pYPosi, pItemSizeX_L, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(2), pOrgPosX + pItemSizeX + pItemSizeX_L, pYPosi, pItemSizeX_L, pHeadHeight)

        '帳票上の計測期間の表示処理
        pOrgPosY = pOrgPosY + pHeadHeight

        '計測期間開始の表示処理
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Center
        ' The period lines are full width, left-aligned and vertically centred, and the full-width
        ' space in front of each label indents it. Each line advances by one row height, so with a
        ' top margin of 100 they sit at 140, 155.5 and 171.
        pOrgPosY = pOrgPosY + pLineSpace
        ' ToShortDateString follows the current culture's date pattern, while the time part uses a
        ' fixed 24-hour HH:mm:ss pattern. The printed date format therefore changes with the
        ' machine's culture but the time format does not.
        Fnc_Out_Item(e, "　" & My.Resources.TitleStartDate & "　" & Dtp_PrtOutDate_Sta.Value.ToShortDateString _
                     & " " & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss"), defFont, strFormat, False, False, pOrgPosX, pOrgPosY, pSizeX, pItemSizeY)

        '計測期間終了の表示処理
        pOrgPosY = pOrgPosY + pItemSizeY

        ' The end line pairs the end date picker with the end time picker in the same way as the
        ' start line. Date and time come from separate controls and are joined only as text.
        Fnc_Out_Item(e, "　" & My.Resources.TitleEndDate & "　" & Dtp_PrtOutDate_End.Value.ToShortDateString _
                     & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss"), defFont, strFormat, False, False, pOrgPosX, pOrgPosY, pSizeX, pItemSizeY)

        pOrgPosY = pOrgPosY + pItemSizeY
        ' The analysis-term text box is printed exactly as typed, with no formatting or checking
        ' here.
        Fnc_Out_Item(e, "　" & My.Resources.TitleAnalysisTerm & "　" & Txt_ReportKikan.Text, defFont, strFormat, False, False, pOrgPosX, pOrgPosY, pSizeX, pItemSizeY)

        'プログレスバーをインクリメント
        Prv_ProgBar.Value = Prv_ProgBar.Value + 1

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''帳票項目の作成
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        strFormat.Alignment = StringAlignment.Center
        ' From here strFormat centres captions both ways. The one block that changes it, the CO2
        ' discharge line, sets it back to centre before the following cells are drawn.
        strFormat.LineAlignment = StringAlignment.Center
        CmF.Alignment = StringAlignment.Far
        CmF.LineAlignment = StringAlignment.Center

        ' These are the same six check boxes that feed Cnt_Ykn_Off below. The title row and the
        ' tall column-0 cell therefore appear together, and the per-row blocks underneath assume
        ' this title row has already advanced pOrgPosY.
        If Chk_EleRyo_All.Checked = True Or Chk_EleRyo_WD_Avg.Checked = True _
                Or Chk_EleRyo_WE_Avg.Checked = True Or Chk_EleRyo_Mo_Avg.Checked = True _
                Or Chk_EleRyo_Ykn.Checked = True Or Chk_EleRyo_HY_Avg.Checked = True Then

            ' pOrgPosY always holds the top of the last row drawn. Each section title adds one row
            ' plus pSpaceY, and each later row adds one row. After the analysis-term line at 171,
            ' this title row lands at 196.5.
            pOrgPosY = pOrgPosY + pItemSizeY + pSpaceY

            ' Throughout the tables, captions and blank filler cells pass True, True as the two
            ' flags, and numeric values pass True, False. Free text outside the grid, such as the
            ' header, the period lines and the discharge line, passes False, False.
            Fnc_Out_Item(e, My.Resources.TitleAccEnergy, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' An empty cell is drawn so column 1 of the title row still gets its cell, even though
            ' the column-1 captions appear only in the rows below.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' The heading columns match the value columns below them: active values go in column
            ' 2, reactive in column 3 and apparent in column 4. Each heading carries the unit
            ' prefix chosen earlier.
            Fnc_Out_Item(e, pStrPowerUnit & "Wh", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, pStrPowerUnit & "VARh", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, pStrPowerUnit & "VAh", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        ' This counts the data rows that will sit under the title so that column 0 can be drawn as
        ' one tall cell spanning all of them.
        Dim Cnt_Ykn_Off As Integer = 0

        If Chk_EleRyo_All.Checked = True Then
            Cnt_Ykn_Off += 1
        End If
        If Chk_EleRyo_WD_Avg.Checked = True Then
            Cnt_Ykn_Off += 1
        End If
        If Chk_EleRyo_WE_Avg.Checked = True Then
            Cnt_Ykn_Off += 1
        End If
        If Chk_EleRyo_Ykn.Checked = True Then
            Cnt_Ykn_Off += 1
        End If
        If Chk_EleRyo_Mo_Avg.Checked = True Then
            Cnt_Ykn_Off += 1
        End If
        If Chk_EleRyo_HY_Avg.Checked = True Then
            ' The day/night option adds 14 because it draws seven daytime rows and seven night
            ' rows, one per weekday from Monday to Sunday.
            Cnt_Ykn_Off += 14
        End If
        If Cnt_Ykn_Off > 0 Then
            ' The tall cell starts one row below the title. If only the all-term and day/night
            ' options are ticked, the count is 15, so the cell is 232.5 units tall and covers
            ' exactly the rows drawn next.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY + pItemSizeY, pItemSizeWideX, pItemSizeY * Cnt_Ykn_Off)
        End If

        '全期間平均表示
        If Chk_EleRyo_All.Checked = True Then
            ' The rows are drawn in a fixed order: all term, weekday, weekend, month, night rate,
            ' then the day/night grid. The count above depends only on how many are ticked, not on
            ' this order.
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAllTerm, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' Values are drawn with CmF, so they are right-aligned. The caption for the row stays
            ' in column 1 and is centred.
            Fnc_Out_Item(e, Prv_WP, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If


        'Weekday表示
        If Chk_EleRyo_WD_Avg.Checked = True Then
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The literal English word "Weekday" is joined to the localised average caption, so
            ' only the second half of this label follows the resources.
            Fnc_Out_Item(e, "Weekday" & My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekday_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_Weekday_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_Weekday_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        'Weekend計算
        If Chk_EleRyo_WE_Avg.Checked = True Then
            pOrgPosY = pOrgPosY + pItemSizeY
            ' As with the weekday row, the English literal "Weekend" is joined to the localised
            ' average caption.
            Fnc_Out_Item(e, "Weekend" & My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekend_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_Weekend_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_Weekend_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        '月平均値計算
        If Chk_EleRyo_Mo_Avg.Checked = True Then
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The month caption and the average caption are both taken from resources and joined
            ' without a separator.
            Fnc_Out_Item(e, My.Resources.TitleMonth & My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Month_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_Month_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_Month_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        '夜勤率　表示
        If Chk_EleRyo_Ykn.Checked = True Then
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The night-time caption gets a literal percent sign because the three values on this
            ' row come from the Prv_*_Night fields rather than from energy totals.
            Fnc_Out_Item(e, My.Resources.TitleNightTime & "%", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Night, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_Night, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_Night, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        If Chk_EleRyo_HY_Avg.Checked = True Then
            '日中　Weekday表示
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The daytime caption fills the left 60 percent of column 1 (66 units) and spans seven
            ' rows (108.5 units). It is drawn once on the Monday row so it covers Monday to
            ' Sunday.
            Fnc_Out_Item(e, My.Resources.TitleDaytime, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 60 / 100, pItemSizeY * 7)
            ' Weekday captions fill the remaining 40 percent of column 1 (44 units wide, starting
            ' 176 units from the margin) and are drawn one row at a time. The values go in columns
            ' 2 to 4 as usual.
            Fnc_Out_Item(e, My.Resources.WeekdayMon, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            ' Each weekday adds exactly one row. The seven rows therefore fill the 108.5-unit
            ' height reserved by the daytime caption, and that height must change if a row is
            ' added or removed.
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayTue, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayWed, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayThu, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayFri, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdaySat, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdaySun, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_D_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_D_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_D_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            '夜間　Weekday表示
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The night block starts on the row after Sunday of the daytime block and repeats the
            ' same geometry: a 66-by-108.5 caption on the left and seven 44-wide weekday captions
            ' beside it.
            Fnc_Out_Item(e, My.Resources.TitleNight, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 60 / 100, pItemSizeY * 7)
            Fnc_Out_Item(e, My.Resources.WeekdayMon, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Mon, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayTue, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Tue, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayWed, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Wed, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayThu, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Thu, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdayFri, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Fri, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdaySat, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Sat, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.WeekdaySun, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 60 / 100, pOrgPosY, pItemSizeWideX * 40 / 100, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_N_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WQ_N_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WS_N_Sun, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If


        '油量・CO2排出原単位　関連　表示
        If Chk_Oil.Checked = True Or Chk_Co2.Checked = True Then
            ' This section appears if either the oil box or the CO2 box is ticked. Its title row
            ' and its five data rows are drawn in both cases, and only the value columns depend on
            ' which boxes are ticked.
            pOrgPosY = pOrgPosY + pItemSizeY + pSpaceY

            '油量・CO2　タイトル表示
            Fnc_Out_Item(e, My.Resources.TitleOilCo2, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' An empty column-1 cell keeps the title row's grid continuous, in the same way as the
            ' energy title row.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)

            '油量タイトル表示
            If Chk_Oil.Checked = True Then
                ' Oil titles use pPrFont, which has its own size resource, while the value cells
                ' below stay in defFont.
                Fnc_Out_Item(e, My.Resources.TitleOil, pPrFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If

            'CO2排出量タイトル表示
            If Chk_Co2.Checked = True Then
                ' The CO2 column moves left when oil is not ticked. CO2 uses column 3 beside oil
                ' and column 2 on its own, so no blank column is ever left between the captions
                ' and the CO2 values.
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, My.Resources.TitleCo2, pPrFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, My.Resources.TitleCo2, pPrFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If

            If Chk_Co2.Checked = True Then
                strFormat.Alignment = StringAlignment.Near
                strFormat.LineAlignment = StringAlignment.Center
                ' The emission-factor line is drawn six rows below the title, below the Total row,
                ' left-aligned and four columns wide (440 units). The factor is printed with six
                ' decimal places.
                Fnc_Out_Item(e, "  " & My.Resources.TitleDischarge & "：" & Num_Discharge.Value.ToString("0.000000") & "tCO2/kWh", defFont, strFormat, _
                             False, False, pOrgPosX, pOrgPosY + (pItemSizeY * 6), pItemSizeWideX * 4, pItemSizeY)

                ' The alignment is set back to centre here because every caption drawn after this
                ' point is centred.
                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
            End If

            pOrgPosY = pOrgPosY + pItemSizeY
            ' Column 0 becomes one blank cell spanning five rows: weekday day, weekday night,
            ' weekend day, weekend night and Total.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 5)
            ' The weekday caption takes half of column 1 (55 units) and spans two rows, so the day
            ' and night captions sit beside it at 165 units from the margin, each 55 wide.
            Fnc_Out_Item(e, "Weekday", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY * 2)
            Fnc_Out_Item(e, My.Resources.TitleDaytime, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            If Chk_Oil.Checked = True Then
                Fnc_Out_Item(e, Prv_OIL_Weekday_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If
            If Chk_Co2.Checked = True Then
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, Prv_CO2_Weekday_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, Prv_CO2_Weekday_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If

            ' The night row draws only its second-level caption. The two-row weekday cell drawn
            ' above already covers this row in the left half of column 1.
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleNight, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            If Chk_Oil.Checked = True Then
                Fnc_Out_Item(e, Prv_OIL_Weekday_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If
            If Chk_Co2.Checked = True Then
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, Prv_CO2_Weekday_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, Prv_CO2_Weekday_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If

            pOrgPosY = pOrgPosY + pItemSizeY
            ' The weekend pair repeats the weekday layout: a two-row caption in the left half of
            ' column 1, with day and night captions in the right half.
            Fnc_Out_Item(e, "Weekend", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY * 2)
            Fnc_Out_Item(e, My.Resources.TitleDaytime, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            If Chk_Oil.Checked = True Then
                Fnc_Out_Item(e, Prv_OIL_Weekend_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If
            If Chk_Co2.Checked = True Then
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, Prv_CO2_Weekend_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, Prv_CO2_Weekend_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleNight, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            If Chk_Oil.Checked = True Then
                Fnc_Out_Item(e, Prv_OIL_Weekend_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If
            If Chk_Co2.Checked = True Then
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, Prv_CO2_Weekend_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, Prv_CO2_Weekend_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If

            pOrgPosY = pOrgPosY + pItemSizeY
            ' The Total caption takes the full width of column 1 because it has no day or night
            ' split.
            Fnc_Out_Item(e, My.Resources.TitleTotal, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            If Chk_Oil.Checked = True Then
                Fnc_Out_Item(e, Prv_OIL_GOKEI, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            End If
            If Chk_Co2.Checked = True Then
                If Chk_Oil.Checked = True Then
                    Fnc_Out_Item(e, Prv_CO2_GOKEI, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
                Else
                    Fnc_Out_Item(e, Prv_CO2_GOKEI, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
                End If
            End If
            ' This extra row reserves the space where the emission-factor line was drawn, so the
            ' next section's gap starts below that line. Without CO2 there is no such line and no
            ' extra row is added.
            If Chk_Co2.Checked = True Then
                pOrgPosY = pOrgPosY + pItemSizeY
            End If
        End If

        '電料金　関連　表示
        If Chk_Pay.Checked = True Then

            ' The electricity-cost section has five columns: caption, blank, unit price, energy
            ' quantity and cost. Its grid uses the same two-level weekday/weekend caption layout
            ' as the oil and CO2 table.
            pOrgPosY = pOrgPosY + pItemSizeY + pSpaceY
            Fnc_Out_Item(e, My.Resources.TitleCost, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' The text of Lbl_PayMoney_Day is reused as the money unit in both the unit-price
            ' heading and the cost heading. Changing that label therefore changes both.
            Fnc_Out_Item(e, My.Resources.TitleUnitPrice & "(" & Lbl_PayMoney_Day.Text & "/kWh)", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, _
                         pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, My.Resources.TitlePowerQuantity & "(" & pStrPowerUnit & "Wh)", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, _
                         pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, My.Resources.TitleCost & "(" & Lbl_PayMoney_Day.Text & ")", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, _
                         pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            ' A five-row blank cell in column 0 covers all data rows of this section, the same as
            ' in the oil and CO2 table.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 5)

            Fnc_Out_Item(e, "Weekday", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY * 2)
            Fnc_Out_Item(e, My.Resources.TitleDaytime, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            ' Unit prices are printed straight from the price inputs with four decimals. The
            ' energy and cost columns print the prepared Prv_ fields.
            Fnc_Out_Item(e, Num_PriceDWD.Value.ToString("0.0000"), defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekday_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Kin_Weekday_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleNight, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            Fnc_Out_Item(e, Num_PriceNWD.Value.ToString("0.0000"), defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekday_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Kin_Weekday_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, "Weekend", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY * 2)
            Fnc_Out_Item(e, My.Resources.TitleDaytime, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            Fnc_Out_Item(e, Num_PriceDWE.Value.ToString("0.0000"), defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekend_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Kin_Weekend_D, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleNight, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1 + pItemSizeWideX * 50 / 100, pOrgPosY, pItemSizeWideX * 50 / 100, pItemSizeY)
            Fnc_Out_Item(e, Num_PriceNWE.Value.ToString("0.0000"), defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_Weekend_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Kin_Weekend_N, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleTotal, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' The Total row leaves the price cell empty, but the cell is still drawn so the grid
            ' border stays closed.
            Fnc_Out_Item(e, "", defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_WP_GOKEI, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Kin_GOKEI, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        '電力値　表示
        If Chk_Ele.Checked = True Then
            '電力　表示
            pOrgPosY = pOrgPosY + pItemSizeY + pSpaceY
            ' The power section is the only six-column summary table. The power-factor heading
            ' goes in column 5, and the other headings carry the unit prefix without the h used by
            ' the energy table.
            Fnc_Out_Item(e, My.Resources.TitlePower, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, pStrPowerUnit & "W", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, pStrPowerUnit & "VAR", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, pStrPowerUnit & "VA", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' Power factor has no unit prefix because it is printed under its own resource
            ' caption.
            Fnc_Out_Item(e, My.Resources.TitlePowerFactor, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)

            '最大
            pOrgPosY = pOrgPosY + pItemSizeY
            ' Unlike the channel sections below, the power section keeps a separate title row.
            ' Column 0 under it is a blank cell spanning the three rows for max, min and average.
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        ' This condition uses the same six check boxes as the six channel blocks that follow. The
        ' channel heading row therefore appears exactly when at least one of those blocks will be
        ' drawn.
        If Chk_ChPara_Volt.Checked = True Or Chk_ChPara_Yko_Ele.Checked = True Or Chk_ChPara_Mko_Ele.Checked = True _
            Or Chk_ChPara_Curr.Checked = True Or Chk_ChPara_Hso_Ele.Checked = True Or Chk_ChPara_Rkr.Checked = True Then
            pOrgPosY = pOrgPosY + pItemSizeY + pSpaceY
            Fnc_Out_Item(e, My.Resources.TitleChannelPara, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, "", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)

            ' Each channel heading is shown only when that channel's current average differs from
            ' CONST_VAL_INVISIBLE. The current averages decide the headings for every channel
            ' table, including voltage and power factor.
            YesNo = (Prv_A1_avg <> CONST_VAL_INVISIBLE)
            If YesNo = True Then Fnc_Out_Item(e, "1ch", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)

            YesNo = (Prv_A2_avg <> CONST_VAL_INVISIBLE)
            If YesNo = True Then Fnc_Out_Item(e, "2ch", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)

            YesNo = (Prv_A3_avg <> CONST_VAL_INVISIBLE)
            If YesNo = True Then Fnc_Out_Item(e, "3ch", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            YesNo = (Prv_A4_avg <> CONST_VAL_INVISIBLE)
            ' Only the headings are gated by these tests. The value cells in the blocks below are
            ' drawn for every channel whatever these tests return.
            If YesNo = True Then Fnc_Out_Item(e, "4ch", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If


        '電圧　表示
        If Chk_ChPara_Volt.Checked = True Then
            '電圧
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The quantity caption is drawn in column 0 spanning three rows at the same Y as the
            ' max row. Channel blocks therefore add one row per line and have no separate title
            ' row.
            Fnc_Out_Item(e, My.Resources.TitleVolt & "[V]", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            ' Voltage rows fill columns 2 to 4 only, with three values. The current, power and
            ' power-factor rows also fill column 5 with a fourth value.
            Fnc_Out_Item(e, Prv_V1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_V3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        '電流　表示
        If Chk_ChPara_Curr.Checked = True Then

            '電流
            pOrgPosY = pOrgPosY + pItemSizeY
            ' Current follows the voltage layout but fills four value columns. It is also the
            ' quantity whose averages decided which channel headings were printed.
            Fnc_Out_Item(e, My.Resources.TitleCurr & "[A]", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A4_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A4_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_A4_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        '有効電力　表示
        If Chk_ChPara_Yko_Ele.Checked = True Then
            '有効電力
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The active-power caption puts the chosen unit prefix inside brackets, so a blank
            ' prefix prints [W].
            Fnc_Out_Item(e, My.Resources.TitleActivePow & "[" & pStrPowerUnit & "W]", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P4_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P4_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_P4_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        '皮相電力　表示
        If Chk_ChPara_Hso_Ele.Checked = True Then
            '皮相電力
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The apparent-power caption puts the unit prefix inside brackets in the same way, and
            ' a blank prefix prints [VA].
            Fnc_Out_Item(e, My.Resources.TitleApparentPow & "[" & pStrPowerUnit & "VA]", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S4_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S4_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_S4_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
        End If

        '無効電力　表示
        If Chk_ChPara_Mko_Ele.Checked = True Then
            '無効電力
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The reactive-power caption follows the same pattern as the other power captions and
            ' gives [VAR] when the prefix is blank.
            Fnc_Out_Item(e, My.Resources.TitleReactivePow & "[" & pStrPowerUnit & "VAR]", defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q4_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q4_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_Q4_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        '力率　表示
        If Chk_ChPara_Rkr.Checked = True Then
            '力率
            pOrgPosY = pOrgPosY + pItemSizeY
            ' The power-factor caption has no unit bracket. Otherwise the block draws the same
            ' max, min and average rows as the other channel quantities.
            Fnc_Out_Item(e, My.Resources.TitlePowerFactor, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 0, pOrgPosY, pItemSizeWideX, pItemSizeY * 3)
            '最大
            Fnc_Out_Item(e, My.Resources.TitleMax, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF1_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF2_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF3_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF4_max, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '最小
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleMin, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF1_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF2_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF3_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF4_min, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)
            '平均
            pOrgPosY = pOrgPosY + pItemSizeY
            Fnc_Out_Item(e, My.Resources.TitleAvg, defFont, strFormat, True, True, pOrgPosX + pItemSizeWideX * 1, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF1_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 2, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF2_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 3, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF3_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 4, pOrgPosY, pItemSizeWideX, pItemSizeY)
            Fnc_Out_Item(e, Prv_PF4_avg, defFont, CmF, True, False, pOrgPosX + pItemSizeWideX * 5, pOrgPosY, pItemSizeWideX, pItemSizeY)

        End If

        'プログレスバーをインクリメント
        Prv_ProgBar.Value = Prv_ProgBar.Value + 1

        '  フッターを表示
        pYPosi = pPageBottom - (pHeadHeight)
        ' The footer band is placed 34 units above the bottom margin whatever pOrgPosY has
        ' reached. With A4 landscape and one-inch margins, the bottom is 727 and the footer starts
        ' at 693.
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Near
        ' The footer slots repeat the header geometry and alignments, and they use Str_HeadFootPos
        ' entries 3 to 5 for their images.
        Fnc_Out_Item(e, Txt_Foot_L.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX, pYPosi, pItemSizeX_L, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(3), pOrgPosX, pYPosi, pItemSizeX_L, pHeadHeight)

        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Near
        Fnc_Out_Item(e, Txt_Foot_C.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX + pItemSizeX_L, pYPosi, pItemSizeX, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(4), pOrgPosX + pItemSizeX_L, pYPosi, pItemSizeX, pHeadHeight)

        strFormat.Alignment = StringAlignment.Far
        strFormat.LineAlignment = StringAlignment.Near
        Fnc_Out_Item(e, Txt_Foot_R.Text, defFont_ChanneltItle, strFormat, False, False, pOrgPosX + pItemSizeX_L + pItemSizeX, pYPosi, pItemSizeX_L, pHeadHeight)
        Fnc_Out_Image(e, Str_HeadFootPos(5), pOrgPosX + pItemSizeX_L + pItemSizeX, pYPosi, pItemSizeX_L, pHeadHeight)

        'プログレスバーをインクリメント
        Prv_ProgBar.Value = Prv_ProgBar.Value + 1

        ' The two string formats and all three fonts are created inside this handler and disposed
        ' here once drawing ends. Any new font or format added above also has to be disposed here.
        strFormat.Dispose()
        CmF.Dispose()
        defFont.Dispose()
        defFont_ChanneltItle.Dispose()
        pPrFont.Dispose()
        ' The status text and progress bar are reset after drawing. e.HasMorePages is never set,
        ' so it keeps its default of False and the print job ends after this single page.
        Sts_Msg.Text = ""
        Prv_ProgBar.Clear()

    End Sub

#End Region

End Class
