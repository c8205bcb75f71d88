''' <summary>
''' Harmonic permissible range editor. Frm_FSDMMAIN hands over the preset's voltage and current
''' arrays (one value in % per harmonic order, order 1 first); OK writes the edited values back into
''' those same arrays, which Usc_Preset saves as Harm.Vacc / Harm.Aacc.
''' </summary>
Public Class Frm_FSHAMRNG

    Private Const CONST_COL_ORDER As Integer = 0
    Private Const CONST_COL_V As Integer = 1
    Private Const CONST_COL_A As Integer = 2

    Private _DisplayData_V() As String = {}
    '''電圧許容範囲(%) プロパティ
    Public Property DisplayData_V() As String()
        Get
            Return Me._DisplayData_V
        End Get
        Set(ByVal Value As String())
            Me._DisplayData_V = Value
        End Set
    End Property

    Private _DisplayData_A() As String = {}
    '''電流許容範囲(%) プロパティ
    Public Property DisplayData_A() As String()
        Get
            Return Me._DisplayData_A
        End Get
        Set(ByVal Value As String())
            Me._DisplayData_A = Value
        End Set
    End Property

    ''' <summary>
    ''' The main form keeps one instance and shows it again for every edit, so the grid is filled
    ''' each time the form becomes visible.
    ''' </summary>
    Private Sub Frm_FSHAMRNG_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Dim Int_Count As Integer

        If Not Me.Visible Then Exit Sub

        If Me._DisplayData_V Is Nothing Then Me._DisplayData_V = New String() {}
        If Me._DisplayData_A Is Nothing Then Me._DisplayData_A = New String() {}
        Int_Count = Math.Max(Me._DisplayData_V.Length, Me._DisplayData_A.Length)

        Me.Dgv_Range.Rows.Clear()
        For i As Integer = 0 To Int_Count - 1
            Me.Dgv_Range.Rows.Add((i + 1).ToString, _
                                  If(i < Me._DisplayData_V.Length, Me._DisplayData_V(i), ""), _
                                  If(i < Me._DisplayData_A.Length, Me._DisplayData_A(i), ""))
        Next
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim Dbl_Value As Double

        Me.Dgv_Range.EndEdit()
        '入力チェック
        For Each Row As DataGridViewRow In Me.Dgv_Range.Rows
            For Each Int_Col As Integer In New Integer() {CONST_COL_V, CONST_COL_A}
                If Not Double.TryParse(CStr(Row.Cells(Int_Col).Value), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Dbl_Value) OrElse Dbl_Value < 0 OrElse 100 < Dbl_Value Then
                    Me.Dgv_Range.CurrentCell = Row.Cells(Int_Col)
                    MessageBox.Show(My.Resources.PresetValError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next
        Next

        '呼出し元の配列へ書き戻す
        For Each Row As DataGridViewRow In Me.Dgv_Range.Rows
            If Row.Index < Me._DisplayData_V.Length Then
                Me._DisplayData_V(Row.Index) = Double.Parse(CStr(Row.Cells(CONST_COL_V).Value), Globalization.CultureInfo.InvariantCulture).ToString("0.0", Globalization.CultureInfo.InvariantCulture)
            End If
            If Row.Index < Me._DisplayData_A.Length Then
                Me._DisplayData_A(Row.Index) = Double.Parse(CStr(Row.Cells(CONST_COL_A).Value), Globalization.CultureInfo.InvariantCulture).ToString("0.0", Globalization.CultureInfo.InvariantCulture)
            End If
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
