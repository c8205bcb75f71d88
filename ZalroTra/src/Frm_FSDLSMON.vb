''' <summary>
''' Lets the user pick one meter together with its partner from the meters passed in. The
''' constructor talks to each Cls_CSALSRPT in turn and, for each meter whose first flag from
''' IF_CMD_GetMeasureState comes back True, appends its SerialNo to one array and the partner text
''' from that same call to a second array at the same index. The Load handler shows each pair as a
''' row of Dgr_MonitorSerial, sorted by serial. OK copies the serial and partner of the first
''' selected row into SelMachineSerial and SelPartner, then closes with DialogResult.OK.
''' </summary>
Public Class Frm_FSDLSMON

#Region "カラムインデックス"
    Private Enum ColumnIdx
        SERIAL = 0
        PAIR
    End Enum

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' Paired by index with _Ary_Partner; both grow together in the constructor, and Load relies on
    ''' their lengths being equal.
    ''' </summary>
    Private _Ary_MachineSerial(-1) As String '機器シリアル配列
    Private _Ary_Partner(-1) As String 'パートナー機器シリアル配列
    ''' <summary>
    ''' Set only by an OK click that finds a selected row; until then it stays Nothing.
    ''' </summary>
    Private _Str_SelMachineSerial As String '選択された機器シリアル
    Private _Str_SelPartner As String '選択されたパートナー機器シリアル

#End Region

#Region "プロパティ"

    Public ReadOnly Property MachineSerial() As String()
        Get
            Return _Ary_MachineSerial
        End Get
    End Property

    ''' <summary>
    ''' パートナー機器シリアル配列
    ''' </summary>
    Public ReadOnly Property Partner() As String()
        Get
            Return _Ary_Partner
        End Get
    End Property


    Public ReadOnly Property SelMachineSerial() As String
        Get
            Return _Str_SelMachineSerial
        End Get
    End Property

    ''' <summary>
    ''' 選択されたパートナー機器シリアル
    ''' </summary>
    Public ReadOnly Property SelPartner() As String
        Get
            Return _Str_SelPartner
        End Get
    End Property

#End Region

#Region "フォームロード"
    Private Sub Frm_FSDLSMON_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' One buffer is reused for every row and sized from the ColumnIdx member count.
            Dim Str_NewRow(System.Enum.GetValues(GetType(ColumnIdx)).Length - 1) As String

            Dgr_MonitorSerial.Rows.Clear()

            For iCou As Integer = 0 To _Ary_MachineSerial.Length - 1
                Str_NewRow(ColumnIdx.SERIAL) = _Ary_MachineSerial(iCou)
                ' Uses the serial's index, so the partner shown is the one stored with that
                ' serial.
                Str_NewRow(ColumnIdx.PAIR) = _Ary_Partner(iCou)

                Dgr_MonitorSerial.Rows.Add(Str_NewRow)
            Next

            Dgr_MonitorSerial.AutoResizeColumns()

            If Dgr_MonitorSerial.Rows.Count > 0 Then
                ' Keeps any existing sort; with none, it falls back to the Serial column,
                ' ascending.
                Dim Dgv_Sort_Column As DataGridViewColumn = Dgr_MonitorSerial.SortedColumn
                Dim Enm_Sort_Order As System.ComponentModel.ListSortDirection

                If (Dgv_Sort_Column Is Nothing) Then
                    Dgv_Sort_Column = Dgr_MonitorSerial.Columns("Serial")
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Ascending
                ElseIf (Dgr_MonitorSerial.SortOrder = SortOrder.Descending) Then
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Descending
                Else
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Ascending
                End If

                ' Sorting moves whole rows, so each serial stays beside its partner; row 0 then
                ' becomes the current, selected row.
                Dgr_MonitorSerial.Sort(Dgv_Sort_Column, Enm_Sort_Order)

                'カレントセルの設定
                Dgr_MonitorSerial.CurrentCell = Dgr_MonitorSerial.Item("Serial", 0)

                'カレントセルのある行を選択する
                Dgr_MonitorSerial.CurrentRow.Selected = True

            End If


        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "OKボタンクリック"
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Try

            ' Choice comes from the grid's selected rows, not from check cells; Load selects the
            ' first row, so a row is selected when the grid has any.
            If Dgr_MonitorSerial.SelectedRows.Count <= 0 Then
                MessageBox.Show(My.Resources.SerialSelectNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Only the first entry of SelectedRows is used, and its Index points back into Rows so
            ' that both cells are read from the same row.
            Dim Index As Integer = Dgr_MonitorSerial.SelectedRows.Item(0).Index

            _Str_SelMachineSerial = Dgr_MonitorSerial.Rows.Item(Index).Cells(ColumnIdx.SERIAL).Value.ToString()
            _Str_SelPartner = Dgr_MonitorSerial.Rows.Item(Index).Cells(ColumnIdx.PAIR).Value.ToString()

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "キャンセルボタンクリック"
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' A cancelled dialog leaves SelMachineSerial and SelPartner as they were, so callers check
        ' DialogResult before reading them.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal Ary_Meter() As Cls_CSALSRPT)

        Try
            '初期化
            InitializeComponent()

            'シリアル取得（対機中のみ）

            '通信状態
            Dim Bln_VDoff As Boolean = False

            '計測中
            Dim Bln_Measuring As Boolean = False
            'メモリーカード動作中
            Dim Bln_MemoryExe As Boolean = False
            'MAIN電池動作中
            Dim Bln_MainBattExe As Boolean = False
            'Partner端末名
            Dim Str_Partner As String = ""

            ' Both arrays are cleared together, so their lengths start equal.
            ReDim _Ary_MachineSerial(-1)
            ReDim _Ary_Partner(-1)
            For Each meter In Ary_Meter
                '初期化 
                meter.SetDefault()
                '通信開始
                meter.IF_CMD_CommunicateStart()
                If meter.IsIF_CMD_NormalEnd = False Then Continue For '異常系は何もせず次の計測器へ

                '0021対応
                meter.IF_CMD_GetMeasureState(Bln_VDoff, Bln_Measuring, Bln_MemoryExe, Bln_MainBattExe, Str_Partner, True) '0021対応

                ' The flag and partner text are used only after a normal end of the state query;
                ' the end call below runs in either case.
                If meter.IsIF_CMD_NormalEnd = True Then
                    '接続中に限る 0021
                    If Bln_VDoff = True Then
                        ' Serial and partner are appended in the same pass, each growing by one,
                        ' e.g. lengths 1 and 1 become 2 and 2, which keeps the index pairs
                        ' aligned.
                        ReDim Preserve _Ary_MachineSerial(_Ary_MachineSerial.Length)
                        _Ary_MachineSerial(_Ary_MachineSerial.Length - 1) = meter.SerialNo 'シリアル 0021
                        ReDim Preserve _Ary_Partner(_Ary_Partner.Length)
                        ' Takes the partner text as it stands right after this meter's state
                        ' query.
                        _Ary_Partner(_Ary_Partner.Length - 1) = Str_Partner 'パートナー 0021
                    End If
                End If

                '通信終了
                meter.IF_CMD_CommunicateEnd()
            Next

            'シリアルが取得できなかった場合
            If _Ary_MachineSerial.Length <= 0 Then
                ' Shown from the constructor when no meter qualified; the form is still built,
                ' with an empty grid.
                MessageBox.Show(My.Resources.MonitorNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' An exception thrown while talking to the meters is shown as its message text, and
            ' construction ends with whatever had been collected up to that point.
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region

End Class
