<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FCSGRADR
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FCSGRADR))
    Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
    Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
    Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
    Me.MenuStrip = New System.Windows.Forms.MenuStrip()
    Me.Mns_SelectGraph = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_Avg = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_Max = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_Min = New System.Windows.Forms.ToolStripMenuItem()
    Me.Mns_Draw = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_EffectiveValue = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_ContentPer = New System.Windows.Forms.ToolStripMenuItem()
    Me.Mns_Disp = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_Linear = New System.Windows.Forms.ToolStripMenuItem()
    Me.Msi_Logarithm = New System.Windows.Forms.ToolStripMenuItem()
    Me.Mns_Print = New System.Windows.Forms.ToolStripMenuItem()
    Me.Mns_Copy = New System.Windows.Forms.ToolStripMenuItem()
    Me.Cht_Radar = New System.Windows.Forms.DataVisualization.Charting.Chart()
    Me.PaDia_PageSetup = New System.Windows.Forms.PageSetupDialog()
    Me.PrDoc_PrintGraph = New System.Drawing.Printing.PrintDocument()
    Me.PpDia_Dialog = New System.Windows.Forms.PrintPreviewDialog()
    Me.PrDia_Print = New System.Windows.Forms.PrintDialog()
    Me.MenuStrip.SuspendLayout
    CType(Me.Cht_Radar,System.ComponentModel.ISupportInitialize).BeginInit
    Me.SuspendLayout
    '
    'MenuStrip
    '
    Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mns_SelectGraph, Me.Mns_Draw, Me.Mns_Disp, Me.Mns_Print, Me.Mns_Copy})
    resources.ApplyResources(Me.MenuStrip, "MenuStrip")
    Me.MenuStrip.Name = "MenuStrip"
    '
    'Mns_SelectGraph
    '
    Me.Mns_SelectGraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Msi_Avg, Me.Msi_Max, Me.Msi_Min})
    Me.Mns_SelectGraph.Name = "Mns_SelectGraph"
    resources.ApplyResources(Me.Mns_SelectGraph, "Mns_SelectGraph")
    '
    'Msi_Avg
    '
    Me.Msi_Avg.Checked = true
    Me.Msi_Avg.CheckOnClick = true
    Me.Msi_Avg.CheckState = System.Windows.Forms.CheckState.Checked
    Me.Msi_Avg.Name = "Msi_Avg"
    resources.ApplyResources(Me.Msi_Avg, "Msi_Avg")
    '
    'Msi_Max
    '
    Me.Msi_Max.CheckOnClick = true
    Me.Msi_Max.Name = "Msi_Max"
    resources.ApplyResources(Me.Msi_Max, "Msi_Max")
    '
    'Msi_Min
    '
    Me.Msi_Min.CheckOnClick = true
    Me.Msi_Min.Name = "Msi_Min"
    resources.ApplyResources(Me.Msi_Min, "Msi_Min")
    '
    'Mns_Draw
    '
    Me.Mns_Draw.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Msi_EffectiveValue, Me.Msi_ContentPer})
    Me.Mns_Draw.Name = "Mns_Draw"
    resources.ApplyResources(Me.Mns_Draw, "Mns_Draw")
    '
    'Msi_EffectiveValue
    '
    Me.Msi_EffectiveValue.Checked = true
    Me.Msi_EffectiveValue.CheckOnClick = true
    Me.Msi_EffectiveValue.CheckState = System.Windows.Forms.CheckState.Checked
    Me.Msi_EffectiveValue.Name = "Msi_EffectiveValue"
    resources.ApplyResources(Me.Msi_EffectiveValue, "Msi_EffectiveValue")
    '
    'Msi_ContentPer
    '
    Me.Msi_ContentPer.CheckOnClick = true
    Me.Msi_ContentPer.Name = "Msi_ContentPer"
    resources.ApplyResources(Me.Msi_ContentPer, "Msi_ContentPer")
    '
    'Mns_Disp
    '
    Me.Mns_Disp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Msi_Linear, Me.Msi_Logarithm})
    Me.Mns_Disp.Name = "Mns_Disp"
    resources.ApplyResources(Me.Mns_Disp, "Mns_Disp")
    '
    'Msi_Linear
    '
    Me.Msi_Linear.Checked = true
    Me.Msi_Linear.CheckOnClick = true
    Me.Msi_Linear.CheckState = System.Windows.Forms.CheckState.Checked
    Me.Msi_Linear.Name = "Msi_Linear"
    resources.ApplyResources(Me.Msi_Linear, "Msi_Linear")
    '
    'Msi_Logarithm
    '
    Me.Msi_Logarithm.CheckOnClick = true
    Me.Msi_Logarithm.Name = "Msi_Logarithm"
    resources.ApplyResources(Me.Msi_Logarithm, "Msi_Logarithm")
    '
    'Mns_Print
    '
    Me.Mns_Print.Name = "Mns_Print"
    resources.ApplyResources(Me.Mns_Print, "Mns_Print")
    '
    'Mns_Copy
    '
    Me.Mns_Copy.Name = "Mns_Copy"
    resources.ApplyResources(Me.Mns_Copy, "Mns_Copy")
    '
    'Cht_Radar
    '
    ChartArea1.Name = "ChartArea1"
    Me.Cht_Radar.ChartAreas.Add(ChartArea1)
    resources.ApplyResources(Me.Cht_Radar, "Cht_Radar")
    Legend1.Enabled = false
    Legend1.Name = "Legend1"
    Me.Cht_Radar.Legends.Add(Legend1)
    Me.Cht_Radar.Name = "Cht_Radar"
    Series1.ChartArea = "ChartArea1"
    Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Polar
    Series1.Legend = "Legend1"
    Series1.Name = "Series1"
    Me.Cht_Radar.Series.Add(Series1)
    '
    'PaDia_PageSetup
    '
    Me.PaDia_PageSetup.Document = Me.PrDoc_PrintGraph
    '
    'PrDoc_PrintGraph
    '
    '
    'PpDia_Dialog
    '
    resources.ApplyResources(Me.PpDia_Dialog, "PpDia_Dialog")
    Me.PpDia_Dialog.Document = Me.PrDoc_PrintGraph
    Me.PpDia_Dialog.Name = "PpDia_Dialog"
    '
    'PrDia_Print
    '
    Me.PrDia_Print.Document = Me.PrDoc_PrintGraph
    Me.PrDia_Print.UseEXDialog = true
    '
    'Frm_FCSGRADR
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Cht_Radar)
    Me.Controls.Add(Me.MenuStrip)
    Me.MainMenuStrip = Me.MenuStrip
    Me.Name = "Frm_FCSGRADR"
    Me.MenuStrip.ResumeLayout(false)
    Me.MenuStrip.PerformLayout
    CType(Me.Cht_Radar,System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Mns_SelectGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Avg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Min As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cht_Radar As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Mns_Disp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Logarithm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Linear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Draw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_EffectiveValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_ContentPer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaDia_PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PpDia_Dialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrDoc_PrintGraph As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrDia_Print As System.Windows.Forms.PrintDialog
End Class
