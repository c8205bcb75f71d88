<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSFSHMMAIN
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSFSHMMAIN))
        Me.Pic_LinePoint = New System.Windows.Forms.PictureBox()
        Me.Sts_Main = New System.Windows.Forms.StatusStrip()
        Me.Sts_Prg = New System.Windows.Forms.ToolStripProgressBar()
        Me.Sts_Msg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Usc_HarmonicGraphMain = New ZalroTra.Usc_HarmonicGraph()
        CType(Me.Pic_LinePoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sts_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pic_LinePoint
        '
        Me.Pic_LinePoint.BackColor = System.Drawing.Color.Red
        Me.Pic_LinePoint.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_LinePoint, "Pic_LinePoint")
        Me.Pic_LinePoint.Name = "Pic_LinePoint"
        Me.Pic_LinePoint.TabStop = False
        '
        'Sts_Main
        '
        resources.ApplyResources(Me.Sts_Main, "Sts_Main")
        Me.Sts_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Prg, Me.Sts_Msg})
        Me.Sts_Main.Name = "Sts_Main"
        '
        'Sts_Prg
        '
        Me.Sts_Prg.Name = "Sts_Prg"
        resources.ApplyResources(Me.Sts_Prg, "Sts_Prg")
        '
        'Sts_Msg
        '
        Me.Sts_Msg.Name = "Sts_Msg"
        resources.ApplyResources(Me.Sts_Msg, "Sts_Msg")
        '
        'Usc_HarmonicGraphMain
        '
        Me.Usc_HarmonicGraphMain.CallMdiHm = Nothing
        Me.Usc_HarmonicGraphMain.DisplayGraphDataNum = 0
        resources.ApplyResources(Me.Usc_HarmonicGraphMain, "Usc_HarmonicGraphMain")
        Me.Usc_HarmonicGraphMain.Name = "Usc_HarmonicGraphMain"
        Me.Usc_HarmonicGraphMain.RunMode = ZalroTra.Usc_HarmonicGraph.FUNCTION_MODE.NORMAL
        '
        'Frm_FSFSHMMAIN
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pic_LinePoint)
        Me.Controls.Add(Me.Sts_Main)
        Me.Controls.Add(Me.Usc_HarmonicGraphMain)
        Me.Name = "Frm_FSFSHMMAIN"
        CType(Me.Pic_LinePoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sts_Main.ResumeLayout(False)
        Me.Sts_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pic_LinePoint As System.Windows.Forms.PictureBox
    Friend WithEvents Sts_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents Sts_Prg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Sts_Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Usc_HarmonicGraphMain As ZalroTra.Usc_HarmonicGraph
End Class
