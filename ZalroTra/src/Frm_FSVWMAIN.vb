' Shows measurement data files as a graph with a movable cursor and as data lists on tabs, and
' lets the user copy or print the graph image and copy the active list. Setting the file name
' properties refreshes the matching data list and reloads the graph column names for that file,
' while AddDataFile and AddGraphData grow two parallel arrays of file objects and graph tables.
' Mouse drags, chart clicks, forward and back events, both scrollbars and the auto-play timer all
' change CursorPos or the file start position and then call Fnc_DisplayDataFromFile to redraw.
' Printing runs in order: build Prv_Bmp_Graph, show page setup, show a preview whose print button
' is swapped for one that opens the print dialog, then scale the same bitmap in PrintPage. The
' timer tick and the close path share Prv_Flg_Close and Prv_Flg_IndicateClose so that a close
' requested during a tick is carried out after the tick finishes.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CyteVik
Imports System.Drawing.Printing

Partial Public Class Frm_FSVWMAIN
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'Win API
    Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Win32 system-menu command ID for the Close item, the value RemoveMenu takes to remove the
    ''' close entry from the window menu.
    ''' </summary>
    Private Const SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' Only builds the designer controls; data, combos and the summary file name are set up later
    ''' in the Load handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Btn_PageForwardLarge As System.Windows.Forms.Button
    Friend WithEvents Btn_PageBackSmall As System.Windows.Forms.Button
    Friend WithEvents Btn_PageForwardSmall As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_CheckAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_UncheckAll As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The tab order matters: Tsb_CopyList maps SelectedIndex 0, 1 and 2 to Usc_DataList1,
    ''' Usc_DataList2 and Usc_DataListSum.
    ''' </summary>
    Friend WithEvents Tab_DataList As System.Windows.Forms.TabControl
    Friend WithEvents Tbp_DataList2 As System.Windows.Forms.TabPage
    Friend WithEvents Usc_DataList2 As Usc_DataList
    Friend WithEvents Tbp_DataListSum As System.Windows.Forms.TabPage
    Friend WithEvents Usc_DataListSum As Usc_DataList
    Friend WithEvents Tbp_DataList1 As System.Windows.Forms.TabPage
    Friend WithEvents Usc_DataList1 As Usc_DataList
    Friend WithEvents Rtx_Msg As System.Windows.Forms.RichTextBox

#Region "プロパティ"

    ''' <summary>実行モード（0：通常．1：ユーザーレポート作成．2：ユーザーテンプレート作成．3：見るだけモード）</summary>
    Public Property RunMode() As Integer
        Get
            ' The mouse drag, chart click and X-scale handlers return at once unless this is 0,
            ' and the file name setters fill the data lists only when it is 0 or 3.
            Return _RunMode
        End Get
        Set(ByVal value As Integer)
            _RunMode = value
        End Set
    End Property

    ''' <summary>レポート作成設定</summary>
    Public Property ReportSkip() As Integer
        Get
            Return _ReportSkip
        End Get
        Set(ByVal value As Integer)
            _ReportSkip = value
        End Set
    End Property

    ''' <summary>データフォルダー</summary>
    Public Property DataFolderName() As String
        Get
            Return _DataFolderName
        End Get
        Set(ByVal value As String)
            _DataFolderName = value
        End Set
    End Property

    ''' <summary>データファイル名</summary>
    Public Property DataFileName() As String
        Get
            Return _DataFileName
        End Get
        Set(ByVal value As String)

            ' Work is done only when the name changes, so assigning the same name again just
            ' re-stores it; VB string comparison treats Nothing and "" as equal, so assigning ""
            ' to an unset name also skips the work.
            If (value <> _DataFileName) Then
                ' In every other mode the list is left alone, but the graph column names below are
                ' still reloaded for the new file.
                If (Me.RunMode = 0 Or Me.RunMode = 3) Then
                    'データファイル名を設定→データファイル一覧表２設定
                    Me.Usc_DataList1.InitializeDataList(value)
                End If
                '※描画情報は，各ファイル毎に違う可能性があるため，ファイル毎に取得
                'データファイルの描画情報を取得
                GraphDataName1 = GetGraphDataNames(value)
            End If

            ' The field is written after the list and graph names are refreshed, so code run
            ' during InitializeDataList still sees the previous name through the getter.
            _DataFileName = value

        End Set
    End Property

    ''' <summary>データフォルダー（パート用）</summary>
    Public Property DataFolderNamePart() As String
        Get
            Return _DataFolderNamePart
        End Get
        Set(ByVal value As String)
            _DataFolderNamePart = value
        End Set
    End Property

    ''' <summary>データファイル名（パート用）</summary>
    Public Property DataFileNamePart() As String
        Get
            Return _DataFileNamePart
        End Get
        Set(ByVal value As String)

            ' Same rule as DataFileName, but for the second file, which pairs with Usc_DataList2
            ' and GraphDataName2.
            If (value <> _DataFileNamePart) Then
                If (Me.RunMode = 0 Or Me.RunMode = 3) Then
                    'データファイル名を設定→データファイル一覧表２設定
                    Me.Usc_DataList2.InitializeDataList(value)
                End If
                '※描画情報は，各ファイル毎に違う可能性があるため，ファイル毎に取得
                'データファイルの描画情報を取得
                GraphDataName2 = GetGraphDataNames(value)
            End If

            _DataFileNamePart = value

        End Set
    End Property

    ''' <summary>波形表示初期化ファイル名</summary>
    Public Property IniFileName() As String
        Get
            Return _IniFileName
        End Get
        Set(ByVal value As String)
            _IniFileName = value
        End Set
    End Property

    ''' <summary>波形表示初期化ファイル名（パート用）</summary>
    Public Property IniFileNamePart() As String
        Get
            Return _IniFileNamePart
        End Get
        Set(ByVal value As String)
            _IniFileNamePart = value
        End Set
    End Property

    ''' <summary>データファイルを追加する</summary>
    ''' <param name="path"></param>
    ''' <remarks>Ary_DataFile配列に1を追加します</remarks>
    Public Sub AddDataFile(ByVal path As String)

        'データファイルを追加する
        Dim cur As Integer = Me.Ary_DataFile.Length
        ' ReDim Preserve with the old length as the new upper bound grows the array by one: a
        ' length of 2 becomes indexes 0 to 2, and the new slot is index 2. The array must exist,
        ' which ClearDataFile keeps true.
        ReDim Preserve Ary_DataFile(cur)
        ' The new entry is created empty; the path is passed only to AddGraphData, so both arrays
        ' grow together when files are added through this method.
        Me.Ary_DataFile(cur) = New Cls_CSALDATF

        '描画データ取得
        Call AddGraphData(path)

    End Sub

    ''' <summary>測定データをクリアする</summary>
    Public Sub ClearDataFile()
        ' An upper bound of -1 gives a zero-length array rather than Nothing, so the Length reads
        ' in AddDataFile and in the graph close handler return 0 instead of failing.
        ReDim Ary_DataFile(-1)
    End Sub

    ''' <summary>描画データを追加する</summary>
    ''' <param name="path"></param>
    ''' <remarks></remarks>
    Public Sub AddGraphData(ByVal path As String)

        ' Column names are read from the file itself, so each data set's table layout follows the
        ' file it was added for.
        Dim GraphDataNames() As String = GetGraphDataNames(path)

        '描画データを追加する
        Dim GraphDataSetCur As Integer = Me.Ary_GraphData.Length
        ' Same grow-by-one pattern as AddDataFile; because this method is public and can be called
        ' alone, the index pairing with Ary_DataFile holds only when files are added through
        ' AddDataFile.
        ReDim Preserve Ary_GraphData(GraphDataSetCur)
        Me.Ary_GraphData(GraphDataSetCur) = New DataSet

        '描画テーブル追加
        Me.Ary_GraphData(GraphDataSetCur).Tables.Add(New DataTable("GRAPH_DATA"))

        ' Columns.Add(name) creates String-typed columns; an empty name list leaves a table with
        ' no columns, and a repeated name makes Add throw a duplicate-name exception.
        For Each ColumnName As String In GraphDataNames
            Me.Ary_GraphData(GraphDataSetCur).Tables("GRAPH_DATA").Columns.Add(ColumnName)
        Next ColumnName

    End Sub

    ''' <summary>表示可能データレコード数</summary>
    Public Property PageDataRecNum() As Integer
        Get
            Return _PageDataRecNum
        End Get
        Set(ByVal value As Integer)
            _PageDataRecNum = value
        End Set
    End Property

    ''' <summary>ファイル内表示開始位置</summary>
    Public Property FileDataRecSta() As Integer
        Get
            Return _FileDataRecSta
        End Get
        Set(ByVal value As Integer)
            _FileDataRecSta = value
        End Set
    End Property

    ''' <summary>カーソル位置</summary>
    Public Property CursorPos() As Integer
        Get
            Return _CursorPos
        End Get
        Set(ByVal value As Integer)
            ' With no graph data loaded the value is stored as given, even 0 or negative;
            ' otherwise it is clamped to 1..Hsc_PageDataRecNum.Value, so with a maximum of 100,
            ' setting 150 stores 100 and setting 0 stores 1.
            If (Ary_GraphData.Length <= 0) Then
                Me._CursorPos = value
            Else
                If (value < 1) Then
                    value = 1

                ElseIf (value > Me.Hsc_PageDataRecNum.Value) Then
                    value = Me.Hsc_PageDataRecNum.Value

                End If

                Me._CursorPos = value
            End If
        End Set
    End Property

    ''' <summary>カーソル位置一時保存用</summary>
    Public Property CursorPosSave() As Integer
        Get
            Return _CursorPosSave
        End Get
        Set(ByVal value As Integer)
            _CursorPosSave = value
        End Set
    End Property

    ''' <summary>同期を初期化したかのフラグ</summary>
    Public ReadOnly Property Flg_InitSync() As Boolean
        Get
            ' Read-only from outside; only code in the class can change it, through the backing
            ' field.
            Return _Flg_InitSync
        End Get
    End Property

    ''' <summary>Frm_FSFSMAINのインスタンス</summary>
    Private ReadOnly Property Instance_Frm_FSFSMAIN() As Frm_FSFSMAIN
        Get
            ' A new form is created the first time and again whenever the previous one was closed
            ' and disposed, so callers never receive a disposed instance.
            If (_instance_Frm_FSFSMAIN Is Nothing OrElse _instance_Frm_FSFSMAIN.IsDisposed) Then
                _instance_Frm_FSFSMAIN = New Frm_FSFSMAIN()
            End If
            Return _instance_Frm_FSFSMAIN
        End Get
    End Property

