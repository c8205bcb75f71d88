<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_LocalData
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
    Me.Spl_LocalData = New System.Windows.Forms.SplitContainer
    Me.Dgr_LocalDataList = New System.Windows.Forms.DataGridView
    Me.Col_Folder = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Serial = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Wiring = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Start = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Stop = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Interval = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Size = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Update = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Col_Index = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Txt_HeadData = New System.Windows.Forms.TextBox
    Me.Lbl_DataName = New System.Windows.Forms.Label
    Me.Tst_LocalDataMain = New System.Windows.Forms.ToolStrip
    Me.Tsb_OpenPower = New System.Windows.Forms.ToolStripButton
    Me.Tsb_OpenEvent = New System.Windows.Forms.ToolStripButton
    Me.Tsb_OpenHarmonic = New System.Windows.Forms.ToolStripButton
    Me.Tsb_OpenEN = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.Tsb_DownLoad = New System.Windows.Forms.ToolStripButton
    Me.Spl_LocalData.Panel1.SuspendLayout()
    Me.Spl_LocalData.Panel2.SuspendLayout()
    Me.Spl_LocalData.SuspendLayout()
    CType(Me.Dgr_LocalDataList, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Tst_LocalDataMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'Spl_LocalData
    '
    Me.Spl_LocalData.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Spl_LocalData.Location = New System.Drawing.Point(0, 25)
    Me.Spl_LocalData.Name = "Spl_LocalData"
    Me.Spl_LocalData.Orientation = System.Windows.Forms.Orientation.Horizontal
    Me.Spl_LocalData.Panel1.Controls.Add(Me.Dgr_LocalDataList)
    Me.Spl_LocalData.Panel2.Controls.Add(Me.Txt_HeadData)
    Me.Spl_LocalData.Panel2.Controls.Add(Me.Lbl_DataName)
    Me.Spl_LocalData.Size = New System.Drawing.Size(600, 375)
    Me.Spl_LocalData.SplitterDistance = 220
    Me.Spl_LocalData.TabIndex = 1
    '
    'Dgr_LocalDataList
    '
    Me.Dgr_LocalDataList.AllowUserToAddRows = False
    Me.Dgr_LocalDataList.AllowUserToDeleteRows = False
    Me.Dgr_LocalDataList.AllowUserToResizeRows = False
    Me.Dgr_LocalDataList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Folder, Me.Col_Serial, Me.Col_ID, Me.Col_Wiring, Me.Col_Start, Me.Col_Stop, Me.Col_Interval, Me.Col_Size, Me.Col_Update, Me.Col_Index})
    Me.Dgr_LocalDataList.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Dgr_LocalDataList.Location = New System.Drawing.Point(0, 0)
    Me.Dgr_LocalDataList.MultiSelect = True
    Me.Dgr_LocalDataList.Name = "Dgr_LocalDataList"
    Me.Dgr_LocalDataList.ReadOnly = True
    Me.Dgr_LocalDataList.RowHeadersVisible = False
    Me.Dgr_LocalDataList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.Dgr_LocalDataList.Size = New System.Drawing.Size(600, 220)
    Me.Dgr_LocalDataList.TabIndex = 0
    '
    'Col_Folder
    '
    Me.Col_Folder.HeaderText = "Data"
    Me.Col_Folder.Name = "Col_Folder"
    Me.Col_Folder.Width = 90
    '
    'Col_Serial
    '
    Me.Col_Serial.HeaderText = "Serial No."
    Me.Col_Serial.Name = "Col_Serial"
    Me.Col_Serial.Width = 80
    '
    'Col_ID
    '
    Me.Col_ID.HeaderText = "ID"
    Me.Col_ID.Name = "Col_ID"
    Me.Col_ID.Width = 60
    '
    'Col_Wiring
    '
    Me.Col_Wiring.HeaderText = "Wiring"
    Me.Col_Wiring.Name = "Col_Wiring"
    Me.Col_Wiring.Width = 70
    '
    'Col_Start
    '
    Me.Col_Start.HeaderText = "Start"
    Me.Col_Start.Name = "Col_Start"
    Me.Col_Start.Width = 130
    '
    'Col_Stop
    '
    Me.Col_Stop.HeaderText = "Stop"
    Me.Col_Stop.Name = "Col_Stop"
    Me.Col_Stop.Width = 130
    '
    'Col_Interval
    '
    Me.Col_Interval.HeaderText = "Interval"
    Me.Col_Interval.Name = "Col_Interval"
    Me.Col_Interval.Width = 60
    '
    'Col_Size
    '
    Me.Col_Size.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    Me.Col_Size.HeaderText = "Size"
    Me.Col_Size.Name = "Col_Size"
    Me.Col_Size.Width = 80
    '
    'Col_Update
    '
    Me.Col_Update.HeaderText = "Update"
    Me.Col_Update.Name = "Col_Update"
    Me.Col_Update.Width = 130
    '
    'Col_Index
    '
    Me.Col_Index.HeaderText = "Index"
    Me.Col_Index.Name = "Col_Index"
    Me.Col_Index.Visible = False
    '
    'Txt_HeadData
    '
    Me.Txt_HeadData.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Txt_HeadData.Location = New System.Drawing.Point(0, 20)
    Me.Txt_HeadData.Multiline = True
    Me.Txt_HeadData.Name = "Txt_HeadData"
    Me.Txt_HeadData.ReadOnly = True
    Me.Txt_HeadData.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.Txt_HeadData.Size = New System.Drawing.Size(600, 131)
    Me.Txt_HeadData.TabIndex = 1
    Me.Txt_HeadData.WordWrap = False
    '
    'Lbl_DataName
    '
    Me.Lbl_DataName.Dock = System.Windows.Forms.DockStyle.Top
    Me.Lbl_DataName.Location = New System.Drawing.Point(0, 0)
    Me.Lbl_DataName.Name = "Lbl_DataName"
    Me.Lbl_DataName.Size = New System.Drawing.Size(600, 20)
    Me.Lbl_DataName.TabIndex = 0
    '
    'Tst_LocalDataMain
    '
    Me.Tst_LocalDataMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.Tst_LocalDataMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_OpenPower, Me.Tsb_OpenEvent, Me.Tsb_OpenHarmonic, Me.Tsb_OpenEN, Me.ToolStripSeparator1, Me.Tsb_DownLoad})
    Me.Tst_LocalDataMain.Location = New System.Drawing.Point(0, 0)
    Me.Tst_LocalDataMain.Name = "Tst_LocalDataMain"
    Me.Tst_LocalDataMain.Size = New System.Drawing.Size(600, 25)
    Me.Tst_LocalDataMain.TabIndex = 0
    '
    'Tsb_OpenPower
    '
    Me.Tsb_OpenPower.Name = "Tsb_OpenPower"
    Me.Tsb_OpenPower.Text = "Power"
    '
    'Tsb_OpenEvent
    '
    Me.Tsb_OpenEvent.Name = "Tsb_OpenEvent"
    Me.Tsb_OpenEvent.Text = "Event"
    '
    'Tsb_OpenHarmonic
    '
    Me.Tsb_OpenHarmonic.Name = "Tsb_OpenHarmonic"
    Me.Tsb_OpenHarmonic.Text = "Harmonic"
    '
    'Tsb_OpenEN
    '
    Me.Tsb_OpenEN.Name = "Tsb_OpenEN"
    Me.Tsb_OpenEN.Text = "EN50160"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    '
    'Tsb_DownLoad
    '
    Me.Tsb_DownLoad.Name = "Tsb_DownLoad"
    Me.Tsb_DownLoad.Text = "Download"
    '
    'Usc_LocalData
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Spl_LocalData)
    Me.Controls.Add(Me.Tst_LocalDataMain)
    Me.Name = "Usc_LocalData"
    Me.Size = New System.Drawing.Size(600, 400)
    Me.Spl_LocalData.Panel1.ResumeLayout(False)
    Me.Spl_LocalData.Panel2.ResumeLayout(False)
    Me.Spl_LocalData.Panel2.PerformLayout()
    Me.Spl_LocalData.ResumeLayout(False)
    CType(Me.Dgr_LocalDataList, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Tst_LocalDataMain.ResumeLayout(False)
    Me.Tst_LocalDataMain.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Spl_LocalData As System.Windows.Forms.SplitContainer
  Friend WithEvents Dgr_LocalDataList As System.Windows.Forms.DataGridView
  Friend WithEvents Col_Folder As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Serial As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_ID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Wiring As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Start As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Stop As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Interval As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Size As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Update As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Col_Index As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Txt_HeadData As System.Windows.Forms.TextBox
  Friend WithEvents Lbl_DataName As System.Windows.Forms.Label
  Friend WithEvents Tst_LocalDataMain As System.Windows.Forms.ToolStrip
  Friend WithEvents Tsb_OpenPower As System.Windows.Forms.ToolStripButton
  Friend WithEvents Tsb_OpenEvent As System.Windows.Forms.ToolStripButton
  Friend WithEvents Tsb_OpenHarmonic As System.Windows.Forms.ToolStripButton
  Friend WithEvents Tsb_OpenEN As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Tsb_DownLoad As System.Windows.Forms.ToolStripButton
End Class
