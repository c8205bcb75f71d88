<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLEDIT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLEDIT))
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Txt_Data = New System.Windows.Forms.TextBox
        Me.Lbl_Info = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'Txt_Data
        '
        resources.ApplyResources(Me.Txt_Data, "Txt_Data")
        Me.Txt_Data.Name = "Txt_Data"
        '
        'Lbl_Info
        '
        resources.ApplyResources(Me.Lbl_Info, "Lbl_Info")
        Me.Lbl_Info.Name = "Lbl_Info"
        '
        'Frm_FSDLEDIT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Txt_Data)
        Me.Controls.Add(Me.Lbl_Info)
        Me.Name = "Frm_FSDLEDIT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Txt_Data As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Info As System.Windows.Forms.Label

End Class
