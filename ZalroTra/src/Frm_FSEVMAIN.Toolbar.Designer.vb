Imports C1.Win.C1FlexGrid

Partial Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents Tls_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents Pnl_Head As System.Windows.Forms.Panel
    Friend WithEvents Hsc_FileDataRecSta As System.Windows.Forms.HScrollBar
    Friend WithEvents Lbl_FileDateTimeBtm As System.Windows.Forms.Label
    Friend WithEvents Lbl_FileDateTimeTop As System.Windows.Forms.Label
    Friend WithEvents Sts_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents Sts_Prg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Sts_Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Spl_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents Pnl_FileDataBorder As System.Windows.Forms.Panel
    Friend WithEvents Tip_Main As System.Windows.Forms.ToolTip
    Friend WithEvents Tsb_DisplayAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_DisplayEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_DisplayFullScale As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_CopyGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_CopyList As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_PrintGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_PrintList As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrDoc_PrintGraph As System.Drawing.Printing.PrintDocument
    Friend WithEvents PpDia_Dialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pnl_Control As System.Windows.Forms.Panel
    Friend WithEvents Pic_LinePoint As System.Windows.Forms.PictureBox
    Friend WithEvents PrDia_Print As System.Windows.Forms.PrintDialog
    Friend WithEvents PaDia_PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_SubGraphSort As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_SubGraphClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Lbl_SyncErrMsg As System.Windows.Forms.Label
    Friend WithEvents Tsb_CheckAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_UncheckAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tab_DataList As System.Windows.Forms.TabControl
    Friend WithEvents Tbp_DataList1 As System.Windows.Forms.TabPage
    Friend WithEvents Usc_DataList1 As ZalroTra.Usc_DataList
    Friend WithEvents Tbp_EventData As System.Windows.Forms.TabPage
    Friend WithEvents Spc_EventTab As System.Windows.Forms.SplitContainer
End Class
