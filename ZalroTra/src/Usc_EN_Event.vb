''' <summary>
''' Shows a pass or fail verdict in a bold label that is created on first use beneath the title
''' label, green with the OK resource text or red with the NG resource text.
''' </summary>
Public Class Usc_EN_Event

    ''' <summary>
    ''' Stays Nothing until Judgment is first set.
    ''' </summary>
    Public Lbl_Judgment As Label = Nothing

    ' 判定
    Public Shared Judgment_none As Integer = -1
    Public Shared Judgment_Fail As Integer = 0
    Public Shared Judgment_Pass As Integer = 1

    Public WriteOnly Property Judgment() As Integer
        Set(ByVal value As Integer)
            ' The label is built only once, and later sets reuse it.
            If Lbl_Judgment Is Nothing Then
                Lbl_Judgment = New Label()
                Lbl_Judgment.Font = New Font(Me.Lbl_Ttl.Font, FontStyle.Bold)
                Me.Controls.Add(Lbl_Judgment)
            End If
            With Lbl_Judgment
                ' The label is moved again on every set, so it follows the title's current
                ' position and height.
                .Location = New Point(Lbl_Ttl.Location.X, Lbl_Ttl.Location.Y + Lbl_Ttl.Height)
                If value = Judgment_Pass Then
                    .ForeColor = Color.Green
                    .Text = "-" + My.Resources.Str_OK + "-"
                ElseIf value = Judgment_Fail Then
                    .ForeColor = Color.Red
                    .Text = "-" + My.Resources.Str_NG + "-"
                Else
                    .Text = ""
                End If
            End With
        End Set
    End Property

End Class
