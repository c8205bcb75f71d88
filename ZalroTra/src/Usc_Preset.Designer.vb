Partial Class Usc_Preset
    Inherits System.Windows.Forms.UserControl

    '注意: 以下ˆProcedureは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_Preset))
        Me.Spl_PresetMain = New System.Windows.Forms.SplitContainer()
        Me.Pnl_PresetEdit = New System.Windows.Forms.Panel()
        Me.Lbl_FileName = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Trv_PresetNavi = New System.Windows.Forms.TreeView()
        Me.Iml_Select = New System.Windows.Forms.ImageList(Me.components)
        Me.Dgr_PresetList = New CyteVik.Cst_DataGridView()
        Me.FullPathFileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Caption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateTime = New CyteVik.DataGridViewDateTimeColumn()
        Me.Grp_PresetMain = New System.Windows.Forms.GroupBox()
        Me.Tst_PresetMain = New System.Windows.Forms.ToolStrip()
        Me.Tsb_PresetNew = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_PresetDel = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_PresetSave = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_PresetImp = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_PresetExp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_PresetReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_PCTimeSet = New System.Windows.Forms.ToolStripButton()
        Me.Pnl_PresetEdit1 = New System.Windows.Forms.Panel()
        Me.Grp_PresetEdit1 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Grp_ChannelEdit2 = New System.Windows.Forms.GroupBox()
        Me.Cmb_SensorType_2 = New System.Windows.Forms.ComboBox()
        Me.Num_CtRatio_2 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Channel_1 = New System.Windows.Forms.Label()
        Me.Cmb_CurrentRange_2 = New System.Windows.Forms.ComboBox()
        Me.Lbl_Channel_2 = New System.Windows.Forms.Label()
        Me.Lbl_Channel_4 = New System.Windows.Forms.Label()
        Me.Lbl_Channel_3 = New System.Windows.Forms.Label()
        Me.Cmb_SensorType_1 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Num_CtRatio_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Cmb_CurrentRange_1 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Cmb_Frequency = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Num_NominalVoltage = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Cmb_DCRange = New System.Windows.Forms.ComboBox()
        Me.Btn_WiringImg = New System.Windows.Forms.Button()
        Me.Rad_Clamp_OFF = New System.Windows.Forms.RadioButton()
        Me.Lbl_Clamp = New System.Windows.Forms.Label()
        Me.Rad_Clamp_ON = New System.Windows.Forms.RadioButton()
        Me.Lbl_VtRatio = New System.Windows.Forms.Label()
        Me.Num_VtRatio = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_DCRange = New System.Windows.Forms.Label()
        Me.Cmb_VoltRange = New System.Windows.Forms.ComboBox()
        Me.Lbl_Wiring = New System.Windows.Forms.Label()
        Me.Cmb_Wiring = New System.Windows.Forms.ComboBox()
        Me.Pnl_PresetEdit2 = New System.Windows.Forms.Panel()
        Me.Grp_PresetEdit2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Chk_InrushCurrent = New System.Windows.Forms.CheckBox()
        Me.Chk_Intrupt = New System.Windows.Forms.CheckBox()
        Me.Chk_Dip = New System.Windows.Forms.CheckBox()
        Me.Chk_Swell = New System.Windows.Forms.CheckBox()
        Me.Chk_Transient = New System.Windows.Forms.CheckBox()
        Me.Btn_Harmonic_PermissibleRange_Edit = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Cmb_DemandWarningCycle = New System.Windows.Forms.ComboBox()
        Me.Num_InrushCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Num_Intrupt = New System.Windows.Forms.NumericUpDown()
        Me.Num_Dip = New System.Windows.Forms.NumericUpDown()
        Me.Num_Swell = New System.Windows.Forms.NumericUpDown()
        Me.Num_Transient = New System.Windows.Forms.NumericUpDown()
        Me.Num_PACondenser_PowerFactor = New System.Windows.Forms.NumericUpDown()
        Me.Num_Hysteresis = New System.Windows.Forms.NumericUpDown()
        Me.Num_DemandVal = New System.Windows.Forms.NumericUpDown()
        Me.Cmb_DemandUnit = New System.Windows.Forms.ComboBox()
        Me.Lbl_InrushCurrent_Range = New System.Windows.Forms.Label()
        Me.Lbl_Intrupt_Range = New System.Windows.Forms.Label()
        Me.Lbl_Dip_Range = New System.Windows.Forms.Label()
        Me.Lbl_InrushCurrent_Value = New System.Windows.Forms.Label()
        Me.Lbl_Intrupt_Value = New System.Windows.Forms.Label()
        Me.Lbl_Dip_Value = New System.Windows.Forms.Label()
        Me.Lbl_Transient_Value = New System.Windows.Forms.Label()
        Me.Lbl_Swell_Value = New System.Windows.Forms.Label()
        Me.Lbl_Swell_Range = New System.Windows.Forms.Label()
        Me.Lbl_Transient_Range = New System.Windows.Forms.Label()
        Me.Lbl_PACondenser_PF_Range = New System.Windows.Forms.Label()
        Me.Lbl_Hysteresis_Range = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Cmb_DemandMeasureCycle = New System.Windows.Forms.ComboBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Rad_Harmonic_MaxHold_OFF = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Rad_Harmonic_MaxHold_ON = New System.Windows.Forms.RadioButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Rad_Flicker_Filter_100V = New System.Windows.Forms.RadioButton()
        Me.Rad_Flicker_Filter_120V = New System.Windows.Forms.RadioButton()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Rad_Flicker_Filter_220V = New System.Windows.Forms.RadioButton()
        Me.Rad_Flicker_Filter_230V = New System.Windows.Forms.RadioButton()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Rad_Harmonic_THD_R = New System.Windows.Forms.RadioButton()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Rad_Harmonic_THD_F = New System.Windows.Forms.RadioButton()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Pnl_PresetEdit4 = New System.Windows.Forms.Panel()
        Me.Grp_PresetEdit4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cmb_DateFormat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmb_Language = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_IdNumber2 = New System.Windows.Forms.TextBox()
        Me.Txt_IdNumber1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Rad_Buzzer_OFF = New System.Windows.Forms.RadioButton()
        Me.Rad_Buzzer_ON = New System.Windows.Forms.RadioButton()
        Me.Pnl_PresetEdit3 = New System.Windows.Forms.Panel()
        Me.Grp_PresetEdit3 = New System.Windows.Forms.GroupBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Rad_INP_Record = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Rad_INH_Record_OFF = New System.Windows.Forms.RadioButton()
        Me.Rad_INH_Record_ON = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Rad_EVT_Record_OFF = New System.Windows.Forms.RadioButton()
        Me.Rad_EVT_Record_ON = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Grp_Krk = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Cmb_SaveLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Cmb_MachineInterval = New System.Windows.Forms.ComboBox()
        Me.Rad_JknFlg = New System.Windows.Forms.RadioButton()
        Me.Rad_SydFlg = New System.Windows.Forms.RadioButton()
        Me.Dtp_RzkEndTime = New System.Windows.Forms.DateTimePicker()
        Me.Rad_RzkFlg = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Dtp_RzkEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Dtp_JknEndTime = New System.Windows.Forms.DateTimePicker()
        Me.Dtp_RzkStaTime = New System.Windows.Forms.DateTimePicker()
        Me.Dtp_JknEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Dtp_RzkStaDate = New System.Windows.Forms.DateTimePicker()
        Me.Dtp_JknStaTime = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Dtp_JknStaDate = New System.Windows.Forms.DateTimePicker()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Spl_PresetMain.Panel1.SuspendLayout()
        Me.Spl_PresetMain.Panel2.SuspendLayout()
        Me.Spl_PresetMain.SuspendLayout()
        Me.Pnl_PresetEdit.SuspendLayout()
        CType(Me.Dgr_PresetList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grp_PresetMain.SuspendLayout()
        Me.Tst_PresetMain.SuspendLayout()
        Me.Pnl_PresetEdit1.SuspendLayout()
        Me.Grp_PresetEdit1.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Grp_ChannelEdit2.SuspendLayout()
        CType(Me.Num_CtRatio_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_CtRatio_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_NominalVoltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_VtRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_PresetEdit2.SuspendLayout()
        Me.Grp_PresetEdit2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Num_InrushCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Intrupt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Dip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Swell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Transient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_PACondenser_PowerFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Hysteresis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_DemandVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Pnl_PresetEdit4.SuspendLayout()
        Me.Grp_PresetEdit4.SuspendLayout()
        Me.Pnl_PresetEdit3.SuspendLayout()
        Me.Grp_PresetEdit3.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Grp_Krk.SuspendLayout()
        Me.SuspendLayout()
        '
        'Spl_PresetMain
        '
        resources.ApplyResources(Me.Spl_PresetMain, "Spl_PresetMain")
        Me.Spl_PresetMain.Name = "Spl_PresetMain"
        '
        'Spl_PresetMain.Panel1
        '
        Me.Spl_PresetMain.Panel1.Controls.Add(Me.Pnl_PresetEdit)
        Me.Spl_PresetMain.Panel1.Controls.Add(Me.Splitter1)
        Me.Spl_PresetMain.Panel1.Controls.Add(Me.Trv_PresetNavi)
        resources.ApplyResources(Me.Spl_PresetMain.Panel1, "Spl_PresetMain.Panel1")
        '
        'Spl_PresetMain.Panel2
        '
        Me.Spl_PresetMain.Panel2.Controls.Add(Me.Dgr_PresetList)
        resources.ApplyResources(Me.Spl_PresetMain.Panel2, "Spl_PresetMain.Panel2")
        '
        'Pnl_PresetEdit
        '
        resources.ApplyResources(Me.Pnl_PresetEdit, "Pnl_PresetEdit")
        Me.Pnl_PresetEdit.Controls.Add(Me.Lbl_FileName)
        Me.Pnl_PresetEdit.Name = "Pnl_PresetEdit"
        '
        'Lbl_FileName
        '
        resources.ApplyResources(Me.Lbl_FileName, "Lbl_FileName")
        Me.Lbl_FileName.Name = "Lbl_FileName"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'Trv_PresetNavi
        '
        resources.ApplyResources(Me.Trv_PresetNavi, "Trv_PresetNavi")
        Me.Trv_PresetNavi.HideSelection = False
        Me.Trv_PresetNavi.ImageList = Me.Iml_Select
        Me.Trv_PresetNavi.Name = "Trv_PresetNavi"
        Me.Trv_PresetNavi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Basic", 0, 1) With {.Name = "Basic", .Tag = "EDIT1"}, New System.Windows.Forms.TreeNode("Measurement", 0, 1) With {.Name = "Measurement", .Tag = "EDIT2"}, New System.Windows.Forms.TreeNode("Recording", 0, 1) With {.Name = "Rec", .Tag = "EDIT3"}, New System.Windows.Forms.TreeNode("Other", 0, 1) With {.Name = "Other", .Tag = "EDIT4"}})
        Me.Trv_PresetNavi.ShowLines = False
        Me.Trv_PresetNavi.ShowPlusMinus = False
        Me.Trv_PresetNavi.ShowRootLines = False
        '
        'Iml_Select
        '
        Me.Iml_Select.ImageStream = CType(resources.GetObject("Iml_Select.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Iml_Select.TransparentColor = System.Drawing.Color.Transparent
        Me.Iml_Select.Images.SetKeyName(0, "arrow_off.png")
        Me.Iml_Select.Images.SetKeyName(1, "arrow_on.png")
        '
        'Dgr_PresetList
        '
        Me.Dgr_PresetList.AllowUserToAddRows = False
        Me.Dgr_PresetList.AllowUserToDeleteRows = False
        Me.Dgr_PresetList.AllowUserToResizeRows = False
        Me.Dgr_PresetList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Dgr_PresetList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Dgr_PresetList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        resources.ApplyResources(Me.Dgr_PresetList, "Dgr_PresetList")
        Me.Dgr_PresetList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullPathFileName, Me.FileName, Me.Caption, Me.UpdateTime})
        Me.Dgr_PresetList.MultiSelect = False
        Me.Dgr_PresetList.Name = "Dgr_PresetList"
        Me.Dgr_PresetList.ReadOnly = True
        Me.Dgr_PresetList.RowHeadersVisible = False
        Me.Dgr_PresetList.RowTemplate.Height = 21
        Me.Dgr_PresetList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'FullPathFileName
        '
        resources.ApplyResources(Me.FullPathFileName, "FullPathFileName")
        Me.FullPathFileName.Name = "FullPathFileName"
        Me.FullPathFileName.ReadOnly = True
        Me.FullPathFileName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FileName
        '
        resources.ApplyResources(Me.FileName, "FileName")
        Me.FileName.Name = "FileName"
        Me.FileName.ReadOnly = True
        '
        'Caption
        '
        resources.ApplyResources(Me.Caption, "Caption")
        Me.Caption.Name = "Caption"
        Me.Caption.ReadOnly = True
        '
        'UpdateTime
        '
        Me.UpdateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.UpdateTime, "UpdateTime")
        Me.UpdateTime.Name = "UpdateTime"
        Me.UpdateTime.ReadOnly = True
        Me.UpdateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Grp_PresetMain
        '
        Me.Grp_PresetMain.Controls.Add(Me.Spl_PresetMain)
        Me.Grp_PresetMain.Controls.Add(Me.Tst_PresetMain)
        resources.ApplyResources(Me.Grp_PresetMain, "Grp_PresetMain")
        Me.Grp_PresetMain.Name = "Grp_PresetMain"
        Me.Grp_PresetMain.TabStop = False
        '
        'Tst_PresetMain
        '
        resources.ApplyResources(Me.Tst_PresetMain, "Tst_PresetMain")
        Me.Tst_PresetMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tst_PresetMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tst_PresetMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_PresetNew, Me.Tsb_PresetDel, Me.Tsb_PresetSave, Me.Tsb_Refresh, Me.ToolStripSeparator1, Me.Tsb_PresetImp, Me.Tsb_PresetExp, Me.ToolStripSeparator2, Me.Tsb_PresetReset, Me.ToolStripSeparator3, Me.Tsb_PCTimeSet})
        Me.Tst_PresetMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Tst_PresetMain.Name = "Tst_PresetMain"
        Me.Tst_PresetMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Tst_PresetMain.Stretch = True
        '
        'Tsb_PresetNew
        '
        Me.Tsb_PresetNew.Image = My.Resources.Resources.add32
        resources.ApplyResources(Me.Tsb_PresetNew, "Tsb_PresetNew")
        Me.Tsb_PresetNew.Name = "Tsb_PresetNew"
        '
        'Tsb_PresetDel
        '
        Me.Tsb_PresetDel.Image = My.Resources.Resources.delete32
        resources.ApplyResources(Me.Tsb_PresetDel, "Tsb_PresetDel")
        Me.Tsb_PresetDel.Name = "Tsb_PresetDel"
        '
        'Tsb_PresetSave
        '
        Me.Tsb_PresetSave.Image = My.Resources.Resources.document32
        resources.ApplyResources(Me.Tsb_PresetSave, "Tsb_PresetSave")
        Me.Tsb_PresetSave.Name = "Tsb_PresetSave"
        '
        'Tsb_Refresh
        '
        Me.Tsb_Refresh.Image = My.Resources.Resources.editcancel32
        resources.ApplyResources(Me.Tsb_Refresh, "Tsb_Refresh")
        Me.Tsb_Refresh.Name = "Tsb_Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tsb_PresetImp
        '
        Me.Tsb_PresetImp.Image = My.Resources.Resources.import32
        resources.ApplyResources(Me.Tsb_PresetImp, "Tsb_PresetImp")
        Me.Tsb_PresetImp.Name = "Tsb_PresetImp"
        '
        'Tsb_PresetExp
        '
        Me.Tsb_PresetExp.Image = My.Resources.Resources.export32
        resources.ApplyResources(Me.Tsb_PresetExp, "Tsb_PresetExp")
        Me.Tsb_PresetExp.Name = "Tsb_PresetExp"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Tsb_PresetReset
        '
        Me.Tsb_PresetReset.Image = My.Resources.Resources.reset32
        resources.ApplyResources(Me.Tsb_PresetReset, "Tsb_PresetReset")
        Me.Tsb_PresetReset.Name = "Tsb_PresetReset"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'Tsb_PCTimeSet
        '
        resources.ApplyResources(Me.Tsb_PCTimeSet, "Tsb_PCTimeSet")
        Me.Tsb_PCTimeSet.Name = "Tsb_PCTimeSet"
        '
        'Pnl_PresetEdit1
        '
        Me.Pnl_PresetEdit1.Controls.Add(Me.Grp_PresetEdit1)
        resources.ApplyResources(Me.Pnl_PresetEdit1, "Pnl_PresetEdit1")
        Me.Pnl_PresetEdit1.Name = "Pnl_PresetEdit1"
        '
        'Grp_PresetEdit1
        '
        Me.Grp_PresetEdit1.Controls.Add(Me.Panel15)
        resources.ApplyResources(Me.Grp_PresetEdit1, "Grp_PresetEdit1")
        Me.Grp_PresetEdit1.Name = "Grp_PresetEdit1"
        Me.Grp_PresetEdit1.TabStop = False
        '
        'Panel15
        '
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Controls.Add(Me.Label28)
        Me.Panel15.Controls.Add(Me.Grp_ChannelEdit2)
        Me.Panel15.Controls.Add(Me.Cmb_Frequency)
        Me.Panel15.Controls.Add(Me.Label25)
        Me.Panel15.Controls.Add(Me.Num_NominalVoltage)
        Me.Panel15.Controls.Add(Me.Label27)
        Me.Panel15.Controls.Add(Me.Cmb_DCRange)
        Me.Panel15.Controls.Add(Me.Btn_WiringImg)
        Me.Panel15.Controls.Add(Me.Rad_Clamp_OFF)
        Me.Panel15.Controls.Add(Me.Lbl_Clamp)
        Me.Panel15.Controls.Add(Me.Rad_Clamp_ON)
        Me.Panel15.Controls.Add(Me.Lbl_VtRatio)
        Me.Panel15.Controls.Add(Me.Num_VtRatio)
        Me.Panel15.Controls.Add(Me.Lbl_DCRange)
        Me.Panel15.Controls.Add(Me.Cmb_VoltRange)
        Me.Panel15.Controls.Add(Me.Lbl_Wiring)
        Me.Panel15.Controls.Add(Me.Cmb_Wiring)
        Me.Panel15.Name = "Panel15"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Grp_ChannelEdit2
        '
        Me.Grp_ChannelEdit2.Controls.Add(Me.Cmb_SensorType_2)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Num_CtRatio_2)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Lbl_Channel_1)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Cmb_CurrentRange_2)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Lbl_Channel_2)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Lbl_Channel_4)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Lbl_Channel_3)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Cmb_SensorType_1)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Label29)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Num_CtRatio_1)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Label30)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Cmb_CurrentRange_1)
        Me.Grp_ChannelEdit2.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.Grp_ChannelEdit2, "Grp_ChannelEdit2")
        Me.Grp_ChannelEdit2.Name = "Grp_ChannelEdit2"
        Me.Grp_ChannelEdit2.TabStop = False
        '
        'Cmb_SensorType_2
        '
        Me.Cmb_SensorType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_SensorType_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cmb_SensorType_2.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_SensorType_2, "Cmb_SensorType_2")
        Me.Cmb_SensorType_2.Name = "Cmb_SensorType_2"
        '
        'Num_CtRatio_2
        '
        Me.Num_CtRatio_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_CtRatio_2.DecimalPlaces = 2
        Me.Num_CtRatio_2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.Num_CtRatio_2, "Num_CtRatio_2")
        Me.Num_CtRatio_2.Maximum = New Decimal(New Integer() {999999, 0, 0, 131072})
        Me.Num_CtRatio_2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Num_CtRatio_2.Name = "Num_CtRatio_2"
        Me.Num_CtRatio_2.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'Lbl_Channel_1
        '
        resources.ApplyResources(Me.Lbl_Channel_1, "Lbl_Channel_1")
        Me.Lbl_Channel_1.Name = "Lbl_Channel_1"
        '
        'Cmb_CurrentRange_2
        '
        Me.Cmb_CurrentRange_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_CurrentRange_2.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_CurrentRange_2, "Cmb_CurrentRange_2")
        Me.Cmb_CurrentRange_2.Name = "Cmb_CurrentRange_2"
        '
        'Lbl_Channel_2
        '
        resources.ApplyResources(Me.Lbl_Channel_2, "Lbl_Channel_2")
        Me.Lbl_Channel_2.Name = "Lbl_Channel_2"
        '
        'Lbl_Channel_4
        '
        resources.ApplyResources(Me.Lbl_Channel_4, "Lbl_Channel_4")
        Me.Lbl_Channel_4.Name = "Lbl_Channel_4"
        '
        'Lbl_Channel_3
        '
        resources.ApplyResources(Me.Lbl_Channel_3, "Lbl_Channel_3")
        Me.Lbl_Channel_3.Name = "Lbl_Channel_3"
        '
        'Cmb_SensorType_1
        '
        Me.Cmb_SensorType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_SensorType_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cmb_SensorType_1.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_SensorType_1, "Cmb_SensorType_1")
        Me.Cmb_SensorType_1.Name = "Cmb_SensorType_1"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Num_CtRatio_1
        '
        Me.Num_CtRatio_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_CtRatio_1.DecimalPlaces = 2
        Me.Num_CtRatio_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.Num_CtRatio_1, "Num_CtRatio_1")
        Me.Num_CtRatio_1.Maximum = New Decimal(New Integer() {999999, 0, 0, 131072})
        Me.Num_CtRatio_1.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Num_CtRatio_1.Name = "Num_CtRatio_1"
        Me.Num_CtRatio_1.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Cmb_CurrentRange_1
        '
        Me.Cmb_CurrentRange_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_CurrentRange_1.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_CurrentRange_1, "Cmb_CurrentRange_1")
        Me.Cmb_CurrentRange_1.Name = "Cmb_CurrentRange_1"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Cmb_Frequency
        '
        Me.Cmb_Frequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Frequency.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_Frequency, "Cmb_Frequency")
        Me.Cmb_Frequency.Name = "Cmb_Frequency"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Num_NominalVoltage
        '
        Me.Num_NominalVoltage.InterceptArrowKeys = False
        resources.ApplyResources(Me.Num_NominalVoltage, "Num_NominalVoltage")
        Me.Num_NominalVoltage.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.Num_NominalVoltage.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Num_NominalVoltage.Name = "Num_NominalVoltage"
        Me.Num_NominalVoltage.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Cmb_DCRange
        '
        Me.Cmb_DCRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DCRange.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DCRange, "Cmb_DCRange")
        Me.Cmb_DCRange.Name = "Cmb_DCRange"
        '
        'Btn_WiringImg
        '
        resources.ApplyResources(Me.Btn_WiringImg, "Btn_WiringImg")
        Me.Btn_WiringImg.Name = "Btn_WiringImg"
        Me.Btn_WiringImg.UseVisualStyleBackColor = True
        '
        'Rad_Clamp_OFF
        '
        resources.ApplyResources(Me.Rad_Clamp_OFF, "Rad_Clamp_OFF")
        Me.Rad_Clamp_OFF.Name = "Rad_Clamp_OFF"
        Me.Rad_Clamp_OFF.UseVisualStyleBackColor = True
        '
        'Lbl_Clamp
        '
        resources.ApplyResources(Me.Lbl_Clamp, "Lbl_Clamp")
        Me.Lbl_Clamp.Name = "Lbl_Clamp"
        '
        'Rad_Clamp_ON
        '
        resources.ApplyResources(Me.Rad_Clamp_ON, "Rad_Clamp_ON")
        Me.Rad_Clamp_ON.Checked = True
        Me.Rad_Clamp_ON.Name = "Rad_Clamp_ON"
        Me.Rad_Clamp_ON.TabStop = True
        Me.Rad_Clamp_ON.UseVisualStyleBackColor = True
        '
        'Lbl_VtRatio
        '
        resources.ApplyResources(Me.Lbl_VtRatio, "Lbl_VtRatio")
        Me.Lbl_VtRatio.Name = "Lbl_VtRatio"
        '
        'Num_VtRatio
        '
        Me.Num_VtRatio.DecimalPlaces = 2
        Me.Num_VtRatio.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.Num_VtRatio, "Num_VtRatio")
        Me.Num_VtRatio.Maximum = New Decimal(New Integer() {999999, 0, 0, 131072})
        Me.Num_VtRatio.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Num_VtRatio.Name = "Num_VtRatio"
        Me.Num_VtRatio.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Lbl_DCRange
        '
        resources.ApplyResources(Me.Lbl_DCRange, "Lbl_DCRange")
        Me.Lbl_DCRange.Name = "Lbl_DCRange"
        '
        'Cmb_VoltRange
        '
        Me.Cmb_VoltRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_VoltRange.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_VoltRange, "Cmb_VoltRange")
        Me.Cmb_VoltRange.Name = "Cmb_VoltRange"
        '
        'Lbl_Wiring
        '
        resources.ApplyResources(Me.Lbl_Wiring, "Lbl_Wiring")
        Me.Lbl_Wiring.Name = "Lbl_Wiring"
        '
        'Cmb_Wiring
        '
        Me.Cmb_Wiring.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Wiring.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_Wiring, "Cmb_Wiring")
        Me.Cmb_Wiring.Name = "Cmb_Wiring"
        '
        'Pnl_PresetEdit2
        '
        Me.Pnl_PresetEdit2.Controls.Add(Me.Grp_PresetEdit2)
        resources.ApplyResources(Me.Pnl_PresetEdit2, "Pnl_PresetEdit2")
        Me.Pnl_PresetEdit2.Name = "Pnl_PresetEdit2"
        '
        'Grp_PresetEdit2
        '
        Me.Grp_PresetEdit2.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Grp_PresetEdit2, "Grp_PresetEdit2")
        Me.Grp_PresetEdit2.Name = "Grp_PresetEdit2"
        Me.Grp_PresetEdit2.TabStop = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Chk_InrushCurrent)
        Me.Panel2.Controls.Add(Me.Chk_Intrupt)
        Me.Panel2.Controls.Add(Me.Chk_Dip)
        Me.Panel2.Controls.Add(Me.Chk_Swell)
        Me.Panel2.Controls.Add(Me.Chk_Transient)
        Me.Panel2.Controls.Add(Me.Btn_Harmonic_PermissibleRange_Edit)
        Me.Panel2.Controls.Add(Me.Label67)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Cmb_DemandWarningCycle)
        Me.Panel2.Controls.Add(Me.Num_InrushCurrent)
        Me.Panel2.Controls.Add(Me.Num_Intrupt)
        Me.Panel2.Controls.Add(Me.Num_Dip)
        Me.Panel2.Controls.Add(Me.Num_Swell)
        Me.Panel2.Controls.Add(Me.Num_Transient)
        Me.Panel2.Controls.Add(Me.Num_PACondenser_PowerFactor)
        Me.Panel2.Controls.Add(Me.Num_Hysteresis)
        Me.Panel2.Controls.Add(Me.Num_DemandVal)
        Me.Panel2.Controls.Add(Me.Cmb_DemandUnit)
        Me.Panel2.Controls.Add(Me.Lbl_InrushCurrent_Range)
        Me.Panel2.Controls.Add(Me.Lbl_Intrupt_Range)
        Me.Panel2.Controls.Add(Me.Lbl_Dip_Range)
        Me.Panel2.Controls.Add(Me.Lbl_InrushCurrent_Value)
        Me.Panel2.Controls.Add(Me.Lbl_Intrupt_Value)
        Me.Panel2.Controls.Add(Me.Lbl_Dip_Value)
        Me.Panel2.Controls.Add(Me.Lbl_Transient_Value)
        Me.Panel2.Controls.Add(Me.Lbl_Swell_Value)
        Me.Panel2.Controls.Add(Me.Lbl_Swell_Range)
        Me.Panel2.Controls.Add(Me.Lbl_Transient_Range)
        Me.Panel2.Controls.Add(Me.Lbl_PACondenser_PF_Range)
        Me.Panel2.Controls.Add(Me.Lbl_Hysteresis_Range)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.Label79)
        Me.Panel2.Controls.Add(Me.Label76)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Controls.Add(Me.Label70)
        Me.Panel2.Controls.Add(Me.Label97)
        Me.Panel2.Controls.Add(Me.Label66)
        Me.Panel2.Controls.Add(Me.Label65)
        Me.Panel2.Controls.Add(Me.Label68)
        Me.Panel2.Controls.Add(Me.Cmb_DemandMeasureCycle)
        Me.Panel2.Controls.Add(Me.Panel17)
        Me.Panel2.Controls.Add(Me.Panel18)
        Me.Panel2.Controls.Add(Me.Panel16)
        Me.Panel2.Controls.Add(Me.Label96)
        Me.Panel2.Controls.Add(Me.Label63)
        Me.Panel2.Controls.Add(Me.Label92)
        Me.Panel2.Controls.Add(Me.Label69)
        Me.Panel2.Controls.Add(Me.Label72)
        Me.Panel2.Name = "Panel2"
        '
        'Chk_InrushCurrent
        '
        resources.ApplyResources(Me.Chk_InrushCurrent, "Chk_InrushCurrent")
        Me.Chk_InrushCurrent.Name = "Chk_InrushCurrent"
        Me.Chk_InrushCurrent.Tag = "0"
        Me.Chk_InrushCurrent.UseVisualStyleBackColor = True
        '
        'Chk_Intrupt
        '
        resources.ApplyResources(Me.Chk_Intrupt, "Chk_Intrupt")
        Me.Chk_Intrupt.Name = "Chk_Intrupt"
        Me.Chk_Intrupt.Tag = "0"
        Me.Chk_Intrupt.UseVisualStyleBackColor = True
        '
        'Chk_Dip
        '
        resources.ApplyResources(Me.Chk_Dip, "Chk_Dip")
        Me.Chk_Dip.Name = "Chk_Dip"
        Me.Chk_Dip.Tag = "0"
        Me.Chk_Dip.UseVisualStyleBackColor = True
        '
        'Chk_Swell
        '
        resources.ApplyResources(Me.Chk_Swell, "Chk_Swell")
        Me.Chk_Swell.Name = "Chk_Swell"
        Me.Chk_Swell.Tag = "0"
        Me.Chk_Swell.UseVisualStyleBackColor = True
        '
        'Chk_Transient
        '
        resources.ApplyResources(Me.Chk_Transient, "Chk_Transient")
        Me.Chk_Transient.Name = "Chk_Transient"
        Me.Chk_Transient.Tag = "0"
        Me.Chk_Transient.UseVisualStyleBackColor = True
        '
        'Btn_Harmonic_PermissibleRange_Edit
        '
        resources.ApplyResources(Me.Btn_Harmonic_PermissibleRange_Edit, "Btn_Harmonic_PermissibleRange_Edit")
        Me.Btn_Harmonic_PermissibleRange_Edit.Name = "Btn_Harmonic_PermissibleRange_Edit"
        Me.Btn_Harmonic_PermissibleRange_Edit.UseVisualStyleBackColor = True
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Cmb_DemandWarningCycle
        '
        Me.Cmb_DemandWarningCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DemandWarningCycle.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DemandWarningCycle, "Cmb_DemandWarningCycle")
        Me.Cmb_DemandWarningCycle.Name = "Cmb_DemandWarningCycle"
        '
        'Num_InrushCurrent
        '
        resources.ApplyResources(Me.Num_InrushCurrent, "Num_InrushCurrent")
        Me.Num_InrushCurrent.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.Num_InrushCurrent.Name = "Num_InrushCurrent"
        Me.Num_InrushCurrent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Num_Intrupt
        '
        resources.ApplyResources(Me.Num_Intrupt, "Num_Intrupt")
        Me.Num_Intrupt.Name = "Num_Intrupt"
        Me.Num_Intrupt.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Num_Dip
        '
        resources.ApplyResources(Me.Num_Dip, "Num_Dip")
        Me.Num_Dip.Name = "Num_Dip"
        Me.Num_Dip.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Num_Swell
        '
        resources.ApplyResources(Me.Num_Swell, "Num_Swell")
        Me.Num_Swell.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.Num_Swell.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Num_Swell.Name = "Num_Swell"
        Me.Num_Swell.Value = New Decimal(New Integer() {110, 0, 0, 0})
        '
        'Num_Transient
        '
        resources.ApplyResources(Me.Num_Transient, "Num_Transient")
        Me.Num_Transient.Maximum = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.Num_Transient.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Num_Transient.Name = "Num_Transient"
        Me.Num_Transient.Value = New Decimal(New Integer() {210, 0, 0, 0})
        '
        'Num_PACondenser_PowerFactor
        '
        Me.Num_PACondenser_PowerFactor.DecimalPlaces = 3
        Me.Num_PACondenser_PowerFactor.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.Num_PACondenser_PowerFactor, "Num_PACondenser_PowerFactor")
        Me.Num_PACondenser_PowerFactor.Maximum = New Decimal(New Integer() {1000, 0, 0, 196608})
        Me.Num_PACondenser_PowerFactor.Minimum = New Decimal(New Integer() {500, 0, 0, 196608})
        Me.Num_PACondenser_PowerFactor.Name = "Num_PACondenser_PowerFactor"
        Me.Num_PACondenser_PowerFactor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Num_Hysteresis
        '
        resources.ApplyResources(Me.Num_Hysteresis, "Num_Hysteresis")
        Me.Num_Hysteresis.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Num_Hysteresis.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Num_Hysteresis.Name = "Num_Hysteresis"
        Me.Num_Hysteresis.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Num_DemandVal
        '
        Me.Num_DemandVal.DecimalPlaces = 1
        Me.Num_DemandVal.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_DemandVal, "Num_DemandVal")
        Me.Num_DemandVal.Maximum = New Decimal(New Integer() {9999, 0, 0, 65536})
        Me.Num_DemandVal.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Num_DemandVal.Name = "Num_DemandVal"
        Me.Num_DemandVal.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Cmb_DemandUnit
        '
        Me.Cmb_DemandUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DemandUnit.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DemandUnit, "Cmb_DemandUnit")
        Me.Cmb_DemandUnit.Name = "Cmb_DemandUnit"
        '
        'Lbl_InrushCurrent_Range
        '
        resources.ApplyResources(Me.Lbl_InrushCurrent_Range, "Lbl_InrushCurrent_Range")
        Me.Lbl_InrushCurrent_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_InrushCurrent_Range.Name = "Lbl_InrushCurrent_Range"
        '
        'Lbl_Intrupt_Range
        '
        resources.ApplyResources(Me.Lbl_Intrupt_Range, "Lbl_Intrupt_Range")
        Me.Lbl_Intrupt_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_Intrupt_Range.Name = "Lbl_Intrupt_Range"
        '
        'Lbl_Dip_Range
        '
        resources.ApplyResources(Me.Lbl_Dip_Range, "Lbl_Dip_Range")
        Me.Lbl_Dip_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_Dip_Range.Name = "Lbl_Dip_Range"
        '
        'Lbl_InrushCurrent_Value
        '
        resources.ApplyResources(Me.Lbl_InrushCurrent_Value, "Lbl_InrushCurrent_Value")
        Me.Lbl_InrushCurrent_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_InrushCurrent_Value.Name = "Lbl_InrushCurrent_Value"
        '
        'Lbl_Intrupt_Value
        '
        resources.ApplyResources(Me.Lbl_Intrupt_Value, "Lbl_Intrupt_Value")
        Me.Lbl_Intrupt_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Intrupt_Value.Name = "Lbl_Intrupt_Value"
        '
        'Lbl_Dip_Value
        '
        resources.ApplyResources(Me.Lbl_Dip_Value, "Lbl_Dip_Value")
        Me.Lbl_Dip_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Dip_Value.Name = "Lbl_Dip_Value"
        '
        'Lbl_Transient_Value
        '
        resources.ApplyResources(Me.Lbl_Transient_Value, "Lbl_Transient_Value")
        Me.Lbl_Transient_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Transient_Value.Name = "Lbl_Transient_Value"
        '
        'Lbl_Swell_Value
        '
        resources.ApplyResources(Me.Lbl_Swell_Value, "Lbl_Swell_Value")
        Me.Lbl_Swell_Value.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Swell_Value.Name = "Lbl_Swell_Value"
        '
        'Lbl_Swell_Range
        '
        resources.ApplyResources(Me.Lbl_Swell_Range, "Lbl_Swell_Range")
        Me.Lbl_Swell_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_Swell_Range.Name = "Lbl_Swell_Range"
        '
        'Lbl_Transient_Range
        '
        resources.ApplyResources(Me.Lbl_Transient_Range, "Lbl_Transient_Range")
        Me.Lbl_Transient_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_Transient_Range.Name = "Lbl_Transient_Range"
        '
        'Lbl_PACondenser_PF_Range
        '
        resources.ApplyResources(Me.Lbl_PACondenser_PF_Range, "Lbl_PACondenser_PF_Range")
        Me.Lbl_PACondenser_PF_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_PACondenser_PF_Range.Name = "Lbl_PACondenser_PF_Range"
        '
        'Lbl_Hysteresis_Range
        '
        resources.ApplyResources(Me.Lbl_Hysteresis_Range, "Lbl_Hysteresis_Range")
        Me.Lbl_Hysteresis_Range.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Lbl_Hysteresis_Range.Name = "Lbl_Hysteresis_Range"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.Name = "Label97"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Cmb_DemandMeasureCycle
        '
        Me.Cmb_DemandMeasureCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DemandMeasureCycle.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DemandMeasureCycle, "Cmb_DemandMeasureCycle")
        Me.Cmb_DemandMeasureCycle.Name = "Cmb_DemandMeasureCycle"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Rad_Harmonic_MaxHold_OFF)
        Me.Panel17.Controls.Add(Me.Label56)
        Me.Panel17.Controls.Add(Me.Rad_Harmonic_MaxHold_ON)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'Rad_Harmonic_MaxHold_OFF
        '
        resources.ApplyResources(Me.Rad_Harmonic_MaxHold_OFF, "Rad_Harmonic_MaxHold_OFF")
        Me.Rad_Harmonic_MaxHold_OFF.Name = "Rad_Harmonic_MaxHold_OFF"
        Me.Rad_Harmonic_MaxHold_OFF.UseVisualStyleBackColor = True
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Rad_Harmonic_MaxHold_ON
        '
        resources.ApplyResources(Me.Rad_Harmonic_MaxHold_ON, "Rad_Harmonic_MaxHold_ON")
        Me.Rad_Harmonic_MaxHold_ON.Checked = True
        Me.Rad_Harmonic_MaxHold_ON.Name = "Rad_Harmonic_MaxHold_ON"
        Me.Rad_Harmonic_MaxHold_ON.TabStop = True
        Me.Rad_Harmonic_MaxHold_ON.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Rad_Flicker_Filter_100V)
        Me.Panel18.Controls.Add(Me.Rad_Flicker_Filter_120V)
        Me.Panel18.Controls.Add(Me.Label93)
        Me.Panel18.Controls.Add(Me.Rad_Flicker_Filter_220V)
        Me.Panel18.Controls.Add(Me.Rad_Flicker_Filter_230V)
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Name = "Panel18"
        '
        'Rad_Flicker_Filter_100V
        '
        resources.ApplyResources(Me.Rad_Flicker_Filter_100V, "Rad_Flicker_Filter_100V")
        Me.Rad_Flicker_Filter_100V.Name = "Rad_Flicker_Filter_100V"
        Me.Rad_Flicker_Filter_100V.UseVisualStyleBackColor = True
        '
        'Rad_Flicker_Filter_120V
        '
        resources.ApplyResources(Me.Rad_Flicker_Filter_120V, "Rad_Flicker_Filter_120V")
        Me.Rad_Flicker_Filter_120V.Checked = True
        Me.Rad_Flicker_Filter_120V.Name = "Rad_Flicker_Filter_120V"
        Me.Rad_Flicker_Filter_120V.TabStop = True
        Me.Rad_Flicker_Filter_120V.UseVisualStyleBackColor = True
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'Rad_Flicker_Filter_220V
        '
        resources.ApplyResources(Me.Rad_Flicker_Filter_220V, "Rad_Flicker_Filter_220V")
        Me.Rad_Flicker_Filter_220V.Name = "Rad_Flicker_Filter_220V"
        Me.Rad_Flicker_Filter_220V.UseVisualStyleBackColor = True
        '
        'Rad_Flicker_Filter_230V
        '
        resources.ApplyResources(Me.Rad_Flicker_Filter_230V, "Rad_Flicker_Filter_230V")
        Me.Rad_Flicker_Filter_230V.Name = "Rad_Flicker_Filter_230V"
        Me.Rad_Flicker_Filter_230V.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Rad_Harmonic_THD_R)
        Me.Panel16.Controls.Add(Me.Label54)
        Me.Panel16.Controls.Add(Me.Rad_Harmonic_THD_F)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        '
        'Rad_Harmonic_THD_R
        '
        resources.ApplyResources(Me.Rad_Harmonic_THD_R, "Rad_Harmonic_THD_R")
        Me.Rad_Harmonic_THD_R.Name = "Rad_Harmonic_THD_R"
        Me.Rad_Harmonic_THD_R.UseVisualStyleBackColor = True
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'Rad_Harmonic_THD_F
        '
        resources.ApplyResources(Me.Rad_Harmonic_THD_F, "Rad_Harmonic_THD_F")
        Me.Rad_Harmonic_THD_F.Checked = True
        Me.Rad_Harmonic_THD_F.Name = "Rad_Harmonic_THD_F"
        Me.Rad_Harmonic_THD_F.TabStop = True
        Me.Rad_Harmonic_THD_F.UseVisualStyleBackColor = True
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Pnl_PresetEdit4
        '
        Me.Pnl_PresetEdit4.Controls.Add(Me.Grp_PresetEdit4)
        resources.ApplyResources(Me.Pnl_PresetEdit4, "Pnl_PresetEdit4")
        Me.Pnl_PresetEdit4.Name = "Pnl_PresetEdit4"
        '
        'Grp_PresetEdit4
        '
        Me.Grp_PresetEdit4.Controls.Add(Me.Label4)
        Me.Grp_PresetEdit4.Controls.Add(Me.Cmb_DateFormat)
        Me.Grp_PresetEdit4.Controls.Add(Me.Label2)
        Me.Grp_PresetEdit4.Controls.Add(Me.Cmb_Language)
        Me.Grp_PresetEdit4.Controls.Add(Me.Label22)
        Me.Grp_PresetEdit4.Controls.Add(Me.Txt_IdNumber2)
        Me.Grp_PresetEdit4.Controls.Add(Me.Txt_IdNumber1)
        Me.Grp_PresetEdit4.Controls.Add(Me.Label11)
        Me.Grp_PresetEdit4.Controls.Add(Me.Label26)
        Me.Grp_PresetEdit4.Controls.Add(Me.Rad_Buzzer_OFF)
        Me.Grp_PresetEdit4.Controls.Add(Me.Rad_Buzzer_ON)
        resources.ApplyResources(Me.Grp_PresetEdit4, "Grp_PresetEdit4")
        Me.Grp_PresetEdit4.Name = "Grp_PresetEdit4"
        Me.Grp_PresetEdit4.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Cmb_DateFormat
        '
        Me.Cmb_DateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DateFormat.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DateFormat, "Cmb_DateFormat")
        Me.Cmb_DateFormat.Name = "Cmb_DateFormat"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Cmb_Language
        '
        Me.Cmb_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Language.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_Language, "Cmb_Language")
        Me.Cmb_Language.Name = "Cmb_Language"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Txt_IdNumber2
        '
        resources.ApplyResources(Me.Txt_IdNumber2, "Txt_IdNumber2")
        Me.Txt_IdNumber2.Name = "Txt_IdNumber2"
        '
        'Txt_IdNumber1
        '
        resources.ApplyResources(Me.Txt_IdNumber1, "Txt_IdNumber1")
        Me.Txt_IdNumber1.Name = "Txt_IdNumber1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Rad_Buzzer_OFF
        '
        resources.ApplyResources(Me.Rad_Buzzer_OFF, "Rad_Buzzer_OFF")
        Me.Rad_Buzzer_OFF.Name = "Rad_Buzzer_OFF"
        Me.Rad_Buzzer_OFF.UseVisualStyleBackColor = True
        '
        'Rad_Buzzer_ON
        '
        resources.ApplyResources(Me.Rad_Buzzer_ON, "Rad_Buzzer_ON")
        Me.Rad_Buzzer_ON.Checked = True
        Me.Rad_Buzzer_ON.Name = "Rad_Buzzer_ON"
        Me.Rad_Buzzer_ON.TabStop = True
        Me.Rad_Buzzer_ON.UseVisualStyleBackColor = True
        '
        'Pnl_PresetEdit3
        '
        Me.Pnl_PresetEdit3.Controls.Add(Me.Grp_PresetEdit3)
        resources.ApplyResources(Me.Pnl_PresetEdit3, "Pnl_PresetEdit3")
        Me.Pnl_PresetEdit3.Name = "Pnl_PresetEdit3"
        '
        'Grp_PresetEdit3
        '
        Me.Grp_PresetEdit3.Controls.Add(Me.Panel19)
        resources.ApplyResources(Me.Grp_PresetEdit3, "Grp_PresetEdit3")
        Me.Grp_PresetEdit3.Name = "Grp_PresetEdit3"
        Me.Grp_PresetEdit3.TabStop = False
        '
        'Panel19
        '
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Controls.Add(Me.GroupBox1)
        Me.Panel19.Controls.Add(Me.Grp_Krk)
        Me.Panel19.Name = "Panel19"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Rad_INP_Record)
        Me.Panel4.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Rad_INP_Record
        '
        resources.ApplyResources(Me.Rad_INP_Record, "Rad_INP_Record")
        Me.Rad_INP_Record.Checked = True
        Me.Rad_INP_Record.Name = "Rad_INP_Record"
        Me.Rad_INP_Record.TabStop = True
        Me.Rad_INP_Record.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Rad_INH_Record_OFF)
        Me.Panel3.Controls.Add(Me.Rad_INH_Record_ON)
        Me.Panel3.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Rad_INH_Record_OFF
        '
        resources.ApplyResources(Me.Rad_INH_Record_OFF, "Rad_INH_Record_OFF")
        Me.Rad_INH_Record_OFF.Checked = True
        Me.Rad_INH_Record_OFF.Name = "Rad_INH_Record_OFF"
        Me.Rad_INH_Record_OFF.TabStop = True
        Me.Rad_INH_Record_OFF.UseVisualStyleBackColor = True
        '
        'Rad_INH_Record_ON
        '
        resources.ApplyResources(Me.Rad_INH_Record_ON, "Rad_INH_Record_ON")
        Me.Rad_INH_Record_ON.Name = "Rad_INH_Record_ON"
        Me.Rad_INH_Record_ON.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Rad_EVT_Record_OFF)
        Me.Panel1.Controls.Add(Me.Rad_EVT_Record_ON)
        Me.Panel1.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Rad_EVT_Record_OFF
        '
        resources.ApplyResources(Me.Rad_EVT_Record_OFF, "Rad_EVT_Record_OFF")
        Me.Rad_EVT_Record_OFF.Checked = True
        Me.Rad_EVT_Record_OFF.Name = "Rad_EVT_Record_OFF"
        Me.Rad_EVT_Record_OFF.TabStop = True
        Me.Rad_EVT_Record_OFF.UseVisualStyleBackColor = True
        '
        'Rad_EVT_Record_ON
        '
        resources.ApplyResources(Me.Rad_EVT_Record_ON, "Rad_EVT_Record_ON")
        Me.Rad_EVT_Record_ON.Name = "Rad_EVT_Record_ON"
        Me.Rad_EVT_Record_ON.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Grp_Krk
        '
        Me.Grp_Krk.Controls.Add(Me.Label15)
        Me.Grp_Krk.Controls.Add(Me.Cmb_SaveLocation)
        Me.Grp_Krk.Controls.Add(Me.Label1)
        Me.Grp_Krk.Controls.Add(Me.Label16)
        Me.Grp_Krk.Controls.Add(Me.Label32)
        Me.Grp_Krk.Controls.Add(Me.Cmb_MachineInterval)
        Me.Grp_Krk.Controls.Add(Me.Rad_JknFlg)
        Me.Grp_Krk.Controls.Add(Me.Rad_SydFlg)
        Me.Grp_Krk.Controls.Add(Me.Dtp_RzkEndTime)
        Me.Grp_Krk.Controls.Add(Me.Rad_RzkFlg)
        Me.Grp_Krk.Controls.Add(Me.Label34)
        Me.Grp_Krk.Controls.Add(Me.Dtp_RzkEndDate)
        Me.Grp_Krk.Controls.Add(Me.Dtp_JknEndTime)
        Me.Grp_Krk.Controls.Add(Me.Dtp_RzkStaTime)
        Me.Grp_Krk.Controls.Add(Me.Dtp_JknEndDate)
        Me.Grp_Krk.Controls.Add(Me.Dtp_RzkStaDate)
        Me.Grp_Krk.Controls.Add(Me.Dtp_JknStaTime)
        Me.Grp_Krk.Controls.Add(Me.Label39)
        Me.Grp_Krk.Controls.Add(Me.Dtp_JknStaDate)
        Me.Grp_Krk.Controls.Add(Me.Label40)
        Me.Grp_Krk.Controls.Add(Me.Label37)
        Me.Grp_Krk.Controls.Add(Me.Label38)
        resources.ApplyResources(Me.Grp_Krk, "Grp_Krk")
        Me.Grp_Krk.Name = "Grp_Krk"
        Me.Grp_Krk.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Cmb_SaveLocation
        '
        Me.Cmb_SaveLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_SaveLocation.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_SaveLocation, "Cmb_SaveLocation")
        Me.Cmb_SaveLocation.Name = "Cmb_SaveLocation"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Cmb_MachineInterval
        '
        Me.Cmb_MachineInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_MachineInterval.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_MachineInterval, "Cmb_MachineInterval")
        Me.Cmb_MachineInterval.Name = "Cmb_MachineInterval"
        '
        'Rad_JknFlg
        '
        resources.ApplyResources(Me.Rad_JknFlg, "Rad_JknFlg")
        Me.Rad_JknFlg.Name = "Rad_JknFlg"
        Me.Rad_JknFlg.UseVisualStyleBackColor = True
        '
        'Rad_SydFlg
        '
        resources.ApplyResources(Me.Rad_SydFlg, "Rad_SydFlg")
        Me.Rad_SydFlg.Name = "Rad_SydFlg"
        Me.Rad_SydFlg.UseVisualStyleBackColor = True
        '
        'Dtp_RzkEndTime
        '
        Me.Dtp_RzkEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_RzkEndTime, "Dtp_RzkEndTime")
        Me.Dtp_RzkEndTime.Name = "Dtp_RzkEndTime"
        Me.Dtp_RzkEndTime.ShowUpDown = True
        '
        'Rad_RzkFlg
        '
        resources.ApplyResources(Me.Rad_RzkFlg, "Rad_RzkFlg")
        Me.Rad_RzkFlg.Checked = True
        Me.Rad_RzkFlg.Name = "Rad_RzkFlg"
        Me.Rad_RzkFlg.TabStop = True
        Me.Rad_RzkFlg.UseVisualStyleBackColor = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Dtp_RzkEndDate
        '
        Me.Dtp_RzkEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_RzkEndDate, "Dtp_RzkEndDate")
        Me.Dtp_RzkEndDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Dtp_RzkEndDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Dtp_RzkEndDate.Name = "Dtp_RzkEndDate"
        '
        'Dtp_JknEndTime
        '
        Me.Dtp_JknEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_JknEndTime, "Dtp_JknEndTime")
        Me.Dtp_JknEndTime.Name = "Dtp_JknEndTime"
        Me.Dtp_JknEndTime.ShowUpDown = True
        '
        'Dtp_RzkStaTime
        '
        Me.Dtp_RzkStaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_RzkStaTime, "Dtp_RzkStaTime")
        Me.Dtp_RzkStaTime.Name = "Dtp_RzkStaTime"
        Me.Dtp_RzkStaTime.ShowUpDown = True
        '
        'Dtp_JknEndDate
        '
        Me.Dtp_JknEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_JknEndDate, "Dtp_JknEndDate")
        Me.Dtp_JknEndDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Dtp_JknEndDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Dtp_JknEndDate.Name = "Dtp_JknEndDate"
        '
        'Dtp_RzkStaDate
        '
        Me.Dtp_RzkStaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_RzkStaDate, "Dtp_RzkStaDate")
        Me.Dtp_RzkStaDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Dtp_RzkStaDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Dtp_RzkStaDate.Name = "Dtp_RzkStaDate"
        '
        'Dtp_JknStaTime
        '
        Me.Dtp_JknStaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_JknStaTime, "Dtp_JknStaTime")
        Me.Dtp_JknStaTime.Name = "Dtp_JknStaTime"
        Me.Dtp_JknStaTime.ShowUpDown = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Dtp_JknStaDate
        '
        Me.Dtp_JknStaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_JknStaDate, "Dtp_JknStaDate")
        Me.Dtp_JknStaDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Dtp_JknStaDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Dtp_JknStaDate.Name = "Dtp_JknStaDate"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Usc_Preset
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pnl_PresetEdit3)
        Me.Controls.Add(Me.Pnl_PresetEdit4)
        Me.Controls.Add(Me.Pnl_PresetEdit2)
        Me.Controls.Add(Me.Pnl_PresetEdit1)
        Me.Controls.Add(Me.Grp_PresetMain)
        Me.Name = "Usc_Preset"
        Me.Spl_PresetMain.Panel1.ResumeLayout(False)
        Me.Spl_PresetMain.Panel2.ResumeLayout(False)
        Me.Spl_PresetMain.ResumeLayout(False)
        Me.Pnl_PresetEdit.ResumeLayout(False)
        Me.Pnl_PresetEdit.PerformLayout()
        CType(Me.Dgr_PresetList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grp_PresetMain.ResumeLayout(False)
        Me.Grp_PresetMain.PerformLayout()
        Me.Tst_PresetMain.ResumeLayout(False)
        Me.Tst_PresetMain.PerformLayout()
        Me.Pnl_PresetEdit1.ResumeLayout(False)
        Me.Grp_PresetEdit1.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Grp_ChannelEdit2.ResumeLayout(False)
        Me.Grp_ChannelEdit2.PerformLayout()
        CType(Me.Num_CtRatio_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_CtRatio_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_NominalVoltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_VtRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_PresetEdit2.ResumeLayout(False)
        Me.Grp_PresetEdit2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Num_InrushCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Intrupt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Dip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Swell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Transient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_PACondenser_PowerFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Hysteresis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_DemandVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Pnl_PresetEdit4.ResumeLayout(False)
        Me.Grp_PresetEdit4.ResumeLayout(False)
        Me.Grp_PresetEdit4.PerformLayout()
        Me.Pnl_PresetEdit3.ResumeLayout(False)
        Me.Grp_PresetEdit3.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Grp_Krk.ResumeLayout(False)
        Me.Grp_Krk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
