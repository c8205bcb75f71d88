''' <summary>
''' Shows an array of tab-separated name/value strings as a column of Usc_FCSGDATA rows in Flp_Main.
''' Setting DisplayData redraws once the form has a handle, and Load draws it on first show; both
''' call RefreshDisplay, which reuses rows, adds missing ones and hides extras rather than removing
''' them. A user close only hides the form, so it and its rows persist between shows.
''' </summary>
Public Class Frm_FCSGDATA

#Region "變數..."
    Protected _DisplayTitle As String
    Protected _DisplayData As String() = New String() {}

    Public Property DisplayTitle() As String
        Get
            Return _DisplayTitle
        End Get
        Set(ByVal Value As String)
            _DisplayTitle = Value
            Me.Text = _DisplayTitle
        End Set
    End Property

    Public Property DisplayData() As String()
        Get
            Return _DisplayData
        End Get
        Set(ByVal Value As String())
            _DisplayData = Value
            ' A form not yet created is not redrawn here; Load fills it on first show.
            If Me.Visible OrElse Me.IsHandleCreated Then
                RefreshDisplay()
            End If
        End Set
    End Property
#End Region

    Private Sub Frm_FCSGDATA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            ' Cancelling the user's close keeps this instance alive for reuse; every other reason
            ' leaves e.Cancel alone so the form closes.
            Case CloseReason.UserClosing : Me.Hide() : e.Cancel = True
            Case CloseReason.ApplicationExitCall
            Case CloseReason.FormOwnerClosing
            Case CloseReason.MdiFormClosing
            Case CloseReason.TaskManagerClosing
            Case CloseReason.WindowsShutDown
            Case CloseReason.None
        End Select
    End Sub

    Private Sub Frm_FSSGDATA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshDisplay()
    End Sub

    Private Sub RefreshDisplay()
        ' An empty array gives DataMax -1, so every existing row is hidden.
        Dim DataMax As Integer = (_DisplayData.Length - 1)
        Dim WinMax As Integer = (Flp_Main.Controls.Count - 1)
        ' With 3 lines and 5 rows, DataMax 2 and WinMax 4 loop 0 to 4, hiding rows 3 and 4.
        Dim LoopMax = Math.Max(DataMax, WinMax)

        For I1 As Integer = 0 To LoopMax
            '判斷視窗是否需新建
            If I1 > WinMax Then Flp_Main.Controls.Add(New Usc_FCSGDATA)
            '建立在視窗元件上的參考
            Dim UscD As Usc_FCSGDATA = CType(Flp_Main.Controls(I1), Usc_FCSGDATA)
            '判斷是否顯示
            If I1 <= DataMax Then
                ' Only the first two tab fields are shown; a line with no tab shows "****" in both
                ' labels.
                Dim SpliedLine As String() = _DisplayData(I1).Split(Chr(Keys.Tab))
                If SpliedLine.Count >= 2 Then
                    UscD.Lbl_DataName.Text = SpliedLine(0)
                    UscD.Lbl_DataValue.Text = SpliedLine(1)
                Else
                    UscD.Lbl_DataName.Text = "****"
                    UscD.Lbl_DataValue.Text = "****"
                End If
                UscD.Visible = True
            Else
                UscD.Visible = False
            End If
            '釋放在視窗元件上的參考
            UscD = Nothing
        Next
    End Sub

End Class
