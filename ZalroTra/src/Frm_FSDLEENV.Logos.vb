' Lets the user attach up to six logo images, at left, centre and right of a header and a footer,
' each shown either as a file name in a text box or as a picture. Files arrive by drag and drop,
' by double-clicking a text box, or by clicking an empty picture box. Every route checks the
' extension with Fnc_ChkFileExt, then passes the full path and the sender control to
' Fnc_SetFileName. That method maps the control to a slot from 0 to 5, records the file in
' Ary_Logo and calls Fnc_SetLogoImage. Clearing a slot resets its picture box to width 160 at the
' slot's fixed left position, and the check box chooses whether the text boxes or the pictures are
' visible.
Imports ZalroTra.Com6315

Partial Public Class Frm_FSDLEENV
    Inherits System.Windows.Forms.Form

    '------------------------------------------------
    ' 定数宣言
    '------------------------------------------------

    Private CONST_EXT() As String = {".BMP", ".GIF", ".JPG", ".JPEG", ".PNG"}       '// ファイル拡張子(大文字)

    '------------------------------------------------
    ' 大域変数宣言
    '------------------------------------------------
    Private Ary_Logo(5) As String        ' イメージ画像

    ''' <summary>
    ''' Each member is a zero-based column position, and COUNT equals the number of members before
    ''' it, so it can size an array or grid; here COUNT = 5 covers indexes 0 to 4.
    ''' </summary>
    Private Enum EditEditCategoryAlias As Integer
        KEY = 0
        DATA_NAME = 1
        DATA_ALIAS = 2
        CATEGORY_CODE = 3
        GRAPH_TYPE = 4
        COUNT = 5
    End Enum

    Private Enum EditGraphColumns As Integer
        KEY = 0
        DATA_NAME = 1
        DATA_ALIAS = 2
        COLOR1 = 3
        COLOR2 = 4
        COLOR_SUM = 5
        COUNT = 6
    End Enum

    Private Enum EditGraphGridHarmonicColor As Integer
        KEY = 0
        DATA_NAME = 1
        DATA_ALIAS = 2
        COLOR = 3
        COUNT = 4
    End Enum

    Private Enum EditGraphHarmonicColumns As Integer
        KEY = 0
        DATA_NAME = 1
        DATA_ALIAS = 2
        COLOR = 3
        COUNT = 4
    End Enum

    Private Enum EditGraphHarmonicHeader As Integer
        KEY = 0
        DATA_ALIAS = 1
        GRAPH_CODE = 2
        COUNT = 3
    End Enum

    Private Enum LocationDic As Integer
        KEY = 0
        Location = 1
        COUNT = 2
    End Enum

    ''' <summary>
    ''' Unlike the other enums, LocationDsp has no COUNT member; its three positions are 0 to 2.
    ''' </summary>
    Private Enum LocationDsp As Integer
        ID_1 = 0
        ID_2 = 1
        Location = 2
    End Enum


    'ファイル取り込み
    Private Sub Image_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Pic_HeadImg_L.DragDrop, Txt_HeadImg_L.DragDrop, Pic_HeadImg_C.DragDrop, Txt_HeadImg_C.DragDrop, Pic_HeadImg_R.DragDrop, Txt_HeadImg_R.DragDrop, _
Pic_FootImg_L.DragDrop, Txt_FootImg_L.DragDrop, Pic_FootImg_C.DragDrop, Txt_FootImg_C.DragDrop, Pic_FootImg_R.DragDrop, Txt_FootImg_R.DragDrop
        Dim strFileList() As String = Nothing          ' ドロップ・ファイル(ディレクトリ含フルパス)
        Dim strSetFile As String = String.Empty             ' 設定ファイル名(フルパス)

        ' ドロップされたオブジェクトはファイルか調べる
        strFileList = CType(e.Data.GetData(DataFormats.FileDrop), String())

        '// 選択ファイル数は1ファイルのみとする
        If strFileList.Length > 1 Then

            ' A drop of several files is rejected outright rather than taking the first one.
            MessageBox.Show(My.Resources.Err_NotOneFile, My.Resources.Err_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        '画像を選択しているか調べる
        If Fnc_ChkFileExt(System.IO.Path.GetExtension(strFileList(0))) = False Then
            ' Only the extension of the single dropped path is checked; the file itself is not
            ' opened here.
            MessageBox.Show(My.Resources.Err_NotImage, My.Resources.Err_Error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The sender is whichever of the twelve drop targets received the file, and it decides
        ' which logo slot is set.
        Fnc_SetFileName(strFileList(0), sender)

    End Sub

    ''' <summary>
    ''' Copy is set only for file drops, so other data keeps the default None effect and Windows
    ''' Forms does not raise DragDrop for it.
    ''' </summary>
    Private Sub Image_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Pic_HeadImg_L.DragEnter, Txt_HeadImg_L.DragEnter, Pic_HeadImg_C.DragEnter, Txt_HeadImg_C.DragEnter, Pic_HeadImg_R.DragEnter, Txt_HeadImg_R.DragEnter, _
Pic_FootImg_L.DragEnter, Txt_FootImg_L.DragEnter, Pic_FootImg_C.DragEnter, Txt_FootImg_C.DragEnter, Pic_FootImg_R.DragEnter, Txt_FootImg_R.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイルのときは、オブジェクトをコピーするアイコンにする
            e.Effect = DragDropEffects.Copy

        End If

    End Sub

    'ファイル取り込み
    Private Sub Txt_Image_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_HeadImg_L.DoubleClick, Txt_HeadImg_C.DoubleClick, Txt_HeadImg_R.DoubleClick, _
Txt_FootImg_L.DoubleClick, Txt_FootImg_C.DoubleClick, Txt_FootImg_R.DoubleClick

        ' The dialog setup matches Pic_Img_Click; FilterIndex is one-based, so 2 preselects the
        ' second entry of the ImgExtList filter string.
        With Ofd_ImageFile
            .Title = My.Resources.SelectFolder
            ' Personal resolves to the user's Documents folder.
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            .Multiselect = False
            .Filter = My.Resources.ImgExtList
            .FilterIndex = 2
        End With
        ' Cancelling the dialog leaves the slot unchanged.
        If Ofd_ImageFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        '画像を選択しているか調べる
        If Fnc_ChkFileExt(System.IO.Path.GetExtension(Ofd_ImageFile.FileName)) = False Then
            ' The extension is validated on its own, whatever filter the dialog showed.
            MessageBox.Show(My.Resources.Err_NotImage, My.Resources.Err_Error, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Fnc_SetFileName(Ofd_ImageFile.FileName, sender)

    End Sub

    '拡張子チェック
    Private Function Fnc_ChkFileExt(ByVal Arg_FilePath As String) As Boolean

        ' Every caller passes an extension, not a whole path. For example, ".png" becomes ".PNG"
        ' and is found at index 4, giving True, while ".tif" gives -1 and False.
        Dim bRet As Boolean = False

        '////// 拡張子チェック

        'イメージ
        If Array.IndexOf(CONST_EXT, Arg_FilePath.ToUpper) >= 0 Then

            Return True
        Else
            Return False
        End If

    End Function

    'ファイル名からtextboxの枠内表示
    Private Sub Fnc_SetFileName(ByVal Arg_FilePath As String, ByVal Arg_Object As Object)

        ' Slots 0 to 2 are header left, centre and right, and 3 to 5 are the footer ones. Each
        ' Ary_Logo entry holds "name,full path": dropping C:\Img\logo.png on Pic_HeadImg_C stores
        ' "logo.png,C:\Img\logo.png" in Ary_Logo(1) and shows logo.png in Txt_HeadImg_C.
        Dim strSavData As String = String.Empty
        Dim wtxt As New TextBox
        Dim wpic As New PictureBox
        Dim strName As String



        ' A sender whose runtime type name is not exactly TextBox is cast as a PictureBox, so
        ' callers must pass one of the slot controls.
        Select Case Arg_Object.GetType().Name

            Case "TextBox"
                wtxt = DirectCast(Arg_Object, TextBox)
                strName = wtxt.Name

            Case Else
                wpic = DirectCast(Arg_Object, PictureBox)
                strName = wpic.Name

        End Select

        ' GetFileName strips the directory, giving both the text shown to the user and the first
        ' part of the Ary_Logo entry.
        strSavData = System.IO.Path.GetFileName(Arg_FilePath)


        ' A text box and its picture box map to the same slot; the text box gets the bare file
        ' name while Fnc_SetLogoImage receives the full path, the slot index and the target
        ' picture box.
        Select Case strName
            Case Txt_HeadImg_L.Name, Pic_HeadImg_L.Name
                Ary_Logo(0) = strSavData & "," & Arg_FilePath
                Txt_HeadImg_L.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 0, Pic_HeadImg_L)
            Case Txt_HeadImg_C.Name, Pic_HeadImg_C.Name
                Ary_Logo(1) = strSavData & "," & Arg_FilePath
                Txt_HeadImg_C.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 1, Pic_HeadImg_C)
            Case Txt_HeadImg_R.Name, Pic_HeadImg_R.Name
                Ary_Logo(2) = strSavData & "," & Arg_FilePath
                Txt_HeadImg_R.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 2, Pic_HeadImg_R)
            Case Txt_FootImg_L.Name, Pic_FootImg_L.Name
                Ary_Logo(3) = strSavData & "," & Arg_FilePath
                Txt_FootImg_L.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 3, Pic_FootImg_L)
            Case Txt_FootImg_C.Name, Pic_FootImg_C.Name
                Ary_Logo(4) = strSavData & "," & Arg_FilePath
                Txt_FootImg_C.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 4, Pic_FootImg_C)
            Case Txt_FootImg_R.Name, Pic_FootImg_R.Name
                Ary_Logo(5) = strSavData & "," & Arg_FilePath
                Txt_FootImg_R.Text = strSavData
                Fnc_SetLogoImage(Arg_FilePath, 5, Pic_FootImg_R)
        End Select


    End Sub


    '初期値復元
    Private Sub Pic_Image_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_HeadImg_L.MouseDoubleClick, Pic_HeadImg_C.MouseDoubleClick, Pic_HeadImg_R.MouseDoubleClick, _
Pic_FootImg_L.MouseDoubleClick, Pic_FootImg_C.MouseDoubleClick, Pic_FootImg_R.MouseDoubleClick

        ' Only the left button offers to clear a logo; other buttons do nothing.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Dim w_Pic As PictureBox
        w_Pic = DirectCast(sender, PictureBox)

        '画像なし
        If w_Pic.Image Is Nothing Then Exit Sub

        '削除確認
        If MessageBox.Show(My.Resources.DeleteFile, My.Resources.Err_Alert, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then

            ' Width 160 and the fixed Left values restore an empty slot's layout; the positions
            ' 104, 268 and 432 lie 164 apart, which is the 160 width plus 4 pixels.
            w_Pic.Width = 160
            w_Pic.Image = Nothing

            ' The picture's name decides which text box is emptied, and header and footer slots in
            ' the same column share a Left value.
            Select Case w_Pic.Name

                Case Pic_HeadImg_L.Name
                    Txt_HeadImg_L.Text = String.Empty
                    w_Pic.Left = 104
                Case Pic_HeadImg_C.Name
                    Txt_HeadImg_C.Text = String.Empty
                    w_Pic.Left = 268
                Case Pic_HeadImg_R.Name
                    Txt_HeadImg_R.Text = String.Empty
                    w_Pic.Left = 432
                Case Pic_FootImg_L.Name
                    Txt_FootImg_L.Text = String.Empty
                    w_Pic.Left = 104
                Case Pic_FootImg_C.Name
                    Txt_FootImg_C.Text = String.Empty
                    w_Pic.Left = 268
                Case Pic_FootImg_R.Name
                    Txt_FootImg_R.Text = String.Empty
                    w_Pic.Left = 432

            End Select

        End If

    End Sub

    'テキストなしのとき、ピクチャー表示
    Private Sub Chk_DspImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_DspImage.CheckedChanged

        ' Exactly one control of each text and picture pair is visible: checked shows the
        ' pictures, unchecked shows the file names.
        Txt_HeadImg_L.Visible = Not (Chk_DspImage.Checked)
        Txt_HeadImg_C.Visible = Not (Chk_DspImage.Checked)
        Txt_HeadImg_R.Visible = Not (Chk_DspImage.Checked)
        Txt_FootImg_L.Visible = Not (Chk_DspImage.Checked)
        Txt_FootImg_C.Visible = Not (Chk_DspImage.Checked)
        Txt_FootImg_R.Visible = Not (Chk_DspImage.Checked)

        Pic_HeadImg_L.Visible = Chk_DspImage.Checked
        Pic_HeadImg_C.Visible = Chk_DspImage.Checked
        Pic_HeadImg_R.Visible = Chk_DspImage.Checked
        Pic_FootImg_L.Visible = Chk_DspImage.Checked
        Pic_FootImg_C.Visible = Chk_DspImage.Checked
        Pic_FootImg_R.Visible = Chk_DspImage.Checked
    End Sub

    'テキストからフォーカス移動のとき、ピクチャー表示
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_HeadImg_L.Leave, Txt_HeadImg_C.Leave, Txt_HeadImg_R.Leave, _
Txt_FootImg_L.Leave, Txt_FootImg_C.Leave, Txt_FootImg_R.Leave
        Dim w_txt As TextBox
        w_txt = DirectCast(sender, TextBox)

        ' Only an emptied text box clears its picture; any other typed text is left as it is and
        ' loads no image here.
        If String.IsNullOrEmpty(w_txt.Text) = True Then

            Select Case w_txt.Name

                Case Txt_HeadImg_L.Name
                    Pic_HeadImg_L.Image = Nothing
                    Pic_HeadImg_L.Width = 160
                    Pic_HeadImg_L.Left = 104
                Case Txt_HeadImg_C.Name
                    Pic_HeadImg_C.Image = Nothing
                    Pic_HeadImg_C.Width = 160
                    Pic_HeadImg_C.Left = 268
                Case Txt_HeadImg_R.Name
                    Pic_HeadImg_R.Image = Nothing
                    Pic_HeadImg_R.Width = 160
                    Pic_HeadImg_R.Left = 432
                Case Txt_FootImg_L.Name
                    Pic_FootImg_L.Image = Nothing
                    Pic_FootImg_L.Width = 160
                    Pic_FootImg_L.Left = 104
                Case Txt_FootImg_C.Name
                    Pic_FootImg_C.Image = Nothing
                    Pic_FootImg_C.Width = 160
                    Pic_FootImg_C.Left = 268
                Case Txt_FootImg_R.Name
                    Pic_FootImg_R.Image = Nothing
                    Pic_FootImg_R.Width = 160
                    Pic_FootImg_R.Left = 432

            End Select
        End If
    End Sub

    'クリック処理　キャッチ漏れ対策 2011.05.09
    Private Sub Pic_Img_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_HeadImg_L.Click, Pic_HeadImg_C.Click, Pic_HeadImg_R.Click, _
Pic_FootImg_L.Click, Pic_FootImg_C.Click, Pic_FootImg_R.Click

        ' A click on an empty picture box opens the file dialog as Txt_Image_DoubleClick does, and
        ' a click on a filled one asks to delete it as Pic_Image_MouseDoubleClick does.
        Dim w_Pic As PictureBox
        w_Pic = DirectCast(sender, PictureBox)

        '画像なし
        If w_Pic.Image Is Nothing Then

            With Ofd_ImageFile
                .Title = My.Resources.SelectFolder
                .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .Multiselect = False
                .Filter = My.Resources.ImgExtList
                .FilterIndex = 2
            End With
            If Ofd_ImageFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            '画像を選択しているか調べる
            If Fnc_ChkFileExt(System.IO.Path.GetExtension(Ofd_ImageFile.FileName)) = False Then
                MessageBox.Show(My.Resources.Err_NotImage, My.Resources.Err_Error, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Passing the picture box as the sender puts the file into that picture's own slot.
            Fnc_SetFileName(Ofd_ImageFile.FileName, sender)

        Else

            '// 画像削除
            If MessageBox.Show(My.Resources.DeleteFile, My.Resources.Err_Alert, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then

                ' This is the same reset as in Pic_Image_MouseDoubleClick, and the matching text
                ' box is cleared as well so both views of the slot agree.
                w_Pic.Width = 160
                w_Pic.Image = Nothing

                Select Case w_Pic.Name
                    Case Pic_HeadImg_L.Name
                        Txt_HeadImg_L.Text = String.Empty
                        w_Pic.Left = 104
                    Case Pic_HeadImg_C.Name
                        Txt_HeadImg_C.Text = String.Empty
                        w_Pic.Left = 268
                    Case Pic_HeadImg_R.Name
                        Txt_HeadImg_R.Text = String.Empty
                        w_Pic.Left = 432
                    Case Pic_FootImg_L.Name
                        Txt_FootImg_L.Text = String.Empty
                        w_Pic.Left = 104
                    Case Pic_FootImg_C.Name
                        Txt_FootImg_C.Text = String.Empty
                        w_Pic.Left = 268
                    Case Pic_FootImg_R.Name
                        Txt_FootImg_R.Text = String.Empty
                        w_Pic.Left = 432

                End Select

            End If

        End If

    End Sub

End Class
