<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FCDFDLDT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FCDFDLDT))
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Prg_All = New System.Windows.Forms.ProgressBar()
        Me.Prg_One = New System.Windows.Forms.ProgressBar()
        Me.Lbl_FileName = New System.Windows.Forms.Label()
        Me.Bgw_DownloadFile = New System.ComponentModel.BackgroundWorker()
        Me.Lbl_DownloadSize = New System.Windows.Forms.Label()
        Me.Bgw_DownloadAll = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Name = "Btn_Cancel"
        '
        'Prg_All
        '
        resources.ApplyResources(Me.Prg_All, "Prg_All")
        Me.Prg_All.Name = "Prg_All"
        '
        'Prg_One
        '
        resources.ApplyResources(Me.Prg_One, "Prg_One")
        Me.Prg_One.Name = "Prg_One"
        '
        'Lbl_FileName
        '
        resources.ApplyResources(Me.Lbl_FileName, "Lbl_FileName")
        Me.Lbl_FileName.Name = "Lbl_FileName"
        '
        'Bgw_DownloadFile
        '
        Me.Bgw_DownloadFile.WorkerReportsProgress = True
        Me.Bgw_DownloadFile.WorkerSupportsCancellation = True
        '
        'Lbl_DownloadSize
        '
        resources.ApplyResources(Me.Lbl_DownloadSize, "Lbl_DownloadSize")
        Me.Lbl_DownloadSize.Name = "Lbl_DownloadSize"
        '
        'Bgw_DownloadAll
        '
        Me.Bgw_DownloadAll.WorkerReportsProgress = True
        Me.Bgw_DownloadAll.WorkerSupportsCancellation = True
        '
        'Frm_FCDFDLDT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Lbl_DownloadSize)
        Me.Controls.Add(Me.Lbl_FileName)
        Me.Controls.Add(Me.Prg_One)
        Me.Controls.Add(Me.Prg_All)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FCDFDLDT"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Prg_All As System.Windows.Forms.ProgressBar
    Friend WithEvents Prg_One As System.Windows.Forms.ProgressBar
    Friend WithEvents Lbl_FileName As System.Windows.Forms.Label
    Friend WithEvents Bgw_DownloadFile As System.ComponentModel.BackgroundWorker
    Friend WithEvents Lbl_DownloadSize As System.Windows.Forms.Label
    Friend WithEvents Bgw_DownloadAll As System.ComponentModel.BackgroundWorker
End Class
