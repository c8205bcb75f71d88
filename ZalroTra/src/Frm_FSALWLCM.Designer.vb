<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSALWLCM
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
        Me.Btn_Analyze = New System.Windows.Forms.Button()
        Me.Btn_Download = New System.Windows.Forms.Button()
        Me.Btn_Sync = New System.Windows.Forms.Button()
        Me.Btn_Setup = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn_Analyze
        '
        Me.Btn_Analyze.Location = New System.Drawing.Point(12, 12)
        Me.Btn_Analyze.Name = "Btn_Analyze"
        Me.Btn_Analyze.Size = New System.Drawing.Size(140, 140)
        Me.Btn_Analyze.TabIndex = 0
        Me.Btn_Analyze.Text = "Analyze"
        Me.Btn_Analyze.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Btn_Download
        '
        Me.Btn_Download.Location = New System.Drawing.Point(158, 12)
        Me.Btn_Download.Name = "Btn_Download"
        Me.Btn_Download.Size = New System.Drawing.Size(140, 140)
        Me.Btn_Download.TabIndex = 1
        Me.Btn_Download.Text = "Download"
        Me.Btn_Download.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Btn_Sync
        '
        Me.Btn_Sync.Location = New System.Drawing.Point(304, 12)
        Me.Btn_Sync.Name = "Btn_Sync"
        Me.Btn_Sync.Size = New System.Drawing.Size(140, 140)
        Me.Btn_Sync.TabIndex = 2
        Me.Btn_Sync.Text = "Sync"
        Me.Btn_Sync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Btn_Setup
        '
        Me.Btn_Setup.Location = New System.Drawing.Point(450, 12)
        Me.Btn_Setup.Name = "Btn_Setup"
        Me.Btn_Setup.Size = New System.Drawing.Size(140, 140)
        Me.Btn_Setup.TabIndex = 3
        Me.Btn_Setup.Text = "Setup"
        Me.Btn_Setup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Location = New System.Drawing.Point(515, 160)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Cancel.TabIndex = 4
        Me.Btn_Cancel.Text = "Cancel"
        '
        'Frm_FSALWLCM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(602, 195)
        Me.Controls.Add(Me.Btn_Analyze)
        Me.Controls.Add(Me.Btn_Download)
        Me.Controls.Add(Me.Btn_Sync)
        Me.Controls.Add(Me.Btn_Setup)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSALWLCM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Analyze As System.Windows.Forms.Button
    Friend WithEvents Btn_Download As System.Windows.Forms.Button
    Friend WithEvents Btn_Sync As System.Windows.Forms.Button
    Friend WithEvents Btn_Setup As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
End Class
