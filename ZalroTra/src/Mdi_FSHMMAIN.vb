''' <summary>
''' Hosts a measurement viewer as an MDI parent. The owner sets RunMode, Wiring and the data folder
''' and file before showing it. On Shown it loads wiring definitions, reads the data file's header
''' lines and opens a Frm_FSHMMAIN child, passing it the header length. Run modes 1 and 2 are tied
''' to the owning Frm_FSDMMAIN: its measured data is refreshed on closing, and its sync is stopped
''' on close when Pub_StopSync is No. Pub_StopSync is reset by every RunMode assignment, and a
''' Cancel value blocks closing. Menu commands arrange the children with the Frm_FSHMMAIN window on
''' the left and the others stacked in a right-hand column, and F2 toggles the menu that Load hides.
''' </summary>
Public Class Mdi_FSHMMAIN

    Protected Prv_RunMode As Integer, Prv_MachineInterval As String
    ''' <summary>
    ''' Declared with upper bound -1, so it starts as an empty array with zero elements.
    ''' </summary>
    Protected Prv_Ary_Meter(-1) As Cls_CSALSRPT      'ｱﾅﾛｸﾞﾒｰﾀｰ用配列
    Protected Prv_DataFolderName As String, Prv_DataFileName As String, Prv_Wiring As String

    Public ViewWiringIni As New Cls_CSALWIRI, Pub_FSHMMAIN As New Frm_FSHMMAIN
    Public Pub_StopSync As DialogResult        'ｼﾝｸﾛを停止するかどうか
    ''' <summary>
    ''' Lets Tim_Close call Close only once per cancelled close; FormClosing sets it back to True
    ''' each time it starts the timer.
    ''' </summary>
    Private Prv_Flg_IndicateClose As Boolean = True     '終了表示ﾌﾗｸﾞ

    Public Property RunMode() As Integer      'ﾓｰﾄﾞ
        Get
            Return Prv_RunMode
        End Get
        Set(ByVal value As Integer)
            Prv_RunMode = value
            ' Each mode change clears any earlier stop-sync answer, so a stale Cancel or No from a
            ' previous run neither blocks closing nor stops the sync.
            Pub_StopSync = DialogResult.None
        End Set
    End Property

    Public Property MachineInterval() As String      '機器間隔
        Get
            Return Prv_MachineInterval
        End Get
        Set(ByVal value As String)
            Prv_MachineInterval = value
        End Set
    End Property

    Public Property DataFolderName() As String      'ﾃﾞｰﾀ
        Get
            Return Prv_DataFolderName
        End Get
        Set(ByVal value As String)
            Prv_DataFolderName = value
        End Set
    End Property

    Public Property DataFileName() As String      'ﾃﾞｰﾀ
        Get
            Return Prv_DataFileName
        End Get
        Set(ByVal value As String)
            Prv_DataFileName = value
        End Set
    End Property

    Public Property Wiring() As String    '結線
        Get
            Return Prv_Wiring
        End Get
        Set(ByVal value As String)
            Prv_Wiring = value
        End Set
    End Property

    Public Event ExEventRefresh()

    'ウィンドウが閉じられた
    Private Sub Mdi_FSHMMAIN_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ｼﾝｸﾛで停止を選択された
        If RunMode = 1 Or RunMode = 2 Then
            ' No means the sync should stop; it is stopped only after the window has closed, and
            ' the owner is shown again whatever the answer.
            If Pub_StopSync = DialogResult.No Then  'ｼﾝｸﾛ実行で停止を選択された
                DirectCast(Me.Owner, Frm_FSDMMAIN).RunSyncStop()
            End If
            Me.Owner.Show()
        End If

    End Sub

    '最初に通る
    Private Sub Mdi_FSHMMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'MDIを非表示
        Me.Mnu_Main.Visible() = False

    End Sub

    'Mdi_FSHMMAIN
    Private Sub Mdi_FSHMMAIN_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Dim Buf() As String
        Dim Rd_File As System.IO.StreamReader
        Dim RecString As String, RdCnt As Integer

        ' Stays disabled, with a wait cursor through EnabledChanged, while loading; it is
        ' re-enabled only when the data file exists, otherwise the form closes.
        Me.Enabled = False

        '表示結線用結線情報をﾛｰﾄﾞ
        ViewWiringIni.Load(GraphCodeInfoName(1), Wiring)
        ' Both definitions are loaded from the same entry and the current Wiring, so Wiring must
        ' be set before the form is shown.
        WiringDefHarmonic.Load(GraphCodeInfoName(1), Wiring)

        'ﾓｰﾄﾞに応じて見出しを決定
        Select Case RunMode
            Case 1
                Me.Text &= My.Resources.RunModeSync
            Case 2
                Me.Text &= My.Resources.RunModeMonitor
            Case Else
                ' Any mode other than 1 or 2 is file playback, and the title also shows the data
                ' folder.
                Me.Text &= My.Resources.RunModeFile & DataFolderName
        End Select

        RecString = String.Empty
        ' Only lines before the first data row are added, so RdCnt ends as the header's length,
        ' which is handed to SetRunMode.
        RdCnt = 0       'ﾌｧｲﾙから読んだﾚｺｰﾄﾞCRLF込みの長さｶｳﾝﾄ

        If System.IO.File.Exists(DataFileName) Then
            Rd_File = New System.IO.StreamReader(DataFileName, System.Text.Encoding.Default)
            ' Reads at most 11 lines; the header ends at end of file, at the first line whose
            ' first field parses as a date, or after the eleventh line.
            For i As Integer = 0 To 10
                RecString = Rd_File.ReadLine         'ﾌｧｲﾙ1行読む
                If RecString Is Nothing Then Exit For

                Buf = RecString.Split(","c)            'ﾚｺｰﾄﾞをｶﾝﾏで分ける
                If Buf.Length > 0 Then              'ﾌｧｲﾙから読めた
                    ' The date line is the first data row and is not counted; a header line such
                    ' as "Title,1" of 7 characters adds 9 to RdCnt.
                    If IsDate(Buf(0)) Then          '見出し部終了
                        Exit For
                    End If
                    'ﾚｺｰﾄﾞの長さ算出(ﾌｧｲﾙの終わりに" & vbNewLine"が入ってる)
                    RdCnt += RecString.Length + 2
                    ' The column-name row starts with DATE; fields that are empty or only spaces
                    ' are dropped, the rest are kept untrimmed (DATE included), so "DATE,TIME,,V1"
                    ' registers DATE, TIME and V1 via SetGraphDataNames.
                    If Buf(0).ToString.Trim.ToUpper = "DATE" Then
                        Dim S_Buf As String
                        'ﾌｧｲﾙ読み込み
                        Dim Ary_Array As New ArrayList
                        For Each S_Buf In Buf
                            If Not String.IsNullOrEmpty(S_Buf.Trim) Then
                                Ary_Array.Add(S_Buf)
                            End If
                        Next S_Buf
                        SetGraphDataNames(DataFileName, DirectCast(Ary_Array.ToArray(GetType(String)), String()))
                    End If
                End If
            Next i
            Rd_File.Close()

            With Me.Pub_FSHMMAIN
                .MdiParent = Me
                ' The child receives the mode, both paths and the header length from the loop
                ' above, and is shown before RefreshData(True) is called on it.
                .SetRunMode(RunMode, DataFolderName, DataFileName, RdCnt)
                .Show()
                .RefreshData(True)

                My.Application.DoEvents()
                ' After DoEvents has processed pending messages, widening the child by one pixel
                ' raises a resize on it.
                .Width += 1
            End With

            Me.Enabled = True
        Else
            ' A missing data file closes the window without creating the child; closing still runs
            ' FormClosing and FormClosed.
            Me.Close()
        End If

    End Sub

