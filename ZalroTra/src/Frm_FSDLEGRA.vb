' Dialog that shows one wiring type's Usc_FSDLEGRA control out of eleven tab pages, chosen by the
' first entry of the Wiring indexer that the caller sets. The caller also sets SubCategoryCode and
' CallMdi before the form loads, because Load copies them into the chosen control through
' Fnc_Display and then removes every other tab page. OK calls RefrectSelect on the controls, and
' Initialize calls InitializeDisplay after the user confirms. Fnc_Display and Fnc_Initialize use
' the same test: a control applies when its Wiring equals either of the two stored wiring codes.
Partial Public Class Frm_FSDLEGRA
    '***************************************
    '*     列挙体の定義            *
    '***************************************
#Region "列挙体の定義"

    ''' <summary>編集表タブのグリッドＣｏｌ</summary>
    Enum EditGraph
        CHECK
        GRAPH_CODE
        GRAPH_NAME
        GRAPH_ALIAS
        ''' <summary>
        ''' COUNT takes the next value, 4, which equals the number of columns listed before it.
        ''' </summary>
        COUNT
    End Enum
#End Region
    '***************************************
    '*     インターフェイス定義      *
    '***************************************
#Region "インターフェイス定義"
    ''' <summary>
    ''' Has two slots, indexes 0 and 1. Slot 0 picks the tab to show, and both slots are compared
    ''' against a control's Wiring when deciding whether the control applies.
    ''' </summary>
    Protected _Wiring(1) As String
    ''' <summary>
    ''' As the Default property, it lets callers write frm(0) = code. An index outside 0 to 1 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public Property Wiring(ByVal Arg_Idx As Integer) As String
        Get
            Return _Wiring(Arg_Idx)
        End Get
        Set(ByVal value As String)
            _Wiring(Arg_Idx) = value
        End Set
    End Property

    Protected _SubCategoryCode As String = ""
    Public Property SubCategoryCode() As String
        Get
            Return _SubCategoryCode
        End Get
        Set(ByVal value As String)
            _SubCategoryCode = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as Object so any form can be stored. Btn_Ok_Click tests it with TypeOf before casting
    ''' to Mdi_FSHMMAIN.
    ''' </summary>
    Protected _CallMdi As Object = Nothing
    Public Property CallMdi() As Object
        Get
            Return _CallMdi
        End Get
        Set(ByVal value As Object)
            _CallMdi = value
        End Set
    End Property

#End Region
    '***************************************
    '*     プロシージャー部（イベント）    *
    '***************************************
