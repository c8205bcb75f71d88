''' <summary>
''' Lists the meters that report they are measuring and lets the user tick which ones to use. The
''' constructor talks to each meter in turn and fills two parallel arrays of serial numbers and
''' partner IDs. The Load handler turns those arrays into grid rows sorted by serial. The OK handler
''' copies the ticked serials into a third array exposed through SelMachineSerial and closes with
''' DialogResult.OK only when at least one is ticked, while Cancel closes with DialogResult.Cancel.
''' Callers read the properties once the dialog has closed.
''' </summary>
Public Class Frm_FSDLSSST

#Region "定数"
    ''' <summary>
    ''' Cell positions in each grid row; Load sizes its row array from the number of members here,
    ''' so a new member adds a cell to every row.
    ''' </summary>
    Private Enum ColumnIdx As Integer
        CHECK = 0
        SERIAL
        PAIR
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' Filled only by the constructor; index i here and in _Ary_Partner describe the same meter,
    ''' and Load relies on both arrays having the same length.
    ''' </summary>
    Private _Ary_MachineSerial() As String = New String() {}
    Private _Ary_Partner() As String = New String() {}
    ''' <summary>
    ''' Rebuilt from nothing on each OK click, so it holds only the serials ticked at the last
    ''' successful click.
    ''' </summary>
    Private _Ary_SelMachineSerial() As String = New String() {}
#End Region

#Region "プロパティ"
    Public ReadOnly Property MachineSerial() As String()
        Get
            Return _Ary_MachineSerial
        End Get
    End Property
    Public ReadOnly Property Partner() As String()
        Get
            Return _Ary_Partner
        End Get
    End Property
    Public ReadOnly Property SelMachineSerial() As String()
        Get
            Return _Ary_SelMachineSerial
        End Get
    End Property
#End Region

