''' <summary>
''' Shows the caller's array of serial strings in a list box and hands back the row the user
''' selects. AryMachineSerial has to be filled before the form loads, because the Load handler
''' copies it into Lst_MachineSerial in order. OK checks that a row is selected, saves its text in
''' MachineSerial and closes with DialogResult.OK. Cancel closes with DialogResult.Cancel and leaves
''' MachineSerial as it was, so that value only means something after an OK result.
''' </summary>
Public Class Frm_FSPSREST

    '----------------------------------------------------------------------
    ' プロパティ
    '----------------------------------------------------------------------
    Protected _AryMachineSerial() As String     ' 機種選択状態を保持するプロパティ
    Public Property AryMachineSerial() As String()
        Get
            Return _AryMachineSerial
        End Get
        Set(ByVal Value() As String)
            _AryMachineSerial = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the OK handler assigns this, and nothing resets it, so after Cancel it still holds any
    ''' earlier selection.
    ''' </summary>
    Protected _MachineSerial As String
    Public Property MachineSerial() As String
        Get
            Return _MachineSerial
        End Get
        Set(ByVal value As String)
            _MachineSerial = value
        End Set
    End Property

    '--------------------------------------------------------------------------------
    '   [処理概要]      フォームロード
    '--------------------------------------------------------------------------------
    Private Sub Frm_FSPSREST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '********************************************************************************
        'リストボックスのクリア
        '********************************************************************************
        Lst_MachineSerial.Items.Clear()

        '********************************************************************************
        '機種リストボックスアイテムセット
        '********************************************************************************
        For i As Integer = 0 To _AryMachineSerial.Count - 1
            ' Count is read on _AryMachineSerial without a check, so the property must be set
            ' first. Rows are added in array order, so row i is element i. An empty array gives an
            ' empty list.
            Lst_MachineSerial.Items.Add(_AryMachineSerial(i))
        Next

    End Sub

    '--------------------------------------------------------------------------------
    '   [処理概要]      OKボタンクリック
    '--------------------------------------------------------------------------------
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        Dim ErrCk As Boolean = False

        '********************************************************************************
        ' 入力チェック
        '********************************************************************************
        If Lst_MachineSerial.SelectedIndex = -1 Then
            ' A SelectedIndex of -1 means nothing is selected. The warning keeps the dialog open,
            ' and MachineSerial is not changed.
            MessageBox.Show(My.Resources.SerialSelectNone, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ErrCk = True
        End If

        '********************************************************************************
        'チェック正常の場合
        '********************************************************************************
        If ErrCk = False Then

            '********************************************************************************
            '選択された機種を保持
            '********************************************************************************
            MachineSerial = Lst_MachineSerial.SelectedItem.ToString()

            '********************************************************************************
            'ダイアログボックスをOK状態で閉じる
            '********************************************************************************
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ' The OK result is assigned before closing, so the caller sees OK only when
            ' MachineSerial has just been set.
            Me.Close()

        End If

    End Sub

    '--------------------------------------------------------------------------------
    '   [処理概要]      キャンセルボタンクリック
    '--------------------------------------------------------------------------------
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        'ダイアログボックスをキャンセル状態で閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' The caller should treat MachineSerial as unset here, because it still holds its earlier
        ' value.
        Me.Close()
    End Sub

End Class
