''' <summary>
''' Sets up a print-settings form with six header and footer slots (left, centre and right of each),
''' each showing either a logo picture or a default text. On load it reads the print ini through
''' Prv_PrintIni, then takes six entries keyed "0" to "5" from the shared Com6315.Env.DicLogoImage
''' table. If a slot's entry has a non-empty element 1, Com6315.Fnc_SetLogoImage fills the picture
''' box and the text box is cleared and hidden. Otherwise Fnc_InitParaText fills the text box from
''' the ini section "Default", and the picture box is emptied and hidden. A close by the user only
''' hides the form.
''' </summary>
Public Class Frm_FSENPRCONF

    Private Const CONST_PRT_ZOOM As Single = 1.0F
    Private Const CONST_VAL_NULL As String = "----"

    ''' <summary>
    ''' Built at run time from Double.NaN, so its text is whatever NaN formats to under the current
    ''' culture, not a fixed literal.
    ''' </summary>
    Private CONST_VAL_NAN As String = Double.NaN.ToString

    ''' <summary>
    ''' Must be loaded before any Fnc_InitParaText call, which is why Load loads it first; every
    ''' slot in text mode takes its default from here.
    ''' </summary>
    Private Prv_PrintIni As New Cls_CSALPRTI

    Private Prv_LstPrt_YmdHms As String

    Private Sub Frm_FSPRCONF_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Each slot starts as an empty array, so when DicLogoImage holds nothing, all six Length
        ' checks below see zero and every slot falls back to ini text.
        Dim Arr_HeadImg_L() As String = {} _
       , Arr_HeadImg_C() As String = {} _
       , Arr_HeadImg_R() As String = {}

        Dim Arr_FootImg_L() As String = {} _
      , Arr_FootImg_C() As String = {} _
      , Arr_FootImg_R() As String = {}

        Dim LoopCnt1 As Integer

        'iniセット
        Prv_PrintIni.Load()

        '共通情報をセット
        If 0 < Com6315.Env.DicLogoImage.Count Then

            '印刷設定情報
            For LoopCnt1 = 0 To 5
                ' Keys "0" to "2" feed the header left, centre and right slots, and "3" to "5"
                ' feed the footer ones; Case Else is reached only for 5. Once the table has any
                ' entry, all six keys are looked up.
                Select Case LoopCnt1
                    Case 0
                        Arr_HeadImg_L = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                    Case 1
                        Arr_HeadImg_C = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                    Case 2
                        Arr_HeadImg_R = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                    Case 3
                        Arr_FootImg_L = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                    Case 4
                        Arr_FootImg_C = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                    Case Else
                        Arr_FootImg_R = Com6315.Env.DicLogoImage.Item(LoopCnt1.ToString)
                End Select
            Next
        End If

        '■ヘッダー左
        If Arr_HeadImg_L.Length <= 0 OrElse String.IsNullOrEmpty(Arr_HeadImg_L(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Head_L, "Default" _
                   , "Def_HeadLeft")

            '画像は非表示
            Me.Pic_HeadImg_L.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Head_L.Visible = True
            ' Each branch leaves exactly one of the slot's two controls visible. A non-empty array
            ' must have at least two elements, because the condition reads element 1 as soon as
            ' Length is above zero.
            Me.Pic_HeadImg_L.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Head_L.Text = String.Empty
            ' The second argument is the slot number, equal to the dictionary key the array came
            ' from, so header left passes 0 and footer right passes 5.
            Call Com6315.Fnc_SetLogoImage(Arr_HeadImg_L(1), 0, Me.Pic_HeadImg_L)
            '画像を表示　文字は非表示
            Me.Txt_Head_L.Visible = False
            Me.Pic_HeadImg_L.Visible = True
        End If

        '■ヘッダー中
        If Arr_HeadImg_C.Length <= 0 OrElse String.IsNullOrEmpty(Arr_HeadImg_C(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Head_C, "Default" _
                   , "Def_HeadCenter")
            '画像は非表示
            Me.Pic_HeadImg_C.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Head_C.Visible = True
            Me.Pic_HeadImg_C.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Head_C.Text = String.Empty
            ' Slot 1, from key "1".
            Call Com6315.Fnc_SetLogoImage(Arr_HeadImg_C(1), 1, Me.Pic_HeadImg_C)
            '画像を表示　文字は非表示
            Me.Txt_Head_C.Visible = False
            Me.Pic_HeadImg_C.Visible = True
        End If

        '■ヘッダー右
        If Arr_HeadImg_R.Length <= 0 OrElse String.IsNullOrEmpty(Arr_HeadImg_R(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Head_R, "Default" _
                   , "Def_HeadRight")

            '画像は非表示
            Me.Pic_HeadImg_R.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Head_R.Visible = True
            Me.Pic_HeadImg_R.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Head_R.Text = String.Empty
            ' Slot 2, from key "2".
            Call Com6315.Fnc_SetLogoImage(Arr_HeadImg_R(1), 2, Me.Pic_HeadImg_R)
            '画像を表示　文字は非表示
            Me.Txt_Head_R.Visible = False
            Me.Pic_HeadImg_R.Visible = True
        End If

        '■フッター左
        If Arr_FootImg_L.Length <= 0 OrElse String.IsNullOrEmpty(Arr_FootImg_L(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Foot_L, "Default" _
                   , "Def_FootLeft")

            '画像は非表示
            Me.Pic_FootImg_L.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Foot_L.Visible = True
            Me.Pic_FootImg_L.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Foot_L.Text = String.Empty
            ' The footer slots continue the numbering, so footer left is 3.
            Call Com6315.Fnc_SetLogoImage(Arr_FootImg_L(1), 3, Me.Pic_FootImg_L)
            '画像を表示　文字は非表示
            Me.Txt_Foot_L.Visible = False
            Me.Pic_FootImg_L.Visible = True
        End If

        '■フッター中
        If Arr_FootImg_C.Length <= 0 OrElse String.IsNullOrEmpty(Arr_FootImg_C(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Foot_C, "Default" _
                   , "Def_FootCenter")
            '画像は非表示
            Me.Pic_FootImg_C.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Foot_C.Visible = True
            Me.Pic_FootImg_C.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Foot_C.Text = String.Empty
            ' Slot 4, from key "4".
            Call Com6315.Fnc_SetLogoImage(Arr_FootImg_C(1), 4, Me.Pic_FootImg_C)
            '画像を表示　文字は非表示
            Me.Txt_Foot_C.Visible = False
            Me.Pic_FootImg_C.Visible = True
        End If

        '■フッター右
        If Arr_FootImg_R.Length <= 0 OrElse String.IsNullOrEmpty(Arr_FootImg_R(1)) = True Then
            '○設定が無い場合

            '初期値
            Fnc_InitParaText(Me.Txt_Foot_R, "Default" _
                   , "Def_FootRight")

            '画像は非表示
            Me.Pic_FootImg_R.Image = Nothing
            '画像を非表示　文字は表示
            Me.Txt_Foot_R.Visible = True
            Me.Pic_FootImg_R.Visible = False
        Else
            '○設定がある場合

            '文字部は無し　フッタは常に１つ無条件で
            Me.Txt_Foot_R.Text = String.Empty
            ' Slot 5, the key read by Case Else above.
            Call Com6315.Fnc_SetLogoImage(Arr_FootImg_R(1), 5, Me.Pic_FootImg_R)
            '画像を表示　文字は非表示
            Me.Txt_Foot_R.Visible = False
            Me.Pic_FootImg_R.Visible = True
        End If

    End Sub

    '印刷設定PARAM初期化
    Private Sub Fnc_InitParaText(ByRef Arg_Ctrl As System.Windows.Forms.TextBox _
                                      , ByVal Arg_Sec As String _
                                      , ByVal Arg_DefKey As String)
        ' Reads Arg_DefKey from section Arg_Sec of the loaded ini, passing an empty string as the
        ' third argument; every call from Load uses section "Default" with one of six "Def_" keys.
        Dim Val_Str As String = Prv_PrintIni.GetVal(Arg_Sec, Arg_DefKey, "")


        Select Case Val_Str
            ' "now" is a keyword, not literal text: it becomes today's date in the current
            ' culture's short format. Load runs once per form instance, so re-showing the hidden
            ' form does not refresh the date.
            Case "now"
                '現在時刻の場合
                Arg_Ctrl.Text = Now.ToShortDateString

            Case Else
                ' Any other value, including an empty one, is shown exactly as read.
                Arg_Ctrl.Text = Val_Str

        End Select

    End Sub

    Private Sub Frm_FSPRCONF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            ' A user close only hides the form (a dialog is not disposed when it closes), so the same
            ' instance and its controls can be shown again; a cancelled close would leave Mono's
            ' other windows disabled. Every other reason falls through and the form really closes.
            Case CloseReason.UserClosing
                Me.Hide()
                '残りの選択肢はすべてただ閉じる
            Case CloseReason.ApplicationExitCall
            Case CloseReason.FormOwnerClosing
            Case CloseReason.MdiFormClosing
            Case CloseReason.TaskManagerClosing
            Case CloseReason.WindowsShutDown
            Case CloseReason.None
        End Select

    End Sub
End Class
