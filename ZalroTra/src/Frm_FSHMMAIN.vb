' Shows a harmonic data file as a graph with a movable cursor and six data lists. On load it
' creates data-file slot 0 with its paired graph data set, starts temporary-file creation on a
' worker thread and reads one page of records. It then binds each list to a table of that data
' set. Mouse drags and chart clicks set CursorPos, which is clamped to the page size, and then
' redisplay the data at the cursor. On closing it cancels temporary-file creation and deletes the
' temporary folder next to the first data file.
Imports System.IO

Partial Public Class Frm_FSHMMAIN
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The cursor drag and chart click handlers act only while this is 0.
    ''' </summary>
    Private _RunMode As Integer
    Private _ReportSkip As Integer
    Private _DataFolderName As String
    Private _DataFileName As String
    Private _DataFileHeaderLength As Integer
    Private _PageDataRecNum As Integer
    Private _FileDataRecSta As Integer
    ''' <summary>
    ''' Kept within 1 to the page-record scrollbar value by the CursorPos setter once graph data
    ''' exists.
    ''' </summary>
    Private _CursorPos As Integer
    Private _CursorPosSave As Integer
    Private _Flg_InitSync As Boolean
    ''' <summary>
    ''' Cached window instance; only Instance_Frm_FSFSHMMAIN creates or replaces it.
    ''' </summary>
    Private _instance_Frm_FSFSHMMAIN As Frm_FSFSHMMAIN

    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 100
    '前回状態が無かったとき
    Private Const CONST_HM_SEARCH_FILE As String = CONST_HM_TEMP & "*.cas"
    'フルスケール用に変換済みのファイル
    Private ReadOnly CONST_HARMONIC_NAME As String() = {My.Resources.CONST_HARMONIC_NAME_Vrms, My.Resources.CONST_HARMONIC_NAME_Arms, My.Resources.CONST_HARMONIC_NAME_P, _
                                                        My.Resources.CONST_HARMONIC_NAME_Vdeg, My.Resources.CONST_HARMONIC_NAME_Adeg, My.Resources.CONST_HARMONIC_NAME_VAdeg}
    '一覧タブの名称 (Usc_DataList1～6)

    Private Prv_Bmp_Graph As Bitmap     '印刷用ファイル作成用ビットマップオブジェクト
    Private Prv_FSHMPRCONF As New Frm_FSHMPRCONF '高調波一覧の印刷設定
    ''' <summary>
    ''' Passed to Fnc_MakeTempFile on the worker thread started in Load, so it is filled while the
    ''' UI thread keeps running.
    ''' </summary>
    Private Dic_CasFileInfo As New Dictionary(Of String, String()) '一時ファイル名 → {変換ファイル名, 列数, ヘッダ長, レコード長}

    ''' <summary>
    ''' System-menu command ID of the Close item, for RemoveMenu on the handle from GetSystemMenu.
    ''' </summary>
    Private Const SC_CLOSE As Integer = &HF060
    ''' <summary>
    ''' With bRevert = 0, GetSystemMenu returns the window menu copy that can be modified.
    ''' </summary>
    Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Friend WithEvents Tgl_A4_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A1_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A2_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A3_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA3_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA1_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA2_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA_deg_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA2_deg_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA_deg_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA1_deg_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA_deg_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA_deg_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA2_deg_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_VA1_deg_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P_W As System.Windows.Forms.CheckBox
    Friend WithEvents Spl1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_DataList1 As ZalroTra.Usc_DataList_Harmonic
    Friend WithEvents Tgl_V1_V As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_V2_V As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_V3_V As System.Windows.Forms.CheckBox
    Friend WithEvents Tim_AutoPlay As System.Windows.Forms.Timer

