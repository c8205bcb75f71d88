''' <summary>
''' 一覧印刷の設定 (イベント表示画面のデータ一覧)
''' </summary>
''' <remarks>データファイルの列名行 (DATE,TIME,…) の後の行を、指定の期間だけ印刷する。
''' 1ページは日付・時刻と値 CONST_PRT_COL_MAX 列 × CONST_PRT_ROW_MAX 行で、列の区切りを先に進める。</remarks>
Partial Public Class Frm_FSEVPRCONF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The designer creates the date pickers, the buttons and the print objects here, so
    ''' RefreshDisplay and printing must run only after construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'データファイル名
    Private Prv_DataFileName As String
    '結線・クランプ (DataFileName設定でクリア)
    Private Prv_SumWiring1 As String
    Private Prv_SumClamp1 As String

    '一覧の列名と全データ行 (RefreshDisplayで読み込む)
    Private Prv_ListHeader() As String = {}
    ''' <summary>
    ''' Each row is a data line split on commas once trailing commas are removed; rows keep file
    ''' order, and RefreshDisplay takes the first and last rows as the data period.
    ''' </summary>
    Private Prv_ListRows As New List(Of String())
    '印刷範囲内の行
    Private Prv_PrintRows As New List(Of String())

    '一覧印刷の制御
    Private Prv_LstPrt_Current_Page As Integer
    ''' <summary>
    ''' Total pages, the number of column blocks times the number of row blocks, shown in each page
    ''' header as "current / end".
    ''' </summary>
    Private Prv_LstPrt_Page_End As Integer
    ''' <summary>
    ''' Number of column blocks per row block, never below 1 even when the header holds only DATE
    ''' and TIME.
    ''' </summary>
    Private Prv_LstPrt_Col_Pcnt As Integer
    ''' <summary>
    ''' Taken once per print request, so every page of one preview shows the same print time.
    ''' </summary>
    Private Prv_LstPrt_YmdHms As String

    '1ページの行数
    Private Const CONST_PRT_ROW_MAX As Integer = 60
    '1ページの値の列数 (日付・時刻の後)
    Private Const CONST_PRT_COL_MAX As Integer = 4
    '一覧印刷の最大ページ数
    Private Const CONST_PRT_PAGE_MAX As Integer = 9999

#Region "プロパティ"
    ''' <summary>
    ''' Also sets the caption. Setting it clears SumWiring1 and SumClamp1, so set it first.
    ''' </summary>
    Public Property DataFileName() As String
        Get
            Return Prv_DataFileName
        End Get
        Set(ByVal Arg_Val As String)
            Prv_DataFileName = Arg_Val
            Prv_SumWiring1 = ""
            Prv_SumClamp1 = ""
            Me.Text = My.Resources.LstTitle & My.Resources.RunModeFile & Prv_DataFileName
        End Set
    End Property

    Public Property SumWiring1 As String
        Get
            Return Prv_SumWiring1
        End Get
        Set(Value As String)
            Prv_SumWiring1 = Value
        End Set
    End Property

    Public Property SumClamp1 As String
        Get
            Return Prv_SumClamp1
        End Get
        Set(Value As String)
            Prv_SumClamp1 = Value
        End Set
    End Property
#End Region

    ''' <summary>印刷する一覧のファイル</summary>
    Protected Overridable Function Fnc_ListFileName() As String
        ' Both RefreshDisplay and the page header call this, so an override changes the file that
        ' is read and the file name that is printed.
        Return Prv_DataFileName
    End Function

    ''' <summary>印刷する一覧の表題</summary>
    Protected Overridable Function Fnc_ListTitle() As String
        Return My.Resources.LstTitle
    End Function

