<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_EventGraph
    Inherits System.Windows.Forms.UserControl

    'UserControl は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_EventGraph))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Pnl_Head = New System.Windows.Forms.Panel()
        Me.Btn_CursorForward = New System.Windows.Forms.Button()
        Me.Lbl_FileDateTimeTop = New System.Windows.Forms.Label()
        Me.Cht_GraphHead = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Btn_CursorBack = New System.Windows.Forms.Button()
        Me.Flp_Body = New System.Windows.Forms.FlowLayoutPanel()
        Me.Usc_EventGraphCell1 = New CyteVik.Usc_EventGraphCell()
        Me.Usc_EventGraphCell2 = New CyteVik.Usc_EventGraphCell()
        Me.Usc_EventGraphCell3 = New CyteVik.Usc_EventGraphCell()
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
        Me.Flp_Body.Controls.Add(Me.Usc_EventGraphCell1)
        Me.Flp_Body.Controls.Add(Me.Usc_EventGraphCell2)
        Me.Flp_Body.Controls.Add(Me.Usc_EventGraphCell3)
        Me.Flp_Body.Name = "Flp_Body"
        '
        'Usc_EventGraphCell1
        '
        Me.Usc_EventGraphCell1.AllowDrop = True
        Me.Usc_EventGraphCell1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_EventGraphCell1.CategoryCode = Nothing
        Me.Usc_EventGraphCell1.CursorPos = 1
        Me.Usc_EventGraphCell1.DisplayGraphDataNum = 0
        resources.ApplyResources(Me.Usc_EventGraphCell1, "Usc_EventGraphCell1")
        Me.Usc_EventGraphCell1.FullScaleMode = False
        Me.Usc_EventGraphCell1.GraphCellHeight = 117
        Me.Usc_EventGraphCell1.GraphCodeForMark = "V1"
        Me.Usc_EventGraphCell1.GraphType = Nothing
        Me.Usc_EventGraphCell1.Minimize = False
        Me.Usc_EventGraphCell1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_EventGraphCell1.Name = "Usc_EventGraphCell1"
        Me.Usc_EventGraphCell1.SubCategoryCode = Nothing
        Me.Usc_EventGraphCell1.SubCategoryName = Nothing
        Me.Usc_EventGraphCell1.Unit = My.Resources.ConstFolderWinV2
        Me.Usc_EventGraphCell1.VisibleButtons = True
        Me.Usc_EventGraphCell1.ZeroBase = True
        '
        'Usc_EventGraphCell2
        '
        Me.Usc_EventGraphCell2.AllowDrop = True
        Me.Usc_EventGraphCell2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_EventGraphCell2.CategoryCode = Nothing
        Me.Usc_EventGraphCell2.CursorPos = 1
        Me.Usc_EventGraphCell2.DisplayGraphDataNum = 0
        resources.ApplyResources(Me.Usc_EventGraphCell2, "Usc_EventGraphCell2")
        Me.Usc_EventGraphCell2.FullScaleMode = False
        Me.Usc_EventGraphCell2.GraphCellHeight = 117
        Me.Usc_EventGraphCell2.GraphCodeForMark = "V1"
        Me.Usc_EventGraphCell2.GraphType = Nothing
        Me.Usc_EventGraphCell2.Minimize = False
        Me.Usc_EventGraphCell2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_EventGraphCell2.Name = "Usc_EventGraphCell2"
        Me.Usc_EventGraphCell2.SubCategoryCode = Nothing
        Me.Usc_EventGraphCell2.SubCategoryName = Nothing
        Me.Usc_EventGraphCell2.Unit = My.Resources.ConstFolderWinV2
        Me.Usc_EventGraphCell2.VisibleButtons = True
        Me.Usc_EventGraphCell2.ZeroBase = True
        '
        'Usc_EventGraphCell3
        '
        Me.Usc_EventGraphCell3.AllowDrop = True
        Me.Usc_EventGraphCell3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usc_EventGraphCell3.CategoryCode = Nothing
        Me.Usc_EventGraphCell3.CursorPos = 1
        Me.Usc_EventGraphCell3.DisplayGraphDataNum = 0
        resources.ApplyResources(Me.Usc_EventGraphCell3, "Usc_EventGraphCell3")
        Me.Usc_EventGraphCell3.FullScaleMode = False
        Me.Usc_EventGraphCell3.GraphCellHeight = 117
        Me.Usc_EventGraphCell3.GraphCodeForMark = "V1"
        Me.Usc_EventGraphCell3.GraphType = Nothing
        Me.Usc_EventGraphCell3.Minimize = False
        Me.Usc_EventGraphCell3.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_EventGraphCell3.Name = "Usc_EventGraphCell3"
        Me.Usc_EventGraphCell3.SubCategoryCode = Nothing
        Me.Usc_EventGraphCell3.SubCategoryName = Nothing
        Me.Usc_EventGraphCell3.Unit = My.Resources.ConstFolderWinV2
        Me.Usc_EventGraphCell3.VisibleButtons = True
        Me.Usc_EventGraphCell3.ZeroBase = True
        '
        'Usc_EventGraph
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Flp_Body)
        Me.Controls.Add(Me.Pnl_Head)
        resources.ApplyResources(Me, "$this")
        Me.Name = "Usc_EventGraph"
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
    Friend WithEvents Usc_EventGraphCell1 As CyteVik.Usc_EventGraphCell
    Friend WithEvents Usc_EventGraphCell2 As CyteVik.Usc_EventGraphCell
    Friend WithEvents Usc_EventGraphCell3 As CyteVik.Usc_EventGraphCell

End Class
