''' <summary>
''' Edits one numeric value in Txt_Data as a dialog, with the caller setting the public type, range,
''' decimal-place and existing-data fields before it opens. Load builds the display format and saves
''' the starting text, and KeyPress limits typing to digits and a single point. Pressing OK runs the
''' check, which parses, enforces range, reformats, counts decimals and rejects values already in
''' the list. Any failure restores the saved text and keeps the dialog open, while success closes it
''' with DialogResult OK.
''' </summary>
Public Class Frm_FSDLEDIT

    Private Const CONST_TYPE_INTEGER As String = "I"
    Private Const CONST_TYPE_DOUBLE As String = "D"
    '■■■実行時に必要となる設定値■■■

    '参照渡しで設定してもらう変数
    Public Str_Glb_DataArea() As String    '登録データリスト(エラーチェック用)
    Public Str_Glb_DataType As String      '入力データタイプ
    Public Dbl_Glb_Min As Double           '最小値
    Public Dbl_Glb_Max As Double           '最大値
    Public Int_Glb_DPlaces As Integer      '小数点以下桁数

    Private Str_Format As String        '整形用
    ''' <summary>
    ''' Text at load time, written back into Txt_Data whenever a check fails.
    ''' </summary>
    Private Str_KeepData As String

    Private Sub Frm_FSDLEDIT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '表示数値整形
        Str_Format = Fnc_MakeFormat(Int_Glb_DPlaces)


        'データを保存
        Str_KeepData = Txt_Data.Text

    End Sub

    Private Sub Txt_Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Data.KeyPress

        '入力可能は数値のみ、かつ「.」は1回だけだが、バックスペースのみは「.」以外の文字
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) Then
            ' Control characters such as backspace pass, and "." passes only while the text has
            ' none, so "-" can never be typed.
            If (Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar <> "."c OrElse Txt_Data.Text.IndexOf(".") >= 0)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim Bln_RtnChk As Boolean

        Bln_RtnChk = Fnc_ChkEdtData()

        ' On failure the dialog stays open for another try.
        If (Bln_RtnChk = True) Then

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If


    End Sub

    Private Function Fnc_MakeFormat(ByVal Arg_DPlaces As Integer) As String

        Dim I As Integer

        Dim Str_TmpFormat As String


        ' For example, 2 places gives "0.00" and 0 places gives "0".
        Str_TmpFormat = "0"
        If (Arg_DPlaces > 0) Then
            Str_TmpFormat &= "."
            For I = 0 To (Arg_DPlaces - 1)
                Str_TmpFormat &= "0"
            Next
        End If

        Return Str_TmpFormat

    End Function

    Private Function Fnc_ChkEdtData() As Boolean

        Dim Bln_RtnChk As Boolean

        Dim Chk_Data As Double
        Dim Str_TargetData As String
        Dim int_work As Integer


        Bln_RtnChk = True

        Str_TargetData = Txt_Data.Text


        ' A type other than "I" or "D" skips parsing and goes straight to the duplicate check.
        Select Case Str_Glb_DataType

            Case CONST_TYPE_INTEGER         '整数入力チェック

                If (Double.TryParse(Str_TargetData, Chk_Data) = False) Then
                    Bln_RtnChk = False
                Else

                    '範囲チェック
                    If (Chk_Data < Dbl_Glb_Min) Then
                        ' Out-of-range values still fail, so the clamped text written below is
                        ' then replaced by the saved text.
                        Chk_Data = Dbl_Glb_Min
                        Bln_RtnChk = False
                    End If
                    If (Chk_Data > Dbl_Glb_Max) Then
                        Chk_Data = Dbl_Glb_Max
                        Bln_RtnChk = False
                    End If

                    '整数チェック
                    If (Str_TargetData.IndexOf(".") >= 0) Then
                        Bln_RtnChk = False
                    End If

                    '整形
                    Txt_Data.Text = Chk_Data.ToString(Str_Format)

                End If

            Case CONST_TYPE_DOUBLE          '少数入力チェック

                If (Double.TryParse(Str_TargetData, Chk_Data) = False) Then
                    Bln_RtnChk = False
                Else
                    '範囲チェック
                    If (Chk_Data < Dbl_Glb_Min) Then
                        Chk_Data = Dbl_Glb_Min
                        Bln_RtnChk = False
                    End If
                    If (Chk_Data > Dbl_Glb_Max) Then
                        Chk_Data = Dbl_Glb_Max
                        Bln_RtnChk = False
                    End If

                    '小数桁数チェック
                    int_work = Str_TargetData.Trim.IndexOf(".")


                    ' For "1.234" with 2 places, 5 - 1 - 1 = 3 > 2 fails. Without a point the
                    ' index is -1, so the inner test keeps it passing.
                    If (Str_TargetData.Trim.Length - 1 - int_work > Int_Glb_DPlaces) Then

                        If int_work >= 0 Then
                            Bln_RtnChk = False
                        End If

                    End If

                    '整形
                    Txt_Data.Text = Chk_Data.ToString(Str_Format)


                End If

        End Select

        '「NO」重複チェック
        If (Bln_RtnChk) Then
            ' Uses the formatted text, so "5" with 2 places is compared as "5.00" against the
            ' stored strings.
            Str_TargetData = Txt_Data.Text
            Bln_RtnChk = Fnc_ChkSingle(Str_TargetData)
        End If


        'NG処理
        If (Bln_RtnChk = False) Then

            'テキストを戻す
            Txt_Data.Text = Str_KeepData

            'カーソルを戻す
            Txt_Data.Focus()

        End If


        ' True only when parsing, range, decimal and duplicate checks all pass.
        Return Bln_RtnChk

    End Function
    Private Function Fnc_ChkSingle(ByVal Arg_StrData As String) As Boolean


        Dim Bln_RtnChk As Boolean

        Dim I As Integer


        Bln_RtnChk = True

        ' Str_Glb_DataArea must be assigned first, and a match needs exact string equality.
        For I = 0 To (Str_Glb_DataArea.Length - 1)


            If (Str_Glb_DataArea(I) = Arg_StrData) Then

                Bln_RtnChk = False

                Exit For

            End If

        Next

        Return Bln_RtnChk

    End Function

End Class
