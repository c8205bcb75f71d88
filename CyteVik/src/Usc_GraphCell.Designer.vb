<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_GraphCell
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 10.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 10.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 25.0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 60.0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 20.0R)
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 35.0R)
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 20.0R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 15.0R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 35.0R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 60.0R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 80.0R)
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_GraphCell))
        Me.Cht_Graph = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Pic_LineTop = New System.Windows.Forms.PictureBox()
        Me.Pic_LineBtm = New System.Windows.Forms.PictureBox()
        Me.Chk_Select = New System.Windows.Forms.CheckBox()
        Me.Btn_Min = New System.Windows.Forms.Button()
        Me.Btn_Max = New System.Windows.Forms.Button()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_EditGraph = New System.Windows.Forms.Button()
        Me.Btn_DispSub = New System.Windows.Forms.Button()
        Me.Pic_Grip = New System.Windows.Forms.PictureBox()
        Me.Dgr_Legend = New System.Windows.Forms.DataGridView()
        Me.Clm_Visible = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Tip_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_ResetSize = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_DisplayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_SeriesIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_GraphDataNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Cht_Graph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_LineTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_LineBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Grip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgr_Legend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cht_Graph
        '
        resources.ApplyResources(Me.Cht_Graph, "Cht_Graph")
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
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.Points.Add(DataPoint6)
        Series1.Points.Add(DataPoint7)
        Series1.Points.Add(DataPoint8)
        Series1.Points.Add(DataPoint9)
        Series1.Points.Add(DataPoint10)
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Series2.Points.Add(DataPoint11)
        Series2.Points.Add(DataPoint12)
        Series2.Points.Add(DataPoint13)
        Series2.Points.Add(DataPoint14)
        Series2.Points.Add(DataPoint15)
        Series2.Points.Add(DataPoint16)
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
        'Pic_LineTop
        '
        Me.Pic_LineTop.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Pic_LineTop.Cursor = System.Windows.Forms.Cursors.HSplit
        resources.ApplyResources(Me.Pic_LineTop, "Pic_LineTop")
        Me.Pic_LineTop.Name = "Pic_LineTop"
        Me.Pic_LineTop.TabStop = False
        '
        'Pic_LineBtm
        '
        Me.Pic_LineBtm.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Pic_LineBtm.Cursor = System.Windows.Forms.Cursors.HSplit
        resources.ApplyResources(Me.Pic_LineBtm, "Pic_LineBtm")
        Me.Pic_LineBtm.Name = "Pic_LineBtm"
        Me.Pic_LineBtm.TabStop = False
        '
        'Chk_Select
        '
        resources.ApplyResources(Me.Chk_Select, "Chk_Select")
        Me.Chk_Select.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Chk_Select.Name = "Chk_Select"
        Me.Chk_Select.UseVisualStyleBackColor = True
        '
        'Btn_Min
        '
        Me.Btn_Min.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_Min.Image = My.Resources.Resources.graph_min
        resources.ApplyResources(Me.Btn_Min, "Btn_Min")
        Me.Btn_Min.Name = "Btn_Min"
        Me.Btn_Min.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_Min, resources.GetString("Btn_Min.ToolTip"))
        Me.Btn_Min.UseVisualStyleBackColor = True
        '
        'Btn_Max
        '
        Me.Btn_Max.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_Max.Image = My.Resources.Resources.graph_max
        resources.ApplyResources(Me.Btn_Max, "Btn_Max")
        Me.Btn_Max.Name = "Btn_Max"
        Me.Btn_Max.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_Max, resources.GetString("Btn_Max.ToolTip"))
        Me.Btn_Max.UseVisualStyleBackColor = True
        '
        'Btn_Close
        '
        Me.Btn_Close.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_Close.Image = My.Resources.Resources.close
        resources.ApplyResources(Me.Btn_Close, "Btn_Close")
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_Close, resources.GetString("Btn_Close.ToolTip"))
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_EditGraph
        '
        Me.Btn_EditGraph.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_EditGraph.Image = My.Resources.Resources.graphEdit
        resources.ApplyResources(Me.Btn_EditGraph, "Btn_EditGraph")
        Me.Btn_EditGraph.Name = "Btn_EditGraph"
        Me.Btn_EditGraph.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_EditGraph, resources.GetString("Btn_EditGraph.ToolTip"))
        Me.Btn_EditGraph.UseVisualStyleBackColor = True
        '
        'Btn_DispSub
        '
        Me.Btn_DispSub.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Btn_DispSub.Image = My.Resources.Resources.sub_graph
        resources.ApplyResources(Me.Btn_DispSub, "Btn_DispSub")
        Me.Btn_DispSub.Name = "Btn_DispSub"
        Me.Btn_DispSub.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_DispSub, resources.GetString("Btn_DispSub.ToolTip"))
        Me.Btn_DispSub.UseVisualStyleBackColor = True
        '
        'Pic_Grip
        '
        resources.ApplyResources(Me.Pic_Grip, "Pic_Grip")
        Me.Pic_Grip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_Grip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic_Grip.Image = My.Resources.Resources.grip_mark2
        Me.Pic_Grip.Name = "Pic_Grip"
        Me.Pic_Grip.TabStop = False
        '
        'Dgr_Legend
        '
        Me.Dgr_Legend.AllowUserToAddRows = False
        Me.Dgr_Legend.AllowUserToDeleteRows = False
        Me.Dgr_Legend.AllowUserToResizeColumns = False
        Me.Dgr_Legend.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Dgr_Legend, "Dgr_Legend")
        Me.Dgr_Legend.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgr_Legend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dgr_Legend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_Legend.ColumnHeadersVisible = False
        Me.Dgr_Legend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_Visible, Me.Clm_Color, Me.Clm_DisplayName, Me.Clm_Value, Me.Clm_Unit, Me.Clm_Name, Me.Clm_SeriesIndex, Me.Clm_GraphDataNo})
        Me.Dgr_Legend.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgr_Legend.DefaultCellStyle = DataGridViewCellStyle5
        Me.Dgr_Legend.GridColor = System.Drawing.SystemColors.Control
        Me.Dgr_Legend.Name = "Dgr_Legend"
        Me.Dgr_Legend.ReadOnly = True
        Me.Dgr_Legend.RowHeadersVisible = False
        Me.Dgr_Legend.RowTemplate.Height = 21
        Me.Dgr_Legend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgr_Legend.TabStop = False
        '
        'Clm_Visible
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = resources.GetObject("DataGridViewCellStyle1.NullValue")
        Me.Clm_Visible.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Clm_Visible, "Clm_Visible")
        Me.Clm_Visible.Name = "Clm_Visible"
        Me.Clm_Visible.ReadOnly = True
        '
        'Btn_ResetSize
        '
        Me.Btn_ResetSize.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.Btn_ResetSize, "Btn_ResetSize")
        Me.Btn_ResetSize.Name = "Btn_ResetSize"
        Me.Btn_ResetSize.TabStop = False
        Me.Tip_Main.SetToolTip(Me.Btn_ResetSize, resources.GetString("Btn_ResetSize.ToolTip"))
        Me.Btn_ResetSize.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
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
        'Clm_Color
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 8, 0, 8)
        Me.Clm_Color.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Clm_Color, "Clm_Color")
        Me.Clm_Color.Name = "Clm_Color"
        Me.Clm_Color.ReadOnly = True
        '
        'Clm_DisplayName
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Clm_DisplayName.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Clm_DisplayName, "Clm_DisplayName")
        Me.Clm_DisplayName.Name = "Clm_DisplayName"
        Me.Clm_DisplayName.ReadOnly = True
        '
        'Clm_Value
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Clm_Value.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Clm_Value, "Clm_Value")
        Me.Clm_Value.Name = "Clm_Value"
        Me.Clm_Value.ReadOnly = True
        '
        'Clm_Unit
        '
        Me.Clm_Unit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Clm_Unit.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Clm_Unit, "Clm_Unit")
        Me.Clm_Unit.Name = "Clm_Unit"
        Me.Clm_Unit.ReadOnly = True
        '
        'Clm_Name
        '
        resources.ApplyResources(Me.Clm_Name, "Clm_Name")
        Me.Clm_Name.Name = "Clm_Name"
        Me.Clm_Name.ReadOnly = True
        '
        'Clm_SeriesIndex
        '
        resources.ApplyResources(Me.Clm_SeriesIndex, "Clm_SeriesIndex")
        Me.Clm_SeriesIndex.Name = "Clm_SeriesIndex"
        Me.Clm_SeriesIndex.ReadOnly = True
        '
        'Clm_GraphDataNo
        '
        resources.ApplyResources(Me.Clm_GraphDataNo, "Clm_GraphDataNo")
        Me.Clm_GraphDataNo.Name = "Clm_GraphDataNo"
        Me.Clm_GraphDataNo.ReadOnly = True
        '
        'Usc_GraphCell
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Btn_ResetSize)
        Me.Controls.Add(Me.Cht_Graph)
        Me.Controls.Add(Me.Dgr_Legend)
        Me.Controls.Add(Me.Pic_Grip)
        Me.Controls.Add(Me.Btn_DispSub)
        Me.Controls.Add(Me.Btn_EditGraph)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Btn_Max)
        Me.Controls.Add(Me.Btn_Min)
        Me.Controls.Add(Me.Pic_LineTop)
        Me.Controls.Add(Me.Pic_LineBtm)
        Me.Controls.Add(Me.Chk_Select)
        resources.ApplyResources(Me, "$this")
        Me.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Name = "Usc_GraphCell"
        CType(Me.Cht_Graph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_LineTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_LineBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Grip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgr_Legend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pic_LineBtm As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_LineTop As System.Windows.Forms.PictureBox
    Public WithEvents Cht_Graph As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Chk_Select As System.Windows.Forms.CheckBox
    Public WithEvents Btn_Min As System.Windows.Forms.Button
    Public WithEvents Btn_Max As System.Windows.Forms.Button
    Public WithEvents Btn_Close As System.Windows.Forms.Button
    Public WithEvents Btn_EditGraph As System.Windows.Forms.Button
    Public WithEvents Btn_DispSub As System.Windows.Forms.Button
    Friend WithEvents Pic_Grip As System.Windows.Forms.PictureBox
    Public WithEvents Dgr_Legend As System.Windows.Forms.DataGridView
    Friend WithEvents Clm_Visible As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Clm_Color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_DisplayName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_SeriesIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_GraphDataNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tip_Main As System.Windows.Forms.ToolTip
    Public WithEvents Btn_ResetSize As System.Windows.Forms.Button

End Class
