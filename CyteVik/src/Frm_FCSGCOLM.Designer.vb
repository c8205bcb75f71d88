<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FCSGCOLM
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
    'Windows フォーム デザイナーを使用しないでください。
    'コード エディターを使って変更できます。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FCSGCOLM))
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
        Me.Mns_Threshold = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mns_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mns_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cht_Colm = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PrDoc_PrintGraph = New System.Drawing.Printing.PrintDocument()
        Me.PaDia_PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.PrDia_Print = New System.Windows.Forms.PrintDialog()
        Me.PpDia_Dialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.MenuStrip.SuspendLayout()
        CType(Me.Cht_Colm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mns_SelectGraph, Me.Mns_Draw, Me.Mns_Disp, Me.Mns_Threshold, Me.Mns_Print, Me.Mns_Copy})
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
        Me.Msi_Avg.Checked = True
        Me.Msi_Avg.CheckOnClick = True
        Me.Msi_Avg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Msi_Avg.Name = "Msi_Avg"
        resources.ApplyResources(Me.Msi_Avg, "Msi_Avg")
        '
        'Msi_Max
        '
        Me.Msi_Max.CheckOnClick = True
        Me.Msi_Max.Name = "Msi_Max"
        resources.ApplyResources(Me.Msi_Max, "Msi_Max")
        '
        'Msi_Min
        '
        Me.Msi_Min.CheckOnClick = True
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
        Me.Msi_EffectiveValue.Checked = True
        Me.Msi_EffectiveValue.CheckOnClick = True
        Me.Msi_EffectiveValue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Msi_EffectiveValue.Name = "Msi_EffectiveValue"
        resources.ApplyResources(Me.Msi_EffectiveValue, "Msi_EffectiveValue")
        '
        'Msi_ContentPer
        '
        Me.Msi_ContentPer.CheckOnClick = True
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
        Me.Msi_Linear.Checked = True
        Me.Msi_Linear.CheckOnClick = True
        Me.Msi_Linear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Msi_Linear.Name = "Msi_Linear"
        resources.ApplyResources(Me.Msi_Linear, "Msi_Linear")
        '
        'Msi_Logarithm
        '
        Me.Msi_Logarithm.CheckOnClick = True
        Me.Msi_Logarithm.Name = "Msi_Logarithm"
        resources.ApplyResources(Me.Msi_Logarithm, "Msi_Logarithm")
        '
        'Mns_Threshold
        '
        Me.Mns_Threshold.CheckOnClick = True
        Me.Mns_Threshold.Name = "Mns_Threshold"
        resources.ApplyResources(Me.Mns_Threshold, "Mns_Threshold")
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
        'Cht_Colm
        '
        Me.Cht_Colm.BackHatchStyle = System.Windows.Forms.DataVisualization.Charting.ChartHatchStyle.ZigZag
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX2.LabelStyle.Enabled = False
        ChartArea1.AxisX2.MajorTickMark.Enabled = False
        ChartArea1.AxisY.Crossing = -1.7976931348623157E+308R
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY2.LabelStyle.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.Enabled = False
        ChartArea1.Name = "ChartArea1"
        Me.Cht_Colm.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.Cht_Colm, "Cht_Colm")
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Cht_Colm.Legends.Add(Legend1)
        Me.Cht_Colm.Name = "Cht_Colm"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Cht_Colm.Series.Add(Series1)
        '
        'PrDoc_PrintGraph
        '
        '
        'PaDia_PageSetup
        '
        Me.PaDia_PageSetup.Document = Me.PrDoc_PrintGraph
        '
        'PrDia_Print
        '
        Me.PrDia_Print.Document = Me.PrDoc_PrintGraph
        Me.PrDia_Print.UseEXDialog = True
        '
        'PpDia_Dialog
        '
        resources.ApplyResources(Me.PpDia_Dialog, "PpDia_Dialog")
        Me.PpDia_Dialog.Document = Me.PrDoc_PrintGraph
        Me.PpDia_Dialog.Name = "PpDia_Dialog"
        '
        'Frm_FCSGCOLM
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Cht_Colm)
        Me.Controls.Add(Me.MenuStrip)
        Me.Name = "Frm_FCSGCOLM"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        CType(Me.Cht_Colm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Mns_SelectGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Avg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Min As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Draw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_EffectiveValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_ContentPer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Disp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Linear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Msi_Logarithm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Threshold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cht_Colm As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents PrDoc_PrintGraph As System.Drawing.Printing.PrintDocument
    Friend WithEvents PaDia_PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrDia_Print As System.Windows.Forms.PrintDialog
    Friend WithEvents PpDia_Dialog As System.Windows.Forms.PrintPreviewDialog
End Class
