' Keeps the loaded data files and one graph DataSet per file, and handles this form's load, cursor
' dragging and layout toolbar buttons. AddDataFile appends a Cls_CSALDATF and then a matching
' graph DataSet through AddGraphData. The first DataSet gets only the power columns found in
' DataFileName, and later ones get every Str_Event name. AddEventGraphData builds a separate
' DataSet from EventDataFileName. Load initializes the form, passes the filtered power names to
' the data list, and then sets up two hidden event chart cells. Dragging the line picture turns
' the mouse X into a clamped CursorPos and redraws from the file.
Option Strict Off
Option Explicit On

Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form
#Region " Member "
    Public Property DataFolderName As String '操作対象ファイルのフォルダ
    Public Property DataFileName As String '操作対象を示すファイル名
    Public Property EventDataFileName As String '操作対象を示すファイル名
    Public Property DataFileHeaderLength As Integer
    Public Sub AddDataFile()
        ' The old length becomes the new last index after the resize. For example, a length of 2
        ' grows to indexes 0..2, and index 2 is filled.
        Dim Ix As Integer = Ary_DataFile.Length
        ReDim Preserve Ary_DataFile(Ix)
        Ary_DataFile(Ix) = New Cls_CSALDATF
        AddGraphData()
    End Sub
    Public Sub ClearDataFile()
        ' A bound of -1 leaves an empty array with Length 0, so the next AddDataFile fills index 0
        ' again.
        ReDim Ary_DataFile(-1)
    End Sub
    Public Sub AddGraphData()
        Dim Ix As Integer
        Dim ReadNames() As String
        Dim StartIX As Integer

        Ix = Ary_GraphData.Length
        ReDim Preserve Ary_GraphData(Ix)
        Ary_GraphData(Ix) = New DataSet
        Ary_GraphData(Ix).Tables.Add(New DataTable("GRAPH_DATA"))

        ' Only DataSet 0 filters by the names read from the file. It keeps Str_EventPower order
        ' and drops any names the file lacks. Later DataSets add every Str_Event name without
        ' checking.
        If Ix = 0 Then
            ReadNames = GetGraphDataNames(DataFileName)
            For StartIX = 0 To Str_EventPower.Length - 1
                If ReadNames.Contains(Str_EventPower(StartIX)) Then
                    Ary_GraphData(0).Tables("GRAPH_DATA").Columns.Add(Str_EventPower(StartIX))
                End If
            Next
        Else
            For StartIX = 0 To Str_Event.Length - 1
                Ary_GraphData(Ix).Tables("GRAPH_DATA").Columns.Add(Str_Event(StartIX))
            Next
        End If
    End Sub
    Public Sub AddEventGraphData()
        Dim Ix As Integer
        Dim ReadNames() As String
        Dim name As String

        Ix = Ary_EventAllData.Length
        ReDim Preserve Ary_EventAllData(Ix)
        Ary_EventAllData(Ix) = New DataSet
        Ary_EventAllData(Ix).Tables.Add(New DataTable("GRAPH_DATA"))

        ReadNames = GetGraphDataNames(EventDataFileName)
        For Each name In ReadNames
            ' Null or empty names are skipped. A repeated name would make Columns.Add throw a
            ' DuplicateNameException.
            If String.IsNullOrEmpty(name) Then
            Else
                Ary_EventAllData(Ix).Tables("GRAPH_DATA").Columns.Add(name)
            End If
        Next
        ' DataIndex is added after all the file's columns. If the file already holds a column with
        ' that name, this Add throws.
        Ary_EventAllData(Ix).Tables("GRAPH_DATA").Columns.Add("DataIndex")
    End Sub

    Public Property PageDataRecNum As Integer = CONST_PAGE_DATA_REC_INIT '1画面のデータ個数
    Public Property FileDataRecSta As Integer = 0 'ファイル先頭を0としたデータの開始位置
    Public Property CursorPos() As Integer
        Get
            CursorPos = _CursorPos
        End Get
        Set(ByVal value As Integer)
            ' With no graph data the value is stored as given. Otherwise it is clamped to
            ' 1..Hsc_PageDataRecNum.Value, so 0 becomes 1 and anything above the maximum becomes
            ' the maximum.
            If Ary_GraphData.Length <= 0 Then
                _CursorPos = value
            Else
                If value < 1 Then
                    value = 1
                ElseIf value > Hsc_PageDataRecNum.Value Then
                    value = Hsc_PageDataRecNum.Value
                End If
                _CursorPos = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Starts at 1 to match the 1-based lower bound that CursorPos enforces.
    ''' </summary>
    Public Property CursorPosSave As Integer = 1 '1スタートにしておく
    Public ReadOnly Property Flg_InitSync() As Boolean
        Get
            Flg_InitSync = _Flg_InitSync
        End Get
    End Property

    Private ReadOnly Property Instance_Frm_FSFSEVMAIN() As Frm_FSFSEVMAIN
        Get
            ' The form is rebuilt when it is missing or has been disposed, so a closed instance is
            ' never handed out again.
            If _instance_Frm_FSFSEVMAIN Is Nothing OrElse _instance_Frm_FSFSEVMAIN.IsDisposed Then
                _instance_Frm_FSFSEVMAIN = New Frm_FSFSEVMAIN()
            End If
            Return _instance_Frm_FSFSEVMAIN
        End Get
    End Property

    Private Sub Frm_FSEVMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileNames() As String
        Dim strArray() As String
        Dim i As Integer

        ' Takes Close off the system menu, so this window is not closed from there.
        ' Not called: user32 has no GetSystemMenu on Mono, where the call throws and Load stops.
        'Call RemoveMenu(GetSystemMenu(Me.Handle, 0&), SC_CLOSE, 0)
        ''子画面にMDI親を通知する
        Usc_GraphMain.CallMdiEv = Me.MdiParent
        Fnc_Initialize()

        fileNames = Com6315.GetGraphDataNames(DataFileName)
        ' Unlike AddGraphData, this array keeps one slot for each Str_EventPower entry. A name the
        ' file lacks becomes "" instead of being removed, so the positions stay aligned.
        ReDim strArray(Str_EventPower.Length - 1)
        For i = 0 To Str_EventPower.Length - 1
            If fileNames.Contains(Str_EventPower(i)) Then
                strArray(i) = Str_EventPower(i)
            Else
                strArray(i) = ""
            End If
        Next i
        Call SetGraphDataNames("Str_EventPower", strArray)

        Usc_DataList1.InitializeDataList("Str_EventPower")

        '区分線
        Pic_LinePoint.Top = (Usc_GraphMain.Top + Usc_GraphMain.Btn_CursorBack.Height)

        With Usc_EventGraphCell_Value
            .Lbl_Title.Text = My.Resources.EventTitleValue
            With .Cht_Graph
                ' Both event cells start with the chart, its title and its chart area hidden, and
                ' with CSV export turned off.
                .Visible = False
                .Titles(0).Visible = False
                .ChartAreas(0).Visible = False
                .ChartAreas(0).AxisY.StripLines.Item(0).BorderColor = ColorTranslator.FromHtml("0x" & My.Resources.Color_Zero_Y1)
            End With
            .Btn_CSV.Enabled = False
        End With


        With Usc_EventGraphCell_Wave
            .Lbl_Title.Text = My.Resources.EventTitleWave
            With .Cht_Graph
                .Visible = False
                .Titles(0).Visible = False
                .ChartAreas(0).Visible = False
                .ChartAreas(0).AxisY.StripLines.Item(0).BorderColor = ColorTranslator.FromHtml("0x" & My.Resources.Color_Zero_Y1)
                .ChartAreas(0).AxisY2.StripLines.Item(0).BorderColor = ColorTranslator.FromHtml("0x" & My.Resources.Color_Zero_Y2)
            End With
            .Btn_CSV.Enabled = False
        End With

    End Sub


    Private Sub Pic_LinePoint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_LinePoint.MouseMove
        Dim SelectPos As Point
        Dim MinScreen, NowScreen, MaxScreen As Point

        ' The handler acts only when RunMode is 0 and the left button is held. Every move turns
        ' CSV export off in both event cells.
        If RunMode = 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
                Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False

                MinScreen = Me.Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Minimum)
                MaxScreen = Me.Fnc_ClientPosToScreenPoint(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.Maximum)
                NowScreen = System.Windows.Forms.Cursor.Position
                ' The screen X is clamped between the pixel positions of the axis minimum and
                ' maximum, then mapped back into chart client coordinates.
                If NowScreen.X > MaxScreen.X Then
                    SelectPos = Usc_GraphMain.Cht_GraphHead.PointToClient(MaxScreen)
                ElseIf NowScreen.X < MinScreen.X Then
                    SelectPos = Usc_GraphMain.Cht_GraphHead.PointToClient(MinScreen)
                Else
                    SelectPos = Usc_GraphMain.Cht_GraphHead.PointToClient(NowScreen)
                End If
                ' PixelPositionToValue gives a Double, and CInt rounds it to the nearest integer.
                ' The CursorPos setter then clamps the result again to 1..page count before the
                ' data is redrawn.
                CursorPos = CInt(Usc_GraphMain.Cht_GraphHead.ChartAreas(0).AxisX.PixelPositionToValue(SelectPos.X))
                Call Fnc_DisplayDataFromFile()
            End If
        End If
    End Sub


    Private Sub Tsb_DisplayEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayEdit.Click
        Fnc_DisplayEdit("")
    End Sub

    Private Sub Tsb_DisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayAll.Click
        Spl_Main.Panel1.Visible = True
        Spl_Main.Panel2.Visible = True
        Spl_Main.IsSplitterFixed = False
        ' Integer division puts the splitter at half the height, so a height of 600 gives 300.
        Spl_Main.SplitterDistance = Spl_Main.Height \ 2
    End Sub

    Private Sub Tsb_DisplayGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayGraph.Click
        Spl_Main.Panel1.Visible = True
        Spl_Main.Panel2.Visible = False
        Spl_Main.IsSplitterFixed = True
        ' Graph only: the splitter goes to the full height and is locked.
        Spl_Main.SplitterDistance = Spl_Main.Height
    End Sub

    Private Sub Tsb_DisplayList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayList.Click
        Spl_Main.Panel1.Visible = False
        Spl_Main.Panel2.Visible = True
        Spl_Main.IsSplitterFixed = True
        ' List only: the splitter goes to 0 and is locked.
        Spl_Main.SplitterDistance = 0
    End Sub

    Private Sub Tsb_CopyGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyGraph.Click
        ' The bitmap is kept in Prv_Bmp_Graph. Nothing goes to the clipboard when
        ' Fnc_MakeGraphImage returns Nothing.
        Prv_Bmp_Graph = Fnc_MakeGraphImage()
        If Prv_Bmp_Graph IsNot Nothing Then
            Clipboard.SetDataObject(Prv_Bmp_Graph)
        End If
    End Sub

#End Region

End Class
