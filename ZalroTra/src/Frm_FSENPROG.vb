Public Class Frm_FSENPROG

    Private Shared Sub Process_Exited(ByVal sender As Object, ByVal e As EventArgs)

        Dim proc As Process = DirectCast(sender, Process)

        Dim frm As Frm_FSENPROG = DirectCast(proc.SynchronizingObject, Frm_FSENPROG)

        If Not frm Is Nothing Then
            frm.Close()
        End If

    End Sub

    Public Shared Sub OpenProgress(ByVal owner As Form, ByVal proc As Process)

        Dim frm As New Frm_FSENPROG
        ' Exited then runs on this form's thread, and the handler uses this to find the form
        ' to close. Both are set before Exited can be raised, so a process that ends at once still closes it.
        ' Its window is made first: Mono runs Exited on the pool thread while a form has none, and the
        ' Close there would dispose the form before ShowDialog.
        Dim Hwnd As IntPtr = frm.Handle
        proc.SynchronizingObject = frm
        proc.EnableRaisingEvents = True

        AddHandler proc.Exited, AddressOf Process_Exited

        If Not proc.HasExited Then
            frm.ShowDialog(owner)
        End If

    End Sub

    Private Sub Frm_FSENPROG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = Me.Owner.ClientSize.Width
        Me.Height = 24

        Me.Location = Me.Owner.PointToScreen(New Point(0, 0))
        ' Aligns the strip's bottom with the bottom of the owner's client area.
        Me.Top += Me.Owner.ClientSize.Height - Me.Height


    End Sub
End Class