#End Region

#Region "フォーム処理"

    ''' <summary>
    ''' Removes the summary temporary file whose name Load builds, so each session's file does not
    ''' remain after the form closes.
    ''' </summary>
    Private Sub Frm_FSVWMAIN_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'サマリーデータ作成用一時ファイル削除
        Call Fnc_Delete_SumDataFile()
    End Sub

    Private Sub Frm_FSVWMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'フォームを閉じるボタンを無効化
        ' Not called: user32 has no GetSystemMenu on Mono, where the call throws and Load stops.
        'Dim Ptr_FoSysPrv As IntPtr = GetSystemMenu(Me.Handle, 0)
        'RemoveMenu(Ptr_FoSysPrv, SC_CLOSE, 0)

        Usc_GraphMain.CallMdi = Me.MdiParent

        '初期化処理
        Call Fnc_Initialize()

        'コンボ初期化処理
        Call Fnc_InitializeCombo()

        'メッセージ表示テキストボックスの初期化
        Me.Rtx_Msg.Text = ""

        ' The name is the PcData folder, "Sum", the current date and long time joined with "_" and
        ' passed through ValidFileName with "_" as its second argument, and ".sum". Formatted
        ' dates and times can contain characters such as "/" and ":" that paths reject.
        Me.Prv_SumDataFileName = Com6315.Env.Path.PcData & System.IO.Path.DirectorySeparatorChar & "Sum" & _
            ValidFileName(Now.ToShortDateString() & "_" & Now.ToLongTimeString(), "_") & ".sum"

        ' ポインタピクチャ設定
        Me.Pic_LinePoint.Top = Me.Usc_GraphMain.Top + Me.Usc_GraphMain.Btn_CursorBack.Height

        ' Clears the sync state for a freshly loaded form.
        Me._IsOriginalSync = False

    End Sub

