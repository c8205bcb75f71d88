''' <summary>
''' Location name entry (ID → name) for the location list of Frm_FSDLEENV. In "ADD" mode the two
''' ID parts are typed and must not match an ID already in Str_ID; in "EDIT" mode the caller makes
''' them read-only and only the name changes.
''' </summary>
Public Class Frm_FSDLLIED

    '''モード("ADD" / "EDIT")
    Public Str_Mode As String = "ADD"
    '''登録済みID(ID1 & ID2)の一覧
    Public Str_ID() As String = {}

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        '未入力
        If Me.Txt_ID1.Text.Trim = "" Or Me.Txt_ID2.Text.Trim = "" Or Me.Txt_ID_Name.Text.Trim = "" Then
            MessageBox.Show(My.Resources.PresetValError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '新規登録時のID重複
        If Me.Str_Mode = "ADD" AndAlso 0 <= Array.IndexOf(Me.Str_ID, Me.Txt_ID1.Text & Me.Txt_ID2.Text) Then
            MessageBox.Show(My.Resources.PresetValError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Frm_FSDLLIED_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Lbl_LocationTitle.Text
    End Sub

End Class