#Region "イベント"

    ''' <summary>
    ''' Runs once when the form is shown, so Wiring(0), SubCategoryCode and CallMdi must already be
    ''' set by then.
    ''' </summary>
    Private Sub Frm_FSDLEGRA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: index n holds the tab page for Com6315.WiringCode(n), matching the order
        ' of the Select Case below.
        Dim ArrayTabpage() As TabPage = {TabPage1, TabPage2, TabPage3, TabPage4, TabPage5, TabPage6, TabPage7, TabPage8, TabPage9, TabPage10, TabPage11}
        Dim KeepTabpage As TabPage = Nothing
        Dim i As Integer
        ' Only the first case equal to Wiring(0) runs, so exactly one control is configured.
        ' KeepTabpage stays Nothing unless a case matches.
        Select Case _Wiring(0)
            Case Com6315.WiringCode(0).ToString
                Fnc_Display(Usc_FSDLEGRA1, TabPage1, Com6315.WiringCode(0))
                KeepTabpage = TabPage1
            Case Com6315.WiringCode(1)
                Fnc_Display(Usc_FSDLEGRA2, TabPage2, Com6315.WiringCode(1))
                KeepTabpage = TabPage2
            Case Com6315.WiringCode(2)
                Fnc_Display(Usc_FSDLEGRA3, TabPage3, Com6315.WiringCode(2))
                KeepTabpage = TabPage3
            Case Com6315.WiringCode(3)
                Fnc_Display(Usc_FSDLEGRA4, TabPage4, Com6315.WiringCode(3))
                KeepTabpage = TabPage4
            Case Com6315.WiringCode(4)
                Fnc_Display(Usc_FSDLEGRA5, TabPage5, Com6315.WiringCode(4))
                KeepTabpage = TabPage5
            Case Com6315.WiringCode(5)
                Fnc_Display(Usc_FSDLEGRA6, TabPage6, Com6315.WiringCode(5))
                KeepTabpage = TabPage6
            Case Com6315.WiringCode(6)
                Fnc_Display(Usc_FSDLEGRA7, TabPage7, Com6315.WiringCode(6))
                KeepTabpage = TabPage7
            Case Com6315.WiringCode(7)
                Fnc_Display(Usc_FSDLEGRA8, TabPage8, Com6315.WiringCode(7))
                KeepTabpage = TabPage8
            Case Com6315.WiringCode(8)
                Fnc_Display(Usc_FSDLEGRA9, TabPage9, Com6315.WiringCode(8))
                KeepTabpage = TabPage9
            Case Com6315.WiringCode(9)
                Fnc_Display(Usc_FSDLEGRA10, TabPage10, Com6315.WiringCode(9))
                KeepTabpage = TabPage10
            Case Com6315.WiringCode(10)
                Fnc_Display(Usc_FSDLEGRA11, TabPage11, Com6315.WiringCode(10))
                KeepTabpage = TabPage11


        End Select
        ' Leaves at most the kept page in Tab_Main, so the dialog shows a single wiring type.
        ' Removing the selected page leaves the remaining one hidden on Mono, so the kept page is
        ' selected first.
        Tab_Main.SelectedTab = KeepTabpage
        ' The Equals call relies on KeepTabpage having been set by a matched case above. Every
        ' page other than the kept one is removed, including pages Fnc_Display may already have
        ' removed.
        For i = 0 To ArrayTabpage.Length - 1
            If Not KeepTabpage.Equals(ArrayTabpage(i)) Then
                Tab_Main.TabPages.Remove(ArrayTabpage(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the form's CallMdi and SubCategoryCode into the control and gives it Arg_Wiring. It
    ''' then removes Arg_TabPage when that wiring equals neither stored slot.
    ''' </summary>
    Private Sub Fnc_Display(ByRef Arg_FSDLEGRA As Usc_FSDLEGRA, ByRef Arg_TabPage As TabPage, ByVal Arg_Wiring As String)

        Dim Bln_Effect As Boolean
        Dim i As Integer

        With Arg_FSDLEGRA
            .CallMdi = _CallMdi
            .SubCategoryCode = _SubCategoryCode
            .Wiring = Arg_Wiring
            Bln_Effect = False
            ' Checks slot 0, then slot 1, and stops at the first match. For example, with slots
            ' {"A", "B"} and Arg_Wiring "B", the match is at i = 1 and the page is kept.
            For i = 0 To 1
                If .Wiring = _Wiring(i) Then
                    Bln_Effect = True
                    Exit For
                End If
            Next
            If Bln_Effect = False Then
                Tab_Main.TabPages.Remove(Arg_TabPage)
            End If

        End With

    End Sub


    ' ボタンイベント
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles Btn_Ok.Click
        Dim mdiWin As String = ""

        'DB接続
        Dim Bln_DBConnect As Boolean = False        'DB接続している場合：True()
        If Not Bln_DBConnect Then
            '起動されたMDIの判定
            If TypeOf _CallMdi Is Mdi_FSHMMAIN Then
                mdiWin = CType(_CallMdi, Mdi_FSHMMAIN).Name.ToString
                Select Case mdiWin
                    Case "Mdi_FSHMMAIN"
                        ' Follows the same case order as Load, so the control reflected here is
                        ' the one Load configured.
                        Select Case _Wiring(0)
                            Case Com6315.WiringCode(0)
                                Usc_FSDLEGRA1.RefrectSelect()
                            Case Com6315.WiringCode(1)
                                Usc_FSDLEGRA2.RefrectSelect()
                            Case Com6315.WiringCode(2)
                                Usc_FSDLEGRA3.RefrectSelect()
                            Case Com6315.WiringCode(3)
                                Usc_FSDLEGRA4.RefrectSelect()
                            Case Com6315.WiringCode(4)
                                Usc_FSDLEGRA5.RefrectSelect()
                            Case Com6315.WiringCode(5)
                                Usc_FSDLEGRA6.RefrectSelect()
                            Case Com6315.WiringCode(6)
                                Usc_FSDLEGRA7.RefrectSelect()
                            Case Com6315.WiringCode(7)
                                Usc_FSDLEGRA8.RefrectSelect()
                            Case Com6315.WiringCode(8)
                                Usc_FSDLEGRA9.RefrectSelect()
                            Case Com6315.WiringCode(9)
                                Usc_FSDLEGRA10.RefrectSelect()
                            Case Com6315.WiringCode(10)
                                Usc_FSDLEGRA11.RefrectSelect()
                        End Select

                End Select
            Else
                ' はじめにクリックされた場合
                Usc_FSDLEGRA1.RefrectSelect()
                ' With any other caller, all eleven controls are reflected, including ones whose
                ' tabs Load removed.
                Usc_FSDLEGRA2.RefrectSelect()
                Usc_FSDLEGRA3.RefrectSelect()
                Usc_FSDLEGRA4.RefrectSelect()
                Usc_FSDLEGRA5.RefrectSelect()
                Usc_FSDLEGRA6.RefrectSelect()
                Usc_FSDLEGRA7.RefrectSelect()
                Usc_FSDLEGRA8.RefrectSelect()
                Usc_FSDLEGRA9.RefrectSelect()
                Usc_FSDLEGRA10.RefrectSelect()
                Usc_FSDLEGRA11.RefrectSelect()
            End If

            ' Setting DialogResult tells a ShowDialog caller that the user accepted. Close then
            ' ends the modal loop.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                            Handles Btn_Cancel.Click

        ' Setting DialogResult to Cancel lets a ShowDialog caller tell this apart from OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Btn_Initialize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Initialize.Click
        ' Proceeds only when the user answers OK. Cancel leaves every control as it was.
        If MessageBox.Show(My.Resources.SettingInitializeMsg, My.Resources.AppName, _
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            ' When this comparison matches index 1, only the control for Wiring(0) is considered.
            ' Otherwise all eleven are passed on, and Fnc_Initialize filters them.
            Select Case Com6315.MdiName.ToString
                Case Com6315.MdiName(1)
                    Select Case _Wiring(0)
                        Case Com6315.WiringCode(0)
                            Fnc_Initialize(Usc_FSDLEGRA1)
                        Case Com6315.WiringCode(1)
                            Fnc_Initialize(Usc_FSDLEGRA2)
                        Case Com6315.WiringCode(2)
                            Fnc_Initialize(Usc_FSDLEGRA3)
                        Case Com6315.WiringCode(3)
                            Fnc_Initialize(Usc_FSDLEGRA4)
                        Case Com6315.WiringCode(4)
                            Fnc_Initialize(Usc_FSDLEGRA5)
                        Case Com6315.WiringCode(5)
                            Fnc_Initialize(Usc_FSDLEGRA6)
                        Case Com6315.WiringCode(6)
                            Fnc_Initialize(Usc_FSDLEGRA7)
                        Case Com6315.WiringCode(7)
                            Fnc_Initialize(Usc_FSDLEGRA8)
                        Case Com6315.WiringCode(8)
                            Fnc_Initialize(Usc_FSDLEGRA9)
                        Case Com6315.WiringCode(9)
                            Fnc_Initialize(Usc_FSDLEGRA10)
                        Case Com6315.WiringCode(10)
                            Fnc_Initialize(Usc_FSDLEGRA11)
                    End Select
                Case Else
                    ' Each call is filtered by Fnc_Initialize, so a control is reset only if its
                    ' Wiring is in one of the two slots.
                    Fnc_Initialize(Usc_FSDLEGRA1)
                    Fnc_Initialize(Usc_FSDLEGRA2)
                    Fnc_Initialize(Usc_FSDLEGRA3)
                    Fnc_Initialize(Usc_FSDLEGRA4)
                    Fnc_Initialize(Usc_FSDLEGRA5)
                    Fnc_Initialize(Usc_FSDLEGRA6)
                    Fnc_Initialize(Usc_FSDLEGRA7)
                    Fnc_Initialize(Usc_FSDLEGRA8)
                    Fnc_Initialize(Usc_FSDLEGRA9)
                    Fnc_Initialize(Usc_FSDLEGRA10)
                    Fnc_Initialize(Usc_FSDLEGRA11)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same two-slot match as Fnc_Display. Only a matching control gets
    ''' InitializeDisplay(True), and a non-matching control is left untouched. Controls that Load
    ''' never configured keep whatever Wiring they already had.
    ''' </summary>
    Private Sub Fnc_Initialize(ByRef Arg_FSDLEGRA As Usc_FSDLEGRA)

        Dim Bln_Effect As Boolean
        Dim i As Integer

        With Arg_FSDLEGRA
            Bln_Effect = False
            For i = 0 To 1
                If .Wiring = _Wiring(i) Then
                    Bln_Effect = True
                    Exit For
                End If
            Next
            If Bln_Effect = True Then
                .InitializeDisplay(True)
            End If

        End With

    End Sub

#End Region
End Class
