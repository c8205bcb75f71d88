''' <summary>
''' A user control that shows a pass or fail mark beside two existing labels and keeps the children
''' of a flow panel as wide as the panel. Each write-only judgment property creates its mark label
''' the first time it is set, adds it to its panel and places it just right of its label. On 1 the
''' mark is green, on 0 red, and on anything else neutral.
''' </summary>
Public Class Usc_EN_Interval
    Public Shared Judgment_none As Integer = -1
    Public Shared Judgment_Fail As Integer = 0
    Public Shared Judgment_Pass As Integer = 1
    Public Lbl_Judgment1 As Label = Nothing
    Public Lbl_Judgment2 As Label = Nothing
    Public WriteOnly Property Judgment1() As Integer
        Set(ByVal urs As Integer)
            If Lbl_Judgment1 Is Nothing Then
                '創って配置する
                Lbl_Judgment1 = New Label
                Lbl_Judgment1.Font = New Font(Lbl_Hantei1.Font, FontStyle.Bold)
                Pnl_Pnl1.Controls.Add(Lbl_Judgment1)
                ' This shift sits inside the creation branch, so it happens once; later sets do
                ' not keep moving the label.
                Lbl_Hantei1.Location = New Point(Lbl_Hantei1.Location.X - 16, Lbl_Hantei1.Location.Y)
            End If
            Dim lbl As Label = Lbl_Judgment1
            ' For example, a label starting at X 116 moves to 100, and with width 50 the mark goes
            ' at X 150.
            lbl.Location = New Point(Lbl_Hantei1.Location.X + Lbl_Hantei1.Width, Lbl_Hantei1.Location.Y)
            If Judgment_Pass = urs Then
                lbl.ForeColor = Color.Green
                lbl.Text = "-" & My.Resources.Str_OK & "-"
            ElseIf Judgment_Fail = urs Then
                lbl.ForeColor = Color.Red
                lbl.Text = "-" & My.Resources.Str_NG & "-"
            Else
                lbl.ForeColor = Color.DarkGray
                lbl.Text = "------"
            End If
            lbl = Nothing
        End Set
    End Property
    Public WriteOnly Property Judgment2() As Integer
        Set(ByVal urs As Integer)
            If Lbl_Judgment2 Is Nothing Then
                '創って配置する
                Lbl_Judgment2 = New Label
                Lbl_Judgment2.Font = New Font(Lbl_Hantei2.Font, FontStyle.Bold)
                Pnl_Pnl2.Controls.Add(Lbl_Judgment2)
                Lbl_Hantei2.Location = New Point(Lbl_Hantei2.Location.X - 16, Lbl_Hantei2.Location.Y)
            End If
            Dim lbl As Label = Lbl_Judgment2
            lbl.Location = New Point(Lbl_Hantei2.Location.X + Lbl_Hantei2.Width, Lbl_Hantei2.Location.Y)
            If Judgment_Pass = urs Then
                lbl.ForeColor = Color.Green
                lbl.Text = "-" & My.Resources.Str_OK & "-"
            ElseIf Judgment_Fail = urs Then
                lbl.ForeColor = Color.Red
                lbl.Text = "-" & My.Resources.Str_NG & "-"
            Else
                ' Unlike Judgment1, other values clear the text and keep the previous colour.
                lbl.Text = ""
            End If

            lbl = Nothing
        End Set
    End Property
    Private Sub Flp_Flp_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Flp_Flp.Resize
        ' Layout is held until all widths are set, then applied once.
        Me.SuspendLayout()
        Dim flp As FlowLayoutPanel = sender
        Dim contrl As Control
        For Each contrl In flp.Controls
            ' Every child gets the panel's client width less 7.
            contrl.Width = flp.ClientSize.Width - 7
        Next
        flp.PerformLayout()
        Me.ResumeLayout()
    End Sub
End Class
