' Hosts one Frm_FSVWMAIN child inside an MDI window and ties its lifetime to an owning
' Frm_FSDMMAIN when it is run from that owner. A caller fills the properties and then shows the
' form. The Shown handler loads the wiring settings, titles the window by RunMode, passes every
' property to the child through SetRunMode and SetDataFileNamePart, then shows and refreshes the
' child. The menu handlers become reachable once F2 reveals the hidden menu; the re-sort puts the
' waveform child on the left and stacks the other visible children in a right-hand column. In run
' modes 1 and 2, closing refreshes the owner, may stop its synchronisation and shows it again,
' while a Pub_StopSync of Cancel blocks closing.
Option Explicit On 

Public Class Mdi_FSVWMAIN
    ''' <summary>
    ''' Shown treats 1 as opened from synchronous communication, 2 as opened from the monitor screen
    ''' and any other value as opened for a data file; closing touches the owner only for 1 and 2.
    ''' </summary>
    Protected Prv_RunMode As Integer                          '実行モード"
    Protected Prv_DemandMeasureCycle As String                '需要測定周期
    Protected Prv_DemandWarningCycle As String                '需要警報周期
    Protected Prv_MachineInterval As String                   '演算インターバル(XXXXX,YYYYYY区分"
    ''' <summary>
    ''' The bound of -1 makes this an empty array with Length 0 rather than Nothing, so Meter
    ''' returns an empty array until a caller assigns one.
    ''' </summary>
    Protected Prv_Ary_Meter(-1) As Cls_CSALSRPT               'Cls_CSALRPTの配列

    Protected Prv_DataFolderName As String                    'データが保存されているフォルダ名
    Protected Prv_DataFileName As String                      'データが保存されているファイル名
    ''' <summary>
    ''' The three Part fields travel together to the child through SetDataFileNamePart, after the
    ''' main names have gone through SetRunMode.
    ''' </summary>
    Protected Prv_DataFolderNamePart As String                'データが保存されているフォルダ名(アグリ用)
    Protected Prv_DataFileNamePart As String                  'データが保存されているファイル名(アグリ用)
    Protected Prv_IniFileName As String                       'データが保存されているINIファイル名
    Protected Prv_IniFileNamePart As String                   'データが保存されているINIファイル名(アグリ用)

    Public ViewWiringIni As New Cls_CSALWIRI                  '結線設定               

    ''' <summary>
    ''' The one waveform child this window hosts, created with the parent and configured and shown
    ''' only in Shown; CloseAll and the re-sort resize it instead of closing it.
    ''' </summary>
    Public Pub_FSVWMAIN As New Frm_FSVWMAIN                   '実行画面
    ''' <summary>
    ''' Read on closing: Cancel makes FormClosing refuse to close, and No makes FormClosed call the
    ''' owner's RunSyncStop in run modes 1 and 2. It is reset to None each time RunMode is assigned.
    ''' </summary>
    Public Pub_StopSync As DialogResult                       '同期停止　Yes:継続する No:停止する（Frm_FSDLCSYN）
    ''' <summary>
    ''' Starts True so the first Tim_Close tick closes the window; the tick clears it before calling
    ''' Close, and FormClosing sets it again whenever a close arrives already cancelled.
    ''' </summary>
    Private Prv_Flg_IndicateClose As Boolean = True           '閉動中フラグ
    '''実行モード プロパティ
    Public Property RunMode() As Integer
        Get
            '実行モード"
            Return Prv_RunMode
        End Get
        Set(ByVal Value As Integer)
            Prv_RunMode = Value
            ' Resetting here keeps a Cancel or No left from a previous run from blocking or
            ' stopping the next one, so any Pub_StopSync value that must survive has to be set
            ' after RunMode.
            Pub_StopSync = DialogResult.None
        End Set
    End Property
    '''需要測定周期 プロパティ
    Public Property DemandMeasureCycle() As String
        Get
            '需要測定周期
            Return Prv_DemandMeasureCycle
        End Get
        Set(ByVal Value As String)
            Prv_DemandMeasureCycle = Value
        End Set
    End Property
    '''需要警報周期 プロパティ
    Public Property DemandWarningCycle() As String
        Get
            '需要警報周期
            Return Prv_DemandWarningCycle
        End Get
        Set(ByVal Value As String)
            Prv_DemandWarningCycle = Value
        End Set
    End Property
    '''演算インターバル(XXXXX,YYYYYY区分) プロパティ
    Public Property MachineInterval() As String
        Get
            '演算インターバル(XXXXX,YYYYYY区分"
            Return Prv_MachineInterval
        End Get
        Set(ByVal Value As String)
            Prv_MachineInterval = Value
        End Set
    End Property
    '''Cls_CSALRPTの配列 プロパティ
    Public Property Meter() As Cls_CSALSRPT()
        Get
            'Cls_CSALRPTの配列
            Return Prv_Ary_Meter
        End Get
        Set(ByVal Value As Cls_CSALSRPT())
            Prv_Ary_Meter = Value
        End Set
    End Property
    '''データが保存されているフォルダ名 プロパティ
    Public Property DataFolderName() As String
        Get
            '選択されているフォルダ名"
            Return Prv_DataFolderName
        End Get
        Set(ByVal Value As String)
            Prv_DataFolderName = Value
        End Set
    End Property
    '''データが保存されているファイル名 プロパティ
    Public Property DataFileName() As String
        Get
            '選択されているファイル名
            Return Prv_DataFileName
        End Get
        Set(ByVal Value As String)
            Prv_DataFileName = Value
        End Set
    End Property
    '''データが保存されているフォルダ名(アグリ用) プロパティ
    Public Property DataFolderNamePart() As String
        Get
            Return Prv_DataFolderNamePart
        End Get
        Set(ByVal Value As String)
            Prv_DataFolderNamePart = Value
        End Set
    End Property
    '''データが保存されているファイル名(アグリ用) プロパティ
    Public Property DataFileNamePart() As String
        Get
            Return Prv_DataFileNamePart
        End Get
        Set(ByVal Value As String)
            Prv_DataFileNamePart = Value
        End Set
    End Property
    '''データが保存されているINIファイル名
    Public Property IniFileName() As String
        Get
            Return Prv_IniFileName
        End Get
        Set(ByVal value As String)
            Prv_IniFileName = value
        End Set
    End Property
    '''データが保存されているINIファイル名(アグリ用)
    Public Property IniFileNamePart() As String
        Get
            Return Prv_IniFileNamePart
        End Get
        Set(ByVal value As String)
            Prv_IniFileNamePart = value
        End Set
    End Property
    '''外部通信画面更新要求 イベント
    Public Event ExEventRefresh()

    '''**********************************************************************************
    '''*  Summary       : クローズ確認 処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_FormClosed(ByVal sender As System.Object, _
                                   ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                   Handles MyBase.FormClosed
        ' Runs after FormClosing has let the close proceed; only the two owner-launched modes hand
        ' control back, and Owner must then be a Frm_FSDMMAIN or the cast throws.
        If RunMode = 1 _
                  Or RunMode = 2 Then
            If Pub_StopSync = DialogResult.No Then
                ' No means synchronisation is not to continue, so the owner is told to stop it
                ' before it becomes visible again.
                CType(Me.Owner, Frm_FSDMMAIN).RunSyncStop()
            End If
            ' The owner is shown again in both modes, whether or not synchronisation was stopped.
            Me.Owner.Show()
        End If
    End Sub

    '''**********************************************************************************
    '''*  Summary       : ロード確認 処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles MyBase.Load
        ' The menu starts hidden; only F2 in KeyDown brings it back, so its layout items cannot be
        ' clicked until then.
        Mnu_Main.Visible = False
    End Sub

    '''**********************************************************************************
    '''*  Summary       : 表示完了 処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_Shown(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles MyBase.Shown

        Dim TgtStartPos As Integer              '取消行頭指定

        ' Disabling first shows the wait cursor through EnabledChanged and keeps input out while
        ' the child is built, until the window is re-enabled at the end of this handler.
        Me.Enabled = False
        ' Both settings objects are loaded from the first GraphCodeInfoName entry with an empty
        ' second argument each time the window is shown, before the child is configured.
        ViewWiringIni.Load(GraphCodeInfoName(0), "")
        WiringDefPower.Load(GraphCodeInfoName(0), "")
        ' The title suffix comes from resources; only the file mode also appends DataFolderName
        ' after the RunModeFile text.
        Select Case RunMode
            Case 1                              '同期通信画面より、呼ばれた場合
                Me.Text = Me.Text _
                            & My.Resources.Resources.RunModeSync
            Case 2                              'モニター画面より、呼ばれた場合
                Me.Text = Me.Text _
                            & My.Resources.Resources.RunModeMonitor
            Case Else                           'ファイル選択画面より、呼ばれた場合
                Me.Text = Me.Text _
                            & My.Resources.Resources.RunModeFile _
                            & DataFolderName
                TgtStartPos = Fnc_GetStartPos(DataFileName)
                If DataFileNamePart IsNot Nothing Then
                    TgtStartPos = Fnc_GetStartPos(DataFileNamePart)
                End If
        End Select

        ' MdiParent must be set before Show so the child opens inside this window's client area
        ' rather than as a separate top-level window.
        Pub_FSVWMAIN.MdiParent = Me            'MDI親の設定
        ' Settings go in before Show and RefreshData, so the first refresh works from the values
        ' set here; the Part names follow in a second call.
        Pub_FSVWMAIN.SetRunMode(RunMode _
                               , DemandMeasureCycle _
                               , DemandWarningCycle _
                               , MachineInterval _
                               , Meter _
                               , DataFolderName _
                               , DataFileName _
                               , IniFileName) 'ファイル名の設定
        Pub_FSVWMAIN.SetDataFileNamePart(DataFolderNamePart _
                                                , DataFileNamePart _
                                                , IniFileNamePart)
        Pub_FSVWMAIN.Show()                    '実行画面を表示
        Pub_FSVWMAIN.RefreshData(True)          '更新
        ' DoEvents lets the pending show and paint messages run, and the one-pixel widening then
        ' raises a resize of the child after its first refresh.
        My.Application.DoEvents()
        Pub_FSVWMAIN.Width = Pub_FSVWMAIN.Width + 1
        ' Re-enabling restores the default cursor through EnabledChanged.
        Me.Enabled = True
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[整列(V)]クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_Cascade_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles Mni_Cascade.Click
        ' Cascade and the tile and arrange commands below use the framework's built-in MDI
        ' arrangements; unlike the re-sort, they give the waveform child no fixed place.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[縦に並べて表示]　クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_TileVertical_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                   Handles Mni_TileVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[横に並べて表示]　クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_TileHorizontal_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                     Handles Mni_TileHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[アイコンの整理(A)]　クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_ArrangeIcons_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                   Handles Mni_ArrangeIcons.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[すべて閉じる(C)]　クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_CloseAll_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                               Handles Mni_CloseAll.Click
        '全画面閉じる
        For Each ChildForm As Form In MdiChildren
            ' Despite the menu name, the waveform child is never closed here; it is sized to fill
            ' the client area instead. For example, a 1000-pixel-wide client with a 17-pixel
            ' scroll bar and 1-pixel borders gives 1000 - 17 - 4 = 979.
            If TypeOf ChildForm Is Frm_FSVWMAIN Then   '波形表示画面の場合
                ChildForm.Width = Me.ClientRectangle.Width - SystemInformation.VerticalScrollBarWidth _
                                                           - SystemInformation.BorderSize.Width * 4
                ChildForm.Height = Me.ClientRectangle.Height - StatusStrip.Height _
                                                             - SystemInformation.BorderSize.Height * 4
                ' When the F2 menu is showing it takes up client height, so the child is shortened
                ' by the menu height to stay in view.
                If Mnu_Main.Visible Then
                    ChildForm.Height = ChildForm.Height - Mnu_Main.Height
                End If
            Else
                ' Every other child, visible or not, is closed.
                ChildForm.Close()
            End If
        Next
    End Sub

    '''**********************************************************************************
    '''*  Summary       : スクリーン KeyDown処理
    '''*  Detail        : 
    '''*  Argument      : Sender As Object
    '''                  e As System.Windows.Forms.KeyEventArgs
    '''*  Return Values : 無し
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.F2 Then
            ' F2 with no modifier keys toggles the menu that Load hid; KeyData includes modifiers,
            ' so combinations such as Shift+F2 do not match.
            Mnu_Main.Visible = Not Mnu_Main.Visible
        End If
    End Sub

    '''**********************************************************************************
    '''*  Summary       : メニュー[再自動配置(U)]　クリック処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mni_SortWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_SortWindow.Click
        Dim Flg_VWMAIN As Boolean = False
        Dim Flg_SCMAIN As Boolean = False
        Dim Flg_DLMAIN As Boolean = False
        Dim BorderSize As Size
        Dim VerScrollWidth As Integer
        Dim ChildClientMinX As Integer = 0

        BorderSize = SystemInformation.BorderSize
        VerScrollWidth = SystemInformation.VerticalScrollBarWidth
        For Each ChildForm As Form In MdiChildren
            ' Restoring Normal first lets the later Top, Left, Width and Height assignments take
            ' effect on minimised or maximised children.
            ChildForm.WindowState = FormWindowState.Normal
            If TypeOf ChildForm Is Frm_FSVWMAIN Then    '波形表示
                Flg_VWMAIN = True
            ElseIf TypeOf ChildForm Is Frm_FSFSMAIN Then   '取込
                Flg_SCMAIN = True
            ElseIf ChildForm.Visible Then       '取込進捗待ち他
                Flg_DLMAIN = True
            End If

            ' The column width comes from the first visible child that is not the waveform window.
            ' If there is none, it stays 0 and the waveform window takes almost the whole width.
            If ChildClientMinX = 0 _
            And ChildForm.Visible _
            And Not TypeOf ChildForm Is Frm_FSVWMAIN Then  '初見の子WINDOW
                ChildClientMinX = ChildForm.Width
            End If
        Next

        ' The column is capped at a third of the usable width. With a 1200-pixel client and a
        ' 17-pixel scroll bar the limit is 394.33, so a 500-pixel child gives CInt 394; floating
        ' division means a child of exactly 394 passes uncapped.
        If (Me.ClientRectangle.Width - VerScrollWidth) / 3 < ChildClientMinX Then
            ChildClientMinX = CInt((Me.ClientRectangle.Width - VerScrollWidth) / 3)
        End If

        Dim ChildClientPosX As Integer
        Dim ChildClientPosY As Integer
        Dim VWMAIN As Frm_FSVWMAIN

        ' Continuing the example with 1-pixel borders, the column starts at 1200 - 17 - 394 - 6 =
        ' 783, which is also the waveform window's width.
        ChildClientPosX = Me.ClientRectangle.Width - VerScrollWidth - ChildClientMinX _
                                               - (BorderSize.Width * 6)
        ChildClientPosY = 0

        '画面
        For Each ChildForm As Form In MdiChildren
            If TypeOf ChildForm Is Frm_FSVWMAIN Then   '波形表示画面の場合
                VWMAIN = CType(ChildForm, Frm_FSVWMAIN)
                VWMAIN.Top = 0
                VWMAIN.Left = 0
                ' The waveform window fills the left part from the top-left corner down to the
                ' status strip, less the menu height when the menu is shown.
                VWMAIN.Height = Me.ClientRectangle.Height - StatusStrip.Height _
                                                     - (BorderSize.Height * 4)
                If Mnu_Main.Visible Then
                    VWMAIN.Height = VWMAIN.Height - Mnu_Main.Height
                End If
                VWMAIN.Width = ChildClientPosX
                Flg_VWMAIN = True
            ElseIf TypeOf ChildForm Is Frm_FSFSMAIN Then   '取込画面の場合
                ' The capture window stretches to the full height only when no other visible
                ' column window exists; otherwise it keeps its own height and shares the column.
                If Flg_DLMAIN = False Then
                    ChildForm.Height = Me.ClientRectangle.Height - StatusStrip.Height _
                                                   - (BorderSize.Height * 4)
                End If
                ' Column children are stacked top to bottom in MdiChildren order, each starting
                ' where the previous one ended, and all get the column width. The capture window
                ' is placed this way even when hidden.
                ChildForm.Top = ChildClientPosY
                ChildForm.Left = ChildClientPosX
                ChildClientPosY = ChildClientPosY + ChildForm.Height

                ChildForm.Width = ChildClientMinX

                Flg_SCMAIN = True
            Else  '取込進捗待ち画面他
                ' Hidden children of other types keep their position and take no space in the
                ' column.
                If ChildForm.Visible Then
                    ChildForm.Top = ChildClientPosY
                    ChildForm.Left = ChildClientPosX
                    ChildClientPosY = ChildClientPosY + ChildForm.Height


                    ChildForm.Width = ChildClientMinX


                    Flg_DLMAIN = True
                End If
            End If
        Next

    End Sub

    '''**********************************************************************************
    '''*  Summary       : 閉動    処理
    '''*  Detail        :
    '''*  Argument      :Sender As object
    '''*                 e As EventArgs
    '''*  Return Values : 無し
    '''**********************************************************************************
    Private Sub Tim_Close_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles Tim_Close.Tick
        ' The flag lets one tick close the window only once. Clearing it and stopping the timer
        ' before Close means a close that is cancelled again is retried only after FormClosing
        ' rearms both.
        If Prv_Flg_IndicateClose = True Then
            Prv_Flg_IndicateClose = False
            Tim_Close.Stop()

            Me.Close()
        End If
    End Sub

    '''**********************************************************************************
    '''*  Summary       : ファイルクローズ確認 処理
    '''*  Detail        -
    '''*  Argument      -
    '''*  Return Values -
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles MyBase.FormClosing

        Dim FrmDLCSYN As New Frm_FSDLCSYN

        ' A Cancel in Pub_StopSync vetoes every close, including the timer retry, until the value
        ' is changed.
        If Pub_StopSync = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
            Exit Sub
        End If

        ' A close that arrives already cancelled, for example by another handler or an MDI child,
        ' is retried: the status strip shows a closing message and Tim_Close calls Close again on
        ' its next tick.
        If e.Cancel Then

            Prv_Flg_IndicateClose = True
            Sts_Msg.Text = My.Resources.Resources.IngClosing
            Tim_Close.Start()

        ElseIf RunMode = 1 _
            Or RunMode = 2 _
            Then
            ' When the close goes ahead in modes 1 and 2, the owner refreshes its measurement data
            ' here, before FormClosed may stop synchronisation and show the owner.
            Dim oOwner As Frm_FSDMMAIN
            oOwner = CType(Owner, Frm_FSDMMAIN)
            oOwner.RefreshRunMeasureData()
        End If

    End Sub

    '''**********************************************************************************
    '''*  Summary       : 有効可変処理
    '''*  Detail        : 
    '''*  Argument      : sender As Object, _
    '''                  e As System.EventArgs
    '''*  Return Values : 無し
    '''**********************************************************************************
    Private Sub Mdi_FSVWMAIN_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Shown disables the window during setup, so this shows the wait cursor for that time and
        ' the default cursor once setup ends.
        If Me.Enabled = True Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
End Class
