''' <summary>
''' Hosts the event-history form Frm_FSEVMAIN as an MDI child and arranges any other child windows
''' around it. The caller sets RunMode, DataFolderName, DataFileName and EventDataFile before the
''' window is shown, because the Shown handler reads them. On Shown the handler loads the wiring
''' definitions, passes those four values to the child, and then shows, refreshes and enlarges it.
''' The window-menu handlers close or tile the children, and their sizing subtracts the main menu's
''' height whenever F2 has made the menu visible. The parent stays disabled during startup, and
''' EnabledChanged shows a wait cursor for that period.
''' </summary>
Public Class Mdi_FSEVMAIN
    'ファイル操作
    Protected Prv_RunMode As Integer
    Public Property RunMode() As Integer
        Get
            Return Prv_RunMode
        End Get
        Set(ByVal Value As Integer)
            Prv_RunMode = Value
        End Set
    End Property
    Protected Prv_DataFolderName As String
    Public Property DataFolderName() As String
        Get
            Return Prv_DataFolderName
        End Get
        Set(ByVal Value As String)
            Prv_DataFolderName = Value
        End Set
    End Property
    Protected Prv_DataFileName As String
    Public Property DataFileName() As String
        Get
            Return Prv_DataFileName
        End Get
        Set(ByVal Value As String)
            Prv_DataFileName = Value
        End Set
    End Property
    Protected Prv_EventDataFile As String
    Public Property EventDataFile() As String
        Get
            Return Prv_EventDataFile
        End Get
        Set(ByVal Value As String)
            Prv_EventDataFile = Value
        End Set
    End Property

    Public ViewWiringIni As New Cls_CSALWIRI

    '更新処理関連
    Public Pub_FSEVMAIN As New Frm_FSEVMAIN
    Public Event ExEventRefresh()

    Private Sub Mdi_FSEVMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The menu starts hidden and appears only when F2 is pressed, so the layout code checks
        ' Mnu_Main.Visible before subtracting its height.
        Mnu_Main.Visible = False
    End Sub

    Private Sub Mdi_FSEVMAIN_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown


        Dim StartPos As Integer


        ' Disabling the form blocks input while the definitions and data load, and the
        ' EnabledChanged handler switches to the wait cursor until the form is re-enabled at the
        ' end of this handler.
        Me.Enabled = False

        '結線定義確認
        ViewWiringIni.Load(GraphCodeInfoName(2), "")
        WiringDefEvent.Load(GraphCodeInfoName(2), "")

        StartPos = Fnc_GetStartPos(DataFileName)

        ' Appends the run-mode label from the resources and the data file name to the existing
        ' caption.
        Me.Text = Me.Text & My.Resources.RunModeFile & DataFileName

        'イベント履歴更新フォーム表示
        Pub_FSEVMAIN.MdiParent = Me
        ' The child receives its mode, folder and file names before Show, RefreshData and
        ' DisplayFullScale run on it.
        Pub_FSEVMAIN.SetRunMode(RunMode, DataFolderName, DataFileName, EventDataFile)
        Pub_FSEVMAIN.Show()
        Pub_FSEVMAIN.RefreshData()
        Pub_FSEVMAIN.DisplayFullScale()

        ' DoEvents lets pending paint and layout messages run first. The one-pixel width change
        ' then raises a Resize on the child after its initial display.
        My.Application.DoEvents()
        Pub_FSEVMAIN.Width = Pub_FSEVMAIN.Width + 1
        Me.Enabled = True
    End Sub


    Private Sub Mni_Cascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_Cascade.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub Mni_TileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_TileVertical.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub Mni_TileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_TileHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub Mni_ArrangeIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_ArrangeIcons.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub


    ''' <summary>
    ''' Closes every child except Frm_FSEVMAIN and stretches that form over the client area. For
    ''' example, with client width 1000, scroll bar width 17 and border width 1, its width is
    ''' 1000-17-4=979.
    ''' </summary>
    Private Sub Mni_CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_CloseAll.Click
        '全てのMDI子ウィンドウを閉じる
        Dim f As Form

        'フォームを列挙
        For Each f In Me.MdiChildren
            If Not TypeOf f Is Frm_FSEVMAIN Then
                f.Close()
            Else
                '必要最大サイズでメインフォームを余白ゼロで表示
                f.Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth - SystemInformation.BorderSize.Width * 4
                f.Height = Me.ClientRectangle.Height - StatusStrip.Height - SystemInformation.BorderSize.Height * 4
                If Mnu_Main.Visible Then
                    f.Height -= Mnu_Main.Height
                End If
            End If
        Next f
    End Sub

    Private Sub Mdi_FSEVMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.F2 Then
            Mnu_Main.Visible = Not Mnu_Main.Visible
        End If
    End Sub

    Private Sub Mni_SortWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_SortWindow.Click
        '全てのMDI子ウィンドウを整列する
        Dim f As Form
        Dim mainflg As Boolean = False    'メインフォームがループ内で発見されればtrue
        Dim nearflg As Boolean = False    '波形グラフがループ内で発見されていればtrue
        Dim exeflg As Boolean = False   '結果表がループ内で発見されていればtrue
        Dim left_x As Integer    'メインフォームの幅
        Dim bottom_y As Integer   '波形・結果の上下位置
        Dim nearwidth As Integer  '波形・結果の幅

        Dim bdrsize As Size = SystemInformation.BorderSize

        bottom_y = 0
        left_x = 0
        Dim Vscrollwidth As Integer = SystemInformation.VerticalScrollBarWidth

        'フォームを列挙
        For Each f In Me.MdiChildren
            ' Each child is restored to the normal state so the Top, Left, Width and Height values
            ' set in the second loop apply to it.
            f.WindowState = FormWindowState.Normal   '次のため通常状態に
            If TypeOf f Is Frm_FSEVMAIN Then
                mainflg = True
            ElseIf TypeOf f Is Frm_FSFSEVMAIN Then
                nearflg = True
            Else
                If f.Visible = True Then
                    exeflg = True
                End If
            End If
            ' The column width comes from the first visible child other than the main form, in
            ' MdiChildren order.
            If nearwidth = 0 Then
                If f.Visible = True And Not TypeOf f Is Frm_FSEVMAIN Then
                    nearwidth = f.Width
                End If
            End If
        Next f
        ' 波形エリアの幅を設定(幅は表示領域の１／３とする)
        If (Me.ClientRectangle.Width - Vscrollwidth) / 3 < nearwidth Then
            ' Caps the column at a third of the usable width. For example, with client width 1217
            ' and scroll bar width 17, a 500-pixel child is cut to 1200/3=400.
            nearwidth = CInt((Me.ClientRectangle.Width - Vscrollwidth) / 3)
        End If
        ' メインフォームの幅を設定
        left_x = Me.ClientRectangle.Width - Vscrollwidth - nearwidth - bdrsize.Width * 6

        For Each f In Me.MdiChildren
            If TypeOf f Is Frm_FSEVMAIN Then
                f.Top = 0
                f.Left = 0
                f.Height = Me.ClientRectangle.Height - StatusStrip.Height - bdrsize.Height * 4
                If Mnu_Main.Visible Then
                    f.Height -= Mnu_Main.Height
                End If
                f.Width = left_x
                mainflg = True
            ElseIf TypeOf f Is Frm_FSFSEVMAIN Then
                ' Frm_FSFSEVMAIN fills the column's full height only when the first loop found no
                ' other visible child. Otherwise it keeps its own height and shares the column.
                If exeflg = False Then
                    f.Height = Me.ClientRectangle.Height - StatusStrip.Height - bdrsize.Height * 4
                End If
                ' Right-column windows are stacked from the top in enumeration order, and bottom_y
                ' grows by each window's height.
                f.Top = bottom_y
                f.Left = left_x
                bottom_y = bottom_y + f.Height
                f.Width = nearwidth
                nearflg = True
            Else
                ' Hidden children are left where they are and do not take space in the column.
                If f.Visible = True Then
                    f.Top = bottom_y
                    f.Left = left_x
                    bottom_y = bottom_y + f.Height
                    f.Width = nearwidth
                    exeflg = True
                End If
            End If
        Next f
    End Sub

    Private Sub Mdi_FSEVMAIN_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' The cursor follows the enabled state, so every disable and enable pair around long work
        ' shows the wait cursor in between.
        If Me.Enabled Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub

End Class