#Region "MDIｳｨﾝﾄﾞｳの動作"

    'Cascade
    Private Sub Mni_Cascade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mni_Cascade.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    'TileVertical 
    Private Sub Mni_TileVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mni_TileVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    'TileHorizontal
    Private Sub Mni_TileHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mni_TileHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    'ArrangeIcons
    Private Sub Mni_ArrangeIcons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mni_ArrangeIcons.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' Closes every child except Frm_FSHMMAIN windows, which are instead stretched to fill the
    ''' client area, leaving room for the vertical scroll bar, the status strip, four border widths
    ''' and the menu when it is visible.
    ''' </summary>
    Private Sub Mni_CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_CloseAll.Click

        Dim Form_Child As Form                           'MDIを構成する子ﾌｫｰﾑ

        For Each Form_Child In Me.MdiChildren
            '確認作業はここ
            If Not TypeOf (Form_Child) Is Frm_FSHMMAIN Then
                Form_Child.Close()
            Else
                Form_Child.Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth - SystemInformation.BorderSize.Width * 4
                Form_Child.Height = Me.ClientRectangle.Height - StatusStrip.Height - SystemInformation.BorderSize.Height * 4
                If (Me.Mnu_Main.Visible) Then
                    Form_Child.Height -= Me.Mnu_Main.Height
                End If
            End If

        Next Form_Child

    End Sub

    Private Sub Mdi_FSHMMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'ﾒﾆｭｰの表示・非表示
        If e.KeyData = Keys.F2 Then
            ' The layout commands subtract the menu's height only while it is visible.
            Me.Mnu_Main.Visible() = Not Me.Mnu_Main.Visible
        End If
    End Sub

    Private Sub Mni_SortWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_SortWindow.Click
        '子ｳｨﾝﾄﾞｳを並び変える(タイルで並べるときとほとんど一緒)

        Dim Flg_Form As Boolean = False            'ﾌｫｰﾑが表示されているかどうか
        Dim Flg_FormHarm As Boolean = False        'ﾌｫｰﾑが表示されているかどうか
        Dim Flg_Grid As Boolean = False            'ｸﾞﾘｯﾄﾞが表示されているかどうか
        Dim SysBorderSize As Size                  'ﾌｫｰﾑ境界線
        Dim SysVertBarWid As Integer               '垂直ｽｸﾛｰﾙﾊﾞｰ幅
        Dim GridWid As Integer = 0                 'ｸﾞﾘｯﾄﾞの幅
        Dim GridTop As Integer = 0                 'ｸﾞﾘｯﾄﾞのTop位置
        Dim FormWid As Integer = 0                 'ﾌｫｰﾑの幅
        Dim Form_Child As Form, Form_Child2 As Form        '子ｳｨﾝﾄﾞ

        SysBorderSize = SystemInformation.BorderSize
        SysVertBarWid = SystemInformation.VerticalScrollBarWidth

        ' First pass restores each child to normal state and takes GridWid from the first visible
        ' child that is not Frm_FSHMMAIN, so a Frm_FSFSHMMAIN window can set it too.
        For Each Form_Child In Me.MdiChildren
            Form_Child.WindowState = FormWindowState.Normal
            If TypeOf (Form_Child) Is Frm_FSHMMAIN Then
                Flg_Form = True
            ElseIf TypeOf (Form_Child) Is Frm_FSFSHMMAIN Then
                Flg_FormHarm = True
            Else
                If Form_Child.Visible Then
                    Flg_Grid = True
                End If
            End If
            'ｸﾞﾘｯﾄﾞの幅求める
            If GridWid = 0 AndAlso Form_Child.Visible AndAlso Not TypeOf (Form_Child) Is Frm_FSHMMAIN Then
                GridWid = Form_Child.Width
            End If
        Next Form_Child

        'ｸﾞﾘｯﾄﾞの幅をｳｨﾝﾄﾞｳの幅の1/3より広くならないようにする場合
        If (Me.ClientRectangle.Width - SysVertBarWid) / 3 < GridWid Then
            ' Example: client width 1200 and scroll bar 17 give a cap of 394.33, so a 500-wide
            ' grid becomes 394; with border width 1, FormWid is 1200-17-394-6 = 783.
            GridWid = CInt((Me.ClientRectangle.Width - SysVertBarWid) / 3)
        End If
        'ﾌｫｰﾑの幅を求める
        FormWid = Me.ClientRectangle.Width - SysVertBarWid - GridWid - SysBorderSize.Width * 6

        ' Second pass: Frm_FSHMMAIN fills the left column from the top, and the other children are
        ' stacked downwards at Left = FormWid, GridTop growing by each one's height.
        For Each Form_Child2 In Me.MdiChildren

            If TypeOf (Form_Child2) Is Frm_FSHMMAIN Then      'ｱﾅﾛｸﾞ
                Form_Child2.Top = 0
                Form_Child2.Left = 0
                Form_Child2.Height = Me.ClientRectangle.Height - StatusStrip.Height - SysBorderSize.Height * 4
                If (Me.Mnu_Main.Visible) Then
                    Form_Child2.Height -= Me.Mnu_Main.Height
                End If
                Form_Child2.Width = FormWid
                Flg_Form = True

            ElseIf TypeOf (Form_Child2) Is Frm_FSFSHMMAIN Then      '高調波
                ' Keeps its own height when a grid window is visible, otherwise takes the full
                ' client height; it is placed even when hidden, unlike children of other types.
                If Not Flg_Grid Then
                    Form_Child2.Height = Me.ClientRectangle.Height - StatusStrip.Height - SysBorderSize.Height * 4
                End If
                Form_Child2.Top = GridTop
                Form_Child2.Left = FormWid
                GridTop += Form_Child2.Height
                Form_Child2.Width = GridWid
                Flg_FormHarm = True

            ElseIf Form_Child2.Visible Then                         'その他
                Form_Child2.Top = GridTop
                Form_Child2.Left = FormWid
                GridTop = GridTop + Form_Child2.Height
                Form_Child2.Width = GridWid
                Flg_Grid = True
            End If
        Next Form_Child2

    End Sub

#End Region

    ''' <summary>
    ''' Retries Close after a cancelled close, clearing the flag and stopping the timer first so
    ''' this tick closes at most once.
    ''' </summary>
    Private Sub Tim_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Close.Tick
        '終了表示中にﾀｲﾏｰで繰り返しCloseを呼ばない
        If Prv_Flg_IndicateClose Then
            Prv_Flg_IndicateClose = False
            Tim_Close.Stop()
            Me.Close()
        End If
    End Sub

    Private Sub Mdi_FSHMMAIN_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim FrmDsyn As New Frm_FSDLCSYN
        'ｼﾝｸﾛ停止
        If Me.Pub_StopSync = DialogResult.Cancel Then
            e.Cancel = True
            Exit Sub
        End If

        ' When the close arrives already cancelled, the form shows the closing message and lets
        ' Tim_Close call Close again later.
        If e.Cancel Then
            Prv_Flg_IndicateClose = True                                '終了表示ﾌﾗｸﾞ
            Me.Sts_Msg.Text = My.Resources.IngClosing                  '終了処理中です…
            Tim_Close.Start()
            Exit Sub
        End If

        'ﾚｺｰﾄﾞ数を更新
        If RunMode = 1 Or RunMode = 2 Then
            Dim FrmDsyn_Owner As Frm_FSDMMAIN = DirectCast(Me.Owner, Frm_FSDMMAIN)
            FrmDsyn_Owner.RefreshRunMeasureData()
        End If

    End Sub

    ''' <summary>
    ''' Ties the cursor to Enabled, so disabling the form in Shown shows a wait cursor until loading
    ''' finishes.
    ''' </summary>
    Private Sub Mdi_FSHMMAIN_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled() Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        End If
    End Sub
End Class