#Region "グラフ操作・用紙表示用"

    ''' <summary>マウスドラッグによるカーソル移動（微調整可能）</summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub Pic_LinePoint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove

        ' Cursor dragging is allowed only in normal mode.
        If (Me.RunMode <> 0) Then Exit Sub

        If (e.Button = Windows.Forms.MouseButtons.Left) Then

            Dim CursorPositionCartesian As System.Drawing.Point 'カーソル位置（直交座標)

            'グラフグリッディエリアのカーソル位置取得
            Dim CursorPosStart As Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Minimum)
            ' The axis minimum and maximum are turned into screen points so they can be compared
            ' with Cursor.Position, which is also in screen coordinates.
            Dim CursorPosEnd As Point = Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Maximum)

            'マウスカーソル位置取得
            Dim CursorMovePoint As Point = Cursor.Position

            'マウスカーソル位置座標からPicture上座標を取得し，グラフ座標に変換
            If (CursorMovePoint.X > CursorPosEnd.X) Then
                ' A pointer past either end is pinned to that end before conversion, so the cursor
                ' cannot land outside the axis range.
                CursorPositionCartesian = Me.Usc_GraphMain.Cht_GraphHead.PointToClient(CursorPosEnd)
            ElseIf (CursorMovePoint.X < CursorPosStart.X) Then
                CursorPositionCartesian = Me.Usc_GraphMain.Cht_GraphHead.PointToClient(CursorPosStart)
            Else
                CursorPositionCartesian = Me.Usc_GraphMain.Cht_GraphHead.PointToClient(CursorMovePoint)
            End If

            'X軸値をCursorPosに設定
            Me.CursorPos = CInt(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.PixelPositionToValue(CursorPositionCartesian.X))

            Call Fnc_DisplayDataFromFile() 'ファイルからデータを取得して表示

        End If

    End Sub

    ''' <summary>
    ''' The control already passes the X position in axis units, so no pixel conversion is needed
    ''' here.
    ''' </summary>
    Private Sub Usc_GraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) Handles Usc_GraphMain.ExEventChartClick

        If (Me.RunMode <> 0) Then Exit Sub

        Me.CursorPos = Arg_PosX

        Call Fnc_DisplayDataFromFile() 'ファイルからデータを取得して表示

    End Sub

#End Region

#Region "データリスト設定処理"

    Private Sub Tsb_DisplayEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayEdit.Click
        ' An empty code opens the editor without a preselected sub-category, unlike the graph
        ' control's edit event, which passes one.
        Call Fnc_DisplayEdit("")
    End Sub

    Private Sub Tsb_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayAll.Click
        Me.Spl_Main.Panel1.Visible = True
        Me.Spl_Main.Panel2.Visible = True
        Me.Spl_Main.IsSplitterFixed = False
        ' Integer division: a height of 601 puts the splitter at 300, and unfixing it lets the
        ' user drag it again after the graph-only or list-only views.
        Me.Spl_Main.SplitterDistance = Me.Spl_Main.Height \ 2
    End Sub

    Private Sub Tsb_DisplayGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayGraph.Click
        Me.Spl_Main.Panel1.Visible = True
        Me.Spl_Main.Panel2.Visible = False
        Me.Spl_Main.IsSplitterFixed = True
        ' Graph only: the splitter is pushed to the full height and fixed so the hidden list
        ' cannot be dragged back into view.
        Me.Spl_Main.SplitterDistance = Me.Spl_Main.Height
    End Sub

    Private Sub Tsb_DisplayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayList.Click
        Me.Spl_Main.Panel1.Visible = False
        Me.Spl_Main.Panel2.Visible = True
        Me.Spl_Main.IsSplitterFixed = True
        ' List only: the splitter goes to 0 and is fixed, the reverse of the graph-only view.
        Me.Spl_Main.SplitterDistance = 0
    End Sub

#End Region

#Region "グラフコピー・印刷処理"

    ''' <summary>
    ''' The bitmap stays in Prv_Bmp_Graph after copying and is replaced the next time a copy or
    ''' print builds a new one.
    ''' </summary>
    Private Sub Tsb_CopyGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyGraph.Click

        'グラフイメージを生成
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()

        'グラフイメージを生成できた場合はクリップボードに格納
        If (Me.Prv_Bmp_Graph IsNot Nothing) Then
            ' SetDataObject without the copy flag leaves the image on the clipboard only while the
            ' application is running.
            Clipboard.SetDataObject(Me.Prv_Bmp_Graph)
        End If

    End Sub

    Private Sub Tsb_PrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintGraph.Click

        'グラフイメージを生成
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()

        'グラフイメージを生成できた場合は印刷設定
        If (Me.Prv_Bmp_Graph IsNot Nothing) Then

            '用紙の尺度をcmにする場合はに設定
            PaDia_PageSetup.EnableMetric = True

            '印刷設定ダイアログに出力するトレンドチャートに合うサイズを初期値として設定
            Dim PaSet_Printing As New PageSettings
            ' Halves each default margin, so a 100 (one-inch, in hundredths of an inch) margin
            ' becomes 50 and leaves more room for the chart.
            PaSet_Printing.Margins.Left = CInt(PaSet_Printing.Margins.Left * 0.5)
            PaSet_Printing.Margins.Top = CInt(PaSet_Printing.Margins.Top * 0.5)
            PaSet_Printing.Margins.Right = CInt(PaSet_Printing.Margins.Right * 0.5)
            PaSet_Printing.Margins.Bottom = CInt(PaSet_Printing.Margins.Bottom * 0.5)

            PaDia_PageSetup.PageSettings = PaSet_Printing

            ' The dialog edits the same PageSettings object it was given, so what the user chose
            ' is already in PaSet_Printing when it is assigned below.
            If (PaDia_PageSetup.ShowDialog() = DialogResult.OK) Then

                'プリントドキュメントの設定
                PrDoc_PrintGraph.DefaultPageSettings = PaSet_Printing

                '印刷ダイアログの設定
                'ToolStripItemの取得はインデックスを指定
                Dim Tsr_Work As ToolStrip = Fnc_PreviewToolStrip(PpDia_Dialog)

                '印刷用ボタンの作成
                Dim ImageOrg As Image = Tsr_Work.Items(0).Image
                ' The new button reuses the original image but routes the click to
                ' Fnc_PrintGraphStart, which shows the print dialog before printing instead of
                ' printing at once.
                Dim Tsb_Print As New ToolStripButton
                With Tsb_Print
                    .DisplayStyle = ToolStripItemDisplayStyle.Image
                    .Image = Tsr_Work.Items(0).Image
                    .ImageTransparentColor = Color.Magenta
                    .Name = "ToolStripButton1"
                    .Size = New System.Drawing.Size(23, 22)

                    .Text = My.Resources.Print

                    'ToolStripの既存ボタンを削除登録
                    Tsr_Work.Items.RemoveAt(0)
                    Tsr_Work.Items.Insert(0, Tsb_Print)

                    '印刷イベントハンドラを設定
                    AddHandler .Click, AddressOf Me.Fnc_PrintGraphStart

                End With

                With Me.PpDia_Dialog

                    .Document = Me.PrDoc_PrintGraph
                    ' Sets a fixed preview window size before it is shown.
                    .Size = New System.Drawing.Size(550, 700)
                    Fnc_ShowPreview(Me.PpDia_Dialog)

                End With

            End If

        End If

        ' The bitmap is disposed once the preview call returns, and PrintPage draws from this
        ' field, so printing has to finish before Fnc_ShowPreview returns.
        If (Me.Prv_Bmp_Graph IsNot Nothing) Then
            Me.Prv_Bmp_Graph.Dispose()
        End If

    End Sub


    '印刷実行処理
    Private Sub Fnc_PrintGraphStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles PpDia_Dialog.Click

        'プリントドキュメント具体的設定
        PrDoc_PrintGraph.DefaultPageSettings = PaDia_PageSetup.PageSettings

        '印刷ダイアログ具体的設定
        PrDia_Print.Document = Me.PrDoc_PrintGraph

        '印刷実行ボタンが押されたら印刷実行
        If (PrDia_Print.ShowDialog() = DialogResult.OK) Then
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_PrintGraph.PrintController = New System.Drawing.Printing.StandardPrintController
            ' Print raises PrintPage, which draws Prv_Bmp_Graph.
            PrDoc_PrintGraph.Print()

        End If
    End Sub

    '印刷時の処理（実際の出力）
    Private Sub PrDoc_PrintGraph_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_PrintGraph.PrintPage

        Dim Int_BodyHeight As Integer = 0
        Dim Int_BodyWidth As Integer = 0
        Dim Dbl_WScale As Double = 0.0
        Dim Dbl_HScale As Double = 0.0
        Dim Dbl_Scale As Double = 0.0

        If (Me.Prv_Bmp_Graph IsNot Nothing) Then

            Int_BodyHeight = e.MarginBounds.Height
            Int_BodyWidth = e.MarginBounds.Width

            ' With Integer operands VB's "/" already gives a Double, so these are true ratios of
            ' the printable area to the bitmap size.
            Dbl_WScale = CType(Int_BodyWidth / Me.Prv_Bmp_Graph.Width, Double)
            Dbl_HScale = CType(Int_BodyHeight / Me.Prv_Bmp_Graph.Height, Double)

            ' The image is never enlarged. When either ratio is below 1, the smaller one is used
            ' so both sides fit: a 700x1000 area and a 1400x800 bitmap give 0.5 and 1.25, so the
            ' scale is 0.5 and the image prints at 700x400.
            If (Dbl_WScale > 1 AndAlso Dbl_HScale > 1) Then
                Dbl_Scale = 1
            Else
                Dbl_Scale = If(Dbl_WScale < Dbl_HScale, Dbl_WScale, Dbl_HScale)
            End If

            Int_BodyWidth = CInt(Me.Prv_Bmp_Graph.Width * Dbl_Scale)
            Int_BodyHeight = CInt(Me.Prv_Bmp_Graph.Height * Dbl_Scale)

            ' Drawn from the top-left corner of the margin area, not centered.
            e.Graphics.DrawImage(Me.Prv_Bmp_Graph, e.MarginBounds.X, e.MarginBounds.Y, Int_BodyWidth, Int_BodyHeight)
            ' The graph always fits on one page, so no further pages are requested.
            e.HasMorePages = False

        End If

    End Sub

#End Region

#Region "データリストコピー処理"

    Private Sub Tsb_CopyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyList.Click

        Select Case Me.Tab_DataList.SelectedIndex
            Case 0
                Me.Usc_DataList1.CopyToClipBoard()
            Case 1
                Me.Usc_DataList2.CopyToClipBoard()
            Case 2
                ' The summary tab copies only when the summary-tab setting is on; otherwise the
                ' click does nothing.
                If Com6315.SettingDisplaySumTab Then
                    Me.Usc_DataListSum.CopyToClipBoard()
                End If
            ' Any other index falls back to the first list.
            Case Else
                Me.Usc_DataList1.CopyToClipBoard()
        End Select

    End Sub

#End Region

#Region "ファイル内表示開始位置処理"

    Private Sub Hsc_FileDataRecSta_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_FileDataRecSta.Scroll
        ' Reloading only on EndScroll avoids reading the file for every intermediate value while
        ' the thumb is dragged.
        If (e.Type = ScrollEventType.EndScroll) Then
            Call Fnc_DisplayDataFromFile()
        End If
    End Sub

#End Region

#Region "自動再生処理"

    ''' <summary>自動再生用イベント</summary>
    Private Sub Tim_AutoPlay_Tick(sender As Object, e As EventArgs) Handles Tim_AutoPlay.Tick
        'For Form Close Semaphore
        Me.Prv_Flg_Close = False
        ' Prv_Flg_Close is False while the tick runs; a close requested during the tick sets
        ' Prv_Flg_IndicateClose, and the check below then closes the form once the tick has
        ' finished.
        Call Fnc_DisplayAutoPlay()
        'For Form Close Semaphore
        Me.Prv_Flg_Close = True
        If (Me.Prv_Flg_IndicateClose) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>自動再生処理</summary>
    Private Sub Fnc_DisplayAutoPlay()

        '処理中フラグ
        Static Flg_Running As Boolean = False

        ' The Static flag skips a tick while an earlier call is still running, for example while
        ' PerformClick or the redraw is still busy.
        If Flg_Running Then Exit Sub
        Flg_Running = True

        ' At the last start position the page cannot scroll, so the cursor walks to the page end,
        ' and then the timer stops and the toolbar is flipped back.
        If (Me.Hsc_FileDataRecSta.Value = Me.Hsc_FileDataRecSta.Maximum) Then
            If (Me.CursorPos < Me.PageDataRecNum) Then
                Me.Usc_GraphMain.Btn_CursorForward.PerformClick()
            Else
                Me.Tim_AutoPlay.Enabled = False
                Call Fnc_ChangeEnabled()
            End If
        Else
            ' AutoPlayCurPos is read in tenths of the page, defaulting to "7". With 200 records
            ' per page the target is 200 * 0.7 = 140: the cursor steps up to 140, and after that
            ' each tick scrolls the page by one record while the cursor stays there.
            Dim CursolPosition As Integer = CInt(Com6315.Env.GetValue("AutoPlayCurPos", "Value", "7"))
            Dim CursolPositionValue As Integer = CType(Me.PageDataRecNum * (CursolPosition / 10), Integer)
            If (Me.CursorPos < CursolPositionValue) Then
                Me.Usc_GraphMain.Btn_CursorForward.PerformClick()
            Else
                If (Me.CursorPos > CursolPositionValue) Then
                    Me.CursorPos = CursolPositionValue
                End If
                ' This branch runs only when Value is not at Maximum, so Value + 1 stays within
                ' the scrollbar's range.
                Me.Hsc_FileDataRecSta.Value = Me.Hsc_FileDataRecSta.Value + 1
                Call Fnc_DisplayDataFromFile()
            End If
        End If

        Flg_Running = False

    End Sub

    ''' <summary>再生を開始する</summary>
    Private Sub Tsb_AutoPlayStart_Click(sender As Object, e As EventArgs) Handles Tsb_AutoPlayStart.Click

        '使用不可設定
        Call Fnc_ChangeEnabled()

        '再生間隔
        Dim Ctl_Work As String
        ' The combo value is in seconds and Interval is in milliseconds, so "2" gives 2000; a
        ' non-numeric value makes CInt throw.
        Ctl_Work = CyteVik.Mod_MCALKEWC.SelectedToolStripComboValue(Tsc_AutoPlaySpeed)
        Tim_AutoPlay.Interval = CInt(Ctl_Work) * 1000

        '再生開始
        Me.Prv_Flg_IndicateClose = False
        Tim_AutoPlay.Start()

    End Sub

    ''' <summary>再生を中止する</summary>
    Private Sub Tsb_AutoPlayStop_Click(sender As Object, e As EventArgs) Handles Tsb_AutoPlayStop.Click

        '再生停止
        Me.Tim_AutoPlay.Stop()

        '使用可能設定
        Call Fnc_ChangeEnabled()

    End Sub

    ''' <summary>
    ''' Sets fixed states rather than toggling: playback, report skip and list copy and print are
    ''' turned off, and graph copy and print stay on. A later Fnc_ChangeEnabled call flips from
    ''' these states.
    ''' </summary>
    Private Sub Fnc_SetEnabledForSync()

        Me.Tsb_AutoPlayStart.Enabled = False
        Me.Tsb_AutoPlayStop.Enabled = False
        Me.Tsc_AutoPlaySpeed.Enabled = False

        Me.Tsc_ReportSkip.Enabled = False
        Me.Tsb_ReportSkip.Enabled = False


        Me.Tsb_CopyGraph.Enabled = True
        Me.Tsb_CopyList.Enabled = False
        Me.Tsb_PrintGraph.Enabled = True
        Me.Tsb_PrintList.Enabled = False

    End Sub

    ''' <summary>ツールバーの有効非有効を入れ替える</summary>
    Private Sub Fnc_ChangeEnabled()

        ' Every item is inverted, so the toolbar is correct only when calls come in pairs: the
        ' start click, then the stop click or the end of playback.
        Me.Tsb_DisplayFullScale.Enabled = Not Me.Tsb_DisplayFullScale.Enabled
        Me.Tsb_AutoPlayStart.Enabled = Not Me.Tsb_AutoPlayStart.Enabled
        Me.Tsb_AutoPlayStop.Enabled = Not Me.Tsb_AutoPlayStop.Enabled
        Me.Tsc_AutoPlaySpeed.Enabled = Not Me.Tsc_AutoPlaySpeed.Enabled

        Me.Tsc_ReportSkip.Enabled = Not Me.Tsc_ReportSkip.Enabled
        Me.Tsb_ReportSkip.Enabled = Not Me.Tsb_ReportSkip.Enabled

        Me.Tsb_CopyGraph.Enabled = Not Me.Tsb_CopyGraph.Enabled
        Me.Tsb_CopyList.Enabled = Not Me.Tsb_CopyList.Enabled
        Me.Tsb_PrintGraph.Enabled = Not Me.Tsb_PrintGraph.Enabled
        Me.Tsb_PrintList.Enabled = Not Me.Tsb_PrintList.Enabled

    End Sub

