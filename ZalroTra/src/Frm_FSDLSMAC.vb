''' <summary>
''' Lets the user tick one or two machine serials from the meters passed in. The constructor talks
''' to each Cls_CSALSRPT in turn and keeps the SerialNo of each meter whose first flag from
''' IF_CMD_GetMeasureState comes back False. The Load handler then shows those serials in
''' Dgr_MachineSerial, each with an unticked check cell, sorted by serial. On OK the ticked serials
''' go into SelMachineSerial, and the form closes with DialogResult.OK only when one or two are
''' ticked.
''' </summary>
Public Class Frm_FSDLSMAC

#Region "カラムインデックス"
    ''' <summary>
    ''' Cell positions within a grid row; the Load handler sizes its row buffer from the member
    ''' count, so a new member here adds a slot.
    ''' </summary>
    Private Enum ColumnIdx
        CHECK = 0
        SERIAL
    End Enum

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' Filled only by the constructor and read by the Load handler; it starts at length 0, so an
    ''' empty meter list gives an empty grid.
    ''' </summary>
    Private _Ary_MachineSerial(-1) As String '機器シリアル配列
    ''' <summary>
    ''' Rebuilt on every OK click, so after a refused click it still holds that click's ticked
    ''' serials although the dialog stays open.
    ''' </summary>
    Private _Ary_SelMachineSerial(-1) As String '選択された機器シリアル配列

#End Region

#Region "プロパティ"

    Public ReadOnly Property MachineSerial() As String()
        Get
            Return _Ary_MachineSerial
        End Get
    End Property

    Public ReadOnly Property SelMachineSerial() As String()
        Get
            Return _Ary_SelMachineSerial
        End Get
    End Property


#End Region

#Region "フォームロード"
    Private Sub Frm_FSDLSMAC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' One buffer is reused for every row; each Rows.Add call sets the new row's cells from
            ' its current values.
            Dim Str_NewRow(System.Enum.GetValues(GetType(ColumnIdx)).Length - 1) As String

            Dgr_MachineSerial.Rows.Clear()

            For iCou As Integer = 0 To _Ary_MachineSerial.Length - 1
                ' Stored as the text False; the OK handler turns it back into a Boolean with
                ' CType.
                Str_NewRow(ColumnIdx.CHECK) = False.ToString()
                Str_NewRow(ColumnIdx.SERIAL) = _Ary_MachineSerial(iCou)

                Dgr_MachineSerial.Rows.Add(Str_NewRow)
            Next

            Dgr_MachineSerial.AutoResizeColumns()

            If Dgr_MachineSerial.Rows.Count > 0 Then
                ' Keeps any sort the grid already has; with none, it falls back to the Serial
                ' column, ascending.
                Dim Dgv_Sort_Column As DataGridViewColumn = Dgr_MachineSerial.SortedColumn
                Dim Enm_Sort_Order As System.ComponentModel.ListSortDirection

                If (Dgv_Sort_Column Is Nothing) Then
                    Dgv_Sort_Column = Dgr_MachineSerial.Columns("Serial")
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Ascending
                ElseIf (Dgr_MachineSerial.SortOrder = SortOrder.Descending) Then
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Descending
                Else
                    Enm_Sort_Order = System.ComponentModel.ListSortDirection.Ascending
                End If

                ' After sorting, row 0 holds the first serial in the chosen order, and that is the
                ' row made current and selected below.
                Dgr_MachineSerial.Sort(Dgv_Sort_Column, Enm_Sort_Order)

                'カレントセルの設定
                Dgr_MachineSerial.CurrentCell = Dgr_MachineSerial.Item("Serial", 0)

                'カレントセルのある行を選択する
                Dgr_MachineSerial.CurrentRow.Selected = True

            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "OKボタンクリック"
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Try
            '選択されているシリアルをチェックする
            ReDim _Ary_SelMachineSerial(-1)

            For Count_Row As Integer = 0 To Dgr_MachineSerial.RowCount - 1
                ' Every row is checked and each ticked serial is appended, so ticks on rows 0 and
                ' 2 give a two-element array in grid order.
                If CType(Dgr_MachineSerial.Item(ColumnIdx.CHECK, Count_Row).Value, Boolean) = True Then
                    ' Grows the array by one: from length 0, ReDim Preserve to upper bound 0 gives
                    ' length 1, and the serial goes into index Length - 1.
                    ReDim Preserve _Ary_SelMachineSerial(_Ary_SelMachineSerial.Length)
                    _Ary_SelMachineSerial(_Ary_SelMachineSerial.Length - 1) = CStr(Dgr_MachineSerial.Item(ColumnIdx.SERIAL, Count_Row).Value)
                End If
            Next

            ' With nothing ticked, warn and return with the form still open so the user can choose
            ' again.
            If _Ary_SelMachineSerial.Length <= 0 Then
                MessageBox.Show(My.Resources.SerialSelectNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '上限を超えていたらエラー
            If _Ary_SelMachineSerial.Length > 2 Then
                ' Three or more ticks, e.g. Length 3 > 2, are refused the same way, so only one or
                ' two reach the OK result.
                MessageBox.Show(My.Resources.SerialSelectOver, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "キャンセルボタンクリック"
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Serials are gathered here, before Load runs, so the grid has its data when the form is first
    ''' shown.
    ''' </summary>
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

            ReDim _Ary_MachineSerial(-1)
            For Each meter In Ary_Meter
                '初期化 
                meter.SetDefault()
                '通信開始
                meter.IF_CMD_CommunicateStart()
                ' A meter whose communication start does not end normally is neither queried nor
                ' listed.
                If meter.IsIF_CMD_NormalEnd = False Then Continue For '異常系は何もせず次の計測器へ

                meter.IF_CMD_GetMeasureState(Bln_VDoff, Bln_Measuring, Bln_MemoryExe, Bln_MainBattExe, Str_Partner, True) '0021対応

                ' The flag is read only after a normal end of the state query; the end call below
                ' runs in either case.
                If meter.IsIF_CMD_NormalEnd = True Then
                    '接続中でない場合は対象外
                    If Bln_VDoff = False Then
                        ReDim Preserve _Ary_MachineSerial(_Ary_MachineSerial.Length)
                        _Ary_MachineSerial(_Ary_MachineSerial.Length - 1) = meter.SerialNo
                    End If
                End If

                '通信終了
                meter.IF_CMD_CommunicateEnd()
            Next

            ' This warning is shown from the constructor, before the form appears; the form is
            ' still built, with an empty grid.
            If _Ary_MachineSerial.Length <= 0 Then
                MessageBox.Show(My.Resources.SyncNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