#Region "Frm_FSDLSSST_Load"
    '----------------------------------------------------------------------
    '
    ' 機能説明
    ' フォームロード
    '
    ' 【引数】
    ' sender
    ' e
    '
    ' 【戻り値】
    '
    ' 【機能説明】
    '
    ' 【備考】
    ' 
    '----------------------------------------------------------------------
    Private Sub Frm_FSDLSMON_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The upper bound is the member count minus one, so three members give indices 0 to 2,
            ' one cell per column.
            Dim Ary_Rows(System.Enum.GetValues(GetType(ColumnIdx)).Length - 1) As String
            Dim ListSortDirection As System.ComponentModel.ListSortDirection
            Dim Col_SortCol As DataGridViewColumn

            'データグリッドを初期化する
            Dgr_MonitorSerial.Rows.Clear()

            For i As Integer = 0 To _Ary_MachineSerial.Length - 1
                ' The check cell starts as the text "False", so every box is unticked when the
                ' grid opens.
                Ary_Rows(CInt(ColumnIdx.CHECK)) = False.ToString
                Ary_Rows(CInt(ColumnIdx.SERIAL)) = _Ary_MachineSerial(i)
                Ary_Rows(CInt(ColumnIdx.PAIR)) = _Ary_Partner(i)
                Dgr_MonitorSerial.Rows.Add(Ary_Rows)
            Next i

            Dgr_MonitorSerial.AutoResizeColumns()

            'シリアル番号で昇順でデータを表示する
            If Dgr_MonitorSerial.Rows.Count > 0 Then
                ' On first display no column is sorted yet, so the Serial column in ascending
                ' order is used; otherwise the current column and direction are reapplied.
                Col_SortCol = Dgr_MonitorSerial.SortedColumn()
                If Col_SortCol Is Nothing Then
                    Col_SortCol = Dgr_MonitorSerial.Columns("Serial")
                    ListSortDirection = System.ComponentModel.ListSortDirection.Ascending
                Else
                    If Dgr_MonitorSerial.SortOrder = SortOrder.Descending Then
                        ListSortDirection = System.ComponentModel.ListSortDirection.Descending
                    Else
                        ListSortDirection = System.ComponentModel.ListSortDirection.Ascending
                    End If
                End If

                Dgr_MonitorSerial.Sort(Col_SortCol, ListSortDirection)
                ' After sorting, row 0 is the first row in display order; making it current and
                ' selecting it highlights that row.
                Dgr_MonitorSerial.CurrentCell = Dgr_MonitorSerial.Item("Serial", 0)
                Dgr_MonitorSerial.CurrentRow.Selected = True
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Btn_Ok_Click"
    '----------------------------------------------------------------------
    '
    ' 機能説明
    ' モニタ開始ボタン押下
    '
    ' 【引数】
    ' e
    '
    ' 【戻り値】
    '
    ' 【機能説明】
    '
    ' 【備考】
    ' 
    '----------------------------------------------------------------------
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Try
            'チェックした機器
            _Ary_SelMachineSerial = New String() {}
            For j As Integer = 0 To Dgr_MonitorSerial.RowCount - 1
                ' Rows are read in display order, so selected serials follow the on-screen sort.
                If CBool(Dgr_MonitorSerial.Item(CInt(ColumnIdx.CHECK), j).Value) Then
                    ' Grows the array by one slot per ticked row: with Length 2 the ReDim gives
                    ' indices 0 to 2 and the serial goes into slot 2.
                    ReDim Preserve _Ary_SelMachineSerial(_Ary_SelMachineSerial.Length)
                    _Ary_SelMachineSerial(_Ary_SelMachineSerial.Length - 1) = CStr(Dgr_MonitorSerial.Item(CInt(ColumnIdx.SERIAL), j).Value)
                End If
            Next

            ' With nothing ticked the user is warned and the dialog stays open with no result set.
            If _Ary_SelMachineSerial.Length <= 0 Then
                MessageBox.Show(My.Resources.SerialSelectNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Btn_Cancel_Click"
    '----------------------------------------------------------------------
    '
    ' 機能説明
    ' キャンセルボタン押下
    '
    ' 【引数】
    ' e
    '
    ' 【戻り値】
    '
    ' 【機能説明】
    '
    ' 【備考】
    ' 
    '----------------------------------------------------------------------
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Closes without touching SelMachineSerial.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "コンストラクタ"
    '----------------------------------------------------------------------
    '
    ' 機能説明
    ' コンストラクタ
    '
    ' 【引数】
    ' Ary_Meter()
    '
    ' 【戻り値】
    ' 
    ' 【機能説明】
    ' 
    ' 【備考】
    ' 
    '----------------------------------------------------------------------
    Public Sub New(ByVal Ary_Meter() As Cls_CSALSRPT)

        Try
            InitializeComponent()

            Dim IfRet As Boolean
            Dim IfRet2 As Boolean
            Dim IfRet3 As Boolean
            Dim IfRet4 As Boolean
            Dim GetSlaveID As String

            IfRet = False
            IfRet2 = False
            IfRet3 = False
            IfRet4 = False
            GetSlaveID = ""

            ' Reset before querying so the lists hold only meters found in this pass.
            _Ary_MachineSerial = New String() {}
            _Ary_Partner = New String() {}
            '測定中のシリアル番号を取得する
            For Each Meter As Cls_CSALSRPT In Ary_Meter
                Meter.SetDefault()
                '通信開始
                Meter.IF_CMD_CommunicateStart()

                ' If opening communication fails the meter is skipped, and CommunicateEnd is not
                ' called for it.
                If Not Meter.IsIF_CMD_NormalEnd Then
                    Continue For
                End If

                '計測中であることの確認
                Meter.IF_CMD_GetMeasureState(IfRet, IfRet2, IfRet3, IfRet4, GetSlaveID, True)
                ' A failed query adds nothing, but the loop still reaches CommunicateEnd for this
                ' meter.
                If Not Meter.IsIF_CMD_NormalEnd Then
                    '通信失敗時の処理

                ElseIf IfRet = True Then
                    '計測中
                    ReDim Preserve _Ary_MachineSerial(_Ary_MachineSerial.Length)
                    _Ary_MachineSerial(_Ary_MachineSerial.Length - 1) = Meter.SerialNo

                    ReDim Preserve _Ary_Partner(_Ary_Partner.Length)
                    _Ary_Partner(_Ary_Partner.Length - 1) = GetSlaveID

                End If
                '通信終了
                Meter.IF_CMD_CommunicateEnd()
            Next
            ' The warning does not stop construction; the form still opens with an empty grid.
            If _Ary_MachineSerial.Length <= 0 Then
                MessageBox.Show(My.Resources.SyncStopNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' Any exception shows its message, and the arrays keep whatever entries were added
            ' before it.
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

End Class