#Region " プロパティ"

    Public Property RunMode() As Integer
        Get
            Return Me._RunMode
        End Get
        Set(ByVal value As Integer)
            Me._RunMode = value
        End Set
    End Property

    Public Property ReportSkip() As Integer
        Get
            Return Me._ReportSkip
        End Get
        Set(ByVal value As Integer)
            Me._ReportSkip = value
        End Set
    End Property

    Public Property DataFolderName() As String
        Get
            Return Me._DataFolderName
        End Get
        Set(ByVal value As String)
            Me._DataFolderName = value
        End Set
    End Property

    Public Property DataFileName() As String
        Get
            Return Me._DataFileName
        End Get
        Set(ByVal value As String)
            Me._DataFileName = value
        End Set
    End Property

    Public Property DataFileHeaderLength() As Integer
        Get
            Return Me._DataFileHeaderLength
        End Get
        Set(ByVal value As Integer)
            Me._DataFileHeaderLength = value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    '   機能：データファイル管理配列を１つ追加する
    ' 　引数：なし
    ' 戻り値：なし
    ' 　機能：（敢えてPrivateにしない）
    '-------------------------------------------------------------------------------
    Public Sub AddDataFile()

        ' The old length becomes the index of the new slot, because ReDim Preserve takes an upper
        ' bound. For example, length 0 gives ReDim (0), one element at index 0. The array must not
        ' be Nothing, which is why Load calls ClearDataFile first.
        Dim Int_Ary As Integer

        ' 配列数を1つ増やす
        Int_Ary = Me.Ary_DataFile.Length
        ReDim Preserve Me.Ary_DataFile(Int_Ary)
        ' The new slot is filled at once so callers can set FolderName and FileName on it without
        ' a null check.
        Me.Ary_DataFile(Int_Ary) = New Cls_CSALDATF

        'グラフデータ配列も増やす
        Me.AddGraphData()

    End Sub

    '-------------------------------------------------------------------------------
    '   機能：データファイル管理配列をクリアする
    ' 　引数：なし
    ' 戻り値：なし
    '-------------------------------------------------------------------------------
    Public Sub ClearDataFile()

        ' Set to a zero-length array rather than Nothing so that Length works in AddDataFile.
        Me.Ary_DataFile = New Cls_CSALDATF() {}

    End Sub

    '-------------------------------------------------------------------------------
    '   機能：グラフデータ配列管理配列を1つ追加する
    ' 　引数：なし
    ' 戻り値：なし
    ' 　機能：
    '　　　：データファイルの数と対応している
    '　　　：AddDataFile メソッドと常に対の関係にある
    '-------------------------------------------------------------------------------
    Public Sub AddGraphData()

        ' Uses the same index-from-old-length growth as AddDataFile, so data file N and graph data
        ' set N share an index.
        Dim Int_Ary As Integer

        '配列数を1つ増やす
        Int_Ary = Me.Ary_GraphData.Length
        ReDim Preserve Me.Ary_GraphData(Int_Ary)
        Me.Ary_GraphData(Int_Ary) = New DataSet()
        Me.Ary_GraphData(Int_Ary).Tables.Add(New DataTable("GRAPH_DATA"))
        For Each Str_ColumnName As String In Com6315.GraphDataName 'グラフデータの数だけループ
            ' Skips empty names, because Columns.Add with an empty name would create an auto-named
            ' column such as Column1.
            If String.IsNullOrEmpty(Str_ColumnName) = False Then
                Me.Ary_GraphData(Int_Ary).Tables("GRAPH_DATA").Columns.Add(Str_ColumnName)
            End If
        Next

    End Sub

    ' ================================================================
    ' ============       ここからプロパティの実装       ============
    ' ================================================================
    Public Property PageDataRecNum() As Integer
        '１ページのオシロデータレコード数
        Get
            Return Me._PageDataRecNum
        End Get
        Set(ByVal value As Integer)
            Me._PageDataRecNum = value
        End Set
    End Property

    Public Property FileDataRecSta() As Integer
        'データファイルの読込開始位置
        Get
            Return Me._FileDataRecSta
        End Get
        Set(ByVal value As Integer)
            Me._FileDataRecSta = value
        End Set
    End Property

    Public Property CursorPos() As Integer
        'データファイルカーソルの位置
        Get
            Return Me._CursorPos
        End Get
        Set(ByVal value As Integer)
            ' With no graph data, any value is stored as given. Otherwise it is clamped. For
            ' example, with a page size of 100, 0 becomes 1 and 150 becomes 100.
            If Me.Ary_GraphData.Length <= 0 Then
                Me._CursorPos = value
            Else
                If value < 1 Then
                    value = 1
                ElseIf value > Me.Hsc_PageDataRecNum.Value Then 'データレコード数にしない
                    value = Hsc_PageDataRecNum.Value
                End If
                Me._CursorPos = value
            End If
        End Set
    End Property

    Public Property CursorPosSave() As Integer
        'データファイルカーソルの位置の一時保存用
        Get
            Return Me._CursorPosSave
        End Get
        Set(ByVal value As Integer)
            Me._CursorPosSave = value
        End Set
    End Property

    Public ReadOnly Property Flg_InitSync() As Boolean
        'スレッド実行中フラグ
        Get
            Return Me._Flg_InitSync
        End Get
    End Property

    Private ReadOnly Property Instance_Frm_FSFSHMMAIN() As Frm_FSFSHMMAIN
        '波形表示画面インスタンス
        Get
            ' A closed form is disposed and cannot be shown again, so a new one is built in that
            ' case.
            If (Me._instance_Frm_FSFSHMMAIN Is Nothing) OrElse (Me._instance_Frm_FSFSHMMAIN.IsDisposed) Then
                Me._instance_Frm_FSFSHMMAIN = New Frm_FSFSHMMAIN()
            End If
            Return Me._instance_Frm_FSFSHMMAIN
        End Get
    End Property

