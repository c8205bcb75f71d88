''' <summary>
''' Start-up splash: shows the program name, a progress bar and the messages of the loading steps.
''' Frm_FSDMMAIN_Load shows it, sets Minimum/Maximum, calls AddMessage per step and closes it.
''' </summary>
Public Class Frm_FSALSPLS

    '''プログレス最小値 プロパティ
    Public Property Minimum() As Integer
        Get
            Return Me.Prb_Progress.Minimum
        End Get
        Set(ByVal Value As Integer)
            Me.Prb_Progress.Minimum = Value
            Me.Prb_Progress.Value = Value
        End Set
    End Property

    '''プログレス最大値 プロパティ
    Public Property Maximum() As Integer
        Get
            Return Me.Prb_Progress.Maximum
        End Get
        Set(ByVal Value As Integer)
            Me.Prb_Progress.Maximum = Value
        End Set
    End Property

    ''' <summary>
    ''' メッセージ追加：メッセージを表示し、Arg_Step が True ならプログレスを1つ進める
    ''' </summary>
    Public Sub AddMessage(ByVal Arg_Message As String, ByVal Arg_Step As Boolean)
        Me.Lbl_Message.Text = Arg_Message
        Me.Lst_Message.Items.Add(Arg_Message)
        Me.Lst_Message.TopIndex = Me.Lst_Message.Items.Count - 1
        If Arg_Step AndAlso Me.Prb_Progress.Value < Me.Prb_Progress.Maximum Then
            Me.Prb_Progress.Value += 1
        End If
        '描画
        Me.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub Frm_FSALSPLS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Lbl_Title.Text = My.Resources.AppName
        Me.Lbl_Version.Text = "Ver. " & Application.ProductVersion
    End Sub

End Class
