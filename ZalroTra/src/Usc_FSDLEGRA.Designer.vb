<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_FSDLEGRA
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_FSDLEGRA))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Trv_EditGraphNavi = New System.Windows.Forms.TreeView
        Me.Iml_Select = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Dgr_EditGraph = New System.Windows.Forms.DataGridView
        Me.Clm_Chk = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Clm_Key = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_DataName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_DataAlias = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_Visible = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cms_EditGraph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Tlb_CheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.Tlb_UnCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.Tlb_CheckNoEven = New System.Windows.Forms.ToolStripMenuItem
        Me.Tlb_CheckEven = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.Dgr_EditGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Cms_EditGraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'Trv_EditGraphNavi
        '
        Me.Trv_EditGraphNavi.CheckBoxes = True
        resources.ApplyResources(Me.Trv_EditGraphNavi, "Trv_EditGraphNavi")
        Me.Trv_EditGraphNavi.HideSelection = False
        Me.Trv_EditGraphNavi.ImageList = Me.Iml_Select
        Me.Trv_EditGraphNavi.Name = "Trv_EditGraphNavi"
        '
        'Iml_Select
        '
        Me.Iml_Select.ImageStream = CType(resources.GetObject("Iml_Select.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Iml_Select.TransparentColor = System.Drawing.Color.Transparent
        Me.Iml_Select.Images.SetKeyName(0, "arrow_off.png")
        Me.Iml_Select.Images.SetKeyName(1, "arrow_on.png")
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'Dgr_EditGraph
        '
        Me.Dgr_EditGraph.AllowUserToAddRows = False
        Me.Dgr_EditGraph.AllowUserToDeleteRows = False
        Me.Dgr_EditGraph.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraph.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgr_EditGraph.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_EditGraph.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_Chk, Me.Clm_Key, Me.Clm_DataName, Me.Clm_DataAlias, Me.Clm_Visible})
        Me.Dgr_EditGraph.ContextMenuStrip = Me.Cms_EditGraph
        resources.ApplyResources(Me.Dgr_EditGraph, "Dgr_EditGraph")
        Me.Dgr_EditGraph.MultiSelect = False
        Me.Dgr_EditGraph.Name = "Dgr_EditGraph"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraph.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dgr_EditGraph.RowHeadersVisible = False
        Me.Dgr_EditGraph.RowTemplate.Height = 21
        '
        'Clm_Chk
        '
        resources.ApplyResources(Me.Clm_Chk, "Clm_Chk")
        Me.Clm_Chk.Name = "Clm_Chk"
        Me.Clm_Chk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Clm_Key
        '
        resources.ApplyResources(Me.Clm_Key, "Clm_Key")
        Me.Clm_Key.Name = "Clm_Key"
        Me.Clm_Key.ReadOnly = True
        Me.Clm_Key.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_DataName
        '
        resources.ApplyResources(Me.Clm_DataName, "Clm_DataName")
        Me.Clm_DataName.Name = "Clm_DataName"
        Me.Clm_DataName.ReadOnly = True
        Me.Clm_DataName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_DataAlias
        '
        Me.Clm_DataAlias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Clm_DataAlias, "Clm_DataAlias")
        Me.Clm_DataAlias.Name = "Clm_DataAlias"
        Me.Clm_DataAlias.ReadOnly = True
        Me.Clm_DataAlias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_Visible
        '
        resources.ApplyResources(Me.Clm_Visible, "Clm_Visible")
        Me.Clm_Visible.Name = "Clm_Visible"
        Me.Clm_Visible.ReadOnly = True
        '
        'Cms_EditGraph
        '
        Me.Cms_EditGraph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tlb_CheckAll, Me.Tlb_UnCheckAll, Me.Tlb_CheckNoEven, Me.Tlb_CheckEven})
        Me.Cms_EditGraph.Name = "Cms_EditGraph"
        Me.Cms_EditGraph.ShowImageMargin = False
        resources.ApplyResources(Me.Cms_EditGraph, "Cms_EditGraph")
        '
        'Tlb_CheckAll
        '
        Me.Tlb_CheckAll.Name = "Tlb_CheckAll"
        resources.ApplyResources(Me.Tlb_CheckAll, "Tlb_CheckAll")
        '
        'Tlb_UnCheckAll
        '
        Me.Tlb_UnCheckAll.Name = "Tlb_UnCheckAll"
        resources.ApplyResources(Me.Tlb_UnCheckAll, "Tlb_UnCheckAll")
        '
        'Tlb_CheckNoEven
        '
        Me.Tlb_CheckNoEven.Name = "Tlb_CheckNoEven"
        resources.ApplyResources(Me.Tlb_CheckNoEven, "Tlb_CheckNoEven")
        '
        'Tlb_CheckEven
        '
        Me.Tlb_CheckEven.Name = "Tlb_CheckEven"
        resources.ApplyResources(Me.Tlb_CheckEven, "Tlb_CheckEven")
        '
        'Usc_FSDLEGRA
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Dgr_EditGraph)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Trv_EditGraphNavi)
        Me.Name = "Usc_FSDLEGRA"
        CType(Me.Dgr_EditGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Cms_EditGraph.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Trv_EditGraphNavi As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Dgr_EditGraph As System.Windows.Forms.DataGridView
    Friend WithEvents Iml_Select As System.Windows.Forms.ImageList
    Friend WithEvents Cms_EditGraph As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Tlb_CheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tlb_UnCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tlb_CheckEven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tlb_CheckNoEven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Clm_Chk As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Clm_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_DataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_DataAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Visible As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