#End Region

#Region " メソッド"


    ''' <summary>
    ''' Cancels temporary-file creation before the folder delete, so the delete only starts after
    ''' the worker has been told to stop.
    ''' </summary>
    Private Sub Frm_FSHMMAIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Str_TempFilePathName = String.Empty

        Call Fnc_MakeTempFile_Cancel()

        ' Builds the folder from the directory of data file 0, a separator and CONST_TEMP_FOLDER.
        ' Data file 0 always exists after Load.
        Str_TempFilePathName = (Path.GetDirectoryName(Me.Ary_DataFile(0).FileName) + Path.DirectorySeparatorChar) & CONST_TEMP_FOLDER

        ' A recursive delete removes the folder with all its files; it is skipped if the folder is
        ' absent.
        If Directory.Exists(Str_TempFilePathName) = True Then Directory.Delete(Str_TempFilePathName, True)

    End Sub


    Private Sub Frm_FSHMMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This removes the Close item from the window's system menu.
        ' Not called: user32 has no GetSystemMenu on Mono, where the call throws and Load stops.
        'Dim Hwnd As IntPtr = GetSystemMenu(Me.Handle, 0)
        'RemoveMenu(Hwnd, SC_CLOSE, 0)

        Usc_HarmonicGraphMain.CallMdiHm = Me.MdiParent

        Call Fnc_Initialize()
        Call Fnc_InitializeCombo()

        '最初に Ary_DataFile を定義しなければならない
        Me.ClearDataFile()
        ' This also creates graph data set 0, which the list bindings below read.
        Me.AddDataFile()
        Me.Ary_DataFile(0).FolderName = Me._DataFolderName
        Me.Ary_DataFile(0).FileName = Me._DataFileName

        'テンポラリファイル作成
        Dim _thread As New System.Threading.Thread(AddressOf Fnc_MakeTemporary)
        ' Not joined, so Fnc_GetDataPart and the rest of Load run while the temporary files are
        ' being made. A new Thread is a foreground thread by default, so it keeps the process
        ' alive until it finishes.
        _thread.Start()

        'スマート過渡用読込
        Call Fnc_GetDataPart(Me.Hsc_FileDataRecSta.Value, Me.Hsc_PageDataRecNum.Value)

        ' Each list gets the table of its own quantity from data set 0, in the order of
        ' CONST_HARMONIC_NAME.
        Usc_DataList1.InitializeDataList(Me.Ary_GraphData(0).Tables("V1[V]"))
        Usc_DataList2.InitializeDataList(Me.Ary_GraphData(0).Tables("A1[A]"))
        Usc_DataList3.InitializeDataList(Me.Ary_GraphData(0).Tables("P[W]"))
        Usc_DataList4.InitializeDataList(Me.Ary_GraphData(0).Tables("V1[deg]"))
        Usc_DataList5.InitializeDataList(Me.Ary_GraphData(0).Tables("A1[deg]"))
        Usc_DataList6.InitializeDataList(Me.Ary_GraphData(0).Tables("VA[deg]"))

        ' One toggle is checked per list, which matches the initial bindings above.
        Tgl_V1_V.Checked = True
        Tgl_A1_A.Checked = True
        Tgl_P_W.Checked = True
        Tgl_V1_deg.Checked = True
        Tgl_A1_deg.Checked = True
        Tgl_VA_deg.Checked = True

        ' Places the line marker just below the cursor-back button at the top of the graph
        ' control.
        Pic_LinePoint.Top = Me.Usc_HarmonicGraphMain.Top + Me.Usc_HarmonicGraphMain.Btn_CursorBack.Height

        ' Takes the target from the V1 toggle's Tag, matching the toggle that was just checked.
        Me.Prv_TargetFileName = Me.Tgl_V1_V.Tag

    End Sub


    ''' <summary>
    ''' Runs on the worker thread started in Load and fills Dic_CasFileInfo.
    ''' </summary>
    Private Sub Fnc_MakeTemporary()

        Call Fnc_MakeTempFile(Me.Dic_CasFileInfo)


    End Sub

    Private Sub Pic_LinePoint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove

        If RunMode <> 0 Then Exit Sub

        '左ボタンが押されている場合のみカーソルを移動させる
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim Poi_Screen As Point
            Dim Poi_Head As Point
            Dim Poi_ScreenS As Point
            Dim Poi_ScreenE As Point

            ' Screen positions of the X axis ends. The mouse X is limited to them, so dragging
            ' past the chart leaves the cursor at the first or last point.
            Poi_ScreenS = Fnc_ClientPosToScreenPoint(Me.Usc_HarmonicGraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Minimum)
            Poi_ScreenE = Fnc_ClientPosToScreenPoint(Me.Usc_HarmonicGraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Maximum)

            Poi_Screen = Windows.Forms.Cursor.Position '画面全体から見たカーソルの位置

            If Poi_Screen.X > Poi_ScreenE.X Then
                Poi_Head = Me.Usc_HarmonicGraphMain.Cht_GraphHead.PointToClient(Poi_ScreenE) 'クライアント内での位置に変換
            ElseIf Poi_Screen.X < Poi_ScreenS.X Then
                Poi_Head = Me.Usc_HarmonicGraphMain.Cht_GraphHead.PointToClient(Poi_ScreenS) 'クライアント内での位置に変換
            Else
                Poi_Head = Me.Usc_HarmonicGraphMain.Cht_GraphHead.PointToClient(Poi_Screen) 'クライアント内での位置に変換
            End If

            ' CInt rounds to the nearest integer, with ties going to the even value: 12.5 gives 12
            ' and 13.5 gives 14. The CursorPos setter then clamps the result, and the redisplay
            ' reads values for the new position.
            Me.CursorPos = CInt(Me.Usc_HarmonicGraphMain.Cht_GraphHead.ChartAreas(0).AxisX.PixelPositionToValue(Poi_Head.X))
            Call Fnc_DisplayDataFromFile(False)
        End If

    End Sub

    ''' <summary>
    ''' Click counterpart of the drag handler: it has the same RunMode check and redisplay, but
    ''' takes the X value straight from the chart event.
    ''' </summary>
    Private Sub Usc_GraphMain_ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Arg_PosX As Integer) Handles Usc_HarmonicGraphMain.ExEventChartClick

        If RunMode <> 0 Then Exit Sub

        Me.CursorPos = CInt(Arg_PosX)
        Call Fnc_DisplayDataFromFile(False)

    End Sub

    Private Sub Tsb_DisplayEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayEdit.Click
        Call Fnc_DisplayEdit("")
    End Sub

    Private Sub Tsb_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayAll.Click
        Spl_Main.Panel1.Visible = True
        Spl_Main.Panel2.Visible = True
        Spl_Main.IsSplitterFixed = False
        ' Integer division splits the height evenly. For example, a height of 601 puts the
        ' splitter at 300.
        Spl_Main.SplitterDistance = Spl_Main.Height \ 2
    End Sub

    Private Sub Tsb_DisplayGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayGraph.Click
        Spl_Main.Panel1.Visible = True
        Spl_Main.Panel2.Visible = False
        Spl_Main.IsSplitterFixed = True
        ' A distance equal to the full height pushes panel 2 out of view, and the fixed splitter
        ' stops the user from dragging it back.
        Spl_Main.SplitterDistance = Spl_Main.Height
    End Sub

    Private Sub Tsb_DisplayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayList.Click
        Spl_Main.Panel1.Visible = False
        Spl_Main.Panel2.Visible = True
        Spl_Main.IsSplitterFixed = True
        ' A distance of 0 gives all the height to the list panel.
        Spl_Main.SplitterDistance = 0
    End Sub

    Private Sub Tsb_CopyGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyGraph.Click

        '波形画像取得とコピー処理
        Dim Bmp_Old As System.Drawing.Image = Me.Prv_Bmp_Graph
        ' The new image replaces the stored one. If Fnc_MakeGraphImage returns Nothing, the
        ' previous bitmap stays stored and is not disposed.
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            ' SetDataObject without the copy flag puts non-persistent data on the clipboard, which
            ' is why the bitmap is kept in Prv_Bmp_Graph rather than disposed here.
            Clipboard.SetDataObject(Me.Prv_Bmp_Graph)
            ' The old image is disposed only after the new one is on the clipboard, and only if it
            ' is a different object.
            If Bmp_Old IsNot Nothing AndAlso Bmp_Old IsNot Me.Prv_Bmp_Graph Then Bmp_Old.Dispose()
        End If

    End Sub

#End Region

End Class 'Frm_FSHMMAIN
