' Prints the measurement report shown on this form through a print preview, a printer dialog or a
' PDF form. All three share one PrintDocument, PrDoc_List. Its PrintPage handler draws one page
' per call, with the header and footer on every page, and chooses the page body from shared state:
' Idx_PageCnt, Idx_TabCnt, Ary_TabName and Str_2pageFlg. Page 0 is a summary of every test item,
' built by the PrintInfo, Print and Print_Row helpers from the on-screen labels and charts. Each
' later page prints one tab, and some tabs flag an extra continuation page. When the last page is
' drawn, the counters reset so the next pass starts again at page 0.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports AMP


Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

    '↓↓↓V1.2.2 No.04対応 ADD START↓↓↓
    Private Sub Tmi_Print_Menu_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmi_Print_Menu_Report.Click
        '印刷用ダイアログの表示
        Dim Dlg As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        Dim PrintDocBtn As System.Windows.Forms.ToolStripButton
        Dim PdfOutBtn As System.Windows.Forms.ToolStripButton
        Dim ToolStrip As System.Windows.Forms.ToolStrip
        Dim ToolStripImage As System.Drawing.Image
        Dim Print_Setup_Dlg_Result As System.Windows.Forms.DialogResult

        ' Copies the data-period and event-range texts into the header/footer dialog, so it shows
        ' the same range as this form before the user edits anything.
        Frm_FSENPRCONF.Lbl_DataKikan_From_YMD.Text = Lbl_DataKikan_From_YMD.Text
        Frm_FSENPRCONF.Lbl_DataKikan_From_HMS.Text = Lbl_DataKikan_From_HMS.Text
        Frm_FSENPRCONF.Lbl_DataKikan_To_YMD.Text = Lbl_DataKikan_To_YMD.Text
        Frm_FSENPRCONF.Lbl_DataKikan_To_HMS.Text = Lbl_DataKikan_To_HMS.Text
        Frm_FSENPRCONF.Lbl_Event.Text = Lbl_Event.Text
        Frm_FSENPRCONF.Lbl_ParenS1.Text = Lbl_ParenS1.Text
        Frm_FSENPRCONF.Lbl_Event_From_YMD.Text = Lbl_Event_From_YMD.Text
        Frm_FSENPRCONF.Lbl_Event_From_HMS.Text = Lbl_Event_From_HMS.Text
        Frm_FSENPRCONF.Lbl_Hyphen2.Text = Lbl_Hyphen2.Text
        Frm_FSENPRCONF.Lbl_Event_To_YMD.Text = Lbl_Event_To_YMD.Text
        Frm_FSENPRCONF.Lbl_Event_To_HMS.Text = Lbl_Event_To_HMS.Text
        Frm_FSENPRCONF.Lbl_ParenE1.Text = Lbl_ParenE1.Text

        'ヘッダー・フッター設定ダイヤログの表示（OKが押された場合は、ダイヤログで入力された値を設定）
        Print_Setup_Dlg_Result = Frm_FSENPRCONF.ShowDialog()

        ' Only Cancel aborts, and it aborts before the page settings or the header/footer arrays
        ' are touched. Any other result carries on to the preview.
        If Print_Setup_Dlg_Result = System.Windows.Forms.DialogResult.Cancel Then
            '終了（キャンセル）が押された場合は、処理を終了
            Exit Sub
        End If

        'V1.3.0 No.19対応 ADD START
        ReDim Ary_Dialog_Header_Result(2)
        ' Both arrays are reallocated on each run to three slots: index 0 is left, 1 is centre and
        ' 2 is right. They are filled from the dialog's L, C and R text boxes in that order.
        ReDim Ary_Dialog_Footer_Result(2)
        Ary_Dialog_Header_Result(0) = Frm_FSENPRCONF.Txt_Head_L.Text
        Ary_Dialog_Header_Result(1) = Frm_FSENPRCONF.Txt_Head_C.Text
        Ary_Dialog_Header_Result(2) = Frm_FSENPRCONF.Txt_Head_R.Text
        Ary_Dialog_Footer_Result(0) = Frm_FSENPRCONF.Txt_Foot_L.Text
        Ary_Dialog_Footer_Result(1) = Frm_FSENPRCONF.Txt_Foot_C.Text
        Ary_Dialog_Footer_Result(2) = Frm_FSENPRCONF.Txt_Foot_R.Text
        'V1.3.0 No.19対応 ADD END

        Dlg.Document = PrDoc_List

        'プレビュー設定
        '//Portarait設定

        'V1.3.0 No.20他 ADD START
        PrDoc_List.DefaultPageSettings.Landscape = False
        'V1.3.0 No.20他 ADD END

        '//Margin設定

        'V1.3.0 No.20他 MOD START
        PrDoc_List.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(50, 50, 20, 20)
        'V1.3.0 No.20他 MOD END

        '//PaperSize設定
        'V1.3.0 No.20他 MOD START
        PrDoc_List.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        'V1.3.0 No.20他 MOD END

        'プレビュー用のボタンの書き換え
        ToolStrip = Fnc_PreviewToolStrip(Dlg)

        '********************************************************************
        'PrintDocumentの印刷、およびPDF出力のボタンのみを表示する
        '********************************************************************
        'アイコンを保存
        ToolStripImage = ToolStrip.Items.Item(0).Image

        'ボタン作成
        PrintDocBtn = New System.Windows.Forms.ToolStripButton
        ' The stock first toolbar button is replaced by these two buttons, so that printing goes
        ' through Fnc_Print_List_Dlg and the PDF route is offered next to it.
        PdfOutBtn = New System.Windows.Forms.ToolStripButton

        '書き込みボタン用アイコンの削除
        ToolStrip.Items.RemoveAt(0)

        'PDFボタンの存在を確認し、存在する場合は削除
        If ToolStrip.Items.Item(0).ToolTipText = My.Resources.PdfOut Then
            ' Once the stock button at index 0 is removed, a PDF button already at the front is
            ' found by its tooltip and removed. This leaves exactly one PDF button after the
            ' insert at index 1.
            ToolStrip.Items.RemoveAt(0)
        End If

        '上で創ったボタンにアイコンを設定
        PrintDocBtn.Image = ToolStripImage
        PrintDocBtn.ToolTipText = My.Resources.Print
        'ボタンをToolStripに挿入
        ToolStrip.Items.Insert(0, PrintDocBtn)

        ' The PDF button is identified only by this tooltip text, and the removal check above
        ' compares against the same resource string.
        PdfOutBtn.Image = My.Resources.PDF_Out
        PdfOutBtn.ToolTipText = My.Resources.PdfOut
        'ボタンをToolStripに挿入
        ToolStrip.Items.Insert(1, PdfOutBtn)

        'ボタンをクリックした時の処理をイベントハンドラに追加
        AddHandler PrintDocBtn.Click, AddressOf Fnc_Print_List_Dlg
        ' The handlers are attached to buttons on a new dialog each time, so they never pile up on
        ' one button.
        AddHandler PdfOutBtn.Click, AddressOf Fnc_PDF_Out_Dlg

        ' StartPage 0 makes the preview open at the first page, which PrintPage draws with
        ' Idx_PageCnt = 0.
        Dlg.PrintPreviewControl.StartPage = 0
        Dlg.Document = PrDoc_List
        'プレビューの表示
        Dlg.Size() = New System.Drawing.Size(750, 550)
        ' Showing the preview renders every page once through PrDoc_List_PrintPage. That full pass
        ' is what returns the shared page counters to 0 for a later print.
        Fnc_ShowPreview(Dlg)
    End Sub

    'プリンタ出力処理
    Private Sub Fnc_Print_List_Dlg(ByVal sender As Object, ByVal e As System.EventArgs) Handles PpDia_List.Click

        PrDia_List.Document = PrDoc_List
        ' MaximumPage is Int_AllPageCount clamped to 1..CONST_PRT_PAGE_MAX. A count of 0 still
        ' allows page 1, and a count above the constant is cut to the constant.
        PrDia_List.PrinterSettings.MinimumPage = 1
        'ページ設定の限界をＰＤＦのページに合わせる
        PrDia_List.PrinterSettings.MaximumPage = Math.Min(Math.Max(Int_AllPageCount, 1), CONST_PRT_PAGE_MAX)
        PrDia_List.PrinterSettings.FromPage = PrDia_List.PrinterSettings.MinimumPage
        ' MaximumPage is already no larger than CONST_PRT_PAGE_MAX, so ToPage ends equal to
        ' MaximumPage. The dialog therefore preselects the full allowed range.
        PrDia_List.PrinterSettings.ToPage = Math.Min(PrDia_List.PrinterSettings.MaximumPage, CONST_PRT_PAGE_MAX)

        'プリンタダイヤログ表示
        If PrDia_List.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Print runs PrDoc_List_PrintPage again from Idx_PageCnt, which the last page of the
            ' preview pass set back to 0.
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_List.PrintController = New System.Drawing.Printing.StandardPrintController
            ' Print runs synchronously through PrDoc_List_PrintPage until that handler sets
            ' HasMorePages to False.
            PrDoc_List.Print()          '印刷開始(印刷処理はPrDoc_List_PrintPage()へ)
        End If

    End Sub

    'PDF出力処理
    Private Sub Fnc_PDF_Out_Dlg(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim PDFFrm As Frm_FSDLPDFF = New Frm_FSDLPDFF

        ' These counters are reset to 1 before the document is handed over. They are separate from
        ' Idx_PageCnt and Idx_TabCnt, which PrDoc_List_PrintPage uses itself.
        Prv_LstPrt_Current_Page = 1         '現在のページ(一覧ページ・トレンドページ用)
        Prv_LstPrt_Current_Pac = 1          '現在のPAC(イベント・アラーム用)
        Prv_LstPrt_Row_Sta = 1              '行開始位置

        'V1.3.0 No.20他 ADD START
        '---------------------------------------------------------------------------------------
        'PdfOutFrmにPrintData(帳票情報)を渡す
        '---------------------------------------------------------------------------------------
        PDFFrm.Doc_PrintData = PrDoc_List
        'V1.3.0 No.20他 ADD END

        'モーダル呼び出し
        PDFFrm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the modal call returns.
        PDFFrm.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one page per call; the page body is chosen by shared fields. Idx_PageCnt = 0 gives the
    ''' summary page. A non-empty Str_2pageFlg gives the continuation page of the tab printed just
    ''' before. Otherwise the tab named by Ary_TabName(Idx_TabCnt) is printed. Header and footer are
    ''' drawn around every body.
    ''' </summary>
    Private Sub PrDoc_List_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_List.PrintPage
        Dim fnt_Title As Font                       'タイトル用フォント定義
        Dim fnt_StcnAngul As Font                   '細項目用フォント定義
        Dim fnt_MainAngul As Font                   '主項目用フォント定義
        Dim fnt_Body As Font                        '本文用フォント定義

        Dim WRK_PrintInf As Sct_PrtInf
        Dim Ary_Mono As String()
        Dim Ary_Color As String()

        Dim StrPrtPage As String                        '印刷中のページを保持
        Dim Str_TabName As String                       '印刷中のタブ名
        Dim zaisitu_Left As Single                      '印刷範囲の左端
        Dim zaisitu_Right As Single                     '印刷範囲の右端
        Dim head_Top As Single                          '印刷範囲の上端
        Dim title_Bottom As Single                      '印刷範囲の下端
        Dim dx_Width As Single '文字列描画サイズの水平寸法
        Dim dy_Width As Single '文字列描画サイズの垂直寸法
        Dim Kuwari_width As Single                      'ヘッダー・フッターの区割り幅
        Dim xStartOfPrint As Single                     'ヘッダー・フッターの描画開始位置
        Dim title_Height As Single                      'タイトルの高さ

        Dim styFont As Font '使用するフォント

        Dim dx_Head As Single
        Dim dy_ShonHead As Single '描画基準点とする左上隅を与える垂直座標
        Dim dx_Foot As Single 'V1.2.2_16 ADD

        'フォント作成
        'V1.3.0 No.14 MOD START
        fnt_Title = New Font(My.Resources.PrtFontType, 16, FontStyle.Bold)
        fnt_MainAngul = New Font(My.Resources.PrtFontType, 14, FontStyle.Bold)
        fnt_StcnAngul = New Font(My.Resources.PrtFontType, 14)
        fnt_Body = New Font(My.Resources.PrtFontType, 12)
        'V1.3.0 No.14 MOD END

        'format設定
        Dim Form_Yokomigi As New System.Drawing.StringFormat()
        Dim Format_Head As StringFormat

        ' With the menu's portrait A4 setup (827 wide, margins 50/50/20/20), the bounds are left
        ' 50, right 777, top 20 and bottom 1149.
        zaisitu_Left = e.MarginBounds.Left
        head_Top = e.MarginBounds.Top
        zaisitu_Right = e.MarginBounds.Right
        title_Bottom = e.MarginBounds.Bottom

        Format_Head = New StringFormat

        StrPrtPage = ""

        dx_Head = 34
        title_Height = 18
        dx_Foot = 390      'V1.2.2_16 ADD

        '印刷できる範囲を算出
        dx_Width = zaisitu_Right - zaisitu_Left
        dy_Width = title_Bottom - head_Top

        dy_ShonHead = e.MarginBounds.Top + dx_Head

        Form_Yokomigi.Alignment = StringAlignment.Far

        ' With a printable width of 727, xStartOfPrint is Floor(290.8) = 290 and Kuwari_width is
        ' Floor(218.1) = 218. Header and footer both receive the same values.
        xStartOfPrint = Math.Floor(dx_Width * 0.4)
        Kuwari_width = Math.Floor(dx_Width * 0.3)

        ' The page label is 1-based, for example "1/5" on the first of five pages. It is built
        ' before Idx_PageCnt is incremented at the end of the call.
        StrPrtPage = CStr(Idx_PageCnt + 1) & "/" & Int_AllPageCount.ToString

        'ヘッダー描画

        'V1.3.0 No.19対応 MOD START
        SetPrintHeadFoot(Format_Head, head_Top, zaisitu_Left, zaisitu_Right, title_Bottom, e, StrPrtPage, fnt_Body, Kuwari_width, dx_Head, xStartOfPrint, Str_PrintFlg_Head)
        'V1.3.0 No.19対応 MOD END

        'ヘッダー描画まで

        If Idx_PageCnt = 0 Then         '最初のページ

            '単位描画
            styFont = New Font(My.Resources.PrtFontType, 9)

            Dim SizeF_Border_And_Other_Object As System.Drawing.SizeF

            Dim head_Width_s As Single       '見出上のタイトル描画始まり・終わり
            Dim Toukotu_Width As Single      'タイトル描画終わりの位置
            Dim shon_height As Single        '小見出しの高さ定数

            shon_height = 14                '真ん中ずれないようにする　調整
            ' The summary page uses a 14-unit row and a 9-point font. Its title starts
            ' title_Height below the header offset, for example 54 + 18 = 72.
            dy_ShonHead = dy_ShonHead + title_Height

            'タイトル印刷
            SizeF_Border_And_Other_Object = e.Graphics.MeasureString(Lbl_Title.Text, fnt_Title, dx_Width)  'タイトルの幅=領域幅
            ' The title is centred by subtracting half its measured width from the middle of the
            ' printable width. Example: a 300-wide title gives 50 + 363.5 - 150 = 263.5. Measuring
            ' with dx_Width wraps long titles, so the width never exceeds the printable width.
            head_Width_s = zaisitu_Left + ((dx_Width / 2)) - (SizeF_Border_And_Other_Object.Width / 2)        'タイトル領域から描画開始位置取得
            e.Graphics.DrawString(Lbl_Title.Text, fnt_Title, Brushes.Black, head_Width_s, dy_ShonHead)          'タイトル描画
            Toukotu_Width = head_Width_s + SizeF_Border_And_Other_Object.Width                                  'タイトル描画終わりの位置を取得
            'タイトル終わり

            '判定結果(電圧継続)
            Dim b1 As New SolidBrush(Lbl_Judgment.ForeColor)    'V1.3.0 No.20他 ADD
            'タイトル後の判定印刷
            e.Graphics.DrawString(Lbl_Judgment.Text, fnt_Title, b1, Toukotu_Width, dy_ShonHead)
            ' The judgment text starts exactly where the title ends and keeps the on-screen label
            ' colour. Its brush is released as soon as that one string is drawn.
            b1.Dispose() 'V1.3.0 No.20他 ADD

            ' The underline sits 25 units below the title top, and PrDoc_List_PrintInfo starts
            ' from this line's y.
            dy_ShonHead = dy_ShonHead + 25

            'タイトル下線
            Using Pen_Line As New Pen(Color.Black, 2)
                e.Graphics.DrawLine(Pen_Line, zaisitu_Left, dy_ShonHead, zaisitu_Left + dx_Width, dy_ShonHead)
            End Using

            ' WRK_PrintInf carries the row height and the 9-point body font to every summary-page
            ' helper, so all of them step by the same 14 units.
            WRK_PrintInf.Sng_Item_Height = shon_height
            WRK_PrintInf.PrtFont_Body = styFont

            '設定
            PrDoc_List_PrintInfo(e, WRK_PrintInf, dy_ShonHead)

            'dy推進ここまで

            '１ページ目に必ず印字する項目の印刷
            dy_ShonHead = dy_ShonHead - shon_height

            ' PrintInfo returns one row below its separator line, and each item call adds a row
            ' before drawing its heading. Stepping back one row first puts the first item's
            ' heading exactly one row under the separator.
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Freq)       '周波数
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Volt)       '電圧
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Flicker)    '電圧フリッカー
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Vunb)       '電圧不平衡
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Harm)       '高調波

            '事象描画部 事象
            dy_ShonHead = dy_ShonHead + shon_height

            ' The extra row added just before this puts a blank row between the interval items
            ' above and the event items below.
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Swell)      '瞬時電圧上昇
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Dip)        '瞬時電圧低下
            Call PrDoc_List_Print(e, WRK_PrintInf, dy_ShonHead, Usc_EN_Int)       '瞬時停電


        ElseIf Str_2pageFlg <> "" Then      '2ページ目（Volt1,Volt2,Flick,Harm1,Harm2）

            ' The continuation page draws the second half of the tab flagged on the previous page,
            ' using its V2/V3 images. Idx_TabCnt is not advanced here, because the next tab in
            ' Ary_TabName has not been printed yet.
            Select Case Str_2pageFlg

                Case Str_Tab_Volt1          '印刷：Volt1
                    Fnc_Print_2page(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Volt_Test1.Text, Lbl_Volt1_Bunpu.Text, Pic_PrintImg_Volt1_V2, Pic_PrintImg_Volt1_V3)

                Case Str_Tab_Volt2          '印刷：Volt2
                    Fnc_Print_2page(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Volt_Test2.Text, Lbl_Volt2_Bunpu.Text, Pic_PrintImg_Volt2_V2, Pic_PrintImg_Volt2_V3)

                Case Str_Tab_Flick
                    Fnc_Print_2page(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Flick_Test.Text, Lbl_Flick_Bunpu.Text, Pic_PrintImg_Flicker_V2, Pic_PrintImg_Flicker_V3)

                Case Str_Tab_Harm1          '印刷：Harm1
                    Fnc_Print_2page(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Harm_Test1.Text, Lbl_Harm1_Bunpu.Text, Pic_PrintImg_Harm1_V2, Pic_PrintImg_Harm1_V3)

                    'V1.2.2_05_高調波_24 ADD START
                Case Str_Tab_Harm2          '印刷：Harm2
                    ' Harm2's continuation takes three images and a resource caption in place of a
                    ' distribution label, so it uses its own routine.
                    Fnc_Print_Harm2_2page(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Harm_Test2.Text, My.Resources.Str_Harm2_Ganyu_MAX, Pic_PrintImg_Harm2_V1, Pic_PrintImg_Harm2_V2, Pic_PrintImg_Harm2_V3)
                    'V1.2.2_05_高調波_24 ADD END
            End Select

            '2ページ目印刷済みフラグのクリア
            Str_2pageFlg = ""

        Else                                '2ページ目以外(Idx_pageCnt>0）

            ' Ary_TabName(Idx_TabCnt) picks the tab for this page. A name that matches no case
            ' leaves the body blank, but header, footer and counters still advance.
            Str_TabName = Ary_TabName(Idx_TabCnt)

            Select Case Str_TabName

                Case Str_Tab_Freq1          '周波数１
                    Fnc_Print_Type1(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Freq_Test1.Text, Lbl_Freq1_Trend.Text, Lbl_Freq1_Bunpu.Text, Usc_Interval_Freq_Test1, Pic_PrintImg_Freq1_Trend, Pic_PrintImg_Freq1)

                Case Str_Tab_Freq2          '周波数２
                    Fnc_Print_Type1(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Freq_Test2.Text, Lbl_Freq2_Trend.Text, Lbl_Freq2_Bunpu.Text, Usc_Interval_Freq_Test2, Pic_PrintImg_Freq2_Trend, Pic_PrintImg_Freq2)

                Case Str_Tab_Volt1          '電圧１
                    Fnc_Print_type2(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Volt_Test1.Text, Lbl_Volt1_Trend.Text, Lbl_Volt1_Bunpu.Text, Usc_Interval_Volt_Test1, Pic_PrintImg_Volt1_Trend, Pic_PrintImg_Volt1_V1)
                    ' Setting the flag makes the next PrintPage call take the continuation branch.
                    ' Because Int_AllPageCount ends the pass, it must include this extra page.
                    Str_2pageFlg = Str_Tab_Volt1 'ページ継続フラグ成り

                Case Str_Tab_Volt2          '電圧2
                    Fnc_Print_type2(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Volt_Test2.Text, Lbl_Volt2_Trend.Text, Lbl_Volt2_Bunpu.Text, Usc_Interval_Volt_Test2, Pic_PrintImg_Volt2_Trend, Pic_PrintImg_Volt2_V1)
                    Str_2pageFlg = Str_Tab_Volt2 'ページ継続フラグ成り

                Case Str_Tab_Flick          '電圧フリッカー
                    Fnc_Print_type2(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Flick_Test.Text, Lbl_Flick_Trend.Text, Lbl_Flick_Bunpu.Text, Usc_Interval_Flick_Test, Pic_PrintImg_Flicker_Trend, Pic_PrintImg_Flicker_V1)
                    Str_2pageFlg = Str_Tab_Flick    'ページ継続フラグ成り

                ' Frequency and voltage-unbalance tabs fit on one page, so they set no
                ' continuation flag.
                Case Str_Tab_Vunb
                    Fnc_Print_Type1(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Vunb_Test.Text, Lbl_Vunb_Trend.Text, Lbl_Vunb_Bunpu.Text, Usc_Interval_Vunb_Test, Pic_PrintImg_Vunb_Trend, Pic_PrintImg_Vunb)

                Case Str_Tab_Harm1
                    Fnc_Print_type2(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Harm_Test1.Text, Lbl_Harm_Trend.Text, Lbl_Harm1_Bunpu.Text, Usc_Interval_Harm_Test1, Pic_PrintImg_Harm1_Trend, Pic_PrintImg_Harm1_V1)
                    Str_2pageFlg = Str_Tab_Harm1    'ページ継続フラグ成り

                    'V1.2.2_05_高調波_24 ADD START
                Case Str_Tab_Harm2

                    ' Harm2 takes no labels or images from here, yet like the other two-page tabs
                    ' it sets the continuation flag.
                    Fnc_Print_Harm2(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul)
                    Str_2pageFlg = Str_Tab_Harm2
                    'V1.2.2_05_高調波_24 ADD END


                Case Str_Tab_Swell          '瞬時電圧上昇
                    ' Swell and dip tabs print one page with three phase images and set no flag.
                    Fnc_Print_type3(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Swell_Test.Text, Lbl_Swell_V1.Text, Lbl_Swell_V2.Text, Lbl_Swell_V3.Text, Usc_Event_Swell_Test, Pic_PrintImg_Swell_V1, Pic_PrintImg_Swell_V2, Pic_PrintImg_Swell_V3)

                Case Str_Tab_Dip            '瞬時電圧低下
                    Fnc_Print_type3(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Dip_Test.Text, Lbl_Dip_V1.Text, Lbl_Dip_V2.Text, Lbl_Dip_V3.Text, Usc_Event_Dip_Test, Pic_PrintImg_Dip_V1, Pic_PrintImg_Dip_V2, Pic_PrintImg_Dip_V3)

                Case Str_Tab_Int            '停電
                    ' For the interruption tab, six test-period strings and a 6×4 table (a header
                    ' row plus five rows) are read from the on-screen labels. Three result texts
                    ' and their label colours are also read, index-aligned by phase.
                    Ary_Mono = {Lbl_Int_Test_Period_From_YMD.Text, Lbl_Int_Test_Period_From_HMS.Text, Lbl_Int_Test_Period_Range.Text, Lbl_Int_Test_Period_To_YMD.Text, Lbl_Int_Test_Period_To_HMS.Text, Lbl_Int_Test_ShikenKikan.Text}

                    'intテーブルconts
                    Dim Ary_Event_Int(,) As String = {{Lbl_Int_Test_Header.Text, Lbl_Int_Test_Header_Col1.Text, Lbl_Int_Test_Header_Col2.Text, Lbl_Int_Test_Header_Col3.Text}, _
                                                      {Lbl_Int_Test_Header_Row1.Text, Lbl_Int_Test_Row1_Col1.Text, Lbl_Int_Test_Row1_Col2.Text, Lbl_Int_Test_Row1_Col3.Text}, _
                                                      {Lbl_Int_Test_Header_Row2.Text, Lbl_Int_Test_Row2_Col1.Text, Lbl_Int_Test_Row2_Col2.Text, Lbl_Int_Test_Row2_Col3.Text}, _
                                                      {Lbl_Int_Test_Header_Row3.Text, Lbl_Int_Test_Row3_Col1.Text, Lbl_Int_Test_Row3_Col2.Text, Lbl_Int_Test_Row3_Col3.Text}, _
                                                      {Lbl_Int_Test_Header_Row4.Text, Lbl_Int_Test_Row4_Col1.Text, Lbl_Int_Test_Row4_Col2.Text, Lbl_Int_Test_Row4_Col3.Text}, _
                                                      {Lbl_Int_Test_Header_Row5.Text, Lbl_Int_Test_Row5_Col1.Text, Lbl_Int_Test_Row5_Col2.Text, Lbl_Int_Test_Row5_Col3.Text}}

                    '三相結果フッダー
                    Ary_Color = {Lbl_Int_Test_Result_Col1.Text, Lbl_Int_Test_Result_Col2.Text, Lbl_Int_Test_Result_Col3.Text}
                    '色設定
                    Dim Color_Event_Int() As Color = {Lbl_Int_Test_Result_Col1.ForeColor, Lbl_Int_Test_Result_Col2.ForeColor, Lbl_Int_Test_Result_Col3.ForeColor}

                    Fnc_Print_type4(zaisitu_Left, head_Top, zaisitu_Right, title_Bottom, dy_ShonHead, e, fnt_Title, fnt_MainAngul, fnt_StcnAngul, Lbl_Int_Test.Text, Lbl_Int_V1.Text, Lbl_Int_V2.Text, Lbl_Int_V3.Text, Ary_Mono, Ary_Event_Int, Ary_Color, Color_Event_Int, Pic_PrintImg_Int_V1, Pic_PrintImg_Int_V2, Pic_PrintImg_Int_V3)

            End Select
            ' The tab index advances only after a first tab page, never on the summary or
            ' continuation pages.
            Idx_TabCnt = Idx_TabCnt + 1
        End If

        ' head_Top is reused as the footer's y position. It is fixed at 1105 rather than taken
        ' from the margin bounds.
        head_Top = 1105
        SetPrintHeadFoot(Format_Head, head_Top, zaisitu_Left, zaisitu_Right, title_Bottom, e, StrPrtPage, fnt_Body, Kuwari_width, dx_Head, xStartOfPrint, Str_PrintFlg_Foot)
        Idx_PageCnt = Idx_PageCnt + 1

        ' Reaching the page total resets the page, tab and flag state. This lets the next pass
        ' start at page 0: the printer pass after a preview, or a new preview.
        If Idx_PageCnt = Int_AllPageCount Then  '印刷終了

            Idx_PageCnt = 0
            Idx_TabCnt = 0
            Str_2pageFlg = ""                   '2ページ目印刷中フラグのクリア
            e.HasMorePages = False

        Else                                    '印刷継続

            ' Any other count asks for another PrintPage call, which draws the next page from the
            ' updated counters.
            e.HasMorePages = True

        End If
    End Sub
    ''' <summary>
    ''' 一覧(1頁目) 測定情報の印刷
    ''' </summary>
    ''' <param name="e">印刷イベント</param>
    ''' <param name="Arg_PrintInf">行の高さ・本文フォント</param>
    ''' <param name="Sng_Top_Page">印刷位置(測定情報の下へ進む)</param>
    ''' <remarks>表示中の測定情報ラベルを画面と同じ並びで印刷する(タイトル・判定は印刷済み)</remarks>
    Private Sub PrDoc_List_PrintInfo(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                     ByVal Arg_PrintInf As Sct_PrtInf, _
                                     ByRef Sng_Top_Page As Single)
        ' Reproduces the info panel on paper by drawing each label at its on-screen offset,
        ' relative to the topmost label.
        Dim Sng_Left As Single = e.MarginBounds.Left
        Dim Sng_Bottom As Single = 0
        Dim Sng_Y As Single
        Dim Int_Top As Integer = Integer.MaxValue

        ' 一番上のラベル(タイトル以外)を基準にする
        For Each Ctl As Control In Pnl_Info.Controls
            If TypeOf Ctl Is Label AndAlso Ctl.Visible AndAlso Ctl IsNot Lbl_Title AndAlso Ctl IsNot Lbl_Judgment Then
                Int_Top = Math.Min(Int_Top, Ctl.Top)
            End If
        Next
        ' If the panel has no visible label besides the title and judgment, nothing is drawn and
        ' Sng_Top_Page is left unchanged, so no separator line is printed.
        If Int_Top = Integer.MaxValue Then Exit Sub

        ' Content starts half a row below the underline, for example 97 + 7 = 104.
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height / 2
        For Each Ctl As Control In Pnl_Info.Controls
            If TypeOf Ctl Is Label AndAlso Ctl.Visible AndAlso Ctl IsNot Lbl_Title AndAlso Ctl IsNot Lbl_Judgment Then
                ' Screen pixel offsets are used directly as page units. Example: labels at Top 10
                ' and 40 print at y 104 and 134, and Sng_Bottom becomes 148. Drawing order does
                ' not matter because each y comes from Top.
                Sng_Y = Sng_Top_Page + (Ctl.Top - Int_Top)
                Using Brs As New SolidBrush(Ctl.ForeColor)
                    e.Graphics.DrawString(Ctl.Text, Arg_PrintInf.PrtFont_Body, Brs, Sng_Left + Ctl.Left, Sng_Y)
                End Using
                Sng_Bottom = Math.Max(Sng_Bottom, Sng_Y + Arg_PrintInf.Sng_Item_Height)
            End If
        Next

        ' The separator goes one row below the lowest label, at 162 in the example, and the caller
        ' gets the position one more row down, 176.
        Sng_Top_Page = Sng_Bottom + Arg_PrintInf.Sng_Item_Height
        ' 区切り線
        Using Pen_Line As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(Pen_Line, Sng_Left, Sng_Top_Page, e.MarginBounds.Right, Sng_Top_Page)
        End Using
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height

    End Sub

    ''' <summary>
    ''' 一覧(1頁目) 区間試験項目の印刷
    ''' </summary>
    ''' <param name="e">印刷イベント</param>
    ''' <param name="Arg_PrintInf">行の高さ・本文フォント</param>
    ''' <param name="Sng_Top_Page">印刷位置(項目の下へ進む)</param>
    ''' <param name="Usc_Name">印刷する項目</param>
    Private Sub PrDoc_List_Print(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                 ByVal Arg_PrintInf As Sct_PrtInf, _
                                 ByRef Sng_Top_Page As Single, _
                                 ByVal Usc_Name As Usc_EN_Interval)
        Dim Wrk_Ctrl As Sct_PrtCtrlTyp1

        With Wrk_Ctrl
            .Bol_Visible = Usc_Name.Visible
            .Str_No = Usc_Name.Lbl_No.Text
            .Str_Ttl = Usc_Name.Lbl_Ttl.Text
            .Bol_Visible1 = Usc_Name.Pnl_Pnl1.Visible
            .Str_Hantei1 = Usc_Name.Lbl_Hantei1.Text
            .Str_Value1 = Usc_Name.Lbl_Value1.Text
            .Bol_PageVisible1 = Usc_Name.Lbl_Page1.Visible
            .Str_Page1 = Usc_Name.Lbl_Page1.Text
            .Chr_Chr1 = Usc_Name.Chr_Chr1
            .Pic_Pic1 = Usc_Name.Pic_Pic1
            .Bol_Visible2 = Usc_Name.Pnl_Pnl2.Visible
            .Str_Hantei2 = Usc_Name.Lbl_Hantei2.Text
            .Str_Value2 = Usc_Name.Lbl_Value2.Text
            .Bol_PageVisible2 = Usc_Name.Lbl_Page2.Visible
            .Str_Page2 = Usc_Name.Lbl_Page2.Text
            .Chr_Chr2 = Usc_Name.Chr_Chr2
            .Pic_Pic2 = Usc_Name.Pic_Pic2
            .Lbl_Judgment1 = Usc_Name.Lbl_Judgment1
            .Lbl_Judgment2 = Usc_Name.Lbl_Judgment2
        End With

        ' A hidden item returns before Sng_Top_Page changes, so it takes no vertical space on the
        ' page.
        If Not Wrk_Ctrl.Bol_Visible Then Exit Sub

        Dim Sng_Left As Single = e.MarginBounds.Left
        ' The bold heading font is derived from the 9-point body font, so headings and body text
        ' share one size.
        Dim Fnt_Bold As New Font(Arg_PrintInf.PrtFont_Body, FontStyle.Bold)

        ' 項目番号・見出し
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height
        e.Graphics.DrawString(Wrk_Ctrl.Str_No, Fnt_Bold, Brushes.Black, Sng_Left, Sng_Top_Page)
        e.Graphics.DrawString(Wrk_Ctrl.Str_Ttl, Fnt_Bold, Brushes.Black, Sng_Left + 25, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height

        ' Each of the two test rows prints only when its sub-panel is visible on screen. A row
        ' hidden there leaves no gap in print.
        If Wrk_Ctrl.Bol_Visible1 Then
            PrDoc_List_Print_Row(e, Arg_PrintInf, Sng_Top_Page, Wrk_Ctrl.Str_Hantei1, Wrk_Ctrl.Lbl_Judgment1, Wrk_Ctrl.Str_Value1, Wrk_Ctrl.Bol_PageVisible1, Wrk_Ctrl.Str_Page1, Wrk_Ctrl.Pic_Pic1)
        End If
        If Wrk_Ctrl.Bol_Visible2 Then
            PrDoc_List_Print_Row(e, Arg_PrintInf, Sng_Top_Page, Wrk_Ctrl.Str_Hantei2, Wrk_Ctrl.Lbl_Judgment2, Wrk_Ctrl.Str_Value2, Wrk_Ctrl.Bol_PageVisible2, Wrk_Ctrl.Str_Page2, Wrk_Ctrl.Pic_Pic2)
        End If

    End Sub

    ''' <summary>
    ''' 区間試験項目の1試験(判定・値・頁・グラフ)の印刷
    ''' </summary>
    Private Sub PrDoc_List_Print_Row(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                     ByVal Arg_PrintInf As Sct_PrtInf, _
                                     ByRef Sng_Top_Page As Single, _
                                     ByVal Str_Hantei As String, _
                                     ByVal Lbl_Judge As Label, _
                                     ByVal Str_Value As String, _
                                     ByVal Bol_PageVisible As Boolean, _
                                     ByVal Str_Page As String, _
                                     ByVal Pic_Img As PictureBox)
        ' Row text is indented 25 units, to line up under the item title. The graph column starts
        ' a further 200 to the right.
        Dim Sng_Left As Single = e.MarginBounds.Left + 25
        Dim Sng_Right As Single = e.MarginBounds.Right
        ' Each test row is three body rows tall (42 units). The value line is drawn inside that
        ' block, one row under the judgment line.
        Dim Sng_ImgHeight As Single = Arg_PrintInf.Sng_Item_Height * 3
        Dim Sng_ImgWidth As Single

        e.Graphics.DrawString(Str_Hantei, Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Left, Sng_Top_Page)
        ' The judgment label is optional. When present, it is drawn 110 units right in bold, in
        ' its screen colour.
        If Lbl_Judge IsNot Nothing Then
            Using Brs As New SolidBrush(Lbl_Judge.ForeColor)
                e.Graphics.DrawString(Lbl_Judge.Text, New Font(Arg_PrintInf.PrtFont_Body, FontStyle.Bold), Brs, Sng_Left + 110, Sng_Top_Page)
            End Using
        End If
        e.Graphics.DrawString(Str_Value, Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Left, Sng_Top_Page + Arg_PrintInf.Sng_Item_Height)
        If Bol_PageVisible Then
            e.Graphics.DrawString(Str_Page, Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Right - 40, Sng_Top_Page)
        End If

        ' グラフ(高さ3行に縮小)
        If Pic_Img.Image IsNot Nothing Then
            ' The graph is scaled to the 42-unit height while keeping its aspect ratio, and
            ' Max(…,1) avoids dividing by zero. Example: a 400×200 image becomes 84 wide. The
            ' width is capped at right − 50 − (left + 200), which is 452 with the standard
            ' margins.
            Sng_ImgWidth = CSng(Pic_Img.Image.Width * Sng_ImgHeight / Math.Max(Pic_Img.Image.Height, 1))
            Sng_ImgWidth = Math.Min(Sng_ImgWidth, Sng_Right - 50 - (Sng_Left + 200))
            e.Graphics.DrawImage(Pic_Img.Image, Sng_Left + 200, Sng_Top_Page, Sng_ImgWidth, Sng_ImgHeight)
        End If

        ' The block advances 44 units whether or not an image was drawn, so rows keep a fixed
        ' pitch.
        Sng_Top_Page = Sng_Top_Page + Sng_ImgHeight + 2

    End Sub

    ''' <summary>
    ''' 一覧(1頁目) 事象試験項目の印刷
    ''' </summary>
    ''' <param name="e">印刷イベント</param>
    ''' <param name="Arg_PrintInf">行の高さ・本文フォント</param>
    ''' <param name="Sng_Top_Page">印刷位置(項目の下へ進む)</param>
    ''' <param name="Usc_Name">印刷する項目</param>
    Private Sub PrDoc_List_Print(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                 ByVal Arg_PrintInf As Sct_PrtInf, _
                                 ByRef Sng_Top_Page As Single, _
                                 ByVal Usc_Name As Usc_EN_Event)
        Dim Wrk_Ctrl As Sct_PrtCtrlTyp2

        With Wrk_Ctrl
            .Bol_Visible = Usc_Name.Visible
            .Str_No = Usc_Name.Lbl_No.Text
            .Str_Ttl = Usc_Name.Lbl_Ttl.Text
            .Str_CountTtl = Usc_Name.Lbl_CountTtl.Text
            .Str_ValueTtl = Usc_Name.Lbl_ValueTtl.Text
            .Str_KikanTtl = Usc_Name.Lbl_KikanTtl.Text
            .Str_DataTtl1 = Usc_Name.Lbl_DataTtl1.Text
            .Str_Count1 = Usc_Name.Lbl_Count1.Text
            .Str_Value1 = Usc_Name.Lbl_Value1.Text
            .Str_ValueUnit1 = Usc_Name.Lbl_ValueUnit1.Text
            .Str_Kikan1 = Usc_Name.Lbl_Kikan1.Text
            .Str_KikanUnit1 = Usc_Name.Lbl_KikanUnit1.Text
            .Str_DataTtl2 = Usc_Name.Lbl_DataTtl2.Text
            .Str_Count2 = Usc_Name.Lbl_Count2.Text
            .Str_Value2 = Usc_Name.Lbl_Value2.Text
            .Str_ValueUnit2 = Usc_Name.Lbl_ValueUnit2.Text
            .Str_Kikan2 = Usc_Name.Lbl_Kikan2.Text
            .Str_KikanUnit2 = Usc_Name.Lbl_KikanUnit2.Text
            .Str_DataTtl3 = Usc_Name.Lbl_DataTtl3.Text
            .Str_Count3 = Usc_Name.Lbl_Count3.Text
            .Str_Value3 = Usc_Name.Lbl_Value3.Text
            .Str_ValueUnit3 = Usc_Name.Lbl_ValueUnit3.Text
            .Str_Kikan3 = Usc_Name.Lbl_Kikan3.Text
            .Str_KikanUnit3 = Usc_Name.Lbl_KikanUnit3.Text
            .Str_Page = Usc_Name.Lbl_Page.Text
            .Lbl_Judgment = Usc_Name.Lbl_Judgment
        End With

        ' As with interval items, an invisible event item is skipped without moving the print
        ' position.
        If Not Wrk_Ctrl.Bol_Visible Then Exit Sub

        Dim Sng_Left As Single = e.MarginBounds.Left
        Dim Sng_Right As Single = e.MarginBounds.Right
        Dim Fnt_Bold As New Font(Arg_PrintInf.PrtFont_Body, FontStyle.Bold)
        Dim Sf_Right As New StringFormat
        ' The four column x positions are fixed offsets, for example 75, 250, 430 and 610 with a
        ' 50-unit left margin. The first column is left-aligned. The other three use Far
        ' alignment, so their text ends at those x positions.
        Dim Sng_Col() As Single = {Sng_Left + 25, Sng_Left + 200, Sng_Left + 380, Sng_Left + 560}
        Sf_Right.Alignment = StringAlignment.Far

        ' 項目番号・見出し・判定・頁
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height
        e.Graphics.DrawString(Wrk_Ctrl.Str_No, Fnt_Bold, Brushes.Black, Sng_Left, Sng_Top_Page)
        e.Graphics.DrawString(Wrk_Ctrl.Str_Ttl, Fnt_Bold, Brushes.Black, Sng_Left + 25, Sng_Top_Page)
        If Wrk_Ctrl.Lbl_Judgment IsNot Nothing Then
            Using Brs As New SolidBrush(Wrk_Ctrl.Lbl_Judgment.ForeColor)
                e.Graphics.DrawString(Wrk_Ctrl.Lbl_Judgment.Text, Fnt_Bold, Brs, Sng_Left + 200, Sng_Top_Page)
            End Using
        End If
        e.Graphics.DrawString(Wrk_Ctrl.Str_Page, Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Right - 40, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height

        ' 表(見出し + 3相)
        Dim Ary_Line(,) As String = {{"", Wrk_Ctrl.Str_CountTtl, Wrk_Ctrl.Str_ValueTtl, Wrk_Ctrl.Str_KikanTtl}, _
                                     {Wrk_Ctrl.Str_DataTtl1, Wrk_Ctrl.Str_Count1, Wrk_Ctrl.Str_Value1 & " " & Wrk_Ctrl.Str_ValueUnit1, Wrk_Ctrl.Str_Kikan1 & " " & Wrk_Ctrl.Str_KikanUnit1}, _
                                     {Wrk_Ctrl.Str_DataTtl2, Wrk_Ctrl.Str_Count2, Wrk_Ctrl.Str_Value2 & " " & Wrk_Ctrl.Str_ValueUnit2, Wrk_Ctrl.Str_Kikan2 & " " & Wrk_Ctrl.Str_KikanUnit2}, _
                                     {Wrk_Ctrl.Str_DataTtl3, Wrk_Ctrl.Str_Count3, Wrk_Ctrl.Str_Value3 & " " & Wrk_Ctrl.Str_ValueUnit3, Wrk_Ctrl.Str_Kikan3 & " " & Wrk_Ctrl.Str_KikanUnit3}}
        ' Row 0 holds the column titles with an empty first cell. Rows 1 to 3 are the three
        ' phases, with value and unit, and duration and unit, joined by a space. Each row advances
        ' one body row.
        For Idx_Row As Integer = 0 To 3
            e.Graphics.DrawString(Ary_Line(Idx_Row, 0), Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Col(0), Sng_Top_Page)
            For Idx_Col As Integer = 1 To 3
                e.Graphics.DrawString(Ary_Line(Idx_Row, Idx_Col), Arg_PrintInf.PrtFont_Body, Brushes.Black, Sng_Col(Idx_Col), Sng_Top_Page, Sf_Right)
            Next
            Sng_Top_Page = Sng_Top_Page + Arg_PrintInf.Sng_Item_Height
        Next

    End Sub
End Class
