Partial Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents Num_Harmonics_Kikan2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Harmonics_Kikan1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Kikan2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Kikan1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Unbalance_Range_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Range2_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Range2_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Range1_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Range1_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_Unbalance_Range_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Flicker_Range_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Range2_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Range1_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Frequency_Range2_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Frequency_Range1_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Harmonics_Range_From_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_Harmonics_Range_From As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_UnbalanceRange As System.Windows.Forms.Label
    Friend WithEvents Lbl_FlickerRange As System.Windows.Forms.Label
    Friend WithEvents Lbl_HarmonicsRange As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltageRange2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_VoltageRange1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_FrequencyRange2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_FrequencyRange1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Unbalance_Range_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Range2_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Range2_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Voltage_Range1_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Harmonics_Range_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_Frequency_Range1_To_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_Unbalance_Range_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Flicker_Range_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Range2_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Voltage_Range1_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Frequency_Range2_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Harmonics_Range_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_Frequency_Range1_To As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_2_5zi As System.Windows.Forms.Label
    Friend WithEvents Lbl_21_25zi As System.Windows.Forms.Label
    Friend WithEvents Lbl_16_20zi As System.Windows.Forms.Label
    Friend WithEvents Lbl_11_15zi As System.Windows.Forms.Label
    Friend WithEvents Lbl_6_10zi As System.Windows.Forms.Label
    Friend WithEvents Lbl_21_25zi_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_16_20zi_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_11_15zi_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_6_10zi_Percent As System.Windows.Forms.Label
    Friend WithEvents Lbl_2_5zi_Percent As System.Windows.Forms.Label
    Friend WithEvents Num_25zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_20zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_15zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_10zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_5zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_24zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_23zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_22zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_21zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_19zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_18zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_17zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_16zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_14zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_13zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_12zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_11zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_9zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_8zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_7zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_6zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_4zi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_3zi As System.Windows.Forms.NumericUpDown

#End Region
End Class
