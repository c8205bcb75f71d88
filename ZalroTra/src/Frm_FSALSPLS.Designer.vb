<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSALSPLS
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
        Me.Lbl_Title = New System.Windows.Forms.Label()
        Me.Lbl_Version = New System.Windows.Forms.Label()
        Me.Lbl_Message = New System.Windows.Forms.Label()
        Me.Prb_Progress = New System.Windows.Forms.ProgressBar()
        Me.Lst_Message = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Lbl_Title
        '
        Me.Lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Title.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_Title.Name = "Lbl_Title"
        Me.Lbl_Title.Size = New System.Drawing.Size(396, 40)
        Me.Lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Version
        '
        Me.Lbl_Version.Location = New System.Drawing.Point(12, 52)
        Me.Lbl_Version.Name = "Lbl_Version"
        Me.Lbl_Version.Size = New System.Drawing.Size(396, 20)
        Me.Lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Message
        '
        Me.Lbl_Message.Location = New System.Drawing.Point(12, 80)
        Me.Lbl_Message.Name = "Lbl_Message"
        Me.Lbl_Message.Size = New System.Drawing.Size(396, 20)
        '
        'Prb_Progress
        '
        Me.Prb_Progress.Location = New System.Drawing.Point(12, 104)
        Me.Prb_Progress.Name = "Prb_Progress"
        Me.Prb_Progress.Size = New System.Drawing.Size(396, 20)
        Me.Prb_Progress.Step = 1
        '
        'Lst_Message
        '
        Me.Lst_Message.FormattingEnabled = True
        Me.Lst_Message.Location = New System.Drawing.Point(12, 132)
        Me.Lst_Message.Name = "Lst_Message"
        Me.Lst_Message.Size = New System.Drawing.Size(396, 95)
        Me.Lst_Message.TabStop = False
        '
        'Frm_FSALSPLS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 240)
        Me.ControlBox = False
        Me.Controls.Add(Me.Lbl_Title)
        Me.Controls.Add(Me.Lbl_Version)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.Prb_Progress)
        Me.Controls.Add(Me.Lst_Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSALSPLS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
    Friend WithEvents Prb_Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents Lst_Message As System.Windows.Forms.ListBox
End Class
