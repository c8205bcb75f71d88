Partial Class Frm_FSHMMAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents Usc_HarmonicGraphMain As Usc_HarmonicGraph
    Friend WithEvents Tsb_AutoPlayStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_AutoPlayStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsc_AutoPlaySpeed As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Tsc_ReportSkip As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Tsb_ReportSkip As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tbp_DataList2 As System.Windows.Forms.TabPage
    Friend WithEvents Tbp_DataList3 As System.Windows.Forms.TabPage
    Friend WithEvents Tbp_DataList4 As System.Windows.Forms.TabPage
    Friend WithEvents Tbp_DataList5 As System.Windows.Forms.TabPage
    Friend WithEvents Tbp_DataList6 As System.Windows.Forms.TabPage
    Friend WithEvents Spl2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Spl3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_DataList3 As Usc_DataList_Harmonic
    Friend WithEvents Spl4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_DataList4 As Usc_DataList_Harmonic
    Friend WithEvents Spl5 As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_DataList5 As Usc_DataList_Harmonic
    Friend WithEvents Spl6 As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_DataList6 As Usc_DataList_Harmonic
    Friend WithEvents Usc_DataList2 As Usc_DataList_Harmonic
    Friend WithEvents Tgl_V1_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_V2_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_V3_deg As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A4_A As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A1_A As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A2_A As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_A3_A As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P_W_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P_W_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P2_W_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P2_W_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P1_W_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P_W_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P1_W_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P_W_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P3_W As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P1_W As System.Windows.Forms.CheckBox
    Friend WithEvents Tgl_P2_W As System.Windows.Forms.CheckBox
End Class
