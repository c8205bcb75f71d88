' Dialog that asks for an output file name, fills the text box from SaveFileName on load, and
' hands the name back through SaveFileName with DialogResult OK, or closes with Cancel. The
' property setter turns the NoName value into a generated name, and the OK handler rejects empty
' names and names that ValidFileName would alter.
Option Strict Off
Option Explicit On

Imports CyteVik.Mod_MCALKEWC
Imports System.Windows.Forms
Imports ZalroTra.My.Resources

Public Class Frm_FSPSNAME

    Protected _SaveFileName As String               '出力ファイル名

    Property SaveFileName() As String               '出力ファイル名
        Get
            Return _SaveFileName
        End Get
        Set(ByVal value As String)

            _SaveFileName = value

            ' Only an exact match with NoName is replaced. The generated name joins
            ' ConstMeterName, the current short date and the long time with underscores, then runs
            ' the result through ValidFileName with "_".
            If value = NoName Then

                _SaveFileName = ValidFileName(ConstMeterName & "_" & Now.ToShortDateString & _
                                                            "_" & Now.ToLongTimeString, "_")
            End If

        End Set
    End Property

    '------------------------------------------------------------------------------
    'フォームロード
    '------------------------------------------------------------------------------
    Private Sub Frm_FSPSNAME_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Txt_SaveFileName.Text = SaveFileName
    End Sub

    '------------------------------------------------------------------------------
    'OKボタン押下
    '------------------------------------------------------------------------------
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        Dim Blm_Fail As Boolean                     'チェック用
        Dim Str_Msg As String                       'メッセージ

        Blm_Fail = False
        Str_Msg = ""

        '形式存在チェック
        Select Case Txt_SaveFileName.Text
            Case ""

                Str_Msg = FileSaveMsg
                Blm_Fail = True

        End Select

        '書式不正検出
        If Blm_Fail = False Then

            ' A name is refused when ValidFileName with "_" would return different text, so the
            ' user gets an error instead of a silently changed name.
            If Txt_SaveFileName.Text <> CyteVik.Mod_MCALKEWC.ValidFileName(Txt_SaveFileName.Text, "_") Then

                Str_Msg = FileNameError
                Blm_Fail = True
            End If
        End If

        If Blm_Fail = False Then

            ' Assigning through the property rather than the field means typed text equal to
            ' NoName is still replaced by a generated name.
            SaveFileName = Txt_SaveFileName.Text
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Else

            ' On failure the dialog stays open so the user can correct the name.
            MessageBox.Show(Str_Msg, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    '------------------------------------------------------------------------------
    'Cancelボタン押下
    '------------------------------------------------------------------------------
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Cancel leaves SaveFileName as it was when the dialog opened.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
