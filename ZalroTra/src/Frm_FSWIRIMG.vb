' Lets the user pick one of eleven wiring modes from a panel of radio buttons, pictures and
' rectangle shapes, starting from and returning a two-character code held in Wiring_Data. The
' caller sets Wiring_Data before the form loads, and Load checks the matching radio button.
' Clicking a picture or rectangle takes the text after the underscore in that control's name and
' checks the radio button with the same suffix; a picture click first opens a second form showing
' the image enlarged. OK turns the checked radio button's suffix back into a code and closes,
' while Cancel closes without touching Wiring_Data. One enlarged-view form is kept in a field,
' recreated when disposed, and disposed when this form closes.
Imports Microsoft.VisualBasic.PowerPacks

Public Class Frm_FSWIRIMG

    '結線コマンド
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Const WIRING_CD_1P2Wx1 As String = "00"  '1P2Wx1
    Private Const WIRING_CD_1P2Wx2 As String = "01"  '1P2Wx2
    Private Const WIRING_CD_1P2Wx3 As String = "02"  '1P2Wx3
    Private Const WIRING_CD_1P2Wx4 As String = "03"  '1P2Wx4
    Private Const WIRING_CD_1P3Wx1 As String = "04"  '1P3Wx1
    Private Const WIRING_CD_1P3Wx2 As String = "05"  '1P3Wx2
    Private Const WIRING_CD_3P3Wx1 As String = "06"  '3P3Wx1
    Private Const WIRING_CD_3P3Wx2 As String = "07"  '3P3Wx2
    ''' <summary>
    ''' Codes are compared as exact strings in Load and OK, so a value such as "7" or one with
    ''' padding matches no Case and is silently ignored.
    ''' </summary>
    Private Const WIRING_CD_3P3W3A As String = "10"  '3P3W3A
    Private Const WIRING_CD_3P4W As String = "11"  '3P4W
    Private Const WIRING_CD_4A As String = "15"  '4A

    '結線定数
    '-----------------------------------------------------------------------------------------------------------------------------
    '結線定数(RadioButton.Name,PictureBox.Name,RectangleShape.Nameの最後の_の後に続く文字列)
    Private Const CONST_WIRING_1P2Wx1 As String = "1P2Wx1"  '1P2Wx1
    ''' <summary>
    ''' Each name constant must equal the part after the underscore in the Rad_, Pic_ and Rct_
    ''' control names, because Split and element 1 are used to recover it; a control name with a
    ''' second underscore would give only the middle piece.
    ''' </summary>
    Private Const CONST_WIRING_1P2Wx2 As String = "1P2Wx2"  '1P2Wx2
    Private Const CONST_WIRING_1P2Wx3 As String = "1P2Wx3"  '1P2Wx3
    Private Const CONST_WIRING_1P2Wx4 As String = "1P2Wx4"  '1P2Wx4
    Private Const CONST_WIRING_1P3Wx1 As String = "1P3Wx1"  '1P3Wx1
    Private Const CONST_WIRING_1P3Wx2 As String = "1P3Wx2"  '1P3Wx2
    Private Const CONST_WIRING_3P3Wx1 As String = "3P3Wx1"  '3P3Wx1
    Private Const CONST_WIRING_3P3Wx2 As String = "3P3Wx2"  '3P3Wx2
    Private Const CONST_WIRING_3P3W3A As String = "3P3W3A"  '3P3W3A
    Private Const CONST_WIRING_3P4W As String = "3P4W"  '3P4W
    Private Const CONST_WIRING_4A As String = "4A"  '4A

    '外部参照変数定義
    Dim Prv_FSWIMFSV As New Frm_FSWIMFSV  '結線モード選択:拡大表示

    '内部参照変数定義
    Protected _Wiring_Data As String

    '-----------------------------------------------------------------------------------------------------------------------------
    '外部インターフェース定義
    Public Property Wiring_Data() As String
        Get
            ' This property is the form's only input and output: the caller writes a code before
            ' showing the form and reads it back after the form closes.
            Return _Wiring_Data
        End Get
        Set(ByVal Value As String)
            _Wiring_Data = Value
        End Set
    End Property

    '-----------------------------------------------------------------------------------------------------------------------------
    '1.1.1 フォームロード処理
    '処理概要：
    'フォームを初期化する
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Frm_FSWIRIMG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Wiring_Data must be set before Load, since the field starts as Nothing and reading
        ' Length on it would throw; an empty string or an unknown code leaves the radio buttons as
        ' the designer set them.
        If _Wiring_Data.Length > 0 Then
            Select Case _Wiring_Data
                Case WIRING_CD_1P2Wx1 : Rad_1P2Wx1.Checked = True '1P2Wx1
                Case WIRING_CD_1P2Wx2 : Rad_1P2Wx2.Checked = True '1P2Wx2
                Case WIRING_CD_1P2Wx3 : Rad_1P2Wx3.Checked = True '1P2Wx3
                Case WIRING_CD_1P2Wx4 : Rad_1P2Wx4.Checked = True '1P2Wx4
                Case WIRING_CD_1P3Wx1 : Rad_1P3Wx1.Checked = True '1P3Wx1
                Case WIRING_CD_1P3Wx2 : Rad_1P3Wx2.Checked = True '1P3Wx2
                Case WIRING_CD_3P3Wx1 : Rad_3P3Wx1.Checked = True '3P3Wx1
                Case WIRING_CD_3P3Wx2 : Rad_3P3Wx2.Checked = True '3P3Wx2
                Case WIRING_CD_3P3W3A : Rad_3P3W3A.Checked = True '3P3W3A
                Case WIRING_CD_3P4W : Rad_3P4W.Checked = True '3P4W
                Case WIRING_CD_4A : Rad_4A.Checked = True '4A
            End Select
        End If

    End Sub

    Private Sub Rectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rct_1P2Wx1.Click, Rct_1P2Wx2.Click, Rct_1P2Wx3.Click, Rct_1P2Wx4.Click, Rct_1P3Wx1.Click, Rct_1P3Wx2.Click, Rct_3P3Wx1.Click, Rct_3P3Wx2.Click, Rct_3P3W3A.Click, Rct_3P4W.Click, Rct_4A.Click

        ' Only the Rct_ shapes are wired to this handler, so the cast holds; for example
        ' Rct_3P3W3A splits into {"Rct", "3P3W3A"} and Fnc_RadioCheck then checks Rad_3P3W3A.
        Dim Rot_ShapeClick As RectangleShape = DirectCast(sender, RectangleShape)
        Dim Loc_SplitString() As String = {} '文字列一時格納配列

        '結線名称
        Loc_SplitString = Split(Rot_ShapeClick.Name, "_")
        Dim Loc_WiringName As String = Loc_SplitString(1)

        'ラジオボタン状態設定処理
        Call Fnc_RadioCheck(Loc_WiringName)

    End Sub


    '-----------------------------------------------------------------------------------------------------------------------------
    '1.2.1 キャンセルボタンクリック
    '処理概要：
    'キャンセルボタンを押下され場合の処理
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click

        '画面クローズ
        Me.Close()
    End Sub

    Private Sub Frm_FSWIRIMG_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the shared enlarged-view form; Fnc_FullSizeView replaces a disposed instance,
        ' so this also keeps that field consistent.
        Prv_FSWIMFSV.Dispose()
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    '1.2.2 OKボタンクリック
    '処理概要：
    'OKボタンを押下した場合の処理
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click

        Dim Loc_OneControl As Object 'モニタ画面上のコントロールを順に設定
        Dim Loc_RdoButton As RadioButton
        Dim Loc_WiringName As String = ""
        Dim Loc_SplitString() As String = {} '文字列一時格納配列

        ' Only direct children of Pnl_WiringImg are searched, and Exit For keeps the first checked
        ' button; if none is checked, Loc_WiringName stays empty.
        For Each Loc_OneControl In Me.Pnl_WiringImg.Controls
            If TypeOf Loc_OneControl Is RadioButton Then
                Loc_RdoButton = Loc_OneControl
                If Loc_RdoButton.Checked = True Then
                    Loc_SplitString = Split(Loc_RdoButton.Name, "_")
                    Loc_WiringName = Loc_SplitString(1)
                    Exit For
                End If
            End If
        Next

        '結線コマンド変換
        Select Case Loc_WiringName
            ' This is the inverse of the mapping in Load, for example "3P4W" gives "11"; an empty
            ' name matches no Case, so _Wiring_Data keeps its earlier value and OK then leaves the
            ' caller's code unchanged.
            Case CONST_WIRING_1P2Wx1 : _Wiring_Data = WIRING_CD_1P2Wx1 '1P2Wx1
            Case CONST_WIRING_1P2Wx2 : _Wiring_Data = WIRING_CD_1P2Wx2 '1P2Wx2
            Case CONST_WIRING_1P2Wx3 : _Wiring_Data = WIRING_CD_1P2Wx3 '1P2Wx3
            Case CONST_WIRING_1P2Wx4 : _Wiring_Data = WIRING_CD_1P2Wx4 '1P2Wx4
            Case CONST_WIRING_1P3Wx1 : _Wiring_Data = WIRING_CD_1P3Wx1 '1P3Wx1
            Case CONST_WIRING_1P3Wx2 : _Wiring_Data = WIRING_CD_1P3Wx2 '1P3Wx2
            Case CONST_WIRING_3P3W3A : _Wiring_Data = WIRING_CD_3P3W3A '3P3W3A
            Case CONST_WIRING_3P3Wx1 : _Wiring_Data = WIRING_CD_3P3Wx1 '3P3Wx1
            Case CONST_WIRING_3P3Wx2 : _Wiring_Data = WIRING_CD_3P3Wx2 '3P3Wx2
            Case CONST_WIRING_3P4W : _Wiring_Data = WIRING_CD_3P4W '3P4W
            Case CONST_WIRING_4A : _Wiring_Data = WIRING_CD_4A '4A
        End Select
        Me.Close()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    '1.3.1 結線イメージ画像クリック
    '処理概要：
    'イメージ選択を行う
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Picture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_1P2Wx1.Click, Pic_1P2Wx2.Click, Pic_1P2Wx3.Click, Pic_1P2Wx4.Click, Pic_1P3Wx1.Click, Pic_1P3Wx2.Click, Pic_3P3Wx1.Click, Pic_3P3Wx2.Click, Pic_3P3W3A.Click, Pic_3P4W.Click, Pic_4A.Click

        ' The enlarged view is shown modally before the radio buttons are updated, so the
        ' selection changes only after the view is closed.
        Dim Rot_PictureBox As System.Windows.Forms.PictureBox = DirectCast(sender, System.Windows.Forms.PictureBox)
        Dim Loc_SplitString() As String = {} '文字列一時格納配列

        '結線名称
        Loc_SplitString = Split(Rot_PictureBox.Name, "_")
        Dim Loc_WiringName As String = Loc_SplitString(1)

        '拡大表示処理
        Call Fnc_FullSizeView(Loc_WiringName, Rot_PictureBox.Image)

        'ラジオボタン状態設定処理
        Call Fnc_RadioCheck(Loc_WiringName)

    End Sub


    '-----------------------------------------------------------------------------------------------------------------------
    '1.5.1 ラジオボタン状態設定処理
    '処理概要：
    'ラジオボタンの状態を入力された結線情報に従い設定する
    '引数　：Arg_WiringName = 結線名称(RadioButton.Nameの最後の_の後に続く文字列)
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Fnc_RadioCheck(ByVal Arg_WiringName As String)

        ' For example "4A" becomes "Rad_4A", the name the loop below compares against.
        Dim Loc_ChkRdoButtonName As String = "Rad_" & Arg_WiringName

        'パネル上に配置されているコントロールを全てクリアする
        Dim Loc_OneControl As Control
        ' Every panel child whose name starts with "Rad" is cast to RadioButton, so a control of
        ' another type with such a name would make CType throw.
        For Each Loc_OneControl In Pnl_WiringImg.Controls
            If Loc_OneControl.Name.StartsWith("Rad") = True Then
                ' Each radio button is set explicitly rather than relying on automatic grouping,
                ' so exactly one ends up checked when the name exists and none when it does not.
                If Loc_OneControl.Name = Loc_ChkRdoButtonName Then
                    CType(Loc_OneControl, RadioButton).Checked = True
                Else
                    CType(Loc_OneControl, RadioButton).Checked = False
                End If
            End If
        Next

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------
    '1.5.2 拡大表示処理
    '処理概要：
    '入力された結線情報を拡大表示する
    '引数　：Arg_WiringName = 結線名称(RadioButton.Nameの最後の_の後に続く文字列)
    '引数　：Arg_DisplayImage = 表示イメージ対象
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub Fnc_FullSizeView(ByVal Arg_WiringName As String, ByVal Arg_DisplayImage As Object)

        ' A form closed after ShowDialog is hidden, not disposed, so the same instance is reused
        ' across picture clicks and a new one is made only once it has been disposed.
        If Prv_FSWIMFSV.IsDisposed Then Prv_FSWIMFSV = New Frm_FSWIMFSV
        'タイトル・表示イメージ設定
        Prv_FSWIMFSV.DisplayTitle = Arg_WiringName
        ' Title and image are reassigned on every call, because the reused instance would
        ' otherwise still hold the previous picture; ShowDialog then blocks until the view is
        ' closed.
        Prv_FSWIMFSV.DisplayImage = Arg_DisplayImage

        '拡大表示画面起動
        Prv_FSWIMFSV.ShowDialog()

    End Sub

End Class
