<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLMSUM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLMSUM))
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Lbl_DataFile1 = New System.Windows.Forms.Label
        Me.Lbl_DataFile2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Prg_MakeDataFile = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Name = "Btn_Cancel"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Lbl_DataFile1
        '
        resources.ApplyResources(Me.Lbl_DataFile1, "Lbl_DataFile1")
        Me.Lbl_DataFile1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_DataFile1.Name = "Lbl_DataFile1"
        '
        'Lbl_DataFile2
        '
        resources.ApplyResources(Me.Lbl_DataFile2, "Lbl_DataFile2")
        Me.Lbl_DataFile2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_DataFile2.Name = "Lbl_DataFile2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Prg_MakeDataFile
        '
        resources.ApplyResources(Me.Prg_MakeDataFile, "Prg_MakeDataFile")
        Me.Prg_MakeDataFile.Name = "Prg_MakeDataFile"
        Me.Prg_MakeDataFile.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Frm_FSDLMSUM
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Prg_MakeDataFile)
        Me.Controls.Add(Me.Lbl_DataFile2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lbl_DataFile1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLMSUM"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataFile1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataFile2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Prg_MakeDataFile As System.Windows.Forms.ProgressBar
End Class
