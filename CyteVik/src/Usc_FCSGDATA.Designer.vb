<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_FCSGDATA
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_FCSGDATA))
        Me.Lbl_DataName = New System.Windows.Forms.Label()
        Me.Lbl_DataValue = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Lbl_DataName
        '
        resources.ApplyResources(Me.Lbl_DataName, "Lbl_DataName")
        Me.Lbl_DataName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lbl_DataName.Name = "Lbl_DataName"
        '
        'Lbl_DataValue
        '
        resources.ApplyResources(Me.Lbl_DataValue, "Lbl_DataValue")
        Me.Lbl_DataValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lbl_DataValue.Name = "Lbl_DataValue"
        '
        'Usc_FCSGDATA
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Lbl_DataValue)
        Me.Controls.Add(Me.Lbl_DataName)
        Me.Name = "Usc_FCSGDATA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Lbl_DataName As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataValue As System.Windows.Forms.Label

End Class
