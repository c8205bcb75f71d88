''' <summary>
''' List editor for up to Int_Glb_MaxCnt values (event times and thresholds of Frm_FSDLREPR).
''' The caller sets the public fields and Str_Glb_DataArea before showing it; after OK,
''' Str_Glb_DataArea holds the edited list. Each value is entered with Frm_FSDLEDIT.
''' </summary>
Public Class Frm_FSDLLIST

    '■■■実行時に必要となる設定値■■■

    '参照渡しで設定してもらう変数
    Public Str_Glb_DataArea() As String    '登録データリスト(入力・編集結果)
    Public Str_Glb_DataType As String      '入力データタイプ("I":整数 / "D":小数)
    Public Dbl_Glb_Min As Double           '最小値
    Public Dbl_Glb_Max As Double           '最大値
    Public Int_Glb_DPlaces As Integer      '小数点以下桁数
    Public Int_Glb_MinCnt As Integer       '最小数
    Public Int_Glb_MaxCnt As Integer       '最大数

    Private Str_Format As String        '整形用

    Private Sub Frm_FSDLLIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Dbl_Data As Double

        '表示数値整形 (Frm_FSDLEDITと同じ書式にそろえ、重複チェックが効くようにする)
        Str_Format = "0"
        If Int_Glb_DPlaces > 0 Then
            Str_Format &= "." & New String("0"c, Int_Glb_DPlaces)
        End If

        '入力範囲
        Lbl_Info.Text = Dbl_Glb_Min.ToString(Str_Format) & " - " & Dbl_Glb_Max.ToString(Str_Format)

        '登録データ
        Lst_Data.Items.Clear()
        If Str_Glb_DataArea IsNot Nothing Then
            For Each Str_Data As String In Str_Glb_DataArea
                If Double.TryParse(Str_Data, Dbl_Data) Then
                    Str_Data = Dbl_Data.ToString(Str_Format)
                End If
                Lst_Data.Items.Add(Str_Data)
            Next
        End If

        Prv_SetButton()
    End Sub

    ''' <summary>
    ''' Add while fewer than Int_Glb_MaxCnt values, delete while more than Int_Glb_MinCnt, OK once
    ''' at least Int_Glb_MinCnt values are listed.
    ''' </summary>
    Private Sub Prv_SetButton()
        Btn_Add.Enabled = (Lst_Data.Items.Count < Int_Glb_MaxCnt)
        Btn_Delete.Enabled = (Lst_Data.Items.Count > Int_Glb_MinCnt)
        Btn_OK.Enabled = (Lst_Data.Items.Count >= Int_Glb_MinCnt)
    End Sub

    ''' <summary>
    ''' Opens Frm_FSDLEDIT for one value. Arg_Index is the edited row, or -1 for a new one; the
    ''' other rows are passed for the duplicate check.
    ''' </summary>
    Private Function Fnc_EditData(ByVal Arg_Index As Integer, ByRef Arg_Data As String) As Boolean
        Dim WorkEditForm As New Frm_FSDLEDIT
        Dim WorkDataArea As New List(Of String)

        For I As Integer = 0 To Lst_Data.Items.Count - 1
            If I <> Arg_Index Then
                WorkDataArea.Add(CStr(Lst_Data.Items(I)))
            End If
        Next

        WorkEditForm.Str_Glb_DataArea = WorkDataArea.ToArray
        WorkEditForm.Str_Glb_DataType = Str_Glb_DataType
        WorkEditForm.Dbl_Glb_Min = Dbl_Glb_Min
        WorkEditForm.Dbl_Glb_Max = Dbl_Glb_Max
        WorkEditForm.Int_Glb_DPlaces = Int_Glb_DPlaces
        WorkEditForm.Txt_Data.Text = Arg_Data
        WorkEditForm.Lbl_Info.Text = Lbl_Info.Text
        WorkEditForm.StartPosition = FormStartPosition.CenterParent

        Fnc_EditData = False
        If WorkEditForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Arg_Data = WorkEditForm.Txt_Data.Text
            Fnc_EditData = True
        End If
        WorkEditForm.Dispose()
    End Function

    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        Dim Str_Data As String = String.Empty

        If Fnc_EditData(-1, Str_Data) Then
            Lst_Data.SelectedIndex = Lst_Data.Items.Add(Str_Data)
        End If
        Prv_SetButton()
    End Sub

    Private Sub Btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Edit.Click, Lst_Data.DoubleClick
        Dim Int_Index As Integer = Lst_Data.SelectedIndex
        Dim Str_Data As String

        If Int_Index < 0 Then
            MessageBox.Show(My.Resources.RowSelectMsg, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Str_Data = CStr(Lst_Data.Items(Int_Index))
        If Fnc_EditData(Int_Index, Str_Data) Then
            Lst_Data.Items(Int_Index) = Str_Data
        End If
    End Sub

    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        Dim Int_Index As Integer = Lst_Data.SelectedIndex

        If Int_Index < 0 Then
            MessageBox.Show(My.Resources.RowSelectMsg, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Lst_Data.Items.RemoveAt(Int_Index)
        If Lst_Data.Items.Count > 0 Then
            Lst_Data.SelectedIndex = Math.Min(Int_Index, Lst_Data.Items.Count - 1)
        End If
        Prv_SetButton()
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim WorkDataArea(Lst_Data.Items.Count - 1) As String

        For I As Integer = 0 To Lst_Data.Items.Count - 1
            WorkDataArea(I) = CStr(Lst_Data.Items(I))
        Next
        Str_Glb_DataArea = WorkDataArea

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
