<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_MachineData
  Inherits System.Windows.Forms.UserControl

  'UserControl は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_MachineData))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.Grp_MachineDataMain = New System.Windows.Forms.GroupBox
    Me.Pnl_MachineDataList = New System.Windows.Forms.Panel
    Me.Dgr_MachineDataList = New CyteVik.Cst_DataGridView
    Me.Tst_MachineDataMain = New System.Windows.Forms.ToolStrip
    Me.Tsc_DataPlace = New System.Windows.Forms.ToolStripComboBox
    Me.Tsb_Refresh = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.Tsb_CheckAll = New System.Windows.Forms.ToolStripButton
    Me.Tsb_UncheckAll = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
    Me.Tsb_DownLoad = New System.Windows.Forms.ToolStripButton
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.DataName = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.FileSize = New CyteVik.DataGridViewFileSizeColumn
    Me.UpdateTime = New CyteVik.DataGridViewDateTimeColumn
    Me.Grp_MachineDataMain.SuspendLayout()
    Me.Pnl_MachineDataList.SuspendLayout()
    CType(Me.Dgr_MachineDataList, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Tst_MachineDataMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'Grp_MachineDataMain
    '
    Me.Grp_MachineDataMain.Controls.Add(Me.Pnl_MachineDataList)
    Me.Grp_MachineDataMain.Controls.Add(Me.Tst_MachineDataMain)
    resources.ApplyResources(Me.Grp_MachineDataMain, "Grp_MachineDataMain")
    Me.Grp_MachineDataMain.Name = "Grp_MachineDataMain"
    Me.Grp_MachineDataMain.TabStop = False
    '
    'Pnl_MachineDataList
    '
    Me.Pnl_MachineDataList.Controls.Add(Me.Dgr_MachineDataList)
    resources.ApplyResources(Me.Pnl_MachineDataList, "Pnl_MachineDataList")
    Me.Pnl_MachineDataList.Name = "Pnl_MachineDataList"
    '
    'Dgr_MachineDataList
    '
    Me.Dgr_MachineDataList.AllowUserToAddRows = False
    Me.Dgr_MachineDataList.AllowUserToDeleteRows = False
    Me.Dgr_MachineDataList.AllowUserToResizeRows = False
    Me.Dgr_MachineDataList.BackgroundColor = System.Drawing.SystemColors.Window
    Me.Dgr_MachineDataList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
    Me.Dgr_MachineDataList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
    resources.ApplyResources(Me.Dgr_MachineDataList, "Dgr_MachineDataList")
    Me.Dgr_MachineDataList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check, Me.DataName, Me.FileSize, Me.UpdateTime})
    Me.Dgr_MachineDataList.MultiSelect = False
    Me.Dgr_MachineDataList.Name = "Dgr_MachineDataList"
    Me.Dgr_MachineDataList.ReadOnly = True
    Me.Dgr_MachineDataList.RowHeadersVisible = False
    Me.Dgr_MachineDataList.RowTemplate.Height = 21
    Me.Dgr_MachineDataList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'Tst_MachineDataMain
    '
    resources.ApplyResources(Me.Tst_MachineDataMain, "Tst_MachineDataMain")
    Me.Tst_MachineDataMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.Tst_MachineDataMain.ImageScalingSize = New System.Drawing.Size(32, 32)
    Me.Tst_MachineDataMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsc_DataPlace, Me.Tsb_Refresh, Me.ToolStripSeparator1, Me.Tsb_CheckAll, Me.Tsb_UncheckAll, Me.ToolStripSeparator2, Me.Tsb_DownLoad})
    Me.Tst_MachineDataMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
    Me.Tst_MachineDataMain.Name = "Tst_MachineDataMain"
    Me.Tst_MachineDataMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.Tst_MachineDataMain.Stretch = True
    '
    'Tsc_DataPlace
    '
    Me.Tsc_DataPlace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.Tsc_DataPlace, "Tsc_DataPlace")
    Me.Tsc_DataPlace.Items.AddRange(New Object() {resources.GetString("Tsc_DataPlace.Items"), resources.GetString("Tsc_DataPlace.Items1")})
    Me.Tsc_DataPlace.Name = "Tsc_DataPlace"
    '
    'Tsb_Refresh
    '
    Me.Tsb_Refresh.Image = My.Resources.Resources.refresh32
    resources.ApplyResources(Me.Tsb_Refresh, "Tsb_Refresh")
    Me.Tsb_Refresh.Name = "Tsb_Refresh"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
    '
    'Tsb_CheckAll
    '
    Me.Tsb_CheckAll.Image = My.Resources.Resources.allcheck
    resources.ApplyResources(Me.Tsb_CheckAll, "Tsb_CheckAll")
    Me.Tsb_CheckAll.Name = "Tsb_CheckAll"
    '
    'Tsb_UncheckAll
    '
    Me.Tsb_UncheckAll.Image = My.Resources.Resources.alluncheck
    resources.ApplyResources(Me.Tsb_UncheckAll, "Tsb_UncheckAll")
    Me.Tsb_UncheckAll.Name = "Tsb_UncheckAll"
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
    '
    'Tsb_DownLoad
    '
    Me.Tsb_DownLoad.Image = My.Resources.Resources.download32
    resources.ApplyResources(Me.Tsb_DownLoad, "Tsb_DownLoad")
    Me.Tsb_DownLoad.Name = "Tsb_DownLoad"
    '
    'DataGridViewTextBoxColumn1
    '
    resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    '
    'Check
    '
    resources.ApplyResources(Me.Check, "Check")
    Me.Check.Name = "Check"
    Me.Check.ReadOnly = True
    Me.Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'DataName
    '
    resources.ApplyResources(Me.DataName, "DataName")
    Me.DataName.Name = "DataName"
    Me.DataName.ReadOnly = True
    '
    'FileSize
    '
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.FileSize.DefaultCellStyle = DataGridViewCellStyle1
    resources.ApplyResources(Me.FileSize, "FileSize")
    Me.FileSize.Name = "FileSize"
    Me.FileSize.ReadOnly = True
    Me.FileSize.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'UpdateTime
    '
    Me.UpdateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    resources.ApplyResources(Me.UpdateTime, "UpdateTime")
    Me.UpdateTime.Name = "UpdateTime"
    Me.UpdateTime.ReadOnly = True
    Me.UpdateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'Usc_MachineData
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Grp_MachineDataMain)
    Me.Name = "Usc_MachineData"
    Me.Grp_MachineDataMain.ResumeLayout(False)
    Me.Grp_MachineDataMain.PerformLayout()
    Me.Pnl_MachineDataList.ResumeLayout(False)
    CType(Me.Dgr_MachineDataList, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Tst_MachineDataMain.ResumeLayout(False)
    Me.Tst_MachineDataMain.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Grp_MachineDataMain As System.Windows.Forms.GroupBox
  Friend WithEvents Tst_MachineDataMain As System.Windows.Forms.ToolStrip
  Friend WithEvents Tsb_Refresh As System.Windows.Forms.ToolStripButton
  Friend WithEvents Pnl_MachineDataList As System.Windows.Forms.Panel
  Friend WithEvents Tsc_DataPlace As System.Windows.Forms.ToolStripComboBox
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Tsb_CheckAll As System.Windows.Forms.ToolStripButton
  Friend WithEvents Tsb_UncheckAll As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Tsb_DownLoad As System.Windows.Forms.ToolStripButton
  Friend WithEvents Dgr_MachineDataList As CyteVik.Cst_DataGridView
  Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents DataName As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents FileSize As CyteVik.DataGridViewFileSizeColumn
  Friend WithEvents UpdateTime As CyteVik.DataGridViewDateTimeColumn

End Class
