<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_Graph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_Graph))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Pnl_Head = New System.Windows.Forms.Panel()
        Me.Btn_CursorForward = New System.Windows.Forms.Button()
        Me.Lbl_FileDateTimeTop = New System.Windows.Forms.Label()
        Me.Cht_GraphHead = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_CursorBack = New System.Windows.Forms.Button()
        Me.Flp_Body = New System.Windows.Forms.FlowLayoutPanel()
        Me.Usc_GraphCell1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell3 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell4 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell5 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell6 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell7 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell8 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell9 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell10 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell11 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell12 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell13 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell14 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell15 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell16 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell17 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell18 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell19 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell20 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell21 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell22 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell23 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell24 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell25 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell26 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell27 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell28 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell29 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell30 = New CyteVik.Usc_GraphCell()
        Me.Pnl_Head.SuspendLayout()
        CType(Me.Cht_GraphHead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Flp_Body.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pnl_Head
        '
        Me.Pnl_Head.Controls.Add(Me.Btn_CursorForward)
        Me.Pnl_Head.Controls.Add(Me.Lbl_FileDateTimeTop)
        Me.Pnl_Head.Controls.Add(Me.Cht_GraphHead)
        Me.Pnl_Head.Controls.Add(Me.Btn_CursorBack)
        resources.ApplyResources(Me.Pnl_Head, "Pnl_Head")
        Me.Pnl_Head.Name = "Pnl_Head"
        '
        'Btn_CursorForward
        '
        resources.ApplyResources(Me.Btn_CursorForward, "Btn_CursorForward")
        Me.Btn_CursorForward.Name = "Btn_CursorForward"
        Me.Btn_CursorForward.UseVisualStyleBackColor = True
        '
        'Lbl_FileDateTimeTop
        '
        resources.ApplyResources(Me.Lbl_FileDateTimeTop, "Lbl_FileDateTimeTop")
        Me.Lbl_FileDateTimeTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_FileDateTimeTop.Name = "Lbl_FileDateTimeTop"
        '
        'Cht_GraphHead
        '
        resources.ApplyResources(Me.Cht_GraphHead, "Cht_GraphHead")
        ChartArea1.Name = "ChartArea1"
        Me.Cht_GraphHead.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Cht_GraphHead.Legends.Add(Legend1)
        Me.Cht_GraphHead.Name = "Cht_GraphHead"
        '
        'Btn_CursorBack
        '
        resources.ApplyResources(Me.Btn_CursorBack, "Btn_CursorBack")
        Me.Btn_CursorBack.Name = "Btn_CursorBack"
        Me.Btn_CursorBack.UseVisualStyleBackColor = True
        '
        'Flp_Body
        '
        resources.ApplyResources(Me.Flp_Body, "Flp_Body")
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell3)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell4)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell5)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell6)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell7)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell8)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell9)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell10)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell11)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell12)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell13)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell14)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell15)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell16)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell17)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell18)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell19)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell20)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell21)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell22)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell23)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell24)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell25)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell26)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell27)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell28)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell29)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell30)
        Me.Flp_Body.Name = "Flp_Body"
        '
        'Usc_GraphCell1
        '
        Me.Usc_GraphCell1.AllowDrop = True
        Me.Usc_GraphCell1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell1.CategoryCode = Nothing
        Me.Usc_GraphCell1.CursorPos = 1
        Me.Usc_GraphCell1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell1, "Usc_GraphCell1")
        Me.Usc_GraphCell1.FullScaleMode = False
        Me.Usc_GraphCell1.GraphCellHeight = 117
        Me.Usc_GraphCell1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell1.GraphType = Nothing
        Me.Usc_GraphCell1.Minimize = False
        Me.Usc_GraphCell1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell1.Name = "Usc_GraphCell1"
        Me.Usc_GraphCell1.SubCategoryCode = Nothing
        Me.Usc_GraphCell1.SubCategoryName = Nothing
        Me.Usc_GraphCell1.Unit = ""
        Me.Usc_GraphCell1.VisibleButtons = True
        Me.Usc_GraphCell1.ZeroBase = True
        '
        'Usc_GraphCell2
        '
        Me.Usc_GraphCell2.AllowDrop = True
        Me.Usc_GraphCell2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell2.CategoryCode = Nothing
        Me.Usc_GraphCell2.CursorPos = 1
        Me.Usc_GraphCell2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell2, "Usc_GraphCell2")
        Me.Usc_GraphCell2.FullScaleMode = False
        Me.Usc_GraphCell2.GraphCellHeight = 117
        Me.Usc_GraphCell2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell2.GraphType = Nothing
        Me.Usc_GraphCell2.Minimize = False
        Me.Usc_GraphCell2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell2.Name = "Usc_GraphCell2"
        Me.Usc_GraphCell2.SubCategoryCode = Nothing
        Me.Usc_GraphCell2.SubCategoryName = Nothing
        Me.Usc_GraphCell2.Unit = ""
        Me.Usc_GraphCell2.VisibleButtons = True
        Me.Usc_GraphCell2.ZeroBase = True
        '
        'Usc_GraphCell3
        '
        Me.Usc_GraphCell3.AllowDrop = True
        Me.Usc_GraphCell3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell3.CategoryCode = Nothing
        Me.Usc_GraphCell3.CursorPos = 1
        Me.Usc_GraphCell3.DisplayGraphDataNum = 0
        Me.Usc_GraphCell3.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell3, "Usc_GraphCell3")
        Me.Usc_GraphCell3.FullScaleMode = False
        Me.Usc_GraphCell3.GraphCellHeight = 117
        Me.Usc_GraphCell3.GraphCodeForMark = "V1"
        Me.Usc_GraphCell3.GraphType = Nothing
        Me.Usc_GraphCell3.Minimize = False
        Me.Usc_GraphCell3.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell3.Name = "Usc_GraphCell3"
        Me.Usc_GraphCell3.SubCategoryCode = Nothing
        Me.Usc_GraphCell3.SubCategoryName = Nothing
        Me.Usc_GraphCell3.Unit = ""
        Me.Usc_GraphCell3.VisibleButtons = True
        Me.Usc_GraphCell3.ZeroBase = True
        '
        'Usc_GraphCell4
        '
        Me.Usc_GraphCell4.AllowDrop = True
        Me.Usc_GraphCell4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell4.CategoryCode = Nothing
        Me.Usc_GraphCell4.CursorPos = 1
        Me.Usc_GraphCell4.DisplayGraphDataNum = 0
        Me.Usc_GraphCell4.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell4, "Usc_GraphCell4")
        Me.Usc_GraphCell4.FullScaleMode = False
        Me.Usc_GraphCell4.GraphCellHeight = 117
        Me.Usc_GraphCell4.GraphCodeForMark = "V1"
        Me.Usc_GraphCell4.GraphType = Nothing
        Me.Usc_GraphCell4.Minimize = False
        Me.Usc_GraphCell4.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell4.Name = "Usc_GraphCell4"
        Me.Usc_GraphCell4.SubCategoryCode = Nothing
        Me.Usc_GraphCell4.SubCategoryName = Nothing
        Me.Usc_GraphCell4.Unit = ""
        Me.Usc_GraphCell4.VisibleButtons = True
        Me.Usc_GraphCell4.ZeroBase = True
        '
        'Usc_GraphCell5
        '
        Me.Usc_GraphCell5.AllowDrop = True
        Me.Usc_GraphCell5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell5.CategoryCode = Nothing
        Me.Usc_GraphCell5.CursorPos = 1
        Me.Usc_GraphCell5.DisplayGraphDataNum = 0
        Me.Usc_GraphCell5.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell5, "Usc_GraphCell5")
        Me.Usc_GraphCell5.FullScaleMode = False
        Me.Usc_GraphCell5.GraphCellHeight = 117
        Me.Usc_GraphCell5.GraphCodeForMark = "V1"
        Me.Usc_GraphCell5.GraphType = Nothing
        Me.Usc_GraphCell5.Minimize = False
        Me.Usc_GraphCell5.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell5.Name = "Usc_GraphCell5"
        Me.Usc_GraphCell5.SubCategoryCode = Nothing
        Me.Usc_GraphCell5.SubCategoryName = Nothing
        Me.Usc_GraphCell5.Unit = ""
        Me.Usc_GraphCell5.VisibleButtons = True
        Me.Usc_GraphCell5.ZeroBase = True
        '
        'Usc_GraphCell6
        '
        Me.Usc_GraphCell6.AllowDrop = True
        Me.Usc_GraphCell6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell6.CategoryCode = Nothing
        Me.Usc_GraphCell6.CursorPos = 1
        Me.Usc_GraphCell6.DisplayGraphDataNum = 0
        Me.Usc_GraphCell6.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell6, "Usc_GraphCell6")
        Me.Usc_GraphCell6.FullScaleMode = False
        Me.Usc_GraphCell6.GraphCellHeight = 117
        Me.Usc_GraphCell6.GraphCodeForMark = "V1"
        Me.Usc_GraphCell6.GraphType = Nothing
        Me.Usc_GraphCell6.Minimize = False
        Me.Usc_GraphCell6.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell6.Name = "Usc_GraphCell6"
        Me.Usc_GraphCell6.SubCategoryCode = Nothing
        Me.Usc_GraphCell6.SubCategoryName = Nothing
        Me.Usc_GraphCell6.Unit = ""
        Me.Usc_GraphCell6.VisibleButtons = True
        Me.Usc_GraphCell6.ZeroBase = True
        '
        'Usc_GraphCell7
        '
        Me.Usc_GraphCell7.AllowDrop = True
        Me.Usc_GraphCell7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell7.CategoryCode = Nothing
        Me.Usc_GraphCell7.CursorPos = 1
        Me.Usc_GraphCell7.DisplayGraphDataNum = 0
        Me.Usc_GraphCell7.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell7, "Usc_GraphCell7")
        Me.Usc_GraphCell7.FullScaleMode = False
        Me.Usc_GraphCell7.GraphCellHeight = 117
        Me.Usc_GraphCell7.GraphCodeForMark = "V1"
        Me.Usc_GraphCell7.GraphType = Nothing
        Me.Usc_GraphCell7.Minimize = False
        Me.Usc_GraphCell7.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell7.Name = "Usc_GraphCell7"
        Me.Usc_GraphCell7.SubCategoryCode = Nothing
        Me.Usc_GraphCell7.SubCategoryName = Nothing
        Me.Usc_GraphCell7.Unit = ""
        Me.Usc_GraphCell7.VisibleButtons = True
        Me.Usc_GraphCell7.ZeroBase = True
        '
        'Usc_GraphCell8
        '
        Me.Usc_GraphCell8.AllowDrop = True
        Me.Usc_GraphCell8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell8.CategoryCode = Nothing
        Me.Usc_GraphCell8.CursorPos = 1
        Me.Usc_GraphCell8.DisplayGraphDataNum = 0
        Me.Usc_GraphCell8.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell8, "Usc_GraphCell8")
        Me.Usc_GraphCell8.FullScaleMode = False
        Me.Usc_GraphCell8.GraphCellHeight = 117
        Me.Usc_GraphCell8.GraphCodeForMark = "V1"
        Me.Usc_GraphCell8.GraphType = Nothing
        Me.Usc_GraphCell8.Minimize = False
        Me.Usc_GraphCell8.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell8.Name = "Usc_GraphCell8"
        Me.Usc_GraphCell8.SubCategoryCode = Nothing
        Me.Usc_GraphCell8.SubCategoryName = Nothing
        Me.Usc_GraphCell8.Unit = ""
        Me.Usc_GraphCell8.VisibleButtons = True
        Me.Usc_GraphCell8.ZeroBase = True
        '
        'Usc_GraphCell9
        '
        Me.Usc_GraphCell9.AllowDrop = True
        Me.Usc_GraphCell9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell9.CategoryCode = Nothing
        Me.Usc_GraphCell9.CursorPos = 1
        Me.Usc_GraphCell9.DisplayGraphDataNum = 0
        Me.Usc_GraphCell9.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell9, "Usc_GraphCell9")
        Me.Usc_GraphCell9.FullScaleMode = False
        Me.Usc_GraphCell9.GraphCellHeight = 117
        Me.Usc_GraphCell9.GraphCodeForMark = "V1"
        Me.Usc_GraphCell9.GraphType = Nothing
        Me.Usc_GraphCell9.Minimize = False
        Me.Usc_GraphCell9.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell9.Name = "Usc_GraphCell9"
        Me.Usc_GraphCell9.SubCategoryCode = Nothing
        Me.Usc_GraphCell9.SubCategoryName = Nothing
        Me.Usc_GraphCell9.Unit = ""
        Me.Usc_GraphCell9.VisibleButtons = True
        Me.Usc_GraphCell9.ZeroBase = True
        '
        'Usc_GraphCell10
        '
        Me.Usc_GraphCell10.AllowDrop = True
        Me.Usc_GraphCell10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell10.CategoryCode = Nothing
        Me.Usc_GraphCell10.CursorPos = 1
        Me.Usc_GraphCell10.DisplayGraphDataNum = 0
        Me.Usc_GraphCell10.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell10, "Usc_GraphCell10")
        Me.Usc_GraphCell10.FullScaleMode = False
        Me.Usc_GraphCell10.GraphCellHeight = 117
        Me.Usc_GraphCell10.GraphCodeForMark = "V1"
        Me.Usc_GraphCell10.GraphType = Nothing
        Me.Usc_GraphCell10.Minimize = False
        Me.Usc_GraphCell10.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell10.Name = "Usc_GraphCell10"
        Me.Usc_GraphCell10.SubCategoryCode = Nothing
        Me.Usc_GraphCell10.SubCategoryName = Nothing
        Me.Usc_GraphCell10.Unit = ""
        Me.Usc_GraphCell10.VisibleButtons = True
        Me.Usc_GraphCell10.ZeroBase = True
        '
        'Usc_GraphCell11
        '
        Me.Usc_GraphCell11.AllowDrop = True
        Me.Usc_GraphCell11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell11.CategoryCode = Nothing
        Me.Usc_GraphCell11.CursorPos = 1
        Me.Usc_GraphCell11.DisplayGraphDataNum = 0
        Me.Usc_GraphCell11.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell11, "Usc_GraphCell11")
        Me.Usc_GraphCell11.FullScaleMode = False
        Me.Usc_GraphCell11.GraphCellHeight = 117
        Me.Usc_GraphCell11.GraphCodeForMark = "V1"
        Me.Usc_GraphCell11.GraphType = Nothing
        Me.Usc_GraphCell11.Minimize = False
        Me.Usc_GraphCell11.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell11.Name = "Usc_GraphCell11"
        Me.Usc_GraphCell11.SubCategoryCode = Nothing
        Me.Usc_GraphCell11.SubCategoryName = Nothing
        Me.Usc_GraphCell11.Unit = ""
        Me.Usc_GraphCell11.VisibleButtons = True
        Me.Usc_GraphCell11.ZeroBase = True
        '
        'Usc_GraphCell12
        '
        Me.Usc_GraphCell12.AllowDrop = True
        Me.Usc_GraphCell12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell12.CategoryCode = Nothing
        Me.Usc_GraphCell12.CursorPos = 1
        Me.Usc_GraphCell12.DisplayGraphDataNum = 0
        Me.Usc_GraphCell12.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell12, "Usc_GraphCell12")
        Me.Usc_GraphCell12.FullScaleMode = False
        Me.Usc_GraphCell12.GraphCellHeight = 117
        Me.Usc_GraphCell12.GraphCodeForMark = "V1"
        Me.Usc_GraphCell12.GraphType = Nothing
        Me.Usc_GraphCell12.Minimize = False
        Me.Usc_GraphCell12.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell12.Name = "Usc_GraphCell12"
        Me.Usc_GraphCell12.SubCategoryCode = Nothing
        Me.Usc_GraphCell12.SubCategoryName = Nothing
        Me.Usc_GraphCell12.Unit = ""
        Me.Usc_GraphCell12.VisibleButtons = True
        Me.Usc_GraphCell12.ZeroBase = True
        '
        'Usc_GraphCell13
        '
        Me.Usc_GraphCell13.AllowDrop = True
        Me.Usc_GraphCell13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell13.CategoryCode = Nothing
        Me.Usc_GraphCell13.CursorPos = 1
        Me.Usc_GraphCell13.DisplayGraphDataNum = 0
        Me.Usc_GraphCell13.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell13, "Usc_GraphCell13")
        Me.Usc_GraphCell13.FullScaleMode = False
        Me.Usc_GraphCell13.GraphCellHeight = 117
        Me.Usc_GraphCell13.GraphCodeForMark = "V1"
        Me.Usc_GraphCell13.GraphType = Nothing
        Me.Usc_GraphCell13.Minimize = False
        Me.Usc_GraphCell13.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell13.Name = "Usc_GraphCell13"
        Me.Usc_GraphCell13.SubCategoryCode = Nothing
        Me.Usc_GraphCell13.SubCategoryName = Nothing
        Me.Usc_GraphCell13.Unit = ""
        Me.Usc_GraphCell13.VisibleButtons = True
        Me.Usc_GraphCell13.ZeroBase = True
        '
        'Usc_GraphCell14
        '
        Me.Usc_GraphCell14.AllowDrop = True
        Me.Usc_GraphCell14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell14.CategoryCode = Nothing
        Me.Usc_GraphCell14.CursorPos = 1
        Me.Usc_GraphCell14.DisplayGraphDataNum = 0
        Me.Usc_GraphCell14.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell14, "Usc_GraphCell14")
        Me.Usc_GraphCell14.FullScaleMode = False
        Me.Usc_GraphCell14.GraphCellHeight = 117
        Me.Usc_GraphCell14.GraphCodeForMark = "V1"
        Me.Usc_GraphCell14.GraphType = Nothing
        Me.Usc_GraphCell14.Minimize = False
        Me.Usc_GraphCell14.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell14.Name = "Usc_GraphCell14"
        Me.Usc_GraphCell14.SubCategoryCode = Nothing
        Me.Usc_GraphCell14.SubCategoryName = Nothing
        Me.Usc_GraphCell14.Unit = ""
        Me.Usc_GraphCell14.VisibleButtons = True
        Me.Usc_GraphCell14.ZeroBase = True
        '
        'Usc_GraphCell15
        '
        Me.Usc_GraphCell15.AllowDrop = True
        Me.Usc_GraphCell15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell15.CategoryCode = Nothing
        Me.Usc_GraphCell15.CursorPos = 1
        Me.Usc_GraphCell15.DisplayGraphDataNum = 0
        Me.Usc_GraphCell15.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell15, "Usc_GraphCell15")
        Me.Usc_GraphCell15.FullScaleMode = False
        Me.Usc_GraphCell15.GraphCellHeight = 117
        Me.Usc_GraphCell15.GraphCodeForMark = "V1"
        Me.Usc_GraphCell15.GraphType = Nothing
        Me.Usc_GraphCell15.Minimize = False
        Me.Usc_GraphCell15.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell15.Name = "Usc_GraphCell15"
        Me.Usc_GraphCell15.SubCategoryCode = Nothing
        Me.Usc_GraphCell15.SubCategoryName = Nothing
        Me.Usc_GraphCell15.Unit = ""
        Me.Usc_GraphCell15.VisibleButtons = True
        Me.Usc_GraphCell15.ZeroBase = True
        '
        'Usc_GraphCell16
        '
        Me.Usc_GraphCell16.AllowDrop = True
        Me.Usc_GraphCell16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell16.CategoryCode = Nothing
        Me.Usc_GraphCell16.CursorPos = 1
        Me.Usc_GraphCell16.DisplayGraphDataNum = 0
        Me.Usc_GraphCell16.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell16, "Usc_GraphCell16")
        Me.Usc_GraphCell16.FullScaleMode = False
        Me.Usc_GraphCell16.GraphCellHeight = 117
        Me.Usc_GraphCell16.GraphCodeForMark = "V1"
        Me.Usc_GraphCell16.GraphType = Nothing
        Me.Usc_GraphCell16.Minimize = False
        Me.Usc_GraphCell16.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell16.Name = "Usc_GraphCell16"
        Me.Usc_GraphCell16.SubCategoryCode = Nothing
        Me.Usc_GraphCell16.SubCategoryName = Nothing
        Me.Usc_GraphCell16.Unit = ""
        Me.Usc_GraphCell16.VisibleButtons = True
        Me.Usc_GraphCell16.ZeroBase = True
        '
        'Usc_GraphCell17
        '
        Me.Usc_GraphCell17.AllowDrop = True
        Me.Usc_GraphCell17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell17.CategoryCode = Nothing
        Me.Usc_GraphCell17.CursorPos = 1
        Me.Usc_GraphCell17.DisplayGraphDataNum = 0
        Me.Usc_GraphCell17.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell17, "Usc_GraphCell17")
        Me.Usc_GraphCell17.FullScaleMode = False
        Me.Usc_GraphCell17.GraphCellHeight = 117
        Me.Usc_GraphCell17.GraphCodeForMark = "V1"
        Me.Usc_GraphCell17.GraphType = Nothing
        Me.Usc_GraphCell17.Minimize = False
        Me.Usc_GraphCell17.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell17.Name = "Usc_GraphCell17"
        Me.Usc_GraphCell17.SubCategoryCode = Nothing
        Me.Usc_GraphCell17.SubCategoryName = Nothing
        Me.Usc_GraphCell17.Unit = ""
        Me.Usc_GraphCell17.VisibleButtons = True
        Me.Usc_GraphCell17.ZeroBase = True
        '
        'Usc_GraphCell18
        '
        Me.Usc_GraphCell18.AllowDrop = True
        Me.Usc_GraphCell18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell18.CategoryCode = Nothing
        Me.Usc_GraphCell18.CursorPos = 1
        Me.Usc_GraphCell18.DisplayGraphDataNum = 0
        Me.Usc_GraphCell18.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell18, "Usc_GraphCell18")
        Me.Usc_GraphCell18.FullScaleMode = False
        Me.Usc_GraphCell18.GraphCellHeight = 117
        Me.Usc_GraphCell18.GraphCodeForMark = "V1"
        Me.Usc_GraphCell18.GraphType = Nothing
        Me.Usc_GraphCell18.Minimize = False
        Me.Usc_GraphCell18.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell18.Name = "Usc_GraphCell18"
        Me.Usc_GraphCell18.SubCategoryCode = Nothing
        Me.Usc_GraphCell18.SubCategoryName = Nothing
        Me.Usc_GraphCell18.Unit = ""
        Me.Usc_GraphCell18.VisibleButtons = True
        Me.Usc_GraphCell18.ZeroBase = True
        '
        'Usc_GraphCell19
        '
        Me.Usc_GraphCell19.AllowDrop = True
        Me.Usc_GraphCell19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell19.CategoryCode = Nothing
        Me.Usc_GraphCell19.CursorPos = 1
        Me.Usc_GraphCell19.DisplayGraphDataNum = 0
        Me.Usc_GraphCell19.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell19, "Usc_GraphCell19")
        Me.Usc_GraphCell19.FullScaleMode = False
        Me.Usc_GraphCell19.GraphCellHeight = 117
        Me.Usc_GraphCell19.GraphCodeForMark = "V1"
        Me.Usc_GraphCell19.GraphType = Nothing
        Me.Usc_GraphCell19.Minimize = False
        Me.Usc_GraphCell19.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell19.Name = "Usc_GraphCell19"
        Me.Usc_GraphCell19.SubCategoryCode = Nothing
        Me.Usc_GraphCell19.SubCategoryName = Nothing
        Me.Usc_GraphCell19.Unit = ""
        Me.Usc_GraphCell19.VisibleButtons = True
        Me.Usc_GraphCell19.ZeroBase = True
        '
        'Usc_GraphCell20
        '
        Me.Usc_GraphCell20.AllowDrop = True
        Me.Usc_GraphCell20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell20.CategoryCode = Nothing
        Me.Usc_GraphCell20.CursorPos = 1
        Me.Usc_GraphCell20.DisplayGraphDataNum = 0
        Me.Usc_GraphCell20.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell20, "Usc_GraphCell20")
        Me.Usc_GraphCell20.FullScaleMode = False
        Me.Usc_GraphCell20.GraphCellHeight = 117
        Me.Usc_GraphCell20.GraphCodeForMark = "V1"
        Me.Usc_GraphCell20.GraphType = Nothing
        Me.Usc_GraphCell20.Minimize = False
        Me.Usc_GraphCell20.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell20.Name = "Usc_GraphCell20"
        Me.Usc_GraphCell20.SubCategoryCode = Nothing
        Me.Usc_GraphCell20.SubCategoryName = Nothing
        Me.Usc_GraphCell20.Unit = ""
        Me.Usc_GraphCell20.VisibleButtons = True
        Me.Usc_GraphCell20.ZeroBase = True
        '
        'Usc_GraphCell21
        '
        Me.Usc_GraphCell21.AllowDrop = True
        Me.Usc_GraphCell21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell21.CategoryCode = Nothing
        Me.Usc_GraphCell21.CursorPos = 1
        Me.Usc_GraphCell21.DisplayGraphDataNum = 0
        Me.Usc_GraphCell21.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell21, "Usc_GraphCell21")
        Me.Usc_GraphCell21.FullScaleMode = False
        Me.Usc_GraphCell21.GraphCellHeight = 117
        Me.Usc_GraphCell21.GraphCodeForMark = "V1"
        Me.Usc_GraphCell21.GraphType = Nothing
        Me.Usc_GraphCell21.Minimize = False
        Me.Usc_GraphCell21.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell21.Name = "Usc_GraphCell21"
        Me.Usc_GraphCell21.SubCategoryCode = Nothing
        Me.Usc_GraphCell21.SubCategoryName = Nothing
        Me.Usc_GraphCell21.Unit = ""
        Me.Usc_GraphCell21.VisibleButtons = True
        Me.Usc_GraphCell21.ZeroBase = True
        '
        'Usc_GraphCell22
        '
        Me.Usc_GraphCell22.AllowDrop = True
        Me.Usc_GraphCell22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell22.CategoryCode = Nothing
        Me.Usc_GraphCell22.CursorPos = 1
        Me.Usc_GraphCell22.DisplayGraphDataNum = 0
        Me.Usc_GraphCell22.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell22, "Usc_GraphCell22")
        Me.Usc_GraphCell22.FullScaleMode = False
        Me.Usc_GraphCell22.GraphCellHeight = 117
        Me.Usc_GraphCell22.GraphCodeForMark = "V1"
        Me.Usc_GraphCell22.GraphType = Nothing
        Me.Usc_GraphCell22.Minimize = False
        Me.Usc_GraphCell22.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell22.Name = "Usc_GraphCell22"
        Me.Usc_GraphCell22.SubCategoryCode = Nothing
        Me.Usc_GraphCell22.SubCategoryName = Nothing
        Me.Usc_GraphCell22.Unit = ""
        Me.Usc_GraphCell22.VisibleButtons = True
        Me.Usc_GraphCell22.ZeroBase = True
        '
        'Usc_GraphCell23
        '
        Me.Usc_GraphCell23.AllowDrop = True
        Me.Usc_GraphCell23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell23.CategoryCode = Nothing
        Me.Usc_GraphCell23.CursorPos = 1
        Me.Usc_GraphCell23.DisplayGraphDataNum = 0
        Me.Usc_GraphCell23.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell23, "Usc_GraphCell23")
        Me.Usc_GraphCell23.FullScaleMode = False
        Me.Usc_GraphCell23.GraphCellHeight = 117
        Me.Usc_GraphCell23.GraphCodeForMark = "V1"
        Me.Usc_GraphCell23.GraphType = Nothing
        Me.Usc_GraphCell23.Minimize = False
        Me.Usc_GraphCell23.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell23.Name = "Usc_GraphCell23"
        Me.Usc_GraphCell23.SubCategoryCode = Nothing
        Me.Usc_GraphCell23.SubCategoryName = Nothing
        Me.Usc_GraphCell23.Unit = ""
        Me.Usc_GraphCell23.VisibleButtons = True
        Me.Usc_GraphCell23.ZeroBase = True
        '
        'Usc_GraphCell24
        '
        Me.Usc_GraphCell24.AllowDrop = True
        Me.Usc_GraphCell24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell24.CategoryCode = Nothing
        Me.Usc_GraphCell24.CursorPos = 1
        Me.Usc_GraphCell24.DisplayGraphDataNum = 0
        Me.Usc_GraphCell24.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell24, "Usc_GraphCell24")
        Me.Usc_GraphCell24.FullScaleMode = False
        Me.Usc_GraphCell24.GraphCellHeight = 117
        Me.Usc_GraphCell24.GraphCodeForMark = "V1"
        Me.Usc_GraphCell24.GraphType = Nothing
        Me.Usc_GraphCell24.Minimize = False
        Me.Usc_GraphCell24.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell24.Name = "Usc_GraphCell24"
        Me.Usc_GraphCell24.SubCategoryCode = Nothing
        Me.Usc_GraphCell24.SubCategoryName = Nothing
        Me.Usc_GraphCell24.Unit = ""
        Me.Usc_GraphCell24.VisibleButtons = True
        Me.Usc_GraphCell24.ZeroBase = True
        '
        'Usc_GraphCell25
        '
        Me.Usc_GraphCell25.AllowDrop = True
        Me.Usc_GraphCell25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell25.CategoryCode = Nothing
        Me.Usc_GraphCell25.CursorPos = 1
        Me.Usc_GraphCell25.DisplayGraphDataNum = 0
        Me.Usc_GraphCell25.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell25, "Usc_GraphCell25")
        Me.Usc_GraphCell25.FullScaleMode = False
        Me.Usc_GraphCell25.GraphCellHeight = 117
        Me.Usc_GraphCell25.GraphCodeForMark = "V1"
        Me.Usc_GraphCell25.GraphType = Nothing
        Me.Usc_GraphCell25.Minimize = False
        Me.Usc_GraphCell25.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell25.Name = "Usc_GraphCell25"
        Me.Usc_GraphCell25.SubCategoryCode = Nothing
        Me.Usc_GraphCell25.SubCategoryName = Nothing
        Me.Usc_GraphCell25.Unit = ""
        Me.Usc_GraphCell25.VisibleButtons = True
        Me.Usc_GraphCell25.ZeroBase = True
        '
        'Usc_GraphCell26
        '
        Me.Usc_GraphCell26.AllowDrop = True
        Me.Usc_GraphCell26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell26.CategoryCode = Nothing
        Me.Usc_GraphCell26.CursorPos = 1
        Me.Usc_GraphCell26.DisplayGraphDataNum = 0
        Me.Usc_GraphCell26.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell26, "Usc_GraphCell26")
        Me.Usc_GraphCell26.FullScaleMode = False
        Me.Usc_GraphCell26.GraphCellHeight = 117
        Me.Usc_GraphCell26.GraphCodeForMark = "V1"
        Me.Usc_GraphCell26.GraphType = Nothing
        Me.Usc_GraphCell26.Minimize = False
        Me.Usc_GraphCell26.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell26.Name = "Usc_GraphCell26"
        Me.Usc_GraphCell26.SubCategoryCode = Nothing
        Me.Usc_GraphCell26.SubCategoryName = Nothing
        Me.Usc_GraphCell26.Unit = ""
        Me.Usc_GraphCell26.VisibleButtons = True
        Me.Usc_GraphCell26.ZeroBase = True
        '
        'Usc_GraphCell27
        '
        Me.Usc_GraphCell27.AllowDrop = True
        Me.Usc_GraphCell27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell27.CategoryCode = Nothing
        Me.Usc_GraphCell27.CursorPos = 1
        Me.Usc_GraphCell27.DisplayGraphDataNum = 0
        Me.Usc_GraphCell27.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell27, "Usc_GraphCell27")
        Me.Usc_GraphCell27.FullScaleMode = False
        Me.Usc_GraphCell27.GraphCellHeight = 117
        Me.Usc_GraphCell27.GraphCodeForMark = "V1"
        Me.Usc_GraphCell27.GraphType = Nothing
        Me.Usc_GraphCell27.Minimize = False
        Me.Usc_GraphCell27.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell27.Name = "Usc_GraphCell27"
        Me.Usc_GraphCell27.SubCategoryCode = Nothing
        Me.Usc_GraphCell27.SubCategoryName = Nothing
        Me.Usc_GraphCell27.Unit = ""
        Me.Usc_GraphCell27.VisibleButtons = True
        Me.Usc_GraphCell27.ZeroBase = True
        '
        'Usc_GraphCell28
        '
        Me.Usc_GraphCell28.AllowDrop = True
        Me.Usc_GraphCell28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell28.CategoryCode = Nothing
        Me.Usc_GraphCell28.CursorPos = 1
        Me.Usc_GraphCell28.DisplayGraphDataNum = 0
        Me.Usc_GraphCell28.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell28, "Usc_GraphCell28")
        Me.Usc_GraphCell28.FullScaleMode = False
        Me.Usc_GraphCell28.GraphCellHeight = 117
        Me.Usc_GraphCell28.GraphCodeForMark = "V1"
        Me.Usc_GraphCell28.GraphType = Nothing
        Me.Usc_GraphCell28.Minimize = False
        Me.Usc_GraphCell28.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell28.Name = "Usc_GraphCell28"
        Me.Usc_GraphCell28.SubCategoryCode = Nothing
        Me.Usc_GraphCell28.SubCategoryName = Nothing
        Me.Usc_GraphCell28.Unit = ""
        Me.Usc_GraphCell28.VisibleButtons = True
        Me.Usc_GraphCell28.ZeroBase = True
        '
        'Usc_GraphCell29
        '
        Me.Usc_GraphCell29.AllowDrop = True
        Me.Usc_GraphCell29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell29.CategoryCode = Nothing
        Me.Usc_GraphCell29.CursorPos = 1
        Me.Usc_GraphCell29.DisplayGraphDataNum = 0
        Me.Usc_GraphCell29.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell29, "Usc_GraphCell29")
        Me.Usc_GraphCell29.FullScaleMode = False
        Me.Usc_GraphCell29.GraphCellHeight = 117
        Me.Usc_GraphCell29.GraphCodeForMark = "V1"
        Me.Usc_GraphCell29.GraphType = Nothing
        Me.Usc_GraphCell29.Minimize = False
        Me.Usc_GraphCell29.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell29.Name = "Usc_GraphCell29"
        Me.Usc_GraphCell29.SubCategoryCode = Nothing
        Me.Usc_GraphCell29.SubCategoryName = Nothing
        Me.Usc_GraphCell29.Unit = ""
        Me.Usc_GraphCell29.VisibleButtons = True
        Me.Usc_GraphCell29.ZeroBase = True
        '
        'Usc_GraphCell30
        '
        Me.Usc_GraphCell30.AllowDrop = True
        Me.Usc_GraphCell30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell30.CategoryCode = Nothing
        Me.Usc_GraphCell30.CursorPos = 1
        Me.Usc_GraphCell30.DisplayGraphDataNum = 0
        Me.Usc_GraphCell30.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell30, "Usc_GraphCell30")
        Me.Usc_GraphCell30.FullScaleMode = False
        Me.Usc_GraphCell30.GraphCellHeight = 117
        Me.Usc_GraphCell30.GraphCodeForMark = "V1"
        Me.Usc_GraphCell30.GraphType = Nothing
        Me.Usc_GraphCell30.Minimize = False
        Me.Usc_GraphCell30.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell30.Name = "Usc_GraphCell30"
        Me.Usc_GraphCell30.SubCategoryCode = Nothing
        Me.Usc_GraphCell30.SubCategoryName = Nothing
        Me.Usc_GraphCell30.Unit = ""
        Me.Usc_GraphCell30.VisibleButtons = True
        Me.Usc_GraphCell30.ZeroBase = True
        '
        'Usc_Graph
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Flp_Body)
        Me.Controls.Add(Me.Pnl_Head)
        resources.ApplyResources(Me, "$this")
        Me.Name = "Usc_Graph"
        Me.Pnl_Head.ResumeLayout(False)
        Me.Pnl_Head.PerformLayout()
        CType(Me.Cht_GraphHead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flp_Body.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pnl_Head As System.Windows.Forms.Panel
    Friend WithEvents Flp_Body As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Cht_GraphHead As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Btn_CursorForward As System.Windows.Forms.Button
    Friend WithEvents Btn_CursorBack As System.Windows.Forms.Button
    Friend WithEvents Lbl_FileDateTimeTop As System.Windows.Forms.Label
    Friend WithEvents Usc_GraphCell1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell3 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell4 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell5 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell6 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell7 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell8 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell9 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell10 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell11 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell12 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell13 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell14 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell15 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell16 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell17 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell18 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell19 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell20 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell21 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell22 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell23 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell24 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell25 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell26 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell27 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell28 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell29 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell30 As CyteVik.Usc_GraphCell

End Class
