Partial Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSENMAIN))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend12 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend13 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend14 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend15 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea16 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend16 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea17 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend17 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea18 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend18 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea19 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend19 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea20 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend20 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea21 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend21 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea22 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend22 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title9 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea23 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend23 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title10 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea24 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend24 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title11 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea25 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend25 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title12 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Mns_EN50160_Viewer_Menu = New System.Windows.Forms.MenuStrip()
        Me.Tmi_Disp_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Disp_Menu_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Disp_Menu_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Disp_Detail = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Edit_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Edit_Menu_Report_Parameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Print_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tmi_Print_Menu_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.Spl_EN50160View = New System.Windows.Forms.SplitContainer()
        Me.Flp_TestReport = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pnl_Info = New System.Windows.Forms.Panel()
        Me.Lbl_Event = New System.Windows.Forms.Label()
        Me.Lbl_ParenE1 = New System.Windows.Forms.Label()
        Me.Lbl_Event_To_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Event_To_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Hyphen2 = New System.Windows.Forms.Label()
        Me.Lbl_Event_From_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Event_From_YMD = New System.Windows.Forms.Label()
        Me.Lbl_ParenS1 = New System.Windows.Forms.Label()
        Me.Lbn_En = New System.Windows.Forms.Label()
        Me.Lbl_Title = New System.Windows.Forms.Label()
        Me.Lbl_InterruptionValue = New System.Windows.Forms.Label()
        Me.Lbl_InterruptionRate = New System.Windows.Forms.Label()
        Me.Lbl_Interruption = New System.Windows.Forms.Label()
        Me.Lbl_THD = New System.Windows.Forms.Label()
        Me.Lbl_THDValue = New System.Windows.Forms.Label()
        Me.Lbl_DipValue = New System.Windows.Forms.Label()
        Me.Lbl_DipRate = New System.Windows.Forms.Label()
        Me.Lbl_Dip = New System.Windows.Forms.Label()
        Me.Lbl_OfficialVoltageValue = New System.Windows.Forms.Label()
        Me.Lbl_OfficialVoltage = New System.Windows.Forms.Label()
        Me.Lbl_SwellValue = New System.Windows.Forms.Label()
        Me.Lbl_SwellRate = New System.Windows.Forms.Label()
        Me.Lbl_Swell = New System.Windows.Forms.Label()
        Me.Lbl_OfficialFrequencyValue = New System.Windows.Forms.Label()
        Me.Lbl_OfficialFrequency = New System.Windows.Forms.Label()
        Me.Lbl_HysteresisRate = New System.Windows.Forms.Label()
        Me.Lbl_Hysteresis = New System.Windows.Forms.Label()
        Me.Lbl_ConnectingType = New System.Windows.Forms.Label()
        Me.Lbl_Connecting = New System.Windows.Forms.Label()
        Me.Lbl_DataFileName = New System.Windows.Forms.Label()
        Me.Lbl_DataFile = New System.Windows.Forms.Label()
        Me.Lbl_DataKikan_To_HMS = New System.Windows.Forms.Label()
        Me.Lbl_DataKikan_To_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Hyphen1 = New System.Windows.Forms.Label()
        Me.Lbl_DataKikan_From_HMS = New System.Windows.Forms.Label()
        Me.Lbl_DataKikan_From_YMD = New System.Windows.Forms.Label()
        Me.Lbl_DataKikan = New System.Windows.Forms.Label()
        Me.Lbl_InstrumentName = New System.Windows.Forms.Label()
        Me.Lbl_Instrument = New System.Windows.Forms.Label()
        Me.Lbl_Make = New System.Windows.Forms.Label()
        Me.Lbl_DateTime = New System.Windows.Forms.Label()
        Me.Lbl_TestSite = New System.Windows.Forms.Label()
        Me.Lbl_TestSiteValue = New System.Windows.Forms.Label()
        Me.Lbl_Operator = New System.Windows.Forms.Label()
        Me.Lbl_OperatorValue = New System.Windows.Forms.Label()
        Me.Lbl_Notes = New System.Windows.Forms.Label()
        Me.Lbl_NotesValue = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Lin_Info4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Lin_Info3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Lin_Info2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Lin_Info1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Usc_EN_Freq = New Usc_EN_Interval()
        Me.Usc_EN_Volt = New Usc_EN_Interval()
        Me.Usc_EN_Flicker = New Usc_EN_Interval()
        Me.Usc_EN_Vunb = New Usc_EN_Interval()
        Me.Usc_EN_Harm = New Usc_EN_Interval()
        Me.Usc_EN_Swell = New Usc_EN_Event()
        Me.Usc_EN_Dip = New Usc_EN_Event()
        Me.Usc_EN_Int = New Usc_EN_Event()
        Me.Pic_PrintImg_Harm2_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm1_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Flicker_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt2_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt1_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm2_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm1_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Flicker_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt2_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt1_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Swell_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Swell_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Swell_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm2_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm1_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Flicker_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt2_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt1_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Vunb = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Freq2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Freq1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Harm1_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Flicker_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt2_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Volt1_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Vunb_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Freq2_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Freq1_Trend = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Dip_V3 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Dip_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Dip_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Int_V1 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Int_V2 = New System.Windows.Forms.PictureBox()
        Me.Pic_PrintImg_Int_V3 = New System.Windows.Forms.PictureBox()
        Me.Tbc_Test_Detail = New C1.Win.C1Command.C1DockingTab()
        Me.Tab_Freq_Test1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Freq_Test1 = New System.Windows.Forms.Panel()
        Me.Cht_Freq1_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Freq1_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Freq1_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Freq1_Bunpu = New System.Windows.Forms.Label()
        Me.Lbl_Freq1_Trend = New System.Windows.Forms.Label()
        Me.Cht_Freq_Test1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Usc_Interval_Freq_Test1 = New Usc_Interval()
        Me.Lbl_Freq_Test1 = New System.Windows.Forms.Label()
        Me.Lbl_Freq1_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Freq_Test2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Freq_Test2 = New System.Windows.Forms.Panel()
        Me.Cht_Freq2_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Freq2_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Freq2_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Freq2_Bunpu = New System.Windows.Forms.Label()
        Me.Lbl_Freq2_Trend = New System.Windows.Forms.Label()
        Me.Cht_Freq_Test2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Usc_Interval_Freq_Test2 = New Usc_Interval()
        Me.Lbl_Freq_Test2 = New System.Windows.Forms.Label()
        Me.Lbl_Freq2_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Volt_Test1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Volt_Test1 = New System.Windows.Forms.Panel()
        Me.Lbl_Volt1_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Volt1_Bunpu = New System.Windows.Forms.Label()
        Me.Cht_Volt1_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Volt1_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Volt1_Trend = New System.Windows.Forms.Label()
        Me.Usc_Interval_Volt_Test1 = New Usc_Interval()
        Me.Lbl_Volt_Test1 = New System.Windows.Forms.Label()
        Me.Lbl_Volt1_Line1 = New System.Windows.Forms.Label()
        Me.Cht_Volt_Test1_V3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Volt_Test1_V2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Volt_Test1_V1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Tab_Volt_Test2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Volt_Test2 = New System.Windows.Forms.Panel()
        Me.Lbl_Volt2_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Volt2_Bunpu = New System.Windows.Forms.Label()
        Me.Cht_Volt2_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Volt2_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Volt2_Trend = New System.Windows.Forms.Label()
        Me.Usc_Interval_Volt_Test2 = New Usc_Interval()
        Me.Cht_Volt_Test2_V3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Volt_Test2_V2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Volt_Test2_V1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Volt_Test2 = New System.Windows.Forms.Label()
        Me.Lbl_Volt2_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Flick_Test = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Flick_Test = New System.Windows.Forms.Panel()
        Me.Lbl_Flick_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Flick_Bunpu = New System.Windows.Forms.Label()
        Me.Cht_Flick_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Flick_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Flick_Trend = New System.Windows.Forms.Label()
        Me.Usc_Interval_Flick_Test = New Usc_Interval()
        Me.Cht_Flick_Test_V3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Flick_Test_V2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Flick_Test_V1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Flick_Test = New System.Windows.Forms.Label()
        Me.Lbl_Flick_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Vunb_Test = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Vunb_Test = New System.Windows.Forms.Panel()
        Me.Lbl_Vunb_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Vunb_Bunpu = New System.Windows.Forms.Label()
        Me.Cht_Vunb_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Vunb_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Vunb_Trend = New System.Windows.Forms.Label()
        Me.Cht_Vunb_Test = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Usc_Interval_Vunb_Test = New Usc_Interval()
        Me.Lbl_Vunb_Test = New System.Windows.Forms.Label()
        Me.Lbl_Vunb_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Harm_Test1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Harm_Test1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_Harm1_Bunpu = New System.Windows.Forms.Label()
        Me.Cht_Harm1_Trend = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Harm1_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Harm_Trend = New System.Windows.Forms.Label()
        Me.Usc_Interval_Harm_Test1 = New Usc_Interval()
        Me.Cht_Harm_Test1_V3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Harm_Test1_V2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Harm_Test1_V1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Harm_Test1 = New System.Windows.Forms.Label()
        Me.Lbl_Harm1_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Harm_Test2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Harm_Test2 = New System.Windows.Forms.Panel()
        Me.Dgv_Harm_Test2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Harm2_Line5 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Ganyu = New System.Windows.Forms.Label()
        Me.Cht_Harm_Test2_V3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Harm_Test2_V1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Cht_Harm_Test2_V2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Harm2_ShikenKikan = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Line4 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Header_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Result3 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Result2 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Result1 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Header_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Header = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Hantei_Youkyukikan = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Youkyukikan = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Period_Range = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Period_From_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Period_To_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Period_From_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Period_To_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Hantei = New System.Windows.Forms.Label()
        Me.Lbl_Harm_Test2 = New System.Windows.Forms.Label()
        Me.Lbl_Harm2_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Swell_Test = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Swell_Test = New System.Windows.Forms.Panel()
        Me.Usc_Event_Swell_Test = New Usc_Event()
        Me.Lbl_Swell_Dmy = New System.Windows.Forms.Label()
        Me.Dgv_Swell_V3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Swell_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Swell_V2 = New System.Windows.Forms.Label()
        Me.Dgv_Swell_V2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Swell_V1 = New System.Windows.Forms.Label()
        Me.Dgv_Swell_V1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Swell_Test = New System.Windows.Forms.Label()
        Me.Lbl_Swell_Test_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Dip_Test = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Dip_Test = New System.Windows.Forms.Panel()
        Me.Usc_Event_Dip_Test = New Usc_Event()
        Me.Lbl_Dip_Dmy = New System.Windows.Forms.Label()
        Me.Dgv_Dip_V3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Dip_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Dip_V2 = New System.Windows.Forms.Label()
        Me.Dgv_Dip_V2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Dip_V1 = New System.Windows.Forms.Label()
        Me.Dgv_Dip_V1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Dip_Test = New System.Windows.Forms.Label()
        Me.Lbl_Dip_Test_Line1 = New System.Windows.Forms.Label()
        Me.Tab_Int_Test = New C1.Win.C1Command.C1DockingTabPage()
        Me.Pnl_Int_Test = New System.Windows.Forms.Panel()
        Me.Dgv_Int_V3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Int_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_V2 = New System.Windows.Forms.Label()
        Me.Dgv_Int_V2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Int_V1 = New System.Windows.Forms.Label()
        Me.Dgv_Int_V1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Lbl_Int_Test_ShikenKikan = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Row4 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Row5 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Row3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row4_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Row2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row4_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row5_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row4_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row5_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row5_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row3_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row3_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row3_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row2_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row2_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row2_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row1_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row1_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Row1_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Row1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Period_Range = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Period_From_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Period_To_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Period_From_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Period_To_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Result_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Result_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Result_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Header = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test = New System.Windows.Forms.Label()
        Me.Lbl_Int_Test_Line1 = New System.Windows.Forms.Label()
        Me.Dts_Dataset = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.PrDoc_List = New System.Drawing.Printing.PrintDocument()
        Me.PrDia_List = New System.Windows.Forms.PrintDialog()
        Me.PpDia_List = New System.Windows.Forms.PrintPreviewDialog()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.Tls_Main = New System.Windows.Forms.ToolStrip()
        Me.Tsb_DisplayAll = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_DisplayGraph = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_DisplayList = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_DisplayEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_PrintList = New System.Windows.Forms.ToolStripButton()
        Me.Mns_EN50160_Viewer_Menu.SuspendLayout()
        Me.Spl_EN50160View.Panel1.SuspendLayout()
        Me.Spl_EN50160View.Panel2.SuspendLayout()
        Me.Spl_EN50160View.SuspendLayout()
        Me.Flp_TestReport.SuspendLayout()
        Me.Pnl_Info.SuspendLayout()
        CType(Me.Pic_PrintImg_Harm2_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm1_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Flicker_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt2_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt1_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm2_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm1_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Flicker_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt2_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt1_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Swell_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Swell_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Swell_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm2_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm1_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Flicker_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt2_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt1_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Vunb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Freq2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Freq1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Harm1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Flicker_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt2_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Volt1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Vunb_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Freq2_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Freq1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Dip_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Dip_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Dip_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Int_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Int_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PrintImg_Int_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tbc_Test_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tbc_Test_Detail.SuspendLayout()
        Me.Tab_Freq_Test1.SuspendLayout()
        Me.Pnl_Freq_Test1.SuspendLayout()
        CType(Me.Cht_Freq1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Freq_Test1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Freq_Test2.SuspendLayout()
        Me.Pnl_Freq_Test2.SuspendLayout()
        CType(Me.Cht_Freq2_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Freq_Test2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Volt_Test1.SuspendLayout()
        Me.Pnl_Volt_Test1.SuspendLayout()
        CType(Me.Cht_Volt1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test1_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test1_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test1_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Volt_Test2.SuspendLayout()
        Me.Pnl_Volt_Test2.SuspendLayout()
        CType(Me.Cht_Volt2_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test2_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test2_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Volt_Test2_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Flick_Test.SuspendLayout()
        Me.Pnl_Flick_Test.SuspendLayout()
        CType(Me.Cht_Flick_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Flick_Test_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Flick_Test_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Flick_Test_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Vunb_Test.SuspendLayout()
        Me.Pnl_Vunb_Test.SuspendLayout()
        CType(Me.Cht_Vunb_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Vunb_Test, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Harm_Test1.SuspendLayout()
        Me.Pnl_Harm_Test1.SuspendLayout()
        CType(Me.Cht_Harm1_Trend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test1_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test1_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test1_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Harm_Test2.SuspendLayout()
        Me.Pnl_Harm_Test2.SuspendLayout()
        CType(Me.Dgv_Harm_Test2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test2_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test2_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cht_Harm_Test2_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Swell_Test.SuspendLayout()
        Me.Pnl_Swell_Test.SuspendLayout()
        CType(Me.Dgv_Swell_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Swell_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Swell_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Dip_Test.SuspendLayout()
        Me.Pnl_Dip_Test.SuspendLayout()
        CType(Me.Dgv_Dip_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Dip_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Dip_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Int_Test.SuspendLayout()
        Me.Pnl_Int_Test.SuspendLayout()
        CType(Me.Dgv_Int_V3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Int_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Int_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dts_Dataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tls_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Mns_EN50160_Viewer_Menu
        '
        Me.Mns_EN50160_Viewer_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tmi_Disp_Menu, Me.Tmi_Edit_Menu, Me.Tmi_Print_Menu})
        resources.ApplyResources(Me.Mns_EN50160_Viewer_Menu, "Mns_EN50160_Viewer_Menu")
        Me.Mns_EN50160_Viewer_Menu.Name = "Mns_EN50160_Viewer_Menu"
        '
        'Tmi_Disp_Menu
        '
        Me.Tmi_Disp_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tmi_Disp_Menu_All, Me.Tmi_Disp_Menu_List, Me.Tmi_Disp_Detail})
        Me.Tmi_Disp_Menu.Name = "Tmi_Disp_Menu"
        resources.ApplyResources(Me.Tmi_Disp_Menu, "Tmi_Disp_Menu")
        '
        'Tmi_Disp_Menu_All
        '
        Me.Tmi_Disp_Menu_All.Name = "Tmi_Disp_Menu_All"
        resources.ApplyResources(Me.Tmi_Disp_Menu_All, "Tmi_Disp_Menu_All")
        '
        'Tmi_Disp_Menu_List
        '
        Me.Tmi_Disp_Menu_List.Name = "Tmi_Disp_Menu_List"
        resources.ApplyResources(Me.Tmi_Disp_Menu_List, "Tmi_Disp_Menu_List")
        '
        'Tmi_Disp_Detail
        '
        Me.Tmi_Disp_Detail.Name = "Tmi_Disp_Detail"
        resources.ApplyResources(Me.Tmi_Disp_Detail, "Tmi_Disp_Detail")
        '
        'Tmi_Edit_Menu
        '
        Me.Tmi_Edit_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tmi_Edit_Menu_Report_Parameter})
        Me.Tmi_Edit_Menu.Name = "Tmi_Edit_Menu"
        resources.ApplyResources(Me.Tmi_Edit_Menu, "Tmi_Edit_Menu")
        '
        'Tmi_Edit_Menu_Report_Parameter
        '
        Me.Tmi_Edit_Menu_Report_Parameter.Name = "Tmi_Edit_Menu_Report_Parameter"
        resources.ApplyResources(Me.Tmi_Edit_Menu_Report_Parameter, "Tmi_Edit_Menu_Report_Parameter")
        '
        'Tmi_Print_Menu
        '
        Me.Tmi_Print_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tmi_Print_Menu_Report})
        Me.Tmi_Print_Menu.Name = "Tmi_Print_Menu"
        resources.ApplyResources(Me.Tmi_Print_Menu, "Tmi_Print_Menu")
        '
        'Tmi_Print_Menu_Report
        '
        Me.Tmi_Print_Menu_Report.Name = "Tmi_Print_Menu_Report"
        resources.ApplyResources(Me.Tmi_Print_Menu_Report, "Tmi_Print_Menu_Report")
        '
        'Spl_EN50160View
        '
        Me.Spl_EN50160View.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Spl_EN50160View, "Spl_EN50160View")
        Me.Spl_EN50160View.Name = "Spl_EN50160View"
        '
        'Spl_EN50160View.Panel1
        '
        Me.Spl_EN50160View.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Flp_TestReport)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm2_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm1_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Flicker_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt2_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt1_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm2_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm1_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Flicker_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt2_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt1_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Swell_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Swell_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Swell_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm2_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm1_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Flicker_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt2_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt1_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Vunb)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Freq2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Freq1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Harm1_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Flicker_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt2_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Volt1_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Vunb_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Freq2_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Freq1_Trend)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Dip_V3)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Dip_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Dip_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Int_V1)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Int_V2)
        Me.Spl_EN50160View.Panel1.Controls.Add(Me.Pic_PrintImg_Int_V3)
        '
        'Spl_EN50160View.Panel2
        '
        Me.Spl_EN50160View.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Spl_EN50160View.Panel2.Controls.Add(Me.Tbc_Test_Detail)
        Me.Spl_EN50160View.TabStop = False
        '
        'Flp_TestReport
        '
        resources.ApplyResources(Me.Flp_TestReport, "Flp_TestReport")
        Me.Flp_TestReport.BackColor = System.Drawing.Color.Transparent
        Me.Flp_TestReport.Controls.Add(Me.Pnl_Info)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Freq)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Volt)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Flicker)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Vunb)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Harm)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Swell)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Dip)
        Me.Flp_TestReport.Controls.Add(Me.Usc_EN_Int)
        Me.Flp_TestReport.Name = "Flp_TestReport"
        '
        'Pnl_Info
        '
        resources.ApplyResources(Me.Pnl_Info, "Pnl_Info")
        Me.Pnl_Info.BackColor = System.Drawing.Color.Transparent
        Me.Pnl_Info.Controls.Add(Me.Lbl_Event)
        Me.Pnl_Info.Controls.Add(Me.Lbl_ParenE1)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Event_To_HMS)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Event_To_YMD)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Hyphen2)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Event_From_HMS)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Event_From_YMD)
        Me.Pnl_Info.Controls.Add(Me.Lbl_ParenS1)
        Me.Pnl_Info.Controls.Add(Me.Lbn_En)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Title)
        Me.Pnl_Info.Controls.Add(Me.Lbl_InterruptionValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_InterruptionRate)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Interruption)
        Me.Pnl_Info.Controls.Add(Me.Lbl_THD)
        Me.Pnl_Info.Controls.Add(Me.Lbl_THDValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DipValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DipRate)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Dip)
        Me.Pnl_Info.Controls.Add(Me.Lbl_OfficialVoltageValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_OfficialVoltage)
        Me.Pnl_Info.Controls.Add(Me.Lbl_SwellValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_SwellRate)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Swell)
        Me.Pnl_Info.Controls.Add(Me.Lbl_OfficialFrequencyValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_OfficialFrequency)
        Me.Pnl_Info.Controls.Add(Me.Lbl_HysteresisRate)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Hysteresis)
        Me.Pnl_Info.Controls.Add(Me.Lbl_ConnectingType)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Connecting)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataFileName)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataFile)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataKikan_To_HMS)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataKikan_To_YMD)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Hyphen1)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataKikan_From_HMS)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataKikan_From_YMD)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DataKikan)
        Me.Pnl_Info.Controls.Add(Me.Lbl_InstrumentName)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Instrument)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Make)
        Me.Pnl_Info.Controls.Add(Me.Lbl_DateTime)
        Me.Pnl_Info.Controls.Add(Me.Lbl_TestSite)
        Me.Pnl_Info.Controls.Add(Me.Lbl_TestSiteValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Operator)
        Me.Pnl_Info.Controls.Add(Me.Lbl_OperatorValue)
        Me.Pnl_Info.Controls.Add(Me.Lbl_Notes)
        Me.Pnl_Info.Controls.Add(Me.Lbl_NotesValue)
        Me.Pnl_Info.Controls.Add(Me.ShapeContainer1)
        Me.Pnl_Info.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Pnl_Info.Name = "Pnl_Info"
        '
        'Lbl_Event
        '
        resources.ApplyResources(Me.Lbl_Event, "Lbl_Event")
        Me.Lbl_Event.Name = "Lbl_Event"
        '
        'Lbl_ParenE1
        '
        resources.ApplyResources(Me.Lbl_ParenE1, "Lbl_ParenE1")
        Me.Lbl_ParenE1.Name = "Lbl_ParenE1"
        '
        'Lbl_Event_To_HMS
        '
        resources.ApplyResources(Me.Lbl_Event_To_HMS, "Lbl_Event_To_HMS")
        Me.Lbl_Event_To_HMS.Name = "Lbl_Event_To_HMS"
        '
        'Lbl_Event_To_YMD
        '
        resources.ApplyResources(Me.Lbl_Event_To_YMD, "Lbl_Event_To_YMD")
        Me.Lbl_Event_To_YMD.Name = "Lbl_Event_To_YMD"
        '
        'Lbl_Hyphen2
        '
        resources.ApplyResources(Me.Lbl_Hyphen2, "Lbl_Hyphen2")
        Me.Lbl_Hyphen2.Name = "Lbl_Hyphen2"
        '
        'Lbl_Event_From_HMS
        '
        resources.ApplyResources(Me.Lbl_Event_From_HMS, "Lbl_Event_From_HMS")
        Me.Lbl_Event_From_HMS.Name = "Lbl_Event_From_HMS"
        '
        'Lbl_Event_From_YMD
        '
        resources.ApplyResources(Me.Lbl_Event_From_YMD, "Lbl_Event_From_YMD")
        Me.Lbl_Event_From_YMD.Name = "Lbl_Event_From_YMD"
        '
        'Lbl_ParenS1
        '
        resources.ApplyResources(Me.Lbl_ParenS1, "Lbl_ParenS1")
        Me.Lbl_ParenS1.Name = "Lbl_ParenS1"
        '
        'Lbn_En
        '
        resources.ApplyResources(Me.Lbn_En, "Lbn_En")
        Me.Lbn_En.ForeColor = System.Drawing.Color.Red
        Me.Lbn_En.Name = "Lbn_En"
        '
        'Lbl_Title
        '
        resources.ApplyResources(Me.Lbl_Title, "Lbl_Title")
        Me.Lbl_Title.Name = "Lbl_Title"
        '
        'Lbl_InterruptionValue
        '
        resources.ApplyResources(Me.Lbl_InterruptionValue, "Lbl_InterruptionValue")
        Me.Lbl_InterruptionValue.Name = "Lbl_InterruptionValue"
        '
        'Lbl_InterruptionRate
        '
        resources.ApplyResources(Me.Lbl_InterruptionRate, "Lbl_InterruptionRate")
        Me.Lbl_InterruptionRate.Name = "Lbl_InterruptionRate"
        '
        'Lbl_Interruption
        '
        resources.ApplyResources(Me.Lbl_Interruption, "Lbl_Interruption")
        Me.Lbl_Interruption.Name = "Lbl_Interruption"
        '
        'Lbl_THD
        '
        resources.ApplyResources(Me.Lbl_THD, "Lbl_THD")
        Me.Lbl_THD.Name = "Lbl_THD"
        '
        'Lbl_THDValue
        '
        resources.ApplyResources(Me.Lbl_THDValue, "Lbl_THDValue")
        Me.Lbl_THDValue.Name = "Lbl_THDValue"
        '
        'Lbl_DipValue
        '
        resources.ApplyResources(Me.Lbl_DipValue, "Lbl_DipValue")
        Me.Lbl_DipValue.Name = "Lbl_DipValue"
        '
        'Lbl_DipRate
        '
        resources.ApplyResources(Me.Lbl_DipRate, "Lbl_DipRate")
        Me.Lbl_DipRate.Name = "Lbl_DipRate"
        '
        'Lbl_Dip
        '
        resources.ApplyResources(Me.Lbl_Dip, "Lbl_Dip")
        Me.Lbl_Dip.Name = "Lbl_Dip"
        '
        'Lbl_OfficialVoltageValue
        '
        resources.ApplyResources(Me.Lbl_OfficialVoltageValue, "Lbl_OfficialVoltageValue")
        Me.Lbl_OfficialVoltageValue.Name = "Lbl_OfficialVoltageValue"
        '
        'Lbl_OfficialVoltage
        '
        resources.ApplyResources(Me.Lbl_OfficialVoltage, "Lbl_OfficialVoltage")
        Me.Lbl_OfficialVoltage.Name = "Lbl_OfficialVoltage"
        '
        'Lbl_SwellValue
        '
        resources.ApplyResources(Me.Lbl_SwellValue, "Lbl_SwellValue")
        Me.Lbl_SwellValue.Name = "Lbl_SwellValue"
        '
        'Lbl_SwellRate
        '
        resources.ApplyResources(Me.Lbl_SwellRate, "Lbl_SwellRate")
        Me.Lbl_SwellRate.Name = "Lbl_SwellRate"
        '
        'Lbl_Swell
        '
        resources.ApplyResources(Me.Lbl_Swell, "Lbl_Swell")
        Me.Lbl_Swell.Name = "Lbl_Swell"
        '
        'Lbl_OfficialFrequencyValue
        '
        resources.ApplyResources(Me.Lbl_OfficialFrequencyValue, "Lbl_OfficialFrequencyValue")
        Me.Lbl_OfficialFrequencyValue.Name = "Lbl_OfficialFrequencyValue"
        '
        'Lbl_OfficialFrequency
        '
        resources.ApplyResources(Me.Lbl_OfficialFrequency, "Lbl_OfficialFrequency")
        Me.Lbl_OfficialFrequency.Name = "Lbl_OfficialFrequency"
        '
        'Lbl_HysteresisRate
        '
        resources.ApplyResources(Me.Lbl_HysteresisRate, "Lbl_HysteresisRate")
        Me.Lbl_HysteresisRate.Name = "Lbl_HysteresisRate"
        '
        'Lbl_Hysteresis
        '
        resources.ApplyResources(Me.Lbl_Hysteresis, "Lbl_Hysteresis")
        Me.Lbl_Hysteresis.Name = "Lbl_Hysteresis"
        '
        'Lbl_ConnectingType
        '
        resources.ApplyResources(Me.Lbl_ConnectingType, "Lbl_ConnectingType")
        Me.Lbl_ConnectingType.Name = "Lbl_ConnectingType"
        '
        'Lbl_Connecting
        '
        resources.ApplyResources(Me.Lbl_Connecting, "Lbl_Connecting")
        Me.Lbl_Connecting.Name = "Lbl_Connecting"
        '
        'Lbl_DataFileName
        '
        resources.ApplyResources(Me.Lbl_DataFileName, "Lbl_DataFileName")
        Me.Lbl_DataFileName.Name = "Lbl_DataFileName"
        '
        'Lbl_DataFile
        '
        resources.ApplyResources(Me.Lbl_DataFile, "Lbl_DataFile")
        Me.Lbl_DataFile.Name = "Lbl_DataFile"
        '
        'Lbl_DataKikan_To_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_HMS, "Lbl_DataKikan_To_HMS")
        Me.Lbl_DataKikan_To_HMS.Name = "Lbl_DataKikan_To_HMS"
        '
        'Lbl_DataKikan_To_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_YMD, "Lbl_DataKikan_To_YMD")
        Me.Lbl_DataKikan_To_YMD.Name = "Lbl_DataKikan_To_YMD"
        '
        'Lbl_Hyphen1
        '
        resources.ApplyResources(Me.Lbl_Hyphen1, "Lbl_Hyphen1")
        Me.Lbl_Hyphen1.Name = "Lbl_Hyphen1"
        '
        'Lbl_DataKikan_From_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_HMS, "Lbl_DataKikan_From_HMS")
        Me.Lbl_DataKikan_From_HMS.Name = "Lbl_DataKikan_From_HMS"
        '
        'Lbl_DataKikan_From_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_YMD, "Lbl_DataKikan_From_YMD")
        Me.Lbl_DataKikan_From_YMD.Name = "Lbl_DataKikan_From_YMD"
        '
        'Lbl_DataKikan
        '
        resources.ApplyResources(Me.Lbl_DataKikan, "Lbl_DataKikan")
        Me.Lbl_DataKikan.Name = "Lbl_DataKikan"
        '
        'Lbl_InstrumentName
        '
        resources.ApplyResources(Me.Lbl_InstrumentName, "Lbl_InstrumentName")
        Me.Lbl_InstrumentName.Name = "Lbl_InstrumentName"
        '
        'Lbl_Instrument
        '
        resources.ApplyResources(Me.Lbl_Instrument, "Lbl_Instrument")
        Me.Lbl_Instrument.Name = "Lbl_Instrument"
        '
        'Lbl_Make
        '
        resources.ApplyResources(Me.Lbl_Make, "Lbl_Make")
        Me.Lbl_Make.Name = "Lbl_Make"
        '
        'Lbl_DateTime
        '
        resources.ApplyResources(Me.Lbl_DateTime, "Lbl_DateTime")
        Me.Lbl_DateTime.Name = "Lbl_DateTime"
        '
        'Lbl_TestSite
        '
        resources.ApplyResources(Me.Lbl_TestSite, "Lbl_TestSite")
        Me.Lbl_TestSite.Name = "Lbl_TestSite"
        '
        'Lbl_TestSiteValue
        '
        resources.ApplyResources(Me.Lbl_TestSiteValue, "Lbl_TestSiteValue")
        Me.Lbl_TestSiteValue.Name = "Lbl_TestSiteValue"
        '
        'Lbl_Operator
        '
        resources.ApplyResources(Me.Lbl_Operator, "Lbl_Operator")
        Me.Lbl_Operator.Name = "Lbl_Operator"
        '
        'Lbl_OperatorValue
        '
        resources.ApplyResources(Me.Lbl_OperatorValue, "Lbl_OperatorValue")
        Me.Lbl_OperatorValue.Name = "Lbl_OperatorValue"
        '
        'Lbl_Notes
        '
        resources.ApplyResources(Me.Lbl_Notes, "Lbl_Notes")
        Me.Lbl_Notes.Name = "Lbl_Notes"
        '
        'Lbl_NotesValue
        '
        resources.ApplyResources(Me.Lbl_NotesValue, "Lbl_NotesValue")
        Me.Lbl_NotesValue.Name = "Lbl_NotesValue"
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Lin_Info4, Me.Lin_Info3, Me.Lin_Info2, Me.Lin_Info1})
        Me.ShapeContainer1.TabStop = False
        '
        'Lin_Info4
        '
        Me.Lin_Info4.Name = "Lin_Info4"
        resources.ApplyResources(Me.Lin_Info4, "Lin_Info4")
        '
        'Lin_Info3
        '
        Me.Lin_Info3.Name = "Lin_Info3"
        resources.ApplyResources(Me.Lin_Info3, "Lin_Info3")
        '
        'Lin_Info2
        '
        Me.Lin_Info2.Name = "Lin_Info2"
        resources.ApplyResources(Me.Lin_Info2, "Lin_Info2")
        '
        'Lin_Info1
        '
        Me.Lin_Info1.Name = "Lin_Info1"
        resources.ApplyResources(Me.Lin_Info1, "Lin_Info1")
        '
        'Usc_EN_Freq
        '
        Me.Usc_EN_Freq.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Usc_EN_Freq, "Usc_EN_Freq")
        Me.Usc_EN_Freq.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Usc_EN_Freq.Name = "Usc_EN_Freq"
        Me.Usc_EN_Freq.TabStop = False
        '
        'Usc_EN_Volt
        '
        Me.Usc_EN_Volt.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Usc_EN_Volt, "Usc_EN_Volt")
        Me.Usc_EN_Volt.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Usc_EN_Volt.Name = "Usc_EN_Volt"
        Me.Usc_EN_Volt.TabStop = False
        '
        'Usc_EN_Flicker
        '
        Me.Usc_EN_Flicker.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Usc_EN_Flicker, "Usc_EN_Flicker")
        Me.Usc_EN_Flicker.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Usc_EN_Flicker.Name = "Usc_EN_Flicker"
        Me.Usc_EN_Flicker.TabStop = False
        '
        'Usc_EN_Vunb
        '
        Me.Usc_EN_Vunb.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Usc_EN_Vunb, "Usc_EN_Vunb")
        Me.Usc_EN_Vunb.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Usc_EN_Vunb.Name = "Usc_EN_Vunb"
        Me.Usc_EN_Vunb.TabStop = False
        '
        'Usc_EN_Harm
        '
        Me.Usc_EN_Harm.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Usc_EN_Harm, "Usc_EN_Harm")
        Me.Usc_EN_Harm.MinimumSize = New System.Drawing.Size(748, 0)
        Me.Usc_EN_Harm.Name = "Usc_EN_Harm"
        Me.Usc_EN_Harm.TabStop = False
        '
        'Usc_EN_Swell
        '
        resources.ApplyResources(Me.Usc_EN_Swell, "Usc_EN_Swell")
        Me.Usc_EN_Swell.Name = "Usc_EN_Swell"
        Me.Usc_EN_Swell.TabStop = False
        '
        'Usc_EN_Dip
        '
        resources.ApplyResources(Me.Usc_EN_Dip, "Usc_EN_Dip")
        Me.Usc_EN_Dip.Name = "Usc_EN_Dip"
        Me.Usc_EN_Dip.TabStop = False
        '
        'Usc_EN_Int
        '
        resources.ApplyResources(Me.Usc_EN_Int, "Usc_EN_Int")
        Me.Usc_EN_Int.Name = "Usc_EN_Int"
        Me.Usc_EN_Int.TabStop = False
        '
        'Pic_PrintImg_Harm2_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm2_V3, "Pic_PrintImg_Harm2_V3")
        Me.Pic_PrintImg_Harm2_V3.Name = "Pic_PrintImg_Harm2_V3"
        Me.Pic_PrintImg_Harm2_V3.TabStop = False
        '
        'Pic_PrintImg_Harm1_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm1_V3, "Pic_PrintImg_Harm1_V3")
        Me.Pic_PrintImg_Harm1_V3.Name = "Pic_PrintImg_Harm1_V3"
        Me.Pic_PrintImg_Harm1_V3.TabStop = False
        '
        'Pic_PrintImg_Flicker_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Flicker_V3, "Pic_PrintImg_Flicker_V3")
        Me.Pic_PrintImg_Flicker_V3.Name = "Pic_PrintImg_Flicker_V3"
        Me.Pic_PrintImg_Flicker_V3.TabStop = False
        '
        'Pic_PrintImg_Volt2_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt2_V3, "Pic_PrintImg_Volt2_V3")
        Me.Pic_PrintImg_Volt2_V3.Name = "Pic_PrintImg_Volt2_V3"
        Me.Pic_PrintImg_Volt2_V3.TabStop = False
        '
        'Pic_PrintImg_Volt1_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt1_V3, "Pic_PrintImg_Volt1_V3")
        Me.Pic_PrintImg_Volt1_V3.Name = "Pic_PrintImg_Volt1_V3"
        Me.Pic_PrintImg_Volt1_V3.TabStop = False
        '
        'Pic_PrintImg_Harm2_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm2_V2, "Pic_PrintImg_Harm2_V2")
        Me.Pic_PrintImg_Harm2_V2.Name = "Pic_PrintImg_Harm2_V2"
        Me.Pic_PrintImg_Harm2_V2.TabStop = False
        '
        'Pic_PrintImg_Harm1_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm1_V2, "Pic_PrintImg_Harm1_V2")
        Me.Pic_PrintImg_Harm1_V2.Name = "Pic_PrintImg_Harm1_V2"
        Me.Pic_PrintImg_Harm1_V2.TabStop = False
        '
        'Pic_PrintImg_Flicker_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Flicker_V2, "Pic_PrintImg_Flicker_V2")
        Me.Pic_PrintImg_Flicker_V2.Name = "Pic_PrintImg_Flicker_V2"
        Me.Pic_PrintImg_Flicker_V2.TabStop = False
        '
        'Pic_PrintImg_Volt2_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt2_V2, "Pic_PrintImg_Volt2_V2")
        Me.Pic_PrintImg_Volt2_V2.Name = "Pic_PrintImg_Volt2_V2"
        Me.Pic_PrintImg_Volt2_V2.TabStop = False
        '
        'Pic_PrintImg_Volt1_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt1_V2, "Pic_PrintImg_Volt1_V2")
        Me.Pic_PrintImg_Volt1_V2.Name = "Pic_PrintImg_Volt1_V2"
        Me.Pic_PrintImg_Volt1_V2.TabStop = False
        '
        'Pic_PrintImg_Swell_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Swell_V3, "Pic_PrintImg_Swell_V3")
        Me.Pic_PrintImg_Swell_V3.Name = "Pic_PrintImg_Swell_V3"
        Me.Pic_PrintImg_Swell_V3.TabStop = False
        '
        'Pic_PrintImg_Swell_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Swell_V2, "Pic_PrintImg_Swell_V2")
        Me.Pic_PrintImg_Swell_V2.Name = "Pic_PrintImg_Swell_V2"
        Me.Pic_PrintImg_Swell_V2.TabStop = False
        '
        'Pic_PrintImg_Swell_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Swell_V1, "Pic_PrintImg_Swell_V1")
        Me.Pic_PrintImg_Swell_V1.Name = "Pic_PrintImg_Swell_V1"
        Me.Pic_PrintImg_Swell_V1.TabStop = False
        '
        'Pic_PrintImg_Harm2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm2, "Pic_PrintImg_Harm2")
        Me.Pic_PrintImg_Harm2.Name = "Pic_PrintImg_Harm2"
        Me.Pic_PrintImg_Harm2.TabStop = False
        '
        'Pic_PrintImg_Harm2_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm2_V1, "Pic_PrintImg_Harm2_V1")
        Me.Pic_PrintImg_Harm2_V1.Name = "Pic_PrintImg_Harm2_V1"
        Me.Pic_PrintImg_Harm2_V1.TabStop = False
        '
        'Pic_PrintImg_Harm1_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm1_V1, "Pic_PrintImg_Harm1_V1")
        Me.Pic_PrintImg_Harm1_V1.Name = "Pic_PrintImg_Harm1_V1"
        Me.Pic_PrintImg_Harm1_V1.TabStop = False
        '
        'Pic_PrintImg_Flicker_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Flicker_V1, "Pic_PrintImg_Flicker_V1")
        Me.Pic_PrintImg_Flicker_V1.Name = "Pic_PrintImg_Flicker_V1"
        Me.Pic_PrintImg_Flicker_V1.TabStop = False
        '
        'Pic_PrintImg_Volt2_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt2_V1, "Pic_PrintImg_Volt2_V1")
        Me.Pic_PrintImg_Volt2_V1.Name = "Pic_PrintImg_Volt2_V1"
        Me.Pic_PrintImg_Volt2_V1.TabStop = False
        '
        'Pic_PrintImg_Volt1_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt1_V1, "Pic_PrintImg_Volt1_V1")
        Me.Pic_PrintImg_Volt1_V1.Name = "Pic_PrintImg_Volt1_V1"
        Me.Pic_PrintImg_Volt1_V1.TabStop = False
        '
        'Pic_PrintImg_Vunb
        '
        resources.ApplyResources(Me.Pic_PrintImg_Vunb, "Pic_PrintImg_Vunb")
        Me.Pic_PrintImg_Vunb.Name = "Pic_PrintImg_Vunb"
        Me.Pic_PrintImg_Vunb.TabStop = False
        '
        'Pic_PrintImg_Freq2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Freq2, "Pic_PrintImg_Freq2")
        Me.Pic_PrintImg_Freq2.Name = "Pic_PrintImg_Freq2"
        Me.Pic_PrintImg_Freq2.TabStop = False
        '
        'Pic_PrintImg_Freq1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Freq1, "Pic_PrintImg_Freq1")
        Me.Pic_PrintImg_Freq1.Name = "Pic_PrintImg_Freq1"
        Me.Pic_PrintImg_Freq1.TabStop = False
        '
        'Pic_PrintImg_Harm1_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Harm1_Trend, "Pic_PrintImg_Harm1_Trend")
        Me.Pic_PrintImg_Harm1_Trend.Name = "Pic_PrintImg_Harm1_Trend"
        Me.Pic_PrintImg_Harm1_Trend.TabStop = False
        '
        'Pic_PrintImg_Flicker_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Flicker_Trend, "Pic_PrintImg_Flicker_Trend")
        Me.Pic_PrintImg_Flicker_Trend.Name = "Pic_PrintImg_Flicker_Trend"
        Me.Pic_PrintImg_Flicker_Trend.TabStop = False
        '
        'Pic_PrintImg_Volt2_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt2_Trend, "Pic_PrintImg_Volt2_Trend")
        Me.Pic_PrintImg_Volt2_Trend.Name = "Pic_PrintImg_Volt2_Trend"
        Me.Pic_PrintImg_Volt2_Trend.TabStop = False
        '
        'Pic_PrintImg_Volt1_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Volt1_Trend, "Pic_PrintImg_Volt1_Trend")
        Me.Pic_PrintImg_Volt1_Trend.Name = "Pic_PrintImg_Volt1_Trend"
        Me.Pic_PrintImg_Volt1_Trend.TabStop = False
        '
        'Pic_PrintImg_Vunb_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Vunb_Trend, "Pic_PrintImg_Vunb_Trend")
        Me.Pic_PrintImg_Vunb_Trend.Name = "Pic_PrintImg_Vunb_Trend"
        Me.Pic_PrintImg_Vunb_Trend.TabStop = False
        '
        'Pic_PrintImg_Freq2_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Freq2_Trend, "Pic_PrintImg_Freq2_Trend")
        Me.Pic_PrintImg_Freq2_Trend.Name = "Pic_PrintImg_Freq2_Trend"
        Me.Pic_PrintImg_Freq2_Trend.TabStop = False
        '
        'Pic_PrintImg_Freq1_Trend
        '
        resources.ApplyResources(Me.Pic_PrintImg_Freq1_Trend, "Pic_PrintImg_Freq1_Trend")
        Me.Pic_PrintImg_Freq1_Trend.Name = "Pic_PrintImg_Freq1_Trend"
        Me.Pic_PrintImg_Freq1_Trend.TabStop = False
        '
        'Pic_PrintImg_Dip_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Dip_V3, "Pic_PrintImg_Dip_V3")
        Me.Pic_PrintImg_Dip_V3.Name = "Pic_PrintImg_Dip_V3"
        Me.Pic_PrintImg_Dip_V3.TabStop = False
        '
        'Pic_PrintImg_Dip_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Dip_V2, "Pic_PrintImg_Dip_V2")
        Me.Pic_PrintImg_Dip_V2.Name = "Pic_PrintImg_Dip_V2"
        Me.Pic_PrintImg_Dip_V2.TabStop = False
        '
        'Pic_PrintImg_Dip_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Dip_V1, "Pic_PrintImg_Dip_V1")
        Me.Pic_PrintImg_Dip_V1.Name = "Pic_PrintImg_Dip_V1"
        Me.Pic_PrintImg_Dip_V1.TabStop = False
        '
        'Pic_PrintImg_Int_V1
        '
        resources.ApplyResources(Me.Pic_PrintImg_Int_V1, "Pic_PrintImg_Int_V1")
        Me.Pic_PrintImg_Int_V1.Name = "Pic_PrintImg_Int_V1"
        Me.Pic_PrintImg_Int_V1.TabStop = False
        '
        'Pic_PrintImg_Int_V2
        '
        resources.ApplyResources(Me.Pic_PrintImg_Int_V2, "Pic_PrintImg_Int_V2")
        Me.Pic_PrintImg_Int_V2.Name = "Pic_PrintImg_Int_V2"
        Me.Pic_PrintImg_Int_V2.TabStop = False
        '
        'Pic_PrintImg_Int_V3
        '
        resources.ApplyResources(Me.Pic_PrintImg_Int_V3, "Pic_PrintImg_Int_V3")
        Me.Pic_PrintImg_Int_V3.Name = "Pic_PrintImg_Int_V3"
        Me.Pic_PrintImg_Int_V3.TabStop = False
        '
        'Tbc_Test_Detail
        '
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Freq_Test1)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Freq_Test2)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Volt_Test1)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Volt_Test2)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Flick_Test)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Vunb_Test)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Harm_Test1)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Harm_Test2)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Swell_Test)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Dip_Test)
        Me.Tbc_Test_Detail.Controls.Add(Me.Tab_Int_Test)
        resources.ApplyResources(Me.Tbc_Test_Detail, "Tbc_Test_Detail")
        Me.Tbc_Test_Detail.Name = "Tbc_Test_Detail"
        Me.Tbc_Test_Detail.TabsSpacing = 0
        Me.Tbc_Test_Detail.TabStyle = C1.Win.C1Command.TabStyleEnum.Flat
        Me.Tbc_Test_Detail.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Black
        Me.Tbc_Test_Detail.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
        '
        'Tab_Freq_Test1
        '
        Me.Tab_Freq_Test1.Controls.Add(Me.Pnl_Freq_Test1)
        resources.ApplyResources(Me.Tab_Freq_Test1, Str_Tab_Freq1)
        Me.Tab_Freq_Test1.Name = Str_Tab_Freq1
        '
        'Pnl_Freq_Test1
        '
        resources.ApplyResources(Me.Pnl_Freq_Test1, "Pnl_Freq_Test1")
        Me.Pnl_Freq_Test1.Controls.Add(Me.Cht_Freq1_Trend)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq1_Line3)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq1_Line2)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq1_Bunpu)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq1_Trend)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Cht_Freq_Test1)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Usc_Interval_Freq_Test1)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq_Test1)
        Me.Pnl_Freq_Test1.Controls.Add(Me.Lbl_Freq1_Line1)
        Me.Pnl_Freq_Test1.Name = "Pnl_Freq_Test1"
        '
        'Cht_Freq1_Trend
        '
        resources.ApplyResources(Me.Cht_Freq1_Trend, "Cht_Freq1_Trend")
        ChartArea1.AxisX.IsStartedFromZero = False
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.Name = "ChartArea1"
        Me.Cht_Freq1_Trend.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Far
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Freq1_Trend.Legends.Add(Legend1)
        Me.Cht_Freq1_Trend.Name = "Cht_Freq1_Trend"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Cht_Freq1_Trend.Series.Add(Series1)
        Me.Cht_Freq1_Trend.TabStop = False
        '
        'Lbl_Freq1_Line3
        '
        Me.Lbl_Freq1_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq1_Line3, "Lbl_Freq1_Line3")
        Me.Lbl_Freq1_Line3.Name = "Lbl_Freq1_Line3"
        '
        'Lbl_Freq1_Line2
        '
        Me.Lbl_Freq1_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq1_Line2, "Lbl_Freq1_Line2")
        Me.Lbl_Freq1_Line2.Name = "Lbl_Freq1_Line2"
        '
        'Lbl_Freq1_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Freq1_Bunpu, "Lbl_Freq1_Bunpu")
        Me.Lbl_Freq1_Bunpu.Name = "Lbl_Freq1_Bunpu"
        '
        'Lbl_Freq1_Trend
        '
        resources.ApplyResources(Me.Lbl_Freq1_Trend, "Lbl_Freq1_Trend")
        Me.Lbl_Freq1_Trend.Name = "Lbl_Freq1_Trend"
        '
        'Cht_Freq_Test1
        '
        resources.ApplyResources(Me.Cht_Freq_Test1, "Cht_Freq_Test1")
        ChartArea2.Name = "ChartArea1"
        Me.Cht_Freq_Test1.ChartAreas.Add(ChartArea2)
        Legend2.Alignment = System.Drawing.StringAlignment.Far
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Legend2.Title = Str_Unit_Hz
        Legend2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Freq_Test1.Legends.Add(Legend2)
        Me.Cht_Freq_Test1.Name = "Cht_Freq_Test1"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Cht_Freq_Test1.Series.Add(Series2)
        Me.Cht_Freq_Test1.TabStop = False
        '
        'Usc_Interval_Freq_Test1
        '
        resources.ApplyResources(Me.Usc_Interval_Freq_Test1, "Usc_Interval_Freq_Test1")
        Me.Usc_Interval_Freq_Test1.Name = "Usc_Interval_Freq_Test1"
        Me.Usc_Interval_Freq_Test1.TabStop = False
        '
        'Lbl_Freq_Test1
        '
        resources.ApplyResources(Me.Lbl_Freq_Test1, "Lbl_Freq_Test1")
        Me.Lbl_Freq_Test1.Name = "Lbl_Freq_Test1"
        '
        'Lbl_Freq1_Line1
        '
        Me.Lbl_Freq1_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq1_Line1, "Lbl_Freq1_Line1")
        Me.Lbl_Freq1_Line1.Name = "Lbl_Freq1_Line1"
        '
        'Tab_Freq_Test2
        '
        Me.Tab_Freq_Test2.Controls.Add(Me.Pnl_Freq_Test2)
        resources.ApplyResources(Me.Tab_Freq_Test2, Str_Tab_Freq2)
        Me.Tab_Freq_Test2.Name = Str_Tab_Freq2
        '
        'Pnl_Freq_Test2
        '
        resources.ApplyResources(Me.Pnl_Freq_Test2, "Pnl_Freq_Test2")
        Me.Pnl_Freq_Test2.Controls.Add(Me.Cht_Freq2_Trend)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq2_Line3)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq2_Line2)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq2_Bunpu)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq2_Trend)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Cht_Freq_Test2)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Usc_Interval_Freq_Test2)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq_Test2)
        Me.Pnl_Freq_Test2.Controls.Add(Me.Lbl_Freq2_Line1)
        Me.Pnl_Freq_Test2.Name = "Pnl_Freq_Test2"
        '
        'Cht_Freq2_Trend
        '
        resources.ApplyResources(Me.Cht_Freq2_Trend, "Cht_Freq2_Trend")
        ChartArea3.AxisX.IsStartedFromZero = False
        ChartArea3.AxisX.MajorTickMark.Enabled = False
        ChartArea3.Name = "ChartArea1"
        Me.Cht_Freq2_Trend.ChartAreas.Add(ChartArea3)
        Legend3.Alignment = System.Drawing.StringAlignment.Far
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Legend3.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Freq2_Trend.Legends.Add(Legend3)
        Me.Cht_Freq2_Trend.Name = "Cht_Freq2_Trend"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.Cht_Freq2_Trend.Series.Add(Series3)
        Me.Cht_Freq2_Trend.TabStop = False
        '
        'Lbl_Freq2_Line3
        '
        Me.Lbl_Freq2_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq2_Line3, "Lbl_Freq2_Line3")
        Me.Lbl_Freq2_Line3.Name = "Lbl_Freq2_Line3"
        '
        'Lbl_Freq2_Line2
        '
        Me.Lbl_Freq2_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq2_Line2, "Lbl_Freq2_Line2")
        Me.Lbl_Freq2_Line2.Name = "Lbl_Freq2_Line2"
        '
        'Lbl_Freq2_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Freq2_Bunpu, "Lbl_Freq2_Bunpu")
        Me.Lbl_Freq2_Bunpu.Name = "Lbl_Freq2_Bunpu"
        '
        'Lbl_Freq2_Trend
        '
        resources.ApplyResources(Me.Lbl_Freq2_Trend, "Lbl_Freq2_Trend")
        Me.Lbl_Freq2_Trend.Name = "Lbl_Freq2_Trend"
        '
        'Cht_Freq_Test2
        '
        resources.ApplyResources(Me.Cht_Freq_Test2, "Cht_Freq_Test2")
        ChartArea4.Name = "ChartArea1"
        Me.Cht_Freq_Test2.ChartAreas.Add(ChartArea4)
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.Cht_Freq_Test2.Legends.Add(Legend4)
        Me.Cht_Freq_Test2.Name = "Cht_Freq_Test2"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.Cht_Freq_Test2.Series.Add(Series4)
        Me.Cht_Freq_Test2.TabStop = False
        '
        'Usc_Interval_Freq_Test2
        '
        resources.ApplyResources(Me.Usc_Interval_Freq_Test2, "Usc_Interval_Freq_Test2")
        Me.Usc_Interval_Freq_Test2.Name = "Usc_Interval_Freq_Test2"
        Me.Usc_Interval_Freq_Test2.TabStop = False
        '
        'Lbl_Freq_Test2
        '
        resources.ApplyResources(Me.Lbl_Freq_Test2, "Lbl_Freq_Test2")
        Me.Lbl_Freq_Test2.Name = "Lbl_Freq_Test2"
        '
        'Lbl_Freq2_Line1
        '
        Me.Lbl_Freq2_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Freq2_Line1, "Lbl_Freq2_Line1")
        Me.Lbl_Freq2_Line1.Name = "Lbl_Freq2_Line1"
        '
        'Tab_Volt_Test1
        '
        Me.Tab_Volt_Test1.Controls.Add(Me.Pnl_Volt_Test1)
        resources.ApplyResources(Me.Tab_Volt_Test1, Str_Tab_Volt1)
        Me.Tab_Volt_Test1.Name = Str_Tab_Volt1
        '
        'Pnl_Volt_Test1
        '
        resources.ApplyResources(Me.Pnl_Volt_Test1, "Pnl_Volt_Test1")
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt1_Line3)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt1_Bunpu)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Cht_Volt1_Trend)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt1_Line2)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt1_Trend)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Usc_Interval_Volt_Test1)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt_Test1)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Lbl_Volt1_Line1)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Cht_Volt_Test1_V3)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Cht_Volt_Test1_V2)
        Me.Pnl_Volt_Test1.Controls.Add(Me.Cht_Volt_Test1_V1)
        Me.Pnl_Volt_Test1.Name = "Pnl_Volt_Test1"
        '
        'Lbl_Volt1_Line3
        '
        Me.Lbl_Volt1_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt1_Line3, "Lbl_Volt1_Line3")
        Me.Lbl_Volt1_Line3.Name = "Lbl_Volt1_Line3"
        '
        'Lbl_Volt1_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Volt1_Bunpu, "Lbl_Volt1_Bunpu")
        Me.Lbl_Volt1_Bunpu.Name = "Lbl_Volt1_Bunpu"
        '
        'Cht_Volt1_Trend
        '
        resources.ApplyResources(Me.Cht_Volt1_Trend, "Cht_Volt1_Trend")
        ChartArea5.AxisX.IsStartedFromZero = False
        ChartArea5.AxisX.MajorTickMark.Enabled = False
        ChartArea5.Name = "ChartArea1"
        Me.Cht_Volt1_Trend.ChartAreas.Add(ChartArea5)
        Legend5.Alignment = System.Drawing.StringAlignment.Far
        Legend5.Enabled = False
        Legend5.Name = "Legend1"
        Legend5.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Volt1_Trend.Legends.Add(Legend5)
        Me.Cht_Volt1_Trend.Name = "Cht_Volt1_Trend"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.Cht_Volt1_Trend.Series.Add(Series5)
        Me.Cht_Volt1_Trend.TabStop = False
        '
        'Lbl_Volt1_Line2
        '
        Me.Lbl_Volt1_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt1_Line2, "Lbl_Volt1_Line2")
        Me.Lbl_Volt1_Line2.Name = "Lbl_Volt1_Line2"
        '
        'Lbl_Volt1_Trend
        '
        resources.ApplyResources(Me.Lbl_Volt1_Trend, "Lbl_Volt1_Trend")
        Me.Lbl_Volt1_Trend.Name = "Lbl_Volt1_Trend"
        '
        'Usc_Interval_Volt_Test1
        '
        resources.ApplyResources(Me.Usc_Interval_Volt_Test1, "Usc_Interval_Volt_Test1")
        Me.Usc_Interval_Volt_Test1.Name = "Usc_Interval_Volt_Test1"
        Me.Usc_Interval_Volt_Test1.TabStop = False
        '
        'Lbl_Volt_Test1
        '
        resources.ApplyResources(Me.Lbl_Volt_Test1, "Lbl_Volt_Test1")
        Me.Lbl_Volt_Test1.Name = "Lbl_Volt_Test1"
        '
        'Lbl_Volt1_Line1
        '
        Me.Lbl_Volt1_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt1_Line1, "Lbl_Volt1_Line1")
        Me.Lbl_Volt1_Line1.Name = "Lbl_Volt1_Line1"
        '
        'Cht_Volt_Test1_V3
        '
        resources.ApplyResources(Me.Cht_Volt_Test1_V3, "Cht_Volt_Test1_V3")
        ChartArea6.Name = "ChartArea1"
        Me.Cht_Volt_Test1_V3.ChartAreas.Add(ChartArea6)
        Legend6.Enabled = False
        Legend6.Name = "Legend1"
        Me.Cht_Volt_Test1_V3.Legends.Add(Legend6)
        Me.Cht_Volt_Test1_V3.Name = "Cht_Volt_Test1_V3"
        Series6.ChartArea = "ChartArea1"
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.Cht_Volt_Test1_V3.Series.Add(Series6)
        Me.Cht_Volt_Test1_V3.TabStop = False
        '
        'Cht_Volt_Test1_V2
        '
        resources.ApplyResources(Me.Cht_Volt_Test1_V2, "Cht_Volt_Test1_V2")
        ChartArea7.Name = "ChartArea1"
        Me.Cht_Volt_Test1_V2.ChartAreas.Add(ChartArea7)
        Legend7.Enabled = False
        Legend7.Name = "Legend1"
        Me.Cht_Volt_Test1_V2.Legends.Add(Legend7)
        Me.Cht_Volt_Test1_V2.Name = "Cht_Volt_Test1_V2"
        Series7.ChartArea = "ChartArea1"
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Me.Cht_Volt_Test1_V2.Series.Add(Series7)
        Me.Cht_Volt_Test1_V2.TabStop = False
        '
        'Cht_Volt_Test1_V1
        '
        resources.ApplyResources(Me.Cht_Volt_Test1_V1, "Cht_Volt_Test1_V1")
        ChartArea8.Name = "ChartArea1"
        Me.Cht_Volt_Test1_V1.ChartAreas.Add(ChartArea8)
        Legend8.Enabled = False
        Legend8.Name = "Legend1"
        Me.Cht_Volt_Test1_V1.Legends.Add(Legend8)
        Me.Cht_Volt_Test1_V1.Name = "Cht_Volt_Test1_V1"
        Series8.ChartArea = "ChartArea1"
        Series8.Legend = "Legend1"
        Series8.Name = "Series1"
        Me.Cht_Volt_Test1_V1.Series.Add(Series8)
        Me.Cht_Volt_Test1_V1.TabStop = False
        '
        'Tab_Volt_Test2
        '
        Me.Tab_Volt_Test2.Controls.Add(Me.Pnl_Volt_Test2)
        resources.ApplyResources(Me.Tab_Volt_Test2, Str_Tab_Volt2)
        Me.Tab_Volt_Test2.Name = Str_Tab_Volt2
        '
        'Pnl_Volt_Test2
        '
        resources.ApplyResources(Me.Pnl_Volt_Test2, "Pnl_Volt_Test2")
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt2_Line3)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt2_Bunpu)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Cht_Volt2_Trend)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt2_Line2)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt2_Trend)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Usc_Interval_Volt_Test2)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Cht_Volt_Test2_V3)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Cht_Volt_Test2_V2)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Cht_Volt_Test2_V1)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt_Test2)
        Me.Pnl_Volt_Test2.Controls.Add(Me.Lbl_Volt2_Line1)
        Me.Pnl_Volt_Test2.Name = "Pnl_Volt_Test2"
        '
        'Lbl_Volt2_Line3
        '
        Me.Lbl_Volt2_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt2_Line3, "Lbl_Volt2_Line3")
        Me.Lbl_Volt2_Line3.Name = "Lbl_Volt2_Line3"
        '
        'Lbl_Volt2_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Volt2_Bunpu, "Lbl_Volt2_Bunpu")
        Me.Lbl_Volt2_Bunpu.Name = "Lbl_Volt2_Bunpu"
        '
        'Cht_Volt2_Trend
        '
        resources.ApplyResources(Me.Cht_Volt2_Trend, "Cht_Volt2_Trend")
        ChartArea9.AxisX.IsStartedFromZero = False
        ChartArea9.AxisX.MajorTickMark.Enabled = False
        ChartArea9.Name = "ChartArea1"
        Me.Cht_Volt2_Trend.ChartAreas.Add(ChartArea9)
        Legend9.Alignment = System.Drawing.StringAlignment.Far
        Legend9.Enabled = False
        Legend9.Name = "Legend1"
        Legend9.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Volt2_Trend.Legends.Add(Legend9)
        Me.Cht_Volt2_Trend.Name = "Cht_Volt2_Trend"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Legend = "Legend1"
        Series9.Name = "Series1"
        Me.Cht_Volt2_Trend.Series.Add(Series9)
        Me.Cht_Volt2_Trend.TabStop = False
        '
        'Lbl_Volt2_Line2
        '
        Me.Lbl_Volt2_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt2_Line2, "Lbl_Volt2_Line2")
        Me.Lbl_Volt2_Line2.Name = "Lbl_Volt2_Line2"
        '
        'Lbl_Volt2_Trend
        '
        resources.ApplyResources(Me.Lbl_Volt2_Trend, "Lbl_Volt2_Trend")
        Me.Lbl_Volt2_Trend.Name = "Lbl_Volt2_Trend"
        '
        'Usc_Interval_Volt_Test2
        '
        resources.ApplyResources(Me.Usc_Interval_Volt_Test2, "Usc_Interval_Volt_Test2")
        Me.Usc_Interval_Volt_Test2.Name = "Usc_Interval_Volt_Test2"
        Me.Usc_Interval_Volt_Test2.TabStop = False
        '
        'Cht_Volt_Test2_V3
        '
        resources.ApplyResources(Me.Cht_Volt_Test2_V3, "Cht_Volt_Test2_V3")
        ChartArea10.Name = "ChartArea1"
        Me.Cht_Volt_Test2_V3.ChartAreas.Add(ChartArea10)
        Legend10.Enabled = False
        Legend10.Name = "Legend1"
        Me.Cht_Volt_Test2_V3.Legends.Add(Legend10)
        Me.Cht_Volt_Test2_V3.Name = "Cht_Volt_Test2_V3"
        Series10.ChartArea = "ChartArea1"
        Series10.Legend = "Legend1"
        Series10.Name = "Series1"
        Me.Cht_Volt_Test2_V3.Series.Add(Series10)
        Me.Cht_Volt_Test2_V3.TabStop = False
        Title1.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = Str_Graph_Title_V3
        Me.Cht_Volt_Test2_V3.Titles.Add(Title1)
        '
        'Cht_Volt_Test2_V2
        '
        resources.ApplyResources(Me.Cht_Volt_Test2_V2, "Cht_Volt_Test2_V2")
        ChartArea11.Name = "ChartArea1"
        Me.Cht_Volt_Test2_V2.ChartAreas.Add(ChartArea11)
        Legend11.Enabled = False
        Legend11.Name = "Legend1"
        Me.Cht_Volt_Test2_V2.Legends.Add(Legend11)
        Me.Cht_Volt_Test2_V2.Name = "Cht_Volt_Test2_V2"
        Series11.ChartArea = "ChartArea1"
        Series11.Legend = "Legend1"
        Series11.Name = "Series1"
        Me.Cht_Volt_Test2_V2.Series.Add(Series11)
        Me.Cht_Volt_Test2_V2.TabStop = False
        Title2.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Title2.Text = Str_Graph_Title_V2
        Me.Cht_Volt_Test2_V2.Titles.Add(Title2)
        '
        'Cht_Volt_Test2_V1
        '
        resources.ApplyResources(Me.Cht_Volt_Test2_V1, "Cht_Volt_Test2_V1")
        ChartArea12.Name = "ChartArea1"
        Me.Cht_Volt_Test2_V1.ChartAreas.Add(ChartArea12)
        Legend12.Enabled = False
        Legend12.Name = "Legend1"
        Me.Cht_Volt_Test2_V1.Legends.Add(Legend12)
        Me.Cht_Volt_Test2_V1.Name = "Cht_Volt_Test2_V1"
        Series12.ChartArea = "ChartArea1"
        Series12.Legend = "Legend1"
        Series12.Name = "Series1"
        Me.Cht_Volt_Test2_V1.Series.Add(Series12)
        Me.Cht_Volt_Test2_V1.TabStop = False
        Title3.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Title1"
        Title3.Text = Str_Graph_Title_V1
        Me.Cht_Volt_Test2_V1.Titles.Add(Title3)
        '
        'Lbl_Volt_Test2
        '
        resources.ApplyResources(Me.Lbl_Volt_Test2, "Lbl_Volt_Test2")
        Me.Lbl_Volt_Test2.Name = "Lbl_Volt_Test2"
        '
        'Lbl_Volt2_Line1
        '
        Me.Lbl_Volt2_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Volt2_Line1, "Lbl_Volt2_Line1")
        Me.Lbl_Volt2_Line1.Name = "Lbl_Volt2_Line1"
        '
        'Tab_Flick_Test
        '
        Me.Tab_Flick_Test.Controls.Add(Me.Pnl_Flick_Test)
        resources.ApplyResources(Me.Tab_Flick_Test, Str_Tab_Flick)
        Me.Tab_Flick_Test.Name = Str_Tab_Flick
        '
        'Pnl_Flick_Test
        '
        resources.ApplyResources(Me.Pnl_Flick_Test, "Pnl_Flick_Test")
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Line3)
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Bunpu)
        Me.Pnl_Flick_Test.Controls.Add(Me.Cht_Flick_Trend)
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Line2)
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Trend)
        Me.Pnl_Flick_Test.Controls.Add(Me.Usc_Interval_Flick_Test)
        Me.Pnl_Flick_Test.Controls.Add(Me.Cht_Flick_Test_V3)
        Me.Pnl_Flick_Test.Controls.Add(Me.Cht_Flick_Test_V2)
        Me.Pnl_Flick_Test.Controls.Add(Me.Cht_Flick_Test_V1)
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Test)
        Me.Pnl_Flick_Test.Controls.Add(Me.Lbl_Flick_Line1)
        Me.Pnl_Flick_Test.Name = "Pnl_Flick_Test"
        '
        'Lbl_Flick_Line3
        '
        Me.Lbl_Flick_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Flick_Line3, "Lbl_Flick_Line3")
        Me.Lbl_Flick_Line3.Name = "Lbl_Flick_Line3"
        '
        'Lbl_Flick_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Flick_Bunpu, "Lbl_Flick_Bunpu")
        Me.Lbl_Flick_Bunpu.Name = "Lbl_Flick_Bunpu"
        '
        'Cht_Flick_Trend
        '
        resources.ApplyResources(Me.Cht_Flick_Trend, "Cht_Flick_Trend")
        ChartArea13.AxisX.IsStartedFromZero = False
        ChartArea13.AxisX.MajorTickMark.Enabled = False
        ChartArea13.Name = "ChartArea1"
        Me.Cht_Flick_Trend.ChartAreas.Add(ChartArea13)
        Legend13.Alignment = System.Drawing.StringAlignment.Far
        Legend13.Enabled = False
        Legend13.Name = "Legend1"
        Legend13.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Flick_Trend.Legends.Add(Legend13)
        Me.Cht_Flick_Trend.Name = "Cht_Flick_Trend"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Legend = "Legend1"
        Series13.Name = "Series1"
        Me.Cht_Flick_Trend.Series.Add(Series13)
        Me.Cht_Flick_Trend.TabStop = False
        '
        'Lbl_Flick_Line2
        '
        Me.Lbl_Flick_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Flick_Line2, "Lbl_Flick_Line2")
        Me.Lbl_Flick_Line2.Name = "Lbl_Flick_Line2"
        '
        'Lbl_Flick_Trend
        '
        resources.ApplyResources(Me.Lbl_Flick_Trend, "Lbl_Flick_Trend")
        Me.Lbl_Flick_Trend.Name = "Lbl_Flick_Trend"
        '
        'Usc_Interval_Flick_Test
        '
        resources.ApplyResources(Me.Usc_Interval_Flick_Test, "Usc_Interval_Flick_Test")
        Me.Usc_Interval_Flick_Test.Name = "Usc_Interval_Flick_Test"
        Me.Usc_Interval_Flick_Test.TabStop = False
        '
        'Cht_Flick_Test_V3
        '
        resources.ApplyResources(Me.Cht_Flick_Test_V3, "Cht_Flick_Test_V3")
        ChartArea14.Name = "ChartArea1"
        Me.Cht_Flick_Test_V3.ChartAreas.Add(ChartArea14)
        Legend14.Enabled = False
        Legend14.Name = "Legend1"
        Me.Cht_Flick_Test_V3.Legends.Add(Legend14)
        Me.Cht_Flick_Test_V3.Name = "Cht_Flick_Test_V3"
        Series14.ChartArea = "ChartArea1"
        Series14.Legend = "Legend1"
        Series14.Name = "Series1"
        Me.Cht_Flick_Test_V3.Series.Add(Series14)
        Me.Cht_Flick_Test_V3.TabStop = False
        Title4.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Title1"
        Title4.Text = Str_Graph_Title_V3
        Me.Cht_Flick_Test_V3.Titles.Add(Title4)
        '
        'Cht_Flick_Test_V2
        '
        resources.ApplyResources(Me.Cht_Flick_Test_V2, "Cht_Flick_Test_V2")
        ChartArea15.Name = "ChartArea1"
        Me.Cht_Flick_Test_V2.ChartAreas.Add(ChartArea15)
        Legend15.Enabled = False
        Legend15.Name = "Legend1"
        Me.Cht_Flick_Test_V2.Legends.Add(Legend15)
        Me.Cht_Flick_Test_V2.Name = "Cht_Flick_Test_V2"
        Series15.ChartArea = "ChartArea1"
        Series15.Legend = "Legend1"
        Series15.Name = "Series1"
        Me.Cht_Flick_Test_V2.Series.Add(Series15)
        Me.Cht_Flick_Test_V2.TabStop = False
        Title5.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title5.Name = "Title1"
        Title5.Text = Str_Graph_Title_V2
        Me.Cht_Flick_Test_V2.Titles.Add(Title5)
        '
        'Cht_Flick_Test_V1
        '
        resources.ApplyResources(Me.Cht_Flick_Test_V1, "Cht_Flick_Test_V1")
        ChartArea16.Name = "ChartArea1"
        Me.Cht_Flick_Test_V1.ChartAreas.Add(ChartArea16)
        Legend16.Enabled = False
        Legend16.Name = "Legend1"
        Me.Cht_Flick_Test_V1.Legends.Add(Legend16)
        Me.Cht_Flick_Test_V1.Name = "Cht_Flick_Test_V1"
        Series16.ChartArea = "ChartArea1"
        Series16.Legend = "Legend1"
        Series16.Name = "Series1"
        Me.Cht_Flick_Test_V1.Series.Add(Series16)
        Me.Cht_Flick_Test_V1.TabStop = False
        Title6.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title6.Name = "Title1"
        Title6.Text = Str_Graph_Title_V1
        Me.Cht_Flick_Test_V1.Titles.Add(Title6)
        '
        'Lbl_Flick_Test
        '
        resources.ApplyResources(Me.Lbl_Flick_Test, "Lbl_Flick_Test")
        Me.Lbl_Flick_Test.Name = "Lbl_Flick_Test"
        '
        'Lbl_Flick_Line1
        '
        Me.Lbl_Flick_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Flick_Line1, "Lbl_Flick_Line1")
        Me.Lbl_Flick_Line1.Name = "Lbl_Flick_Line1"
        '
        'Tab_Vunb_Test
        '
        Me.Tab_Vunb_Test.Controls.Add(Me.Pnl_Vunb_Test)
        resources.ApplyResources(Me.Tab_Vunb_Test, Str_Tab_Vunb)
        Me.Tab_Vunb_Test.Name = Str_Tab_Vunb
        '
        'Pnl_Vunb_Test
        '
        resources.ApplyResources(Me.Pnl_Vunb_Test, "Pnl_Vunb_Test")
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Line3)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Bunpu)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Cht_Vunb_Trend)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Line2)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Trend)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Cht_Vunb_Test)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Usc_Interval_Vunb_Test)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Test)
        Me.Pnl_Vunb_Test.Controls.Add(Me.Lbl_Vunb_Line1)
        Me.Pnl_Vunb_Test.Name = "Pnl_Vunb_Test"
        '
        'Lbl_Vunb_Line3
        '
        Me.Lbl_Vunb_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Vunb_Line3, "Lbl_Vunb_Line3")
        Me.Lbl_Vunb_Line3.Name = "Lbl_Vunb_Line3"
        '
        'Lbl_Vunb_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Vunb_Bunpu, "Lbl_Vunb_Bunpu")
        Me.Lbl_Vunb_Bunpu.Name = "Lbl_Vunb_Bunpu"
        '
        'Cht_Vunb_Trend
        '
        resources.ApplyResources(Me.Cht_Vunb_Trend, "Cht_Vunb_Trend")
        ChartArea17.AxisX.IsStartedFromZero = False
        ChartArea17.AxisX.MajorTickMark.Enabled = False
        ChartArea17.Name = "ChartArea1"
        Me.Cht_Vunb_Trend.ChartAreas.Add(ChartArea17)
        Legend17.Alignment = System.Drawing.StringAlignment.Far
        Legend17.Enabled = False
        Legend17.Name = "Legend1"
        Legend17.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Vunb_Trend.Legends.Add(Legend17)
        Me.Cht_Vunb_Trend.Name = "Cht_Vunb_Trend"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.Legend = "Legend1"
        Series17.Name = "Series1"
        Me.Cht_Vunb_Trend.Series.Add(Series17)
        Me.Cht_Vunb_Trend.TabStop = False
        '
        'Lbl_Vunb_Line2
        '
        Me.Lbl_Vunb_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Vunb_Line2, "Lbl_Vunb_Line2")
        Me.Lbl_Vunb_Line2.Name = "Lbl_Vunb_Line2"
        '
        'Lbl_Vunb_Trend
        '
        resources.ApplyResources(Me.Lbl_Vunb_Trend, "Lbl_Vunb_Trend")
        Me.Lbl_Vunb_Trend.Name = "Lbl_Vunb_Trend"
        '
        'Cht_Vunb_Test
        '
        resources.ApplyResources(Me.Cht_Vunb_Test, "Cht_Vunb_Test")
        ChartArea18.Name = "ChartArea1"
        Me.Cht_Vunb_Test.ChartAreas.Add(ChartArea18)
        Legend18.Enabled = False
        Legend18.Name = "Legend1"
        Me.Cht_Vunb_Test.Legends.Add(Legend18)
        Me.Cht_Vunb_Test.Name = "Cht_Vunb_Test"
        Series18.ChartArea = "ChartArea1"
        Series18.Legend = "Legend1"
        Series18.Name = "Series1"
        Me.Cht_Vunb_Test.Series.Add(Series18)
        Me.Cht_Vunb_Test.TabStop = False
        '
        'Usc_Interval_Vunb_Test
        '
        resources.ApplyResources(Me.Usc_Interval_Vunb_Test, "Usc_Interval_Vunb_Test")
        Me.Usc_Interval_Vunb_Test.Name = "Usc_Interval_Vunb_Test"
        Me.Usc_Interval_Vunb_Test.TabStop = False
        '
        'Lbl_Vunb_Test
        '
        resources.ApplyResources(Me.Lbl_Vunb_Test, "Lbl_Vunb_Test")
        Me.Lbl_Vunb_Test.Name = "Lbl_Vunb_Test"
        '
        'Lbl_Vunb_Line1
        '
        Me.Lbl_Vunb_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Vunb_Line1, "Lbl_Vunb_Line1")
        Me.Lbl_Vunb_Line1.Name = "Lbl_Vunb_Line1"
        '
        'Tab_Harm_Test1
        '
        Me.Tab_Harm_Test1.Controls.Add(Me.Pnl_Harm_Test1)
        resources.ApplyResources(Me.Tab_Harm_Test1, Str_Tab_Harm1)
        Me.Tab_Harm_Test1.Name = Str_Tab_Harm1
        '
        'Pnl_Harm_Test1
        '
        resources.ApplyResources(Me.Pnl_Harm_Test1, "Pnl_Harm_Test1")
        Me.Pnl_Harm_Test1.Controls.Add(Me.Label1)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Lbl_Harm1_Bunpu)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Cht_Harm1_Trend)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Lbl_Harm1_Line2)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Lbl_Harm_Trend)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Usc_Interval_Harm_Test1)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Cht_Harm_Test1_V3)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Cht_Harm_Test1_V2)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Cht_Harm_Test1_V1)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Lbl_Harm_Test1)
        Me.Pnl_Harm_Test1.Controls.Add(Me.Lbl_Harm1_Line1)
        Me.Pnl_Harm_Test1.Name = "Pnl_Harm_Test1"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Lbl_Harm1_Bunpu
        '
        resources.ApplyResources(Me.Lbl_Harm1_Bunpu, "Lbl_Harm1_Bunpu")
        Me.Lbl_Harm1_Bunpu.Name = "Lbl_Harm1_Bunpu"
        '
        'Cht_Harm1_Trend
        '
        resources.ApplyResources(Me.Cht_Harm1_Trend, "Cht_Harm1_Trend")
        ChartArea19.AxisX.IsStartedFromZero = False
        ChartArea19.AxisX.MajorTickMark.Enabled = False
        ChartArea19.Name = "ChartArea1"
        Me.Cht_Harm1_Trend.ChartAreas.Add(ChartArea19)
        Legend19.Alignment = System.Drawing.StringAlignment.Far
        Legend19.Enabled = False
        Legend19.Name = "Legend1"
        Legend19.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cht_Harm1_Trend.Legends.Add(Legend19)
        Me.Cht_Harm1_Trend.Name = "Cht_Harm1_Trend"
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series19.Legend = "Legend1"
        Series19.Name = "Series1"
        Me.Cht_Harm1_Trend.Series.Add(Series19)
        Me.Cht_Harm1_Trend.TabStop = False
        '
        'Lbl_Harm1_Line2
        '
        Me.Lbl_Harm1_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm1_Line2, "Lbl_Harm1_Line2")
        Me.Lbl_Harm1_Line2.Name = "Lbl_Harm1_Line2"
        '
        'Lbl_Harm_Trend
        '
        resources.ApplyResources(Me.Lbl_Harm_Trend, "Lbl_Harm_Trend")
        Me.Lbl_Harm_Trend.Name = "Lbl_Harm_Trend"
        '
        'Usc_Interval_Harm_Test1
        '
        resources.ApplyResources(Me.Usc_Interval_Harm_Test1, "Usc_Interval_Harm_Test1")
        Me.Usc_Interval_Harm_Test1.Name = "Usc_Interval_Harm_Test1"
        Me.Usc_Interval_Harm_Test1.TabStop = False
        '
        'Cht_Harm_Test1_V3
        '
        resources.ApplyResources(Me.Cht_Harm_Test1_V3, "Cht_Harm_Test1_V3")
        ChartArea20.Name = "ChartArea1"
        Me.Cht_Harm_Test1_V3.ChartAreas.Add(ChartArea20)
        Legend20.Enabled = False
        Legend20.Name = "Legend1"
        Me.Cht_Harm_Test1_V3.Legends.Add(Legend20)
        Me.Cht_Harm_Test1_V3.Name = "Cht_Harm_Test1_V3"
        Series20.ChartArea = "ChartArea1"
        Series20.Legend = "Legend1"
        Series20.Name = "Series1"
        Me.Cht_Harm_Test1_V3.Series.Add(Series20)
        Me.Cht_Harm_Test1_V3.TabStop = False
        Title7.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title7.Name = "Title1"
        Title7.Text = Str_Graph_Title_V3
        Me.Cht_Harm_Test1_V3.Titles.Add(Title7)
        '
        'Cht_Harm_Test1_V2
        '
        resources.ApplyResources(Me.Cht_Harm_Test1_V2, "Cht_Harm_Test1_V2")
        ChartArea21.Name = "ChartArea1"
        Me.Cht_Harm_Test1_V2.ChartAreas.Add(ChartArea21)
        Legend21.Enabled = False
        Legend21.Name = "Legend1"
        Me.Cht_Harm_Test1_V2.Legends.Add(Legend21)
        Me.Cht_Harm_Test1_V2.Name = "Cht_Harm_Test1_V2"
        Series21.ChartArea = "ChartArea1"
        Series21.Legend = "Legend1"
        Series21.Name = "Series1"
        Me.Cht_Harm_Test1_V2.Series.Add(Series21)
        Me.Cht_Harm_Test1_V2.TabStop = False
        Title8.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title8.Name = "Title1"
        Title8.Text = Str_Graph_Title_V2
        Me.Cht_Harm_Test1_V2.Titles.Add(Title8)
        '
        'Cht_Harm_Test1_V1
        '
        resources.ApplyResources(Me.Cht_Harm_Test1_V1, "Cht_Harm_Test1_V1")
        ChartArea22.Name = "ChartArea1"
        Me.Cht_Harm_Test1_V1.ChartAreas.Add(ChartArea22)
        Legend22.Enabled = False
        Legend22.Name = "Legend1"
        Me.Cht_Harm_Test1_V1.Legends.Add(Legend22)
        Me.Cht_Harm_Test1_V1.Name = "Cht_Harm_Test1_V1"
        Series22.ChartArea = "ChartArea1"
        Series22.Legend = "Legend1"
        Series22.Name = "Series1"
        Me.Cht_Harm_Test1_V1.Series.Add(Series22)
        Me.Cht_Harm_Test1_V1.TabStop = False
        Title9.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title9.Name = "Title1"
        Title9.Text = Str_Graph_Title_V1
        Me.Cht_Harm_Test1_V1.Titles.Add(Title9)
        '
        'Lbl_Harm_Test1
        '
        resources.ApplyResources(Me.Lbl_Harm_Test1, "Lbl_Harm_Test1")
        Me.Lbl_Harm_Test1.Name = "Lbl_Harm_Test1"
        '
        'Lbl_Harm1_Line1
        '
        Me.Lbl_Harm1_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm1_Line1, "Lbl_Harm1_Line1")
        Me.Lbl_Harm1_Line1.Name = "Lbl_Harm1_Line1"
        '
        'Tab_Harm_Test2
        '
        Me.Tab_Harm_Test2.Controls.Add(Me.Pnl_Harm_Test2)
        resources.ApplyResources(Me.Tab_Harm_Test2, Str_Tab_Harm2)
        Me.Tab_Harm_Test2.Name = Str_Tab_Harm2
        '
        'Pnl_Harm_Test2
        '
        resources.ApplyResources(Me.Pnl_Harm_Test2, "Pnl_Harm_Test2")
        Me.Pnl_Harm_Test2.Controls.Add(Me.Dgv_Harm_Test2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Line5)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Ganyu)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Cht_Harm_Test2_V3)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Cht_Harm_Test2_V1)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Cht_Harm_Test2_V2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_ShikenKikan)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Line4)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Line3)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Header_Col3)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Result3)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Result2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Result1)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Header_Col2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Header)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Hantei_Youkyukikan)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Youkyukikan)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Period_Range)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Period_From_HMS)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Line2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Period_To_HMS)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Period_From_YMD)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Period_To_YMD)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Hantei)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm_Test2)
        Me.Pnl_Harm_Test2.Controls.Add(Me.Lbl_Harm2_Line1)
        Me.Pnl_Harm_Test2.Name = "Pnl_Harm_Test2"
        '
        'Dgv_Harm_Test2
        '
        Me.Dgv_Harm_Test2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Harm_Test2.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Harm_Test2, "Dgv_Harm_Test2")
        Me.Dgv_Harm_Test2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Harm_Test2.Name = "Dgv_Harm_Test2"
        Me.Dgv_Harm_Test2.Rows.Count = 1
        Me.Dgv_Harm_Test2.Rows.DefaultSize = 18
        Me.Dgv_Harm_Test2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Harm_Test2.TabStop = False
        '
        'Lbl_Harm2_Line5
        '
        Me.Lbl_Harm2_Line5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm2_Line5, "Lbl_Harm2_Line5")
        Me.Lbl_Harm2_Line5.Name = "Lbl_Harm2_Line5"
        '
        'Lbl_Harm2_Ganyu
        '
        resources.ApplyResources(Me.Lbl_Harm2_Ganyu, "Lbl_Harm2_Ganyu")
        Me.Lbl_Harm2_Ganyu.Name = "Lbl_Harm2_Ganyu"
        '
        'Cht_Harm_Test2_V3
        '
        resources.ApplyResources(Me.Cht_Harm_Test2_V3, "Cht_Harm_Test2_V3")
        ChartArea23.Name = "ChartArea1"
        Me.Cht_Harm_Test2_V3.ChartAreas.Add(ChartArea23)
        Legend23.Enabled = False
        Legend23.Name = "Legend1"
        Me.Cht_Harm_Test2_V3.Legends.Add(Legend23)
        Me.Cht_Harm_Test2_V3.Name = "Cht_Harm_Test2_V3"
        Series23.ChartArea = "ChartArea1"
        Series23.Legend = "Legend1"
        Series23.Name = "Series1"
        Me.Cht_Harm_Test2_V3.Series.Add(Series23)
        Me.Cht_Harm_Test2_V3.TabStop = False
        Title10.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title10.Name = "Title1"
        Title10.Text = Str_Graph_Title_V3
        Me.Cht_Harm_Test2_V3.Titles.Add(Title10)
        '
        'Cht_Harm_Test2_V1
        '
        resources.ApplyResources(Me.Cht_Harm_Test2_V1, "Cht_Harm_Test2_V1")
        ChartArea24.Name = "ChartArea1"
        Me.Cht_Harm_Test2_V1.ChartAreas.Add(ChartArea24)
        Legend24.Enabled = False
        Legend24.Name = "Legend1"
        Me.Cht_Harm_Test2_V1.Legends.Add(Legend24)
        Me.Cht_Harm_Test2_V1.Name = "Cht_Harm_Test2_V1"
        Series24.ChartArea = "ChartArea1"
        Series24.Legend = "Legend1"
        Series24.Name = "Series1"
        Me.Cht_Harm_Test2_V1.Series.Add(Series24)
        Me.Cht_Harm_Test2_V1.TabStop = False
        Title11.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title11.Name = "Title1"
        Title11.Text = Str_Graph_Title_V1
        Me.Cht_Harm_Test2_V1.Titles.Add(Title11)
        '
        'Cht_Harm_Test2_V2
        '
        resources.ApplyResources(Me.Cht_Harm_Test2_V2, "Cht_Harm_Test2_V2")
        ChartArea25.Name = "ChartArea1"
        Me.Cht_Harm_Test2_V2.ChartAreas.Add(ChartArea25)
        Legend25.Enabled = False
        Legend25.Name = "Legend1"
        Me.Cht_Harm_Test2_V2.Legends.Add(Legend25)
        Me.Cht_Harm_Test2_V2.Name = "Cht_Harm_Test2_V2"
        Series25.ChartArea = "ChartArea1"
        Series25.Legend = "Legend1"
        Series25.Name = "Series1"
        Me.Cht_Harm_Test2_V2.Series.Add(Series25)
        Me.Cht_Harm_Test2_V2.TabStop = False
        Title12.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title12.Name = "Title1"
        Title12.Text = Str_Graph_Title_V2
        Me.Cht_Harm_Test2_V2.Titles.Add(Title12)
        '
        'Lbl_Harm2_ShikenKikan
        '
        resources.ApplyResources(Me.Lbl_Harm2_ShikenKikan, "Lbl_Harm2_ShikenKikan")
        Me.Lbl_Harm2_ShikenKikan.Name = "Lbl_Harm2_ShikenKikan"
        '
        'Lbl_Harm2_Line4
        '
        Me.Lbl_Harm2_Line4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm2_Line4, "Lbl_Harm2_Line4")
        Me.Lbl_Harm2_Line4.Name = "Lbl_Harm2_Line4"
        '
        'Lbl_Harm2_Line3
        '
        Me.Lbl_Harm2_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm2_Line3, "Lbl_Harm2_Line3")
        Me.Lbl_Harm2_Line3.Name = "Lbl_Harm2_Line3"
        '
        'Lbl_Harm2_Header_Col3
        '
        resources.ApplyResources(Me.Lbl_Harm2_Header_Col3, "Lbl_Harm2_Header_Col3")
        Me.Lbl_Harm2_Header_Col3.Name = "Lbl_Harm2_Header_Col3"
        '
        'Lbl_Harm2_Result3
        '
        resources.ApplyResources(Me.Lbl_Harm2_Result3, "Lbl_Harm2_Result3")
        Me.Lbl_Harm2_Result3.Name = "Lbl_Harm2_Result3"
        '
        'Lbl_Harm2_Result2
        '
        resources.ApplyResources(Me.Lbl_Harm2_Result2, "Lbl_Harm2_Result2")
        Me.Lbl_Harm2_Result2.Name = "Lbl_Harm2_Result2"
        '
        'Lbl_Harm2_Result1
        '
        resources.ApplyResources(Me.Lbl_Harm2_Result1, "Lbl_Harm2_Result1")
        Me.Lbl_Harm2_Result1.Name = "Lbl_Harm2_Result1"
        '
        'Lbl_Harm2_Header_Col2
        '
        resources.ApplyResources(Me.Lbl_Harm2_Header_Col2, "Lbl_Harm2_Header_Col2")
        Me.Lbl_Harm2_Header_Col2.Name = "Lbl_Harm2_Header_Col2"
        '
        'Lbl_Harm2_Header
        '
        resources.ApplyResources(Me.Lbl_Harm2_Header, "Lbl_Harm2_Header")
        Me.Lbl_Harm2_Header.Name = "Lbl_Harm2_Header"
        '
        'Lbl_Harm2_Hantei_Youkyukikan
        '
        resources.ApplyResources(Me.Lbl_Harm2_Hantei_Youkyukikan, "Lbl_Harm2_Hantei_Youkyukikan")
        Me.Lbl_Harm2_Hantei_Youkyukikan.Name = "Lbl_Harm2_Hantei_Youkyukikan"
        '
        'Lbl_Harm2_Youkyukikan
        '
        resources.ApplyResources(Me.Lbl_Harm2_Youkyukikan, "Lbl_Harm2_Youkyukikan")
        Me.Lbl_Harm2_Youkyukikan.Name = "Lbl_Harm2_Youkyukikan"
        '
        'Lbl_Harm2_Period_Range
        '
        resources.ApplyResources(Me.Lbl_Harm2_Period_Range, "Lbl_Harm2_Period_Range")
        Me.Lbl_Harm2_Period_Range.Name = "Lbl_Harm2_Period_Range"
        '
        'Lbl_Harm2_Period_From_HMS
        '
        resources.ApplyResources(Me.Lbl_Harm2_Period_From_HMS, "Lbl_Harm2_Period_From_HMS")
        Me.Lbl_Harm2_Period_From_HMS.Name = "Lbl_Harm2_Period_From_HMS"
        '
        'Lbl_Harm2_Line2
        '
        Me.Lbl_Harm2_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm2_Line2, "Lbl_Harm2_Line2")
        Me.Lbl_Harm2_Line2.Name = "Lbl_Harm2_Line2"
        '
        'Lbl_Harm2_Period_To_HMS
        '
        resources.ApplyResources(Me.Lbl_Harm2_Period_To_HMS, "Lbl_Harm2_Period_To_HMS")
        Me.Lbl_Harm2_Period_To_HMS.Name = "Lbl_Harm2_Period_To_HMS"
        '
        'Lbl_Harm2_Period_From_YMD
        '
        resources.ApplyResources(Me.Lbl_Harm2_Period_From_YMD, "Lbl_Harm2_Period_From_YMD")
        Me.Lbl_Harm2_Period_From_YMD.Name = "Lbl_Harm2_Period_From_YMD"
        '
        'Lbl_Harm2_Period_To_YMD
        '
        resources.ApplyResources(Me.Lbl_Harm2_Period_To_YMD, "Lbl_Harm2_Period_To_YMD")
        Me.Lbl_Harm2_Period_To_YMD.Name = "Lbl_Harm2_Period_To_YMD"
        '
        'Lbl_Harm2_Hantei
        '
        resources.ApplyResources(Me.Lbl_Harm2_Hantei, "Lbl_Harm2_Hantei")
        Me.Lbl_Harm2_Hantei.Name = "Lbl_Harm2_Hantei"
        '
        'Lbl_Harm_Test2
        '
        resources.ApplyResources(Me.Lbl_Harm_Test2, "Lbl_Harm_Test2")
        Me.Lbl_Harm_Test2.Name = "Lbl_Harm_Test2"
        '
        'Lbl_Harm2_Line1
        '
        Me.Lbl_Harm2_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Harm2_Line1, "Lbl_Harm2_Line1")
        Me.Lbl_Harm2_Line1.Name = "Lbl_Harm2_Line1"
        '
        'Tab_Swell_Test
        '
        Me.Tab_Swell_Test.Controls.Add(Me.Pnl_Swell_Test)
        resources.ApplyResources(Me.Tab_Swell_Test, Str_Tab_Swell)
        Me.Tab_Swell_Test.Name = Str_Tab_Swell
        '
        'Pnl_Swell_Test
        '
        resources.ApplyResources(Me.Pnl_Swell_Test, "Pnl_Swell_Test")
        Me.Pnl_Swell_Test.Controls.Add(Me.Usc_Event_Swell_Test)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_Dmy)
        Me.Pnl_Swell_Test.Controls.Add(Me.Dgv_Swell_V3)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_V3)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_V2)
        Me.Pnl_Swell_Test.Controls.Add(Me.Dgv_Swell_V2)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_V1)
        Me.Pnl_Swell_Test.Controls.Add(Me.Dgv_Swell_V1)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_Test)
        Me.Pnl_Swell_Test.Controls.Add(Me.Lbl_Swell_Test_Line1)
        Me.Pnl_Swell_Test.Name = "Pnl_Swell_Test"
        '
        'Usc_Event_Swell_Test
        '
        resources.ApplyResources(Me.Usc_Event_Swell_Test, "Usc_Event_Swell_Test")
        Me.Usc_Event_Swell_Test.Name = "Usc_Event_Swell_Test"
        Me.Usc_Event_Swell_Test.TabStop = False
        '
        'Lbl_Swell_Dmy
        '
        Me.Lbl_Swell_Dmy.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Lbl_Swell_Dmy, "Lbl_Swell_Dmy")
        Me.Lbl_Swell_Dmy.Name = "Lbl_Swell_Dmy"
        '
        'Dgv_Swell_V3
        '
        Me.Dgv_Swell_V3.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Swell_V3.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Swell_V3, "Dgv_Swell_V3")
        Me.Dgv_Swell_V3.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Swell_V3.Name = "Dgv_Swell_V3"
        Me.Dgv_Swell_V3.Rows.Count = 1
        Me.Dgv_Swell_V3.Rows.DefaultSize = 18
        Me.Dgv_Swell_V3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Swell_V3.TabStop = False
        '
        'Lbl_Swell_V3
        '
        resources.ApplyResources(Me.Lbl_Swell_V3, "Lbl_Swell_V3")
        Me.Lbl_Swell_V3.Name = "Lbl_Swell_V3"
        '
        'Lbl_Swell_V2
        '
        resources.ApplyResources(Me.Lbl_Swell_V2, "Lbl_Swell_V2")
        Me.Lbl_Swell_V2.Name = "Lbl_Swell_V2"
        '
        'Dgv_Swell_V2
        '
        Me.Dgv_Swell_V2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Swell_V2.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Swell_V2, "Dgv_Swell_V2")
        Me.Dgv_Swell_V2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Swell_V2.Name = "Dgv_Swell_V2"
        Me.Dgv_Swell_V2.Rows.Count = 1
        Me.Dgv_Swell_V2.Rows.DefaultSize = 18
        Me.Dgv_Swell_V2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Swell_V2.TabStop = False
        '
        'Lbl_Swell_V1
        '
        resources.ApplyResources(Me.Lbl_Swell_V1, "Lbl_Swell_V1")
        Me.Lbl_Swell_V1.Name = "Lbl_Swell_V1"
        '
        'Dgv_Swell_V1
        '
        Me.Dgv_Swell_V1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Swell_V1.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Swell_V1, "Dgv_Swell_V1")
        Me.Dgv_Swell_V1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Swell_V1.Name = "Dgv_Swell_V1"
        Me.Dgv_Swell_V1.Rows.Count = 1
        Me.Dgv_Swell_V1.Rows.DefaultSize = 18
        Me.Dgv_Swell_V1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Swell_V1.TabStop = False
        '
        'Lbl_Swell_Test
        '
        resources.ApplyResources(Me.Lbl_Swell_Test, "Lbl_Swell_Test")
        Me.Lbl_Swell_Test.Name = "Lbl_Swell_Test"
        '
        'Lbl_Swell_Test_Line1
        '
        Me.Lbl_Swell_Test_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Test_Line1, "Lbl_Swell_Test_Line1")
        Me.Lbl_Swell_Test_Line1.Name = "Lbl_Swell_Test_Line1"
        '
        'Tab_Dip_Test
        '
        Me.Tab_Dip_Test.Controls.Add(Me.Pnl_Dip_Test)
        resources.ApplyResources(Me.Tab_Dip_Test, Str_Tab_Dip)
        Me.Tab_Dip_Test.Name = Str_Tab_Dip
        '
        'Pnl_Dip_Test
        '
        resources.ApplyResources(Me.Pnl_Dip_Test, "Pnl_Dip_Test")
        Me.Pnl_Dip_Test.Controls.Add(Me.Usc_Event_Dip_Test)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_Dmy)
        Me.Pnl_Dip_Test.Controls.Add(Me.Dgv_Dip_V3)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_V3)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_V2)
        Me.Pnl_Dip_Test.Controls.Add(Me.Dgv_Dip_V2)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_V1)
        Me.Pnl_Dip_Test.Controls.Add(Me.Dgv_Dip_V1)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_Test)
        Me.Pnl_Dip_Test.Controls.Add(Me.Lbl_Dip_Test_Line1)
        Me.Pnl_Dip_Test.Name = "Pnl_Dip_Test"
        '
        'Usc_Event_Dip_Test
        '
        resources.ApplyResources(Me.Usc_Event_Dip_Test, "Usc_Event_Dip_Test")
        Me.Usc_Event_Dip_Test.Name = "Usc_Event_Dip_Test"
        Me.Usc_Event_Dip_Test.TabStop = False
        '
        'Lbl_Dip_Dmy
        '
        Me.Lbl_Dip_Dmy.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Lbl_Dip_Dmy, "Lbl_Dip_Dmy")
        Me.Lbl_Dip_Dmy.Name = "Lbl_Dip_Dmy"
        '
        'Dgv_Dip_V3
        '
        Me.Dgv_Dip_V3.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Dip_V3.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Dip_V3, "Dgv_Dip_V3")
        Me.Dgv_Dip_V3.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Dip_V3.Name = "Dgv_Dip_V3"
        Me.Dgv_Dip_V3.Rows.Count = 1
        Me.Dgv_Dip_V3.Rows.DefaultSize = 18
        Me.Dgv_Dip_V3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Dip_V3.TabStop = False
        '
        'Lbl_Dip_V3
        '
        resources.ApplyResources(Me.Lbl_Dip_V3, "Lbl_Dip_V3")
        Me.Lbl_Dip_V3.Name = "Lbl_Dip_V3"
        '
        'Lbl_Dip_V2
        '
        resources.ApplyResources(Me.Lbl_Dip_V2, "Lbl_Dip_V2")
        Me.Lbl_Dip_V2.Name = "Lbl_Dip_V2"
        '
        'Dgv_Dip_V2
        '
        Me.Dgv_Dip_V2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Dip_V2.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Dip_V2, "Dgv_Dip_V2")
        Me.Dgv_Dip_V2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Dip_V2.Name = "Dgv_Dip_V2"
        Me.Dgv_Dip_V2.Rows.Count = 1
        Me.Dgv_Dip_V2.Rows.DefaultSize = 18
        Me.Dgv_Dip_V2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Dip_V2.TabStop = False
        '
        'Lbl_Dip_V1
        '
        resources.ApplyResources(Me.Lbl_Dip_V1, "Lbl_Dip_V1")
        Me.Lbl_Dip_V1.Name = "Lbl_Dip_V1"
        '
        'Dgv_Dip_V1
        '
        Me.Dgv_Dip_V1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Dip_V1.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Dip_V1, "Dgv_Dip_V1")
        Me.Dgv_Dip_V1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Dip_V1.Name = "Dgv_Dip_V1"
        Me.Dgv_Dip_V1.Rows.Count = 1
        Me.Dgv_Dip_V1.Rows.DefaultSize = 18
        Me.Dgv_Dip_V1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Dip_V1.TabStop = False
        '
        'Lbl_Dip_Test
        '
        resources.ApplyResources(Me.Lbl_Dip_Test, "Lbl_Dip_Test")
        Me.Lbl_Dip_Test.Name = "Lbl_Dip_Test"
        '
        'Lbl_Dip_Test_Line1
        '
        Me.Lbl_Dip_Test_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Test_Line1, "Lbl_Dip_Test_Line1")
        Me.Lbl_Dip_Test_Line1.Name = "Lbl_Dip_Test_Line1"
        '
        'Tab_Int_Test
        '
        Me.Tab_Int_Test.Controls.Add(Me.Pnl_Int_Test)
        resources.ApplyResources(Me.Tab_Int_Test, Str_Tab_Int)
        Me.Tab_Int_Test.Name = Str_Tab_Int
        '
        'Pnl_Int_Test
        '
        resources.ApplyResources(Me.Pnl_Int_Test, "Pnl_Int_Test")
        Me.Pnl_Int_Test.Controls.Add(Me.Dgv_Int_V3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_V3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_V2)
        Me.Pnl_Int_Test.Controls.Add(Me.Dgv_Int_V2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_V1)
        Me.Pnl_Int_Test.Controls.Add(Me.Dgv_Int_V1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_ShikenKikan)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Line3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Row4)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Row5)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Row3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row4_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Row2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row4_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row5_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row4_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row5_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row5_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row3_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row3_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row3_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row2_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row2_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row2_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row1_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row1_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Row1_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Row1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Period_Range)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Period_From_HMS)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Line2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Period_To_HMS)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Period_From_YMD)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Period_To_YMD)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Result_Col3)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Result_Col2)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Result_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header_Col1)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Header)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test)
        Me.Pnl_Int_Test.Controls.Add(Me.Lbl_Int_Test_Line1)
        Me.Pnl_Int_Test.Name = "Pnl_Int_Test"
        '
        'Dgv_Int_V3
        '
        Me.Dgv_Int_V3.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Int_V3.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Int_V3, "Dgv_Int_V3")
        Me.Dgv_Int_V3.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Int_V3.Name = "Dgv_Int_V3"
        Me.Dgv_Int_V3.Rows.Count = 1
        Me.Dgv_Int_V3.Rows.DefaultSize = 18
        Me.Dgv_Int_V3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Int_V3.TabStop = False
        '
        'Lbl_Int_V3
        '
        resources.ApplyResources(Me.Lbl_Int_V3, "Lbl_Int_V3")
        Me.Lbl_Int_V3.Name = "Lbl_Int_V3"
        '
        'Lbl_Int_V2
        '
        resources.ApplyResources(Me.Lbl_Int_V2, "Lbl_Int_V2")
        Me.Lbl_Int_V2.Name = "Lbl_Int_V2"
        '
        'Dgv_Int_V2
        '
        Me.Dgv_Int_V2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Int_V2.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Int_V2, "Dgv_Int_V2")
        Me.Dgv_Int_V2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Int_V2.Name = "Dgv_Int_V2"
        Me.Dgv_Int_V2.Rows.Count = 1
        Me.Dgv_Int_V2.Rows.DefaultSize = 18
        Me.Dgv_Int_V2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Int_V2.TabStop = False
        '
        'Lbl_Int_V1
        '
        resources.ApplyResources(Me.Lbl_Int_V1, "Lbl_Int_V1")
        Me.Lbl_Int_V1.Name = "Lbl_Int_V1"
        '
        'Dgv_Int_V1
        '
        Me.Dgv_Int_V1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Dgv_Int_V1.AllowEditing = False
        resources.ApplyResources(Me.Dgv_Int_V1, "Dgv_Int_V1")
        Me.Dgv_Int_V1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Dgv_Int_V1.Name = "Dgv_Int_V1"
        Me.Dgv_Int_V1.Rows.Count = 1
        Me.Dgv_Int_V1.Rows.DefaultSize = 18
        Me.Dgv_Int_V1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Dgv_Int_V1.TabStop = False
        '
        'Lbl_Int_Test_ShikenKikan
        '
        resources.ApplyResources(Me.Lbl_Int_Test_ShikenKikan, "Lbl_Int_Test_ShikenKikan")
        Me.Lbl_Int_Test_ShikenKikan.Name = "Lbl_Int_Test_ShikenKikan"
        '
        'Lbl_Int_Test_Line3
        '
        Me.Lbl_Int_Test_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Int_Test_Line3, "Lbl_Int_Test_Line3")
        Me.Lbl_Int_Test_Line3.Name = "Lbl_Int_Test_Line3"
        '
        'Lbl_Int_Test_Header_Row4
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Row4, "Lbl_Int_Test_Header_Row4")
        Me.Lbl_Int_Test_Header_Row4.Name = "Lbl_Int_Test_Header_Row4"
        '
        'Lbl_Int_Test_Header_Row5
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Row5, "Lbl_Int_Test_Header_Row5")
        Me.Lbl_Int_Test_Header_Row5.Name = "Lbl_Int_Test_Header_Row5"
        '
        'Lbl_Int_Test_Header_Row3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Row3, "Lbl_Int_Test_Header_Row3")
        Me.Lbl_Int_Test_Header_Row3.Name = "Lbl_Int_Test_Header_Row3"
        '
        'Lbl_Int_Test_Row4_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row4_Col3, "Lbl_Int_Test_Row4_Col3")
        Me.Lbl_Int_Test_Row4_Col3.Name = "Lbl_Int_Test_Row4_Col3"
        '
        'Lbl_Int_Test_Header_Row2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Row2, "Lbl_Int_Test_Header_Row2")
        Me.Lbl_Int_Test_Header_Row2.Name = "Lbl_Int_Test_Header_Row2"
        '
        'Lbl_Int_Test_Row4_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row4_Col2, "Lbl_Int_Test_Row4_Col2")
        Me.Lbl_Int_Test_Row4_Col2.Name = "Lbl_Int_Test_Row4_Col2"
        '
        'Lbl_Int_Test_Row5_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row5_Col3, "Lbl_Int_Test_Row5_Col3")
        Me.Lbl_Int_Test_Row5_Col3.Name = "Lbl_Int_Test_Row5_Col3"
        '
        'Lbl_Int_Test_Row4_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row4_Col1, "Lbl_Int_Test_Row4_Col1")
        Me.Lbl_Int_Test_Row4_Col1.Name = "Lbl_Int_Test_Row4_Col1"
        '
        'Lbl_Int_Test_Row5_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row5_Col2, "Lbl_Int_Test_Row5_Col2")
        Me.Lbl_Int_Test_Row5_Col2.Name = "Lbl_Int_Test_Row5_Col2"
        '
        'Lbl_Int_Test_Row5_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row5_Col1, "Lbl_Int_Test_Row5_Col1")
        Me.Lbl_Int_Test_Row5_Col1.Name = "Lbl_Int_Test_Row5_Col1"
        '
        'Lbl_Int_Test_Row3_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row3_Col3, "Lbl_Int_Test_Row3_Col3")
        Me.Lbl_Int_Test_Row3_Col3.Name = "Lbl_Int_Test_Row3_Col3"
        '
        'Lbl_Int_Test_Row3_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row3_Col2, "Lbl_Int_Test_Row3_Col2")
        Me.Lbl_Int_Test_Row3_Col2.Name = "Lbl_Int_Test_Row3_Col2"
        '
        'Lbl_Int_Test_Row3_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row3_Col1, "Lbl_Int_Test_Row3_Col1")
        Me.Lbl_Int_Test_Row3_Col1.Name = "Lbl_Int_Test_Row3_Col1"
        '
        'Lbl_Int_Test_Row2_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row2_Col3, "Lbl_Int_Test_Row2_Col3")
        Me.Lbl_Int_Test_Row2_Col3.Name = "Lbl_Int_Test_Row2_Col3"
        '
        'Lbl_Int_Test_Row2_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row2_Col2, "Lbl_Int_Test_Row2_Col2")
        Me.Lbl_Int_Test_Row2_Col2.Name = "Lbl_Int_Test_Row2_Col2"
        '
        'Lbl_Int_Test_Row2_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row2_Col1, "Lbl_Int_Test_Row2_Col1")
        Me.Lbl_Int_Test_Row2_Col1.Name = "Lbl_Int_Test_Row2_Col1"
        '
        'Lbl_Int_Test_Row1_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row1_Col3, "Lbl_Int_Test_Row1_Col3")
        Me.Lbl_Int_Test_Row1_Col3.Name = "Lbl_Int_Test_Row1_Col3"
        '
        'Lbl_Int_Test_Row1_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row1_Col2, "Lbl_Int_Test_Row1_Col2")
        Me.Lbl_Int_Test_Row1_Col2.Name = "Lbl_Int_Test_Row1_Col2"
        '
        'Lbl_Int_Test_Row1_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Row1_Col1, "Lbl_Int_Test_Row1_Col1")
        Me.Lbl_Int_Test_Row1_Col1.Name = "Lbl_Int_Test_Row1_Col1"
        '
        'Lbl_Int_Test_Header_Row1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Row1, "Lbl_Int_Test_Header_Row1")
        Me.Lbl_Int_Test_Header_Row1.Name = "Lbl_Int_Test_Header_Row1"
        '
        'Lbl_Int_Test_Period_Range
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Period_Range, "Lbl_Int_Test_Period_Range")
        Me.Lbl_Int_Test_Period_Range.Name = "Lbl_Int_Test_Period_Range"
        '
        'Lbl_Int_Test_Period_From_HMS
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Period_From_HMS, "Lbl_Int_Test_Period_From_HMS")
        Me.Lbl_Int_Test_Period_From_HMS.Name = "Lbl_Int_Test_Period_From_HMS"
        '
        'Lbl_Int_Test_Line2
        '
        Me.Lbl_Int_Test_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Int_Test_Line2, "Lbl_Int_Test_Line2")
        Me.Lbl_Int_Test_Line2.Name = "Lbl_Int_Test_Line2"
        '
        'Lbl_Int_Test_Period_To_HMS
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Period_To_HMS, "Lbl_Int_Test_Period_To_HMS")
        Me.Lbl_Int_Test_Period_To_HMS.Name = "Lbl_Int_Test_Period_To_HMS"
        '
        'Lbl_Int_Test_Period_From_YMD
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Period_From_YMD, "Lbl_Int_Test_Period_From_YMD")
        Me.Lbl_Int_Test_Period_From_YMD.Name = "Lbl_Int_Test_Period_From_YMD"
        '
        'Lbl_Int_Test_Period_To_YMD
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Period_To_YMD, "Lbl_Int_Test_Period_To_YMD")
        Me.Lbl_Int_Test_Period_To_YMD.Name = "Lbl_Int_Test_Period_To_YMD"
        '
        'Lbl_Int_Test_Header_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Col3, "Lbl_Int_Test_Header_Col3")
        Me.Lbl_Int_Test_Header_Col3.Name = "Lbl_Int_Test_Header_Col3"
        '
        'Lbl_Int_Test_Header_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Col2, "Lbl_Int_Test_Header_Col2")
        Me.Lbl_Int_Test_Header_Col2.Name = "Lbl_Int_Test_Header_Col2"
        '
        'Lbl_Int_Test_Result_Col3
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Result_Col3, "Lbl_Int_Test_Result_Col3")
        Me.Lbl_Int_Test_Result_Col3.Name = "Lbl_Int_Test_Result_Col3"
        '
        'Lbl_Int_Test_Result_Col2
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Result_Col2, "Lbl_Int_Test_Result_Col2")
        Me.Lbl_Int_Test_Result_Col2.Name = "Lbl_Int_Test_Result_Col2"
        '
        'Lbl_Int_Test_Result_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Result_Col1, "Lbl_Int_Test_Result_Col1")
        Me.Lbl_Int_Test_Result_Col1.Name = "Lbl_Int_Test_Result_Col1"
        '
        'Lbl_Int_Test_Header_Col1
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header_Col1, "Lbl_Int_Test_Header_Col1")
        Me.Lbl_Int_Test_Header_Col1.Name = "Lbl_Int_Test_Header_Col1"
        '
        'Lbl_Int_Test_Header
        '
        resources.ApplyResources(Me.Lbl_Int_Test_Header, "Lbl_Int_Test_Header")
        Me.Lbl_Int_Test_Header.Name = "Lbl_Int_Test_Header"
        '
        'Lbl_Int_Test
        '
        resources.ApplyResources(Me.Lbl_Int_Test, "Lbl_Int_Test")
        Me.Lbl_Int_Test.Name = "Lbl_Int_Test"
        '
        'Lbl_Int_Test_Line1
        '
        Me.Lbl_Int_Test_Line1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Int_Test_Line1, "Lbl_Int_Test_Line1")
        Me.Lbl_Int_Test_Line1.Name = "Lbl_Int_Test_Line1"
        '
        'Dts_Dataset
        '
        Me.Dts_Dataset.DataSetName = "NewDataSet"
        Me.Dts_Dataset.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Column1"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Column2"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Column3"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "Column4"
        '
        'PrDia_List
        '
        Me.PrDia_List.UseEXDialog = True
        '
        'PpDia_List
        '
        resources.ApplyResources(Me.PpDia_List, "PpDia_List")
        Me.PpDia_List.Name = "PpDia_List"
        Me.PpDia_List.ShowIcon = False
        '
        'C1PdfDocument1
        '
        Me.C1PdfDocument1.RotateAngle = 0.0!
        Me.C1PdfDocument1.UseFileCaching = False
        '
        'Tls_Main
        '
        Me.Tls_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tls_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_DisplayAll, Me.Tsb_DisplayGraph, Me.Tsb_DisplayList, Me.ToolStripSeparator1, Me.Tsb_DisplayEdit, Me.ToolStripSeparator2, Me.Tsb_PrintList})
        resources.ApplyResources(Me.Tls_Main, "Tls_Main")
        Me.Tls_Main.Name = "Tls_Main"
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
        Me.Tsb_DisplayGraph.Image = My.Resources.Resources.en_list
        resources.ApplyResources(Me.Tsb_DisplayGraph, "Tsb_DisplayGraph")
        Me.Tsb_DisplayGraph.Name = "Tsb_DisplayGraph"
        '
        'Tsb_DisplayList
        '
        Me.Tsb_DisplayList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsb_DisplayList.Image = My.Resources.Resources.en_details
        resources.ApplyResources(Me.Tsb_DisplayList, "Tsb_DisplayList")
        Me.Tsb_DisplayList.Name = "Tsb_DisplayList"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tsb_DisplayEdit
        '
        Me.Tsb_DisplayEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsb_DisplayEdit.Image = My.Resources.Resources.en_config
        resources.ApplyResources(Me.Tsb_DisplayEdit, "Tsb_DisplayEdit")
        Me.Tsb_DisplayEdit.Name = "Tsb_DisplayEdit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Tsb_PrintList
        '
        Me.Tsb_PrintList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsb_PrintList, "Tsb_PrintList")
        Me.Tsb_PrintList.Name = "Tsb_PrintList"
        '
        'Frm_FSENMAIN
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Spl_EN50160View)
        Me.Controls.Add(Me.Tls_Main)
        Me.Controls.Add(Me.Mns_EN50160_Viewer_Menu)
        Me.MainMenuStrip = Me.Mns_EN50160_Viewer_Menu
        Me.Name = "Frm_FSENMAIN"
        Me.Mns_EN50160_Viewer_Menu.ResumeLayout(False)
        Me.Mns_EN50160_Viewer_Menu.PerformLayout()
        Me.Spl_EN50160View.Panel1.ResumeLayout(False)
        Me.Spl_EN50160View.Panel2.ResumeLayout(False)
        Me.Spl_EN50160View.ResumeLayout(False)
        Me.Flp_TestReport.ResumeLayout(False)
        Me.Pnl_Info.ResumeLayout(False)
        Me.Pnl_Info.PerformLayout()
        CType(Me.Pic_PrintImg_Harm2_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm1_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Flicker_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt2_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt1_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm2_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm1_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Flicker_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt2_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt1_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Swell_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Swell_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Swell_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm2_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm1_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Flicker_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt2_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt1_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Vunb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Freq2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Freq1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Harm1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Flicker_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt2_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Volt1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Vunb_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Freq2_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Freq1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Dip_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Dip_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Dip_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Int_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Int_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PrintImg_Int_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tbc_Test_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tbc_Test_Detail.ResumeLayout(False)
        Me.Tab_Freq_Test1.ResumeLayout(False)
        Me.Pnl_Freq_Test1.ResumeLayout(False)
        Me.Pnl_Freq_Test1.PerformLayout()
        CType(Me.Cht_Freq1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Freq_Test1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Freq_Test2.ResumeLayout(False)
        Me.Pnl_Freq_Test2.ResumeLayout(False)
        Me.Pnl_Freq_Test2.PerformLayout()
        CType(Me.Cht_Freq2_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Freq_Test2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Volt_Test1.ResumeLayout(False)
        Me.Pnl_Volt_Test1.ResumeLayout(False)
        Me.Pnl_Volt_Test1.PerformLayout()
        CType(Me.Cht_Volt1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test1_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test1_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test1_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Volt_Test2.ResumeLayout(False)
        Me.Pnl_Volt_Test2.ResumeLayout(False)
        Me.Pnl_Volt_Test2.PerformLayout()
        CType(Me.Cht_Volt2_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test2_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test2_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Volt_Test2_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Flick_Test.ResumeLayout(False)
        Me.Pnl_Flick_Test.ResumeLayout(False)
        Me.Pnl_Flick_Test.PerformLayout()
        CType(Me.Cht_Flick_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Flick_Test_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Flick_Test_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Flick_Test_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Vunb_Test.ResumeLayout(False)
        Me.Pnl_Vunb_Test.ResumeLayout(False)
        Me.Pnl_Vunb_Test.PerformLayout()
        CType(Me.Cht_Vunb_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Vunb_Test, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Harm_Test1.ResumeLayout(False)
        Me.Pnl_Harm_Test1.ResumeLayout(False)
        Me.Pnl_Harm_Test1.PerformLayout()
        CType(Me.Cht_Harm1_Trend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test1_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test1_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test1_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Harm_Test2.ResumeLayout(False)
        Me.Pnl_Harm_Test2.ResumeLayout(False)
        Me.Pnl_Harm_Test2.PerformLayout()
        CType(Me.Dgv_Harm_Test2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test2_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test2_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cht_Harm_Test2_V2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Swell_Test.ResumeLayout(False)
        Me.Pnl_Swell_Test.ResumeLayout(False)
        Me.Pnl_Swell_Test.PerformLayout()
        CType(Me.Dgv_Swell_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Swell_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Swell_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Dip_Test.ResumeLayout(False)
        Me.Pnl_Dip_Test.ResumeLayout(False)
        Me.Pnl_Dip_Test.PerformLayout()
        CType(Me.Dgv_Dip_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Dip_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Dip_V1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Int_Test.ResumeLayout(False)
        Me.Pnl_Int_Test.ResumeLayout(False)
        Me.Pnl_Int_Test.PerformLayout()
        CType(Me.Dgv_Int_V3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Int_V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Int_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dts_Dataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tls_Main.ResumeLayout(False)
        Me.Tls_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
