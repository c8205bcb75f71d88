Partial Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSEVMAIN))
        Me.Tls_Main = New System.Windows.Forms.ToolStrip()
        Me.Tsb_DisplayAll = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_DisplayGraph = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_DisplayList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_DisplayEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_CheckAll = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_UncheckAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_DisplayFullScale = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_CopyGraph = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_CopyList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_PrintGraph = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_PrintList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_SubGraphSort = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_SubGraphClose = New System.Windows.Forms.ToolStripButton()
        Me.Pnl_Head = New System.Windows.Forms.Panel()
        Me.Lbl_SyncErrMsg = New System.Windows.Forms.Label()
        Me.Lbl_FileDateTimeBtm = New System.Windows.Forms.Label()
        Me.Lbl_FileDateTimeTop = New System.Windows.Forms.Label()
        Me.Pnl_FileDataBorder = New System.Windows.Forms.Panel()
        Me.Hsc_FileDataRecSta = New System.Windows.Forms.HScrollBar()
        Me.Btn_PageForwardSmall = New System.Windows.Forms.Button()
        Me.Btn_PageBackSmall = New System.Windows.Forms.Button()
        Me.Btn_PageForwardLarge = New System.Windows.Forms.Button()
        Me.Btn_PageBackLarge = New System.Windows.Forms.Button()
        Me.Sts_Main = New System.Windows.Forms.StatusStrip()
        Me.Sts_Prg = New System.Windows.Forms.ToolStripProgressBar()
        Me.Sts_Msg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tip_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrDoc_PrintGraph = New System.Drawing.Printing.PrintDocument()
        Me.PpDia_Dialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.Pnl_Control = New System.Windows.Forms.Panel()
        Me.Lbl_PageDataRecNum = New System.Windows.Forms.Label()
        Me.Hsc_PageDataRecNum = New System.Windows.Forms.HScrollBar()
        Me.PrDia_Print = New System.Windows.Forms.PrintDialog()
        Me.PaDia_PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.Spl_Main = New System.Windows.Forms.SplitContainer()
        Me.Pic_LinePoint = New System.Windows.Forms.PictureBox()
        Me.Usc_GraphMain = New ZalroTra.Usc_EventGraph()
        Me.Tab_DataList = New System.Windows.Forms.TabControl()
        Me.Tbp_EventData = New System.Windows.Forms.TabPage()
        Me.Spc_EventTab = New System.Windows.Forms.SplitContainer()
        Me.Spc_EventData = New System.Windows.Forms.SplitContainer()
        Me.Lbl_EventList = New System.Windows.Forms.Label()
        Me.Dgv_EventType = New System.Windows.Forms.DataGridView()
        Me.Col_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_EventCount = New System.Windows.Forms.Label()
        Me.Dgv_EventCount = New System.Windows.Forms.DataGridView()
        Me.Col_EventName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_EventAllCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spc_EventGraph = New System.Windows.Forms.SplitContainer()
        Me.Usc_EventGraphCell_Value = New CyteVik.Usc_BinaryGraphCell()
        Me.Usc_EventGraphCell_Wave = New CyteVik.Usc_BinaryGraphCell()
        Me.Tbp_DataList1 = New System.Windows.Forms.TabPage()
        Me.Usc_DataList1 = New ZalroTra.Usc_DataList()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sfd_CsvOut = New System.Windows.Forms.SaveFileDialog()
        Me.Tls_Main.SuspendLayout()
        Me.Pnl_Head.SuspendLayout()
        Me.Pnl_FileDataBorder.SuspendLayout()
        Me.Sts_Main.SuspendLayout()
        Me.Pnl_Control.SuspendLayout()
        Me.Spl_Main.Panel1.SuspendLayout()
        Me.Spl_Main.Panel2.SuspendLayout()
        Me.Spl_Main.SuspendLayout()
        CType(Me.Pic_LinePoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_DataList.SuspendLayout()
        Me.Tbp_EventData.SuspendLayout()
        Me.Spc_EventTab.Panel1.SuspendLayout()
        Me.Spc_EventTab.Panel2.SuspendLayout()
        Me.Spc_EventTab.SuspendLayout()
        Me.Spc_EventData.Panel1.SuspendLayout()
        Me.Spc_EventData.Panel2.SuspendLayout()
        Me.Spc_EventData.SuspendLayout()
        CType(Me.Dgv_EventType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_EventCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Spc_EventGraph.Panel1.SuspendLayout()
        Me.Spc_EventGraph.Panel2.SuspendLayout()
        Me.Spc_EventGraph.SuspendLayout()
        Me.Tbp_DataList1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tls_Main
        '
        resources.ApplyResources(Me.Tls_Main, "Tls_Main")
        Me.Tls_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tls_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_DisplayAll, Me.Tsb_DisplayGraph, Me.Tsb_DisplayList, Me.ToolStripSeparator3, Me.Tsb_DisplayEdit, Me.ToolStripSeparator8, Me.Tsb_CheckAll, Me.Tsb_UncheckAll, Me.ToolStripSeparator1, Me.Tsb_DisplayFullScale, Me.ToolStripSeparator2, Me.Tsb_CopyGraph, Me.Tsb_CopyList, Me.ToolStripSeparator6, Me.Tsb_PrintGraph, Me.Tsb_PrintList, Me.ToolStripSeparator7, Me.Tsb_SubGraphSort, Me.Tsb_SubGraphClose})
        Me.Tls_Main.Name = "Tls_Main"
        Me.Tls_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'Tsb_DisplayAll
        '
        Me.Tsb_DisplayAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_DisplayAll, "Tsb_DisplayAll")
        Me.Tsb_DisplayAll.Name = "Tsb_DisplayAll"
        '
        'Tsb_DisplayGraph
        '
        Me.Tsb_DisplayGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_DisplayGraph, "Tsb_DisplayGraph")
        Me.Tsb_DisplayGraph.Name = "Tsb_DisplayGraph"
        '
        'Tsb_DisplayList
        '
        Me.Tsb_DisplayList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_DisplayList, "Tsb_DisplayList")
        Me.Tsb_DisplayList.Name = "Tsb_DisplayList"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'Tsb_DisplayEdit
        '
        Me.Tsb_DisplayEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_DisplayEdit, "Tsb_DisplayEdit")
        Me.Tsb_DisplayEdit.Name = "Tsb_DisplayEdit"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'Tsb_CheckAll
        '
        Me.Tsb_CheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_CheckAll, "Tsb_CheckAll")
        Me.Tsb_CheckAll.Name = "Tsb_CheckAll"
        '
        'Tsb_UncheckAll
        '
        Me.Tsb_UncheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_UncheckAll, "Tsb_UncheckAll")
        Me.Tsb_UncheckAll.Name = "Tsb_UncheckAll"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tsb_DisplayFullScale
        '
        Me.Tsb_DisplayFullScale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_DisplayFullScale, "Tsb_DisplayFullScale")
        Me.Tsb_DisplayFullScale.Name = "Tsb_DisplayFullScale"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Tsb_CopyGraph
        '
        Me.Tsb_CopyGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_CopyGraph, "Tsb_CopyGraph")
        Me.Tsb_CopyGraph.Name = "Tsb_CopyGraph"
        '
        'Tsb_CopyList
        '
        Me.Tsb_CopyList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_CopyList, "Tsb_CopyList")
        Me.Tsb_CopyList.Name = "Tsb_CopyList"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'Tsb_PrintGraph
        '
        Me.Tsb_PrintGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_PrintGraph, "Tsb_PrintGraph")
        Me.Tsb_PrintGraph.Name = "Tsb_PrintGraph"
        '
        'Tsb_PrintList
        '
        Me.Tsb_PrintList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_PrintList, "Tsb_PrintList")
        Me.Tsb_PrintList.Name = "Tsb_PrintList"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'Tsb_SubGraphSort
        '
        Me.Tsb_SubGraphSort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_SubGraphSort, "Tsb_SubGraphSort")
        Me.Tsb_SubGraphSort.Name = "Tsb_SubGraphSort"
        '
        'Tsb_SubGraphClose
        '
        Me.Tsb_SubGraphClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_SubGraphClose, "Tsb_SubGraphClose")
        Me.Tsb_SubGraphClose.Name = "Tsb_SubGraphClose"
        '
        'Pnl_Head
        '
        Me.Pnl_Head.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_Head.Controls.Add(Me.Lbl_SyncErrMsg)
        Me.Pnl_Head.Controls.Add(Me.Lbl_FileDateTimeBtm)
        Me.Pnl_Head.Controls.Add(Me.Lbl_FileDateTimeTop)
        Me.Pnl_Head.Controls.Add(Me.Pnl_FileDataBorder)
        resources.ApplyResources(Me.Pnl_Head, "Pnl_Head")
        Me.Pnl_Head.Name = "Pnl_Head"
        '
        'Lbl_SyncErrMsg
        '
        resources.ApplyResources(Me.Lbl_SyncErrMsg, "Lbl_SyncErrMsg")
        Me.Lbl_SyncErrMsg.BackColor = System.Drawing.Color.Red
        Me.Lbl_SyncErrMsg.ForeColor = System.Drawing.Color.White
        Me.Lbl_SyncErrMsg.Name = "Lbl_SyncErrMsg"
        '
        'Lbl_FileDateTimeBtm
        '
        resources.ApplyResources(Me.Lbl_FileDateTimeBtm, "Lbl_FileDateTimeBtm")
        Me.Lbl_FileDateTimeBtm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_FileDateTimeBtm.Name = "Lbl_FileDateTimeBtm"
        '
        'Lbl_FileDateTimeTop
        '
        resources.ApplyResources(Me.Lbl_FileDateTimeTop, "Lbl_FileDateTimeTop")
        Me.Lbl_FileDateTimeTop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_FileDateTimeTop.Name = "Lbl_FileDateTimeTop"
        '
        'Pnl_FileDataBorder
        '
        Me.Pnl_FileDataBorder.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_FileDataBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_FileDataBorder.Controls.Add(Me.Hsc_FileDataRecSta)
        Me.Pnl_FileDataBorder.Controls.Add(Me.Btn_PageForwardSmall)
        Me.Pnl_FileDataBorder.Controls.Add(Me.Btn_PageBackSmall)
        Me.Pnl_FileDataBorder.Controls.Add(Me.Btn_PageForwardLarge)
        Me.Pnl_FileDataBorder.Controls.Add(Me.Btn_PageBackLarge)
        resources.ApplyResources(Me.Pnl_FileDataBorder, "Pnl_FileDataBorder")
        Me.Pnl_FileDataBorder.Name = "Pnl_FileDataBorder"
        '
        'Hsc_FileDataRecSta
        '
        resources.ApplyResources(Me.Hsc_FileDataRecSta, "Hsc_FileDataRecSta")
        Me.Hsc_FileDataRecSta.LargeChange = 1
        Me.Hsc_FileDataRecSta.Name = "Hsc_FileDataRecSta"
        Me.Tip_Main.SetToolTip(Me.Hsc_FileDataRecSta, resources.GetString("Hsc_FileDataRecSta.ToolTip"))
        '
        'Btn_PageForwardSmall
        '
        resources.ApplyResources(Me.Btn_PageForwardSmall, "Btn_PageForwardSmall")
        Me.Btn_PageForwardSmall.Name = "Btn_PageForwardSmall"
        Me.Btn_PageForwardSmall.TabStop = False
        Me.Btn_PageForwardSmall.UseVisualStyleBackColor = True
        '
        'Btn_PageBackSmall
        '
        resources.ApplyResources(Me.Btn_PageBackSmall, "Btn_PageBackSmall")
        Me.Btn_PageBackSmall.Name = "Btn_PageBackSmall"
        Me.Btn_PageBackSmall.TabStop = False
        Me.Btn_PageBackSmall.UseVisualStyleBackColor = True
        '
        'Btn_PageForwardLarge
        '
        resources.ApplyResources(Me.Btn_PageForwardLarge, "Btn_PageForwardLarge")
        Me.Btn_PageForwardLarge.Name = "Btn_PageForwardLarge"
        Me.Btn_PageForwardLarge.TabStop = False
        Me.Btn_PageForwardLarge.UseVisualStyleBackColor = True
        '
        'Btn_PageBackLarge
        '
        resources.ApplyResources(Me.Btn_PageBackLarge, "Btn_PageBackLarge")
        Me.Btn_PageBackLarge.Name = "Btn_PageBackLarge"
        Me.Btn_PageBackLarge.TabStop = False
        Me.Btn_PageBackLarge.UseVisualStyleBackColor = True
        '
        'Sts_Main
        '
        resources.ApplyResources(Me.Sts_Main, "Sts_Main")
        Me.Sts_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Prg, Me.Sts_Msg})
        Me.Sts_Main.Name = "Sts_Main"
        '
        'Sts_Prg
        '
        Me.Sts_Prg.Name = "Sts_Prg"
        resources.ApplyResources(Me.Sts_Prg, "Sts_Prg")
        '
        'Sts_Msg
        '
        Me.Sts_Msg.Name = "Sts_Msg"
        resources.ApplyResources(Me.Sts_Msg, "Sts_Msg")
        '
        'PpDia_Dialog
        '
        resources.ApplyResources(Me.PpDia_Dialog, "PpDia_Dialog")
        Me.PpDia_Dialog.Document = Me.PrDoc_PrintGraph
        Me.PpDia_Dialog.Name = "PrintPreviewDialog1"
        '
        'Pnl_Control
        '
        Me.Pnl_Control.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Pnl_Control.Controls.Add(Me.Lbl_PageDataRecNum)
        Me.Pnl_Control.Controls.Add(Me.Hsc_PageDataRecNum)
        resources.ApplyResources(Me.Pnl_Control, "Pnl_Control")
        Me.Pnl_Control.Name = "Pnl_Control"
        '
        'Lbl_PageDataRecNum
        '
        resources.ApplyResources(Me.Lbl_PageDataRecNum, "Lbl_PageDataRecNum")
        Me.Lbl_PageDataRecNum.Name = "Lbl_PageDataRecNum"
        '
        'Hsc_PageDataRecNum
        '
        resources.ApplyResources(Me.Hsc_PageDataRecNum, "Hsc_PageDataRecNum")
        Me.Hsc_PageDataRecNum.LargeChange = 1
        Me.Hsc_PageDataRecNum.Maximum = 1000
        Me.Hsc_PageDataRecNum.Minimum = 10
        Me.Hsc_PageDataRecNum.Name = "Hsc_PageDataRecNum"
        Me.Hsc_PageDataRecNum.Value = CONST_PAGE_DATA_REC_INIT
        '
        'PrDia_Print
        '
        Me.PrDia_Print.Document = Me.PrDoc_PrintGraph
        Me.PrDia_Print.UseEXDialog = True
        '
        'PaDia_PageSetup
        '
        Me.PaDia_PageSetup.Document = Me.PrDoc_PrintGraph
        '
        'Spl_Main
        '
        Me.Spl_Main.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Spl_Main, "Spl_Main")
        Me.Spl_Main.Name = "Spl_Main"
        '
        'Spl_Main.Panel1
        '
        Me.Spl_Main.Panel1.Controls.Add(Me.Pic_LinePoint)
        Me.Spl_Main.Panel1.Controls.Add(Me.Usc_GraphMain)
        '
        'Spl_Main.Panel2
        '
        Me.Spl_Main.Panel2.Controls.Add(Me.Tab_DataList)
        '
        'Pic_LinePoint
        '
        Me.Pic_LinePoint.BackColor = System.Drawing.Color.Red
        Me.Pic_LinePoint.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Pic_LinePoint, "Pic_LinePoint")
        Me.Pic_LinePoint.Name = "Pic_LinePoint"
        Me.Pic_LinePoint.TabStop = False
        '
        'Usc_GraphMain
        '
        Me.Usc_GraphMain.CallMdiEv = Nothing
        Me.Usc_GraphMain.CallMdiHm = Nothing
        Me.Usc_GraphMain.DisplayGraphDataNum = 0
        resources.ApplyResources(Me.Usc_GraphMain, "Usc_GraphMain")
        Me.Usc_GraphMain.Name = "Usc_GraphMain"
        Me.Usc_GraphMain.RunMode = ZalroTra.Mod_Graph6315.RunModeCategory.CATE_WORKGRAPH
        '
        'Tab_DataList
        '
        Me.Tab_DataList.Controls.Add(Me.Tbp_EventData)
        Me.Tab_DataList.Controls.Add(Me.Tbp_DataList1)
        resources.ApplyResources(Me.Tab_DataList, "Tab_DataList")
        Me.Tab_DataList.Name = "Tab_DataList"
        Me.Tab_DataList.SelectedIndex = 0
        '
        'Tbp_EventData
        '
        Me.Tbp_EventData.Controls.Add(Me.Spc_EventTab)
        resources.ApplyResources(Me.Tbp_EventData, "Tbp_EventData")
        Me.Tbp_EventData.Name = "Tbp_EventData"
        Me.Tbp_EventData.UseVisualStyleBackColor = True
        '
        'Spc_EventTab
        '
        resources.ApplyResources(Me.Spc_EventTab, "Spc_EventTab")
        Me.Spc_EventTab.Name = "Spc_EventTab"
        '
        'Spc_EventTab.Panel1
        '
        Me.Spc_EventTab.Panel1.Controls.Add(Me.Spc_EventData)
        '
        'Spc_EventTab.Panel2
        '
        Me.Spc_EventTab.Panel2.Controls.Add(Me.Spc_EventGraph)
        '
        'Spc_EventData
        '
        resources.ApplyResources(Me.Spc_EventData, "Spc_EventData")
        Me.Spc_EventData.Name = "Spc_EventData"
        '
        'Spc_EventData.Panel1
        '
        Me.Spc_EventData.Panel1.Controls.Add(Me.Lbl_EventList)
        Me.Spc_EventData.Panel1.Controls.Add(Me.Dgv_EventType)
        '
        'Spc_EventData.Panel2
        '
        Me.Spc_EventData.Panel2.Controls.Add(Me.Lbl_EventCount)
        Me.Spc_EventData.Panel2.Controls.Add(Me.Dgv_EventCount)
        '
        'Lbl_EventList
        '
        resources.ApplyResources(Me.Lbl_EventList, "Lbl_EventList")
        Me.Lbl_EventList.Name = "Lbl_EventList"
        '
        'Dgv_EventType
        '
        Me.Dgv_EventType.AllowUserToAddRows = False
        Me.Dgv_EventType.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.Dgv_EventType, "Dgv_EventType")
        Me.Dgv_EventType.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgv_EventType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_EventType.ColumnHeadersVisible = False
        Me.Dgv_EventType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Date, Me.Col_Time, Me.Col_Type, Me.Col_Status, Me.Col_value, Me.Col_Index})
        Me.Dgv_EventType.GridColor = System.Drawing.SystemColors.Control
        Me.Dgv_EventType.Name = "Dgv_EventType"
        Me.Dgv_EventType.ReadOnly = True
        Me.Dgv_EventType.RowHeadersVisible = False
        Me.Dgv_EventType.RowTemplate.Height = 21
        Me.Dgv_EventType.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Col_Date
        '
        Me.Col_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Date.FillWeight = 17.0!
        resources.ApplyResources(Me.Col_Date, "Col_Date")
        Me.Col_Date.Name = "Col_Date"
        Me.Col_Date.ReadOnly = True
        '
        'Col_Time
        '
        Me.Col_Time.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Time.FillWeight = 20.0!
        resources.ApplyResources(Me.Col_Time, "Col_Time")
        Me.Col_Time.Name = "Col_Time"
        Me.Col_Time.ReadOnly = True
        '
        'Col_Type
        '
        Me.Col_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Type.FillWeight = 32.0!
        resources.ApplyResources(Me.Col_Type, "Col_Type")
        Me.Col_Type.Name = "Col_Type"
        Me.Col_Type.ReadOnly = True
        '
        'Col_Status
        '
        Me.Col_Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Status.FillWeight = 10.0!
        resources.ApplyResources(Me.Col_Status, "Col_Status")
        Me.Col_Status.Name = "Col_Status"
        Me.Col_Status.ReadOnly = True
        '
        'Col_value
        '
        Me.Col_value.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_value.FillWeight = 20.0!
        resources.ApplyResources(Me.Col_value, "Col_value")
        Me.Col_value.Name = "Col_value"
        Me.Col_value.ReadOnly = True
        '
        'Col_Index
        '
        Me.Col_Index.FillWeight = 1.0!
        resources.ApplyResources(Me.Col_Index, "Col_Index")
        Me.Col_Index.Name = "Col_Index"
        Me.Col_Index.ReadOnly = True
        '
        'Lbl_EventCount
        '
        resources.ApplyResources(Me.Lbl_EventCount, "Lbl_EventCount")
        Me.Lbl_EventCount.Name = "Lbl_EventCount"
        '
        'Dgv_EventCount
        '
        Me.Dgv_EventCount.AllowUserToAddRows = False
        Me.Dgv_EventCount.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.Dgv_EventCount, "Dgv_EventCount")
        Me.Dgv_EventCount.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgv_EventCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_EventCount.ColumnHeadersVisible = False
        Me.Dgv_EventCount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_EventName, Me.Col_EventAllCount})
        Me.Dgv_EventCount.GridColor = System.Drawing.SystemColors.Control
        Me.Dgv_EventCount.Name = "Dgv_EventCount"
        Me.Dgv_EventCount.ReadOnly = True
        Me.Dgv_EventCount.RowHeadersVisible = False
        Me.Dgv_EventCount.RowTemplate.Height = 21
        Me.Dgv_EventCount.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Col_EventName
        '
        Me.Col_EventName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Col_EventName, "Col_EventName")
        Me.Col_EventName.Name = "Col_EventName"
        Me.Col_EventName.ReadOnly = True
        '
        'Col_EventAllCount
        '
        Me.Col_EventAllCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Col_EventAllCount, "Col_EventAllCount")
        Me.Col_EventAllCount.Name = "Col_EventAllCount"
        Me.Col_EventAllCount.ReadOnly = True
        '
        'Spc_EventGraph
        '
        resources.ApplyResources(Me.Spc_EventGraph, "Spc_EventGraph")
        Me.Spc_EventGraph.Name = "Spc_EventGraph"
        '
        'Spc_EventGraph.Panel1
        '
        Me.Spc_EventGraph.Panel1.Controls.Add(Me.Usc_EventGraphCell_Value)
        '
        'Spc_EventGraph.Panel2
        '
        Me.Spc_EventGraph.Panel2.Controls.Add(Me.Usc_EventGraphCell_Wave)
        '
        'Usc_EventGraphCell_Value
        '
        Me.Usc_EventGraphCell_Value.AllowDrop = True
        Me.Usc_EventGraphCell_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Usc_EventGraphCell_Value, "Usc_EventGraphCell_Value")
        Me.Usc_EventGraphCell_Value.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_EventGraphCell_Value.Name = "Usc_EventGraphCell_Value"
        '
        'Usc_EventGraphCell_Wave
        '
        Me.Usc_EventGraphCell_Wave.AllowDrop = True
        Me.Usc_EventGraphCell_Wave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Usc_EventGraphCell_Wave, "Usc_EventGraphCell_Wave")
        Me.Usc_EventGraphCell_Wave.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Usc_EventGraphCell_Wave.Name = "Usc_EventGraphCell_Wave"
        '
        'Tbp_DataList1
        '
        Me.Tbp_DataList1.Controls.Add(Me.Usc_DataList1)
        resources.ApplyResources(Me.Tbp_DataList1, "Tbp_DataList1")
        Me.Tbp_DataList1.Name = "Tbp_DataList1"
        Me.Tbp_DataList1.UseVisualStyleBackColor = True
        '
        'Usc_DataList1
        '
        resources.ApplyResources(Me.Usc_DataList1, "Usc_DataList1")
        Me.Usc_DataList1.Name = "Usc_DataList1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Frm_FSEVMAIN
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Spl_Main)
        Me.Controls.Add(Me.Sts_Main)
        Me.Controls.Add(Me.Pnl_Head)
        Me.Controls.Add(Me.Tls_Main)
        Me.Controls.Add(Me.Pnl_Control)
        Me.KeyPreview = True
        Me.Name = "Frm_FSEVMAIN"
        Me.Tls_Main.ResumeLayout(False)
        Me.Tls_Main.PerformLayout()
        Me.Pnl_Head.ResumeLayout(False)
        Me.Pnl_Head.PerformLayout()
        Me.Pnl_FileDataBorder.ResumeLayout(False)
        Me.Sts_Main.ResumeLayout(False)
        Me.Sts_Main.PerformLayout()
        Me.Pnl_Control.ResumeLayout(False)
        Me.Pnl_Control.PerformLayout()
        Me.Spl_Main.Panel1.ResumeLayout(False)
        Me.Spl_Main.Panel2.ResumeLayout(False)
        Me.Spl_Main.ResumeLayout(False)
        CType(Me.Pic_LinePoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_DataList.ResumeLayout(False)
        Me.Tbp_EventData.ResumeLayout(False)
        Me.Spc_EventTab.Panel1.ResumeLayout(False)
        Me.Spc_EventTab.Panel2.ResumeLayout(False)
        Me.Spc_EventTab.ResumeLayout(False)
        Me.Spc_EventData.Panel1.ResumeLayout(False)
        Me.Spc_EventData.Panel1.PerformLayout()
        Me.Spc_EventData.Panel2.ResumeLayout(False)
        Me.Spc_EventData.Panel2.PerformLayout()
        Me.Spc_EventData.ResumeLayout(False)
        CType(Me.Dgv_EventType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_EventCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Spc_EventGraph.Panel1.ResumeLayout(False)
        Me.Spc_EventGraph.Panel2.ResumeLayout(False)
        Me.Spc_EventGraph.ResumeLayout(False)
        Me.Tbp_DataList1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
