Partial Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_SelectAll As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectClear As System.Windows.Forms.Button

    Friend WithEvents Lbl_DataKikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan_From_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan_From_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan_To_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan_To_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan_DHMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataRange As System.Windows.Forms.Label
    Friend WithEvents Tab_Control As System.Windows.Forms.TabControl
    Friend WithEvents Tab_IntervalData As System.Windows.Forms.TabPage
    Friend WithEvents Tab_EventData As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Import As System.Windows.Forms.Button
    Friend WithEvents Btn_Export As System.Windows.Forms.Button
    Friend WithEvents Btn_Default As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button

    Friend WithEvents Lbl_Interval_TestKikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interval_TestRange As System.Windows.Forms.Label
    Friend WithEvents Lbl_Interval_TestKikan_DHMS As System.Windows.Forms.Label
    Friend WithEvents Chk_Frequency_Hantei2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Frequency_Hantei1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Frequency As System.Windows.Forms.CheckBox
    Friend WithEvents Grp_Harmonics As System.Windows.Forms.GroupBox
    Friend WithEvents Chk_Unbalance_Hantei As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Flicker_Hantei As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_Hantei2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Voltage_Hantei2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Unbalance As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_Hantei1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Voltage_Hantei1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Flicker As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Voltage As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Frequency_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Kikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_kikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Flicker_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Flicker_Kikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Harmonics_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Unbalance_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Harmonics_Kikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Unbalance_Kikan As System.Windows.Forms.Label
    Friend WithEvents Num_Frequency_Kikan1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Frequency_Kikan2_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Kikan1_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_Frequency_Kikan2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Unbalance_Kikan_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Harmonics_Kikan2_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Kikan2_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Flicker_Kikan_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Harmonics_Kikan1_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Kikan1_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_Unbalance_Kikan As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Flicker_Kikan As System.Windows.Forms.NumericUpDown
End Class
