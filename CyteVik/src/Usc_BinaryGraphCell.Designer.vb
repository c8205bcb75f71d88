<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_BinaryGraphCell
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_BinaryGraphCell))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim StripLine1 As System.Windows.Forms.DataVisualization.Charting.StripLine = New System.Windows.Forms.DataVisualization.Charting.StripLine()
        Dim StripLine2 As System.Windows.Forms.DataVisualization.Charting.StripLine = New System.Windows.Forms.DataVisualization.Charting.StripLine()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 10.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 10.0R)
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 60.0R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 20.0R)
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 35.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 20.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 35.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 60.0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 5.0R)
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 45.0R)
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 60.0R)
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint26 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 35.0R)
        Dim DataPoint27 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
        Dim DataPoint28 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 20.0R)
        Dim DataPoint29 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint30 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Btn_ResetSize = New System.Windows.Forms.Button()
        Me.Cht_Graph = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Dgr_Legend = New System.Windows.Forms.DataGridView()
        Me.Clm_Visible = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Clm_Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_DisplayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Max_Min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_DisplayValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_DisplayUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_Max = New System.Windows.Forms.Button()
        Me.Btn_Min = New System.Windows.Forms.Button()
        Me.Tip_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lbl_Title = New System.Windows.Forms.Label()
        Me.Btn_CSV = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Cht_Graph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgr_Legend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_ResetSize
        '
        Me.Btn_ResetSize.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.Btn_ResetSize, "Btn_ResetSize")
        Me.Btn_ResetSize.Name = "Btn_ResetSize"
        Me.Btn_ResetSize.TabStop = False
        Me.Btn_ResetSize.UseVisualStyleBackColor = True
        '
        'Cht_Graph
        '
        resources.ApplyResources(Me.Cht_Graph, "Cht_Graph")
        StripLine1.BorderWidth = 2
        StripLine1.TextAlignment = System.Drawing.StringAlignment.Near
        ChartArea1.AxisY.StripLines.Add(StripLine1)
        StripLine2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        StripLine2.BorderWidth = 2
        ChartArea1.AxisY2.StripLines.Add(StripLine2)
        ChartArea1.Name = "ChartArea1"
        Me.Cht_Graph.ChartAreas.Add(ChartArea1)
        Me.Cht_Graph.Cursor = System.Windows.Forms.Cursors.Arrow
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Cht_Graph.Legends.Add(Legend1)
        Me.Cht_Graph.Name = "Cht_Graph"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint10)
        Series1.Points.Add(DataPoint11)
        Series1.Points.Add(DataPoint12)
        Series1.Points.Add(DataPoint13)
        Series1.Points.Add(DataPoint14)
        Series1.Points.Add(DataPoint15)
        Series1.Points.Add(DataPoint16)
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Series2.Points.Add(DataPoint4)
        Series2.Points.Add(DataPoint5)
        Series2.Points.Add(DataPoint6)
        Series2.Points.Add(DataPoint7)
        Series2.Points.Add(DataPoint8)
        Series2.Points.Add(DataPoint9)
        Series2.Points.Add(DataPoint17)
        Series2.Points.Add(DataPoint18)
        Series2.Points.Add(DataPoint19)
        Series2.Points.Add(DataPoint20)
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Legend = "Legend1"
        Series3.Name = "Series3"
        Series3.Points.Add(DataPoint21)
        Series3.Points.Add(DataPoint22)
        Series3.Points.Add(DataPoint23)
        Series3.Points.Add(DataPoint24)
        Series3.Points.Add(DataPoint25)
        Series3.Points.Add(DataPoint26)
        Series3.Points.Add(DataPoint27)
        Series3.Points.Add(DataPoint28)
        Series3.Points.Add(DataPoint29)
        Series3.Points.Add(DataPoint30)
        Me.Cht_Graph.Series.Add(Series1)
        Me.Cht_Graph.Series.Add(Series2)
        Me.Cht_Graph.Series.Add(Series3)
        Title1.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title_Main"
        Title1.Text = "Now Loading..."
        Me.Cht_Graph.Titles.Add(Title1)
        '
        'Dgr_Legend
        '
        Me.Dgr_Legend.AllowUserToAddRows = False
        Me.Dgr_Legend.AllowUserToDeleteRows = False
        Me.Dgr_Legend.AllowUserToResizeColumns = False
        Me.Dgr_Legend.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Dgr_Legend, "Dgr_Legend")
        Me.Dgr_Legend.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgr_Legend.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgr_Legend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dgr_Legend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_Legend.ColumnHeadersVisible = False
        Me.Dgr_Legend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_Visible, Me.Clm_Color, Me.Clm_DisplayName, Me.Clm_Max_Min, Me.Clm_DisplayValue, Me.Clm_DisplayUnit})
        Me.Dgr_Legend.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgr_Legend.DefaultCellStyle = DataGridViewCellStyle1
        Me.Dgr_Legend.GridColor = System.Drawing.SystemColors.Control
        Me.Dgr_Legend.Name = "Dgr_Legend"
        Me.Dgr_Legend.ReadOnly = True
        Me.Dgr_Legend.RowHeadersVisible = False
        Me.Dgr_Legend.RowTemplate.Height = 36
        Me.Dgr_Legend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgr_Legend.TabStop = False
        '
        'Clm_Visible
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = CType(resources.GetObject("DataGridViewCellStyle1.NullValue"), Object)
        Me.Clm_Visible.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Clm_Visible, "Clm_Visible")
        Me.Clm_Visible.Name = "Clm_Visible"
        Me.Clm_Visible.ReadOnly = True
        '
        'Clm_Color
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 8, 0, 8)
        Me.Clm_Color.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Clm_Color, "Clm_Color")
        Me.Clm_Color.Name = "Clm_Color"
        Me.Clm_Color.ReadOnly = True
        '
        'Clm_DisplayName
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Clm_DisplayName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Clm_DisplayName, "Clm_DisplayName")
        Me.Clm_DisplayName.Name = "Clm_DisplayName"
        Me.Clm_DisplayName.ReadOnly = True
        '
        'Clm_Max_Min
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_Max_Min.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Clm_Max_Min, "Clm_Max_Min")
        Me.Clm_Max_Min.Name = "Clm_Max_Min"
        Me.Clm_Max_Min.ReadOnly = True
        '
        'Clm_DisplayValue
        '
        Me.Clm_DisplayValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_DisplayValue.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Clm_DisplayValue, "Clm_DisplayValue")
        Me.Clm_DisplayValue.Name = "Clm_DisplayValue"
        Me.Clm_DisplayValue.ReadOnly = True
        '
        'Clm_DisplayUnit
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_DisplayUnit.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Clm_DisplayUnit, "Clm_DisplayUnit")
        Me.Clm_DisplayUnit.Name = "Clm_DisplayUnit"
        Me.Clm_DisplayUnit.ReadOnly = True
        '
        'Btn_Max
        '
        Me.Btn_Max.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_Max.Image = My.Resources.graph_max
        resources.ApplyResources(Me.Btn_Max, "Btn_Max")
        Me.Btn_Max.Name = "Btn_Max"
        Me.Btn_Max.TabStop = False
        Me.Btn_Max.UseVisualStyleBackColor = True
        '
        'Btn_Min
        '
        Me.Btn_Min.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_Min.Image = My.Resources.graph_min
        resources.ApplyResources(Me.Btn_Min, "Btn_Min")
        Me.Btn_Min.Name = "Btn_Min"
        Me.Btn_Min.TabStop = False
        Me.Btn_Min.UseVisualStyleBackColor = True
        '
        'Lbl_Title
        '
        resources.ApplyResources(Me.Lbl_Title, "Lbl_Title")
        Me.Lbl_Title.Name = "Lbl_Title"
        '
        'Btn_CSV
        '
        Me.Btn_CSV.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.Btn_CSV, "Btn_CSV")
        Me.Btn_CSV.Name = "Btn_CSV"
        Me.Btn_CSV.TabStop = False
        Me.Btn_CSV.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 8, 0, 8)
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'Usc_BinaryGraphCell
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Btn_CSV)
        Me.Controls.Add(Me.Lbl_Title)
        Me.Controls.Add(Me.Btn_ResetSize)
        Me.Controls.Add(Me.Cht_Graph)
        Me.Controls.Add(Me.Dgr_Legend)
        Me.Controls.Add(Me.Btn_Max)
        Me.Controls.Add(Me.Btn_Min)
        resources.ApplyResources(Me, "$this")
        Me.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Name = "Usc_BinaryGraphCell"
        CType(Me.Cht_Graph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgr_Legend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Btn_ResetSize As System.Windows.Forms.Button
    Public WithEvents Cht_Graph As System.Windows.Forms.DataVisualization.Charting.Chart
    Public WithEvents Dgr_Legend As System.Windows.Forms.DataGridView
    Public WithEvents Btn_Max As System.Windows.Forms.Button
    Public WithEvents Btn_Min As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tip_Main As System.Windows.Forms.ToolTip
    Public WithEvents Lbl_Title As System.Windows.Forms.Label
    'DataGridバー表示列。
    Friend WithEvents Clm_Visible As System.Windows.Forms.DataGridViewImageColumn
    'DataGridバー表示列。色
    Friend WithEvents Clm_Color As System.Windows.Forms.DataGridViewTextBoxColumn
    'DataGridバー表示列。表示名
    Friend WithEvents Clm_DisplayName As System.Windows.Forms.DataGridViewTextBoxColumn
    'DataGridバー表示列。最小最大値
    Friend WithEvents Clm_Max_Min As System.Windows.Forms.DataGridViewTextBoxColumn
    'DataGridバー表示列。値
    Friend WithEvents Clm_DisplayValue As System.Windows.Forms.DataGridViewTextBoxColumn
    'DataGridバー表示列。単位
    Friend WithEvents Clm_DisplayUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Btn_CSV As System.Windows.Forms.Button
End Class
