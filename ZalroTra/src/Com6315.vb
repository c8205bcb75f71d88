''' <summary>
''' Holds the program-wide constants, lookup tables and settings used for measurement data files,
''' together with helpers that read and write the text header of those files. A header is a run of
''' lines of the form "NAME,:,'value," that end in CRLF. MakeHeaderText writes such a header from a
''' Struct_HeadInfo. GetHeadInf reads one back through Fnc_GetHeadInf and also copies its start and
''' stop times into Header_Start and Header_Stop. Fnc_GetStartPos scans the first lines of a file to
''' find where the data rows begin, fills GraphCode from the column-title line, and files those
''' titles under the file path in a shared list that GetGraphDataNames and GraphDataName read. The
''' remaining helpers convert dates and spans to and from header text, convert a file to CSV, write
''' a daily system log when SettingSystemLog is on, and fit logo images onto printed pages and
''' picture boxes.
''' </summary>
Public Module Com6315

#Region "定数"
	''' <summary>
	''' These are the starting values of the SettingComStart* and SettingComSync* fields in the
	''' settings region below.
	''' </summary>
	Public Const CONST_COM_START_RETRY As Integer = 0
	Public Const CONST_COM_START_TIMEOUT As Integer = 200
	Public Const CONST_COM_SYNC_RETRY As Integer = 0
	Public Const CONST_COM_SYNC_TIMEOUT As Integer = 300
	Public Const CONST_PATH_LOG As String = "Log"
	''' <summary>
	''' Fnc_GetStartPos takes the text before the first comma, "DATE", to recognise the column-title
	''' line of a data file.
	''' </summary>
	Public Const CONST_DATA_HEAD As String = "DATE,TIME,"
	''' <summary>
	''' Every title row begins with these three columns, which is why Fnc_GetStartPos copies
	''' GraphCode from column 3 onward.
	''' </summary>
	Public Const CONST_DATA_HEAD_STRICT As String = "DATE,TIME,ELAPSED TIME"
	Public Const CONST_MEASURE_CUT_EXT As String = "cut"
	Public Const CONST_MEASURE_CAS_EXT As String = "cas"
	Public Const CONST_MEASURE_CAS_FILENAME As String = "full.cas"
	Public Const CONST_MEASURE_INT_EXT As String = "int"
	Public Const CONST_MEASURE_SUM_EXT As String = "sum"
	Public Const CONST_MD_HEAD_LEN As Integer = 100
	Public Const CONST_MD_REC_MAX As Integer = 1500000
	Public Const CONST_MD_CUT_REC_LEN As Integer = 100
	Public Const CONST_MD_CUT_LEN As Integer = 15000
	Public Const CONST_MD_PACK_SIZE As Integer = 500
	Public Const CONST_SYNC_MAX As Integer = 2
	Public Const CONST_DOWNLOAD_SIZE As Integer = 17408
	Public Const CONST_DEMAND_MEASURE_CYCLE_NO As String = "99"
	''' <summary>
	''' In each title/format pair the format has one pattern for every title column after DATE, TIME
	''' and ELAPSED TIME. That gives 9 patterns for the 1S pair and 15 for the full pair. The
	''' average, maximum and minimum values get three decimals, and the integrated and demand values
	''' get six.
	''' </summary>
	Public Const CONST_SUM_DATA_TITLE_1S As String = "DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]"
	Public Const CONST_SUM_DATA_FORMAT_1S As String = "+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00"
	Public Const CONST_SUM_DATA_TITLE As String = "DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]"
	Public Const CONST_SUM_DATA_FORMAT As String = "+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00"
	Public Const CONST_DATA_NAME As String = "GRAPH_DATA"
	''' <summary>
	''' MakeHeaderText writes this in place of each '/' in four header values, so "A/B" is stored as
	''' A,'B. GetHeadInf turns it back into CONST_MD_SLASH. With the quote removed it becomes a bare
	''' comma, which joins the two parts of each *-DATA line.
	''' </summary>
	Public Const CONST_MD_DELIMITER As String = ",'"
	Public Const CONST_MD_SLASH As String = "/"
	Public Const CONST_HM_FORMAT As String = "0.000000E+00"
	''' <summary>
	''' Fnc_Out_Image multiplies every coordinate and size by this factor, so at 1.0 the page units
	''' pass through unchanged.
	''' </summary>
	Public Const CONST_PRT_ZOOM As Single = 1.0F

	Public MdiName() As String = {"FSVWMAIN", "FSHMMAIN", "FSEVMAIN"}
	''' <summary>
	''' GraphCodeInfoName below lists these member names in enum order, so a member's numeric value
	''' indexes its own name.
	''' </summary>
	Public Enum GraphCodeInfo
		GraphCodeInfoPower
		GraphCodeInfoHarmonic
		GraphCodeInfoEvent
	End Enum
	Public GraphCodeInfoName() As String = {"GraphCodeInfoPower", "GraphCodeInfoHarmonic", "GraphCodeInfoEvent"}

	Public Enum RunMode
		FILE = 0
		SYNC = 1
		MONITOR = 2
		FULLSCALE = 3
	End Enum

	''' <summary>結線区分Str</summary>
	Public WiringCode() As String = {"1P2W-1", "1P2W-2", "1P2W-3", "1P2W-4", "1P3W-1", "1P3W-2", "3P3W-1", "3P3W-2", "3P3W3A", "3P4W", "4A"}

	''' <summary>結線区分Code</summary>
	Public MBS_WiringCode() As String = {"00", "01", "02", "03", "04", "05", "06", "07", "10", "11", "15"}


	''' <summary>測定データチャネル：PowerNoMeasureData</summary>
	Public NoMeasureData() As String
	''' <summary>測定データチャネル：PowerFormatMeasureData</summary>
	Public FormatMeasureData() As String

	''' <summary>主体設定測定データシードデータ</summary>
	Public SeedValueMeasureData As String = "10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,90,90,90,90,10000,10000,10000,10000,10000,10000,10000,10000,9900,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,900,900,900,900,10000,10000,10000,10000,10000,10000,10000,10000,9900,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,900,900,900,900,10000,10000,10000,10000,10000,10000,10000,10000,9900,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,900,900,900,900,10000,10000,10000,10000,10000,10000,10000,10000,9900,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,10000,"

	''' <summary>PowerカテゴリーCode</summary>
	Public Enum CategoryPower
		''' <summary>
		''' CategoryCodePower holds the same names in the same order, so CATE_DEMAND (2) indexes
		''' "CATE_DEMAND".
		''' </summary>
		CATE_MOMENT = 0
		CATE_MULTIPL = 1
		CATE_DEMAND = 2
		CATE_FLICKER = 3
	End Enum
	''' <summary>Powerカテゴリーコード</summary>
	Public CategoryCodePower() As String = {"CATE_MOMENT", "CATE_MULTIPL", "CATE_DEMAND", "CATE_FLICKER"}

	''' <summary>SubカテゴリーコードPower</summary>
	Public Enum SubCategoryPower
		''' <summary>
		''' SubCategoryCodePower holds these 30 names at the same positions 0 to 29, so a member's
		''' value picks its code string.
		''' </summary>
		SCATE_V = 0
		SCATE_VL = 1
		SCATE_A = 2
		SCATE_P = 3
		SCATE_Q = 4
		SCATE_S = 5
		SCATE_PF = 6
		SCATE_f = 7
		SCATE_An = 8
		SCATE_Vdeg = 9
		SCATE_Adeg = 10
		SCATE_VR = 11
		SCATE_AR = 12
		SCATE_DC = 13
		SCATE_UV = 14
		SCATE_UA = 15
		SCATE_CF = 16
		SCATE_CVA = 17
		SCATE_WP_PLUS = 18
		SCATE_WP_MINUS = 19
		SCATE_WQi_PLUS = 20
		SCATE_WQc_PLUS = 21
		SCATE_WQi_MINUS = 22
		SCATE_WQc_MINUS = 23
		SCATE_WS_PLUS = 24
		SCATE_WS_MINUS = 25
		SCATE_DEMAND = 26
		SCATE_TARGET = 27
		SCATE_Pst = 28
		SCATE_Plt = 29
	End Enum
	''' <summary>SubカテゴリーコードPower</summary>
	Public SubCategoryCodePower() As String = {
			"SCATE_V", "SCATE_VL", "SCATE_A", "SCATE_P", "SCATE_Q",
			"SCATE_S", "SCATE_PF", "SCATE_f", "SCATE_An", "SCATE_Vdeg",
			"SCATE_Adeg", "SCATE_VR", "SCATE_AR", "SCATE_DC", "SCATE_UV",
			"SCATE_UA", "SCATE_CF", "SCATE_CVA", "SCATE_WP_PLUS", "SCATE_WP_MINUS",
			"SCATE_WQi_PLUS", "SCATE_WQc_PLUS", "SCATE_WQi_MINUS", "SCATE_WQc_MINUS", "SCATE_WS_PLUS",
			"SCATE_WS_MINUS", "SCATE_DEMAND", "SCATE_TARGET", "SCATE_Pst", "SCATE_Plt"}

	''' <summary>SubカテゴリーコードHarmonic</summary>
	Public Enum SubCategoryHarmonic
		''' <summary>
		''' SubCategoryCodeHarmonic holds these six names in this order, with each value indexing
		''' its name.
		''' </summary>
		SCATE_V = 0
		SCATE_A = 1
		SCATE_W = 2
		SCATE_Vdeg = 3
		SCATE_Adeg = 4
		SCATE_Vadeg = 5
	End Enum
	''' <summary>SubカテゴリーコードHarmonic</summary>
	Public SubCategoryCodeHarmonic() As String = {
			"SCATE_V", "SCATE_A", "SCATE_W", "SCATE_Vdeg", "SCATE_Adeg", "SCATE_Vadeg"}
	''' <summary>SubカテゴリーコードEvent</summary>
	Public Enum SubCategoryEvent
		''' <summary>
		''' SubCategoryCodeEvent holds these three names in this order, with each value indexing its
		''' name.
		''' </summary>
		SCATE_V = 0
		SCATE_A = 1
		SCATE_E = 2
	End Enum
	''' <summary>SubカテゴリーコードEvent</summary>
	Public SubCategoryCodeEvent() As String = {"SCATE_V", "SCATE_A", "SCATE_E"}


	''' <summary>GraphCodeSheet</summary>
	Public GraphCode() As String

	''' <summary>
	''' These are the positions of the three leading columns of a data row. Value columns start at
	''' index 3, which is where GraphCode's copy begins.
	''' </summary>
	Public Enum EnumGraphData
		GRA_DATE = 0
		GRA_TIME = 1
		GRA_ELAPSED_TIME = 2
	End Enum

	''' <summary>
	''' Harmonic rows add GRA_CH, GRA_K and GRA_SIZE at positions 3 to 5, after the three columns
	''' shared with EnumGraphData.
	''' </summary>
	Public Enum EnumGraphDataHarmonic
		GRA_DATE = 0
		GRA_TIME = 1
		GRA_ELAPSED_TIME = 2
		GRA_CH = 3
		GRA_K = 4
		GRA_SIZE = 5
	End Enum

	''' <summary>
	''' Str_PresetData gives the preset-table header for each member at the same index; for example,
	''' MCyc (1) maps to "Dem.MCyc" and RecMethod (4) maps to "Type".
	''' </summary>
	Public Enum Enm_PresetData
		Wiring = 0
		MCyc = 1
		WCyc = 2
		Interval = 3
		RecMethod = 4
	End Enum
	''' <summary>プリセットテーブル検索用Header</summary>
	Public Str_PresetData() As String = {"Wiring", "Dem.MCyc", "Dem.WCyc", "Interval", "Type"}
	''' <summary>EnumEventPower</summary>
	Public Enum Enm_EventPower
		GRA_DATE = 0
		GRA_TIME = 1
		GRA_ELAPSED_TIME = 2
		GRA_V1_avg = 3
		GRA_V2_avg = 4
		GRA_V3_avg = 5
		GRA_A1_avg = 6
		GRA_A2_avg = 7
		GRA_A3_avg = 8
		GRA_A4_avg = 9
	End Enum
	''' <summary>EventPowerのグラフデータ名</summary>
	Public Str_EventPower() As String = {
			"DATE", "TIME", "ELAPSED TIME",
			"AVG_V1[V]", "AVG_V2[V]", "AVG_V3[V]", "AVG_VL1[V]", "AVG_VL2[V]", "AVG_VL3[V]", "AVG_A1[A]", "AVG_A2[A]", "AVG_A3[A]", "AVG_A4[A]"}

	''' <summary>EnumEvent</summary>
	Public Enum Enm_Event
		''' <summary>
		''' Str_Event holds the column title for each member at the same index; for example, GRA_DIP
		''' (5) is "Dip[S/E]".
		''' </summary>
		GRA_DATE = 0
		GRA_TIME = 1
		GRA_ELAPSED_TIME = 2
		GRA_TRANSIENT = 3
		GRA_INTRUPT = 4
		GRA_DIP = 5
		GRA_SWELL = 6
		GRA_INRUSH = 7
	End Enum

	''' <summary>グラフデータ名</summary>
	Public Str_Event() As String = {
			"DATE", "TIME", "ELAPSED TIME",
			"Transient[S/E]", "Intrupt[S/E]", "Dip[S/E]", "Swell[S/E]", "Inrush current[S/E]"}

	''' <summary>高調波データ名</summary>
	Public HigherHarmonicsName() As String = {
			"V1[V]", "V2[V]", "V3[V]", "A1[A]", "A2[A]", "A3[A]", "A4[A]",
			"P1[W]", "P2[W]", "P3[W]", "P[W]", "P[W]_1", "P1[W]_1", "P2[W]_1",
			"P[W]_2", "P1[W]_2", "P2[W]_2", "P[W]_3", "P[W]_4",
			"V1[deg]", "V2[deg]", "V3[deg]", "A1[deg]", "A2[deg]", "A3[deg]", "A4[deg]",
			"VA1[deg]", "VA2[deg]", "VA3[deg]", "VA[deg]", "VA[deg]_1", "VA1[deg]_1", "VA2[deg]_1",
			"VA[deg]_2", "VA1[deg]_2", "VA2[deg]_2", "VA[deg]_3", "VA[deg]_4"}

	''' <summary>高調波グラフデータ名</summary>
	Public HigherHarmonicsGraphName() As String = {
			"V1V", "V2V", "V3V", "A1A", "A2A", "A3A", "A4A",
			"P1W", "P2W", "P3W", "PW", "PW_1", "P1W_1", "P2W_1",
			"PW_2", "P1W_2", "P2W_2", "PW_3", "PW_4",
			"V1deg", "V2deg", "V3deg", "A1deg", "A2deg", "A3deg", "A4deg",
			"VA1deg", "VA2deg", "VA3deg", "VAdeg", "VAdeg_1", "VA1deg_1", "VA2deg_1",
			"VAdeg_2", "VA1deg_2", "VA2deg_2", "VAdeg_3", "VAdeg_4"}


	''' <summary>WPm_StartPosPower</summary>
	Public Enum WPm_StartPosPower
		''' <summary>
		''' Each start-position enum gives one number per wiring. The pairs 1P3W_1/3P3W2A_1 and
		''' 1P3W_2/3P3W2A_2 share their values (107 and 205 here), and WIRE_4A is 0 in every such
		''' table.
		''' </summary>
		WIRE_1P2W_1 = 49
		WIRE_1P2W_2 = 98
		WIRE_1P2W_3 = 127
		WIRE_1P2W_4 = 156
		WIRE_1P3W_1 = 107
		WIRE_1P3W_2 = 205
		WIRE_3P3W2A_1 = 107
		WIRE_3P3W2A_2 = 205
		WIRE_3P3W3A = 160
		WIRE_3P4W = 163
		WIRE_4A = 0
	End Enum

	''' <summary>WPm_StartPosPower_a</summary>
	Public Enum WPm_StartPosPower_a
		''' <summary>
		''' The _a table differs from its plain partner for the first four wirings, for 1P3W_1 and
		''' 3P3W2A_1, and for 3P3W3A and 3P4W. It keeps the same values for 1P2W_4, 1P3W_2, 3P3W2A_2
		''' and 4A, as does every other _a table here.
		''' </summary>
		WIRE_1P2W_1 = 76
		WIRE_1P2W_2 = 116
		WIRE_1P2W_3 = 136
		WIRE_1P2W_4 = 156
		WIRE_1P3W_1 = 125
		WIRE_1P3W_2 = 205
		WIRE_3P3W2A_1 = 125
		WIRE_3P3W2A_2 = 205
		WIRE_3P3W3A = 169
		WIRE_3P4W = 172
		WIRE_4A = 0
	End Enum
	''' <summary>WPp_StartPosPower</summary>
	Public Enum WPp_StartPosPower
		WIRE_1P2W_1 = 48
		WIRE_1P2W_2 = 95
		WIRE_1P2W_3 = 123
		WIRE_1P2W_4 = 151
		WIRE_1P3W_1 = 104
		WIRE_1P3W_2 = 198
		WIRE_3P3W2A_1 = 104
		WIRE_3P3W2A_2 = 198
		WIRE_3P3W3A = 156
		WIRE_3P4W = 159
		WIRE_4A = 0
	End Enum

	''' <summary>WPp_StartPosPower_a</summary>
	Public Enum WPp_StartPosPower_a
		WIRE_1P2W_1 = 75
		WIRE_1P2W_2 = 113
		WIRE_1P2W_3 = 132
		WIRE_1P2W_4 = 151
		WIRE_1P3W_1 = 122
		WIRE_1P3W_2 = 198
		WIRE_3P3W2A_1 = 122
		WIRE_3P3W2A_2 = 198
		WIRE_3P3W3A = 165
		WIRE_3P4W = 168
		WIRE_4A = 0
	End Enum
	''' <summary>WQcm_StartPosPower</summary>
	Public Enum WQcm_StartPosPower
		WIRE_1P2W_1 = 53
		WIRE_1P2W_2 = 110
		WIRE_1P2W_3 = 143
		WIRE_1P2W_4 = 176
		WIRE_1P3W_1 = 119
		WIRE_1P3W_2 = 233
		WIRE_3P3W2A_1 = 119
		WIRE_3P3W2A_2 = 233
		WIRE_3P3W3A = 176
		WIRE_3P4W = 179
		WIRE_4A = 0
	End Enum

	''' <summary>WQcm_StartPosPower_a</summary>
	Public Enum WQcm_StartPosPower_a
		WIRE_1P2W_1 = 80
		WIRE_1P2W_2 = 128
		WIRE_1P2W_3 = 152
		WIRE_1P2W_4 = 176
		WIRE_1P3W_1 = 137
		WIRE_1P3W_2 = 233
		WIRE_3P3W2A_1 = 137
		WIRE_3P3W2A_2 = 233
		WIRE_3P3W3A = 185
		WIRE_3P4W = 188
		WIRE_4A = 0
	End Enum
	''' <summary>WQcp_StartPosPower</summary>
	Public Enum WQcp_StartPosPower
		WIRE_1P2W_1 = 51
		WIRE_1P2W_2 = 104
		WIRE_1P2W_3 = 135
		WIRE_1P2W_4 = 166
		WIRE_1P3W_1 = 113
		WIRE_1P3W_2 = 219
		WIRE_3P3W2A_1 = 113
		WIRE_3P3W2A_2 = 219
		WIRE_3P3W3A = 168
		WIRE_3P4W = 171
		WIRE_4A = 0
	End Enum
	''' <summary>WQcp_StartPosPower_a</summary>
	Public Enum WQcp_StartPosPower_a
		WIRE_1P2W_1 = 78
		WIRE_1P2W_2 = 122
		WIRE_1P2W_3 = 144
		WIRE_1P2W_4 = 166
		WIRE_1P3W_1 = 131
		WIRE_1P3W_2 = 219
		WIRE_3P3W2A_1 = 131
		WIRE_3P3W2A_2 = 219
		WIRE_3P3W3A = 177
		WIRE_3P4W = 180
		WIRE_4A = 0
	End Enum
	''' <summary>WQim_StartPosPower</summary>
	Public Enum WQim_StartPosPower
		WIRE_1P2W_1 = 52
		WIRE_1P2W_2 = 107
		WIRE_1P2W_3 = 139
		WIRE_1P2W_4 = 171
		WIRE_1P3W_1 = 116
		WIRE_1P3W_2 = 226
		WIRE_3P3W2A_1 = 116
		WIRE_3P3W2A_2 = 226
		WIRE_3P3W3A = 172
		WIRE_3P4W = 175
		WIRE_4A = 0
	End Enum
	''' <summary>WQim_StartPosPower_a</summary>
	Public Enum WQim_StartPosPower_a
		WIRE_1P2W_1 = 79
		WIRE_1P2W_2 = 125
		WIRE_1P2W_3 = 148
		WIRE_1P2W_4 = 171
		WIRE_1P3W_1 = 134
		WIRE_1P3W_2 = 226
		WIRE_3P3W2A_1 = 134
		WIRE_3P3W2A_2 = 226
		WIRE_3P3W3A = 181
		WIRE_3P4W = 184
		WIRE_4A = 0
	End Enum

	''' <summary>WQip_StartPosPower</summary>
	Public Enum WQip_StartPosPower
		WIRE_1P2W_1 = 50
		WIRE_1P2W_2 = 101
		WIRE_1P2W_3 = 131
		WIRE_1P2W_4 = 161
		WIRE_1P3W_1 = 110
		WIRE_1P3W_2 = 212
		WIRE_3P3W2A_1 = 110
		WIRE_3P3W2A_2 = 212
		WIRE_3P3W3A = 164
		WIRE_3P4W = 167
		WIRE_4A = 0
	End Enum
	''' <summary>WQip_StartPosPower_a</summary>
	Public Enum WQip_StartPosPower_a
		WIRE_1P2W_1 = 77
		WIRE_1P2W_2 = 119
		WIRE_1P2W_3 = 140
		WIRE_1P2W_4 = 161
		WIRE_1P3W_1 = 128
		WIRE_1P3W_2 = 212
		WIRE_3P3W2A_1 = 128
		WIRE_3P3W2A_2 = 212
		WIRE_3P3W3A = 173
		WIRE_3P4W = 176
		WIRE_4A = 0
	End Enum
    ''' <summary>WSm_StartPosPower</summary>
    Public Enum WSm_StartPosPower
        WIRE_1P2W_1 = 55
        WIRE_1P2W_2 = 116
        WIRE_1P2W_3 = 151
        WIRE_1P2W_4 = 186
        WIRE_1P3W_1 = 125
        WIRE_1P3W_2 = 247
        WIRE_3P3W2A_1 = 125
        WIRE_3P3W2A_2 = 247
        WIRE_3P3W3A = 184
        WIRE_3P4W = 187
        WIRE_4A = 0
    End Enum
    ''' <summary>WSm_StartPosPower_a</summary>
    Public Enum WSm_StartPosPower_a
        WIRE_1P2W_1 = 82
        WIRE_1P2W_2 = 134
        WIRE_1P2W_3 = 160
        WIRE_1P2W_4 = 186
        WIRE_1P3W_1 = 143
        WIRE_1P3W_2 = 247
        WIRE_3P3W2A_1 = 143
        WIRE_3P3W2A_2 = 247
        WIRE_3P3W3A = 193
        WIRE_3P4W = 196
        WIRE_4A = 0
    End Enum
    ''' <summary>WSp_StartPosPower</summary>
    Public Enum WSp_StartPosPower
        WIRE_1P2W_1 = 54
        WIRE_1P2W_2 = 113
        WIRE_1P2W_3 = 147
        WIRE_1P2W_4 = 181
        WIRE_1P3W_1 = 122
        WIRE_1P3W_2 = 240
        WIRE_3P3W2A_1 = 122
        WIRE_3P3W2A_2 = 240
        WIRE_3P3W3A = 180
        WIRE_3P4W = 183
        WIRE_4A = 0
    End Enum
    ''' <summary>WSp_StartPosPower_a</summary>
    Public Enum WSp_StartPosPower_a
        WIRE_1P2W_1 = 81
        WIRE_1P2W_2 = 131
        WIRE_1P2W_3 = 156
        WIRE_1P2W_4 = 181
        WIRE_1P3W_1 = 140
        WIRE_1P3W_2 = 240
        WIRE_3P3W2A_1 = 140
        WIRE_3P3W2A_2 = 240
        WIRE_3P3W3A = 189
        WIRE_3P4W = 192
        WIRE_4A = 0
	End Enum

	''' <summary>
	''' The members run 0 to 10 in the same order as WiringCode and MBS_WiringCode, so index i of
	''' either table corresponds to member i here. MainBodySettingStrToWiringIdx returns such an
	''' index.
	''' </summary>
	Public Enum Wiring
		WIRE_1P2W_1
		WIRE_1P2W_2
		WIRE_1P2W_3
		WIRE_1P2W_4
		WIRE_1P3W_1
		WIRE_1P3W_2
		WIRE_3P3W2A_1
		WIRE_3P3W2A_2
		WIRE_3P3W3A
		WIRE_3P4W
		WIRE_4A
	End Enum
	''' <summary>Enum測定データのPowerHeader項目数</summary>
	Public Enum WiringHeaderCountPower
		''' <summary>
		''' The _a counts below are larger for most wirings but equal for 1P2W_4, 1P3W_2, 3P3W2A_2
		''' and 4A.
		''' </summary>
		WIRE_1P2W_1 = 63
		WIRE_1P2W_2 = 124
		WIRE_1P2W_3 = 159
		WIRE_1P2W_4 = 194
		WIRE_1P3W_1 = 136
		WIRE_1P3W_2 = 258
		WIRE_3P3W2A_1 = 136
		WIRE_3P3W2A_2 = 240
		WIRE_3P3W3A = 195
		WIRE_3P4W = 201
		WIRE_4A = 39
	End Enum
	''' <summary>Enum測定データのPowerHeader項目数</summary>
	Public Enum WiringHeaderCountPower_a
		WIRE_1P2W_1 = 90
		WIRE_1P2W_2 = 142
		WIRE_1P2W_3 = 168
		WIRE_1P2W_4 = 194
		WIRE_1P3W_1 = 154
		WIRE_1P3W_2 = 258
		WIRE_3P3W2A_1 = 154
		WIRE_3P3W2A_2 = 240
		WIRE_3P3W3A = 204
		WIRE_3P4W = 210
		WIRE_4A = 39
	End Enum
	''' <summary>Enum測定データのPowerEventHeader項目数</summary>
	Public Enum WiringHeaderCountPowerEvent
		''' <summary>
		''' The _a table below holds exactly the same counts, wiring for wiring.
		''' </summary>
		WIRE_1P2W_1 = 12
		WIRE_1P2W_2 = 12
		WIRE_1P2W_3 = 13
		WIRE_1P2W_4 = 13
		WIRE_1P3W_1 = 13
		WIRE_1P3W_2 = 13
		WIRE_3P3W2A_1 = 13
		WIRE_3P3W2A_2 = 13
		WIRE_3P3W3A = 14
		WIRE_3P4W = 14
		WIRE_4A = 11
	End Enum

	''' <summary>Enum測定データのPowerEventHeader項目数(a単位系)</summary>
	Public Enum WiringHeaderCountPowerEvent_a
		WIRE_1P2W_1 = 12
		WIRE_1P2W_2 = 12
		WIRE_1P2W_3 = 13
		WIRE_1P2W_4 = 13
		WIRE_1P3W_1 = 13
		WIRE_1P3W_2 = 13
		WIRE_3P3W2A_1 = 13
		WIRE_3P3W2A_2 = 13
		WIRE_3P3W3A = 14
		WIRE_3P4W = 14
		WIRE_4A = 11
	End Enum

	''' <summary>Enum測定データのHarmonicHeader項目数</summary>
	Public Enum WiringHeaderCountHarmonic
		''' <summary>
		''' Every wiring has the same count, 156, both here and in the _a table.
		''' </summary>
		WIRE_1P2W_1 = 156
		WIRE_1P2W_2 = 156
		WIRE_1P2W_3 = 156
		WIRE_1P2W_4 = 156
		WIRE_1P3W_1 = 156
		WIRE_1P3W_2 = 156
		WIRE_3P3W2A_1 = 156
		WIRE_3P3W2A_2 = 156
		WIRE_3P3W3A = 156
		WIRE_3P4W = 156
		WIRE_4A = 156
	End Enum

	''' <summary>Enum測定データのHarmonicHeader項目数(a単位系)</summary>
	Public Enum WiringHeaderCountHarmonic_a
		WIRE_1P2W_1 = 156
		WIRE_1P2W_2 = 156
		WIRE_1P2W_3 = 156
		WIRE_1P2W_4 = 156
		WIRE_1P3W_1 = 156
		WIRE_1P3W_2 = 156
		WIRE_3P3W2A_1 = 156
		WIRE_3P3W2A_2 = 156
		WIRE_3P3W3A = 156
		WIRE_3P4W = 156
		WIRE_4A = 156
	End Enum

	''' <summary>ロゴイメージの表示サイズと位置</summary>
	Public Enum ImagePos
		''' <summary>
		''' HEIGHT and WIDTH are the bounds used by Fnc_Out_Image and Fnc_SetLogoImage when fitting
		''' a logo, 32 high by 160 wide.
		''' </summary>
		HEIGHT = 32
		WIDTH = 160
		LEFT = 104
		CENTER = 268
		RIGHT = 432
	End Enum

	''' <summary>出力する位置</summary>
	Public Enum OutPos
		''' <summary>
		''' These codes 0 to 5 match Str_HeadFootPos and the Select cases in Fnc_Out_Image and
		''' Fnc_SetLogoImage: 0 and 3 align left, 1 and 4 centre, and 2 and 5 align right.
		''' </summary>
		HeadLeft = 0
		HeadCenter = 1
		HeadRight = 2
		FootLeft = 3
		FootCenter = 4
		FootRight = 5
	End Enum

	''' <summary>ユーザーロゴの位置</summary>
	Public Enum UserLogoDic
		''' <summary>
		''' COUNT equals the number of positions listed before it.
		''' </summary>
		HeadImg_L = 0
		HeadImg_C = 1
		HeadImg_R = 2
		FootImg_L = 3
		FootImg_C = 4
		FootImg_R = 5
		COUNT = 6
	End Enum

	''' <summary>ユーザーロゴ情報の項目</summary>
	Public Enum UserLogoPos
		''' <summary>
		''' Fnc_Out_Image reads Env.DicLogoImage(position)(FILEPATH), so each logo entry is indexed
		''' by these slots.
		''' </summary>
		FILENAME = 0
		FILEPATH = 1
	End Enum

