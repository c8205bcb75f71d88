''' <summary>
''' Welcome menu: the user picks what to do first. Frm_FSDMMAIN.Tsb_Menu_Click reads StartMode
''' after OK and selects the matching root node of the navigator. Closing the window cancels.
''' </summary>
Public Class Frm_FSALWLCM

    '''開始モード
    Public Enum Mode
        Analyze
        Download
        Sync
        Setup
    End Enum

    Private _StartMode As Mode = Mode.Analyze
    '''選択された開始モード プロパティ
    Public ReadOnly Property StartMode() As Mode
        Get
            Return Me._StartMode
        End Get
    End Property

    Private Sub Btn_Analyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Analyze.Click
        Me.Fnc_Select(Mode.Analyze)
    End Sub

    Private Sub Btn_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Download.Click
        Me.Fnc_Select(Mode.Download)
    End Sub

    Private Sub Btn_Sync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Sync.Click
        Me.Fnc_Select(Mode.Sync)
    End Sub

    Private Sub Btn_Setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Setup.Click
        Me.Fnc_Select(Mode.Setup)
    End Sub

    '''モードを決定して閉じる
    Private Sub Fnc_Select(ByVal Arg_Mode As Mode)
        Me._StartMode = Arg_Mode
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Frm_FSALWLCM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.AppName
        Me.Btn_Analyze.Image = My.Resources.graphEdit96mono
        Me.Btn_Download.Image = My.Resources.download96mono
        Me.Btn_Sync.Image = My.Resources.monitor3d96mono
        Me.Btn_Setup.Image = My.Resources.menu32
    End Sub

End Class