#End Region

#Region "カーソル移動処理"

    Private Sub Frm_FSVWMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    ''' <summary>ページ内表示開始レコード番号のスクロール終了イベント</summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub Hsc_PageDataRec_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_PageDataRecNum.Scroll

        ' As with the file scrollbar, data is reloaded only when scrolling ends.
        If (e.Type = ScrollEventType.EndScroll) Then
            Call Fnc_DisplayDataFromFile() 'ファイルからデータを取得して表示
        End If

    End Sub

#Region "ユーザーコントロール（Usc_GraphMain）イベント"

    Private Sub Usc_GraphMain_ExEventEditGraph(ByVal Arg_SubCategoryCode As String) Handles Usc_GraphMain.ExEventEditGraph
        Call Fnc_DisplayEdit(Arg_SubCategoryCode)
    End Sub

    Private Sub Usc_GraphMain_ExEventClose() Handles Usc_GraphMain.ExEventClose

        ' For each graph cell, its visibility is stored in ViewWiringIni under each file's first
        ' WIRING value and the cell's SubCategoryCode; a control that is not a Usc_GraphCell makes
        ' CType throw.
        For Each Cls_Work As Control In Me.Usc_GraphMain.Flp_Body.Controls
            'グラフの閉じるで表示状態保存する
            Dim UscWork As CyteVik.Usc_GraphCell = CType(Cls_Work, CyteVik.Usc_GraphCell)
            For Cou1 As Integer = 0 To Me.Ary_DataFile.Length - 1
                CType(Me.ParentForm, Mdi_FSVWMAIN).ViewWiringIni.SetValue(Me.Ary_DataFile(Cou1).MeasureData.HeadInfo.WIRING(0), _
                                                                          CType(Cls_Work, CyteVik.Usc_GraphCell).SubCategoryCode, _
                                                                          CType(Cls_Work, CyteVik.Usc_GraphCell).Visible.ToString())
            Next
            UscWork = Nothing

            ' Refreshes the list columns from the saved settings: file 0 updates list 1, and file
            ' 1 updates list 2 and, when the summary tab is enabled, the summary list from both
            ' files. Files past index 1 are not shown, and this loop runs again for every graph
            ' cell.
            For Cou As Integer = 0 To Me.Ary_DataFile.Length - 1

                Select Case Cou
                    Case 0
                        Me.Usc_DataList1.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Cou).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(0))
                    Case 1
                        Me.Usc_DataList2.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Cou).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(0))
                        If Com6315.SettingDisplaySumTab Then
                            ' The summary list receives only the first space-separated token of
                            ' file 0's INTERVAL value.
                            Dim Splitwork As String() = Me.Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL.Split(" "c)
                            Me.Usc_DataListSum.DisplayDataListColumnSum(CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)), _
                                                       CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)), Splitwork(0))
                        End If
                End Select

            Next
        Next

        ' Saved once, after every cell has been written.
        CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.Save(Com6315.GraphCodeInfoName(0), "")

    End Sub

    Private Sub Usc_GraphMain_ExEventCursorForward() Handles Usc_GraphMain.ExEventCursorForward

        Dim Int_Indexwork As Integer

        '次のカーソル位置
        Int_Indexwork = Me.CursorPos + 1

        ' Moves within the page while possible. At the page end the start position moves on by one
        ' instead, so with 100 records per page and the cursor at 100, the cursor stays at 100 and
        ' the data shifts; at the scrollbar maximum nothing happens.
        If (Int_Indexwork <= Me.PageDataRecNum) Then
            Me.CursorPos = Int_Indexwork

            'ファイルからデータを取得して表示
            Call Fnc_DisplayDataFromFile()
        Else

            '次のファイル内表示開始位置
            Int_Indexwork = Me.Hsc_FileDataRecSta.Value + 1

            If (Int_Indexwork <= Me.Hsc_FileDataRecSta.Maximum) Then
                Me.Hsc_FileDataRecSta.Value = Int_Indexwork

                'ファイルからデータを取得して表示
                Call Fnc_DisplayDataFromFile()
            End If

        End If

    End Sub

    Private Sub Usc_GraphMain_ExEventCursorBack() Handles Usc_GraphMain.ExEventCursorBack

        Dim Int_Indexwork As Integer

        '前のカーソル位置
        Int_Indexwork = Me.CursorPos - 1

        ' Mirror of the forward case: below record 1 the start position moves back by one, and at
        ' the scrollbar minimum nothing happens.
        If (Int_Indexwork >= 1) Then
            Me.CursorPos = Int_Indexwork

            'ファイルからデータを取得して表示
            Call Fnc_DisplayDataFromFile()

        Else

            '前のファイル内表示開始位置
            Int_Indexwork = Me.Hsc_FileDataRecSta.Value - 1

            If (Int_Indexwork >= Me.Hsc_FileDataRecSta.Minimum) Then
                Me.Hsc_FileDataRecSta.Value = Int_Indexwork

                '③ファイルからデータを取得して表示
                Call Fnc_DisplayDataFromFile()
            End If
        End If

    End Sub

    Private Sub Usc_GraphMain_ExEventScaleChangeX(ByVal Arg_Move As Integer) Handles Usc_GraphMain.ExEventScaleChangeX

        ' Scale changes are allowed only in normal mode.
        If (Me.RunMode <> 0) Then Exit Sub

        '処理中を表すカーソルに変更（以下のカーソル設定よりも優先される）
        Dim Cursor_Now As System.Windows.Forms.Cursor
        Cursor_Now = Cursor.Current
        ' Shows the wait cursor during the rescale and restores the previous cursor afterwards.
        Cursor.Current = Cursors.WaitCursor

        ' A positive move reduces the X scale and a negative one expands it; 0 changes nothing.
        If (Arg_Move > 0) Then
            Call Fnc_ReductioX(Arg_Move)
        ElseIf (Arg_Move < 0) Then
            Call Fnc_ExpansionX(Arg_Move)
        End If

        Cursor.Current = Cursor_Now

    End Sub

#End Region

#End Region

#End Region

End Class
