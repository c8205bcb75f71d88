Partial Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSPRCONF))
        Me.Btn_AllChk = New System.Windows.Forms.Button
        Me.Btn_AllClr = New System.Windows.Forms.Button
        Me.Btn_Def = New System.Windows.Forms.Button
        Me.Btn_Csv = New System.Windows.Forms.Button
        Me.Btn_PrtLst = New System.Windows.Forms.Button
        Me.Btn_PrtRpt = New System.Windows.Forms.Button
        Me.Cmb_WeekEnd_Sta = New System.Windows.Forms.ComboBox
        Me.Grp_Jkn = New System.Windows.Forms.GroupBox
        Me.Num_PriceNWD = New System.Windows.Forms.NumericUpDown
        Me.Num_PriceDWE = New System.Windows.Forms.NumericUpDown
        Me.Num_PriceNWE = New System.Windows.Forms.NumericUpDown
        Me.Num_PriceDWD = New System.Windows.Forms.NumericUpDown
        Me.Lbl_PayMoney_Night = New System.Windows.Forms.Label
        Me.Lbl_PayMoney_Day = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Cmb_PayMoney = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Dtp_PrtOutTime_End = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutDate_End = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutTime_Sta = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutDate_Sta = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_DataHoji_Sta = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Txt_DataHoji_End = New System.Windows.Forms.TextBox
        Me.Txt_DataHojiKikan = New System.Windows.Forms.TextBox
        Me.Txt_ReportKikan = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Cmb_WeekEnd_End = New System.Windows.Forms.ComboBox
        Me.Dtp_NightTime_Sta = New System.Windows.Forms.DateTimePicker
        Me.Dtp_NightTime_End = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Txt_Head_L = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Txt_Foot_L = New System.Windows.Forms.TextBox
        Me.Txt_Foot_C = New System.Windows.Forms.TextBox
        Me.Txt_Head_C = New System.Windows.Forms.TextBox
        Me.Txt_Foot_R = New System.Windows.Forms.TextBox
        Me.Txt_Head_R = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Chk_Pay = New System.Windows.Forms.CheckBox
        Me.Chk_Ele = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Chk_EleRyo_HY_Avg = New System.Windows.Forms.CheckBox
        Me.Chk_EleRyo_Ykn = New System.Windows.Forms.CheckBox
        Me.Chk_EleRyo_Mo_Avg = New System.Windows.Forms.CheckBox
        Me.Chk_EleRyo_WE_Avg = New System.Windows.Forms.CheckBox
        Me.Chk_EleRyo_WD_Avg = New System.Windows.Forms.CheckBox
        Me.Chk_EleRyo_All = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Chk_ChPara_Curr = New System.Windows.Forms.CheckBox
        Me.Chk_ChPara_Rkr = New System.Windows.Forms.CheckBox
        Me.Chk_ChPara_Mko_Ele = New System.Windows.Forms.CheckBox
        Me.Chk_ChPara_Hso_Ele = New System.Windows.Forms.CheckBox
        Me.Chk_ChPara_Yko_Ele = New System.Windows.Forms.CheckBox
        Me.Chk_ChPara_Volt = New System.Windows.Forms.CheckBox
        Me.Cmb_EleUnit = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.PrDoc_Report = New System.Drawing.Printing.PrintDocument
        Me.PpDia_ReportList = New System.Windows.Forms.PrintPreviewDialog
        Me.PrDoc_List = New System.Drawing.Printing.PrintDocument
        Me.PrDia_ReportList = New System.Windows.Forms.PrintDialog
        Me.Chk_Oil = New System.Windows.Forms.CheckBox
        Me.Chk_Co2 = New System.Windows.Forms.CheckBox
        Me.Num_Discharge = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Sts_Main = New System.Windows.Forms.StatusStrip
        Me.Sts_Prg = New System.Windows.Forms.ToolStripProgressBar
        Me.Sts_Msg = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tls_Main = New System.Windows.Forms.ToolStrip
        Me.Tsb_CheckAll = New System.Windows.Forms.ToolStripButton
        Me.Tsb_UncheckAll = New System.Windows.Forms.ToolStripButton
        Me.Tsb_DefCheckAll = New System.Windows.Forms.ToolStripButton
        Me.Pic_FootImg_R = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_L = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_R = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_L = New System.Windows.Forms.PictureBox
        Me.Grp_Jkn.SuspendLayout()
        CType(Me.Num_PriceNWD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_PriceDWE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_PriceNWE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_PriceDWD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Num_Discharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sts_Main.SuspendLayout()
        Me.Tls_Main.SuspendLayout()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_AllChk
        '
        resources.ApplyResources(Me.Btn_AllChk, "Btn_AllChk")
        Me.Btn_AllChk.Name = "Btn_AllChk"
        '
        'Btn_AllClr
        '
        resources.ApplyResources(Me.Btn_AllClr, "Btn_AllClr")
        Me.Btn_AllClr.Name = "Btn_AllClr"
        '
        'Btn_Def
        '
        resources.ApplyResources(Me.Btn_Def, "Btn_Def")
        Me.Btn_Def.Name = "Btn_Def"
        '
        'Btn_Csv
        '
        resources.ApplyResources(Me.Btn_Csv, "Btn_Csv")
        Me.Btn_Csv.Name = "Btn_Csv"
        '
        'Btn_PrtLst
        '
        resources.ApplyResources(Me.Btn_PrtLst, "Btn_PrtLst")
        Me.Btn_PrtLst.Name = "Btn_PrtLst"
        '
        'Btn_PrtRpt
        '
        resources.ApplyResources(Me.Btn_PrtRpt, "Btn_PrtRpt")
        Me.Btn_PrtRpt.Name = "Btn_PrtRpt"
        '
        'Cmb_WeekEnd_Sta
        '
        Me.Cmb_WeekEnd_Sta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_WeekEnd_Sta.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_WeekEnd_Sta, "Cmb_WeekEnd_Sta")
        Me.Cmb_WeekEnd_Sta.Name = "Cmb_WeekEnd_Sta"
        '
        'Grp_Jkn
        '
        Me.Grp_Jkn.Controls.Add(Me.Num_PriceNWD)
        Me.Grp_Jkn.Controls.Add(Me.Num_PriceDWE)
        Me.Grp_Jkn.Controls.Add(Me.Num_PriceNWE)
        Me.Grp_Jkn.Controls.Add(Me.Num_PriceDWD)
        Me.Grp_Jkn.Controls.Add(Me.Lbl_PayMoney_Night)
        Me.Grp_Jkn.Controls.Add(Me.Lbl_PayMoney_Day)
        Me.Grp_Jkn.Controls.Add(Me.Label23)
        Me.Grp_Jkn.Controls.Add(Me.Label24)
        Me.Grp_Jkn.Controls.Add(Me.Label9)
        Me.Grp_Jkn.Controls.Add(Me.Label3)
        Me.Grp_Jkn.Controls.Add(Me.Cmb_PayMoney)
        Me.Grp_Jkn.Controls.Add(Me.Label22)
        Me.Grp_Jkn.Controls.Add(Me.Label21)
        Me.Grp_Jkn.Controls.Add(Me.Label20)
        Me.Grp_Jkn.Controls.Add(Me.Label18)
        Me.Grp_Jkn.Controls.Add(Me.Label17)
        Me.Grp_Jkn.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Grp_Jkn, "Grp_Jkn")
        Me.Grp_Jkn.Name = "Grp_Jkn"
        Me.Grp_Jkn.TabStop = False
        '
        'Num_PriceNWD
        '
        Me.Num_PriceNWD.DecimalPlaces = 4
        Me.Num_PriceNWD.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        resources.ApplyResources(Me.Num_PriceNWD, "Num_PriceNWD")
        Me.Num_PriceNWD.Maximum = New Decimal(New Integer() {99999999, 0, 0, 262144})
        Me.Num_PriceNWD.Name = "Num_PriceNWD"
        '
        'Num_PriceDWE
        '
        Me.Num_PriceDWE.DecimalPlaces = 4
        Me.Num_PriceDWE.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        resources.ApplyResources(Me.Num_PriceDWE, "Num_PriceDWE")
        Me.Num_PriceDWE.Maximum = New Decimal(New Integer() {99999999, 0, 0, 262144})
        Me.Num_PriceDWE.Name = "Num_PriceDWE"
        '
        'Num_PriceNWE
        '
        Me.Num_PriceNWE.DecimalPlaces = 4
        Me.Num_PriceNWE.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        resources.ApplyResources(Me.Num_PriceNWE, "Num_PriceNWE")
        Me.Num_PriceNWE.Maximum = New Decimal(New Integer() {99999999, 0, 0, 262144})
        Me.Num_PriceNWE.Name = "Num_PriceNWE"
        '
        'Num_PriceDWD
        '
        Me.Num_PriceDWD.DecimalPlaces = 4
        Me.Num_PriceDWD.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        resources.ApplyResources(Me.Num_PriceDWD, "Num_PriceDWD")
        Me.Num_PriceDWD.Maximum = New Decimal(New Integer() {99999999, 0, 0, 262144})
        Me.Num_PriceDWD.Name = "Num_PriceDWD"
        '
        'Lbl_PayMoney_Night
        '
        resources.ApplyResources(Me.Lbl_PayMoney_Night, "Lbl_PayMoney_Night")
        Me.Lbl_PayMoney_Night.Name = "Lbl_PayMoney_Night"
        '
        'Lbl_PayMoney_Day
        '
        resources.ApplyResources(Me.Lbl_PayMoney_Day, "Lbl_PayMoney_Day")
        Me.Lbl_PayMoney_Day.Name = "Lbl_PayMoney_Day"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Cmb_PayMoney
        '
        Me.Cmb_PayMoney.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_PayMoney.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_PayMoney, "Cmb_PayMoney")
        Me.Cmb_PayMoney.Name = "Cmb_PayMoney"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Dtp_PrtOutTime_End
        '
        resources.ApplyResources(Me.Dtp_PrtOutTime_End, "Dtp_PrtOutTime_End")
        Me.Dtp_PrtOutTime_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtp_PrtOutTime_End.Name = "Dtp_PrtOutTime_End"
        Me.Dtp_PrtOutTime_End.ShowUpDown = True
        '
        'Dtp_PrtOutDate_End
        '
        Me.Dtp_PrtOutDate_End.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_PrtOutDate_End, "Dtp_PrtOutDate_End")
        Me.Dtp_PrtOutDate_End.Name = "Dtp_PrtOutDate_End"
        '
        'Dtp_PrtOutTime_Sta
        '
        resources.ApplyResources(Me.Dtp_PrtOutTime_Sta, "Dtp_PrtOutTime_Sta")
        Me.Dtp_PrtOutTime_Sta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtp_PrtOutTime_Sta.Name = "Dtp_PrtOutTime_Sta"
        Me.Dtp_PrtOutTime_Sta.ShowUpDown = True
        '
        'Dtp_PrtOutDate_Sta
        '
        Me.Dtp_PrtOutDate_Sta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.Dtp_PrtOutDate_Sta, "Dtp_PrtOutDate_Sta")
        Me.Dtp_PrtOutDate_Sta.Name = "Dtp_PrtOutDate_Sta"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Txt_DataHoji_Sta
        '
        Me.Txt_DataHoji_Sta.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Txt_DataHoji_Sta, "Txt_DataHoji_Sta")
        Me.Txt_DataHoji_Sta.Name = "Txt_DataHoji_Sta"
        Me.Txt_DataHoji_Sta.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Txt_DataHoji_End
        '
        Me.Txt_DataHoji_End.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Txt_DataHoji_End, "Txt_DataHoji_End")
        Me.Txt_DataHoji_End.Name = "Txt_DataHoji_End"
        Me.Txt_DataHoji_End.TabStop = False
        '
        'Txt_DataHojiKikan
        '
        Me.Txt_DataHojiKikan.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Txt_DataHojiKikan, "Txt_DataHojiKikan")
        Me.Txt_DataHojiKikan.Name = "Txt_DataHojiKikan"
        Me.Txt_DataHojiKikan.TabStop = False
        '
        'Txt_ReportKikan
        '
        Me.Txt_ReportKikan.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Txt_ReportKikan, "Txt_ReportKikan")
        Me.Txt_ReportKikan.Name = "Txt_ReportKikan"
        Me.Txt_ReportKikan.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Cmb_WeekEnd_End
        '
        Me.Cmb_WeekEnd_End.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_WeekEnd_End.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_WeekEnd_End, "Cmb_WeekEnd_End")
        Me.Cmb_WeekEnd_End.Name = "Cmb_WeekEnd_End"
        '
        'Dtp_NightTime_Sta
        '
        resources.ApplyResources(Me.Dtp_NightTime_Sta, "Dtp_NightTime_Sta")
        Me.Dtp_NightTime_Sta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtp_NightTime_Sta.Name = "Dtp_NightTime_Sta"
        Me.Dtp_NightTime_Sta.ShowUpDown = True
        '
        'Dtp_NightTime_End
        '
        resources.ApplyResources(Me.Dtp_NightTime_End, "Dtp_NightTime_End")
        Me.Dtp_NightTime_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtp_NightTime_End.Name = "Dtp_NightTime_End"
        Me.Dtp_NightTime_End.ShowUpDown = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Txt_Head_L
        '
        resources.ApplyResources(Me.Txt_Head_L, "Txt_Head_L")
        Me.Txt_Head_L.Name = "Txt_Head_L"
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
        'Txt_Foot_L
        '
        resources.ApplyResources(Me.Txt_Foot_L, "Txt_Foot_L")
        Me.Txt_Foot_L.Name = "Txt_Foot_L"
        '
        'Txt_Foot_C
        '
        resources.ApplyResources(Me.Txt_Foot_C, "Txt_Foot_C")
        Me.Txt_Foot_C.Name = "Txt_Foot_C"
        '
        'Txt_Head_C
        '
        resources.ApplyResources(Me.Txt_Head_C, "Txt_Head_C")
        Me.Txt_Head_C.Name = "Txt_Head_C"
        '
        'Txt_Foot_R
        '
        resources.ApplyResources(Me.Txt_Foot_R, "Txt_Foot_R")
        Me.Txt_Foot_R.Name = "Txt_Foot_R"
        '
        'Txt_Head_R
        '
        resources.ApplyResources(Me.Txt_Head_R, "Txt_Head_R")
        Me.Txt_Head_R.Name = "Txt_Head_R"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Chk_Pay
        '
        resources.ApplyResources(Me.Chk_Pay, "Chk_Pay")
        Me.Chk_Pay.Checked = True
        Me.Chk_Pay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Pay.Name = "Chk_Pay"
        Me.Chk_Pay.UseVisualStyleBackColor = True
        '
        'Chk_Ele
        '
        resources.ApplyResources(Me.Chk_Ele, "Chk_Ele")
        Me.Chk_Ele.Checked = True
        Me.Chk_Ele.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Ele.Name = "Chk_Ele"
        Me.Chk_Ele.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_HY_Avg)
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_Ykn)
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_Mo_Avg)
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_WE_Avg)
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_WD_Avg)
        Me.GroupBox2.Controls.Add(Me.Chk_EleRyo_All)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Chk_EleRyo_HY_Avg
        '
        resources.ApplyResources(Me.Chk_EleRyo_HY_Avg, "Chk_EleRyo_HY_Avg")
        Me.Chk_EleRyo_HY_Avg.Name = "Chk_EleRyo_HY_Avg"
        Me.Chk_EleRyo_HY_Avg.UseVisualStyleBackColor = True
        '
        'Chk_EleRyo_Ykn
        '
        resources.ApplyResources(Me.Chk_EleRyo_Ykn, "Chk_EleRyo_Ykn")
        Me.Chk_EleRyo_Ykn.Checked = True
        Me.Chk_EleRyo_Ykn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_EleRyo_Ykn.Name = "Chk_EleRyo_Ykn"
        Me.Chk_EleRyo_Ykn.UseVisualStyleBackColor = True
        '
        'Chk_EleRyo_Mo_Avg
        '
        resources.ApplyResources(Me.Chk_EleRyo_Mo_Avg, "Chk_EleRyo_Mo_Avg")
        Me.Chk_EleRyo_Mo_Avg.Name = "Chk_EleRyo_Mo_Avg"
        Me.Chk_EleRyo_Mo_Avg.UseVisualStyleBackColor = True
        '
        'Chk_EleRyo_WE_Avg
        '
        resources.ApplyResources(Me.Chk_EleRyo_WE_Avg, "Chk_EleRyo_WE_Avg")
        Me.Chk_EleRyo_WE_Avg.Checked = True
        Me.Chk_EleRyo_WE_Avg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_EleRyo_WE_Avg.Name = "Chk_EleRyo_WE_Avg"
        Me.Chk_EleRyo_WE_Avg.UseVisualStyleBackColor = True
        '
        'Chk_EleRyo_WD_Avg
        '
        resources.ApplyResources(Me.Chk_EleRyo_WD_Avg, "Chk_EleRyo_WD_Avg")
        Me.Chk_EleRyo_WD_Avg.Checked = True
        Me.Chk_EleRyo_WD_Avg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_EleRyo_WD_Avg.Name = "Chk_EleRyo_WD_Avg"
        Me.Chk_EleRyo_WD_Avg.UseVisualStyleBackColor = True
        '
        'Chk_EleRyo_All
        '
        resources.ApplyResources(Me.Chk_EleRyo_All, "Chk_EleRyo_All")
        Me.Chk_EleRyo_All.Checked = True
        Me.Chk_EleRyo_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_EleRyo_All.Name = "Chk_EleRyo_All"
        Me.Chk_EleRyo_All.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Curr)
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Rkr)
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Mko_Ele)
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Hso_Ele)
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Yko_Ele)
        Me.GroupBox1.Controls.Add(Me.Chk_ChPara_Volt)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Chk_ChPara_Curr
        '
        resources.ApplyResources(Me.Chk_ChPara_Curr, "Chk_ChPara_Curr")
        Me.Chk_ChPara_Curr.Checked = True
        Me.Chk_ChPara_Curr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Curr.Name = "Chk_ChPara_Curr"
        Me.Chk_ChPara_Curr.UseVisualStyleBackColor = True
        '
        'Chk_ChPara_Rkr
        '
        resources.ApplyResources(Me.Chk_ChPara_Rkr, "Chk_ChPara_Rkr")
        Me.Chk_ChPara_Rkr.Checked = True
        Me.Chk_ChPara_Rkr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Rkr.Name = "Chk_ChPara_Rkr"
        Me.Chk_ChPara_Rkr.UseVisualStyleBackColor = True
        '
        'Chk_ChPara_Mko_Ele
        '
        resources.ApplyResources(Me.Chk_ChPara_Mko_Ele, "Chk_ChPara_Mko_Ele")
        Me.Chk_ChPara_Mko_Ele.Checked = True
        Me.Chk_ChPara_Mko_Ele.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Mko_Ele.Name = "Chk_ChPara_Mko_Ele"
        Me.Chk_ChPara_Mko_Ele.UseVisualStyleBackColor = True
        '
        'Chk_ChPara_Hso_Ele
        '
        resources.ApplyResources(Me.Chk_ChPara_Hso_Ele, "Chk_ChPara_Hso_Ele")
        Me.Chk_ChPara_Hso_Ele.Checked = True
        Me.Chk_ChPara_Hso_Ele.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Hso_Ele.Name = "Chk_ChPara_Hso_Ele"
        Me.Chk_ChPara_Hso_Ele.UseVisualStyleBackColor = True
        '
        'Chk_ChPara_Yko_Ele
        '
        resources.ApplyResources(Me.Chk_ChPara_Yko_Ele, "Chk_ChPara_Yko_Ele")
        Me.Chk_ChPara_Yko_Ele.Checked = True
        Me.Chk_ChPara_Yko_Ele.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Yko_Ele.Name = "Chk_ChPara_Yko_Ele"
        Me.Chk_ChPara_Yko_Ele.UseVisualStyleBackColor = True
        '
        'Chk_ChPara_Volt
        '
        resources.ApplyResources(Me.Chk_ChPara_Volt, "Chk_ChPara_Volt")
        Me.Chk_ChPara_Volt.Checked = True
        Me.Chk_ChPara_Volt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ChPara_Volt.Name = "Chk_ChPara_Volt"
        Me.Chk_ChPara_Volt.UseVisualStyleBackColor = True
        '
        'Cmb_EleUnit
        '
        Me.Cmb_EleUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_EleUnit.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_EleUnit, "Cmb_EleUnit")
        Me.Cmb_EleUnit.Name = "Cmb_EleUnit"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'PpDia_ReportList
        '
        resources.ApplyResources(Me.PpDia_ReportList, "PpDia_ReportList")
        Me.PpDia_ReportList.Name = "PpDia_ReportList"
        Me.PpDia_ReportList.ShowIcon = False
        '
        'PrDia_ReportList
        '
        Me.PrDia_ReportList.UseEXDialog = True
        '
        'Chk_Oil
        '
        resources.ApplyResources(Me.Chk_Oil, "Chk_Oil")
        Me.Chk_Oil.Checked = True
        Me.Chk_Oil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Oil.Name = "Chk_Oil"
        Me.Chk_Oil.UseVisualStyleBackColor = True
        '
        'Chk_Co2
        '
        resources.ApplyResources(Me.Chk_Co2, "Chk_Co2")
        Me.Chk_Co2.Checked = True
        Me.Chk_Co2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Co2.Name = "Chk_Co2"
        Me.Chk_Co2.UseVisualStyleBackColor = True
        '
        'Num_Discharge
        '
        Me.Num_Discharge.DecimalPlaces = 6
        Me.Num_Discharge.Increment = New Decimal(New Integer() {1, 0, 0, 393216})
        resources.ApplyResources(Me.Num_Discharge, "Num_Discharge")
        Me.Num_Discharge.Maximum = New Decimal(New Integer() {9999999, 0, 0, 393216})
        Me.Num_Discharge.Name = "Num_Discharge"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Sts_Main
        '
        resources.ApplyResources(Me.Sts_Main, "Sts_Main")
        Me.Sts_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Prg, Me.Sts_Msg})
        Me.Sts_Main.Name = "Sts_Main"
        Me.Sts_Main.SizingGrip = False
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
        'Tls_Main
        '
        Me.Tls_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tls_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_CheckAll, Me.Tsb_UncheckAll, Me.Tsb_DefCheckAll})
        resources.ApplyResources(Me.Tls_Main, "Tls_Main")
        Me.Tls_Main.Name = "Tls_Main"
        '
        'Tsb_CheckAll
        '
        Me.Tsb_CheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsb_CheckAll.Image = My.Resources.Resources.allcheck
        resources.ApplyResources(Me.Tsb_CheckAll, "Tsb_CheckAll")
        Me.Tsb_CheckAll.Name = "Tsb_CheckAll"
        '
        'Tsb_UncheckAll
        '
        Me.Tsb_UncheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsb_UncheckAll.Image = My.Resources.Resources.alluncheck
        resources.ApplyResources(Me.Tsb_UncheckAll, "Tsb_UncheckAll")
        Me.Tsb_UncheckAll.Name = "Tsb_UncheckAll"
        '
        'Tsb_DefCheckAll
        '
        Me.Tsb_DefCheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tsb_DefCheckAll.Image = My.Resources.Resources.defcheck
        resources.ApplyResources(Me.Tsb_DefCheckAll, "Tsb_DefCheckAll")
        Me.Tsb_DefCheckAll.Name = "Tsb_DefCheckAll"
        '
        'Pic_FootImg_R
        '
        Me.Pic_FootImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_R, "Pic_FootImg_R")
        Me.Pic_FootImg_R.Name = "Pic_FootImg_R"
        Me.Pic_FootImg_R.TabStop = False
        '
        'Pic_FootImg_C
        '
        Me.Pic_FootImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_C, "Pic_FootImg_C")
        Me.Pic_FootImg_C.Name = "Pic_FootImg_C"
        Me.Pic_FootImg_C.TabStop = False
        '
        'Pic_FootImg_L
        '
        Me.Pic_FootImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_L, "Pic_FootImg_L")
        Me.Pic_FootImg_L.Name = "Pic_FootImg_L"
        Me.Pic_FootImg_L.TabStop = False
        '
        'Pic_HeadImg_R
        '
        Me.Pic_HeadImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_R, "Pic_HeadImg_R")
        Me.Pic_HeadImg_R.Name = "Pic_HeadImg_R"
        Me.Pic_HeadImg_R.TabStop = False
        '
        'Pic_HeadImg_C
        '
        Me.Pic_HeadImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_C, "Pic_HeadImg_C")
        Me.Pic_HeadImg_C.Name = "Pic_HeadImg_C"
        Me.Pic_HeadImg_C.TabStop = False
        '
        'Pic_HeadImg_L
        '
        Me.Pic_HeadImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_L, "Pic_HeadImg_L")
        Me.Pic_HeadImg_L.Name = "Pic_HeadImg_L"
        Me.Pic_HeadImg_L.TabStop = False
        '
        'Frm_FSPRCONF
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pic_FootImg_R)
        Me.Controls.Add(Me.Pic_FootImg_C)
        Me.Controls.Add(Me.Pic_FootImg_L)
        Me.Controls.Add(Me.Pic_HeadImg_R)
        Me.Controls.Add(Me.Pic_HeadImg_C)
        Me.Controls.Add(Me.Pic_HeadImg_L)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Dtp_NightTime_Sta)
        Me.Controls.Add(Me.Dtp_NightTime_End)
        Me.Controls.Add(Me.Sts_Main)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Num_Discharge)
        Me.Controls.Add(Me.Chk_Co2)
        Me.Controls.Add(Me.Chk_Oil)
        Me.Controls.Add(Me.Btn_AllChk)
        Me.Controls.Add(Me.Btn_AllClr)
        Me.Controls.Add(Me.Btn_Def)
        Me.Controls.Add(Me.Btn_PrtRpt)
        Me.Controls.Add(Me.Btn_PrtLst)
        Me.Controls.Add(Me.Btn_Csv)
        Me.Controls.Add(Me.Cmb_EleUnit)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Chk_Ele)
        Me.Controls.Add(Me.Chk_Pay)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Txt_Foot_R)
        Me.Controls.Add(Me.Txt_Head_R)
        Me.Controls.Add(Me.Txt_Foot_C)
        Me.Controls.Add(Me.Txt_Head_C)
        Me.Controls.Add(Me.Txt_Foot_L)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Txt_Head_L)
        Me.Controls.Add(Me.Cmb_WeekEnd_End)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Txt_ReportKikan)
        Me.Controls.Add(Me.Txt_DataHojiKikan)
        Me.Controls.Add(Me.Txt_DataHoji_End)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Txt_DataHoji_Sta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Dtp_PrtOutTime_End)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Dtp_PrtOutDate_End)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Dtp_PrtOutTime_Sta)
        Me.Controls.Add(Me.Dtp_PrtOutDate_Sta)
        Me.Controls.Add(Me.Cmb_WeekEnd_Sta)
        Me.Controls.Add(Me.Grp_Jkn)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Tls_Main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSPRCONF"
        Me.ShowInTaskbar = False
        Me.Grp_Jkn.ResumeLayout(False)
        Me.Grp_Jkn.PerformLayout()
        CType(Me.Num_PriceNWD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_PriceDWE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_PriceNWE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_PriceDWD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Num_Discharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sts_Main.ResumeLayout(False)
        Me.Sts_Main.PerformLayout()
        Me.Tls_Main.ResumeLayout(False)
        Me.Tls_Main.PerformLayout()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
