<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_EN_Interval
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_EN_Interval))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Lbl_Ttl = New System.Windows.Forms.Label()
        Me.Lbl_No = New System.Windows.Forms.Label()
        Me.Flp_Flp = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pnl_Pnl1 = New System.Windows.Forms.Panel()
        Me.Pic_Pic1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Page1 = New System.Windows.Forms.Label()
        Me.Chr_Chr1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Value1 = New System.Windows.Forms.Label()
        Me.Lbl_Hantei1 = New System.Windows.Forms.Label()
        Me.Pnl_Pnl2 = New System.Windows.Forms.Panel()
        Me.Pic_Pic2 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Page2 = New System.Windows.Forms.Label()
        Me.Chr_Chr2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Value2 = New System.Windows.Forms.Label()
        Me.Lbl_Hantei2 = New System.Windows.Forms.Label()
        Me.Flp_Flp.SuspendLayout()
        Me.Pnl_Pnl1.SuspendLayout()
        CType(Me.Pic_Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chr_Chr1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Pnl2.SuspendLayout()
        CType(Me.Pic_Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chr_Chr2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_Ttl
        '
        resources.ApplyResources(Me.Lbl_Ttl, "Lbl_Ttl")
        Me.Lbl_Ttl.Name = "Lbl_Ttl"
        '
        'Lbl_No
        '
        resources.ApplyResources(Me.Lbl_No, "Lbl_No")
        Me.Lbl_No.Name = "Lbl_No"
        '
        'Flp_Flp
        '
        resources.ApplyResources(Me.Flp_Flp, "Flp_Flp")
        Me.Flp_Flp.BackColor = System.Drawing.Color.Transparent
        Me.Flp_Flp.Controls.Add(Me.Pnl_Pnl1)
        Me.Flp_Flp.Controls.Add(Me.Pnl_Pnl2)
        Me.Flp_Flp.Name = "Flp_Flp"
        '
        'Pnl_Pnl1
        '
        resources.ApplyResources(Me.Pnl_Pnl1, "Pnl_Pnl1")
        Me.Pnl_Pnl1.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Pnl1.Controls.Add(Me.Pic_Pic1)
        Me.Pnl_Pnl1.Controls.Add(Me.Lbl_Page1)
        Me.Pnl_Pnl1.Controls.Add(Me.Chr_Chr1)
        Me.Pnl_Pnl1.Controls.Add(Me.Lbl_Value1)
        Me.Pnl_Pnl1.Controls.Add(Me.Lbl_Hantei1)
        Me.Pnl_Pnl1.Name = "Pnl_Pnl1"
        '
        'Pic_Pic1
        '
        resources.ApplyResources(Me.Pic_Pic1, "Pic_Pic1")
        Me.Pic_Pic1.Name = "Pic_Pic1"
        Me.Pic_Pic1.TabStop = False
        '
        'Lbl_Page1
        '
        resources.ApplyResources(Me.Lbl_Page1, "Lbl_Page1")
        Me.Lbl_Page1.Name = "Lbl_Page1"
        '
        'Chr_Chr1
        '
        resources.ApplyResources(Me.Chr_Chr1, "Chr_Chr1")
        ChartArea1.Name = "ChartArea1"
        Me.Chr_Chr1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chr_Chr1.Legends.Add(Legend1)
        Me.Chr_Chr1.MinimumSize = New System.Drawing.Size(450, 0)
        Me.Chr_Chr1.Name = "Chr_Chr1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chr_Chr1.Series.Add(Series1)
        Me.Chr_Chr1.TabStop = False
        '
        'Lbl_Value1
        '
        resources.ApplyResources(Me.Lbl_Value1, "Lbl_Value1")
        Me.Lbl_Value1.Name = "Lbl_Value1"
        '
        'Lbl_Hantei1
        '
        resources.ApplyResources(Me.Lbl_Hantei1, "Lbl_Hantei1")
        Me.Lbl_Hantei1.Name = "Lbl_Hantei1"
        '
        'Pnl_Pnl2
        '
        resources.ApplyResources(Me.Pnl_Pnl2, "Pnl_Pnl2")
        Me.Pnl_Pnl2.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Pnl2.Controls.Add(Me.Pic_Pic2)
        Me.Pnl_Pnl2.Controls.Add(Me.Lbl_Page2)
        Me.Pnl_Pnl2.Controls.Add(Me.Chr_Chr2)
        Me.Pnl_Pnl2.Controls.Add(Me.Lbl_Value2)
        Me.Pnl_Pnl2.Controls.Add(Me.Lbl_Hantei2)
        Me.Pnl_Pnl2.Name = "Pnl_Pnl2"
        '
        'Pic_Pic2
        '
        resources.ApplyResources(Me.Pic_Pic2, "Pic_Pic2")
        Me.Pic_Pic2.Name = "Pic_Pic2"
        Me.Pic_Pic2.TabStop = False
        '
        'Lbl_Page2
        '
        resources.ApplyResources(Me.Lbl_Page2, "Lbl_Page2")
        Me.Lbl_Page2.Name = "Lbl_Page2"
        '
        'Chr_Chr2
        '
        resources.ApplyResources(Me.Chr_Chr2, "Chr_Chr2")
        ChartArea2.Name = "ChartArea1"
        Me.Chr_Chr2.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chr_Chr2.Legends.Add(Legend2)
        Me.Chr_Chr2.MinimumSize = New System.Drawing.Size(450, 0)
        Me.Chr_Chr2.Name = "Chr_Chr2"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chr_Chr2.Series.Add(Series2)
        Me.Chr_Chr2.TabStop = False
        '
        'Lbl_Value2
        '
        resources.ApplyResources(Me.Lbl_Value2, "Lbl_Value2")
        Me.Lbl_Value2.Name = "Lbl_Value2"
        '
        'Lbl_Hantei2
        '
        resources.ApplyResources(Me.Lbl_Hantei2, "Lbl_Hantei2")
        Me.Lbl_Hantei2.Name = "Lbl_Hantei2"
        '
        'Usc_EN_Interval
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Flp_Flp)
        Me.Controls.Add(Me.Lbl_Ttl)
        Me.Controls.Add(Me.Lbl_No)
        Me.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Name = "Usc_EN_Interval"
        Me.Flp_Flp.ResumeLayout(False)
        Me.Pnl_Pnl1.ResumeLayout(False)
        Me.Pnl_Pnl1.PerformLayout()
        CType(Me.Pic_Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chr_Chr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Pnl2.ResumeLayout(False)
        Me.Pnl_Pnl2.PerformLayout()
        CType(Me.Pic_Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chr_Chr2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Lbl_Ttl As System.Windows.Forms.Label
    Public WithEvents Lbl_No As System.Windows.Forms.Label
    Public WithEvents Flp_Flp As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents Pnl_Pnl1 As System.Windows.Forms.Panel
    Public WithEvents Pic_Pic1 As System.Windows.Forms.PictureBox
    Public WithEvents Lbl_Page1 As System.Windows.Forms.Label
    Public WithEvents Chr_Chr1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Public WithEvents Lbl_Value1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Hantei1 As System.Windows.Forms.Label
    Public WithEvents Pnl_Pnl2 As System.Windows.Forms.Panel
    Public WithEvents Pic_Pic2 As System.Windows.Forms.PictureBox
    Public WithEvents Lbl_Page2 As System.Windows.Forms.Label
    Public WithEvents Chr_Chr2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Public WithEvents Lbl_Value2 As System.Windows.Forms.Label
    Public WithEvents Lbl_Hantei2 As System.Windows.Forms.Label

End Class
