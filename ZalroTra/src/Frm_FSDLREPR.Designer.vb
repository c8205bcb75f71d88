Partial Class Frm_FSDLREPR
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''デザイナー サポートに必要なメソッドです。
    '''このメソッドの内容をコード エディターで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLREPR))
        Me.Btn_SelectAll = New System.Windows.Forms.Button
        Me.Btn_SelectClear = New System.Windows.Forms.Button
        Me.Lbl_DataKikan = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_From_YMD = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_From_HMS = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_To_YMD = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_To_HMS = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_DHMS = New System.Windows.Forms.Label
        Me.Lbl_DataRange = New System.Windows.Forms.Label
        Me.Tab_Control = New System.Windows.Forms.TabControl
        Me.Tab_IntervalData = New System.Windows.Forms.TabPage
        Me.Dtp_Interval_To_HMS = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Interval_To_YMD = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Interval_From_HMS = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Interval_From_YMD = New System.Windows.Forms.DateTimePicker
        Me.Chk_Interval_EventKikan = New System.Windows.Forms.CheckBox
        Me.Lbl_UnbalanceRange = New System.Windows.Forms.Label
        Me.Lbl_FlickerRange = New System.Windows.Forms.Label
        Me.Lbl_HarmonicsRange = New System.Windows.Forms.Label
        Me.Lbl_VoltageRange2 = New System.Windows.Forms.Label
        Me.Lbl_VoltageRange1 = New System.Windows.Forms.Label
        Me.Lbl_FrequencyRange2 = New System.Windows.Forms.Label
        Me.Lbl_FrequencyRange1 = New System.Windows.Forms.Label
        Me.Lbl_Unbalance_Range_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Unbalance_Range_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Unbalance_Kikan_Percent = New System.Windows.Forms.Label
        Me.Lbl_Harmonics_Kikan2_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Range2_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Range2_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Kikan2_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Range2_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Range2_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Kikan2_Percent = New System.Windows.Forms.Label
        Me.Lbl_Flicker_Kikan_Percent = New System.Windows.Forms.Label
        Me.Lbl_Harmonics_Kikan1_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Range1_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Range1_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Kikan1_Percent = New System.Windows.Forms.Label
        Me.Lbl_Harmonics_Range_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Harmonics_Range_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Range1_To_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Range1_From_Percent = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Kikan1_Percent = New System.Windows.Forms.Label
        Me.Num_Unbalance_Range_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Unbalance_Range_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Unbalance_Kikan = New System.Windows.Forms.NumericUpDown
        Me.Num_Flicker_Range_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Flicker_Range_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Flicker_Kikan = New System.Windows.Forms.NumericUpDown
        Me.Num_Harmonics_Kikan2 = New System.Windows.Forms.NumericUpDown
        Me.Num_Harmonics_Kikan1 = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Range2_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Range2_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Kikan2 = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Range1_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Range1_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Voltage_Kikan1 = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Range2_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Range2_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Harmonics_Range_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Harmonics_Range_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Kikan2 = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Range1_To = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Range1_From = New System.Windows.Forms.NumericUpDown
        Me.Num_Frequency_Kikan1 = New System.Windows.Forms.NumericUpDown
        Me.Lbl_Harmonics_Range = New System.Windows.Forms.Label
        Me.Lbl_Unbalance_Range = New System.Windows.Forms.Label
        Me.Lbl_Flicker_Range = New System.Windows.Forms.Label
        Me.Lbl_Voltage_Range = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Range = New System.Windows.Forms.Label
        Me.Lbl_Harmonics_Kikan = New System.Windows.Forms.Label
        Me.Lbl_Unbalance_Kikan = New System.Windows.Forms.Label
        Me.Lbl_Flicker_Kikan = New System.Windows.Forms.Label
        Me.Lbl_Voltage_kikan = New System.Windows.Forms.Label
        Me.Lbl_Frequency_Kikan = New System.Windows.Forms.Label
        Me.Grp_Harmonics = New System.Windows.Forms.GroupBox
        Me.Lbl_21_25zi_Percent = New System.Windows.Forms.Label
        Me.Lbl_16_20zi_Percent = New System.Windows.Forms.Label
        Me.Lbl_11_15zi_Percent = New System.Windows.Forms.Label
        Me.Lbl_6_10zi_Percent = New System.Windows.Forms.Label
        Me.Lbl_2_5zi_Percent = New System.Windows.Forms.Label
        Me.Num_25zi = New System.Windows.Forms.NumericUpDown
        Me.Num_20zi = New System.Windows.Forms.NumericUpDown
        Me.Num_15zi = New System.Windows.Forms.NumericUpDown
        Me.Num_10zi = New System.Windows.Forms.NumericUpDown
        Me.Num_5zi = New System.Windows.Forms.NumericUpDown
        Me.Num_24zi = New System.Windows.Forms.NumericUpDown
        Me.Num_23zi = New System.Windows.Forms.NumericUpDown
        Me.Num_22zi = New System.Windows.Forms.NumericUpDown
        Me.Num_21zi = New System.Windows.Forms.NumericUpDown
        Me.Num_19zi = New System.Windows.Forms.NumericUpDown
        Me.Num_18zi = New System.Windows.Forms.NumericUpDown
        Me.Num_17zi = New System.Windows.Forms.NumericUpDown
        Me.Num_16zi = New System.Windows.Forms.NumericUpDown
        Me.Num_14zi = New System.Windows.Forms.NumericUpDown
        Me.Num_13zi = New System.Windows.Forms.NumericUpDown
        Me.Num_12zi = New System.Windows.Forms.NumericUpDown
        Me.Num_11zi = New System.Windows.Forms.NumericUpDown
        Me.Num_9zi = New System.Windows.Forms.NumericUpDown
        Me.Num_8zi = New System.Windows.Forms.NumericUpDown
        Me.Num_7zi = New System.Windows.Forms.NumericUpDown
        Me.Num_6zi = New System.Windows.Forms.NumericUpDown
        Me.Num_4zi = New System.Windows.Forms.NumericUpDown
        Me.Num_3zi = New System.Windows.Forms.NumericUpDown
        Me.Num_2zi = New System.Windows.Forms.NumericUpDown
        Me.Lbl_21_25zi = New System.Windows.Forms.Label
        Me.Lbl_16_20zi = New System.Windows.Forms.Label
        Me.Lbl_11_15zi = New System.Windows.Forms.Label
        Me.Lbl_6_10zi = New System.Windows.Forms.Label
        Me.Lbl_2_5zi = New System.Windows.Forms.Label
        Me.Chk_Unbalance_Hantei = New System.Windows.Forms.CheckBox
        Me.Chk_Flicker_Hantei = New System.Windows.Forms.CheckBox
        Me.Chk_Harmonics_Hantei2 = New System.Windows.Forms.CheckBox
        Me.Chk_Voltage_Hantei2 = New System.Windows.Forms.CheckBox
        Me.Chk_Unbalance = New System.Windows.Forms.CheckBox
        Me.Chk_Harmonics_Hantei1 = New System.Windows.Forms.CheckBox
        Me.Chk_Voltage_Hantei1 = New System.Windows.Forms.CheckBox
        Me.Chk_Flicker = New System.Windows.Forms.CheckBox
        Me.Chk_Harmonics = New System.Windows.Forms.CheckBox
        Me.Chk_Frequency_Hantei2 = New System.Windows.Forms.CheckBox
        Me.Chk_Voltage = New System.Windows.Forms.CheckBox
        Me.Chk_Frequency_Hantei1 = New System.Windows.Forms.CheckBox
        Me.Chk_Frequency = New System.Windows.Forms.CheckBox
        Me.Lbl_Interval_TestKikan_DHMS = New System.Windows.Forms.Label
        Me.Lbl_Interval_TestRange = New System.Windows.Forms.Label
        Me.Lbl_Interval_TestKikan = New System.Windows.Forms.Label
        Me.Tab_EventData = New System.Windows.Forms.TabPage
        Me.Dtp_Event_To_HMS = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Event_To_YMD = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Event_From_HMS = New System.Windows.Forms.DateTimePicker
        Me.Dtp_Event_From_YMD = New System.Windows.Forms.DateTimePicker
        Me.Btn_Interruption_Kikan_Edit = New System.Windows.Forms.Button
        Me.Btn_Dip_Value_Edit = New System.Windows.Forms.Button
        Me.Btn_Dip_Kikan_Edit = New System.Windows.Forms.Button
        Me.Btn_Swell_Value_Edit = New System.Windows.Forms.Button
        Me.Btn_Swell_Kikan_Edit = New System.Windows.Forms.Button
        Me.Lbl_Interruption_Kikan8 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value8 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value8 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan8 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan8 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan7 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value7 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value7 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan7 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan7 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan6 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value6 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value6 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan6 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan6 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan5 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value5 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value5 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan5 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan5 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan4 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value4 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value4 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan4 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan4 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan3 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value3 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value3 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan3 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan3 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan2 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value2 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value2 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan2 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan2 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan1 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value1 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan1 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value1 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan1 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou4 = New System.Windows.Forms.Label
        Me.Chk_Interruption = New System.Windows.Forms.CheckBox
        Me.Lbl_Dip_Value_Kigou4 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou6 = New System.Windows.Forms.Label
        Me.Chk_Dip = New System.Windows.Forms.CheckBox
        Me.Lbl_Dip_Value_Kigou6 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou2 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou4 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value_Kigou2 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou7 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou6 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value_Kigou7 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou3 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou2 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value_Kigou3 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou5 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou7 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value_Kigou5 = New System.Windows.Forms.Label
        Me.Lbl_Interruption_Kikan_Kigou1 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou3 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value_Kigou1 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_Kigou5 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou4 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value_kigou1 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou6 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou4 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou2 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou6 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou7 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou2 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou3 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou7 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou5 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou3 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan_Kigou1 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou5 = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan_kigou1 = New System.Windows.Forms.Label
        Me.Lbl_Dip_Value = New System.Windows.Forms.Label
        Me.Lbl_Dip_Kikan = New System.Windows.Forms.Label
        Me.Lbl_Swell_Value = New System.Windows.Forms.Label
        Me.Lbl_Swell_Kikan = New System.Windows.Forms.Label
        Me.Chk_Swell = New System.Windows.Forms.CheckBox
        Me.Lbl_Event_TestKikan_DHMS = New System.Windows.Forms.Label
        Me.Lbl_Event_TestRange = New System.Windows.Forms.Label
        Me.Lbl_Event_TestKikan = New System.Windows.Forms.Label
        Me.Btn_Import = New System.Windows.Forms.Button
        Me.Btn_Export = New System.Windows.Forms.Button
        Me.Btn_Default = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Lbl_DataKikan_FromTo = New System.Windows.Forms.Label
        Me.Lbl_TestSite = New System.Windows.Forms.Label
        Me.Lbl_Operator = New System.Windows.Forms.Label
        Me.Lbl_Notes = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Txt_Notes = New System.Windows.Forms.TextBox
        Me.Txt_Operator = New System.Windows.Forms.TextBox
        Me.Txt_TestSite = New System.Windows.Forms.TextBox
        Me.Tab_Control.SuspendLayout()
        Me.Tab_IntervalData.SuspendLayout()
        CType(Me.Num_Unbalance_Range_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Unbalance_Range_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Unbalance_Kikan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Flicker_Range_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Flicker_Range_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Flicker_Kikan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Harmonics_Kikan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Harmonics_Kikan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Range2_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Range2_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Kikan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Range1_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Range1_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Voltage_Kikan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Range2_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Range2_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Harmonics_Range_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Harmonics_Range_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Kikan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Range1_To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Range1_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_Frequency_Kikan1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grp_Harmonics.SuspendLayout()
        CType(Me.Num_25zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_20zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_15zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_10zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_5zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_24zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_23zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_22zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_21zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_19zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_18zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_17zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_16zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_14zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_13zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_12zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_11zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_9zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_8zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_7zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_6zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_4zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_3zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_2zi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_EventData.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_SelectAll
        '
        resources.ApplyResources(Me.Btn_SelectAll, "Btn_SelectAll")
        Me.Btn_SelectAll.Name = "Btn_SelectAll"
        Me.Btn_SelectAll.UseVisualStyleBackColor = True
        '
        'Btn_SelectClear
        '
        resources.ApplyResources(Me.Btn_SelectClear, "Btn_SelectClear")
        Me.Btn_SelectClear.Name = "Btn_SelectClear"
        Me.Btn_SelectClear.UseVisualStyleBackColor = True
        '
        'Lbl_DataKikan
        '
        resources.ApplyResources(Me.Lbl_DataKikan, "Lbl_DataKikan")
        Me.Lbl_DataKikan.Name = "Lbl_DataKikan"
        '
        'Lbl_DataKikan_From_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_YMD, "Lbl_DataKikan_From_YMD")
        Me.Lbl_DataKikan_From_YMD.Name = "Lbl_DataKikan_From_YMD"
        '
        'Lbl_DataKikan_From_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_HMS, "Lbl_DataKikan_From_HMS")
        Me.Lbl_DataKikan_From_HMS.Name = "Lbl_DataKikan_From_HMS"
        '
        'Lbl_DataKikan_To_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_YMD, "Lbl_DataKikan_To_YMD")
        Me.Lbl_DataKikan_To_YMD.Name = "Lbl_DataKikan_To_YMD"
        '
        'Lbl_DataKikan_To_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_HMS, "Lbl_DataKikan_To_HMS")
        Me.Lbl_DataKikan_To_HMS.Name = "Lbl_DataKikan_To_HMS"
        '
        'Lbl_DataKikan_DHMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_DHMS, "Lbl_DataKikan_DHMS")
        Me.Lbl_DataKikan_DHMS.Name = "Lbl_DataKikan_DHMS"
        '
        'Lbl_DataRange
        '
        resources.ApplyResources(Me.Lbl_DataRange, "Lbl_DataRange")
        Me.Lbl_DataRange.Name = "Lbl_DataRange"
        '
        'Tab_Control
        '
        Me.Tab_Control.Controls.Add(Me.Tab_IntervalData)
        Me.Tab_Control.Controls.Add(Me.Tab_EventData)
        resources.ApplyResources(Me.Tab_Control, "Tab_Control")
        Me.Tab_Control.Name = "Tab_Control"
        Me.Tab_Control.SelectedIndex = 0
        '
        'Tab_IntervalData
        '
        Me.Tab_IntervalData.Controls.Add(Me.Dtp_Interval_To_HMS)
        Me.Tab_IntervalData.Controls.Add(Me.Dtp_Interval_To_YMD)
        Me.Tab_IntervalData.Controls.Add(Me.Dtp_Interval_From_HMS)
        Me.Tab_IntervalData.Controls.Add(Me.Dtp_Interval_From_YMD)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Interval_EventKikan)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_UnbalanceRange)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_FlickerRange)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_HarmonicsRange)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_VoltageRange2)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_VoltageRange1)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_FrequencyRange2)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_FrequencyRange1)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Unbalance_Range_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Unbalance_Range_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Unbalance_Kikan_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Kikan2_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Range2_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Range2_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Kikan2_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Range2_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Range2_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Kikan2_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Flicker_Kikan_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Kikan1_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Range1_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Range1_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Kikan1_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Range_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Range_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Range1_To_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Range1_From_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Kikan1_Percent)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Unbalance_Range_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Unbalance_Range_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Unbalance_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Flicker_Range_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Flicker_Range_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Flicker_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Harmonics_Kikan2)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Harmonics_Kikan1)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Range2_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Range2_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Kikan2)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Range1_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Range1_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Voltage_Kikan1)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Range2_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Range2_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Harmonics_Range_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Harmonics_Range_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Kikan2)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Range1_To)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Range1_From)
        Me.Tab_IntervalData.Controls.Add(Me.Num_Frequency_Kikan1)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Range)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Unbalance_Range)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Flicker_Range)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_Range)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Range)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Harmonics_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Unbalance_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Flicker_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Voltage_kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Frequency_Kikan)
        Me.Tab_IntervalData.Controls.Add(Me.Grp_Harmonics)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Unbalance_Hantei)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Flicker_Hantei)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Harmonics_Hantei2)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Voltage_Hantei2)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Unbalance)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Harmonics_Hantei1)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Voltage_Hantei1)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Flicker)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Harmonics)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Frequency_Hantei2)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Voltage)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Frequency_Hantei1)
        Me.Tab_IntervalData.Controls.Add(Me.Chk_Frequency)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Interval_TestKikan_DHMS)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Interval_TestRange)
        Me.Tab_IntervalData.Controls.Add(Me.Lbl_Interval_TestKikan)
        resources.ApplyResources(Me.Tab_IntervalData, CONST_TAB_INTE_NAM)
        Me.Tab_IntervalData.Name = CONST_TAB_INTE_NAM
        Me.Tab_IntervalData.UseVisualStyleBackColor = True
        '
        'Dtp_Interval_To_HMS
        '
        Me.Dtp_Interval_To_HMS.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Interval_To_HMS.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_Interval_To_HMS, "Dtp_Interval_To_HMS")
        Me.Dtp_Interval_To_HMS.Name = "Dtp_Interval_To_HMS"
        Me.Dtp_Interval_To_HMS.ShowUpDown = True
        Me.Dtp_Interval_To_HMS.Value = New Date(2014, 3, 26, 9, 40, 0, 0)
        '
        'Dtp_Interval_To_YMD
        '
        Me.Dtp_Interval_To_YMD.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Interval_To_YMD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_Interval_To_YMD, "Dtp_Interval_To_YMD")
        Me.Dtp_Interval_To_YMD.Name = "Dtp_Interval_To_YMD"
        '
        'Dtp_Interval_From_HMS
        '
        Me.Dtp_Interval_From_HMS.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Interval_From_HMS.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_Interval_From_HMS, "Dtp_Interval_From_HMS")
        Me.Dtp_Interval_From_HMS.Name = "Dtp_Interval_From_HMS"
        Me.Dtp_Interval_From_HMS.ShowUpDown = True
        Me.Dtp_Interval_From_HMS.Value = New Date(2014, 3, 26, 9, 40, 0, 0)
        '
        'Dtp_Interval_From_YMD
        '
        Me.Dtp_Interval_From_YMD.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Interval_From_YMD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_Interval_From_YMD, "Dtp_Interval_From_YMD")
        Me.Dtp_Interval_From_YMD.Name = "Dtp_Interval_From_YMD"
        '
        'Chk_Interval_EventKikan
        '
        resources.ApplyResources(Me.Chk_Interval_EventKikan, "Chk_Interval_EventKikan")
        Me.Chk_Interval_EventKikan.Checked = True
        Me.Chk_Interval_EventKikan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Interval_EventKikan.Name = "Chk_Interval_EventKikan"
        Me.Chk_Interval_EventKikan.UseVisualStyleBackColor = True
        '
        'Lbl_UnbalanceRange
        '
        resources.ApplyResources(Me.Lbl_UnbalanceRange, "Lbl_UnbalanceRange")
        Me.Lbl_UnbalanceRange.Name = "Lbl_UnbalanceRange"
        '
        'Lbl_FlickerRange
        '
        resources.ApplyResources(Me.Lbl_FlickerRange, "Lbl_FlickerRange")
        Me.Lbl_FlickerRange.Name = "Lbl_FlickerRange"
        '
        'Lbl_HarmonicsRange
        '
        resources.ApplyResources(Me.Lbl_HarmonicsRange, "Lbl_HarmonicsRange")
        Me.Lbl_HarmonicsRange.Name = "Lbl_HarmonicsRange"
        '
        'Lbl_VoltageRange2
        '
        resources.ApplyResources(Me.Lbl_VoltageRange2, "Lbl_VoltageRange2")
        Me.Lbl_VoltageRange2.Name = "Lbl_VoltageRange2"
        '
        'Lbl_VoltageRange1
        '
        resources.ApplyResources(Me.Lbl_VoltageRange1, "Lbl_VoltageRange1")
        Me.Lbl_VoltageRange1.Name = "Lbl_VoltageRange1"
        '
        'Lbl_FrequencyRange2
        '
        resources.ApplyResources(Me.Lbl_FrequencyRange2, "Lbl_FrequencyRange2")
        Me.Lbl_FrequencyRange2.Name = "Lbl_FrequencyRange2"
        '
        'Lbl_FrequencyRange1
        '
        resources.ApplyResources(Me.Lbl_FrequencyRange1, "Lbl_FrequencyRange1")
        Me.Lbl_FrequencyRange1.Name = "Lbl_FrequencyRange1"
        '
        'Lbl_Unbalance_Range_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Unbalance_Range_To_Percent, "Lbl_Unbalance_Range_To_Percent")
        Me.Lbl_Unbalance_Range_To_Percent.Name = "Lbl_Unbalance_Range_To_Percent"
        '
        'Lbl_Unbalance_Range_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Unbalance_Range_From_Percent, "Lbl_Unbalance_Range_From_Percent")
        Me.Lbl_Unbalance_Range_From_Percent.Name = "Lbl_Unbalance_Range_From_Percent"
        '
        'Lbl_Unbalance_Kikan_Percent
        '
        resources.ApplyResources(Me.Lbl_Unbalance_Kikan_Percent, "Lbl_Unbalance_Kikan_Percent")
        Me.Lbl_Unbalance_Kikan_Percent.Name = "Lbl_Unbalance_Kikan_Percent"
        '
        'Lbl_Harmonics_Kikan2_Percent
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Kikan2_Percent, "Lbl_Harmonics_Kikan2_Percent")
        Me.Lbl_Harmonics_Kikan2_Percent.Name = "Lbl_Harmonics_Kikan2_Percent"
        '
        'Lbl_Voltage_Range2_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Range2_To_Percent, "Lbl_Voltage_Range2_To_Percent")
        Me.Lbl_Voltage_Range2_To_Percent.Name = "Lbl_Voltage_Range2_To_Percent"
        '
        'Lbl_Voltage_Range2_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Range2_From_Percent, "Lbl_Voltage_Range2_From_Percent")
        Me.Lbl_Voltage_Range2_From_Percent.Name = "Lbl_Voltage_Range2_From_Percent"
        '
        'Lbl_Voltage_Kikan2_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Kikan2_Percent, "Lbl_Voltage_Kikan2_Percent")
        Me.Lbl_Voltage_Kikan2_Percent.Name = "Lbl_Voltage_Kikan2_Percent"
        '
        'Lbl_Frequency_Range2_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Range2_To_Percent, "Lbl_Frequency_Range2_To_Percent")
        Me.Lbl_Frequency_Range2_To_Percent.Name = "Lbl_Frequency_Range2_To_Percent"
        '
        'Lbl_Frequency_Range2_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Range2_From_Percent, "Lbl_Frequency_Range2_From_Percent")
        Me.Lbl_Frequency_Range2_From_Percent.Name = "Lbl_Frequency_Range2_From_Percent"
        '
        'Lbl_Frequency_Kikan2_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Kikan2_Percent, "Lbl_Frequency_Kikan2_Percent")
        Me.Lbl_Frequency_Kikan2_Percent.Name = "Lbl_Frequency_Kikan2_Percent"
        '
        'Lbl_Flicker_Kikan_Percent
        '
        resources.ApplyResources(Me.Lbl_Flicker_Kikan_Percent, "Lbl_Flicker_Kikan_Percent")
        Me.Lbl_Flicker_Kikan_Percent.Name = "Lbl_Flicker_Kikan_Percent"
        '
        'Lbl_Harmonics_Kikan1_Percent
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Kikan1_Percent, "Lbl_Harmonics_Kikan1_Percent")
        Me.Lbl_Harmonics_Kikan1_Percent.Name = "Lbl_Harmonics_Kikan1_Percent"
        '
        'Lbl_Voltage_Range1_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Range1_To_Percent, "Lbl_Voltage_Range1_To_Percent")
        Me.Lbl_Voltage_Range1_To_Percent.Name = "Lbl_Voltage_Range1_To_Percent"
        '
        'Lbl_Voltage_Range1_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Range1_From_Percent, "Lbl_Voltage_Range1_From_Percent")
        Me.Lbl_Voltage_Range1_From_Percent.Name = "Lbl_Voltage_Range1_From_Percent"
        '
        'Lbl_Voltage_Kikan1_Percent
        '
        resources.ApplyResources(Me.Lbl_Voltage_Kikan1_Percent, "Lbl_Voltage_Kikan1_Percent")
        Me.Lbl_Voltage_Kikan1_Percent.Name = "Lbl_Voltage_Kikan1_Percent"
        '
        'Lbl_Harmonics_Range_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Range_To_Percent, "Lbl_Harmonics_Range_To_Percent")
        Me.Lbl_Harmonics_Range_To_Percent.Name = "Lbl_Harmonics_Range_To_Percent"
        '
        'Lbl_Harmonics_Range_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Range_From_Percent, "Lbl_Harmonics_Range_From_Percent")
        Me.Lbl_Harmonics_Range_From_Percent.Name = "Lbl_Harmonics_Range_From_Percent"
        '
        'Lbl_Frequency_Range1_To_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Range1_To_Percent, "Lbl_Frequency_Range1_To_Percent")
        Me.Lbl_Frequency_Range1_To_Percent.Name = "Lbl_Frequency_Range1_To_Percent"
        '
        'Lbl_Frequency_Range1_From_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Range1_From_Percent, "Lbl_Frequency_Range1_From_Percent")
        Me.Lbl_Frequency_Range1_From_Percent.Name = "Lbl_Frequency_Range1_From_Percent"
        '
        'Lbl_Frequency_Kikan1_Percent
        '
        resources.ApplyResources(Me.Lbl_Frequency_Kikan1_Percent, "Lbl_Frequency_Kikan1_Percent")
        Me.Lbl_Frequency_Kikan1_Percent.Name = "Lbl_Frequency_Kikan1_Percent"
        '
        'Num_Unbalance_Range_To
        '
        resources.ApplyResources(Me.Num_Unbalance_Range_To, "Num_Unbalance_Range_To")
        Me.Num_Unbalance_Range_To.Name = "Num_Unbalance_Range_To"
        Me.Num_Unbalance_Range_To.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Num_Unbalance_Range_From
        '
        resources.ApplyResources(Me.Num_Unbalance_Range_From, "Num_Unbalance_Range_From")
        Me.Num_Unbalance_Range_From.Name = "Num_Unbalance_Range_From"
        '
        'Num_Unbalance_Kikan
        '
        resources.ApplyResources(Me.Num_Unbalance_Kikan, "Num_Unbalance_Kikan")
        Me.Num_Unbalance_Kikan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Unbalance_Kikan.Name = "Num_Unbalance_Kikan"
        Me.Num_Unbalance_Kikan.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Num_Flicker_Range_To
        '
        Me.Num_Flicker_Range_To.DecimalPlaces = 2
        resources.ApplyResources(Me.Num_Flicker_Range_To, "Num_Flicker_Range_To")
        Me.Num_Flicker_Range_To.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.Num_Flicker_Range_To.Name = "Num_Flicker_Range_To"
        Me.Num_Flicker_Range_To.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Num_Flicker_Range_From
        '
        Me.Num_Flicker_Range_From.DecimalPlaces = 2
        Me.Num_Flicker_Range_From.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.Num_Flicker_Range_From, "Num_Flicker_Range_From")
        Me.Num_Flicker_Range_From.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.Num_Flicker_Range_From.Name = "Num_Flicker_Range_From"
        '
        'Num_Flicker_Kikan
        '
        resources.ApplyResources(Me.Num_Flicker_Kikan, "Num_Flicker_Kikan")
        Me.Num_Flicker_Kikan.Name = "Num_Flicker_Kikan"
        Me.Num_Flicker_Kikan.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Num_Harmonics_Kikan2
        '
        resources.ApplyResources(Me.Num_Harmonics_Kikan2, "Num_Harmonics_Kikan2")
        Me.Num_Harmonics_Kikan2.Name = "Num_Harmonics_Kikan2"
        Me.Num_Harmonics_Kikan2.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Num_Harmonics_Kikan1
        '
        resources.ApplyResources(Me.Num_Harmonics_Kikan1, "Num_Harmonics_Kikan1")
        Me.Num_Harmonics_Kikan1.Name = "Num_Harmonics_Kikan1"
        Me.Num_Harmonics_Kikan1.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Num_Voltage_Range2_To
        '
        resources.ApplyResources(Me.Num_Voltage_Range2_To, "Num_Voltage_Range2_To")
        Me.Num_Voltage_Range2_To.Name = "Num_Voltage_Range2_To"
        Me.Num_Voltage_Range2_To.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Num_Voltage_Range2_From
        '
        resources.ApplyResources(Me.Num_Voltage_Range2_From, "Num_Voltage_Range2_From")
        Me.Num_Voltage_Range2_From.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Num_Voltage_Range2_From.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Num_Voltage_Range2_From.Name = "Num_Voltage_Range2_From"
        Me.Num_Voltage_Range2_From.Value = New Decimal(New Integer() {15, 0, 0, -2147483648})
        '
        'Num_Voltage_Kikan2
        '
        resources.ApplyResources(Me.Num_Voltage_Kikan2, "Num_Voltage_Kikan2")
        Me.Num_Voltage_Kikan2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Voltage_Kikan2.Name = "Num_Voltage_Kikan2"
        Me.Num_Voltage_Kikan2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Num_Voltage_Range1_To
        '
        resources.ApplyResources(Me.Num_Voltage_Range1_To, "Num_Voltage_Range1_To")
        Me.Num_Voltage_Range1_To.Name = "Num_Voltage_Range1_To"
        Me.Num_Voltage_Range1_To.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Num_Voltage_Range1_From
        '
        resources.ApplyResources(Me.Num_Voltage_Range1_From, "Num_Voltage_Range1_From")
        Me.Num_Voltage_Range1_From.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Num_Voltage_Range1_From.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Num_Voltage_Range1_From.Name = "Num_Voltage_Range1_From"
        Me.Num_Voltage_Range1_From.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Num_Voltage_Kikan1
        '
        resources.ApplyResources(Me.Num_Voltage_Kikan1, "Num_Voltage_Kikan1")
        Me.Num_Voltage_Kikan1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Voltage_Kikan1.Name = "Num_Voltage_Kikan1"
        Me.Num_Voltage_Kikan1.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Num_Frequency_Range2_To
        '
        resources.ApplyResources(Me.Num_Frequency_Range2_To, "Num_Frequency_Range2_To")
        Me.Num_Frequency_Range2_To.Name = "Num_Frequency_Range2_To"
        Me.Num_Frequency_Range2_To.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Num_Frequency_Range2_From
        '
        resources.ApplyResources(Me.Num_Frequency_Range2_From, "Num_Frequency_Range2_From")
        Me.Num_Frequency_Range2_From.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Num_Frequency_Range2_From.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Num_Frequency_Range2_From.Name = "Num_Frequency_Range2_From"
        Me.Num_Frequency_Range2_From.Value = New Decimal(New Integer() {6, 0, 0, -2147483648})
        '
        'Num_Harmonics_Range_To
        '
        resources.ApplyResources(Me.Num_Harmonics_Range_To, "Num_Harmonics_Range_To")
        Me.Num_Harmonics_Range_To.Name = "Num_Harmonics_Range_To"
        Me.Num_Harmonics_Range_To.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Num_Harmonics_Range_From
        '
        resources.ApplyResources(Me.Num_Harmonics_Range_From, "Num_Harmonics_Range_From")
        Me.Num_Harmonics_Range_From.Name = "Num_Harmonics_Range_From"
        '
        'Num_Frequency_Kikan2
        '
        resources.ApplyResources(Me.Num_Frequency_Kikan2, "Num_Frequency_Kikan2")
        Me.Num_Frequency_Kikan2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Frequency_Kikan2.Name = "Num_Frequency_Kikan2"
        Me.Num_Frequency_Kikan2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Num_Frequency_Range1_To
        '
        resources.ApplyResources(Me.Num_Frequency_Range1_To, "Num_Frequency_Range1_To")
        Me.Num_Frequency_Range1_To.Name = "Num_Frequency_Range1_To"
        Me.Num_Frequency_Range1_To.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Num_Frequency_Range1_From
        '
        resources.ApplyResources(Me.Num_Frequency_Range1_From, "Num_Frequency_Range1_From")
        Me.Num_Frequency_Range1_From.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Num_Frequency_Range1_From.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Num_Frequency_Range1_From.Name = "Num_Frequency_Range1_From"
        Me.Num_Frequency_Range1_From.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Num_Frequency_Kikan1
        '
        resources.ApplyResources(Me.Num_Frequency_Kikan1, "Num_Frequency_Kikan1")
        Me.Num_Frequency_Kikan1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Num_Frequency_Kikan1.Name = "Num_Frequency_Kikan1"
        Me.Num_Frequency_Kikan1.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'Lbl_Harmonics_Range
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Range, "Lbl_Harmonics_Range")
        Me.Lbl_Harmonics_Range.Name = "Lbl_Harmonics_Range"
        '
        'Lbl_Unbalance_Range
        '
        resources.ApplyResources(Me.Lbl_Unbalance_Range, "Lbl_Unbalance_Range")
        Me.Lbl_Unbalance_Range.Name = "Lbl_Unbalance_Range"
        '
        'Lbl_Flicker_Range
        '
        resources.ApplyResources(Me.Lbl_Flicker_Range, "Lbl_Flicker_Range")
        Me.Lbl_Flicker_Range.Name = "Lbl_Flicker_Range"
        '
        'Lbl_Voltage_Range
        '
        resources.ApplyResources(Me.Lbl_Voltage_Range, "Lbl_Voltage_Range")
        Me.Lbl_Voltage_Range.Name = "Lbl_Voltage_Range"
        '
        'Lbl_Frequency_Range
        '
        resources.ApplyResources(Me.Lbl_Frequency_Range, "Lbl_Frequency_Range")
        Me.Lbl_Frequency_Range.Name = "Lbl_Frequency_Range"
        '
        'Lbl_Harmonics_Kikan
        '
        resources.ApplyResources(Me.Lbl_Harmonics_Kikan, "Lbl_Harmonics_Kikan")
        Me.Lbl_Harmonics_Kikan.Name = "Lbl_Harmonics_Kikan"
        '
        'Lbl_Unbalance_Kikan
        '
        resources.ApplyResources(Me.Lbl_Unbalance_Kikan, "Lbl_Unbalance_Kikan")
        Me.Lbl_Unbalance_Kikan.Name = "Lbl_Unbalance_Kikan"
        '
        'Lbl_Flicker_Kikan
        '
        resources.ApplyResources(Me.Lbl_Flicker_Kikan, "Lbl_Flicker_Kikan")
        Me.Lbl_Flicker_Kikan.Name = "Lbl_Flicker_Kikan"
        '
        'Lbl_Voltage_kikan
        '
        resources.ApplyResources(Me.Lbl_Voltage_kikan, "Lbl_Voltage_kikan")
        Me.Lbl_Voltage_kikan.Name = "Lbl_Voltage_kikan"
        '
        'Lbl_Frequency_Kikan
        '
        resources.ApplyResources(Me.Lbl_Frequency_Kikan, "Lbl_Frequency_Kikan")
        Me.Lbl_Frequency_Kikan.Name = "Lbl_Frequency_Kikan"
        '
        'Grp_Harmonics
        '
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_21_25zi_Percent)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_16_20zi_Percent)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_11_15zi_Percent)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_6_10zi_Percent)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_2_5zi_Percent)
        Me.Grp_Harmonics.Controls.Add(Me.Num_25zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_20zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_15zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_10zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_5zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_24zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_23zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_22zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_21zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_19zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_18zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_17zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_16zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_14zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_13zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_12zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_11zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_9zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_8zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_7zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_6zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_4zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_3zi)
        Me.Grp_Harmonics.Controls.Add(Me.Num_2zi)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_21_25zi)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_16_20zi)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_11_15zi)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_6_10zi)
        Me.Grp_Harmonics.Controls.Add(Me.Lbl_2_5zi)
        resources.ApplyResources(Me.Grp_Harmonics, "Grp_Harmonics")
        Me.Grp_Harmonics.Name = "Grp_Harmonics"
        Me.Grp_Harmonics.TabStop = False
        '
        'Lbl_21_25zi_Percent
        '
        resources.ApplyResources(Me.Lbl_21_25zi_Percent, "Lbl_21_25zi_Percent")
        Me.Lbl_21_25zi_Percent.Name = "Lbl_21_25zi_Percent"
        '
        'Lbl_16_20zi_Percent
        '
        resources.ApplyResources(Me.Lbl_16_20zi_Percent, "Lbl_16_20zi_Percent")
        Me.Lbl_16_20zi_Percent.Name = "Lbl_16_20zi_Percent"
        '
        'Lbl_11_15zi_Percent
        '
        resources.ApplyResources(Me.Lbl_11_15zi_Percent, "Lbl_11_15zi_Percent")
        Me.Lbl_11_15zi_Percent.Name = "Lbl_11_15zi_Percent"
        '
        'Lbl_6_10zi_Percent
        '
        resources.ApplyResources(Me.Lbl_6_10zi_Percent, "Lbl_6_10zi_Percent")
        Me.Lbl_6_10zi_Percent.Name = "Lbl_6_10zi_Percent"
        '
        'Lbl_2_5zi_Percent
        '
        resources.ApplyResources(Me.Lbl_2_5zi_Percent, "Lbl_2_5zi_Percent")
        Me.Lbl_2_5zi_Percent.Name = "Lbl_2_5zi_Percent"
        '
        'Num_25zi
        '
        Me.Num_25zi.DecimalPlaces = 1
        Me.Num_25zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_25zi, "Num_25zi")
        Me.Num_25zi.Name = "Num_25zi"
        Me.Num_25zi.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Num_20zi
        '
        Me.Num_20zi.DecimalPlaces = 1
        Me.Num_20zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_20zi, "Num_20zi")
        Me.Num_20zi.Name = "Num_20zi"
        Me.Num_20zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_15zi
        '
        Me.Num_15zi.DecimalPlaces = 1
        Me.Num_15zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_15zi, "Num_15zi")
        Me.Num_15zi.Name = "Num_15zi"
        Me.Num_15zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_10zi
        '
        Me.Num_10zi.DecimalPlaces = 1
        Me.Num_10zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_10zi, "Num_10zi")
        Me.Num_10zi.Name = "Num_10zi"
        Me.Num_10zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_5zi
        '
        Me.Num_5zi.DecimalPlaces = 1
        Me.Num_5zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_5zi, "Num_5zi")
        Me.Num_5zi.Name = "Num_5zi"
        Me.Num_5zi.Value = New Decimal(New Integer() {60, 0, 0, 65536})
        '
        'Num_24zi
        '
        Me.Num_24zi.DecimalPlaces = 1
        Me.Num_24zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_24zi, "Num_24zi")
        Me.Num_24zi.Name = "Num_24zi"
        Me.Num_24zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_23zi
        '
        Me.Num_23zi.DecimalPlaces = 1
        Me.Num_23zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_23zi, "Num_23zi")
        Me.Num_23zi.Name = "Num_23zi"
        Me.Num_23zi.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Num_22zi
        '
        Me.Num_22zi.DecimalPlaces = 1
        Me.Num_22zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_22zi, "Num_22zi")
        Me.Num_22zi.Name = "Num_22zi"
        Me.Num_22zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_21zi
        '
        Me.Num_21zi.DecimalPlaces = 1
        Me.Num_21zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_21zi, "Num_21zi")
        Me.Num_21zi.Name = "Num_21zi"
        Me.Num_21zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_19zi
        '
        Me.Num_19zi.DecimalPlaces = 1
        Me.Num_19zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_19zi, "Num_19zi")
        Me.Num_19zi.Name = "Num_19zi"
        Me.Num_19zi.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Num_18zi
        '
        Me.Num_18zi.DecimalPlaces = 1
        Me.Num_18zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_18zi, "Num_18zi")
        Me.Num_18zi.Name = "Num_18zi"
        Me.Num_18zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_17zi
        '
        Me.Num_17zi.DecimalPlaces = 1
        Me.Num_17zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_17zi, "Num_17zi")
        Me.Num_17zi.Name = "Num_17zi"
        Me.Num_17zi.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Num_16zi
        '
        Me.Num_16zi.DecimalPlaces = 1
        Me.Num_16zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_16zi, "Num_16zi")
        Me.Num_16zi.Name = "Num_16zi"
        Me.Num_16zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_14zi
        '
        Me.Num_14zi.DecimalPlaces = 1
        Me.Num_14zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_14zi, "Num_14zi")
        Me.Num_14zi.Name = "Num_14zi"
        Me.Num_14zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_13zi
        '
        Me.Num_13zi.DecimalPlaces = 1
        Me.Num_13zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_13zi, "Num_13zi")
        Me.Num_13zi.Name = "Num_13zi"
        Me.Num_13zi.Value = New Decimal(New Integer() {30, 0, 0, 65536})
        '
        'Num_12zi
        '
        Me.Num_12zi.DecimalPlaces = 1
        Me.Num_12zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_12zi, "Num_12zi")
        Me.Num_12zi.Name = "Num_12zi"
        Me.Num_12zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_11zi
        '
        Me.Num_11zi.DecimalPlaces = 1
        Me.Num_11zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_11zi, "Num_11zi")
        Me.Num_11zi.Name = "Num_11zi"
        Me.Num_11zi.Value = New Decimal(New Integer() {35, 0, 0, 65536})
        '
        'Num_9zi
        '
        Me.Num_9zi.DecimalPlaces = 1
        Me.Num_9zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_9zi, "Num_9zi")
        Me.Num_9zi.Name = "Num_9zi"
        Me.Num_9zi.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Num_8zi
        '
        Me.Num_8zi.DecimalPlaces = 1
        Me.Num_8zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_8zi, "Num_8zi")
        Me.Num_8zi.Name = "Num_8zi"
        Me.Num_8zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_7zi
        '
        Me.Num_7zi.DecimalPlaces = 1
        Me.Num_7zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_7zi, "Num_7zi")
        Me.Num_7zi.Name = "Num_7zi"
        Me.Num_7zi.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Num_6zi
        '
        Me.Num_6zi.DecimalPlaces = 1
        Me.Num_6zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_6zi, "Num_6zi")
        Me.Num_6zi.Name = "Num_6zi"
        Me.Num_6zi.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Num_4zi
        '
        Me.Num_4zi.DecimalPlaces = 1
        Me.Num_4zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_4zi, "Num_4zi")
        Me.Num_4zi.Name = "Num_4zi"
        Me.Num_4zi.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Num_3zi
        '
        Me.Num_3zi.DecimalPlaces = 1
        Me.Num_3zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_3zi, "Num_3zi")
        Me.Num_3zi.Name = "Num_3zi"
        Me.Num_3zi.Value = New Decimal(New Integer() {50, 0, 0, 65536})
        '
        'Num_2zi
        '
        Me.Num_2zi.DecimalPlaces = 1
        Me.Num_2zi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.Num_2zi, "Num_2zi")
        Me.Num_2zi.Name = "Num_2zi"
        Me.Num_2zi.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Lbl_21_25zi
        '
        resources.ApplyResources(Me.Lbl_21_25zi, "Lbl_21_25zi")
        Me.Lbl_21_25zi.Name = "Lbl_21_25zi"
        '
        'Lbl_16_20zi
        '
        resources.ApplyResources(Me.Lbl_16_20zi, "Lbl_16_20zi")
        Me.Lbl_16_20zi.Name = "Lbl_16_20zi"
        '
        'Lbl_11_15zi
        '
        resources.ApplyResources(Me.Lbl_11_15zi, "Lbl_11_15zi")
        Me.Lbl_11_15zi.Name = "Lbl_11_15zi"
        '
        'Lbl_6_10zi
        '
        resources.ApplyResources(Me.Lbl_6_10zi, "Lbl_6_10zi")
        Me.Lbl_6_10zi.Name = "Lbl_6_10zi"
        '
        'Lbl_2_5zi
        '
        resources.ApplyResources(Me.Lbl_2_5zi, "Lbl_2_5zi")
        Me.Lbl_2_5zi.Name = "Lbl_2_5zi"
        '
        'Chk_Unbalance_Hantei
        '
        resources.ApplyResources(Me.Chk_Unbalance_Hantei, "Chk_Unbalance_Hantei")
        Me.Chk_Unbalance_Hantei.Checked = True
        Me.Chk_Unbalance_Hantei.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Unbalance_Hantei.Name = "Chk_Unbalance_Hantei"
        Me.Chk_Unbalance_Hantei.UseVisualStyleBackColor = True
        '
        'Chk_Flicker_Hantei
        '
        resources.ApplyResources(Me.Chk_Flicker_Hantei, "Chk_Flicker_Hantei")
        Me.Chk_Flicker_Hantei.Checked = True
        Me.Chk_Flicker_Hantei.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Flicker_Hantei.Name = "Chk_Flicker_Hantei"
        Me.Chk_Flicker_Hantei.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_Hantei2
        '
        resources.ApplyResources(Me.Chk_Harmonics_Hantei2, "Chk_Harmonics_Hantei2")
        Me.Chk_Harmonics_Hantei2.Checked = True
        Me.Chk_Harmonics_Hantei2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Harmonics_Hantei2.Name = "Chk_Harmonics_Hantei2"
        Me.Chk_Harmonics_Hantei2.UseVisualStyleBackColor = True
        '
        'Chk_Voltage_Hantei2
        '
        resources.ApplyResources(Me.Chk_Voltage_Hantei2, "Chk_Voltage_Hantei2")
        Me.Chk_Voltage_Hantei2.Checked = True
        Me.Chk_Voltage_Hantei2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Voltage_Hantei2.Name = "Chk_Voltage_Hantei2"
        Me.Chk_Voltage_Hantei2.UseVisualStyleBackColor = True
        '
        'Chk_Unbalance
        '
        resources.ApplyResources(Me.Chk_Unbalance, "Chk_Unbalance")
        Me.Chk_Unbalance.Checked = True
        Me.Chk_Unbalance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Unbalance.Name = "Chk_Unbalance"
        Me.Chk_Unbalance.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_Hantei1
        '
        resources.ApplyResources(Me.Chk_Harmonics_Hantei1, "Chk_Harmonics_Hantei1")
        Me.Chk_Harmonics_Hantei1.Checked = True
        Me.Chk_Harmonics_Hantei1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Harmonics_Hantei1.Name = "Chk_Harmonics_Hantei1"
        Me.Chk_Harmonics_Hantei1.UseVisualStyleBackColor = True
        '
        'Chk_Voltage_Hantei1
        '
        resources.ApplyResources(Me.Chk_Voltage_Hantei1, "Chk_Voltage_Hantei1")
        Me.Chk_Voltage_Hantei1.Checked = True
        Me.Chk_Voltage_Hantei1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Voltage_Hantei1.Name = "Chk_Voltage_Hantei1"
        Me.Chk_Voltage_Hantei1.UseVisualStyleBackColor = True
        '
        'Chk_Flicker
        '
        resources.ApplyResources(Me.Chk_Flicker, "Chk_Flicker")
        Me.Chk_Flicker.Checked = True
        Me.Chk_Flicker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Flicker.Name = "Chk_Flicker"
        Me.Chk_Flicker.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics
        '
        resources.ApplyResources(Me.Chk_Harmonics, "Chk_Harmonics")
        Me.Chk_Harmonics.Checked = True
        Me.Chk_Harmonics.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Harmonics.Name = "Chk_Harmonics"
        Me.Chk_Harmonics.UseVisualStyleBackColor = True
        '
        'Chk_Frequency_Hantei2
        '
        resources.ApplyResources(Me.Chk_Frequency_Hantei2, "Chk_Frequency_Hantei2")
        Me.Chk_Frequency_Hantei2.Checked = True
        Me.Chk_Frequency_Hantei2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Frequency_Hantei2.Name = "Chk_Frequency_Hantei2"
        Me.Chk_Frequency_Hantei2.UseVisualStyleBackColor = True
        '
        'Chk_Voltage
        '
        resources.ApplyResources(Me.Chk_Voltage, "Chk_Voltage")
        Me.Chk_Voltage.Checked = True
        Me.Chk_Voltage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Voltage.Name = "Chk_Voltage"
        Me.Chk_Voltage.UseVisualStyleBackColor = True
        '
        'Chk_Frequency_Hantei1
        '
        resources.ApplyResources(Me.Chk_Frequency_Hantei1, "Chk_Frequency_Hantei1")
        Me.Chk_Frequency_Hantei1.Checked = True
        Me.Chk_Frequency_Hantei1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Frequency_Hantei1.Name = "Chk_Frequency_Hantei1"
        Me.Chk_Frequency_Hantei1.UseVisualStyleBackColor = True
        '
        'Chk_Frequency
        '
        resources.ApplyResources(Me.Chk_Frequency, "Chk_Frequency")
        Me.Chk_Frequency.Checked = True
        Me.Chk_Frequency.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Frequency.Name = "Chk_Frequency"
        Me.Chk_Frequency.UseVisualStyleBackColor = True
        '
        'Lbl_Interval_TestKikan_DHMS
        '
        resources.ApplyResources(Me.Lbl_Interval_TestKikan_DHMS, "Lbl_Interval_TestKikan_DHMS")
        Me.Lbl_Interval_TestKikan_DHMS.Name = "Lbl_Interval_TestKikan_DHMS"
        '
        'Lbl_Interval_TestRange
        '
        resources.ApplyResources(Me.Lbl_Interval_TestRange, "Lbl_Interval_TestRange")
        Me.Lbl_Interval_TestRange.Name = "Lbl_Interval_TestRange"
        '
        'Lbl_Interval_TestKikan
        '
        resources.ApplyResources(Me.Lbl_Interval_TestKikan, "Lbl_Interval_TestKikan")
        Me.Lbl_Interval_TestKikan.Name = "Lbl_Interval_TestKikan"
        '
        'Tab_EventData
        '
        Me.Tab_EventData.Controls.Add(Me.Dtp_Event_To_HMS)
        Me.Tab_EventData.Controls.Add(Me.Dtp_Event_To_YMD)
        Me.Tab_EventData.Controls.Add(Me.Dtp_Event_From_HMS)
        Me.Tab_EventData.Controls.Add(Me.Dtp_Event_From_YMD)
        Me.Tab_EventData.Controls.Add(Me.Btn_Interruption_Kikan_Edit)
        Me.Tab_EventData.Controls.Add(Me.Btn_Dip_Value_Edit)
        Me.Tab_EventData.Controls.Add(Me.Btn_Dip_Kikan_Edit)
        Me.Tab_EventData.Controls.Add(Me.Btn_Swell_Value_Edit)
        Me.Tab_EventData.Controls.Add(Me.Btn_Swell_Kikan_Edit)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan8)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value8)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value8)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan8)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan8)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou4)
        Me.Tab_EventData.Controls.Add(Me.Chk_Interruption)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou6)
        Me.Tab_EventData.Controls.Add(Me.Chk_Dip)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Interruption_Kikan_Kigou1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value_Kigou1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_Kigou5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value_kigou1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou4)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou6)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou2)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou7)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou3)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan_Kigou1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou5)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan_kigou1)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Value)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Dip_Kikan)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Value)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Swell_Kikan)
        Me.Tab_EventData.Controls.Add(Me.Chk_Swell)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Event_TestKikan_DHMS)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Event_TestRange)
        Me.Tab_EventData.Controls.Add(Me.Lbl_Event_TestKikan)
        resources.ApplyResources(Me.Tab_EventData, CONST_TAB_EVEN_NAM)
        Me.Tab_EventData.Name = CONST_TAB_EVEN_NAM
        Me.Tab_EventData.UseVisualStyleBackColor = True
        '
        'Dtp_Event_To_HMS
        '
        Me.Dtp_Event_To_HMS.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Event_To_HMS.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_Event_To_HMS, "Dtp_Event_To_HMS")
        Me.Dtp_Event_To_HMS.Name = "Dtp_Event_To_HMS"
        Me.Dtp_Event_To_HMS.ShowUpDown = True
        Me.Dtp_Event_To_HMS.Value = New Date(2014, 3, 26, 9, 40, 0, 0)
        '
        'Dtp_Event_To_YMD
        '
        Me.Dtp_Event_To_YMD.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Event_To_YMD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_Event_To_YMD, "Dtp_Event_To_YMD")
        Me.Dtp_Event_To_YMD.Name = "Dtp_Event_To_YMD"
        '
        'Dtp_Event_From_HMS
        '
        Me.Dtp_Event_From_HMS.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Event_From_HMS.Format = System.Windows.Forms.DateTimePickerFormat.Time
        resources.ApplyResources(Me.Dtp_Event_From_HMS, "Dtp_Event_From_HMS")
        Me.Dtp_Event_From_HMS.Name = "Dtp_Event_From_HMS"
        Me.Dtp_Event_From_HMS.ShowUpDown = True
        Me.Dtp_Event_From_HMS.Value = New Date(2014, 3, 26, 9, 40, 0, 0)
        '
        'Dtp_Event_From_YMD
        '
        Me.Dtp_Event_From_YMD.CustomFormat = My.Resources.Resources.ConstFolderWinV2
        Me.Dtp_Event_From_YMD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_Event_From_YMD, "Dtp_Event_From_YMD")
        Me.Dtp_Event_From_YMD.Name = "Dtp_Event_From_YMD"
        '
        'Btn_Interruption_Kikan_Edit
        '
        resources.ApplyResources(Me.Btn_Interruption_Kikan_Edit, STR_BTNINTERRUPTIONVALUEEDIT)
        Me.Btn_Interruption_Kikan_Edit.Name = STR_BTNINTERRUPTIONVALUEEDIT
        Me.Btn_Interruption_Kikan_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Dip_Value_Edit
        '
        resources.ApplyResources(Me.Btn_Dip_Value_Edit, STR_BTNDIPVALUEEDIT)
        Me.Btn_Dip_Value_Edit.Name = STR_BTNDIPVALUEEDIT
        Me.Btn_Dip_Value_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Dip_Kikan_Edit
        '
        resources.ApplyResources(Me.Btn_Dip_Kikan_Edit, STR_BTNDIPKIKANEDIT)
        Me.Btn_Dip_Kikan_Edit.Name = STR_BTNDIPKIKANEDIT
        Me.Btn_Dip_Kikan_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Swell_Value_Edit
        '
        resources.ApplyResources(Me.Btn_Swell_Value_Edit, STR_BTNSWELLVALUEEDIT)
        Me.Btn_Swell_Value_Edit.Name = STR_BTNSWELLVALUEEDIT
        Me.Btn_Swell_Value_Edit.UseVisualStyleBackColor = True
        '
        'Btn_Swell_Kikan_Edit
        '
        resources.ApplyResources(Me.Btn_Swell_Kikan_Edit, STR_BTNSWELLKIKANEDIT)
        Me.Btn_Swell_Kikan_Edit.Name = STR_BTNSWELLKIKANEDIT
        Me.Btn_Swell_Kikan_Edit.UseVisualStyleBackColor = True
        '
        'Lbl_Interruption_Kikan8
        '
        Me.Lbl_Interruption_Kikan8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan8, "Lbl_Interruption_Kikan8")
        Me.Lbl_Interruption_Kikan8.Name = "Lbl_Interruption_Kikan8"
        '
        'Lbl_Dip_Value8
        '
        Me.Lbl_Dip_Value8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value8, "Lbl_Dip_Value8")
        Me.Lbl_Dip_Value8.Name = "Lbl_Dip_Value8"
        '
        'Lbl_Swell_Value8
        '
        Me.Lbl_Swell_Value8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value8, "Lbl_Swell_Value8")
        Me.Lbl_Swell_Value8.Name = "Lbl_Swell_Value8"
        '
        'Lbl_Dip_Kikan8
        '
        Me.Lbl_Dip_Kikan8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan8, "Lbl_Dip_Kikan8")
        Me.Lbl_Dip_Kikan8.Name = "Lbl_Dip_Kikan8"
        '
        'Lbl_Swell_Kikan8
        '
        Me.Lbl_Swell_Kikan8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan8, "Lbl_Swell_Kikan8")
        Me.Lbl_Swell_Kikan8.Name = "Lbl_Swell_Kikan8"
        '
        'Lbl_Interruption_Kikan7
        '
        Me.Lbl_Interruption_Kikan7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan7, "Lbl_Interruption_Kikan7")
        Me.Lbl_Interruption_Kikan7.Name = "Lbl_Interruption_Kikan7"
        '
        'Lbl_Dip_Value7
        '
        Me.Lbl_Dip_Value7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value7, "Lbl_Dip_Value7")
        Me.Lbl_Dip_Value7.Name = "Lbl_Dip_Value7"
        '
        'Lbl_Swell_Value7
        '
        Me.Lbl_Swell_Value7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value7, "Lbl_Swell_Value7")
        Me.Lbl_Swell_Value7.Name = "Lbl_Swell_Value7"
        '
        'Lbl_Dip_Kikan7
        '
        Me.Lbl_Dip_Kikan7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan7, "Lbl_Dip_Kikan7")
        Me.Lbl_Dip_Kikan7.Name = "Lbl_Dip_Kikan7"
        '
        'Lbl_Swell_Kikan7
        '
        Me.Lbl_Swell_Kikan7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan7, "Lbl_Swell_Kikan7")
        Me.Lbl_Swell_Kikan7.Name = "Lbl_Swell_Kikan7"
        '
        'Lbl_Interruption_Kikan6
        '
        Me.Lbl_Interruption_Kikan6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan6, "Lbl_Interruption_Kikan6")
        Me.Lbl_Interruption_Kikan6.Name = "Lbl_Interruption_Kikan6"
        '
        'Lbl_Dip_Value6
        '
        Me.Lbl_Dip_Value6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value6, "Lbl_Dip_Value6")
        Me.Lbl_Dip_Value6.Name = "Lbl_Dip_Value6"
        '
        'Lbl_Swell_Value6
        '
        Me.Lbl_Swell_Value6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value6, "Lbl_Swell_Value6")
        Me.Lbl_Swell_Value6.Name = "Lbl_Swell_Value6"
        '
        'Lbl_Dip_Kikan6
        '
        Me.Lbl_Dip_Kikan6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan6, "Lbl_Dip_Kikan6")
        Me.Lbl_Dip_Kikan6.Name = "Lbl_Dip_Kikan6"
        '
        'Lbl_Swell_Kikan6
        '
        Me.Lbl_Swell_Kikan6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan6, "Lbl_Swell_Kikan6")
        Me.Lbl_Swell_Kikan6.Name = "Lbl_Swell_Kikan6"
        '
        'Lbl_Interruption_Kikan5
        '
        Me.Lbl_Interruption_Kikan5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan5, "Lbl_Interruption_Kikan5")
        Me.Lbl_Interruption_Kikan5.Name = "Lbl_Interruption_Kikan5"
        '
        'Lbl_Dip_Value5
        '
        Me.Lbl_Dip_Value5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value5, "Lbl_Dip_Value5")
        Me.Lbl_Dip_Value5.Name = "Lbl_Dip_Value5"
        '
        'Lbl_Swell_Value5
        '
        Me.Lbl_Swell_Value5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value5, "Lbl_Swell_Value5")
        Me.Lbl_Swell_Value5.Name = "Lbl_Swell_Value5"
        '
        'Lbl_Dip_Kikan5
        '
        Me.Lbl_Dip_Kikan5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan5, "Lbl_Dip_Kikan5")
        Me.Lbl_Dip_Kikan5.Name = "Lbl_Dip_Kikan5"
        '
        'Lbl_Swell_Kikan5
        '
        Me.Lbl_Swell_Kikan5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan5, "Lbl_Swell_Kikan5")
        Me.Lbl_Swell_Kikan5.Name = "Lbl_Swell_Kikan5"
        '
        'Lbl_Interruption_Kikan4
        '
        Me.Lbl_Interruption_Kikan4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan4, "Lbl_Interruption_Kikan4")
        Me.Lbl_Interruption_Kikan4.Name = "Lbl_Interruption_Kikan4"
        '
        'Lbl_Dip_Value4
        '
        Me.Lbl_Dip_Value4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value4, "Lbl_Dip_Value4")
        Me.Lbl_Dip_Value4.Name = "Lbl_Dip_Value4"
        '
        'Lbl_Swell_Value4
        '
        Me.Lbl_Swell_Value4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value4, "Lbl_Swell_Value4")
        Me.Lbl_Swell_Value4.Name = "Lbl_Swell_Value4"
        '
        'Lbl_Dip_Kikan4
        '
        Me.Lbl_Dip_Kikan4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan4, "Lbl_Dip_Kikan4")
        Me.Lbl_Dip_Kikan4.Name = "Lbl_Dip_Kikan4"
        '
        'Lbl_Swell_Kikan4
        '
        Me.Lbl_Swell_Kikan4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan4, "Lbl_Swell_Kikan4")
        Me.Lbl_Swell_Kikan4.Name = "Lbl_Swell_Kikan4"
        '
        'Lbl_Interruption_Kikan3
        '
        Me.Lbl_Interruption_Kikan3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan3, "Lbl_Interruption_Kikan3")
        Me.Lbl_Interruption_Kikan3.Name = "Lbl_Interruption_Kikan3"
        '
        'Lbl_Dip_Value3
        '
        Me.Lbl_Dip_Value3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value3, "Lbl_Dip_Value3")
        Me.Lbl_Dip_Value3.Name = "Lbl_Dip_Value3"
        '
        'Lbl_Swell_Value3
        '
        Me.Lbl_Swell_Value3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value3, "Lbl_Swell_Value3")
        Me.Lbl_Swell_Value3.Name = "Lbl_Swell_Value3"
        '
        'Lbl_Dip_Kikan3
        '
        Me.Lbl_Dip_Kikan3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan3, "Lbl_Dip_Kikan3")
        Me.Lbl_Dip_Kikan3.Name = "Lbl_Dip_Kikan3"
        '
        'Lbl_Swell_Kikan3
        '
        Me.Lbl_Swell_Kikan3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan3, "Lbl_Swell_Kikan3")
        Me.Lbl_Swell_Kikan3.Name = "Lbl_Swell_Kikan3"
        '
        'Lbl_Interruption_Kikan2
        '
        Me.Lbl_Interruption_Kikan2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan2, "Lbl_Interruption_Kikan2")
        Me.Lbl_Interruption_Kikan2.Name = "Lbl_Interruption_Kikan2"
        '
        'Lbl_Dip_Value2
        '
        Me.Lbl_Dip_Value2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value2, "Lbl_Dip_Value2")
        Me.Lbl_Dip_Value2.Name = "Lbl_Dip_Value2"
        '
        'Lbl_Swell_Value2
        '
        Me.Lbl_Swell_Value2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value2, "Lbl_Swell_Value2")
        Me.Lbl_Swell_Value2.Name = "Lbl_Swell_Value2"
        '
        'Lbl_Dip_Kikan2
        '
        Me.Lbl_Dip_Kikan2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan2, "Lbl_Dip_Kikan2")
        Me.Lbl_Dip_Kikan2.Name = "Lbl_Dip_Kikan2"
        '
        'Lbl_Swell_Kikan2
        '
        Me.Lbl_Swell_Kikan2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan2, "Lbl_Swell_Kikan2")
        Me.Lbl_Swell_Kikan2.Name = "Lbl_Swell_Kikan2"
        '
        'Lbl_Interruption_Kikan1
        '
        Me.Lbl_Interruption_Kikan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Interruption_Kikan1, "Lbl_Interruption_Kikan1")
        Me.Lbl_Interruption_Kikan1.Name = "Lbl_Interruption_Kikan1"
        '
        'Lbl_Dip_Value1
        '
        Me.Lbl_Dip_Value1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Value1, "Lbl_Dip_Value1")
        Me.Lbl_Dip_Value1.Name = "Lbl_Dip_Value1"
        '
        'Lbl_Dip_Kikan1
        '
        Me.Lbl_Dip_Kikan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Dip_Kikan1, "Lbl_Dip_Kikan1")
        Me.Lbl_Dip_Kikan1.Name = "Lbl_Dip_Kikan1"
        '
        'Lbl_Swell_Value1
        '
        Me.Lbl_Swell_Value1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Value1, "Lbl_Swell_Value1")
        Me.Lbl_Swell_Value1.Name = "Lbl_Swell_Value1"
        '
        'Lbl_Swell_Kikan1
        '
        Me.Lbl_Swell_Kikan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Swell_Kikan1, "Lbl_Swell_Kikan1")
        Me.Lbl_Swell_Kikan1.Name = "Lbl_Swell_Kikan1"
        '
        'Lbl_Interruption_Kikan
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan, STR_LBLINTERRUPTIONKIKAN)
        Me.Lbl_Interruption_Kikan.Name = STR_LBLINTERRUPTIONKIKAN
        '
        'Lbl_Interruption_Kikan_Kigou4
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou4, "Lbl_Interruption_Kikan_Kigou4")
        Me.Lbl_Interruption_Kikan_Kigou4.Name = "Lbl_Interruption_Kikan_Kigou4"
        '
        'Chk_Interruption
        '
        resources.ApplyResources(Me.Chk_Interruption, "Chk_Interruption")
        Me.Chk_Interruption.Checked = True
        Me.Chk_Interruption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Interruption.Name = "Chk_Interruption"
        Me.Chk_Interruption.UseVisualStyleBackColor = True
        '
        'Lbl_Dip_Value_Kigou4
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou4, "Lbl_Dip_Value_Kigou4")
        Me.Lbl_Dip_Value_Kigou4.Name = "Lbl_Dip_Value_Kigou4"
        '
        'Lbl_Interruption_Kikan_Kigou6
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou6, "Lbl_Interruption_Kikan_Kigou6")
        Me.Lbl_Interruption_Kikan_Kigou6.Name = "Lbl_Interruption_Kikan_Kigou6"
        '
        'Chk_Dip
        '
        resources.ApplyResources(Me.Chk_Dip, "Chk_Dip")
        Me.Chk_Dip.Checked = True
        Me.Chk_Dip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Dip.Name = "Chk_Dip"
        Me.Chk_Dip.UseVisualStyleBackColor = True
        '
        'Lbl_Dip_Value_Kigou6
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou6, "Lbl_Dip_Value_Kigou6")
        Me.Lbl_Dip_Value_Kigou6.Name = "Lbl_Dip_Value_Kigou6"
        '
        'Lbl_Interruption_Kikan_Kigou2
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou2, "Lbl_Interruption_Kikan_Kigou2")
        Me.Lbl_Interruption_Kikan_Kigou2.Name = "Lbl_Interruption_Kikan_Kigou2"
        '
        'Lbl_Swell_Value_Kigou4
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou4, "Lbl_Swell_Value_Kigou4")
        Me.Lbl_Swell_Value_Kigou4.Name = "Lbl_Swell_Value_Kigou4"
        '
        'Lbl_Dip_Value_Kigou2
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou2, "Lbl_Dip_Value_Kigou2")
        Me.Lbl_Dip_Value_Kigou2.Name = "Lbl_Dip_Value_Kigou2"
        '
        'Lbl_Interruption_Kikan_Kigou7
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou7, "Lbl_Interruption_Kikan_Kigou7")
        Me.Lbl_Interruption_Kikan_Kigou7.Name = "Lbl_Interruption_Kikan_Kigou7"
        '
        'Lbl_Swell_Value_Kigou6
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou6, "Lbl_Swell_Value_Kigou6")
        Me.Lbl_Swell_Value_Kigou6.Name = "Lbl_Swell_Value_Kigou6"
        '
        'Lbl_Dip_Value_Kigou7
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou7, "Lbl_Dip_Value_Kigou7")
        Me.Lbl_Dip_Value_Kigou7.Name = "Lbl_Dip_Value_Kigou7"
        '
        'Lbl_Interruption_Kikan_Kigou3
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou3, "Lbl_Interruption_Kikan_Kigou3")
        Me.Lbl_Interruption_Kikan_Kigou3.Name = "Lbl_Interruption_Kikan_Kigou3"
        '
        'Lbl_Swell_Value_Kigou2
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou2, "Lbl_Swell_Value_Kigou2")
        Me.Lbl_Swell_Value_Kigou2.Name = "Lbl_Swell_Value_Kigou2"
        '
        'Lbl_Dip_Value_Kigou3
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou3, "Lbl_Dip_Value_Kigou3")
        Me.Lbl_Dip_Value_Kigou3.Name = "Lbl_Dip_Value_Kigou3"
        '
        'Lbl_Interruption_Kikan_Kigou5
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou5, "Lbl_Interruption_Kikan_Kigou5")
        Me.Lbl_Interruption_Kikan_Kigou5.Name = "Lbl_Interruption_Kikan_Kigou5"
        '
        'Lbl_Swell_Value_Kigou7
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou7, "Lbl_Swell_Value_Kigou7")
        Me.Lbl_Swell_Value_Kigou7.Name = "Lbl_Swell_Value_Kigou7"
        '
        'Lbl_Dip_Value_Kigou5
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou5, "Lbl_Dip_Value_Kigou5")
        Me.Lbl_Dip_Value_Kigou5.Name = "Lbl_Dip_Value_Kigou5"
        '
        'Lbl_Interruption_Kikan_Kigou1
        '
        resources.ApplyResources(Me.Lbl_Interruption_Kikan_Kigou1, "Lbl_Interruption_Kikan_Kigou1")
        Me.Lbl_Interruption_Kikan_Kigou1.Name = "Lbl_Interruption_Kikan_Kigou1"
        '
        'Lbl_Swell_Value_Kigou3
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou3, "Lbl_Swell_Value_Kigou3")
        Me.Lbl_Swell_Value_Kigou3.Name = "Lbl_Swell_Value_Kigou3"
        '
        'Lbl_Dip_Value_Kigou1
        '
        resources.ApplyResources(Me.Lbl_Dip_Value_Kigou1, "Lbl_Dip_Value_Kigou1")
        Me.Lbl_Dip_Value_Kigou1.Name = "Lbl_Dip_Value_Kigou1"
        '
        'Lbl_Swell_Value_Kigou5
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_Kigou5, "Lbl_Swell_Value_Kigou5")
        Me.Lbl_Swell_Value_Kigou5.Name = "Lbl_Swell_Value_Kigou5"
        '
        'Lbl_Dip_Kikan_Kigou4
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou4, "Lbl_Dip_Kikan_Kigou4")
        Me.Lbl_Dip_Kikan_Kigou4.Name = "Lbl_Dip_Kikan_Kigou4"
        '
        'Lbl_Swell_Value_kigou1
        '
        resources.ApplyResources(Me.Lbl_Swell_Value_kigou1, "Lbl_Swell_Value_kigou1")
        Me.Lbl_Swell_Value_kigou1.Name = "Lbl_Swell_Value_kigou1"
        '
        'Lbl_Dip_Kikan_Kigou6
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou6, "Lbl_Dip_Kikan_Kigou6")
        Me.Lbl_Dip_Kikan_Kigou6.Name = "Lbl_Dip_Kikan_Kigou6"
        '
        'Lbl_Swell_Kikan_kigou4
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou4, "Lbl_Swell_Kikan_kigou4")
        Me.Lbl_Swell_Kikan_kigou4.Name = "Lbl_Swell_Kikan_kigou4"
        '
        'Lbl_Dip_Kikan_Kigou2
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou2, "Lbl_Dip_Kikan_Kigou2")
        Me.Lbl_Dip_Kikan_Kigou2.Name = "Lbl_Dip_Kikan_Kigou2"
        '
        'Lbl_Swell_Kikan_kigou6
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou6, "Lbl_Swell_Kikan_kigou6")
        Me.Lbl_Swell_Kikan_kigou6.Name = "Lbl_Swell_Kikan_kigou6"
        '
        'Lbl_Dip_Kikan_Kigou7
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou7, "Lbl_Dip_Kikan_Kigou7")
        Me.Lbl_Dip_Kikan_Kigou7.Name = "Lbl_Dip_Kikan_Kigou7"
        '
        'Lbl_Swell_Kikan_kigou2
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou2, "Lbl_Swell_Kikan_kigou2")
        Me.Lbl_Swell_Kikan_kigou2.Name = "Lbl_Swell_Kikan_kigou2"
        '
        'Lbl_Dip_Kikan_Kigou3
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou3, "Lbl_Dip_Kikan_Kigou3")
        Me.Lbl_Dip_Kikan_Kigou3.Name = "Lbl_Dip_Kikan_Kigou3"
        '
        'Lbl_Swell_Kikan_kigou7
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou7, "Lbl_Swell_Kikan_kigou7")
        Me.Lbl_Swell_Kikan_kigou7.Name = "Lbl_Swell_Kikan_kigou7"
        '
        'Lbl_Dip_Kikan_Kigou5
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou5, "Lbl_Dip_Kikan_Kigou5")
        Me.Lbl_Dip_Kikan_Kigou5.Name = "Lbl_Dip_Kikan_Kigou5"
        '
        'Lbl_Swell_Kikan_kigou3
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou3, "Lbl_Swell_Kikan_kigou3")
        Me.Lbl_Swell_Kikan_kigou3.Name = "Lbl_Swell_Kikan_kigou3"
        '
        'Lbl_Dip_Kikan_Kigou1
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan_Kigou1, "Lbl_Dip_Kikan_Kigou1")
        Me.Lbl_Dip_Kikan_Kigou1.Name = "Lbl_Dip_Kikan_Kigou1"
        '
        'Lbl_Swell_Kikan_kigou5
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou5, "Lbl_Swell_Kikan_kigou5")
        Me.Lbl_Swell_Kikan_kigou5.Name = "Lbl_Swell_Kikan_kigou5"
        '
        'Lbl_Swell_Kikan_kigou1
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan_kigou1, "Lbl_Swell_Kikan_kigou1")
        Me.Lbl_Swell_Kikan_kigou1.Name = "Lbl_Swell_Kikan_kigou1"
        '
        'Lbl_Dip_Value
        '
        resources.ApplyResources(Me.Lbl_Dip_Value, STR_LBLDIPVALUE)
        Me.Lbl_Dip_Value.Name = STR_LBLDIPVALUE
        '
        'Lbl_Dip_Kikan
        '
        resources.ApplyResources(Me.Lbl_Dip_Kikan, STR_LBLDIPKIKAN)
        Me.Lbl_Dip_Kikan.Name = STR_LBLDIPKIKAN
        '
        'Lbl_Swell_Value
        '
        resources.ApplyResources(Me.Lbl_Swell_Value, STR_LBLSWELLVALUE)
        Me.Lbl_Swell_Value.Name = STR_LBLSWELLVALUE
        '
        'Lbl_Swell_Kikan
        '
        resources.ApplyResources(Me.Lbl_Swell_Kikan, STR_LBLSWELLKIKAN)
        Me.Lbl_Swell_Kikan.Name = STR_LBLSWELLKIKAN
        '
        'Chk_Swell
        '
        resources.ApplyResources(Me.Chk_Swell, "Chk_Swell")
        Me.Chk_Swell.Checked = True
        Me.Chk_Swell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Swell.Name = "Chk_Swell"
        Me.Chk_Swell.UseVisualStyleBackColor = True
        '
        'Lbl_Event_TestKikan_DHMS
        '
        resources.ApplyResources(Me.Lbl_Event_TestKikan_DHMS, "Lbl_Event_TestKikan_DHMS")
        Me.Lbl_Event_TestKikan_DHMS.Name = "Lbl_Event_TestKikan_DHMS"
        '
        'Lbl_Event_TestRange
        '
        resources.ApplyResources(Me.Lbl_Event_TestRange, "Lbl_Event_TestRange")
        Me.Lbl_Event_TestRange.Name = "Lbl_Event_TestRange"
        '
        'Lbl_Event_TestKikan
        '
        resources.ApplyResources(Me.Lbl_Event_TestKikan, "Lbl_Event_TestKikan")
        Me.Lbl_Event_TestKikan.Name = "Lbl_Event_TestKikan"
        '
        'Btn_Import
        '
        resources.ApplyResources(Me.Btn_Import, "Btn_Import")
        Me.Btn_Import.Name = "Btn_Import"
        Me.Btn_Import.UseVisualStyleBackColor = True
        '
        'Btn_Export
        '
        resources.ApplyResources(Me.Btn_Export, "Btn_Export")
        Me.Btn_Export.Name = "Btn_Export"
        Me.Btn_Export.UseVisualStyleBackColor = True
        '
        'Btn_Default
        '
        resources.ApplyResources(Me.Btn_Default, "Btn_Default")
        Me.Btn_Default.Name = "Btn_Default"
        Me.Btn_Default.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        Me.Btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Lbl_DataKikan_FromTo
        '
        resources.ApplyResources(Me.Lbl_DataKikan_FromTo, "Lbl_DataKikan_FromTo")
        Me.Lbl_DataKikan_FromTo.Name = "Lbl_DataKikan_FromTo"
        '
        'Lbl_TestSite
        '
        resources.ApplyResources(Me.Lbl_TestSite, "Lbl_TestSite")
        Me.Lbl_TestSite.Name = "Lbl_TestSite"
        '
        'Lbl_Operator
        '
        resources.ApplyResources(Me.Lbl_Operator, "Lbl_Operator")
        Me.Lbl_Operator.Name = "Lbl_Operator"
        '
        'Lbl_Notes
        '
        resources.ApplyResources(Me.Lbl_Notes, "Lbl_Notes")
        Me.Lbl_Notes.Name = "Lbl_Notes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Txt_Notes)
        Me.GroupBox1.Controls.Add(Me.Txt_Operator)
        Me.GroupBox1.Controls.Add(Me.Txt_TestSite)
        Me.GroupBox1.Controls.Add(Me.Lbl_Notes)
        Me.GroupBox1.Controls.Add(Me.Lbl_TestSite)
        Me.GroupBox1.Controls.Add(Me.Lbl_Operator)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Txt_Notes
        '
        resources.ApplyResources(Me.Txt_Notes, "Txt_Notes")
        Me.Txt_Notes.Name = "Txt_Notes"
        '
        'Txt_Operator
        '
        resources.ApplyResources(Me.Txt_Operator, "Txt_Operator")
        Me.Txt_Operator.Name = "Txt_Operator"
        '
        'Txt_TestSite
        '
        resources.ApplyResources(Me.Txt_TestSite, "Txt_TestSite")
        Me.Txt_TestSite.Name = "Txt_TestSite"
        '
        'Frm_FSDLREPR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Tab_Control)
        Me.Controls.Add(Me.Lbl_DataRange)
        Me.Controls.Add(Me.Lbl_DataKikan_DHMS)
        Me.Controls.Add(Me.Lbl_DataKikan_To_HMS)
        Me.Controls.Add(Me.Lbl_DataKikan_To_YMD)
        Me.Controls.Add(Me.Lbl_DataKikan_From_HMS)
        Me.Controls.Add(Me.Lbl_DataKikan_From_YMD)
        Me.Controls.Add(Me.Lbl_DataKikan)
        Me.Controls.Add(Me.Lbl_DataKikan_FromTo)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Default)
        Me.Controls.Add(Me.Btn_Export)
        Me.Controls.Add(Me.Btn_SelectClear)
        Me.Controls.Add(Me.Btn_Import)
        Me.Controls.Add(Me.Btn_SelectAll)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Frm_FSDLREPR"
        Me.Tab_Control.ResumeLayout(False)
        Me.Tab_IntervalData.ResumeLayout(False)
        Me.Tab_IntervalData.PerformLayout()
        CType(Me.Num_Unbalance_Range_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Unbalance_Range_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Unbalance_Kikan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Flicker_Range_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Flicker_Range_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Flicker_Kikan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Harmonics_Kikan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Harmonics_Kikan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Range2_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Range2_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Kikan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Range1_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Range1_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Voltage_Kikan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Range2_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Range2_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Harmonics_Range_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Harmonics_Range_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Kikan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Range1_To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Range1_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_Frequency_Kikan1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grp_Harmonics.ResumeLayout(False)
        Me.Grp_Harmonics.PerformLayout()
        CType(Me.Num_25zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_20zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_15zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_10zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_5zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_24zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_23zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_22zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_21zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_19zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_18zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_17zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_16zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_14zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_13zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_12zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_11zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_9zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_8zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_7zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_6zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_4zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_3zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_2zi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_EventData.ResumeLayout(False)
        Me.Tab_EventData.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
