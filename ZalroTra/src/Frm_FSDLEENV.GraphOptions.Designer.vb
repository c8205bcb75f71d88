Partial Class Frm_FSDLEENV
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_DataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_DataAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_GraphColor1 As CyteVik.DataGridViewColorColumn
    Friend WithEvents Clm_GraphColor2 As CyteVik.DataGridViewColorColumn
    Friend WithEvents Clm_GraphColorSum As CyteVik.DataGridViewColorColumn
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Tab_Option8 As System.Windows.Forms.TabPage
    Friend WithEvents Trb_Culling As System.Windows.Forms.TrackBar
    Friend WithEvents Grp_ControlItem As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ListNumberFormat As System.Windows.Forms.Label
    Friend WithEvents lbl_NumberOfDigits As System.Windows.Forms.Label
    Friend WithEvents Cmb_ListNumberFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_NumberOfDigits As System.Windows.Forms.ComboBox
    Friend WithEvents Clm_H_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_H_DataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_H_DataAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_GraphColor As CyteVik.DataGridViewColorColumn
    Friend WithEvents lbl_wavqlt_low2 As System.Windows.Forms.Label
    Friend WithEvents lbl_wavqlt_low1 As System.Windows.Forms.Label
    Friend WithEvents lbl_wavqlt_high2 As System.Windows.Forms.Label
    Friend WithEvents lbl_wavqlt_high1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab_Option9 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Option10 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Location_Del As System.Windows.Forms.Button
    Friend WithEvents Btn_Location_Edit As System.Windows.Forms.Button
    Friend WithEvents Btn_Location_Add As System.Windows.Forms.Button
    Friend WithEvents Dgr_LocationList As System.Windows.Forms.DataGridView
    Friend WithEvents Col_ID1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ID_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Txt_FootImg_R As System.Windows.Forms.TextBox
    Friend WithEvents Txt_HeadImg_R As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FootImg_C As System.Windows.Forms.TextBox
    Friend WithEvents Txt_HeadImg_C As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_HeadImg_L As System.Windows.Forms.TextBox
    Friend WithEvents Ofd_ImageFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Txt_FootImg_L As System.Windows.Forms.TextBox
    Friend WithEvents Pic_FootImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_L As System.Windows.Forms.PictureBox

End Class
