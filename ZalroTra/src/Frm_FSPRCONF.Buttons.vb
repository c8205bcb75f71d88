' Runs the form's buttons: fills the retention-period fields from the data file, sets the output
' check boxes in bulk, and produces three outputs: a report preview, a paged list preview and a
' CSV export. The report and the list share one preview dialog. Its toolbar is rebuilt on each
' opening with a print button and a PDF button, wired to handlers for the document being shown.
' For the list, Fnc_GetPageAllCnt must run before the preview. It scans the data file within the
' chosen time range, gathers per-column statistics and sets the row, column and page counts.
' Fnc_Print_List_Dlg later turns those counts into start and end windows. Every output first
' passes Fnc_CheckInput.
Option Strict On

Imports CyteVik.Mod_MCALKEWC
Imports CyteVik.Mod_MCALUTIL

Imports System.Text


Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form


#Region "一覧の設定"
    ''' <summary>
    ''' The start time comes from Header_Start, with underscores turned into spaces so CDate can
    ''' parse it. The end time comes from Header_Stop, or from the file's bottom timestamp when
    ''' Header_Stop is empty.
    ''' </summary>
    Public Sub RefreshDisplay()

        'エラーは無視して処理を継続する
        On Error Resume Next

        Me.SuspendLayout()

        ' The data file object is pointed at the current file before its timestamp properties are
        ' read below.
        Prv_DataFile.FileName = Prv_DataFileName

        Dim Wk_YmdHmsStrStr As String = Com6315.Header_Start.Replace("_", " ")
        Dim Wk_YmdHmsStrEnd As String = If(Com6315.Header_Stop <> "", Com6315.Header_Stop.Replace("_", " "), Prv_DataFile.FileDateTimeBtm)
        Txt_DataHoji_Sta.Text = CDate(Wk_YmdHmsStrStr).ToShortDateString & " " & CDate(Wk_YmdHmsStrStr).ToLongTimeString
        Txt_DataHoji_End.Text = CDate(Wk_YmdHmsStrEnd).ToShortDateString & " " & CDate(Wk_YmdHmsStrEnd).ToLongTimeString
        ' The span is shown as days, hours, minutes and seconds with resource suffixes; for
        ' example, 1 day 2:03:04 becomes "1", TitleDays, "2", TitleHour, "3", TitleMinute, "4",
        ' TitleSecond.
        Dim Ts_YmdHmsEnd As TimeSpan = CDate(Wk_YmdHmsStrEnd) - CDate(Wk_YmdHmsStrStr)
        Txt_DataHojiKikan.Text = Ts_YmdHmsEnd.Days.ToString & My.Resources.TitleDays &
           Ts_YmdHmsEnd.Hours.ToString & My.Resources.TitleHour &
           Ts_YmdHmsEnd.Minutes.ToString & My.Resources.TitleMinute &
           Ts_YmdHmsEnd.Seconds.ToString & My.Resources.TitleSecond

        ' Both the date picker and the time picker get the full value; Fnc_GetPageAllCnt later
        ' combines the date part of one with the HH:mm:ss of the other.
        Dtp_PrtOutDate_Sta.Value = CDate(Wk_YmdHmsStrStr)
        Dtp_PrtOutTime_Sta.Value = CDate(Wk_YmdHmsStrStr)
        Dtp_PrtOutDate_End.Value = CDate(Wk_YmdHmsStrEnd)
        Dtp_PrtOutTime_End.Value = CDate(Wk_YmdHmsStrEnd)


        ' DateDiff with "m" counts calendar-month boundaries crossed, not elapsed time, so the
        ' last day of one month to the first of the next gives 1. A result of zero or less
        ' disables the monthly-average box, and nothing in this method enables it again.
        If DateDiff("m", CDate(Prv_DataFile.FileDateTimeTop), CDate(Wk_YmdHmsStrEnd)) <= 0 Then
            '１月以内のデータ
            Chk_EleRyo_Mo_Avg.Enabled = False
        End If

        Me.ResumeLayout()
        Me.BringToFront()

    End Sub

#End Region

    ''' <summary>
    ''' The mode is matched case-insensitively: "TRUE" or "FALSE" sets every box, and "DEFAULT"
    ''' checks all but the monthly and half-year averages. Any other string changes no check, but
    ''' the per-circuit rule below still runs.
    ''' </summary>
    Private Sub Fnc_SetAllCheck(ByVal Arg_Mode As String)

        Select Case Arg_Mode.ToUpper

            Case "TRUE", "FALSE"
                ' CBool accepts the caller's original casing because the Select has already
                ' limited it to the two boolean words.
                Dim Wk_Bl As Boolean = CBool(Arg_Mode)
                Chk_EleRyo_All.Checked = Wk_Bl
                Chk_EleRyo_WD_Avg.Checked = Wk_Bl
                Chk_EleRyo_WE_Avg.Checked = Wk_Bl
                Chk_EleRyo_Ykn.Checked = Wk_Bl
                ' A disabled monthly-average box keeps whatever state it had.
                If Chk_EleRyo_Mo_Avg.Enabled Then
                    Chk_EleRyo_Mo_Avg.Checked = Wk_Bl
                End If
                Chk_EleRyo_HY_Avg.Checked = Wk_Bl
                Chk_Oil.Checked = Wk_Bl
                Chk_Co2.Checked = Wk_Bl
                Chk_Pay.Checked = Wk_Bl
                Chk_Ele.Checked = Wk_Bl
                Chk_ChPara_Volt.Checked = Wk_Bl
                Chk_ChPara_Curr.Checked = Wk_Bl
                Chk_ChPara_Yko_Ele.Checked = Wk_Bl
                Chk_ChPara_Hso_Ele.Checked = Wk_Bl
                Chk_ChPara_Mko_Ele.Checked = Wk_Bl
                Chk_ChPara_Rkr.Checked = Wk_Bl

            Case "DEFAULT"
                Chk_EleRyo_All.Checked = True
                Chk_EleRyo_WD_Avg.Checked = True
                Chk_EleRyo_WE_Avg.Checked = True
                Chk_EleRyo_Ykn.Checked = True
                If Chk_EleRyo_Mo_Avg.Enabled Then
                    Chk_EleRyo_Mo_Avg.Checked = False
                End If
                Chk_EleRyo_HY_Avg.Checked = False
                Chk_Oil.Checked = True
                Chk_Co2.Checked = True
                Chk_Pay.Checked = True
                Chk_Ele.Checked = True
                Chk_ChPara_Volt.Checked = True
                Chk_ChPara_Curr.Checked = True
                Chk_ChPara_Yko_Ele.Checked = True
                Chk_ChPara_Hso_Ele.Checked = True
                Chk_ChPara_Mko_Ele.Checked = True
                Chk_ChPara_Rkr.Checked = True

        End Select

        '回路毎設定データがない場合は、チェックが入らないようにする
        With Prv_DataFile.MeasureData

            ' With no wiring in the header, the six per-circuit boxes are forced off and disabled
            ' whatever the mode set above. Otherwise they are only re-enabled, and keep the checks
            ' set by the Select.
            If .HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                Chk_ChPara_Volt.Checked = False
                Chk_ChPara_Volt.Enabled = False
                Chk_ChPara_Curr.Checked = False
                Chk_ChPara_Curr.Enabled = False
                Chk_ChPara_Yko_Ele.Checked = False
                Chk_ChPara_Yko_Ele.Enabled = False
                Chk_ChPara_Hso_Ele.Checked = False
                Chk_ChPara_Hso_Ele.Enabled = False
                Chk_ChPara_Mko_Ele.Checked = False
                Chk_ChPara_Mko_Ele.Enabled = False
                Chk_ChPara_Rkr.Checked = False
                Chk_ChPara_Rkr.Enabled = False
            Else
                '回路毎設定データがある場合
                Chk_ChPara_Volt.Enabled = True
                Chk_ChPara_Curr.Enabled = True
                Chk_ChPara_Yko_Ele.Enabled = True
                Chk_ChPara_Hso_Ele.Enabled = True
                Chk_ChPara_Mko_Ele.Enabled = True
                Chk_ChPara_Rkr.Enabled = True
            End If

        End With

    End Sub

    Private Sub Btn_AllChk_Click(sender As Object, e As EventArgs) Handles Btn_AllChk.Click
        Fnc_SetAllCheck("True")
    End Sub

    Private Sub Btn_AllClr_Click(sender As Object, e As EventArgs) Handles Btn_AllClr.Click
        Fnc_SetAllCheck("False")
    End Sub

    Private Sub Btn_Def_Click(sender As Object, e As EventArgs) Handles Btn_Def.Click
        Fnc_SetAllCheck("Default")
    End Sub

    ''' <summary>
    ''' Prints the report only when Fnc_CheckInput passes; unlike the list, it does not require
    ''' Prv_Cnt_OutputItem to be positive.
    ''' </summary>
    Private Sub Btn_PrtRpt_Click(sender As Object, e As EventArgs) Handles Btn_PrtRpt.Click

        Sts_Msg.Text = ""

        '使用する項目一別出力入力チェック
        Dim Wk_RtBl As Boolean = Fnc_CheckInput()

        If Wk_RtBl Then

            '帳票印刷制御初期化
            Prv_ReportInit = True

            '印刷本体の設定
            PrDoc_Report.DefaultPageSettings.Landscape = False
            ' Margins and paper size are in hundredths of an inch: 0.7 in left and right, 0.6 in
            ' top, 0.5 in bottom, on an 8.27 by 11.69 in A4 sheet.
            PrDoc_Report.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(70, 70, 60, 50)
            PrDoc_Report.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)

            '印刷ボタン付きのダイアログに変更
            Dim dlg As ToolStrip = Fnc_PreviewToolStrip(PpDia_ReportList)
            ' The built-in first button's image is kept so the replacement print button looks the
            ' same.
            Dim img As Image = dlg.Items.Item(0).Image
            Dim pr As New ToolStripButton()
            Dim pdf As New ToolStripButton()

            ' On a second opening, item 0 is the print button added last time and the next item is
            ' the old PDF button. Both are removed, so the toolbar never gains duplicates and the
            ' old handlers leave with their buttons.
            dlg.Items.RemoveAt(0)
            If dlg.Items.Item(0).ToolTipText = My.Resources.PdfOut Then
                'に変更済の場合は削除する
                dlg.Items.RemoveAt(0)
            End If

            pr.Image = img
            pr.ToolTipText = My.Resources.Print
            dlg.Items.Insert(0, pr)
            pdf.Image = My.Resources.PDF_Out
            pdf.ToolTipText = My.Resources.PdfOut
            dlg.Items.Insert(1, pdf)
            ' New buttons are created on every opening, so each click is wired only to the handler
            ' for the document now being previewed.
            AddHandler pr.Click, AddressOf Fnc_Print_Report_Dlg
            AddHandler pdf.Click, AddressOf Fnc_PDF_ReportOut_Dlg

            '文書のページ設定
            PpDia_ReportList.PrintPreviewControl.StartPage = 0

            '印刷ダイアログ表示
            PpDia_ReportList.Document = PrDoc_Report
            Fnc_ShowPreview(PpDia_ReportList)

        End If

    End Sub

    ''' <summary>
    ''' AllowSomePages is off, so the user cannot pick a page range and the whole report is sent to
    ''' the printer.
    ''' </summary>
    Private Sub Fnc_Print_Report_Dlg(ByVal sender As Object, ByVal e As System.EventArgs) Handles PpDia_ReportList.Click

        PrDia_ReportList.AllowSomePages = False
        PrDia_ReportList.Document = PrDoc_Report
        If PrDia_ReportList.ShowDialog() = DialogResult.OK Then

            '帳票印刷開始
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_Report.PrintController = New System.Drawing.Printing.StandardPrintController
            PrDoc_Report.Print()

            'メッセージクリア
            Sts_Msg.Text = ""

            'プログレスバークリア
            Prv_ProgBar.Clear()

        End If

    End Sub

    Private Sub Fnc_PDF_ReportOut_Dlg(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The PDF dialog receives the report document itself. It is disposed explicitly because a
        ' form shown with ShowDialog is not disposed when it closes.
        Dim Dlg_PDFOut As New Frm_FSDLPDFF
        Dlg_PDFOut.Doc_PrintData = PrDoc_Report
        Dlg_PDFOut.ShowDialog()
        Dlg_PDFOut.Dispose()

    End Sub

    ''' <summary>
    ''' The list requires at least one output item before the date check, and uses a 0.55 in top
    ''' margin where the report uses 0.6 in.
    ''' </summary>
    Private Sub Btn_PrtLst_Click(sender As Object, e As EventArgs) Handles Btn_PrtLst.Click

        Sts_Msg.Text = ""

        '一覧印刷制御初期化
        Dim Wk_RtBl As Boolean = True

        '出力項目 入力チェック
        If Wk_RtBl Then
            If Prv_Cnt_OutputItem <= 0 Then
                MessageBox.Show(My.Resources.OutputItemNoneError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Wk_RtBl = False
            End If
        End If

        'データ抽出日時 入力チェック
        If Wk_RtBl Then
            Wk_RtBl = Fnc_CheckInput()
        End If

        If Wk_RtBl Then

            '印刷本体の設定
            PrDoc_List.DefaultPageSettings.Landscape = False
            PrDoc_List.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(70, 70, 55, 50)
            PrDoc_List.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)

            '印刷ボタン付きのダイアログに変更
            Dim dlg As ToolStrip = Fnc_PreviewToolStrip(PpDia_ReportList)
            Dim img As Image = dlg.Items.Item(0).Image
            Dim pr As New ToolStripButton()
            Dim pdf As New ToolStripButton()

            dlg.Items.RemoveAt(0)
            If dlg.Items.Item(0).ToolTipText = My.Resources.PdfOut Then
                'に変更済の場合は削除する
                dlg.Items.RemoveAt(0)
            End If
            pr.Image = img
            pr.ToolTipText = My.Resources.Print
            dlg.Items.Insert(0, pr)
            pdf.Image = My.Resources.PDF_Out
            pdf.ToolTipText = My.Resources.PdfOut
            dlg.Items.Insert(1, pdf)
            AddHandler pr.Click, AddressOf Fnc_Print_List_Dlg
            AddHandler pdf.Click, AddressOf Fnc_PDF_ListOut_Dlg

            ' Sets Prv_LstPrt_Row_All and Prv_LstPrt_Page_All, which gate the preview below. It
            ' rethrows any read error, which then leaves this handler.
            Fnc_GetPageAllCnt()

            ' The preview opens only when at least one row falls within the range and at least one page results.
            If Prv_LstPrt_Row_All > 0 And Prv_LstPrt_Page_All > 0 Then
                ' The print time is captured once here, and the page, row, column and pack cursors
                ' are reset for the preview's rendering.
                Prv_LstPrt_YmdHms = Now.ToShortDateString & " " & Now.ToLongTimeString
                Prv_LstPrt_Current_Page = 1
                Prv_LstPrt_Current_Row = 0
                Prv_LstPrt_Current_Col = 1
                Prv_LstPrt_Current_Pac = 1

                '文書のページ設定
                PpDia_ReportList.PrintPreviewControl.StartPage = 0

                '印刷ダイアログ表示
                PpDia_ReportList.Document = PrDoc_List
                Fnc_ShowPreview(PpDia_ReportList)

                'メッセージクリア
                Sts_Msg.Text = ""

                'プログレスバークリア
                Prv_ProgBar.Clear()

            End If

        End If

    End Sub

    ''' <summary>
    ''' The page range is limited to 1 through min(max(page count, 1), CONST_PRT_PAGE_MAX); the Max
    ''' keeps the maximum at least 1 even when there are no pages.
    ''' </summary>
    Private Sub Fnc_Print_List_Dlg(ByVal sender As Object, e As System.EventArgs) Handles PpDia_ReportList.Click

        PrDia_ReportList.AllowSomePages = True
        PrDia_ReportList.Document = PrDoc_List
        PrDia_ReportList.PrinterSettings.MinimumPage = 1
        PrDia_ReportList.PrinterSettings.MaximumPage = Math.Min(Math.Max(Prv_LstPrt_Page_All, 1), CONST_PRT_PAGE_MAX)
        PrDia_ReportList.PrinterSettings.FromPage = PrDia_ReportList.PrinterSettings.MinimumPage
        PrDia_ReportList.PrinterSettings.ToPage = Math.Min(PrDia_ReportList.PrinterSettings.MaximumPage, CONST_PRT_PAGE_MAX)

        If PrDia_ReportList.ShowDialog() = DialogResult.OK Then

            ' The cursors are reset before printing, because the preview may have advanced them.
            Prv_LstPrt_Current_Page = 1
            Prv_LstPrt_Current_Row = 0
            Prv_LstPrt_Current_Col = 1
            Prv_LstPrt_Current_Pac = 1

            ' The chosen pages are converted into data windows. Each page holds 60 rows and 4
            ' columns, and Prv_LstPrt_Col_Pcnt pages run across each 60-row pack.
            Prv_LstPrt_Page_Sta = PrDia_ReportList.PrinterSettings.FromPage
            Prv_LstPrt_Page_End = PrDia_ReportList.PrinterSettings.ToPage

            Dim Wk_Int As Integer
            Dim Wk_Idx As Integer

            ' Example: with 3 pages per pack, FromPage 5 gives ceiling(5/3) = 2, so Row_Sta = 61;
            ' ToPage 7 gives ceiling(7/3) = 3, so Row_End = min(180, Row_All).
            Wk_Int = CInt(Math.Ceiling(CDbl(Prv_LstPrt_Page_Sta) / CDbl(Prv_LstPrt_Col_Pcnt)))
            Prv_LstPrt_Row_Sta = (60 * (Wk_Int - 1)) + 1
            Wk_Int = CInt(Math.Ceiling(CDbl(Prv_LstPrt_Page_End) / CDbl(Prv_LstPrt_Col_Pcnt)))
            Prv_LstPrt_Row_End = Math.Min(60 * Wk_Int, Prv_LstPrt_Row_All)
            Wk_Int = 0
            Wk_Idx = 1
            ' Steps through pages 1 to FromPage, cycling the in-pack position from 1 to Col_Pcnt.
            ' For page 5 with 3 per pack, the position runs 1, 2, 3, 1, 2 and ends at 2 in pack 2,
            ' so Col_Sta = 5 and Pac_Sta = 2.
            For Loop_cnt As Integer = 1 To Prv_LstPrt_Page_Sta
                Wk_Int = Wk_Int + 1
                If Wk_Int > Prv_LstPrt_Col_Pcnt Then
                    Wk_Int = 1
                    Wk_Idx = Wk_Idx + 1
                End If
            Next
            Prv_LstPrt_Col_Sta = (4 * (Wk_Int - 1)) + 1
            Prv_LstPrt_Pac_Sta = Wk_Idx
            Wk_Int = 0
            Wk_Idx = 1
            ' The same walk for ToPage: page 7 with 3 per pack ends at position 1 in pack 3, so
            ' Col_End = 4 and Pac_End = 3.
            For Loop_cnt As Integer = 1 To Prv_LstPrt_Page_End
                Wk_Int = Wk_Int + 1
                If Wk_Int > Prv_LstPrt_Col_Pcnt Then
                    Wk_Int = 1
                    Wk_Idx = Wk_Idx + 1
                End If
            Next
            Prv_LstPrt_Col_End = (4 * Wk_Int)
            Prv_LstPrt_Pac_End = Wk_Idx

            '一覧印刷開始
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_List.PrintController = New System.Drawing.Printing.StandardPrintController
            PrDoc_List.Print()

            'メッセージクリア
            Sts_Msg.Text = ""

            'プログレスバークリア
            Prv_ProgBar.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Only the page, pack and row-start cursors are reset before the PDF dialog takes the list
    ''' document; the other windows keep their current values.
    ''' </summary>
    Private Sub Fnc_PDF_ListOut_Dlg(ByVal sender As Object, e As System.EventArgs)

        Dim Dlg_PDFOut As New Frm_FSDLPDFF
        Prv_LstPrt_Current_Page = 1
        Prv_LstPrt_Current_Pac = 1
        Prv_LstPrt_Row_Sta = 1
        Dlg_PDFOut.Doc_PrintData = PrDoc_List
        Dlg_PDFOut.ShowDialog()
        Dlg_PDFOut.Dispose()

    End Sub

#Region "印刷ページの取得"
    ''' <summary>
    ''' Works in two passes. First it picks the power codes to list from the GraphCodeInfoPower
    ''' settings and the wiring dictionaries. Then it streams the data file, counting in-range rows
    ''' and keeping per-column sums, counts, maxima, minima and their times. Finally it derives the
    ''' page counts.
    ''' </summary>
    Private Sub Fnc_GetPageAllCnt()

        Dim Wk_Str() As String = {}
        Dim Wk_AddValueAry As String()
        Dim Wk_SplitAry As String()
        Dim Wk_Rec As Boolean
        Dim Wk_Yk As Boolean
        Dim Wk_Hs As Boolean
        Dim Wk_Hs2 As Boolean
        Dim Wk_Mk As Boolean
        Dim Wk_Rk As Boolean
        Dim Wk_Ykn As Boolean
        Dim Wk_Loop As Integer
        Dim Wk_Cnt As Integer
        Dim Wk_Dic As Generic.Dictionary(Of String, String)
        Dim Wk_Dic2 As Generic.Dictionary(Of String, String)
        Dim Wk_Dt As Date
        Dim Wk_Sta As Date
        Dim Wk_End As Date
        Dim Wk_Chk As Boolean
        Dim Wk_Idx As Integer
        Dim Wk_Idx_Col As Integer
        Dim Wk_Stream As IO.StreamReader
        Dim Wk_Line As String
        Dim Wk_Line_Last As String
        Dim Wk_ValStr As String
        Dim Wk_Code As String
        Dim Wk_ValStrAry() As String
        Dim Wk_HenkanAry() As String
        Dim Wk_Henkan As String

        Wk_ValStr = ""
        Wk_Line_Last = ""
        Wk_Chk = False
        Wk_Henkan = ""
        Wk_Idx_Col = 0

        ' Each bound joins the date picker's date with the time picker's HH:mm:ss.
        Wk_Sta = Date.Parse(Dtp_PrtOutDate_Sta.Value.ToShortDateString & " " & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss"))
        Wk_End = Date.Parse(Dtp_PrtOutDate_End.Value.ToShortDateString & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss"))
        ' A data row is used only when its last field index is at least this count, that is, when
        ' it has more than Wk_HeadCnt fields.
        Dim Wk_HeadCnt As Integer = WiringHeadCount()

        Prv_LstPrt_Col_All = 0

        With Prv_DataFile.MeasureData
            '測定現場の場合
            If .HeadInfo.WIRING(0) = CONST_VAL_NULL Then
                ' With no wiring in the header, the codes are checked against two summary wiring
                ' dictionaries. Otherwise both variables load the same header wiring, and only
                ' Wk_Dic is read in that branch.
                Wk_Dic = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring1)
                Wk_Dic2 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(SumWiring2)
            Else
                '帳票の場合
                Wk_Dic = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))
                Wk_Dic2 = CType(Owner, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Prv_DataFile.MeasureData.HeadInfo.WIRING(0))
            End If

            ' Each setting entry is a comma list; fields 0, 2 and 3 are looked up as keys, and
            ' entries with fewer than four fields are skipped.
            Wk_Loop = Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", Wk_Str)
            If Wk_Loop > 0 Then
                For Loop_cnt As Integer = 0 To Wk_Loop - 1
                    Wk_SplitAry = Split(Wk_Str(Loop_cnt), ",")
                    If Wk_SplitAry.Count >= 4 Then
                        If .HeadInfo.WIRING(0) = CONST_VAL_NULL Then

                            Wk_Ykn = CBool(DicValue(Wk_Dic, Wk_SplitAry(2), "False"))
                            Wk_Hs = CBool(DicValue(Wk_Dic2, Wk_SplitAry(2), "False"))

                            Wk_Yk = CBool(DicValue(Wk_Dic, Wk_SplitAry(3), "False"))
                            Wk_Hs2 = CBool(DicValue(Wk_Dic2, Wk_SplitAry(3), "False"))

                            Wk_Mk = CBool(DicValue(Wk_Dic, Wk_SplitAry(0), "False"))
                            Wk_Rk = CBool(DicValue(Wk_Dic2, Wk_SplitAry(0), "False"))

                            ' Each of the three keys passes if either dictionary marks it True.
                            ' The code is then dropped when its color lookup returns the "------"
                            ' fallback.
                            Wk_Rec = (Wk_Ykn Or Wk_Hs) And (Wk_Yk Or Wk_Hs2) And (Wk_Mk Or Wk_Rk)
                            If Wk_Rec Then
                                Wk_Code = Wk_SplitAry(0)
                                Wk_Line = DicValue(Com6315.Env.DicGraphColorSum, Wk_Code, "------")
                                If Wk_Line = "------" Then
                                    Wk_Rec = False
                                End If
                            End If
                        Else
                            Wk_Ykn = CBool(DicValue(Wk_Dic, Wk_SplitAry(3), "False"))
                            Wk_Hs = CBool(DicValue(Wk_Dic, Wk_SplitAry(2), "False"))
                            Wk_Mk = CBool(DicValue(Wk_Dic, Wk_SplitAry(0), "False"))
                            ' With header wiring, all three keys must be True in the single
                            ' dictionary, and no color check is made.
                            Wk_Rec = Wk_Ykn And Wk_Hs And Wk_Mk
                        End If
                    Else
                        Wk_Rec = False
                    End If

                    ' Accepted codes are appended as a comma list; for example, accepting A and
                    ' then C gives "A,C" and Prv_LstPrt_Col_All = 2.
                    If Wk_Rec Then
                        Prv_LstPrt_Col_All = Prv_LstPrt_Col_All + 1
                        If Wk_ValStr <> "" Then
                            Wk_ValStr = Wk_ValStr & ","
                        End If
                        Wk_ValStr = Wk_ValStr & Wk_SplitAry(0)
                    End If
                Next
            End If

        End With

        ' The loops below are bounded by Prv_LstPrt_Col_All, not by the length of this array.
        Prv_Ary_Col = Split(Wk_ValStr, ",")

        ' ReDim n gives elements 0 to n, one more than the columns used. Without Preserve it also
        ' clears the previous sums and extremes, so each call starts fresh.
        ReDim Prv_Ary_Head_Avg(Prv_LstPrt_Col_All)
        ReDim Prv_Ary_Head_Max(Prv_LstPrt_Col_All)
        ReDim Prv_Ary_Head_Min(Prv_LstPrt_Col_All)
        ReDim Prv_Ary_Head_MaxTime(Prv_LstPrt_Col_All)
        ReDim Prv_Ary_Head_MinTime(Prv_LstPrt_Col_All)
        ReDim Prv_Ary_Head_Data_Cnt(Prv_LstPrt_Col_All)

        Dim Wk_dValue As Double

        With Sts_Msg
            .Text = My.Resources.IngComp
        End With
        With Prv_ProgBar
            .Minimum = 0
            .Maximum = Prv_DataFile.FileRec
            .Clear()
        End With

        Wk_Cnt = 0

        Prv_LstPrt_Row_All = 0

        Wk_Stream = New IO.StreamReader(Prv_DataFile.FileName, System.Text.Encoding.Default)

        Try
            ' A code's index in this name list is its field position in each data row. The names
            ' come from the file, or from Com6315.GraphDataName when the file yields none.
            Wk_ValStrAry = Com6315.GetGraphDataNames(Prv_DataFile.FileName)
            If Wk_ValStrAry Is Nothing OrElse Wk_ValStrAry.Length = 0 Then
                Wk_ValStrAry = Com6315.GraphDataName
            End If
            Do Until Wk_Stream.EndOfStream

                Wk_Cnt = Wk_Cnt + 1
                '単位時間データの内、有効な行数分処理を行う
                Prv_ProgBar.Value = Wk_Cnt

                Wk_Line = Wk_Stream.ReadLine

                ' Lines up to and including the first one containing "DATE,TIME," are treated as
                ' header and skipped. Every later line is treated as data.
                If Wk_Chk = False Then
                    If Wk_Line.IndexOf("DATE,TIME,") >= 0 Then
                        Wk_Chk = True
                    End If
                Else
                    '単位時間データ処理
                    Wk_HenkanAry = Split(Wk_Line, ",")
                    Wk_Loop = Wk_HenkanAry.Length - 1

                    ' Rows that are too short, or whose first two fields do not parse as a date
                    ' and time, are silently skipped.
                    If Wk_Loop >= Wk_HeadCnt AndAlso DateTime.TryParse(Wk_HenkanAry(0) & " " & Wk_HenkanAry(1), Wk_Dt) Then
                        ' The range is inclusive. The first row later than the end stops the scan,
                        ' so rows after it are never read.
                        If Wk_Dt >= Wk_Sta And Wk_Dt <= Wk_End Then
                            Prv_LstPrt_Row_All = Prv_LstPrt_Row_All + 1
                            Wk_Henkan = Wk_HenkanAry(0) & " " & Wk_HenkanAry(1)
                            Wk_Line_Last = CDate(Wk_Henkan).ToShortDateString & " " & CDate(Wk_Henkan).ToLongTimeString

                            For Wk_Loop2 As Integer = 0 To Prv_LstPrt_Col_All - 1

                                Wk_Idx = Array.IndexOf(Wk_ValStrAry, Prv_Ary_Col(Wk_Loop2))
                                If 0 <= Wk_Idx Then

                                    ' Prv_Ary_Head_Avg holds a running sum, not an average.
                                    ' Data_Cnt counts only the values that parsed, so rows with
                                    ' unparsable fields do not dilute the sum.
                                    If Utl_TryParseDouble(Wk_HenkanAry(Wk_Idx), Wk_dValue) Then
                                        Prv_Ary_Head_Avg(Wk_Loop2) = Prv_Ary_Head_Avg(Wk_Loop2) + Wk_dValue
                                        Prv_Ary_Head_Data_Cnt(Wk_Loop2) = Prv_Ary_Head_Data_Cnt(Wk_Loop2) + 1

                                        ' The empty-time test covers a column whose first parsable
                                        ' value comes after the first in-range row. Without it,
                                        ' the 0 left by ReDim would stand. For example, with
                                        ' values -5 then -3, the max becomes -5 and then -3, not
                                        ' 0.
                                        If Prv_LstPrt_Row_All = 1 Or (Wk_dValue > Prv_Ary_Head_Max(Wk_Loop2)) Or Prv_Ary_Head_MaxTime(Wk_Loop2) = "" Then
                                            Prv_Ary_Head_Max(Wk_Loop2) = Wk_dValue
                                            Prv_Ary_Head_MaxTime(Wk_Loop2) = Wk_Line_Last
                                        End If

                                        If Prv_LstPrt_Row_All = 1 Or (Wk_dValue < Prv_Ary_Head_Min(Wk_Loop2)) Or Prv_Ary_Head_MinTime(Wk_Loop2) = "" Then
                                            Prv_Ary_Head_Min(Wk_Loop2) = Wk_dValue
                                            Prv_Ary_Head_MinTime(Wk_Loop2) = Wk_Line_Last
                                        End If

                                    End If

                                End If

                            Next

                        ElseIf Wk_Dt > Wk_End Then

                            Exit Do

                        End If

                    End If
                End If
            Loop

            ' Counts the selected codes that actually appear among the file's column names; this
            ' count, not Prv_LstPrt_Col_All, drives column paging.
            For Wk_Loop2 As Integer = 0 To Prv_LstPrt_Col_All - 1

                Wk_Idx = Array.IndexOf(Wk_ValStrAry, Prv_Ary_Col(Wk_Loop2))
                If 0 <= Wk_Idx Then
                    Wk_Idx_Col = Wk_Idx_Col + 1
                End If

            Next


        Catch ex As Exception
            ' -1 marks a failed read, so the caller's Row_All > 0 test fails. The stream is closed
            ' before the exception is rethrown.
            Prv_LstPrt_Row_All = -1 '読み込み失敗
            Wk_Stream.Close()
            Throw ex
        End Try

        Wk_Stream.Close()

        ' Example: 130 rows and 9 present columns give ceiling(130/60) = 3 row pages and
        ' ceiling(9/4) = 3 column pages, so 9 pages in all. The total is then capped at
        ' CONST_PRT_PAGE_MAX with a warning.
        If Prv_LstPrt_Row_All > 0 And Wk_Idx_Col > 0 Then
            'データあり
            Prv_LstPrt_Row_Pcnt = CInt(Math.Ceiling(Prv_LstPrt_Row_All / 60))
            Prv_LstPrt_Col_Pcnt = CInt(Math.Ceiling(Wk_Idx_Col / 4))
            Prv_LstPrt_Page_All = Prv_LstPrt_Row_Pcnt * Prv_LstPrt_Col_Pcnt
            If Prv_LstPrt_Page_All > CONST_PRT_PAGE_MAX Then
                Prv_LstPrt_Page_All = CONST_PRT_PAGE_MAX
                MessageBox.Show(My.Resources.PrintPageMaxOver, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Prv_LstPrt_Page_Sta = 1
            Prv_LstPrt_Page_End = Prv_LstPrt_Page_All
        Else
            'データなし
            Prv_LstPrt_Row_Pcnt = 0
            Prv_LstPrt_Col_Pcnt = 0
            Prv_LstPrt_Page_All = 0
            Prv_LstPrt_Page_Sta = 0
            Prv_LstPrt_Page_End = 0
        End If
        ' The windows are reset to cover all data, with the start values at 0; Fnc_Print_List_Dlg
        ' later overwrites them with 1-based values for a chosen range.
        Prv_LstPrt_Row_Sta = 0
        Prv_LstPrt_Row_End = Prv_LstPrt_Row_All
        Prv_LstPrt_Pac_Sta = 0
        Prv_LstPrt_Pac_End = Prv_LstPrt_Row_Pcnt
        Prv_LstPrt_Col_Sta = 0
        Prv_LstPrt_Col_End = Wk_Idx_Col

        ' The status bar shows the page total with thousands grouping, for example "1,234page".
        Sts_Msg.Text = Format(Prv_LstPrt_Page_All, "#,##0") & "page"
        Prv_ProgBar.Clear()


    End Sub
#End Region


#Region "CSV出力"
    ''' <summary>
    ''' The CSV export runs the same output-item and input checks as the list. The default file name
    ''' is the data file's base name with .csv.
    ''' </summary>
    Private Sub Btn_Csv_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Csv.Click
        Dim sal As New Cls_CSALENVI
        Dim Wk_ChkBl As Boolean
        Dim Wk_DlgPath As String
        Dim Wk_DlgFileNm As String
        Dim dlg As Windows.Forms.SaveFileDialog = New Windows.Forms.SaveFileDialog
        Wk_DlgPath = ""
        Wk_DlgFileNm = ""

        Sts_Msg.Text = ""

        Wk_ChkBl = True

        If Wk_ChkBl Then
            If Prv_Cnt_OutputItem <= 0 Then
                MessageBox.Show(My.Resources.OutputItemNoneError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Wk_ChkBl = False
            End If
        End If


        If Wk_ChkBl Then
            'データ抽出日時 入力チェック
            Wk_ChkBl = Fnc_CheckInput()
        End If

        If Wk_ChkBl Then

            dlg.FileName = System.IO.Path.GetFileNameWithoutExtension(DataFileName) & ".csv"
            dlg.Filter = My.Resources.TitleSaveFileTypeCsvComma & "(*.csv)|*.csv|" & My.Resources.TitleSaveFileTypeCsvSemi & "(*.csv)|*.csv"
            ' Filter 1 is comma-separated and filter 2 semicolon-separated. A stored index of 3 is
            ' replaced by the choice matching the culture's list separator, and the user's pick is
            ' remembered for the next export.
            If Prv_SvDlgFilterIndex = 3 Then
                If My.Application.Culture.TextInfo.ListSeparator = "," Then
                    Prv_SvDlgFilterIndex = 1
                Else
                    Prv_SvDlgFilterIndex = 2
                End If
            End If
            dlg.FilterIndex = Prv_SvDlgFilterIndex
            dlg.Title = My.Resources.FileSaveMsg
            dlg.RestoreDirectory = True
            dlg.OverwritePrompt = True
            dlg.CheckPathExists = True

            ' On cancel the path stays empty, so no file is written.
            If dlg.ShowDialog() = DialogResult.OK Then
                Wk_DlgPath = dlg.FileName
                Prv_SvDlgFilterIndex = dlg.FilterIndex
            End If

            '保存ファイルパスが正しい
            If Wk_DlgPath <> "" Then
                '出力実行
                Fnc_Out_Csv(Wk_DlgPath, Prv_SvDlgFilterIndex)
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Replaces Arg_OldValue with Arg_NewValue only in the text after the first Arg_Key, up to the
    ''' next CRLF. The key must occur, with a CRLF after it. Example: "A=1,1" CRLF "B=1" CRLF with
    ''' key "A=", old "1" and new "2" gives "A=2,2" CRLF "B=1" CRLF.
    ''' </summary>
    Private Function Fnc_ReplaceValue(ByVal Arg_Text As String, ByVal Arg_Key As String, ByVal Arg_OldValue As String, ByVal Arg_NewValue As String) As String

        Dim Wk_End As Integer
        Dim Wk_Sta As Integer = Arg_Text.IndexOf(Arg_Key) + Arg_Key.Length
        Wk_End = Arg_Text.IndexOf(vbCrLf, Wk_Sta)
        Dim Wk_Value As String = Arg_Text.Substring(Wk_Sta, Wk_End - Wk_Sta).Replace(Arg_OldValue, Arg_NewValue)
        Return Arg_Text.Substring(0, Wk_Sta) & Wk_Value & Arg_Text.Substring(Wk_End)

    End Function

End Class