#Region "一覧の設定"
    ''' <summary>
    ''' 一覧のファイルを読み込み、データの期間と印刷範囲(初期値は全期間)を表示する
    ''' </summary>
    Public Sub RefreshDisplay()
        Dim Wk_Items() As String
        Dim Wk_Sta As Date
        Dim Wk_End As Date

        ' Cleared before reading, so a file without a DATE,TIME line leaves no header and no rows,
        ' and the print button is then disabled.
        Prv_ListHeader = New String() {}
        Prv_ListRows.Clear()

        ' Lines before the column name line (DATE,TIME,...) are the file's header. After it, only
        ' lines whose first two fields make a date and time are data rows.
        For Each Wk_Line As String In IO.File.ReadLines(Fnc_ListFileName(), System.Text.Encoding.Default)
            ' Trimming first makes "DATE,TIME,V1," give three items, not a fourth empty one.
            Wk_Items = Wk_Line.TrimEnd(","c).Split(","c)
            If Prv_ListHeader.Length = 0 Then
                If Wk_Line.StartsWith("DATE,TIME") Then
                    Prv_ListHeader = Wk_Items
                End If
            ElseIf Wk_Items.Length > 1 AndAlso IsDate(Wk_Items(0) & " " & Wk_Items(1)) Then
                Prv_ListRows.Add(Wk_Items)
            End If
        Next

        If Prv_ListRows.Count > 0 Then
            ' The first and last rows become the period, which takes the file as being in time
            ' order.
            Wk_Sta = CDate(Prv_ListRows(0)(0) & " " & Prv_ListRows(0)(1))
            Wk_End = CDate(Prv_ListRows(Prv_ListRows.Count - 1)(0) & " " & Prv_ListRows(Prv_ListRows.Count - 1)(1))
            Txt_DataHoji_Sta.Text = Wk_Sta.ToShortDateString & " " & Wk_Sta.ToLongTimeString
            Txt_DataHoji_End.Text = Wk_End.ToShortDateString & " " & Wk_End.ToLongTimeString
            ' Each picker gets the full date and time; the click handler later takes only the date
            ' part of one picker and only the time part of the other.
            Dtp_PrtOutDate_Sta.Value = Wk_Sta
            Dtp_PrtOutTime_Sta.Value = Wk_Sta
            Dtp_PrtOutDate_End.Value = Wk_End
            Dtp_PrtOutTime_End.Value = Wk_End
        Else
            Txt_DataHoji_Sta.Text = ""
            Txt_DataHoji_End.Text = ""
        End If
        Btn_PrtLst.Enabled = (Prv_ListRows.Count > 0)

        Me.BringToFront()
    End Sub
#End Region

    Private Sub Btn_PrtLst_Click(sender As Object, e As EventArgs) Handles Btn_PrtLst.Click
        ' A date picker on some day and a time picker at 10:30:00 give that day at 10:30:00.
        Dim Wk_Sta As Date = Dtp_PrtOutDate_Sta.Value.Date + Dtp_PrtOutTime_Sta.Value.TimeOfDay
        Dim Wk_End As Date = Dtp_PrtOutDate_End.Value.Date + Dtp_PrtOutTime_End.Value.TimeOfDay
        Dim Wk_Dt As Date

        'データ抽出日時 入力チェック
        If Wk_End < Wk_Sta Then
            ' An end earlier than the start is rejected; equal values are allowed and select only
            ' rows with exactly that timestamp.
            MessageBox.Show(My.Resources.TermError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Prv_PrintRows.Clear()
        For Each Wk_Row As String() In Prv_ListRows
            ' Rows were kept only after IsDate passed on the same text, so this conversion matches
            ' that check.
            Wk_Dt = CDate(Wk_Row(0) & " " & Wk_Row(1))
            If Wk_Sta <= Wk_Dt AndAlso Wk_Dt <= Wk_End Then
                Prv_PrintRows.Add(Wk_Row)
            End If
        Next
        ' When no row falls in the range, the method returns without any message.
        If Prv_PrintRows.Count <= 0 Then Exit Sub

        ' Pages run across the column blocks first, then down the row blocks.
        Prv_LstPrt_Col_Pcnt = Math.Max(CInt(Math.Ceiling((Prv_ListHeader.Length - 2) / CONST_PRT_COL_MAX)), 1)
        ' With 11 header columns, Ceiling(9 / 4) gives 3 column blocks; with 130 rows, Ceiling(130
        ' / 60) gives 3 row blocks, so 9 pages.
        Prv_LstPrt_Page_End = Prv_LstPrt_Col_Pcnt * CInt(Math.Ceiling(Prv_PrintRows.Count / CONST_PRT_ROW_MAX))
        ' The page limit is checked before any preview is built.
        If Prv_LstPrt_Page_End > CONST_PRT_PAGE_MAX Then
            MessageBox.Show(My.Resources.PrintPageMaxOver, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '印刷本体の設定
        PrDoc_List.DefaultPageSettings.Landscape = False
        ' Margins are in hundredths of an inch (left, right, top, bottom); 827 x 1169 is A4
        ' portrait in the same unit.
        PrDoc_List.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(70, 70, 55, 50)
        PrDoc_List.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)

        '印刷ボタン付きのダイアログに変更
        Dim dlg As ToolStrip = Fnc_PreviewToolStrip(PpDia_ReportList)
        ' A new button with the first toolbar button's image replaces that button, so printing
        ' from the preview goes through Fnc_Print_List_Dlg and the printer dialog.
        Dim pr As New ToolStripButton()
        pr.Image = dlg.Items.Item(0).Image
        pr.ToolTipText = My.Resources.Print
        dlg.Items.RemoveAt(0)
        dlg.Items.Insert(0, pr)
        AddHandler pr.Click, AddressOf Fnc_Print_List_Dlg

        Prv_LstPrt_YmdHms = Now.ToShortDateString & " " & Now.ToLongTimeString
        ' PrintPage reads this counter, so it must be 1 before the preview renders.
        Prv_LstPrt_Current_Page = 1

        PpDia_ReportList.PrintPreviewControl.StartPage = 0
        PpDia_ReportList.Document = PrDoc_List
        Fnc_ShowPreview(PpDia_ReportList)
    End Sub

    Private Sub Fnc_Print_List_Dlg(ByVal sender As Object, e As System.EventArgs)
        PrDia_ReportList.Document = PrDoc_List
        If PrDia_ReportList.ShowDialog() = DialogResult.OK Then
            ' Set again so the printed run begins at page 1 whatever value the preview left.
            Prv_LstPrt_Current_Page = 1
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_List.PrintController = New System.Drawing.Printing.StandardPrintController
            PrDoc_List.Print()
        End If
    End Sub

    ''' <summary>
    ''' 一覧の1ページを印刷する
    ''' </summary>
    Private Sub PrDoc_List_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_List.PrintPage
        ' Both fonts are created for each page and disposed at its end.
        Dim fnt_Print As New Font(My.Resources.PrtFontType, 7)
        Dim fnt_Head As New Font(My.Resources.PrtFontType, 10)
        Dim Wk_Rect As Rectangle = e.MarginBounds
        Dim Wk_LineH As Single = fnt_Print.GetHeight(e.Graphics) + 2
        ' The margin width is split into six equal cells: date, time and four values; a 687-wide
        ' margin gives 114.5 per cell.
        Dim Wk_ColW As Single = CSng(Wk_Rect.Width / (CONST_PRT_COL_MAX + 2))
        Dim Wk_Y As Single = Wk_Rect.Top
        ' Page p (1-based) shows row block (p - 1) \ Col_Pcnt and column block (p - 1) Mod Col_Pcnt.
        Dim Wk_RowSta As Integer = ((Prv_LstPrt_Current_Page - 1) \ Prv_LstPrt_Col_Pcnt) * CONST_PRT_ROW_MAX
        ' With 3 column blocks, page 5 gives row block 4 \ 3 = 1 (start row 60) and column block 4
        ' Mod 3 = 1 (ColSta 2 + 4 = 6).
        Dim Wk_ColSta As Integer = 2 + ((Prv_LstPrt_Current_Page - 1) Mod Prv_LstPrt_Col_Pcnt) * CONST_PRT_COL_MAX
        Dim Wk_Cols As New List(Of Integer)

        Wk_Cols.Add(0)
        Wk_Cols.Add(1)
        ' The last block can be narrower: with 11 header columns, ColSta 10 adds only column 10.
        For Wk_Col As Integer = Wk_ColSta To Math.Min(Wk_ColSta + CONST_PRT_COL_MAX, Prv_ListHeader.Length) - 1
            Wk_Cols.Add(Wk_Col)
        Next

        '表題、結線、印刷日時、ページ
        e.Graphics.DrawString(Fnc_ListTitle() & "  " & IO.Path.GetFileName(Fnc_ListFileName()), fnt_Head, Brushes.Black, Wk_Rect.Left, Wk_Y)
        Wk_Y += fnt_Head.GetHeight(e.Graphics) + 2
        e.Graphics.DrawString(Prv_SumWiring1 & " " & Prv_SumClamp1 & "  " & Prv_LstPrt_YmdHms & "  " & My.Resources.LstPage & " " & Prv_LstPrt_Current_Page & " / " & Prv_LstPrt_Page_End, fnt_Print, Brushes.Black, Wk_Rect.Left, Wk_Y)
        ' Leaves one empty line between the info line and the column names.
        Wk_Y += Wk_LineH * 2

        '列名
        For Wk_Idx As Integer = 0 To Wk_Cols.Count - 1
            ' Each name is drawn inside its cell rectangle, so long names do not run into the next
            ' column.
            e.Graphics.DrawString(Prv_ListHeader(Wk_Cols(Wk_Idx)), fnt_Print, Brushes.Black, New RectangleF(Wk_Rect.Left + Wk_ColW * Wk_Idx, Wk_Y, Wk_ColW, Wk_LineH))
        Next
        Wk_Y += Wk_LineH
        e.Graphics.DrawLine(Pens.Black, Wk_Rect.Left, Wk_Y, Wk_Rect.Right, Wk_Y)

        'データ
        For Wk_Row As Integer = Wk_RowSta To Math.Min(Wk_RowSta + CONST_PRT_ROW_MAX, Prv_PrintRows.Count) - 1
            For Wk_Idx As Integer = 0 To Wk_Cols.Count - 1
                ' Rows shorter than the header leave the missing cells blank instead of failing on
                ' the index.
                If Wk_Cols(Wk_Idx) < Prv_PrintRows(Wk_Row).Length Then
                    e.Graphics.DrawString(Prv_PrintRows(Wk_Row)(Wk_Cols(Wk_Idx)).Trim, fnt_Print, Brushes.Black, New RectangleF(Wk_Rect.Left + Wk_ColW * Wk_Idx, Wk_Y, Wk_ColW, Wk_LineH))
                End If
            Next
            Wk_Y += Wk_LineH
        Next

        ' The counter advances before HasMorePages is set, so the page just drawn counts as done.
        Prv_LstPrt_Current_Page += 1
        e.HasMorePages = (Prv_LstPrt_Current_Page <= Prv_LstPrt_Page_End)
        ' The preview renders the pages, then printing starts again at page 1.
        If Not e.HasMorePages Then
            Prv_LstPrt_Current_Page = 1
        End If

        fnt_Print.Dispose()
        fnt_Head.Dispose()
    End Sub

End Class
