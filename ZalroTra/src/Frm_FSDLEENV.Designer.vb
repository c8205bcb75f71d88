Partial Class Frm_FSDLEENV
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLEENV))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Btn_Ok = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Tab_Env = New System.Windows.Forms.TabControl
        Me.Tab_Option1 = New System.Windows.Forms.TabPage
        Me.Btn_OpenPathMonitor = New System.Windows.Forms.Button
        Me.Btn_RefPathMonitor = New System.Windows.Forms.Button
        Me.Txt_PathMonitor = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Btn_OpenPathSync = New System.Windows.Forms.Button
        Me.Btn_RefPathSync = New System.Windows.Forms.Button
        Me.Txt_PathSync = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Btn_OpenPathPcData = New System.Windows.Forms.Button
        Me.Btn_RefPathPcData = New System.Windows.Forms.Button
        Me.Txt_PathPcData = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_OpenPathPreset = New System.Windows.Forms.Button
        Me.Btn_RefPathPreset = New System.Windows.Forms.Button
        Me.Txt_PathPreset = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Tab_Option2 = New System.Windows.Forms.TabPage
        Me.Dgr_EditGraph = New System.Windows.Forms.DataGridView
        Me.Clm_Key = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_DataName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_DataAlias = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_GraphColor1 = New CyteVik.DataGridViewColorColumn
        Me.Clm_GraphColor2 = New CyteVik.DataGridViewColorColumn
        Me.Clm_GraphColorSum = New CyteVik.DataGridViewColorColumn
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Trv_EditGraphNavi = New System.Windows.Forms.TreeView
        Me.Iml_Select = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab_Option3 = New System.Windows.Forms.TabPage
        Me.Dgr_EditCategoryAlias = New System.Windows.Forms.DataGridView
        Me.Clm_CategoryKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_CategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_CategoryAlias = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_CategoryCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_GraphType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tab_Option6 = New System.Windows.Forms.TabPage
        Me.Dgr_EditGraphHarmonic = New System.Windows.Forms.DataGridView
        Me.Clm_H_Key = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_H_DataName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_H_DataAlias = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clm_GraphColor = New CyteVik.DataGridViewColorColumn
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Trv_EditGraphNaviHarmonic = New System.Windows.Forms.TreeView
        Me.Tab_Option7 = New System.Windows.Forms.TabPage
        Me.Dgr_EditCategoryAliasHarmonic = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tab_Option4 = New System.Windows.Forms.TabPage
        Me.Trb_AutoPlayCurPos = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.Tab_Option5 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.Cmb_EditRealGraphDisplay = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Cmb_EditRealInterval = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Tab_Option9 = New System.Windows.Forms.TabPage
        Me.Btn_Location_Del = New System.Windows.Forms.Button
        Me.Btn_Location_Edit = New System.Windows.Forms.Button
        Me.Btn_Location_Add = New System.Windows.Forms.Button
        Me.Dgr_LocationList = New System.Windows.Forms.DataGridView
        Me.Col_ID1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_ID_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tab_Option10 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.Chk_DspImage = New System.Windows.Forms.CheckBox
        Me.Pic_FootImg_R = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_L = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_R = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_L = New System.Windows.Forms.PictureBox
        Me.Txt_FootImg_R = New System.Windows.Forms.TextBox
        Me.Txt_HeadImg_R = New System.Windows.Forms.TextBox
        Me.Txt_FootImg_C = New System.Windows.Forms.TextBox
        Me.Txt_HeadImg_C = New System.Windows.Forms.TextBox
        Me.Txt_FootImg_L = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Txt_HeadImg_L = New System.Windows.Forms.TextBox
        Me.Tab_Option8 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Trb_Culling = New System.Windows.Forms.TrackBar
        Me.lbl_wavqlt_low1 = New System.Windows.Forms.Label
        Me.lbl_wavqlt_high2 = New System.Windows.Forms.Label
        Me.lbl_wavqlt_low2 = New System.Windows.Forms.Label
        Me.lbl_wavqlt_high1 = New System.Windows.Forms.Label
        Me.Grp_ControlItem = New System.Windows.Forms.GroupBox
        Me.Lbl_ListNumberFormat = New System.Windows.Forms.Label
        Me.lbl_NumberOfDigits = New System.Windows.Forms.Label
        Me.Cmb_ListNumberFormat = New System.Windows.Forms.ComboBox
        Me.Cmb_NumberOfDigits = New System.Windows.Forms.ComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Btn_ImpEnv = New System.Windows.Forms.Button
        Me.Btn_ExpEnv = New System.Windows.Forms.Button
        Me.Btn_InitEnv = New System.Windows.Forms.Button
        Me.DataGridViewColorColumn1 = New CyteVik.DataGridViewColorColumn
        Me.DataGridViewColorColumn2 = New CyteVik.DataGridViewColorColumn
        Me.DataGridViewColorColumn3 = New CyteVik.DataGridViewColorColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ofd_ImageFile = New System.Windows.Forms.OpenFileDialog
        Me.Tab_Env.SuspendLayout()
        Me.Tab_Option1.SuspendLayout()
        Me.Tab_Option2.SuspendLayout()
        CType(Me.Dgr_EditGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option3.SuspendLayout()
        CType(Me.Dgr_EditCategoryAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option6.SuspendLayout()
        CType(Me.Dgr_EditGraphHarmonic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option7.SuspendLayout()
        CType(Me.Dgr_EditCategoryAliasHarmonic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option4.SuspendLayout()
        CType(Me.Trb_AutoPlayCurPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option5.SuspendLayout()
        Me.Tab_Option9.SuspendLayout()
        CType(Me.Dgr_LocationList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option10.SuspendLayout()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Option8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Trb_Culling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grp_ControlItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        resources.ApplyResources(Me.Btn_Ok, "Btn_Ok")
        Me.Btn_Ok.Name = "Btn_Ok"
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.Name = "Btn_Cancel"
        '
        'Tab_Env
        '
        resources.ApplyResources(Me.Tab_Env, "Tab_Env")
        Me.Tab_Env.Controls.Add(Me.Tab_Option1)
        Me.Tab_Env.Controls.Add(Me.Tab_Option2)
        Me.Tab_Env.Controls.Add(Me.Tab_Option3)
        Me.Tab_Env.Controls.Add(Me.Tab_Option6)
        Me.Tab_Env.Controls.Add(Me.Tab_Option7)
        Me.Tab_Env.Controls.Add(Me.Tab_Option4)
        Me.Tab_Env.Controls.Add(Me.Tab_Option5)
        Me.Tab_Env.Controls.Add(Me.Tab_Option9)
        Me.Tab_Env.Controls.Add(Me.Tab_Option10)
        Me.Tab_Env.Controls.Add(Me.Tab_Option8)
        Me.Tab_Env.Name = "Tab_Env"
        Me.Tab_Env.SelectedIndex = 0
        '
        'Tab_Option1
        '
        Me.Tab_Option1.Controls.Add(Me.Btn_OpenPathMonitor)
        Me.Tab_Option1.Controls.Add(Me.Btn_RefPathMonitor)
        Me.Tab_Option1.Controls.Add(Me.Txt_PathMonitor)
        Me.Tab_Option1.Controls.Add(Me.Label4)
        Me.Tab_Option1.Controls.Add(Me.Btn_OpenPathSync)
        Me.Tab_Option1.Controls.Add(Me.Btn_RefPathSync)
        Me.Tab_Option1.Controls.Add(Me.Txt_PathSync)
        Me.Tab_Option1.Controls.Add(Me.Label3)
        Me.Tab_Option1.Controls.Add(Me.Btn_OpenPathPcData)
        Me.Tab_Option1.Controls.Add(Me.Btn_RefPathPcData)
        Me.Tab_Option1.Controls.Add(Me.Txt_PathPcData)
        Me.Tab_Option1.Controls.Add(Me.Label2)
        Me.Tab_Option1.Controls.Add(Me.Btn_OpenPathPreset)
        Me.Tab_Option1.Controls.Add(Me.Btn_RefPathPreset)
        Me.Tab_Option1.Controls.Add(Me.Txt_PathPreset)
        Me.Tab_Option1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Tab_Option1, "Tab_Option1")
        Me.Tab_Option1.Name = "Tab_Option1"
        Me.Tab_Option1.UseVisualStyleBackColor = True
        '
        'Btn_OpenPathMonitor
        '
        resources.ApplyResources(Me.Btn_OpenPathMonitor, "Btn_OpenPathMonitor")
        Me.Btn_OpenPathMonitor.Name = "Btn_OpenPathMonitor"
        '
        'Btn_RefPathMonitor
        '
        resources.ApplyResources(Me.Btn_RefPathMonitor, "Btn_RefPathMonitor")
        Me.Btn_RefPathMonitor.Name = "Btn_RefPathMonitor"
        '
        'Txt_PathMonitor
        '
        resources.ApplyResources(Me.Txt_PathMonitor, "Txt_PathMonitor")
        Me.Txt_PathMonitor.Name = "Txt_PathMonitor"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Btn_OpenPathSync
        '
        resources.ApplyResources(Me.Btn_OpenPathSync, "Btn_OpenPathSync")
        Me.Btn_OpenPathSync.Name = "Btn_OpenPathSync"
        '
        'Btn_RefPathSync
        '
        resources.ApplyResources(Me.Btn_RefPathSync, "Btn_RefPathSync")
        Me.Btn_RefPathSync.Name = "Btn_RefPathSync"
        '
        'Txt_PathSync
        '
        resources.ApplyResources(Me.Txt_PathSync, "Txt_PathSync")
        Me.Txt_PathSync.Name = "Txt_PathSync"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Btn_OpenPathPcData
        '
        resources.ApplyResources(Me.Btn_OpenPathPcData, "Btn_OpenPathPcData")
        Me.Btn_OpenPathPcData.Name = "Btn_OpenPathPcData"
        '
        'Btn_RefPathPcData
        '
        resources.ApplyResources(Me.Btn_RefPathPcData, "Btn_RefPathPcData")
        Me.Btn_RefPathPcData.Name = "Btn_RefPathPcData"
        '
        'Txt_PathPcData
        '
        resources.ApplyResources(Me.Txt_PathPcData, "Txt_PathPcData")
        Me.Txt_PathPcData.Name = "Txt_PathPcData"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Btn_OpenPathPreset
        '
        resources.ApplyResources(Me.Btn_OpenPathPreset, "Btn_OpenPathPreset")
        Me.Btn_OpenPathPreset.Name = "Btn_OpenPathPreset"
        '
        'Btn_RefPathPreset
        '
        resources.ApplyResources(Me.Btn_RefPathPreset, "Btn_RefPathPreset")
        Me.Btn_RefPathPreset.Name = "Btn_RefPathPreset"
        '
        'Txt_PathPreset
        '
        resources.ApplyResources(Me.Txt_PathPreset, "Txt_PathPreset")
        Me.Txt_PathPreset.Name = "Txt_PathPreset"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Tab_Option2
        '
        Me.Tab_Option2.Controls.Add(Me.Dgr_EditGraph)
        Me.Tab_Option2.Controls.Add(Me.Splitter1)
        Me.Tab_Option2.Controls.Add(Me.Trv_EditGraphNavi)
        resources.ApplyResources(Me.Tab_Option2, "Tab_Option2")
        Me.Tab_Option2.Name = "Tab_Option2"
        Me.Tab_Option2.UseVisualStyleBackColor = True
        '
        'Dgr_EditGraph
        '
        Me.Dgr_EditGraph.AllowUserToAddRows = False
        Me.Dgr_EditGraph.AllowUserToDeleteRows = False
        Me.Dgr_EditGraph.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraph.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgr_EditGraph.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_EditGraph.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_Key, Me.Clm_DataName, Me.Clm_DataAlias, Me.Clm_GraphColor1, Me.Clm_GraphColor2, Me.Clm_GraphColorSum})
        resources.ApplyResources(Me.Dgr_EditGraph, "Dgr_EditGraph")
        Me.Dgr_EditGraph.MultiSelect = False
        Me.Dgr_EditGraph.Name = "Dgr_EditGraph"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraph.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.Dgr_EditGraph.RowHeadersVisible = False
        Me.Dgr_EditGraph.RowTemplate.Height = 21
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
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.Clm_DataName.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Clm_DataName, "Clm_DataName")
        Me.Clm_DataName.Name = "Clm_DataName"
        Me.Clm_DataName.ReadOnly = True
        Me.Clm_DataName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_DataAlias
        '
        DataGridViewCellStyle12.NullValue = """"""
        Me.Clm_DataAlias.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Clm_DataAlias, "Clm_DataAlias")
        Me.Clm_DataAlias.Name = "Clm_DataAlias"
        Me.Clm_DataAlias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_GraphColor1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Transparent
        Me.Clm_GraphColor1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Clm_GraphColor1, "Clm_GraphColor1")
        Me.Clm_GraphColor1.Name = "Clm_GraphColor1"
        Me.Clm_GraphColor1.ReadOnly = True
        Me.Clm_GraphColor1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_GraphColor1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_GraphColor2
        '
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Transparent
        Me.Clm_GraphColor2.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Clm_GraphColor2, "Clm_GraphColor2")
        Me.Clm_GraphColor2.Name = "Clm_GraphColor2"
        Me.Clm_GraphColor2.ReadOnly = True
        Me.Clm_GraphColor2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_GraphColor2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_GraphColorSum
        '
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Transparent
        Me.Clm_GraphColorSum.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Clm_GraphColorSum, "Clm_GraphColorSum")
        Me.Clm_GraphColorSum.Name = "Clm_GraphColorSum"
        Me.Clm_GraphColorSum.ReadOnly = True
        Me.Clm_GraphColorSum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_GraphColorSum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'Trv_EditGraphNavi
        '
        resources.ApplyResources(Me.Trv_EditGraphNavi, "Trv_EditGraphNavi")
        Me.Trv_EditGraphNavi.HideSelection = False
        Me.Trv_EditGraphNavi.ImageList = Me.Iml_Select
        Me.Trv_EditGraphNavi.Name = "Trv_EditGraphNavi"
        '
        'Iml_Select
        '
        Me.Iml_Select.Images.AddRange(New System.Drawing.Image() {My.Resources.select_off, My.Resources.select_on})
        Me.Iml_Select.TransparentColor = System.Drawing.Color.Transparent
        Me.Iml_Select.Images.SetKeyName(0, "arrow_off.png")
        Me.Iml_Select.Images.SetKeyName(1, "arrow_on.png")
        '
        'Tab_Option3
        '
        Me.Tab_Option3.Controls.Add(Me.Dgr_EditCategoryAlias)
        resources.ApplyResources(Me.Tab_Option3, "Tab_Option3")
        Me.Tab_Option3.Name = "Tab_Option3"
        Me.Tab_Option3.UseVisualStyleBackColor = True
        '
        'Dgr_EditCategoryAlias
        '
        Me.Dgr_EditCategoryAlias.AllowUserToAddRows = False
        Me.Dgr_EditCategoryAlias.AllowUserToDeleteRows = False
        Me.Dgr_EditCategoryAlias.AllowUserToResizeRows = False
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditCategoryAlias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.Dgr_EditCategoryAlias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_EditCategoryAlias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_CategoryKey, Me.Clm_CategoryName, Me.Clm_CategoryAlias, Me.Clm_CategoryCode, Me.Clm_GraphType})
        resources.ApplyResources(Me.Dgr_EditCategoryAlias, "Dgr_EditCategoryAlias")
        Me.Dgr_EditCategoryAlias.MultiSelect = False
        Me.Dgr_EditCategoryAlias.Name = "Dgr_EditCategoryAlias"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditCategoryAlias.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgr_EditCategoryAlias.RowHeadersVisible = False
        Me.Dgr_EditCategoryAlias.RowTemplate.Height = 21
        '
        'Clm_CategoryKey
        '
        resources.ApplyResources(Me.Clm_CategoryKey, "Clm_CategoryKey")
        Me.Clm_CategoryKey.Name = "Clm_CategoryKey"
        Me.Clm_CategoryKey.ReadOnly = True
        Me.Clm_CategoryKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_CategoryName
        '
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        Me.Clm_CategoryName.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.Clm_CategoryName, "Clm_CategoryName")
        Me.Clm_CategoryName.Name = "Clm_CategoryName"
        Me.Clm_CategoryName.ReadOnly = True
        Me.Clm_CategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_CategoryAlias
        '
        Me.Clm_CategoryAlias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.NullValue = """"""
        Me.Clm_CategoryAlias.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Clm_CategoryAlias, "Clm_CategoryAlias")
        Me.Clm_CategoryAlias.Name = "Clm_CategoryAlias"
        Me.Clm_CategoryAlias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_CategoryCode
        '
        resources.ApplyResources(Me.Clm_CategoryCode, "Clm_CategoryCode")
        Me.Clm_CategoryCode.Name = "Clm_CategoryCode"
        '
        'Clm_GraphType
        '
        resources.ApplyResources(Me.Clm_GraphType, "Clm_GraphType")
        Me.Clm_GraphType.Name = "Clm_GraphType"
        '
        'Tab_Option6
        '
        Me.Tab_Option6.Controls.Add(Me.Dgr_EditGraphHarmonic)
        Me.Tab_Option6.Controls.Add(Me.Splitter2)
        Me.Tab_Option6.Controls.Add(Me.Trv_EditGraphNaviHarmonic)
        resources.ApplyResources(Me.Tab_Option6, "Tab_Option6")
        Me.Tab_Option6.Name = "Tab_Option6"
        Me.Tab_Option6.UseVisualStyleBackColor = True
        '
        'Dgr_EditGraphHarmonic
        '
        Me.Dgr_EditGraphHarmonic.AllowUserToAddRows = False
        Me.Dgr_EditGraphHarmonic.AllowUserToDeleteRows = False
        Me.Dgr_EditGraphHarmonic.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraphHarmonic.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgr_EditGraphHarmonic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_EditGraphHarmonic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clm_H_Key, Me.Clm_H_DataName, Me.Clm_H_DataAlias, Me.Clm_GraphColor})
        resources.ApplyResources(Me.Dgr_EditGraphHarmonic, "Dgr_EditGraphHarmonic")
        Me.Dgr_EditGraphHarmonic.MultiSelect = False
        Me.Dgr_EditGraphHarmonic.Name = "Dgr_EditGraphHarmonic"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditGraphHarmonic.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.Dgr_EditGraphHarmonic.RowHeadersVisible = False
        Me.Dgr_EditGraphHarmonic.RowTemplate.Height = 21
        '
        'Clm_H_Key
        '
        resources.ApplyResources(Me.Clm_H_Key, "Clm_H_Key")
        Me.Clm_H_Key.Name = "Clm_H_Key"
        Me.Clm_H_Key.ReadOnly = True
        Me.Clm_H_Key.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_H_DataName
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.Clm_H_DataName.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Clm_H_DataName, "Clm_H_DataName")
        Me.Clm_H_DataName.Name = "Clm_H_DataName"
        Me.Clm_H_DataName.ReadOnly = True
        Me.Clm_H_DataName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_H_DataAlias
        '
        DataGridViewCellStyle6.NullValue = """"""
        Me.Clm_H_DataAlias.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Clm_H_DataAlias, "Clm_H_DataAlias")
        Me.Clm_H_DataAlias.Name = "Clm_H_DataAlias"
        Me.Clm_H_DataAlias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Clm_GraphColor
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Transparent
        Me.Clm_GraphColor.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Clm_GraphColor, "Clm_GraphColor")
        Me.Clm_GraphColor.Name = "Clm_GraphColor"
        Me.Clm_GraphColor.ReadOnly = True
        Me.Clm_GraphColor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Clm_GraphColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Splitter2
        '
        resources.ApplyResources(Me.Splitter2, "Splitter2")
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.TabStop = False
        '
        'Trv_EditGraphNaviHarmonic
        '
        resources.ApplyResources(Me.Trv_EditGraphNaviHarmonic, "Trv_EditGraphNaviHarmonic")
        Me.Trv_EditGraphNaviHarmonic.HideSelection = False
        Me.Trv_EditGraphNaviHarmonic.ImageList = Me.Iml_Select
        Me.Trv_EditGraphNaviHarmonic.Name = "Trv_EditGraphNaviHarmonic"
        '
        'Tab_Option7
        '
        Me.Tab_Option7.Controls.Add(Me.Dgr_EditCategoryAliasHarmonic)
        resources.ApplyResources(Me.Tab_Option7, "Tab_Option7")
        Me.Tab_Option7.Name = "Tab_Option7"
        Me.Tab_Option7.UseVisualStyleBackColor = True
        '
        'Dgr_EditCategoryAliasHarmonic
        '
        Me.Dgr_EditCategoryAliasHarmonic.AllowUserToAddRows = False
        Me.Dgr_EditCategoryAliasHarmonic.AllowUserToDeleteRows = False
        Me.Dgr_EditCategoryAliasHarmonic.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditCategoryAliasHarmonic.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.Dgr_EditCategoryAliasHarmonic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_EditCategoryAliasHarmonic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        resources.ApplyResources(Me.Dgr_EditCategoryAliasHarmonic, "Dgr_EditCategoryAliasHarmonic")
        Me.Dgr_EditCategoryAliasHarmonic.MultiSelect = False
        Me.Dgr_EditCategoryAliasHarmonic.Name = "Dgr_EditCategoryAliasHarmonic"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgr_EditCategoryAliasHarmonic.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Dgr_EditCategoryAliasHarmonic.RowHeadersVisible = False
        Me.Dgr_EditCategoryAliasHarmonic.RowTemplate.Height = 21
        '
        'DataGridViewTextBoxColumn8
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.NullValue = """"""
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'Tab_Option4
        '
        Me.Tab_Option4.Controls.Add(Me.Trb_AutoPlayCurPos)
        Me.Tab_Option4.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Tab_Option4, "Tab_Option4")
        Me.Tab_Option4.Name = "Tab_Option4"
        Me.Tab_Option4.UseVisualStyleBackColor = True
        '
        'Trb_AutoPlayCurPos
        '
        resources.ApplyResources(Me.Trb_AutoPlayCurPos, "Trb_AutoPlayCurPos")
        Me.Trb_AutoPlayCurPos.BackColor = System.Drawing.SystemColors.Window
        Me.Trb_AutoPlayCurPos.LargeChange = 1
        Me.Trb_AutoPlayCurPos.Name = "Trb_AutoPlayCurPos"
        Me.Trb_AutoPlayCurPos.Value = 7
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Tab_Option5
        '
        Me.Tab_Option5.Controls.Add(Me.Label8)
        Me.Tab_Option5.Controls.Add(Me.Cmb_EditRealGraphDisplay)
        Me.Tab_Option5.Controls.Add(Me.Label7)
        Me.Tab_Option5.Controls.Add(Me.Cmb_EditRealInterval)
        Me.Tab_Option5.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Tab_Option5, "Tab_Option5")
        Me.Tab_Option5.Name = "Tab_Option5"
        Me.Tab_Option5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Cmb_EditRealGraphDisplay
        '
        Me.Cmb_EditRealGraphDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_EditRealGraphDisplay.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_EditRealGraphDisplay, "Cmb_EditRealGraphDisplay")
        Me.Cmb_EditRealGraphDisplay.Name = "Cmb_EditRealGraphDisplay"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Cmb_EditRealInterval
        '
        Me.Cmb_EditRealInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_EditRealInterval.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_EditRealInterval, "Cmb_EditRealInterval")
        Me.Cmb_EditRealInterval.Name = "Cmb_EditRealInterval"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Tab_Option9
        '
        Me.Tab_Option9.Controls.Add(Me.Btn_Location_Del)
        Me.Tab_Option9.Controls.Add(Me.Btn_Location_Edit)
        Me.Tab_Option9.Controls.Add(Me.Btn_Location_Add)
        Me.Tab_Option9.Controls.Add(Me.Dgr_LocationList)
        resources.ApplyResources(Me.Tab_Option9, "Tab_Option9")
        Me.Tab_Option9.Name = "Tab_Option9"
        Me.Tab_Option9.UseVisualStyleBackColor = True
        '
        'Btn_Location_Del
        '
        resources.ApplyResources(Me.Btn_Location_Del, "Btn_Location_Del")
        Me.Btn_Location_Del.Name = "Btn_Location_Del"
        Me.Btn_Location_Del.UseVisualStyleBackColor = True
        '
        'Btn_Location_Edit
        '
        resources.ApplyResources(Me.Btn_Location_Edit, "Btn_Location_Edit")
        Me.Btn_Location_Edit.Name = "Btn_Location_Edit"
        Me.Btn_Location_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Location_Add
        '
        resources.ApplyResources(Me.Btn_Location_Add, "Btn_Location_Add")
        Me.Btn_Location_Add.Name = "Btn_Location_Add"
        Me.Btn_Location_Add.UseVisualStyleBackColor = True
        '
        'Dgr_LocationList
        '
        Me.Dgr_LocationList.AllowUserToAddRows = False
        Me.Dgr_LocationList.AllowUserToDeleteRows = False
        Me.Dgr_LocationList.AllowUserToResizeColumns = False
        Me.Dgr_LocationList.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Dgr_LocationList, "Dgr_LocationList")
        Me.Dgr_LocationList.ColumnHeadersVisible = False
        Me.Dgr_LocationList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ID1, Me.Col_ID2, Me.Col_ID_Name})
        Me.Dgr_LocationList.Name = "Dgr_LocationList"
        Me.Dgr_LocationList.ReadOnly = True
        Me.Dgr_LocationList.RowHeadersVisible = False
        Me.Dgr_LocationList.RowTemplate.Height = 21
        Me.Dgr_LocationList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Col_ID1
        '
        resources.ApplyResources(Me.Col_ID1, "Col_ID1")
        Me.Col_ID1.Name = "Col_ID1"
        Me.Col_ID1.ReadOnly = True
        '
        'Col_ID2
        '
        resources.ApplyResources(Me.Col_ID2, "Col_ID2")
        Me.Col_ID2.Name = "Col_ID2"
        Me.Col_ID2.ReadOnly = True
        '
        'Col_ID_Name
        '
        resources.ApplyResources(Me.Col_ID_Name, "Col_ID_Name")
        Me.Col_ID_Name.Name = "Col_ID_Name"
        Me.Col_ID_Name.ReadOnly = True
        '
        'Tab_Option10
        '
        Me.Tab_Option10.Controls.Add(Me.Label9)
        Me.Tab_Option10.Controls.Add(Me.Chk_DspImage)
        Me.Tab_Option10.Controls.Add(Me.Pic_FootImg_R)
        Me.Tab_Option10.Controls.Add(Me.Pic_FootImg_C)
        Me.Tab_Option10.Controls.Add(Me.Pic_FootImg_L)
        Me.Tab_Option10.Controls.Add(Me.Pic_HeadImg_R)
        Me.Tab_Option10.Controls.Add(Me.Pic_HeadImg_C)
        Me.Tab_Option10.Controls.Add(Me.Pic_HeadImg_L)
        Me.Tab_Option10.Controls.Add(Me.Txt_FootImg_R)
        Me.Tab_Option10.Controls.Add(Me.Txt_HeadImg_R)
        Me.Tab_Option10.Controls.Add(Me.Txt_FootImg_C)
        Me.Tab_Option10.Controls.Add(Me.Txt_HeadImg_C)
        Me.Tab_Option10.Controls.Add(Me.Txt_FootImg_L)
        Me.Tab_Option10.Controls.Add(Me.Label13)
        Me.Tab_Option10.Controls.Add(Me.Label14)
        Me.Tab_Option10.Controls.Add(Me.Txt_HeadImg_L)
        resources.ApplyResources(Me.Tab_Option10, "Tab_Option10")
        Me.Tab_Option10.Name = "Tab_Option10"
        Me.Tab_Option10.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Chk_DspImage
        '
        resources.ApplyResources(Me.Chk_DspImage, "Chk_DspImage")
        Me.Chk_DspImage.Name = "Chk_DspImage"
        Me.Chk_DspImage.UseVisualStyleBackColor = True
        '
        'Pic_FootImg_R
        '
        Me.Pic_FootImg_R.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_FootImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_FootImg_R.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_FootImg_R, "Pic_FootImg_R")
        Me.Pic_FootImg_R.Name = "Pic_FootImg_R"
        Me.Pic_FootImg_R.TabStop = False
        '
        'Pic_FootImg_C
        '
        Me.Pic_FootImg_C.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_FootImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_FootImg_C.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_FootImg_C, "Pic_FootImg_C")
        Me.Pic_FootImg_C.Name = "Pic_FootImg_C"
        Me.Pic_FootImg_C.TabStop = False
        '
        'Pic_FootImg_L
        '
        Me.Pic_FootImg_L.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_FootImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_FootImg_L.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_FootImg_L, "Pic_FootImg_L")
        Me.Pic_FootImg_L.Name = "Pic_FootImg_L"
        Me.Pic_FootImg_L.TabStop = False
        '
        'Pic_HeadImg_R
        '
        Me.Pic_HeadImg_R.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_HeadImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_HeadImg_R.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_HeadImg_R, "Pic_HeadImg_R")
        Me.Pic_HeadImg_R.Name = "Pic_HeadImg_R"
        Me.Pic_HeadImg_R.TabStop = False
        '
        'Pic_HeadImg_C
        '
        Me.Pic_HeadImg_C.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_HeadImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_HeadImg_C.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_HeadImg_C, "Pic_HeadImg_C")
        Me.Pic_HeadImg_C.Name = "Pic_HeadImg_C"
        Me.Pic_HeadImg_C.TabStop = False
        '
        'Pic_HeadImg_L
        '
        Me.Pic_HeadImg_L.BackColor = System.Drawing.SystemColors.Control
        Me.Pic_HeadImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_HeadImg_L.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_HeadImg_L, "Pic_HeadImg_L")
        Me.Pic_HeadImg_L.Name = "Pic_HeadImg_L"
        Me.Pic_HeadImg_L.TabStop = False
        '
        'Txt_FootImg_R
        '
        Me.Txt_FootImg_R.AllowDrop = True
        resources.ApplyResources(Me.Txt_FootImg_R, "Txt_FootImg_R")
        Me.Txt_FootImg_R.Name = "Txt_FootImg_R"
        '
        'Txt_HeadImg_R
        '
        Me.Txt_HeadImg_R.AllowDrop = True
        resources.ApplyResources(Me.Txt_HeadImg_R, "Txt_HeadImg_R")
        Me.Txt_HeadImg_R.Name = "Txt_HeadImg_R"
        '
        'Txt_FootImg_C
        '
        Me.Txt_FootImg_C.AllowDrop = True
        resources.ApplyResources(Me.Txt_FootImg_C, "Txt_FootImg_C")
        Me.Txt_FootImg_C.Name = "Txt_FootImg_C"
        '
        'Txt_HeadImg_C
        '
        Me.Txt_HeadImg_C.AllowDrop = True
        resources.ApplyResources(Me.Txt_HeadImg_C, "Txt_HeadImg_C")
        Me.Txt_HeadImg_C.Name = "Txt_HeadImg_C"
        '
        'Txt_FootImg_L
        '
        Me.Txt_FootImg_L.AllowDrop = True
        resources.ApplyResources(Me.Txt_FootImg_L, "Txt_FootImg_L")
        Me.Txt_FootImg_L.Name = "Txt_FootImg_L"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Txt_HeadImg_L
        '
        Me.Txt_HeadImg_L.AllowDrop = True
        resources.ApplyResources(Me.Txt_HeadImg_L, "Txt_HeadImg_L")
        Me.Txt_HeadImg_L.Name = "Txt_HeadImg_L"
        '
        'Tab_Option8
        '
        Me.Tab_Option8.Controls.Add(Me.GroupBox1)
        Me.Tab_Option8.Controls.Add(Me.Grp_ControlItem)
        resources.ApplyResources(Me.Tab_Option8, "Tab_Option8")
        Me.Tab_Option8.Name = "Tab_Option8"
        Me.Tab_Option8.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Trb_Culling)
        Me.GroupBox1.Controls.Add(Me.lbl_wavqlt_low1)
        Me.GroupBox1.Controls.Add(Me.lbl_wavqlt_high2)
        Me.GroupBox1.Controls.Add(Me.lbl_wavqlt_low2)
        Me.GroupBox1.Controls.Add(Me.lbl_wavqlt_high1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Trb_Culling
        '
        Me.Trb_Culling.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Trb_Culling, "Trb_Culling")
        Me.Trb_Culling.Maximum = 100
        Me.Trb_Culling.Name = "Trb_Culling"
        Me.Trb_Culling.TickFrequency = 100
        Me.Trb_Culling.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Trb_Culling.Value = 4
        '
        'lbl_wavqlt_low1
        '
        resources.ApplyResources(Me.lbl_wavqlt_low1, "lbl_wavqlt_low1")
        Me.lbl_wavqlt_low1.Name = "lbl_wavqlt_low1"
        '
        'lbl_wavqlt_high2
        '
        resources.ApplyResources(Me.lbl_wavqlt_high2, "lbl_wavqlt_high2")
        Me.lbl_wavqlt_high2.Name = "lbl_wavqlt_high2"
        '
        'lbl_wavqlt_low2
        '
        resources.ApplyResources(Me.lbl_wavqlt_low2, "lbl_wavqlt_low2")
        Me.lbl_wavqlt_low2.Name = "lbl_wavqlt_low2"
        '
        'lbl_wavqlt_high1
        '
        resources.ApplyResources(Me.lbl_wavqlt_high1, "lbl_wavqlt_high1")
        Me.lbl_wavqlt_high1.Name = "lbl_wavqlt_high1"
        '
        'Grp_ControlItem
        '
        Me.Grp_ControlItem.Controls.Add(Me.Lbl_ListNumberFormat)
        Me.Grp_ControlItem.Controls.Add(Me.lbl_NumberOfDigits)
        Me.Grp_ControlItem.Controls.Add(Me.Cmb_ListNumberFormat)
        Me.Grp_ControlItem.Controls.Add(Me.Cmb_NumberOfDigits)
        resources.ApplyResources(Me.Grp_ControlItem, "Grp_ControlItem")
        Me.Grp_ControlItem.Name = "Grp_ControlItem"
        Me.Grp_ControlItem.TabStop = False
        '
        'Lbl_ListNumberFormat
        '
        resources.ApplyResources(Me.Lbl_ListNumberFormat, "Lbl_ListNumberFormat")
        Me.Lbl_ListNumberFormat.Name = "Lbl_ListNumberFormat"
        '
        'lbl_NumberOfDigits
        '
        resources.ApplyResources(Me.lbl_NumberOfDigits, "lbl_NumberOfDigits")
        Me.lbl_NumberOfDigits.Name = "lbl_NumberOfDigits"
        '
        'Cmb_ListNumberFormat
        '
        Me.Cmb_ListNumberFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_ListNumberFormat.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_ListNumberFormat, "Cmb_ListNumberFormat")
        Me.Cmb_ListNumberFormat.Name = "Cmb_ListNumberFormat"
        '
        'Cmb_NumberOfDigits
        '
        Me.Cmb_NumberOfDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_NumberOfDigits.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_NumberOfDigits, "Cmb_NumberOfDigits")
        Me.Cmb_NumberOfDigits.Name = "Cmb_NumberOfDigits"
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'Btn_ImpEnv
        '
        resources.ApplyResources(Me.Btn_ImpEnv, "Btn_ImpEnv")
        Me.Btn_ImpEnv.Name = "Btn_ImpEnv"
        '
        'Btn_ExpEnv
        '
        resources.ApplyResources(Me.Btn_ExpEnv, "Btn_ExpEnv")
        Me.Btn_ExpEnv.Name = "Btn_ExpEnv"
        '
        'Btn_InitEnv
        '
        resources.ApplyResources(Me.Btn_InitEnv, "Btn_InitEnv")
        Me.Btn_InitEnv.Name = "Btn_InitEnv"
        '
        'DataGridViewColorColumn1
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Transparent
        Me.DataGridViewColorColumn1.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.DataGridViewColorColumn1, "DataGridViewColorColumn1")
        Me.DataGridViewColorColumn1.Name = "DataGridViewColorColumn1"
        Me.DataGridViewColorColumn1.ReadOnly = True
        Me.DataGridViewColorColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewColorColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewColorColumn2
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Transparent
        Me.DataGridViewColorColumn2.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewColorColumn2, "DataGridViewColorColumn2")
        Me.DataGridViewColorColumn2.Name = "DataGridViewColorColumn2"
        Me.DataGridViewColorColumn2.ReadOnly = True
        Me.DataGridViewColorColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewColorColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewColorColumn3
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Transparent
        Me.DataGridViewColorColumn3.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.DataGridViewColorColumn3, "DataGridViewColorColumn3")
        Me.DataGridViewColorColumn3.Name = "DataGridViewColorColumn3"
        Me.DataGridViewColorColumn3.ReadOnly = True
        Me.DataGridViewColorColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewColorColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Ofd_ImageFile
        '
        '
        'Frm_FSDLEENV
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_InitEnv)
        Me.Controls.Add(Me.Btn_ExpEnv)
        Me.Controls.Add(Me.Btn_ImpEnv)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Tab_Env)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLEENV"
        Me.ShowInTaskbar = False
        Me.Tab_Env.ResumeLayout(False)
        Me.Tab_Option1.ResumeLayout(False)
        Me.Tab_Option1.PerformLayout()
        Me.Tab_Option2.ResumeLayout(False)
        CType(Me.Dgr_EditGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option3.ResumeLayout(False)
        CType(Me.Dgr_EditCategoryAlias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option6.ResumeLayout(False)
        CType(Me.Dgr_EditGraphHarmonic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option7.ResumeLayout(False)
        CType(Me.Dgr_EditCategoryAliasHarmonic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option4.ResumeLayout(False)
        Me.Tab_Option4.PerformLayout()
        CType(Me.Trb_AutoPlayCurPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option5.ResumeLayout(False)
        Me.Tab_Option5.PerformLayout()
        Me.Tab_Option9.ResumeLayout(False)
        CType(Me.Dgr_LocationList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option10.ResumeLayout(False)
        Me.Tab_Option10.PerformLayout()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Option8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Trb_Culling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grp_ControlItem.ResumeLayout(False)
        Me.Grp_ControlItem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
