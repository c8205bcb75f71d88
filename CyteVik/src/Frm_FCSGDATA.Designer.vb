<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FCSGDATA
    Inherits System.Windows.Forms.Form

    'Form 重寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FCSGDATA))
        Me.Flp_Main = New System.Windows.Forms.FlowLayoutPanel()
        Me.Usc_FCSGDATA1 = New CyteVik.Usc_FCSGDATA()
        Me.Usc_FCSGDATA2 = New CyteVik.Usc_FCSGDATA()
        Me.Usc_FCSGDATA3 = New CyteVik.Usc_FCSGDATA()
        Me.Usc_FCSGDATA4 = New CyteVik.Usc_FCSGDATA()
        Me.Usc_FCSGDATA5 = New CyteVik.Usc_FCSGDATA()
        Me.Usc_FCSGDATA6 = New CyteVik.Usc_FCSGDATA()
        Me.Flp_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Flp_Main
        '
        resources.ApplyResources(Me.Flp_Main, "Flp_Main")
        Me.Flp_Main.BackColor = System.Drawing.SystemColors.Control
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA1)
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA2)
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA3)
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA4)
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA5)
        Me.Flp_Main.Controls.Add(Me.Usc_FCSGDATA6)
        Me.Flp_Main.Name = "Flp_Main"
        '
        'Usc_FCSGDATA1
        '
        Me.Usc_FCSGDATA1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA1, "Usc_FCSGDATA1")
        Me.Usc_FCSGDATA1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA1.Name = "Usc_FCSGDATA1"
        '
        'Usc_FCSGDATA2
        '
        Me.Usc_FCSGDATA2.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA2, "Usc_FCSGDATA2")
        Me.Usc_FCSGDATA2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA2.Name = "Usc_FCSGDATA2"
        '
        'Usc_FCSGDATA3
        '
        Me.Usc_FCSGDATA3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA3, "Usc_FCSGDATA3")
        Me.Usc_FCSGDATA3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA3.Name = "Usc_FCSGDATA3"
        '
        'Usc_FCSGDATA4
        '
        Me.Usc_FCSGDATA4.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA4, "Usc_FCSGDATA4")
        Me.Usc_FCSGDATA4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA4.Name = "Usc_FCSGDATA4"
        '
        'Usc_FCSGDATA5
        '
        Me.Usc_FCSGDATA5.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA5, "Usc_FCSGDATA5")
        Me.Usc_FCSGDATA5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA5.Name = "Usc_FCSGDATA5"
        '
        'Usc_FCSGDATA6
        '
        Me.Usc_FCSGDATA6.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Usc_FCSGDATA6, "Usc_FCSGDATA6")
        Me.Usc_FCSGDATA6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Usc_FCSGDATA6.Name = "Usc_FCSGDATA6"
        '
        'Frm_FCSGDATA
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Flp_Main)
        Me.Name = "Frm_FCSGDATA"
        Me.Flp_Main.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Flp_Main As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Usc_FCSGDATA1 As CyteVik.Usc_FCSGDATA
    Friend WithEvents Usc_FCSGDATA2 As CyteVik.Usc_FCSGDATA
    Friend WithEvents Usc_FCSGDATA3 As CyteVik.Usc_FCSGDATA
    Friend WithEvents Usc_FCSGDATA4 As CyteVik.Usc_FCSGDATA
    Friend WithEvents Usc_FCSGDATA5 As CyteVik.Usc_FCSGDATA
    Friend WithEvents Usc_FCSGDATA6 As CyteVik.Usc_FCSGDATA
End Class
