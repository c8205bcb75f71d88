<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLPDFF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLPDFF))
        Me.Btn_PdfOut = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Pdf_Doc = New C1.C1Pdf.C1PdfDocument
        Me.Chk_PdfOpen = New System.Windows.Forms.CheckBox
        Me.Gpb_Quality = New System.Windows.Forms.GroupBox
        Me.Rdb_LowQuality = New System.Windows.Forms.RadioButton
        Me.Rdb_NormalQuality = New System.Windows.Forms.RadioButton
        Me.Rdb_HighQuality = New System.Windows.Forms.RadioButton
        Me.Sfd_PdfFile = New System.Windows.Forms.SaveFileDialog
        Me.Gpb_Quality.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_PdfOut
        '
        resources.ApplyResources(Me.Btn_PdfOut, "Btn_PdfOut")
        Me.Btn_PdfOut.Name = "Btn_PdfOut"
        Me.Btn_PdfOut.UseVisualStyleBackColor = True
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Pdf_Doc
        '
        Me.Pdf_Doc.RotateAngle = 0.0!
        Me.Pdf_Doc.UseFileCaching = False
        '
        'Chk_PdfOpen
        '
        resources.ApplyResources(Me.Chk_PdfOpen, "Chk_PdfOpen")
        Me.Chk_PdfOpen.Name = "Chk_PdfOpen"
        Me.Chk_PdfOpen.UseVisualStyleBackColor = True
        '
        'Gpb_Quality
        '
        Me.Gpb_Quality.Controls.Add(Me.Rdb_LowQuality)
        Me.Gpb_Quality.Controls.Add(Me.Rdb_NormalQuality)
        Me.Gpb_Quality.Controls.Add(Me.Rdb_HighQuality)
        resources.ApplyResources(Me.Gpb_Quality, "Gpb_Quality")
        Me.Gpb_Quality.Name = "Gpb_Quality"
        Me.Gpb_Quality.TabStop = False
        '
        'Rdb_LowQuality
        '
        resources.ApplyResources(Me.Rdb_LowQuality, "Rdb_LowQuality")
        Me.Rdb_LowQuality.Name = "Rdb_LowQuality"
        Me.Rdb_LowQuality.TabStop = True
        Me.Rdb_LowQuality.UseVisualStyleBackColor = True
        '
        'Rdb_NormalQuality
        '
        resources.ApplyResources(Me.Rdb_NormalQuality, "Rdb_NormalQuality")
        Me.Rdb_NormalQuality.Name = "Rdb_NormalQuality"
        Me.Rdb_NormalQuality.TabStop = True
        Me.Rdb_NormalQuality.UseVisualStyleBackColor = True
        '
        'Rdb_HighQuality
        '
        resources.ApplyResources(Me.Rdb_HighQuality, "Rdb_HighQuality")
        Me.Rdb_HighQuality.Name = "Rdb_HighQuality"
        Me.Rdb_HighQuality.TabStop = True
        Me.Rdb_HighQuality.UseVisualStyleBackColor = True
        '
        'Frm_FSDLPDFF
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Gpb_Quality)
        Me.Controls.Add(Me.Chk_PdfOpen)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_PdfOut)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLPDFF"
        Me.Gpb_Quality.ResumeLayout(False)
        Me.Gpb_Quality.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_PdfOut As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Pdf_Doc As C1.C1Pdf.C1PdfDocument
    Friend WithEvents Chk_PdfOpen As System.Windows.Forms.CheckBox
    Friend WithEvents Gpb_Quality As System.Windows.Forms.GroupBox
    Friend WithEvents Rdb_LowQuality As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_NormalQuality As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_HighQuality As System.Windows.Forms.RadioButton
    Friend WithEvents Sfd_PdfFile As System.Windows.Forms.SaveFileDialog
End Class