#End Region

#Region "共通で使うリモート用ヘッダデータ"
	''' <summary>開始日時</summary>
	Public Header_Start As String
	''' <summary>終了日時</summary>
	Public Header_Stop As String
#End Region

#Region "設定"
	''' <summary>
	''' Fnc_Out_Image reads DicLogoImage from this object and SystemLog reads PathSystemLog from it.
	''' </summary>
	Public Env As New Cls_CSALENVI
	Public WiringDefPower As New Cls_CSALWIRD
	Public WiringDefHarmonic As New Cls_CSALWIRD
	Public WiringDefEvent As New Cls_CSALWIRD
	''' <summary>
	''' The communication settings start from the CONST_COM_* defaults at the top of the module.
	''' </summary>
	Public SettingComStartRetry As Integer = CONST_COM_START_RETRY
	Public SettingComStartTimeout As Integer = CONST_COM_START_TIMEOUT
	Public SettingComSyncRetry As Integer = CONST_COM_SYNC_RETRY
	Public SettingComSyncTimeout As Integer = CONST_COM_SYNC_TIMEOUT
	Public SettingSyncTimeLag As Integer = 0
	''' <summary>
	''' SystemLog returns without writing anything while this is False.
	''' </summary>
	Public SettingSystemLog As Boolean = False
	Public SettingZeroBase As Boolean = False
	Public SettingComSendWait As Integer = 0
	Public SettingDisplaySumTab As Boolean = False
	Public SettingDisplaySumGraph As Boolean = False
	Public SettingDeleteCacheSync As Boolean = False
	Public SettingDeleteCacheMonitor As Boolean = False
	Public SettingDisplayControlItem As Boolean = False
	Public SettingListNumberFormat As String = "0"
	Public SettingNumberOfDigits As Integer = 5
#End Region

#Region "帳票セット用変数"
	''' <summary>HeadFootPos2</summary>
	Public Str_HeadFootPos() As String = {"0", "1", "2", "3", "4", "5"}


	''' <summary>
	''' This holds the column-title arrays of each data file and is shared by every caller of the
	''' module. Fnc_GetStartPos adds a file's titles under its path, GetGraphDataNames reads them by
	''' key or by position, and ClearGraphDataNames empties the list.
	''' </summary>
	Private Prv_GraphDataNameList As New Cls_CMAPLST(2)
	''' <summary>
	''' 表示対象のグラフデータ名
	''' </summary>
	''' <remarks></remarks>
	Public _GraphDataName() As String
	''' <summary>
	''' Returns the entry at position 0 of Prv_GraphDataNameList rather than _GraphDataName.
	''' GetGraphDataNames(0) performs the same lookup but also falls back to an empty array.
	''' </summary>
	Public ReadOnly Property GraphDataName() As String()
		Get
			Return Prv_GraphDataNameList(0)
		End Get
	End Property

	''' <summary>GraphDataName1</summary>
	Public GraphDataName1() As String
	''' <summary>GraphDataName2</summary>
	Public GraphDataName2() As String
	''' <summary>HeadDataNameArray</summary>
	Public Enum HeadData
		''' <summary>
		''' HeadDataName spells out each member at its own index, from 0 (HED_VOLT_RANGE) to 31
		''' (HED_MAC_ADDRESS).
		''' </summary>
		HED_VOLT_RANGE = 0
		HED_VT_RATIO
		HED_SENSOR_TYPE
		HED_CURRENT_RANGE
		HED_CT_RATIO
		HED_DC_RANGE
		HED_NOM_VOLT
		HED_FST_FREQ
		HED_WIRING
		HED_TRANSIENT_CNT
		HED_MOM_STOP_CNT
		HED_DIP_CNT
		HED_SWELL_CNT
		HED_INRUSHCURRENT_CNT
		HED_FILE_ID
		HED_VERSION
		HED_INTERVAL
		HED_DEMAND_SET_POINT
		HED_DEMAND_INTERVAL
		HED_VOLT_RECORD_STATUS
		HED_THD_CALC_METHOD
		HED_START
		HED_END
		HED_MESURE_CONDITION_INFO
		HED_ID_NUMBER
		HED_POWER_DATA
		HED_HARMONIC_DATA
		HED_EVENT_DATA
		HED_WAVE_DATA
		HED_VAL_DATA
		HED_SERIAL_NUMBER
		HED_MAC_ADDRESS
	End Enum

    ''' <summary>HeadDataArray</summary>
    Public HeadDataName() As String = {
            "HED_VOLT_RANGE", "HED_VT_RATIO", "HED_SENSOR_TYPE", "HED_CURRENT_RANGE", "HED_CT_RATIO",
            "HED_DC_RANGE", "HED_NOM_VOLT", "HED_FST_FREQ", "HED_WIRING", "HED_TRANSIENT_CNT",
            "HED_MOM_STOP_CNT", "HED_DIP_CNT", "HED_SWELL_CNT", "HED_INRUSHCURRENT_CNT", "HED_FILE_ID",
            "HED_VERSION", "HED_INTERVAL", "HED_DEMAND_SET_POINT", "HED_DEMAND_INTERVAL", "HED_VOLT_RECORD_STATUS",
            "HED_THD_CALC_METHOD", "HED_START", "HED_END", "HED_MESURE_CONDITION_INFO", "HED_ID_NUMBER",
            "HED_POWER_DATA", "HED_HARMONIC_DATA", "HED_EVENT_DATA", "HED_WAVE_DATA", "HED_VAL_DATA",
            "HED_SERIAL_NUMBER", "HED_MAC_ADDRESS"}

#End Region

#Region "測定データのヘッダ情報を取得"

    ''' <summary>取得するHeaderInfo</summary>
    Public Structure Struct_HeadInfo
        ''' <summary>
        ''' Holds the full header text this struct was parsed from; GetHeadInf sets it last.
        ''' </summary>
        Dim HEAD_INFO_SOURCE As String
        Dim FILE_ID As String
		Dim VERSION As String
		Dim SERIAL_NUMBER As String
		Dim MAC_ADDRESS As String
		Dim ID_NUMBER As String
		Dim CONDITION As String
		''' <summary>
		''' Holds one or two parts: GetHeadInf splits the header value at '+', and MakeHeaderText
		''' joins elements 0 and 1 back with '+'.
		''' </summary>
		Dim WIRING() As String
		Dim VOLT_RANGE As String
		Dim VT_RATIO As String
		Dim SENSOR_TYPE As String
		Dim CURRENT_RANGE As String
		Dim CT_RATIO As String
		Dim DC_RANGE As String
		Dim INTERVAL As String
		Dim DEMAND_TARGET As String
		Dim DEMAND_INTERVAL As String
		Dim NOMINAL_VOLTAGE As String
		Dim FREQUENCY As String
		Dim VOLT_MEASURE As String
		Dim THD As String
		Dim START_TIME As String
		''' <summary>
		''' These *_DATA arrays are the comma-split pieces of their header lines, and MakeHeaderText
		''' writes back only elements 0 and 1 of each.
		''' </summary>
		Dim INP_DATA() As String
		Dim INH_DATA() As String
		Dim EVT_DATA() As String
		Dim WAV_DATA() As String
		Dim VAL_DATA() As String
		Dim TRANSIENT As String
		Dim INTRUPT As String
		Dim DIP As String
		Dim SWELL As String
		Dim INRUSH_CURRENT As String
		Dim STOP_TIME As String
		Dim COLUMN_HEADER() As String
		Dim START_POS As Integer

		''' <summary>
		''' Builds the header in the layout that Fnc_GetHeadInf reads. Each line is the item name,
		''' then ",:,'", then the value and a trailing comma. The order of the lines matters: the
		''' reader takes the first match anywhere, and "INTERVAL,:,'" is also the tail of "DEMAND
		''' INTERVAL,:,'", so INTERVAL has to stay above DEMAND INTERVAL.
		''' </summary>
		Public Function MakeHeaderText() As String
			Dim sb As New System.Text.StringBuilder

			sb.AppendLine("FILE ID,:,'" & FILE_ID & ",")
			sb.AppendLine("VERSION,:,'" & VERSION & ",")
			sb.AppendLine("SERIAL NUMBER,:,'" & SERIAL_NUMBER & ",")
			sb.AppendLine("MAC ADDRESS,:,'" & MAC_ADDRESS & ",")
			sb.AppendLine("ID NUMBER,:,'" & ID_NUMBER & ",")
			sb.AppendLine("CONDITION,:,'" & CONDITION & ",")
			' A two-part wiring is joined with '+', the character GetHeadInf splits on. Any parts
			' beyond the second are not written.
			If WIRING.Length > 1 Then
				sb.AppendLine("WIRING,:,'" & WIRING(0) & "+" & WIRING(1) & ",")
			Else
				sb.AppendLine("WIRING,:,'" & WIRING(0) & ",")
			End If
			sb.AppendLine("VOLT RANGE,:,'" & VOLT_RANGE & ",")
			sb.AppendLine("VT RATIO,:,'" & VT_RATIO & ",")
			' A '/' inside these four values becomes ",'", and GetHeadInf restores it; for
			' example, "A/B" is written as A,'B.
			sb.AppendLine("SENSOR TYPE,:,'" & SENSOR_TYPE.Replace("/", CONST_MD_DELIMITER) & ",")
			sb.AppendLine("CURRENT RANGE,:,'" & CURRENT_RANGE.Replace("/", CONST_MD_DELIMITER) & ",")
			sb.AppendLine("CT RATIO,:,'" & CT_RATIO.Replace("/", CONST_MD_DELIMITER) & ",")
			sb.AppendLine("DC RANGE,:,'" & DC_RANGE.Replace("/", CONST_MD_DELIMITER) & ",")
			sb.AppendLine("INTERVAL,:,'" & INTERVAL & ",")
			sb.AppendLine("DEMAND TARGET,:,'" & DEMAND_TARGET & ",")
			sb.AppendLine("DEMAND INTERVAL,:,'" & DEMAND_INTERVAL & ",")
			sb.AppendLine("NOMINAL VOLTAGE,:,'" & NOMINAL_VOLTAGE & ",")
			sb.AppendLine("FREQUENCY,:,'" & FREQUENCY & ",")
			sb.AppendLine("VOLT MEASURE,:,'" & VOLT_MEASURE & ",")
			sb.AppendLine("THD,:,'" & THD & ",")
			sb.AppendLine("START,:,'" & START_TIME & ",")
			' Removing the quote from ",'" leaves a bare comma, so parts p and q are written as
			' "p,q," and GetHeadInf's Split(",") returns them as elements 0 and 1.
			sb.AppendLine("INP-DATA,:,'" & INP_DATA(0) & CONST_MD_DELIMITER.Replace("'", "") & INP_DATA(1) & ",")
			sb.AppendLine("INH-DATA,:,'" & INH_DATA(0) & CONST_MD_DELIMITER.Replace("'", "") & INH_DATA(1) & ",")
			sb.AppendLine("EVT-DATA,:,'" & EVT_DATA(0) & CONST_MD_DELIMITER.Replace("'", "") & EVT_DATA(1) & ",")
			sb.AppendLine("WAV-DATA,:,'" & WAV_DATA(0) & CONST_MD_DELIMITER.Replace("'", "") & WAV_DATA(1) & ",")
			sb.AppendLine("VAL-DATA,:,'" & VAL_DATA(0) & CONST_MD_DELIMITER.Replace("'", "") & VAL_DATA(1) & ",")
			sb.AppendLine("TRANSIENT,:,'" & TRANSIENT & ",")
			sb.AppendLine("INTRUPT,:,'" & INTRUPT & ",")
			sb.AppendLine("DIP,:,'" & DIP & ",")
			sb.AppendLine("SWELL,:,'" & SWELL & ",")
			sb.AppendLine("INRUSH CURRENT,:,'" & INRUSH_CURRENT & ",")
			sb.AppendLine("STOP,:,'" & STOP_TIME & ",")

			' The readers end each value at CRLF, so lines end in CRLF where NewLine is LF alone.
			Return sb.ToString.Replace(Environment.NewLine, vbCrLf)
		End Function
	End Structure
#End Region

	''' <summary>
	''' Headerを設定
	''' </summary>
	''' <param name="Str_Head">各行データ追加</param>
	''' <returns>取得するHeaderInfo</returns>
	''' <remarks></remarks>
	Public Function GetHeadInf(ByVal Str_Head As String) As Struct_HeadInfo
		' Each field is found by searching the whole text independently, so lines may come in any
		' order except where one tag ends another. A missing item gives an empty string, and a
		' missing split item gives a one-element array holding "".
		Dim Head_Inf As New Struct_HeadInfo

		Head_Inf.FILE_ID = Fnc_GetHeadInf(Str_Head, "FILE ID")
		Head_Inf.VERSION = Fnc_GetHeadInf(Str_Head, "VERSION")
		Head_Inf.SERIAL_NUMBER = Fnc_GetHeadInf(Str_Head, "SERIAL NUMBER")
		Head_Inf.MAC_ADDRESS = Fnc_GetHeadInf(Str_Head, "MAC ADDRESS")
		Head_Inf.ID_NUMBER = Fnc_GetHeadInf(Str_Head, "ID NUMBER")
		Head_Inf.CONDITION = Fnc_GetHeadInf(Str_Head, "CONDITION")
		' A value without '+' gives a one-element array, which MakeHeaderText writes back
		' unchanged.
		Head_Inf.WIRING = Fnc_GetHeadInf(Str_Head, "WIRING").Split("+"c)
		Head_Inf.VOLT_RANGE = Fnc_GetHeadInf(Str_Head, "VOLT RANGE")
		Head_Inf.VT_RATIO = Fnc_GetHeadInf(Str_Head, "VT RATIO")
		' Reverses MakeHeaderText's slash replacement, so A,'B becomes A/B again; the same is done
		' for the three values below.
		Head_Inf.SENSOR_TYPE = _
			Replace(Fnc_GetHeadInf(Str_Head, "SENSOR TYPE"), CONST_MD_DELIMITER, CONST_MD_SLASH)
		Head_Inf.CURRENT_RANGE = _
			Replace(Fnc_GetHeadInf(Str_Head, "CURRENT RANGE"), CONST_MD_DELIMITER, CONST_MD_SLASH)
		Head_Inf.CT_RATIO = _
			Replace(Fnc_GetHeadInf(Str_Head, "CT RATIO"), CONST_MD_DELIMITER, CONST_MD_SLASH)
		Head_Inf.DC_RANGE = _
			Replace(Fnc_GetHeadInf(Str_Head, "DC RANGE"), CONST_MD_DELIMITER, CONST_MD_SLASH)
		Head_Inf.INTERVAL = Fnc_GetHeadInf(Str_Head, "INTERVAL")
		Head_Inf.DEMAND_TARGET = Fnc_GetHeadInf(Str_Head, "DEMAND TARGET")
		Head_Inf.DEMAND_INTERVAL = Fnc_GetHeadInf(Str_Head, "DEMAND INTERVAL")
		Head_Inf.NOMINAL_VOLTAGE = Fnc_GetHeadInf(Str_Head, "NOMINAL VOLTAGE")
		Head_Inf.FREQUENCY = Fnc_GetHeadInf(Str_Head, "FREQUENCY")
		Head_Inf.VOLT_MEASURE = Fnc_GetHeadInf(Str_Head, "VOLT MEASURE")
		Head_Inf.THD = Fnc_GetHeadInf(Str_Head, "THD")
		Head_Inf.START_TIME = Fnc_GetHeadInf(Str_Head, "START")
		' The single trailing comma has already been removed by Fnc_GetHeadInf, so "p,q," arrives
		' as "p,q" and splits into {p, q}.
		Head_Inf.INP_DATA = Fnc_GetHeadInf(Str_Head, "INP-DATA").Split(","c)
		Head_Inf.INH_DATA = Fnc_GetHeadInf(Str_Head, "INH-DATA").Split(","c)
		Head_Inf.EVT_DATA = Fnc_GetHeadInf(Str_Head, "EVT-DATA").Split(","c)
		Head_Inf.WAV_DATA = Fnc_GetHeadInf(Str_Head, "WAV-DATA").Split(","c)
		Head_Inf.VAL_DATA = Fnc_GetHeadInf(Str_Head, "VAL-DATA").Split(","c)
		Head_Inf.TRANSIENT = Fnc_GetHeadInf(Str_Head, "TRANSIENT")
		Head_Inf.INTRUPT = Fnc_GetHeadInf(Str_Head, "INTRUPT")
		Head_Inf.DIP = Fnc_GetHeadInf(Str_Head, "DIP")
		Head_Inf.SWELL = Fnc_GetHeadInf(Str_Head, "SWELL")
		Head_Inf.INRUSH_CURRENT = Fnc_GetHeadInf(Str_Head, "INRUSH CURRENT")
		Head_Inf.STOP_TIME = Fnc_GetHeadInf(Str_Head, "STOP")

		' When the single-space tag is absent or empty, the lookup is retried with two spaces
		' between FILE and ID.
		If Head_Inf.FILE_ID = "" Then
			Head_Inf.FILE_ID = Fnc_GetHeadInf(Str_Head, "FILE  ID")
		End If

		'開始日時
		Header_Start = Head_Inf.START_TIME
		'終了日時
		Header_Stop = Head_Inf.STOP_TIME

		Head_Inf.HEAD_INFO_SOURCE = Str_Head
		Return Head_Inf
	End Function

    ''' <summary>
    ''' 指定された文字列から指定頭出し文字列を探し、値を返す
    ''' </summary>
    ''' <param name="Str_Head">測定データ文字列</param>
    ''' <param name="Str_HeadType">取得したい値の頭出し文字列</param>
    ''' <returns>取得した値</returns>
    Public Function Fnc_GetHeadInf(ByVal Str_Head As String, ByVal Str_HeadType As String) As String
        ' Returns "" unless the tag is found and a CRLF follows its value, so a last line with no
        ' CRLF reads as empty. For example, in "DIP,:,'3," followed by CRLF, the value runs from
        ' just after "DIP,:,'" up to the CRLF, giving "3,", and then "3" once the comma is
        ' dropped.
        Fnc_GetHeadInf = ""
        Dim Int_StartPos, Int_Wk As Integer
        Dim Str_StartPos As String = Str_HeadType & ",:,'"
        ' IndexOf takes the first match anywhere in the text, including a match inside a longer
        ' tag, which is why MakeHeaderText's line order matters.
        Int_Wk = Str_Head.IndexOf(Str_StartPos)
        If Int_Wk >= 0 Then
            Int_StartPos = Int_Wk + Str_StartPos.Length
            Int_Wk = Str_Head.IndexOf(vbCrLf, Int_StartPos)
            If Int_Wk >= 0 Then
                Fnc_GetHeadInf = Str_Head.Substring(Int_StartPos, Int_Wk - Int_StartPos)
                ' InStrRev is 1-based, so its result equals Length exactly when the last character
                ' is a comma. Only that one trailing comma is removed.
                If (InStrRev(Fnc_GetHeadInf, ",")) = Fnc_GetHeadInf.Length Then
                    Fnc_GetHeadInf = Fnc_GetHeadInf.Substring(0, Fnc_GetHeadInf.Length - 1)
                End If
            End If
        End If
    End Function

	''' <summary>
	''' 日付を開始日用のフォーマットに
	''' </summary>
	''' <param name="Dte_Time">開始時間</param>
	''' <returns>フォーマットされた文字列</returns>
	''' <remarks></remarks>
	Public Function MHF_DateToStartStr(ByVal Dte_Time As Date) As String
		' In a .NET custom format the '/' and ':' stand for the current culture's date and time
		' separators, so they may not appear literally in the output.
		Dim Str_Buf As String  '開始時間：文字列＜yyyy/MM/dd HH:mm:ss＞
		Str_Buf = Dte_Time.ToString("yyyy/MM/dd HH:mm:ss")
		Return Str_Buf
	End Function

	''' <summary>
	''' 開始日時文字列をDate型に変換
	''' </summary>
	''' <param name="Str_Start">開始日時文字列</param>
	''' <returns>Date型に変換された開始日時</returns>
	''' <remarks></remarks>
	Public Function MDF_StartToDate(ByVal Str_Start As String) As Date
		' Underscores become spaces before the conversion, so text with '_' between date and time
		' parses like text with a space. The conversion follows the current culture, and any text
		' that fails to convert returns Nothing, the Date default.
		Try
			Return CType(Str_Start.Replace("_", " "), Date)
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' 日付をヘッダのフォーマットに
	''' </summary>
	''' <param name="Dte_Time">開始時間</param>
	''' <returns>フォーマットされた文字列</returns>
	''' <remarks></remarks>
	Public Function MDF_DateToStr(ByVal Dte_Time As Date) As String
		' The comma puts the date and the time in separate columns, as DATE,TIME does in a data
		' row.
		Dim Str_Buf As String  '開始時間：文字列＜yyyy/MM/dd,HH:mm:ss＞
		Str_Buf = Dte_Time.ToString("yyyy/MM/dd,HH:mm:ss")
		Return Str_Buf
	End Function

	''' <summary>
	''' 間隔をヘッダのフォーマットに
	''' </summary>
	''' <param name="Int_Span"></param>
	''' <returns>文字列にフォーマット</returns>
	''' <remarks></remarks>
	Public Function MDF_SpanToStr(ByVal Int_Span As Integer) As String
		Dim Int_Hour As Integer '時間
		Dim Int_Min As Integer  '分
		Dim Int_Sec As Integer  '秒
		Dim Str_Time As String  '時間：文字列＜HHHHH:MM:SS＞

		' Worked example: 90061 seconds gives 90061\3600 = 25 hours, (90061 - 90000)\60 = 1 minute
		' and 90061 Mod 60 = 1 second, i.e. "00025:01:01". The hours are padded to five digits but
		' not capped, so 100000 hours or more widens the field.
		Int_Hour = Int_Span \ 3600
		Int_Min = (Int_Span - Int_Hour * 3600) \ 60
		Int_Sec = Int_Span Mod 60

		Str_Time = Int_Hour.ToString("D5") & ":" & _
					Int_Min.ToString("D2") & ":" & _
					Int_Sec.ToString("D2")

		Return Str_Time
	End Function

	''' <summary>
	''' ヘッダフォーマットの間隔を秒数に
	''' </summary>
	''' <param name="Str_Span"></param>
	''' <returns>秒数</returns>
	''' <remarks></remarks>
	Public Function MDF_SpanToInt(ByVal Str_Span As String) As Integer
		Try
			' Reads the fixed positions of the HHHHH:MM:SS layout that MDF_SpanToStr produces,
			' using 1-based Mid: characters 1-5 are hours, 7-8 minutes and 10-11 seconds.
			' "00025:01:01" gives 25*3600 + 60 + 1 = 90061. Text too short or not numeric makes a
			' conversion throw, and the result is then 0.
			Return CType(Mid(Str_Span, 1, 5), Integer) * 3600 + _
					CType(Mid(Str_Span, 7, 2), Integer) * 60 + _
					CType(Mid(Str_Span, 10, 2), Integer)
		Catch ex As Exception
			Return 0
		End Try
	End Function

	''' <summary>
	''' 主体設定文字列から結線区分のインデックスを取得
	''' </summary>
	''' <param name="Str_MainBodySetting">主体設定文字列</param>
	''' <returns>結線区分のインデックス</returns>
	''' <remarks></remarks>
	Public Function MainBodySettingStrToWiringIdx(ByVal Str_MainBodySetting As String) As Integer
		' The wiring code is the second comma field, and its position in MBS_WiringCode is
		' returned. For example, "x,10" gives 8, which is "3P3W3A" in WiringCode and WIRE_3P3W3A
		' in Wiring. The result is -1 when there is no second field or the code is not listed.
		Dim Ary_Buf() As String = New String() {}
		Dim Int_Idx As Integer = -1

		Ary_Buf = Str_MainBodySetting.Split(","c)
		If Ary_Buf.Length >= 2 Then
			Int_Idx = System.Array.IndexOf(MBS_WiringCode, Ary_Buf(1))
		End If

		Return Int_Idx
	End Function

	''' <summary>
	''' システムログ
	''' </summary>
	''' <param name="Arg_Log">システムログ内容</param>
	''' <remarks></remarks>
	Public Sub SystemLog(ByVal Arg_Log As String)
		' Keeps one file per day under Env.PathSystemLog, named yyyyMMdd.Log. Each call opens it
		' for appending, writes one timestamped line and closes it again.
		Dim Str_Path As String
		Dim Swr_Log As System.IO.StreamWriter

		If SettingSystemLog = False Then
			Exit Sub
		End If

		Str_Path = Env.PathSystemLog & System.IO.Path.DirectorySeparatorChar & Now.ToString("yyyyMMdd") & ".Log"
		' The writer is created outside the Try, so an error while opening the file reaches the
		' caller; only an error while writing is swallowed.
		Swr_Log = New System.IO.StreamWriter(Str_Path, True, System.Text.Encoding.Default)

		Try
			Swr_Log.WriteLine(Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & Arg_Log)
		Catch ex As Exception
			'ｼｽﾃﾑﾛｸﾞはCatchしない。
		Finally
			Swr_Log.Close()
		End Try
	End Sub

	''' <summary>
	''' CSV出力
	''' </summary>
	''' <param name="Arg_FenvilorFileName">変換する.kewファイル名</param>
	''' <param name="Arg_CsvFileName">変換するcsvファイル名</param>
	''' <param name="Arg_Separator">csvの区切り文字</param>
	''' <returns>成否</returns>
	''' <remarks>cls_CSVファイル変換サブルーチンより切り離し</remarks>
	Public Function Fnc_Out_Csv_File(ByVal Arg_FenvilorFileName As String, _
																	ByVal Arg_CsvFileName As String, _
																	ByVal Arg_Separator As String) As Boolean
		' The result starts True and only the Catch sets it False, so it is True unless opening,
		' reading or writing threw.
		Fnc_Out_Csv_File = True
		Dim sr As System.IO.StreamReader = Nothing
		Dim sw As System.IO.StreamWriter = Nothing

		Try
			Dim Str_SourceLine As String
			Dim Str_Line As String
			sr = New System.IO.StreamReader(Arg_FenvilorFileName, System.Text.Encoding.Default)
			sw = New System.IO.StreamWriter(Arg_CsvFileName, False, System.Text.Encoding.Default)
			' In each line, every comma is first replaced by Arg_Separator, and then every '.' by
			' the culture's decimal separator. With ";" and a comma-decimal culture, "1.5,2.0"
			' becomes "1,5;2,0". Doing the replacements in the other order would turn those new
			' decimal commas into separators.
			While sr.EndOfStream = False
				Str_SourceLine = sr.ReadLine()
				Str_Line = Replace(Str_SourceLine, ",", Arg_Separator)
				Str_Line = Replace(Str_Line, ".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)
				sw.WriteLine(Str_Line)
			End While
			sr.Close()
			sw.Close()
		Catch ex As Exception
			SystemLog(ex.ToString)
			SystemLog(ex.Message)
			Fnc_Out_Csv_File = False
		Finally
			' The Finally also closes the streams on the exception path. Closing a reader or
			' writer that is already closed does nothing, so the earlier closes in the Try do no
			' harm.
			If Not sr Is Nothing Then
				sr.Close()
			End If
			If Not sw Is Nothing Then
				sw.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' 測定データからヘッダ部とデータ部のオフセットを取得。
	''' GraphCodeSheetを設定。データ名(CATE,SCATE)部を取得、
	''' ヘッダのカラムタイトルをarray配列で取得
	''' </summary>
	''' <param name="Arg_FilePath">ファイルパス</param>
	''' <returns>ヘッダ部のオフセット</returns>
	''' <remarks></remarks>
	Public Function Fnc_GetStartPos(ByVal Arg_FilePath As String) As Integer
		Dim StreadReader As System.IO.StreamReader = Nothing
		Dim Str_Line As String = String.Empty
        Dim AryStr_CurrentLine() As String = Nothing
		Dim AlColumnTemp As New System.Collections.ArrayList
        Dim AryStr_GraphCode() As String
        ' Counts the characters of each header line plus 2 for its CRLF, giving the character
        ' offset of the first data row. The count is in characters, not bytes, and assumes CRLF
        ' line ends.
        Dim Int_startPos As Integer = 0
		Try
			StreadReader = New System.IO.StreamReader(Arg_FilePath, System.Text.Encoding.Default)

			' At most 11 lines (0 to 10) are read. Scanning stops at the first line whose first
			' field parses as a date, which is taken as the first data row, or at end of file.
			For i As Integer = 0 To 10
				Str_Line = StreadReader.ReadLine
				If Str_Line Is Nothing Then
					Exit For
				End If

				AryStr_CurrentLine = Str_Line.Split(","c)
                If AryStr_CurrentLine.Length > 0 Then
                    If IsDate(AryStr_CurrentLine(0)) = True Then
                        Exit For
                    End If
                    ' Only lines before the first data row add to the offset; for example, two
                    ' header lines of 20 and 30 characters give 22 + 32 = 54.
                    Int_startPos += Str_Line.Length() + 2
                    ' The title line is the one whose first field, trimmed and upper-cased, is
                    ' "DATE". Its columns after the first three become GraphCode: 10 titles give
                    ' GraphCode(0 To 6), copied from titles 3 to 9.
                    If AryStr_CurrentLine(0).ToString.Trim.ToUpper.Equals(CONST_DATA_HEAD.Split(","c)(0)) Then
                        For Each arColumnName As String In AryStr_CurrentLine
                            AlColumnTemp.Add(arColumnName)
                        Next
                        AryStr_GraphCode = DirectCast(AlColumnTemp.ToArray(GetType(String)), String())
                        ReDim GraphCode(AryStr_GraphCode.Length - 4)
                        System.Array.Copy(AryStr_GraphCode, 3, GraphCode, 0, GraphCode.Length)
                        ' The full title row, including its three leading columns, is filed under
                        ' the file path for GetGraphDataNames(key).
                        SetGraphDataNames(Arg_FilePath, AryStr_GraphCode)
                    End If
				End If
			Next

		Catch ex As Exception
		Finally
			If StreadReader IsNot Nothing Then
				StreadReader.Close()
			End If
        End Try
        ' Any exception is swallowed, so the caller receives the offset counted up to that point,
        ' which is 0 if the file could not be opened.
        Return Int_startPos
    End Function

    ''' <summary>
    ''' 帳票作成
    ''' </summary>
    ''' <param name="e">PrintPageEventArgsオブジェクト</param>
    ''' <param name="Arg_HeadFootPos">出力する位置</param>
    ''' <param name="Arg_X">Ｘ座標</param>
    ''' <param name="Arg_Y">Ｙ座標</param>
    ''' <param name="Arg_Width">幅</param>
    ''' <param name="Arg_Height">高さ</param>
    ''' <remarks></remarks>
    Public Sub Fnc_Out_Image(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                             ByVal Arg_HeadFootPos As String, _
                             ByVal Arg_X As Single, _
                             ByVal Arg_Y As Single, _
                             ByVal Arg_Width As Single, _
                             ByVal Arg_Height As Single)
        Dim img As Image
        Dim img_size As Size

        ' The slot is scaled first, so the alignment below works in zoomed units.
        Dim X As Single = Arg_X * CONST_PRT_ZOOM
        Dim Y As Single = Arg_Y * CONST_PRT_ZOOM
        Dim Width As Single = Arg_Width * CONST_PRT_ZOOM
        Dim Height As Single = Arg_Height * CONST_PRT_ZOOM

        img_size = New Size
        ' Arg_HeadFootPos is a string key "0" to "5", as in Str_HeadFootPos. Nothing is drawn when
        ' there are no logo entries, when the entry's path is empty, or when the file no longer
        ' exists.
        If Env.DicLogoImage.Count > 0 Then
            Dim imgPath As String = Env.DicLogoImage(Arg_HeadFootPos)(UserLogoPos.FILEPATH)
            If Not String.IsNullOrEmpty(imgPath) Then
                If Not IO.File.Exists(imgPath) Then
                    Exit Sub
                End If
                img = Image.FromFile(imgPath)
                ' An image that already fits within 32 high and 160 wide is drawn at its own size.
                If img.Height <= ImagePos.HEIGHT AndAlso img.Width <= ImagePos.WIDTH Then
                    img_size = img.Size
                Else
                    ' When either side exceeds its bound the image is scaled to 32 high, or to 160
                    ' wide when that would be wider, keeping its aspect; a 320x64 image becomes
                    ' 160x32. The Double result is rounded into the integer Size.
                    img_size.Width = ImagePos.HEIGHT * img.Width / img.Height
                    img_size.Height = ImagePos.HEIGHT
                    If img_size.Width > ImagePos.WIDTH Then
                        img_size.Width = ImagePos.WIDTH
                        img_size.Height = ImagePos.WIDTH * img.Height / img.Width
                    End If
                End If
                ' The image is placed inside the slot given by X and Width: "0" and "3" keep X.
                ' With a 500-wide slot and a 160-wide image, centring adds 250 - 80 = 170 to X,
                ' and right alignment adds 340.
                Select Case Arg_HeadFootPos
                    Case "1", "4" ' 中央寄せ
                        X += Width / 2 - img_size.Width / 2
                    Case "2", "5" ' 右寄せ
                        X += Width - (img_size.Width)
                    Case Else
                End Select
                ' Width and Height now become the drawn image's size rather than the slot's size.
                Width = img_size.Width * CONST_PRT_ZOOM
                Height = img_size.Height * CONST_PRT_ZOOM
                e.Graphics.DrawImage(img, New System.Drawing.RectangleF(X, Y, Width, Height))
                ' Image.FromFile keeps the file locked while the image is alive, so disposing it
                ' after drawing releases the file.
                img.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Logoイメージを設定
    ''' </summary>
    ''' <param name="Arg_ImgPath">gifimgpath</param>
    ''' <param name="Arg_ImgPos">表示位置</param>
    ''' <param name="Arg_PictureBox">貼り付け用ピクチャーボックス</param>
    ''' <remarks></remarks>
    Public Sub Fnc_SetLogoImage(ByVal Arg_ImgPath As String, ByVal Arg_ImgPos As Integer, ByVal Arg_PictureBox As PictureBox)
        Dim img As Image
        Dim img_size As New Size
        Dim img_Location As New Point

        img = Image.FromFile(Arg_ImgPath)
        ' Uses the same fit into 32 high by 160 wide that Fnc_Out_Image applies, keeping the
        ' aspect ratio.
        If img.Height <= ImagePos.HEIGHT AndAlso img.Width <= ImagePos.WIDTH Then
            img_size = img.Size
        Else
            img_size.Width = ImagePos.HEIGHT * img.Width / img.Height
            img_size.Height = ImagePos.HEIGHT
            If img_size.Width > ImagePos.WIDTH Then
                img_size.Width = ImagePos.WIDTH
                img_size.Height = ImagePos.WIDTH * img.Height / img.Width
            End If
        End If

        ' Positions are computed from the box's Location and Width before the box is resized. Any
        ' code other than 0 to 5 leaves img_Location at (0,0), which moves the box to the
        ' container's origin.
        Select Case Arg_ImgPos
            Case 0, 3 ' 左寄せ
                img_Location = Arg_PictureBox.Location
            Case 1, 4 ' 中央寄せ
                ' The Double offset is converted to Integer for the Point; for example, a 300-wide
                ' box and a 160-wide image give +70.
                img_Location.X = Arg_PictureBox.Location.X + (Arg_PictureBox.Width / 2 - img_size.Width / 2)
                img_Location.Y = Arg_PictureBox.Location.Y
            Case 2, 5 ' 右寄せ
                img_Location.X = Arg_PictureBox.Location.X + (Arg_PictureBox.Width - img_size.Width)
                img_Location.Y = Arg_PictureBox.Location.Y
        End Select

        ' The box now shows img and the image is not disposed here, so the file stays locked for
        ' as long as the image is in use.
        Arg_PictureBox.Image = img
        Arg_PictureBox.Size = img_size
        Arg_PictureBox.Location = img_Location
    End Sub

	''' <summary>
	''' Fnc_GetStartPos calls this with the file path as the key and the full title row as the
	''' value.
	''' </summary>
	Public Sub SetGraphDataNames(ByVal key As String, ByVal value() As String)
		Prv_GraphDataNameList.Add(key, value)
	End Sub

	''' <summary>
	''' GraphDataNameを取得
	''' </summary>
	''' <param name="key">取得GraphDataName</param>
	''' <returns>key に対応するGraphDataName</returns>
	''' <remarks></remarks>
	Public Function GetGraphDataNames(ByVal key As String) As String()
		' A Nothing from the list is replaced by an empty array, so this method always returns an
		' array.
		Dim dt As String() = Prv_GraphDataNameList(CObj(key))
		If dt Is Nothing Then
			dt = New String() {}
		End If
		Return dt
	End Function

	''' <summary>
	''' GraphDataNameを取得
	''' </summary>
	''' <param name="index">順番</param>
	''' <returns>index に対応するGraphDataName</returns>
	''' <remarks></remarks>
	Public Function GetGraphDataNames(ByVal index As Integer) As String()
		' When the entry at index is Nothing, the entry at position 0 (the same array
		' GraphDataName returns) is used instead if the list has any entries; otherwise an empty
		' array is returned.
		Dim dt As String() = Prv_GraphDataNameList(index)
		If dt Is Nothing Then
			If 0 < Prv_GraphDataNameList.Count Then
				dt = Prv_GraphDataNameList(0)
			Else
				dt = New String() {}
			End If
		End If
		Return dt
	End Function

	''' <summary>
	''' Removes every file's titles from the shared list; Fnc_GetStartPos adds them back as each
	''' file is scanned again.
	''' </summary>
	Public Sub ClearGraphDataNames()
		Prv_GraphDataNameList.Clear()
	End Sub

	''' <summary>
	''' The print preview dialog's tool strip, whose first item is its print button. Mono's dialog has a
	''' ToolBar instead, so there a strip holding its print image (and a separator after it) is added once.
	''' </summary>
	Public Function Fnc_PreviewToolStrip(ByVal Dlg As PrintPreviewDialog) As ToolStrip
		' When the dialog has neither a ToolStrip nor a ToolBar, First() throws.
		Dim Tls As ToolStrip = Dlg.Controls.OfType(Of ToolStrip)().FirstOrDefault()
		If Tls Is Nothing Then
			Dim Tbr As ToolBar = Dlg.Controls.OfType(Of ToolBar)().First()
			Tls = New ToolStrip
			' Only the image of the toolbar's first button is copied, and it becomes the new
			' strip's first item, the place where callers expect the print button. The toolbar
			' itself stays in the dialog.
			Tls.Items.Add(Tbr.ImageList.Images(Tbr.Buttons(0).ImageIndex))
			Tls.Items.Add(New ToolStripSeparator)
			Dlg.Controls.Add(Tls)
		End If
		Return Tls
	End Function

	''' <summary>
	''' Shows the print preview. Mono's preview leaves its status controller on the document, and that controller's
	''' hidden printing status form among the open forms, where the main window's check counts it as an open window:
	''' both are let go once the preview is closed.
	''' </summary>
	Public Sub Fnc_ShowPreview(ByVal Dlg As PrintPreviewDialog)
		' ShowDialog blocks until the preview closes, so the cleanup below runs only after that.
		Dlg.ShowDialog()
		' Only hidden forms whose type name is PrintingDialog are matched. ToArray copies them
		' first because disposing a form removes it from OpenForms, which cannot change while it
		' is being enumerated.
		For Each Frm As Form In My.Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.Visible AndAlso f.GetType.Name = "PrintingDialog").ToArray()
			Frm.Dispose()
		Next
		' A new StandardPrintController replaces whatever controller the preview left on the
		' document, so later prints from this document use it.
		Dlg.Document.PrintController = New System.Drawing.Printing.StandardPrintController
	End Sub

End Module
