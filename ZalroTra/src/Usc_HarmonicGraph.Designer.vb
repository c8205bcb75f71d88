<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_HarmonicGraph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_HarmonicGraph))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Pnl_Head = New System.Windows.Forms.Panel()
        Me.Btn_CursorForward = New System.Windows.Forms.Button()
        Me.Lbl_FileDateTimeTop = New System.Windows.Forms.Label()
        Me.Cht_GraphHead = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_CursorBack = New System.Windows.Forms.Button()
        Me.Flp_Body = New System.Windows.Forms.FlowLayoutPanel()
        Me.Usc_GraphCell_V1_V = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_V2_V = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_V3_V = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A1_A = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A2_A = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A3_A = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A4_A = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P1_W = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P2_W = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P3_W = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P_W = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P_W_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P1_W_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P2_W_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P_W_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P1_W_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P2_W_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P_W_3 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_P_W_4 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_V1_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_V2_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_V3_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A1_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A2_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A3_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_A4_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA1_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA2_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA3_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA_deg = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA_deg_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA1_deg_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA2_deg_1 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA_deg_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA1_deg_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA2_deg_2 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA_deg_3 = New CyteVik.Usc_GraphCell()
        Me.Usc_GraphCell_VA_deg_4 = New CyteVik.Usc_GraphCell()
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
        ChartArea2.Name = "ChartArea1"
        Me.Cht_GraphHead.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.Cht_GraphHead.Legends.Add(Legend2)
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
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V1_V)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V2_V)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V3_V)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A1_A)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A2_A)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A3_A)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A4_A)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P1_W)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P2_W)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P3_W)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P_W)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P_W_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P1_W_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P2_W_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P_W_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P1_W_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P2_W_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P_W_3)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_P_W_4)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V1_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V2_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_V3_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A1_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A2_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A3_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_A4_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA1_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA2_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA3_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA_deg)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA_deg_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA1_deg_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA2_deg_1)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA_deg_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA1_deg_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA2_deg_2)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA_deg_3)
        Me.Flp_Body.Controls.Add(Me.Usc_GraphCell_VA_deg_4)
        Me.Flp_Body.Name = "Flp_Body"
        '
        'Usc_GraphCell_V1_V
        '
        Me.Usc_GraphCell_V1_V.AllowDrop = True
        Me.Usc_GraphCell_V1_V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V1_V.CategoryCode = Nothing
        Me.Usc_GraphCell_V1_V.CursorPos = 1
        Me.Usc_GraphCell_V1_V.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V1_V.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V1_V, "Usc_GraphCell_V1_V")
        Me.Usc_GraphCell_V1_V.FullScaleMode = False
        Me.Usc_GraphCell_V1_V.GraphCellHeight = 94
        Me.Usc_GraphCell_V1_V.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V1_V.GraphType = Nothing
        Me.Usc_GraphCell_V1_V.Minimize = False
        Me.Usc_GraphCell_V1_V.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V1_V.Name = "Usc_GraphCell_V1_V"
        Me.Usc_GraphCell_V1_V.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V1_V.SubCategoryName = Nothing
        Me.Usc_GraphCell_V1_V.Unit = ""
        Me.Usc_GraphCell_V1_V.VisibleButtons = True
        Me.Usc_GraphCell_V1_V.ZeroBase = True
        '
        'Usc_GraphCell_V2_V
        '
        Me.Usc_GraphCell_V2_V.AllowDrop = True
        Me.Usc_GraphCell_V2_V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V2_V.CategoryCode = Nothing
        Me.Usc_GraphCell_V2_V.CursorPos = 1
        Me.Usc_GraphCell_V2_V.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V2_V.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V2_V, "Usc_GraphCell_V2_V")
        Me.Usc_GraphCell_V2_V.FullScaleMode = False
        Me.Usc_GraphCell_V2_V.GraphCellHeight = 94
        Me.Usc_GraphCell_V2_V.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V2_V.GraphType = Nothing
        Me.Usc_GraphCell_V2_V.Minimize = False
        Me.Usc_GraphCell_V2_V.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V2_V.Name = "Usc_GraphCell_V2_V"
        Me.Usc_GraphCell_V2_V.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V2_V.SubCategoryName = Nothing
        Me.Usc_GraphCell_V2_V.Unit = ""
        Me.Usc_GraphCell_V2_V.VisibleButtons = True
        Me.Usc_GraphCell_V2_V.ZeroBase = True
        '
        'Usc_GraphCell_V3_V
        '
        Me.Usc_GraphCell_V3_V.AllowDrop = True
        Me.Usc_GraphCell_V3_V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V3_V.CategoryCode = Nothing
        Me.Usc_GraphCell_V3_V.CursorPos = 1
        Me.Usc_GraphCell_V3_V.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V3_V.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V3_V, "Usc_GraphCell_V3_V")
        Me.Usc_GraphCell_V3_V.FullScaleMode = False
        Me.Usc_GraphCell_V3_V.GraphCellHeight = 94
        Me.Usc_GraphCell_V3_V.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V3_V.GraphType = Nothing
        Me.Usc_GraphCell_V3_V.Minimize = False
        Me.Usc_GraphCell_V3_V.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V3_V.Name = "Usc_GraphCell_V3_V"
        Me.Usc_GraphCell_V3_V.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V3_V.SubCategoryName = Nothing
        Me.Usc_GraphCell_V3_V.Unit = ""
        Me.Usc_GraphCell_V3_V.VisibleButtons = True
        Me.Usc_GraphCell_V3_V.ZeroBase = True
        '
        'Usc_GraphCell_A1_A
        '
        Me.Usc_GraphCell_A1_A.AllowDrop = True
        Me.Usc_GraphCell_A1_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A1_A.CategoryCode = Nothing
        Me.Usc_GraphCell_A1_A.CursorPos = 1
        Me.Usc_GraphCell_A1_A.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A1_A.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A1_A, "Usc_GraphCell_A1_A")
        Me.Usc_GraphCell_A1_A.FullScaleMode = False
        Me.Usc_GraphCell_A1_A.GraphCellHeight = 94
        Me.Usc_GraphCell_A1_A.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A1_A.GraphType = Nothing
        Me.Usc_GraphCell_A1_A.Minimize = False
        Me.Usc_GraphCell_A1_A.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A1_A.Name = "Usc_GraphCell_A1_A"
        Me.Usc_GraphCell_A1_A.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A1_A.SubCategoryName = Nothing
        Me.Usc_GraphCell_A1_A.Unit = ""
        Me.Usc_GraphCell_A1_A.VisibleButtons = True
        Me.Usc_GraphCell_A1_A.ZeroBase = True
        '
        'Usc_GraphCell_A2_A
        '
        Me.Usc_GraphCell_A2_A.AllowDrop = True
        Me.Usc_GraphCell_A2_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A2_A.CategoryCode = Nothing
        Me.Usc_GraphCell_A2_A.CursorPos = 1
        Me.Usc_GraphCell_A2_A.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A2_A.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A2_A, "Usc_GraphCell_A2_A")
        Me.Usc_GraphCell_A2_A.FullScaleMode = False
        Me.Usc_GraphCell_A2_A.GraphCellHeight = 94
        Me.Usc_GraphCell_A2_A.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A2_A.GraphType = Nothing
        Me.Usc_GraphCell_A2_A.Minimize = False
        Me.Usc_GraphCell_A2_A.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A2_A.Name = "Usc_GraphCell_A2_A"
        Me.Usc_GraphCell_A2_A.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A2_A.SubCategoryName = Nothing
        Me.Usc_GraphCell_A2_A.Unit = ""
        Me.Usc_GraphCell_A2_A.VisibleButtons = True
        Me.Usc_GraphCell_A2_A.ZeroBase = True
        '
        'Usc_GraphCell_A3_A
        '
        Me.Usc_GraphCell_A3_A.AllowDrop = True
        Me.Usc_GraphCell_A3_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A3_A.CategoryCode = Nothing
        Me.Usc_GraphCell_A3_A.CursorPos = 1
        Me.Usc_GraphCell_A3_A.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A3_A.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A3_A, "Usc_GraphCell_A3_A")
        Me.Usc_GraphCell_A3_A.FullScaleMode = False
        Me.Usc_GraphCell_A3_A.GraphCellHeight = 94
        Me.Usc_GraphCell_A3_A.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A3_A.GraphType = Nothing
        Me.Usc_GraphCell_A3_A.Minimize = False
        Me.Usc_GraphCell_A3_A.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A3_A.Name = "Usc_GraphCell_A3_A"
        Me.Usc_GraphCell_A3_A.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A3_A.SubCategoryName = Nothing
        Me.Usc_GraphCell_A3_A.Unit = ""
        Me.Usc_GraphCell_A3_A.VisibleButtons = True
        Me.Usc_GraphCell_A3_A.ZeroBase = True
        '
        'Usc_GraphCell_A4_A
        '
        Me.Usc_GraphCell_A4_A.AllowDrop = True
        Me.Usc_GraphCell_A4_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A4_A.CategoryCode = Nothing
        Me.Usc_GraphCell_A4_A.CursorPos = 1
        Me.Usc_GraphCell_A4_A.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A4_A.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A4_A, "Usc_GraphCell_A4_A")
        Me.Usc_GraphCell_A4_A.FullScaleMode = False
        Me.Usc_GraphCell_A4_A.GraphCellHeight = 94
        Me.Usc_GraphCell_A4_A.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A4_A.GraphType = Nothing
        Me.Usc_GraphCell_A4_A.Minimize = False
        Me.Usc_GraphCell_A4_A.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A4_A.Name = "Usc_GraphCell_A4_A"
        Me.Usc_GraphCell_A4_A.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A4_A.SubCategoryName = Nothing
        Me.Usc_GraphCell_A4_A.Unit = ""
        Me.Usc_GraphCell_A4_A.VisibleButtons = True
        Me.Usc_GraphCell_A4_A.ZeroBase = True
        '
        'Usc_GraphCell_P1_W
        '
        Me.Usc_GraphCell_P1_W.AllowDrop = True
        Me.Usc_GraphCell_P1_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P1_W.CategoryCode = Nothing
        Me.Usc_GraphCell_P1_W.CursorPos = 1
        Me.Usc_GraphCell_P1_W.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P1_W.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P1_W, "Usc_GraphCell_P1_W")
        Me.Usc_GraphCell_P1_W.FullScaleMode = False
        Me.Usc_GraphCell_P1_W.GraphCellHeight = 94
        Me.Usc_GraphCell_P1_W.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P1_W.GraphType = Nothing
        Me.Usc_GraphCell_P1_W.Minimize = False
        Me.Usc_GraphCell_P1_W.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P1_W.Name = "Usc_GraphCell_P1_W"
        Me.Usc_GraphCell_P1_W.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P1_W.SubCategoryName = Nothing
        Me.Usc_GraphCell_P1_W.Unit = ""
        Me.Usc_GraphCell_P1_W.VisibleButtons = True
        Me.Usc_GraphCell_P1_W.ZeroBase = True
        '
        'Usc_GraphCell_P2_W
        '
        Me.Usc_GraphCell_P2_W.AllowDrop = True
        Me.Usc_GraphCell_P2_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P2_W.CategoryCode = Nothing
        Me.Usc_GraphCell_P2_W.CursorPos = 1
        Me.Usc_GraphCell_P2_W.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P2_W.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P2_W, "Usc_GraphCell_P2_W")
        Me.Usc_GraphCell_P2_W.FullScaleMode = False
        Me.Usc_GraphCell_P2_W.GraphCellHeight = 94
        Me.Usc_GraphCell_P2_W.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P2_W.GraphType = Nothing
        Me.Usc_GraphCell_P2_W.Minimize = False
        Me.Usc_GraphCell_P2_W.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P2_W.Name = "Usc_GraphCell_P2_W"
        Me.Usc_GraphCell_P2_W.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P2_W.SubCategoryName = Nothing
        Me.Usc_GraphCell_P2_W.Unit = ""
        Me.Usc_GraphCell_P2_W.VisibleButtons = True
        Me.Usc_GraphCell_P2_W.ZeroBase = True
        '
        'Usc_GraphCell_P3_W
        '
        Me.Usc_GraphCell_P3_W.AllowDrop = True
        Me.Usc_GraphCell_P3_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P3_W.CategoryCode = Nothing
        Me.Usc_GraphCell_P3_W.CursorPos = 1
        Me.Usc_GraphCell_P3_W.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P3_W.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P3_W, "Usc_GraphCell_P3_W")
        Me.Usc_GraphCell_P3_W.FullScaleMode = False
        Me.Usc_GraphCell_P3_W.GraphCellHeight = 94
        Me.Usc_GraphCell_P3_W.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P3_W.GraphType = Nothing
        Me.Usc_GraphCell_P3_W.Minimize = False
        Me.Usc_GraphCell_P3_W.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P3_W.Name = "Usc_GraphCell_P3_W"
        Me.Usc_GraphCell_P3_W.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P3_W.SubCategoryName = Nothing
        Me.Usc_GraphCell_P3_W.Unit = ""
        Me.Usc_GraphCell_P3_W.VisibleButtons = True
        Me.Usc_GraphCell_P3_W.ZeroBase = True
        '
        'Usc_GraphCell_P_W
        '
        Me.Usc_GraphCell_P_W.AllowDrop = True
        Me.Usc_GraphCell_P_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P_W.CategoryCode = Nothing
        Me.Usc_GraphCell_P_W.CursorPos = 1
        Me.Usc_GraphCell_P_W.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P_W.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P_W, "Usc_GraphCell_P_W")
        Me.Usc_GraphCell_P_W.FullScaleMode = False
        Me.Usc_GraphCell_P_W.GraphCellHeight = 94
        Me.Usc_GraphCell_P_W.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P_W.GraphType = Nothing
        Me.Usc_GraphCell_P_W.Minimize = False
        Me.Usc_GraphCell_P_W.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P_W.Name = "Usc_GraphCell_P_W"
        Me.Usc_GraphCell_P_W.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P_W.SubCategoryName = Nothing
        Me.Usc_GraphCell_P_W.Unit = ""
        Me.Usc_GraphCell_P_W.VisibleButtons = True
        Me.Usc_GraphCell_P_W.ZeroBase = True
        '
        'Usc_GraphCell_P_W_1
        '
        Me.Usc_GraphCell_P_W_1.AllowDrop = True
        Me.Usc_GraphCell_P_W_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P_W_1.CategoryCode = Nothing
        Me.Usc_GraphCell_P_W_1.CursorPos = 1
        Me.Usc_GraphCell_P_W_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P_W_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P_W_1, "Usc_GraphCell_P_W_1")
        Me.Usc_GraphCell_P_W_1.FullScaleMode = False
        Me.Usc_GraphCell_P_W_1.GraphCellHeight = 94
        Me.Usc_GraphCell_P_W_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P_W_1.GraphType = Nothing
        Me.Usc_GraphCell_P_W_1.Minimize = False
        Me.Usc_GraphCell_P_W_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P_W_1.Name = "Usc_GraphCell_P_W_1"
        Me.Usc_GraphCell_P_W_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P_W_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_P_W_1.Unit = ""
        Me.Usc_GraphCell_P_W_1.VisibleButtons = True
        Me.Usc_GraphCell_P_W_1.ZeroBase = True
        '
        'Usc_GraphCell_P1_W_1
        '
        Me.Usc_GraphCell_P1_W_1.AllowDrop = True
        Me.Usc_GraphCell_P1_W_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P1_W_1.CategoryCode = Nothing
        Me.Usc_GraphCell_P1_W_1.CursorPos = 1
        Me.Usc_GraphCell_P1_W_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P1_W_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P1_W_1, "Usc_GraphCell_P1_W_1")
        Me.Usc_GraphCell_P1_W_1.FullScaleMode = False
        Me.Usc_GraphCell_P1_W_1.GraphCellHeight = 94
        Me.Usc_GraphCell_P1_W_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P1_W_1.GraphType = Nothing
        Me.Usc_GraphCell_P1_W_1.Minimize = False
        Me.Usc_GraphCell_P1_W_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P1_W_1.Name = "Usc_GraphCell_P1_W_1"
        Me.Usc_GraphCell_P1_W_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P1_W_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_P1_W_1.Unit = ""
        Me.Usc_GraphCell_P1_W_1.VisibleButtons = True
        Me.Usc_GraphCell_P1_W_1.ZeroBase = True
        '
        'Usc_GraphCell_P2_W_1
        '
        Me.Usc_GraphCell_P2_W_1.AllowDrop = True
        Me.Usc_GraphCell_P2_W_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P2_W_1.CategoryCode = Nothing
        Me.Usc_GraphCell_P2_W_1.CursorPos = 1
        Me.Usc_GraphCell_P2_W_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P2_W_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P2_W_1, "Usc_GraphCell_P2_W_1")
        Me.Usc_GraphCell_P2_W_1.FullScaleMode = False
        Me.Usc_GraphCell_P2_W_1.GraphCellHeight = 94
        Me.Usc_GraphCell_P2_W_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P2_W_1.GraphType = Nothing
        Me.Usc_GraphCell_P2_W_1.Minimize = False
        Me.Usc_GraphCell_P2_W_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P2_W_1.Name = "Usc_GraphCell_P2_W_1"
        Me.Usc_GraphCell_P2_W_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P2_W_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_P2_W_1.Unit = ""
        Me.Usc_GraphCell_P2_W_1.VisibleButtons = True
        Me.Usc_GraphCell_P2_W_1.ZeroBase = True
        '
        'Usc_GraphCell_P_W_2
        '
        Me.Usc_GraphCell_P_W_2.AllowDrop = True
        Me.Usc_GraphCell_P_W_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P_W_2.CategoryCode = Nothing
        Me.Usc_GraphCell_P_W_2.CursorPos = 1
        Me.Usc_GraphCell_P_W_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P_W_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P_W_2, "Usc_GraphCell_P_W_2")
        Me.Usc_GraphCell_P_W_2.FullScaleMode = False
        Me.Usc_GraphCell_P_W_2.GraphCellHeight = 94
        Me.Usc_GraphCell_P_W_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P_W_2.GraphType = Nothing
        Me.Usc_GraphCell_P_W_2.Minimize = False
        Me.Usc_GraphCell_P_W_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P_W_2.Name = "Usc_GraphCell_P_W_2"
        Me.Usc_GraphCell_P_W_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P_W_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_P_W_2.Unit = ""
        Me.Usc_GraphCell_P_W_2.VisibleButtons = True
        Me.Usc_GraphCell_P_W_2.ZeroBase = True
        '
        'Usc_GraphCell_P1_W_2
        '
        Me.Usc_GraphCell_P1_W_2.AllowDrop = True
        Me.Usc_GraphCell_P1_W_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P1_W_2.CategoryCode = Nothing
        Me.Usc_GraphCell_P1_W_2.CursorPos = 1
        Me.Usc_GraphCell_P1_W_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P1_W_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P1_W_2, "Usc_GraphCell_P1_W_2")
        Me.Usc_GraphCell_P1_W_2.FullScaleMode = False
        Me.Usc_GraphCell_P1_W_2.GraphCellHeight = 94
        Me.Usc_GraphCell_P1_W_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P1_W_2.GraphType = Nothing
        Me.Usc_GraphCell_P1_W_2.Minimize = False
        Me.Usc_GraphCell_P1_W_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P1_W_2.Name = "Usc_GraphCell_P1_W_2"
        Me.Usc_GraphCell_P1_W_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P1_W_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_P1_W_2.Unit = ""
        Me.Usc_GraphCell_P1_W_2.VisibleButtons = True
        Me.Usc_GraphCell_P1_W_2.ZeroBase = True
        '
        'Usc_GraphCell_P2_W_2
        '
        Me.Usc_GraphCell_P2_W_2.AllowDrop = True
        Me.Usc_GraphCell_P2_W_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P2_W_2.CategoryCode = Nothing
        Me.Usc_GraphCell_P2_W_2.CursorPos = 1
        Me.Usc_GraphCell_P2_W_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P2_W_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P2_W_2, "Usc_GraphCell_P2_W_2")
        Me.Usc_GraphCell_P2_W_2.FullScaleMode = False
        Me.Usc_GraphCell_P2_W_2.GraphCellHeight = 94
        Me.Usc_GraphCell_P2_W_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P2_W_2.GraphType = Nothing
        Me.Usc_GraphCell_P2_W_2.Minimize = False
        Me.Usc_GraphCell_P2_W_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P2_W_2.Name = "Usc_GraphCell_P2_W_2"
        Me.Usc_GraphCell_P2_W_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P2_W_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_P2_W_2.Unit = ""
        Me.Usc_GraphCell_P2_W_2.VisibleButtons = True
        Me.Usc_GraphCell_P2_W_2.ZeroBase = True
        '
        'Usc_GraphCell_P_W_3
        '
        Me.Usc_GraphCell_P_W_3.AllowDrop = True
        Me.Usc_GraphCell_P_W_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P_W_3.CategoryCode = Nothing
        Me.Usc_GraphCell_P_W_3.CursorPos = 1
        Me.Usc_GraphCell_P_W_3.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P_W_3.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P_W_3, "Usc_GraphCell_P_W_3")
        Me.Usc_GraphCell_P_W_3.FullScaleMode = False
        Me.Usc_GraphCell_P_W_3.GraphCellHeight = 94
        Me.Usc_GraphCell_P_W_3.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P_W_3.GraphType = Nothing
        Me.Usc_GraphCell_P_W_3.Minimize = False
        Me.Usc_GraphCell_P_W_3.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P_W_3.Name = "Usc_GraphCell_P_W_3"
        Me.Usc_GraphCell_P_W_3.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P_W_3.SubCategoryName = Nothing
        Me.Usc_GraphCell_P_W_3.Unit = ""
        Me.Usc_GraphCell_P_W_3.VisibleButtons = True
        Me.Usc_GraphCell_P_W_3.ZeroBase = True
        '
        'Usc_GraphCell_P_W_4
        '
        Me.Usc_GraphCell_P_W_4.AllowDrop = True
        Me.Usc_GraphCell_P_W_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_P_W_4.CategoryCode = Nothing
        Me.Usc_GraphCell_P_W_4.CursorPos = 1
        Me.Usc_GraphCell_P_W_4.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_P_W_4.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_P_W_4, "Usc_GraphCell_P_W_4")
        Me.Usc_GraphCell_P_W_4.FullScaleMode = False
        Me.Usc_GraphCell_P_W_4.GraphCellHeight = 94
        Me.Usc_GraphCell_P_W_4.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_P_W_4.GraphType = Nothing
        Me.Usc_GraphCell_P_W_4.Minimize = False
        Me.Usc_GraphCell_P_W_4.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_P_W_4.Name = "Usc_GraphCell_P_W_4"
        Me.Usc_GraphCell_P_W_4.SubCategoryCode = Nothing
        Me.Usc_GraphCell_P_W_4.SubCategoryName = Nothing
        Me.Usc_GraphCell_P_W_4.Unit = ""
        Me.Usc_GraphCell_P_W_4.VisibleButtons = True
        Me.Usc_GraphCell_P_W_4.ZeroBase = True
        '
        'Usc_GraphCell_V1_deg
        '
        Me.Usc_GraphCell_V1_deg.AllowDrop = True
        Me.Usc_GraphCell_V1_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V1_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_V1_deg.CursorPos = 1
        Me.Usc_GraphCell_V1_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V1_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V1_deg, "Usc_GraphCell_V1_deg")
        Me.Usc_GraphCell_V1_deg.FullScaleMode = False
        Me.Usc_GraphCell_V1_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_V1_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V1_deg.GraphType = Nothing
        Me.Usc_GraphCell_V1_deg.Minimize = False
        Me.Usc_GraphCell_V1_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V1_deg.Name = "Usc_GraphCell_V1_deg"
        Me.Usc_GraphCell_V1_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V1_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_V1_deg.Unit = ""
        Me.Usc_GraphCell_V1_deg.VisibleButtons = True
        Me.Usc_GraphCell_V1_deg.ZeroBase = True
        '
        'Usc_GraphCell_V2_deg
        '
        Me.Usc_GraphCell_V2_deg.AllowDrop = True
        Me.Usc_GraphCell_V2_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V2_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_V2_deg.CursorPos = 1
        Me.Usc_GraphCell_V2_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V2_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V2_deg, "Usc_GraphCell_V2_deg")
        Me.Usc_GraphCell_V2_deg.FullScaleMode = False
        Me.Usc_GraphCell_V2_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_V2_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V2_deg.GraphType = Nothing
        Me.Usc_GraphCell_V2_deg.Minimize = False
        Me.Usc_GraphCell_V2_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V2_deg.Name = "Usc_GraphCell_V2_deg"
        Me.Usc_GraphCell_V2_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V2_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_V2_deg.Unit = ""
        Me.Usc_GraphCell_V2_deg.VisibleButtons = True
        Me.Usc_GraphCell_V2_deg.ZeroBase = True
        '
        'Usc_GraphCell_V3_deg
        '
        Me.Usc_GraphCell_V3_deg.AllowDrop = True
        Me.Usc_GraphCell_V3_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_V3_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_V3_deg.CursorPos = 1
        Me.Usc_GraphCell_V3_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_V3_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_V3_deg, "Usc_GraphCell_V3_deg")
        Me.Usc_GraphCell_V3_deg.FullScaleMode = False
        Me.Usc_GraphCell_V3_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_V3_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_V3_deg.GraphType = Nothing
        Me.Usc_GraphCell_V3_deg.Minimize = False
        Me.Usc_GraphCell_V3_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_V3_deg.Name = "Usc_GraphCell_V3_deg"
        Me.Usc_GraphCell_V3_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_V3_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_V3_deg.Unit = ""
        Me.Usc_GraphCell_V3_deg.VisibleButtons = True
        Me.Usc_GraphCell_V3_deg.ZeroBase = True
        '
        'Usc_GraphCell_A1_deg
        '
        Me.Usc_GraphCell_A1_deg.AllowDrop = True
        Me.Usc_GraphCell_A1_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A1_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_A1_deg.CursorPos = 1
        Me.Usc_GraphCell_A1_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A1_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A1_deg, "Usc_GraphCell_A1_deg")
        Me.Usc_GraphCell_A1_deg.FullScaleMode = False
        Me.Usc_GraphCell_A1_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_A1_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A1_deg.GraphType = Nothing
        Me.Usc_GraphCell_A1_deg.Minimize = False
        Me.Usc_GraphCell_A1_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A1_deg.Name = "Usc_GraphCell_A1_deg"
        Me.Usc_GraphCell_A1_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A1_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_A1_deg.Unit = ""
        Me.Usc_GraphCell_A1_deg.VisibleButtons = True
        Me.Usc_GraphCell_A1_deg.ZeroBase = True
        '
        'Usc_GraphCell_A2_deg
        '
        Me.Usc_GraphCell_A2_deg.AllowDrop = True
        Me.Usc_GraphCell_A2_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A2_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_A2_deg.CursorPos = 1
        Me.Usc_GraphCell_A2_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A2_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A2_deg, "Usc_GraphCell_A2_deg")
        Me.Usc_GraphCell_A2_deg.FullScaleMode = False
        Me.Usc_GraphCell_A2_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_A2_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A2_deg.GraphType = Nothing
        Me.Usc_GraphCell_A2_deg.Minimize = False
        Me.Usc_GraphCell_A2_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A2_deg.Name = "Usc_GraphCell_A2_deg"
        Me.Usc_GraphCell_A2_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A2_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_A2_deg.Unit = ""
        Me.Usc_GraphCell_A2_deg.VisibleButtons = True
        Me.Usc_GraphCell_A2_deg.ZeroBase = True
        '
        'Usc_GraphCell_A3_deg
        '
        Me.Usc_GraphCell_A3_deg.AllowDrop = True
        Me.Usc_GraphCell_A3_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A3_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_A3_deg.CursorPos = 1
        Me.Usc_GraphCell_A3_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A3_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A3_deg, "Usc_GraphCell_A3_deg")
        Me.Usc_GraphCell_A3_deg.FullScaleMode = False
        Me.Usc_GraphCell_A3_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_A3_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A3_deg.GraphType = Nothing
        Me.Usc_GraphCell_A3_deg.Minimize = False
        Me.Usc_GraphCell_A3_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A3_deg.Name = "Usc_GraphCell_A3_deg"
        Me.Usc_GraphCell_A3_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A3_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_A3_deg.Unit = ""
        Me.Usc_GraphCell_A3_deg.VisibleButtons = True
        Me.Usc_GraphCell_A3_deg.ZeroBase = True
        '
        'Usc_GraphCell_A4_deg
        '
        Me.Usc_GraphCell_A4_deg.AllowDrop = True
        Me.Usc_GraphCell_A4_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_A4_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_A4_deg.CursorPos = 1
        Me.Usc_GraphCell_A4_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_A4_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_A4_deg, "Usc_GraphCell_A4_deg")
        Me.Usc_GraphCell_A4_deg.FullScaleMode = False
        Me.Usc_GraphCell_A4_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_A4_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_A4_deg.GraphType = Nothing
        Me.Usc_GraphCell_A4_deg.Minimize = False
        Me.Usc_GraphCell_A4_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_A4_deg.Name = "Usc_GraphCell_A4_deg"
        Me.Usc_GraphCell_A4_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_A4_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_A4_deg.Unit = ""
        Me.Usc_GraphCell_A4_deg.VisibleButtons = True
        Me.Usc_GraphCell_A4_deg.ZeroBase = True
        '
        'Usc_GraphCell_VA1_deg
        '
        Me.Usc_GraphCell_VA1_deg.AllowDrop = True
        Me.Usc_GraphCell_VA1_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA1_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg.CursorPos = 1
        Me.Usc_GraphCell_VA1_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA1_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA1_deg, "Usc_GraphCell_VA1_deg")
        Me.Usc_GraphCell_VA1_deg.FullScaleMode = False
        Me.Usc_GraphCell_VA1_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_VA1_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA1_deg.GraphType = Nothing
        Me.Usc_GraphCell_VA1_deg.Minimize = False
        Me.Usc_GraphCell_VA1_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA1_deg.Name = "Usc_GraphCell_VA1_deg"
        Me.Usc_GraphCell_VA1_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA1_deg.Unit = ""
        Me.Usc_GraphCell_VA1_deg.VisibleButtons = True
        Me.Usc_GraphCell_VA1_deg.ZeroBase = True
        '
        'Usc_GraphCell_VA2_deg
        '
        Me.Usc_GraphCell_VA2_deg.AllowDrop = True
        Me.Usc_GraphCell_VA2_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA2_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg.CursorPos = 1
        Me.Usc_GraphCell_VA2_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA2_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA2_deg, "Usc_GraphCell_VA2_deg")
        Me.Usc_GraphCell_VA2_deg.FullScaleMode = False
        Me.Usc_GraphCell_VA2_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_VA2_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA2_deg.GraphType = Nothing
        Me.Usc_GraphCell_VA2_deg.Minimize = False
        Me.Usc_GraphCell_VA2_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA2_deg.Name = "Usc_GraphCell_VA2_deg"
        Me.Usc_GraphCell_VA2_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA2_deg.Unit = ""
        Me.Usc_GraphCell_VA2_deg.VisibleButtons = True
        Me.Usc_GraphCell_VA2_deg.ZeroBase = True
        '
        'Usc_GraphCell_VA3_deg
        '
        Me.Usc_GraphCell_VA3_deg.AllowDrop = True
        Me.Usc_GraphCell_VA3_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA3_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_VA3_deg.CursorPos = 1
        Me.Usc_GraphCell_VA3_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA3_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA3_deg, "Usc_GraphCell_VA3_deg")
        Me.Usc_GraphCell_VA3_deg.FullScaleMode = False
        Me.Usc_GraphCell_VA3_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_VA3_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA3_deg.GraphType = Nothing
        Me.Usc_GraphCell_VA3_deg.Minimize = False
        Me.Usc_GraphCell_VA3_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA3_deg.Name = "Usc_GraphCell_VA3_deg"
        Me.Usc_GraphCell_VA3_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA3_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA3_deg.Unit = ""
        Me.Usc_GraphCell_VA3_deg.VisibleButtons = True
        Me.Usc_GraphCell_VA3_deg.ZeroBase = True
        '
        'Usc_GraphCell_VA_deg
        '
        Me.Usc_GraphCell_VA_deg.AllowDrop = True
        Me.Usc_GraphCell_VA_deg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA_deg.CategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg.CursorPos = 1
        Me.Usc_GraphCell_VA_deg.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA_deg.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA_deg, "Usc_GraphCell_VA_deg")
        Me.Usc_GraphCell_VA_deg.FullScaleMode = False
        Me.Usc_GraphCell_VA_deg.GraphCellHeight = 94
        Me.Usc_GraphCell_VA_deg.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA_deg.GraphType = Nothing
        Me.Usc_GraphCell_VA_deg.Minimize = False
        Me.Usc_GraphCell_VA_deg.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA_deg.Name = "Usc_GraphCell_VA_deg"
        Me.Usc_GraphCell_VA_deg.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA_deg.Unit = ""
        Me.Usc_GraphCell_VA_deg.VisibleButtons = True
        Me.Usc_GraphCell_VA_deg.ZeroBase = True
        '
        'Usc_GraphCell_VA_deg_1
        '
        Me.Usc_GraphCell_VA_deg_1.AllowDrop = True
        Me.Usc_GraphCell_VA_deg_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA_deg_1.CategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_1.CursorPos = 1
        Me.Usc_GraphCell_VA_deg_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA_deg_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA_deg_1, "Usc_GraphCell_VA_deg_1")
        Me.Usc_GraphCell_VA_deg_1.FullScaleMode = False
        Me.Usc_GraphCell_VA_deg_1.GraphCellHeight = 94
        Me.Usc_GraphCell_VA_deg_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA_deg_1.GraphType = Nothing
        Me.Usc_GraphCell_VA_deg_1.Minimize = False
        Me.Usc_GraphCell_VA_deg_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA_deg_1.Name = "Usc_GraphCell_VA_deg_1"
        Me.Usc_GraphCell_VA_deg_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA_deg_1.Unit = ""
        Me.Usc_GraphCell_VA_deg_1.VisibleButtons = True
        Me.Usc_GraphCell_VA_deg_1.ZeroBase = True
        '
        'Usc_GraphCell_VA1_deg_1
        '
        Me.Usc_GraphCell_VA1_deg_1.AllowDrop = True
        Me.Usc_GraphCell_VA1_deg_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA1_deg_1.CategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg_1.CursorPos = 1
        Me.Usc_GraphCell_VA1_deg_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA1_deg_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA1_deg_1, "Usc_GraphCell_VA1_deg_1")
        Me.Usc_GraphCell_VA1_deg_1.FullScaleMode = False
        Me.Usc_GraphCell_VA1_deg_1.GraphCellHeight = 94
        Me.Usc_GraphCell_VA1_deg_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA1_deg_1.GraphType = Nothing
        Me.Usc_GraphCell_VA1_deg_1.Minimize = False
        Me.Usc_GraphCell_VA1_deg_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA1_deg_1.Name = "Usc_GraphCell_VA1_deg_1"
        Me.Usc_GraphCell_VA1_deg_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA1_deg_1.Unit = ""
        Me.Usc_GraphCell_VA1_deg_1.VisibleButtons = True
        Me.Usc_GraphCell_VA1_deg_1.ZeroBase = True
        '
        'Usc_GraphCell_VA2_deg_1
        '
        Me.Usc_GraphCell_VA2_deg_1.AllowDrop = True
        Me.Usc_GraphCell_VA2_deg_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA2_deg_1.CategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg_1.CursorPos = 1
        Me.Usc_GraphCell_VA2_deg_1.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA2_deg_1.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA2_deg_1, "Usc_GraphCell_VA2_deg_1")
        Me.Usc_GraphCell_VA2_deg_1.FullScaleMode = False
        Me.Usc_GraphCell_VA2_deg_1.GraphCellHeight = 94
        Me.Usc_GraphCell_VA2_deg_1.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA2_deg_1.GraphType = Nothing
        Me.Usc_GraphCell_VA2_deg_1.Minimize = False
        Me.Usc_GraphCell_VA2_deg_1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA2_deg_1.Name = "Usc_GraphCell_VA2_deg_1"
        Me.Usc_GraphCell_VA2_deg_1.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg_1.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA2_deg_1.Unit = ""
        Me.Usc_GraphCell_VA2_deg_1.VisibleButtons = True
        Me.Usc_GraphCell_VA2_deg_1.ZeroBase = True
        '
        'Usc_GraphCell_VA_deg_2
        '
        Me.Usc_GraphCell_VA_deg_2.AllowDrop = True
        Me.Usc_GraphCell_VA_deg_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA_deg_2.CategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_2.CursorPos = 1
        Me.Usc_GraphCell_VA_deg_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA_deg_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA_deg_2, "Usc_GraphCell_VA_deg_2")
        Me.Usc_GraphCell_VA_deg_2.FullScaleMode = False
        Me.Usc_GraphCell_VA_deg_2.GraphCellHeight = 94
        Me.Usc_GraphCell_VA_deg_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA_deg_2.GraphType = Nothing
        Me.Usc_GraphCell_VA_deg_2.Minimize = False
        Me.Usc_GraphCell_VA_deg_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA_deg_2.Name = "Usc_GraphCell_VA_deg_2"
        Me.Usc_GraphCell_VA_deg_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA_deg_2.Unit = ""
        Me.Usc_GraphCell_VA_deg_2.VisibleButtons = True
        Me.Usc_GraphCell_VA_deg_2.ZeroBase = True
        '
        'Usc_GraphCell_VA1_deg_2
        '
        Me.Usc_GraphCell_VA1_deg_2.AllowDrop = True
        Me.Usc_GraphCell_VA1_deg_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA1_deg_2.CategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg_2.CursorPos = 1
        Me.Usc_GraphCell_VA1_deg_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA1_deg_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA1_deg_2, "Usc_GraphCell_VA1_deg_2")
        Me.Usc_GraphCell_VA1_deg_2.FullScaleMode = False
        Me.Usc_GraphCell_VA1_deg_2.GraphCellHeight = 94
        Me.Usc_GraphCell_VA1_deg_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA1_deg_2.GraphType = Nothing
        Me.Usc_GraphCell_VA1_deg_2.Minimize = False
        Me.Usc_GraphCell_VA1_deg_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA1_deg_2.Name = "Usc_GraphCell_VA1_deg_2"
        Me.Usc_GraphCell_VA1_deg_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA1_deg_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA1_deg_2.Unit = ""
        Me.Usc_GraphCell_VA1_deg_2.VisibleButtons = True
        Me.Usc_GraphCell_VA1_deg_2.ZeroBase = True
        '
        'Usc_GraphCell_VA2_deg_2
        '
        Me.Usc_GraphCell_VA2_deg_2.AllowDrop = True
        Me.Usc_GraphCell_VA2_deg_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA2_deg_2.CategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg_2.CursorPos = 1
        Me.Usc_GraphCell_VA2_deg_2.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA2_deg_2.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA2_deg_2, "Usc_GraphCell_VA2_deg_2")
        Me.Usc_GraphCell_VA2_deg_2.FullScaleMode = False
        Me.Usc_GraphCell_VA2_deg_2.GraphCellHeight = 94
        Me.Usc_GraphCell_VA2_deg_2.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA2_deg_2.GraphType = Nothing
        Me.Usc_GraphCell_VA2_deg_2.Minimize = False
        Me.Usc_GraphCell_VA2_deg_2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA2_deg_2.Name = "Usc_GraphCell_VA2_deg_2"
        Me.Usc_GraphCell_VA2_deg_2.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA2_deg_2.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA2_deg_2.Unit = ""
        Me.Usc_GraphCell_VA2_deg_2.VisibleButtons = True
        Me.Usc_GraphCell_VA2_deg_2.ZeroBase = True
        '
        'Usc_GraphCell_VA_deg_3
        '
        Me.Usc_GraphCell_VA_deg_3.AllowDrop = True
        Me.Usc_GraphCell_VA_deg_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA_deg_3.CategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_3.CursorPos = 1
        Me.Usc_GraphCell_VA_deg_3.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA_deg_3.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA_deg_3, "Usc_GraphCell_VA_deg_3")
        Me.Usc_GraphCell_VA_deg_3.FullScaleMode = False
        Me.Usc_GraphCell_VA_deg_3.GraphCellHeight = 94
        Me.Usc_GraphCell_VA_deg_3.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA_deg_3.GraphType = Nothing
        Me.Usc_GraphCell_VA_deg_3.Minimize = False
        Me.Usc_GraphCell_VA_deg_3.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA_deg_3.Name = "Usc_GraphCell_VA_deg_3"
        Me.Usc_GraphCell_VA_deg_3.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_3.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA_deg_3.Unit = ""
        Me.Usc_GraphCell_VA_deg_3.VisibleButtons = True
        Me.Usc_GraphCell_VA_deg_3.ZeroBase = True
        '
        'Usc_GraphCell_VA_deg_4
        '
        Me.Usc_GraphCell_VA_deg_4.AllowDrop = True
        Me.Usc_GraphCell_VA_deg_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_GraphCell_VA_deg_4.CategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_4.CursorPos = 1
        Me.Usc_GraphCell_VA_deg_4.DisplayGraphDataNum = 0
        Me.Usc_GraphCell_VA_deg_4.DisplaySub = False
        resources.ApplyResources(Me.Usc_GraphCell_VA_deg_4, "Usc_GraphCell_VA_deg_4")
        Me.Usc_GraphCell_VA_deg_4.FullScaleMode = False
        Me.Usc_GraphCell_VA_deg_4.GraphCellHeight = 94
        Me.Usc_GraphCell_VA_deg_4.GraphCodeForMark = "V1"
        Me.Usc_GraphCell_VA_deg_4.GraphType = Nothing
        Me.Usc_GraphCell_VA_deg_4.Minimize = False
        Me.Usc_GraphCell_VA_deg_4.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_GraphCell_VA_deg_4.Name = "Usc_GraphCell_VA_deg_4"
        Me.Usc_GraphCell_VA_deg_4.SubCategoryCode = Nothing
        Me.Usc_GraphCell_VA_deg_4.SubCategoryName = Nothing
        Me.Usc_GraphCell_VA_deg_4.Unit = ""
        Me.Usc_GraphCell_VA_deg_4.VisibleButtons = True
        Me.Usc_GraphCell_VA_deg_4.ZeroBase = True
        '
        'Usc_HarmonicGraph
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Flp_Body)
        Me.Controls.Add(Me.Pnl_Head)
        resources.ApplyResources(Me, "$this")
        Me.Name = "Usc_HarmonicGraph"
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
    Friend WithEvents Usc_GraphCell_V1_V As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_V2_V As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_V3_V As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A1_A As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A2_A As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A3_A As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A4_A As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P1_W As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P2_W As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P3_W As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P_W As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P_W_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P1_W_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P2_W_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P_W_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P1_W_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P2_W_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P_W_3 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_P_W_4 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_V1_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_V2_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_V3_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A1_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A2_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A3_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_A4_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA1_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA2_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA3_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA_deg As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA_deg_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA1_deg_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA2_deg_1 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA_deg_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA1_deg_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA2_deg_2 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA_deg_3 As CyteVik.Usc_GraphCell
    Friend WithEvents Usc_GraphCell_VA_deg_4 As CyteVik.Usc_GraphCell
End Class
