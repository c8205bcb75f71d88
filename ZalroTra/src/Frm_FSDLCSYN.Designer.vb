<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLCSYN
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Lbl_Message = New System.Windows.Forms.Label()
        Me.Btn_Yes = New System.Windows.Forms.Button()
        Me.Btn_No = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_Message
        '
        Me.Lbl_Message.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_Message.Name = "Lbl_Message"
        Me.Lbl_Message.Size = New System.Drawing.Size(360, 40)
        Me.Lbl_Message.TabIndex = 0
        Me.Lbl_Message.Text = "The meters are still measuring. Keep the measurement running after this window closes?"
        '
        'Btn_Yes
        '
        Me.Btn_Yes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Btn_Yes.Location = New System.Drawing.Point(12, 64)
        Me.Btn_Yes.Name = "Btn_Yes"
        Me.Btn_Yes.Size = New System.Drawing.Size(112, 26)
        Me.Btn_Yes.TabIndex = 1
        Me.Btn_Yes.Text = "Keep measuring"
        Me.Btn_Yes.UseVisualStyleBackColor = True
        '
        'Btn_No
        '
        Me.Btn_No.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Btn_No.Location = New System.Drawing.Point(136, 64)
        Me.Btn_No.Name = "Btn_No"
        Me.Btn_No.Size = New System.Drawing.Size(112, 26)
        Me.Btn_No.TabIndex = 2
        Me.Btn_No.Text = "Stop measuring"
        Me.Btn_No.UseVisualStyleBackColor = True
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Location = New System.Drawing.Point(260, 64)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(112, 26)
        Me.Btn_Cancel.TabIndex = 3
        Me.Btn_Cancel.Text = "Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Frm_FSDLCSYN
        '
        Me.AcceptButton = Me.Btn_Yes
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(384, 102)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.Btn_Yes)
        Me.Controls.Add(Me.Btn_No)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLCSYN"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sync measurement"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
    Friend WithEvents Btn_Yes As System.Windows.Forms.Button
    Friend WithEvents Btn_No As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button

End Class
