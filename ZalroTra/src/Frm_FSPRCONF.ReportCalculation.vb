Option Strict Off
Option Explicit On

Imports CyteVik.Mod_MCALTOOL
Imports CyteVik.Mod_MCALUTIL
Imports CyteVik.Mod_MCALKEWC

Partial Public Class Frm_FSPRCONF
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    '機能      : 計量集計関数
    '返り値    : なし
    '機能説明  : 
    '           
    '引数      : なし
    '備考      : なし
    '***************************************************************************
    Private Sub Fnc_CalcReport()

        ' Builds every figure of the metering report in one pass over the measurement file. Only
        ' rows between the output start and end, both ends included, feed the energy split and the
        ' max, min and average items. Energy comes from cumulative counters. A date's use is the
        ' difference between the readings at two date changes. The night part is cut out of each
        ' date with the readings taken at the night start and the night end. All results go to the
        ' Prv_ fields as text. A figure that is never computed keeps CONST_VAL_NULL or
        ' CONST_VAL_INVISIBLE.
        Dim iLine As Integer
        ' Wiring type filled in by SetIntegratedVal. It is the single index shared by every column
        ' table, so the visibility tests before the loop and every statistic inside it read the
        ' same slot. With iWiring at 4, all of them look at the fifth entry of their table, and a
        ' value outside 0 to 10 would make the first table lookup throw.
        Dim iWiring As Integer
        ' Column positions of the cumulative counters within a split data row. The plain ones (WP,
        ' WQ, WQLead, WS) feed every energy reading in the loop. The ones ending in 2 are only
        ' copied into the sPrv*2 texts at the previous-row step and are not parsed anywhere in
        ' this method.
        Dim iColWP, iColWP2, iColWQLead2, iColWQLead, iColWQ2, iColWQ, iColWS2, iColWS As Integer
        ' Scratch target of every Utl_TryParseDouble call. Its value only means something directly
        ' after a successful parse, because a failed parse is followed by no use of it. Near the
        ' end it is reused to hold the oil, CO2, energy and price grand totals just before they
        ' are formatted.
        Dim dData As Double
        ' ResetOfs values are never assigned before the loop. As Double locals they start at 0 and
        ' only grow at date changes that arrive with a reset flag. The Now values hold the current
        ' row's readings, keep the last parsed value when a field fails, and are also updated by
        ' rows before the output start, since they are read before the range test.
        Dim dWP_ResetOfs, dWP_Now, dWQ_ResetOfs, dWQ_Now, dWS_ResetOfs, dWS_Now As Double
        ' Fields of the current data row from a plain comma split. The column tables index it
        ' directly, so the position of each field in the file must match the layout chosen for
        ' this wiring and sum-clamp setting.
        Dim vData() As String
        ' Reused twice: first for the comma fields of the INTERVAL line in the companion file,
        ' then inside the loop for the hour, minute and second parts of sInterval.
        Dim vParts() As String

        ' 選択された項目位置
        Dim iV1_Max(), iV2_Max(), iV3_Max(), iA1_Max(), iA2_Max(), iA3_Max(), iA4_Max() As Integer
        ' Selected tables. They are filled below by plain array assignment, which copies the array
        ' reference, so each of these names ends up sharing the iNrm_ or iSum_ array it was set
        ' from. Nothing in this method writes into them.
        Dim iP_Max(), iP1_Max(), iP2_Max(), iP3_Max(), iP4_Max() As Integer
        Dim iPF_Max(), iPF1_Max(), iPF2_Max(), iPF3_Max(), iPF4_Max() As Integer
        Dim iS_Max(), iS1_Max(), iS2_Max(), iS3_Max(), iS4_Max() As Integer
        Dim iQ_Max(), iQ1_Max(), iQ2_Max(), iQ3_Max(), iQ4_Max() As Integer
        Dim iV1_Avg(), iV2_Avg(), iV3_Avg(), iA1_Avg(), iA2_Avg(), iA3_Avg(), iA4_Avg() As Integer
        Dim iP_Avg(), iP1_Avg(), iP2_Avg(), iP3_Avg(), iP4_Avg() As Integer
        Dim iPF_Avg(), iPF1_Avg(), iPF2_Avg(), iPF3_Avg(), iPF4_Avg() As Integer
        Dim iS_Avg(), iS1_Avg(), iS2_Avg(), iS3_Avg(), iS4_Avg() As Integer
        Dim iQ_Avg(), iQ1_Avg(), iQ2_Avg(), iQ3_Avg(), iQ4_Avg() As Integer
        Dim iV1_Min(), iV2_Min(), iV3_Min(), iA1_Min(), iA2_Min(), iA3_Min(), iA4_Min() As Integer
        Dim iP_Min(), iP1_Min(), iP2_Min(), iP3_Min(), iP4_Min() As Integer
        Dim iPF_Min(), iPF1_Min(), iPF2_Min(), iPF3_Min(), iPF4_Min() As Integer
        Dim iS_Min(), iS1_Min(), iS2_Min(), iS3_Min(), iS4_Min() As Integer
        Dim iQ_Min(), iQ1_Min(), iQ2_Min(), iQ3_Min(), iQ4_Min() As Integer

        ' Clock time of the current row and that time plus one recording interval. Only their
        ' HH:mm:ss text is used afterwards, in the night-end tests.
        Dim dtRowTime, dtNextTime As Date
        Dim sMonth() As String

        ' Running extremes of the total P, Q, S and PF items. The Avg names keep their marker
        ' until the average step after the loop divides each sum by its count, and only when that
        ' count is not 0.
        Dim dP_Max, dP_Min, dP_Avg, dQ_Max, dQ_Min, dQ_Avg, dS_Max, dS_Min, dS_Avg As Double
        Dim dPF_Max, dPF_Min, dPF_Avg As Double
        Dim dV1_Max, dV1_Min, dV1_Avg, dV2_Max, dV2_Min, dV2_Avg, dV3_Max, dV3_Min, dV3_Avg As Double
        Dim dA1_Max, dA1_Min, dA1_Avg, dA2_Max, dA2_Min, dA2_Avg As Double
        Dim dA3_Max, dA3_Min, dA3_Avg, dA4_Max, dA4_Min, dA4_Avg As Double
        Dim dP1_Max, dP1_Min, dP1_Avg, dP2_Max, dP2_Min, dP2_Avg As Double
        Dim dP3_Max, dP3_Min, dP3_Avg, dP4_Max, dP4_Min, dP4_Avg As Double
        Dim dQ1_Max, dQ1_Min, dQ1_Avg, dQ2_Max, dQ2_Min, dQ2_Avg As Double
        Dim dQ3_Max, dQ3_Min, dQ3_Avg, dQ4_Max, dQ4_Min, dQ4_Avg As Double
        Dim dS1_Max, dS1_Min, dS1_Avg, dS2_Max, dS2_Min, dS2_Avg As Double
        Dim dS3_Max, dS3_Min, dS3_Avg, dS4_Max, dS4_Min, dS4_Avg As Double
        Dim dPF1_Max, dPF1_Min, dPF1_Avg, dPF2_Max, dPF2_Min, dPF2_Avg As Double
        Dim dPF3_Max, dPF3_Min, dPF3_Avg, dPF4_Max, dPF4_Min, dPF4_Avg As Double

        ' Sums of the Avg column per item. Each has a count beside it that rises only when that
        ' Avg field parses, so an average is taken over the rows whose Avg field parsed, not over
        ' every row in range.
        Dim dP_Sum, dQ_Sum, dS_Sum, dPF_Sum, dV1_Sum, dV2_Sum, dV3_Sum As Double
        Dim dA1_Sum, dA2_Sum, dA3_Sum, dA4_Sum, dP1_Sum, dP2_Sum, dP3_Sum, dP4_Sum As Double
        Dim dQ1_Sum, dQ2_Sum, dQ3_Sum, dQ4_Sum, dS1_Sum, dS2_Sum, dS3_Sum, dS4_Sum As Double
        Dim dPF1_Sum, dPF2_Sum, dPF3_Sum, dPF4_Sum As Double

        ' First holds the counter readings of the first row in range when the output starts later
        ' than the recording. The final totals subtract them.
        Dim dWP_First, dWQ_First, dWS_First As Double
        ' Totals hold the last parsed counter reading in range while the loop runs. After the loop
        ' they are adjusted into the use over the range, and the final date is then closed against
        ' them.
        Dim dWP_Total, dWQ_Total, dWS_Total As Double
        ' DayBase is the reading at the start of the date being built. DayEnd is the reading on
        ' the first row of the next date. Their difference is that date's whole use: a base of
        ' 1000 and an end of 1240 give 240.
        Dim dWP_DayBase, dWQ_DayBase, dWS_DayBase As Double
        ' DayEnd is read on the row that changes the date, not on the last row of the date being
        ' closed. The use recorded between those two rows therefore goes to the closed date, and
        ' the same reading becomes the next date's base.
        Dim dWP_DayEnd, dWQ_DayEnd, dWS_DayEnd As Double
        ' Day values are the whole use of the date being closed. They are overwritten at every
        ' date change and once more for the final date after the loop, and the split then divides
        ' them into day and night parts.
        Dim dWP_Day, dWQ_Day, dWS_Day As Double
        ' NightSta is the reading just before the first row past the night start. NightEnd is the
        ' reading where the night window closes. For a night across midnight, NightEnd is the
        ' early-morning reading of the same date.
        Dim dWP_NightSta, dWQ_NightSta, dWS_NightSta As Double
        Dim dWP_NightEnd, dWQ_NightEnd, dWS_NightEnd As Double
        ' The day and night parts of the date being closed. They are worked out by the split at
        ' every date change and once at the end, then added into the sums of that date's weekday.
        ' Between closes they keep their last values.
        Dim dWP_D, dWQ_D, dWS_D As Double                   ' 日中
        Dim dWP_N, dWQ_N, dWS_N As Double                   ' 夜間
        ' NightTmp holds the night use worked out before a date is split. In most branches the day
        ' part is the whole use minus it.
        Dim dWP_NightTmp, dWQ_NightTmp, dWS_NightTmp As Double

        ' One day sum and one night sum per weekday. Every date on the same weekday adds into
        ' them, so a two-week range puts two Mondays into the Monday sums.
        Dim dWP_D_Mon, dWQ_D_Mon, dWS_D_Mon, dWP_N_Mon, dWQ_N_Mon, dWS_N_Mon As Double
        Dim dWP_D_Tue, dWQ_D_Tue, dWS_D_Tue, dWP_N_Tue, dWQ_N_Tue, dWS_N_Tue As Double
        Dim dWP_D_Wed, dWQ_D_Wed, dWS_D_Wed, dWP_N_Wed, dWQ_N_Wed, dWS_N_Wed As Double
        Dim dWP_D_Thu, dWQ_D_Thu, dWS_D_Thu, dWP_N_Thu, dWQ_N_Thu, dWS_N_Thu As Double
        Dim dWP_D_Fri, dWQ_D_Fri, dWS_D_Fri, dWP_N_Fri, dWQ_N_Fri, dWS_N_Fri As Double
        Dim dWP_D_Sat, dWQ_D_Sat, dWS_D_Sat, dWP_N_Sat, dWQ_N_Sat, dWS_N_Sat As Double
        Dim dWP_D_Sun, dWQ_D_Sun, dWS_D_Sun, dWP_N_Sun, dWQ_N_Sun, dWS_N_Sun As Double

        ' Weekday and weekend accumulators of whole-date use, later divided by the number of
        ' weekday slots in each group. The month averages divide the adjusted range total by the
        ' month count.
        Dim dWP_WeekdayAvg, dWQ_WeekdayAvg, dWS_WeekdayAvg As Double
        Dim dWP_WeekendAvg, dWQ_WeekendAvg, dWS_WeekendAvg As Double
        ' WP only: day and night sums per group. These feed the oil, CO2 and price figures, and
        ' they are truncated before those figures are worked out.
        Dim dWP_Weekday_D, dWP_Weekday_N, dWP_Weekend_D, dWP_Weekend_N As Double
        Dim dWP_MonthAvg, dWQ_MonthAvg, dWS_MonthAvg As Double
        ' Night use summed over all seven weekdays, then turned into a percentage of the adjusted
        ' range total.
        Dim dWP_NightRate, dWQ_NightRate, dWS_NightRate As Double
        ' Conversion coefficients read from the print settings after the loop. A missing or
        ' unreadable entry leaves 0, which makes every oil figure 0 because they are products of
        ' these values.
        Dim dHeatDay, dHeatNight, dOilCoef As Double
        ' Oil and CO2 results for each group and time band, each truncated to one decimal after
        ' its conversion.
        Dim dOil_Weekday_D, dOil_Weekday_N, dOil_Weekend_D, dOil_Weekend_N As Double
        Dim dCO2_Weekday_D, dCO2_Weekday_N, dCO2_Weekend_D, dCO2_Weekend_N As Double
        ' Prices for each group and time band, each with its own rate control, truncated to four
        ' decimals.
        Dim dPrice_Weekday_D, dPrice_Weekday_N, dPrice_Weekend_D, dPrice_Weekend_N As Double
        ' Divisor for the display unit: 1000, 1000000 or 1000000000 for the K, M and G keys, and 1
        ' for anything else.
        Dim dUnit As Double

        ' Timestamps rebuilt to whole seconds: the file's last row, the recording start from the
        ' header, the current row, and the two ends of the output range.
        Dim dtFileEnd, dtHeaderSta, dtRow, dtOutEnd, dtOutSta As Date

        ' bDayTop stays True on the current date until a row passes the night start. bNightEndSet
        ' turns True once a night-end reading is taken for that date. A date change resets both.
        ' bNightCross is set once, before the loop.
        Dim bNightCross, bDataStart, bFirstData, bFri, bNightEndLate, bMon, bNightEndSet, bSat As Boolean
        ' bMon to bSun turn True when a date on that weekday is closed, at a date change or in the
        ' final close. bWeekday and bWeekend collect them per group after the loop. bNightEndLate
        ' is only ever set True in this method, so once a late night end has been seen it stays
        ' True for every later date in the run.
        Dim bDayTop, bSun, bThu, bTue, bReset, bWed, bWeekday, bWeekend As Boolean

        ' iMonthIdx picks the sMonth slot written next. iColCnt is the row's field count minus the
        ' date and time. iWeekEndSta and iWeekEndEnd hold the weekend combo keys, read after the
        ' loop for the weekday grouping.
        Dim iMonthIdx, iColCnt, iWeekEndEnd, iWeekEndSta As Integer
        ' Parsed-row counts paired with the _Sum values. A count still at 0 after the loop leaves
        ' the matching average on its marker, so that item prints nothing.
        Dim iP_Cnt, iQ_Cnt, iS_Cnt, iPF_Cnt, iV1_Cnt, iV2_Cnt, iV3_Cnt As Integer
        Dim iA1_Cnt, iA2_Cnt, iA3_Cnt, iA4_Cnt, iP1_Cnt, iP2_Cnt, iP3_Cnt, iP4_Cnt As Integer
        Dim iQ1_Cnt, iQ2_Cnt, iQ3_Cnt, iQ4_Cnt, iS1_Cnt, iS2_Cnt, iS3_Cnt, iS4_Cnt As Integer
        Dim iPF1_Cnt, iPF2_Cnt, iPF3_Cnt, iPF4_Cnt As Integer
        ' iHeadCnt is the count returned by WiringHeadCount; a row whose fields after date and
        ' time number fewer than that count minus 1 is dropped whole. iStaYM and iEndYM are yyyyMM
        ' integers, and iMonthSpan is the month count worked out from them.
        Dim iHeadCnt, iMonthSpan, iEndYM, iStaYM, iWeekendDays As Integer

        ' One reader variable serves both files: the companion file is read and closed first, then
        ' the variable is reopened on the data file.
        Dim srFile As System.IO.StreamReader

        ' sInterval ends as an HH:mm:ss text. sTimeNow and sTimeNext are this row's time and the
        ' time one interval later, both as HH:mm:ss text for the night-end tests.
        Dim sUnit, sLine, sExt, sFileName, sDirName, sFilePath, sInterval, sTimeNow, sTimeNext As String
        ' sDateBfr holds the date text of the open date and is only compared for equality with the
        ' row's date field. sSumClamp, sIniVal and sUnit are scratch texts for the settings this
        ' method reads.
        Dim sNightEnd, sNightSta, sDateBfr, sHeaderSta, sHeaderStop, sSumClamp, sIniVal As String
        ' Counter texts of the last in-range row whose WP field is not the skip text. They start
        ' as "0", so a night start found on the first row in range, before any row was saved,
        ' reads 0 for every counter.
        Dim sPrvWP2, sPrvWP, sPrvWQLead2, sPrvWQLead, sPrvWQ2, sPrvWQ, sPrvWS2, sPrvWS As String

        ' Loop index for the weekend grouping. The Case comments in that loop map 1 to Monday
        ' through 7 to Sunday, so the weekend combo keys are taken on that same 1 to 7 scale.
        Dim iDay As Integer

        ' 項目位置(通常)
        Dim iNrm_V1_Max() As Integer = {4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 0}
        ' Each table holds one column index per wiring type, read as table(iWiring) for iWiring 0
        ' to 10. A 0 means that wiring has no such item. Items sit in Avg, Max, Min order on
        ' adjacent columns. V1 uses 3, 4, 5, and P for wiring 0 uses 9, 10, 11.
        Dim iNrm_V2_Max() As Integer = {0, 0, 0, 0, 7, 7, 7, 7, 7, 7, 0}
        ' V3 exists only for wirings 8 and 9, on columns 9, 10 and 11, in both layouts. Every
        ' other wiring hides all three V3 items.
        Dim iNrm_V3_Max() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 10, 10, 0}
        ' Wiring 10 has no V1 and no power, PF, S or Q items; only its four currents have columns,
        ' A1 on 3 to 5 up to A4 on 12 to 14. Wirings 0 to 3 place A1 on 6 to 8, wirings 4 to 7 on
        ' 9 to 11, and wirings 8 and 9 on 12 to 14.
        Dim iNrm_A1_Max() As Integer = {7, 7, 7, 7, 10, 10, 10, 10, 13, 13, 4}
        ' A2 is absent for wiring 0 in this layout. Wirings 1 to 3 place it on 9 to 11, wirings 4
        ' to 7 on 12 to 14, wirings 8 and 9 on 15 to 17, and wiring 10 on 6 to 8.
        Dim iNrm_A2_Max() As Integer = {0, 10, 10, 10, 13, 13, 13, 13, 16, 16, 7}
        ' A3 exists for wirings 2, 3, 5, 7, 8, 9 and 10 in this layout, on 12 to 14 for wirings 2
        ' and 3, 15 to 17 for 5 and 7, 18 to 20 for 8 and 9, and 9 to 11 for 10.
        Dim iNrm_A3_Max() As Integer = {0, 0, 13, 13, 0, 16, 0, 16, 19, 19, 10}
        ' A4 exists only for wirings 3, 5, 7 and 10 in this layout: 15 to 17 for wiring 3, 18 to
        ' 20 for wirings 5 and 7, and 12 to 14 for wiring 10.
        Dim iNrm_A4_Max() As Integer = {0, 0, 0, 16, 0, 19, 0, 19, 0, 0, 13}
        ' Within one wiring the groups run currents, then P per phase, then total P, then the same
        ' for Q, S and PF. Wiring 1 gives P1 on 12 to 14, P2 on 15 to 17 and P on 18 to 20, and
        ' wiring 8 runs without gaps from V1 on 3 to 5 through PF on 66 to 68.
        Dim iNrm_P_Max() As Integer = {10, 19, 25, 31, 22, 40, 22, 40, 31, 31, 0}
        ' Phase entries are 0 where the wiring has fewer phases: wiring 0 has no per-phase P at
        ' all, and P4 exists only for wirings 3, 5 and 7.
        Dim iNrm_P1_Max() As Integer = {0, 13, 16, 19, 16, 22, 16, 22, 22, 22, 0}
        Dim iNrm_P2_Max() As Integer = {0, 16, 19, 22, 19, 25, 19, 25, 25, 25, 0}
        ' For wiring 5, P1 to P4 sit on 21 to 23, 24 to 26, 30 to 32 and 33 to 35, and total P on
        ' 39 to 41. Columns 27 to 29 and 36 to 38 are used by no table in this method; wiring 7
        ' has the same positions.
        Dim iNrm_P3_Max() As Integer = {0, 0, 22, 25, 0, 31, 0, 31, 28, 28, 0}
        Dim iNrm_P4_Max() As Integer = {0, 0, 0, 28, 0, 34, 0, 34, 0, 0, 0}
        ' PF comes last in every layout that has it, so its entries are the largest of each
        ' wiring. For wirings 5 and 7 they reach 102 to 104, so rows for those wirings must carry
        ' at least 105 fields before any PF item can be read.
        Dim iNrm_PF_Max() As Integer = {19, 46, 61, 76, 49, 103, 49, 103, 67, 67, 0}
        Dim iNrm_PF1_Max() As Integer = {0, 40, 52, 64, 43, 85, 43, 85, 58, 58, 0}
        Dim iNrm_PF2_Max() As Integer = {0, 43, 55, 67, 46, 88, 46, 88, 61, 61, 0}
        Dim iNrm_PF3_Max() As Integer = {0, 0, 58, 70, 0, 94, 0, 94, 64, 64, 0}
        Dim iNrm_PF4_Max() As Integer = {0, 0, 0, 73, 0, 97, 0, 97, 0, 0, 0}
        ' S sits between Q and PF. For wiring 0 the order is P on 9 to 11, Q on 12 to 14, S on 15
        ' to 17 and PF on 18 to 20, right after A1 on 6 to 8.
        Dim iNrm_S_Max() As Integer = {16, 37, 49, 61, 40, 82, 40, 82, 55, 55, 0}
        Dim iNrm_S1_Max() As Integer = {0, 31, 40, 49, 34, 64, 34, 64, 46, 46, 0}
        Dim iNrm_S2_Max() As Integer = {0, 34, 43, 52, 37, 67, 37, 67, 49, 49, 0}
        Dim iNrm_S3_Max() As Integer = {0, 0, 46, 55, 0, 73, 0, 73, 52, 52, 0}
        Dim iNrm_S4_Max() As Integer = {0, 0, 0, 58, 0, 76, 0, 76, 0, 0, 0}
        ' In every normal table wiring 4 has the same entries as wiring 6, wiring 5 the same as
        ' wiring 7, and wiring 8 the same as wiring 9.
        Dim iNrm_Q_Max() As Integer = {13, 28, 37, 46, 31, 61, 31, 61, 43, 43, 0}
        Dim iNrm_Q1_Max() As Integer = {0, 22, 28, 34, 25, 43, 25, 43, 34, 34, 0}
        Dim iNrm_Q2_Max() As Integer = {0, 25, 31, 37, 28, 46, 28, 46, 37, 37, 0}
        Dim iNrm_Q3_Max() As Integer = {0, 0, 34, 40, 0, 52, 0, 52, 40, 40, 0}
        Dim iNrm_Q4_Max() As Integer = {0, 0, 0, 43, 0, 55, 0, 55, 0, 0, 0}
        ' Every Avg entry is its Max entry minus 1 and every Min entry its Max entry plus 1,
        ' except where all three are 0. A change to one table must keep that offset in the other
        ' two, or the Max and Min fallbacks would read another item's Avg column.
        Dim iNrm_V1_Avg() As Integer = {3, 3, 3, 3, 3, 3, 3, 3, 3, 3, 0}
        Dim iNrm_V2_Avg() As Integer = {0, 0, 0, 0, 6, 6, 6, 6, 6, 6, 0}
        Dim iNrm_V3_Avg() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 9, 9, 0}
        Dim iNrm_A1_Avg() As Integer = {6, 6, 6, 6, 9, 9, 9, 9, 12, 12, 3}
        Dim iNrm_A2_Avg() As Integer = {0, 9, 9, 9, 12, 12, 12, 12, 15, 15, 6}
        Dim iNrm_A3_Avg() As Integer = {0, 0, 12, 12, 0, 15, 0, 15, 18, 18, 9}
        Dim iNrm_A4_Avg() As Integer = {0, 0, 0, 15, 0, 18, 0, 18, 0, 0, 12}
        ' For wiring 2 the layout has no gaps: A1 to A3 on 6 to 14, P1 to P3 on 15 to 23, P on 24
        ' to 26, Q1 to Q3 and Q on 27 to 38, S1 to S3 and S on 39 to 50, and PF1 to PF3 and PF on
        ' 51 to 62.
        Dim iNrm_P_Avg() As Integer = {9, 18, 24, 30, 21, 39, 21, 39, 30, 30, 0}
        Dim iNrm_P1_Avg() As Integer = {0, 12, 15, 18, 15, 21, 15, 21, 21, 21, 0}
        Dim iNrm_P2_Avg() As Integer = {0, 15, 18, 21, 18, 24, 18, 24, 24, 24, 0}
        Dim iNrm_P3_Avg() As Integer = {0, 0, 21, 24, 0, 30, 0, 30, 27, 27, 0}
        Dim iNrm_P4_Avg() As Integer = {0, 0, 0, 27, 0, 33, 0, 33, 0, 0, 0}
        ' For wiring 3 the layout also has no gaps: four currents on 6 to 17, P1 to P4 on 18 to
        ' 29, P on 30 to 32, and PF closing on 75 to 77.
        Dim iNrm_PF_Avg() As Integer = {18, 45, 60, 75, 48, 102, 48, 102, 66, 66, 0}
        Dim iNrm_PF1_Avg() As Integer = {0, 39, 51, 63, 42, 84, 42, 84, 57, 57, 0}
        Dim iNrm_PF2_Avg() As Integer = {0, 42, 54, 66, 45, 87, 45, 87, 60, 60, 0}
        Dim iNrm_PF3_Avg() As Integer = {0, 0, 57, 69, 0, 93, 0, 93, 63, 63, 0}
        Dim iNrm_PF4_Avg() As Integer = {0, 0, 0, 72, 0, 96, 0, 96, 0, 0, 0}
        Dim iNrm_S_Avg() As Integer = {15, 36, 48, 60, 39, 81, 39, 81, 54, 54, 0}
        Dim iNrm_S1_Avg() As Integer = {0, 30, 39, 48, 33, 63, 33, 63, 45, 45, 0}
        Dim iNrm_S2_Avg() As Integer = {0, 33, 42, 51, 36, 66, 36, 66, 48, 48, 0}
        Dim iNrm_S3_Avg() As Integer = {0, 0, 45, 54, 0, 72, 0, 72, 51, 51, 0}
        Dim iNrm_S4_Avg() As Integer = {0, 0, 0, 57, 0, 75, 0, 75, 0, 0, 0}
        ' For wiring 4 the layout runs V1 on 3 to 5, V2 on 6 to 8, A1 and A2 on 9 to 14, P1, P2
        ' and P on 15 to 23, Q1, Q2 and Q on 24 to 32, S1, S2 and S on 33 to 41, and PF1, PF2 and
        ' PF on 42 to 50.
        Dim iNrm_Q_Avg() As Integer = {12, 27, 36, 45, 30, 60, 30, 60, 42, 42, 0}
        Dim iNrm_Q1_Avg() As Integer = {0, 21, 27, 33, 24, 42, 24, 42, 33, 33, 0}
        Dim iNrm_Q2_Avg() As Integer = {0, 24, 30, 36, 27, 45, 27, 45, 36, 36, 0}
        Dim iNrm_Q3_Avg() As Integer = {0, 0, 33, 39, 0, 51, 0, 51, 39, 39, 0}
        Dim iNrm_Q4_Avg() As Integer = {0, 0, 0, 42, 0, 54, 0, 54, 0, 0, 0}
        ' A Min or Max column that fails to parse falls back to the Avg column of the same item in
        ' the statistics loop, so all three columns of an item must be listed together here.
        Dim iNrm_V1_Min() As Integer = {5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 0}
        Dim iNrm_V2_Min() As Integer = {0, 0, 0, 0, 8, 8, 8, 8, 8, 8, 0}
        Dim iNrm_V3_Min() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 11, 11, 0}
        Dim iNrm_A1_Min() As Integer = {8, 8, 8, 8, 11, 11, 11, 11, 14, 14, 5}
        Dim iNrm_A2_Min() As Integer = {0, 11, 11, 11, 14, 14, 14, 14, 17, 17, 8}
        Dim iNrm_A3_Min() As Integer = {0, 0, 14, 14, 0, 17, 0, 17, 20, 20, 11}
        Dim iNrm_A4_Min() As Integer = {0, 0, 0, 17, 0, 20, 0, 20, 0, 0, 14}
        ' A 0 entry still indexes field 0, the row's date text; the statistics loop calls
        ' Utl_TryParseDouble on that field for every hidden item.
        Dim iNrm_P_Min() As Integer = {11, 20, 26, 32, 23, 41, 23, 41, 32, 32, 0}
        Dim iNrm_P1_Min() As Integer = {0, 14, 17, 20, 17, 23, 17, 23, 23, 23, 0}
        Dim iNrm_P2_Min() As Integer = {0, 17, 20, 23, 20, 26, 20, 26, 26, 26, 0}
        Dim iNrm_P3_Min() As Integer = {0, 0, 23, 26, 0, 32, 0, 32, 29, 29, 0}
        Dim iNrm_P4_Min() As Integer = {0, 0, 0, 29, 0, 35, 0, 35, 0, 0, 0}
        Dim iNrm_PF_Min() As Integer = {20, 47, 62, 77, 50, 104, 50, 104, 68, 68, 0}
        Dim iNrm_PF1_Min() As Integer = {0, 41, 53, 65, 44, 86, 44, 86, 59, 59, 0}
        Dim iNrm_PF2_Min() As Integer = {0, 44, 56, 68, 47, 89, 47, 89, 62, 62, 0}
        Dim iNrm_PF3_Min() As Integer = {0, 0, 59, 71, 0, 95, 0, 95, 65, 65, 0}
        Dim iNrm_PF4_Min() As Integer = {0, 0, 0, 74, 0, 98, 0, 98, 0, 0, 0}
        Dim iNrm_S_Min() As Integer = {17, 38, 50, 62, 41, 83, 41, 83, 56, 56, 0}
        Dim iNrm_S1_Min() As Integer = {0, 32, 41, 50, 35, 65, 35, 65, 47, 47, 0}
        Dim iNrm_S2_Min() As Integer = {0, 35, 44, 53, 38, 68, 38, 68, 50, 50, 0}
        Dim iNrm_S3_Min() As Integer = {0, 0, 47, 56, 0, 74, 0, 74, 53, 53, 0}
        Dim iNrm_S4_Min() As Integer = {0, 0, 0, 59, 0, 77, 0, 77, 0, 0, 0}
        Dim iNrm_Q_Min() As Integer = {14, 29, 38, 47, 32, 62, 32, 62, 44, 44, 0}
        Dim iNrm_Q1_Min() As Integer = {0, 23, 29, 35, 26, 44, 26, 44, 35, 35, 0}
        Dim iNrm_Q2_Min() As Integer = {0, 26, 32, 38, 29, 47, 29, 47, 38, 38, 0}
        Dim iNrm_Q3_Min() As Integer = {0, 0, 35, 41, 0, 53, 0, 53, 41, 41, 0}
        Dim iNrm_Q4_Min() As Integer = {0, 0, 0, 44, 0, 56, 0, 56, 0, 0, 0}

        ' 項目位置(総計クランプ)
        Dim iSum_V1_Max() As Integer = {4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 0}
        ' With a sum clamp, the A2 to A4 columns exist for every wiring, and the power, PF, S and
        ' Q columns move right to make room. Where the normal layout already has four currents
        ' (wirings 3, 5, 7 and 10), both tables agree.
        Dim iSum_V2_Max() As Integer = {0, 0, 0, 0, 7, 7, 7, 7, 7, 7, 0}
        ' V1 to V3 and A1 have the same columns in both layouts; the sum-clamp layout differs only
        ' from A2 onward.
        Dim iSum_V3_Max() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 10, 10, 0}
        Dim iSum_A1_Max() As Integer = {7, 7, 7, 7, 10, 10, 10, 10, 13, 13, 4}
        ' With the sum-clamp layout, wiring 0 places A2 on 9 to 11, A3 on 12 to 14 and A4 on 15 to
        ' 17, which moves P to 18 to 20, Q to 21 to 23, S to 24 to 26 and PF to 27 to 29.
        Dim iSum_A2_Max() As Integer = {10, 10, 10, 10, 13, 13, 13, 13, 16, 16, 7}
        Dim iSum_A3_Max() As Integer = {13, 13, 13, 13, 16, 16, 16, 16, 19, 19, 10}
        ' Wirings 8 and 9 gain an A4 on 21 to 23 that their normal layout lacks, and every power
        ' item for those wirings moves three columns to the right.
        Dim iSum_A4_Max() As Integer = {16, 16, 16, 16, 19, 19, 19, 19, 22, 22, 13}
        Dim iSum_P_Max() As Integer = {19, 25, 28, 31, 28, 40, 28, 40, 34, 34, 0}
        ' For wiring 1 this layout puts P1 on 18 to 20 and P2 on 21 to 23, and total P follows on
        ' 24 to 26, then Q1, Q2 and Q on 27 to 35, S1, S2 and S on 36 to 44, and PF1, PF2 and PF
        ' on 45 to 53.
        Dim iSum_P1_Max() As Integer = {0, 19, 19, 19, 22, 22, 22, 22, 25, 25, 0}
        ' For wiring 2 this layout puts P1 to P3 on 18 to 26 and P on 27 to 29, then Q1 to Q3 and
        ' Q on 30 to 41, S1 to S3 and S on 42 to 53, and PF1 to PF3 and PF on 54 to 65.
        Dim iSum_P2_Max() As Integer = {0, 22, 22, 22, 25, 25, 25, 25, 28, 28, 0}
        Dim iSum_P3_Max() As Integer = {0, 0, 25, 25, 0, 31, 0, 31, 31, 31, 0}
        Dim iSum_P4_Max() As Integer = {0, 0, 0, 28, 0, 34, 0, 34, 0, 0, 0}
        ' PF again closes each wiring in this layout. The highest entry, 104 for wirings 5 and 7,
        ' is the same as in the normal layout.
        Dim iSum_PF_Max() As Integer = {28, 52, 64, 76, 55, 103, 55, 103, 70, 70, 0}
        Dim iSum_PF1_Max() As Integer = {0, 46, 55, 64, 49, 85, 49, 85, 61, 61, 0}
        Dim iSum_PF2_Max() As Integer = {0, 49, 58, 67, 52, 88, 52, 88, 64, 64, 0}
        Dim iSum_PF3_Max() As Integer = {0, 0, 61, 70, 0, 94, 0, 94, 67, 67, 0}
        Dim iSum_PF4_Max() As Integer = {0, 0, 0, 73, 0, 97, 0, 97, 0, 0, 0}
        Dim iSum_S_Max() As Integer = {25, 43, 52, 61, 46, 82, 46, 82, 58, 58, 0}
        Dim iSum_S1_Max() As Integer = {0, 37, 43, 49, 40, 64, 40, 64, 49, 49, 0}
        Dim iSum_S2_Max() As Integer = {0, 40, 46, 52, 43, 67, 43, 67, 52, 52, 0}
        Dim iSum_S3_Max() As Integer = {0, 0, 49, 55, 0, 73, 0, 73, 55, 55, 0}
        Dim iSum_S4_Max() As Integer = {0, 0, 0, 58, 0, 76, 0, 76, 0, 0, 0}
        ' For wiring 4 this layout runs A1 to A4 on 9 to 20, P1, P2 and P on 21 to 29, Q1, Q2 and
        ' Q on 30 to 38, S1, S2 and S on 39 to 47, and PF1, PF2 and PF on 48 to 56.
        Dim iSum_Q_Max() As Integer = {22, 34, 40, 46, 37, 61, 37, 61, 46, 46, 0}
        Dim iSum_Q1_Max() As Integer = {0, 28, 31, 34, 31, 43, 31, 43, 37, 37, 0}
        Dim iSum_Q2_Max() As Integer = {0, 31, 34, 37, 34, 46, 34, 46, 40, 40, 0}
        Dim iSum_Q3_Max() As Integer = {0, 0, 37, 40, 0, 52, 0, 52, 43, 43, 0}
        Dim iSum_Q4_Max() As Integer = {0, 0, 0, 43, 0, 55, 0, 55, 0, 0, 0}
        ' The Avg and Min tables keep the minus 1 and plus 1 offsets from Max in this layout too.
        Dim iSum_V1_Avg() As Integer = {3, 3, 3, 3, 3, 3, 3, 3, 3, 3, 0}
        Dim iSum_V2_Avg() As Integer = {0, 0, 0, 0, 6, 6, 6, 6, 6, 6, 0}
        Dim iSum_V3_Avg() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 9, 9, 0}
        Dim iSum_A1_Avg() As Integer = {6, 6, 6, 6, 9, 9, 9, 9, 12, 12, 3}
        Dim iSum_A2_Avg() As Integer = {9, 9, 9, 9, 12, 12, 12, 12, 15, 15, 6}
        Dim iSum_A3_Avg() As Integer = {12, 12, 12, 12, 15, 15, 15, 15, 18, 18, 9}
        Dim iSum_A4_Avg() As Integer = {15, 15, 15, 15, 18, 18, 18, 18, 21, 21, 12}
        Dim iSum_P_Avg() As Integer = {18, 24, 27, 30, 27, 39, 27, 39, 33, 33, 0}
        Dim iSum_P1_Avg() As Integer = {0, 18, 18, 18, 21, 21, 21, 21, 24, 24, 0}
        Dim iSum_P2_Avg() As Integer = {0, 21, 21, 21, 24, 24, 24, 24, 27, 27, 0}
        Dim iSum_P3_Avg() As Integer = {0, 0, 24, 24, 0, 30, 0, 30, 30, 30, 0}
        Dim iSum_P4_Avg() As Integer = {0, 0, 0, 27, 0, 33, 0, 33, 0, 0, 0}
        Dim iSum_PF_Avg() As Integer = {27, 51, 63, 75, 54, 102, 54, 102, 69, 69, 0}
        Dim iSum_PF1_Avg() As Integer = {0, 45, 54, 63, 48, 84, 48, 84, 60, 60, 0}
        Dim iSum_PF2_Avg() As Integer = {0, 48, 57, 66, 51, 87, 51, 87, 63, 63, 0}
        Dim iSum_PF3_Avg() As Integer = {0, 0, 60, 69, 0, 93, 0, 93, 66, 66, 0}
        Dim iSum_PF4_Avg() As Integer = {0, 0, 0, 72, 0, 96, 0, 96, 0, 0, 0}
        ' For wiring 8 this layout runs A1 to A4 on 12 to 23, P1 to P3 and P on 24 to 35, Q1 to Q3
        ' and Q on 36 to 47, S1 to S3 and S on 48 to 59, and PF1 to PF3 and PF on 60 to 71.
        Dim iSum_S_Avg() As Integer = {24, 42, 51, 60, 45, 81, 45, 81, 57, 57, 0}
        Dim iSum_S1_Avg() As Integer = {0, 36, 42, 48, 39, 63, 39, 63, 48, 48, 0}
        Dim iSum_S2_Avg() As Integer = {0, 39, 45, 51, 42, 66, 42, 66, 51, 51, 0}
        Dim iSum_S3_Avg() As Integer = {0, 0, 48, 54, 0, 72, 0, 72, 54, 54, 0}
        Dim iSum_S4_Avg() As Integer = {0, 0, 0, 57, 0, 75, 0, 75, 0, 0, 0}
        Dim iSum_Q_Avg() As Integer = {21, 33, 39, 45, 36, 60, 36, 60, 45, 45, 0}
        Dim iSum_Q1_Avg() As Integer = {0, 27, 30, 33, 30, 42, 30, 42, 36, 36, 0}
        Dim iSum_Q2_Avg() As Integer = {0, 30, 33, 36, 33, 45, 33, 45, 39, 39, 0}
        Dim iSum_Q3_Avg() As Integer = {0, 0, 36, 39, 0, 51, 0, 51, 42, 42, 0}
        Dim iSum_Q4_Avg() As Integer = {0, 0, 0, 42, 0, 54, 0, 54, 0, 0, 0}
        Dim iSum_V1_Min() As Integer = {5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 0}
        Dim iSum_V2_Min() As Integer = {0, 0, 0, 0, 8, 8, 8, 8, 8, 8, 0}
        Dim iSum_V3_Min() As Integer = {0, 0, 0, 0, 0, 0, 0, 0, 11, 11, 0}
        Dim iSum_A1_Min() As Integer = {8, 8, 8, 8, 11, 11, 11, 11, 14, 14, 5}
        Dim iSum_A2_Min() As Integer = {11, 11, 11, 11, 14, 14, 14, 14, 17, 17, 8}
        Dim iSum_A3_Min() As Integer = {14, 14, 14, 14, 17, 17, 17, 17, 20, 20, 11}
        Dim iSum_A4_Min() As Integer = {17, 17, 17, 17, 20, 20, 20, 20, 23, 23, 14}
        Dim iSum_P_Min() As Integer = {20, 26, 29, 32, 29, 41, 29, 41, 35, 35, 0}
        Dim iSum_P1_Min() As Integer = {0, 20, 20, 20, 23, 23, 23, 23, 26, 26, 0}
        Dim iSum_P2_Min() As Integer = {0, 23, 23, 23, 26, 26, 26, 26, 29, 29, 0}
        Dim iSum_P3_Min() As Integer = {0, 0, 26, 26, 0, 32, 0, 32, 32, 32, 0}
        Dim iSum_P4_Min() As Integer = {0, 0, 0, 29, 0, 35, 0, 35, 0, 0, 0}
        Dim iSum_PF_Min() As Integer = {29, 53, 65, 77, 56, 104, 56, 104, 71, 71, 0}
        Dim iSum_PF1_Min() As Integer = {0, 47, 56, 65, 50, 86, 50, 86, 62, 62, 0}
        Dim iSum_PF2_Min() As Integer = {0, 50, 59, 68, 53, 89, 53, 89, 65, 65, 0}
        Dim iSum_PF3_Min() As Integer = {0, 0, 62, 71, 0, 95, 0, 95, 68, 68, 0}
        Dim iSum_PF4_Min() As Integer = {0, 0, 0, 74, 0, 98, 0, 98, 0, 0, 0}
        Dim iSum_S_Min() As Integer = {26, 44, 53, 62, 47, 83, 47, 83, 59, 59, 0}
        Dim iSum_S1_Min() As Integer = {0, 38, 44, 50, 41, 65, 41, 65, 50, 50, 0}
        Dim iSum_S2_Min() As Integer = {0, 41, 47, 53, 44, 68, 44, 68, 53, 53, 0}
        Dim iSum_S3_Min() As Integer = {0, 0, 50, 56, 0, 74, 0, 74, 56, 56, 0}
        Dim iSum_S4_Min() As Integer = {0, 0, 0, 59, 0, 77, 0, 77, 0, 0, 0}
        Dim iSum_Q_Min() As Integer = {23, 35, 41, 47, 38, 62, 38, 62, 47, 47, 0}
        Dim iSum_Q1_Min() As Integer = {0, 29, 32, 35, 32, 44, 32, 44, 38, 38, 0}
        Dim iSum_Q2_Min() As Integer = {0, 32, 35, 38, 35, 47, 35, 47, 41, 41, 0}
        Dim iSum_Q3_Min() As Integer = {0, 0, 38, 41, 0, 53, 0, 53, 44, 44, 0}
        Dim iSum_Q4_Min() As Integer = {0, 0, 0, 44, 0, 56, 0, 56, 0, 0, 0}

        ' SumClamp1 is checked first, and SumClamp2 only when SumClamp1 is empty. Any non-empty
        ' value selects the sum-clamp layout for every item. From here on only the i*_Max, i*_Avg
        ' and i*_Min names are read, so both layouts must stay complete and parallel.
        sSumClamp = SumClamp1
        If "" = sSumClamp Then
            sSumClamp = SumClamp2
        End If
        If "" <> sSumClamp Then
            ' Sum-clamp layout: each selected name now refers to the matching iSum_ table. All 81
            ' names must be set in both branches, since a name left unset would stay Nothing and
            ' the first index into it would throw.
            iV1_Max = iSum_V1_Max
            iV2_Max = iSum_V2_Max
            iV3_Max = iSum_V3_Max
            iA1_Max = iSum_A1_Max
            iA2_Max = iSum_A2_Max
            iA3_Max = iSum_A3_Max
            iA4_Max = iSum_A4_Max
            iP_Max = iSum_P_Max
            iP1_Max = iSum_P1_Max
            iP2_Max = iSum_P2_Max
            iP3_Max = iSum_P3_Max
            iP4_Max = iSum_P4_Max
            iPF_Max = iSum_PF_Max
            iPF1_Max = iSum_PF1_Max
            iPF2_Max = iSum_PF2_Max
            iPF3_Max = iSum_PF3_Max
            iPF4_Max = iSum_PF4_Max
            iS_Max = iSum_S_Max
            iS1_Max = iSum_S1_Max
            iS2_Max = iSum_S2_Max
            iS3_Max = iSum_S3_Max
            iS4_Max = iSum_S4_Max
            iQ_Max = iSum_Q_Max
            iQ1_Max = iSum_Q1_Max
            iQ2_Max = iSum_Q2_Max
            iQ3_Max = iSum_Q3_Max
            iQ4_Max = iSum_Q4_Max
            iV1_Avg = iSum_V1_Avg
            iV2_Avg = iSum_V2_Avg
            iV3_Avg = iSum_V3_Avg
            iA1_Avg = iSum_A1_Avg
            iA2_Avg = iSum_A2_Avg
            iA3_Avg = iSum_A3_Avg
            iA4_Avg = iSum_A4_Avg
            iP_Avg = iSum_P_Avg
            iP1_Avg = iSum_P1_Avg
            iP2_Avg = iSum_P2_Avg
            iP3_Avg = iSum_P3_Avg
            iP4_Avg = iSum_P4_Avg
            iPF_Avg = iSum_PF_Avg
            iPF1_Avg = iSum_PF1_Avg
            iPF2_Avg = iSum_PF2_Avg
            iPF3_Avg = iSum_PF3_Avg
            iPF4_Avg = iSum_PF4_Avg
            iS_Avg = iSum_S_Avg
            iS1_Avg = iSum_S1_Avg
            iS2_Avg = iSum_S2_Avg
            iS3_Avg = iSum_S3_Avg
            iS4_Avg = iSum_S4_Avg
            iQ_Avg = iSum_Q_Avg
            iQ1_Avg = iSum_Q1_Avg
            iQ2_Avg = iSum_Q2_Avg
            iQ3_Avg = iSum_Q3_Avg
            iQ4_Avg = iSum_Q4_Avg
            iV1_Min = iSum_V1_Min
            iV2_Min = iSum_V2_Min
            iV3_Min = iSum_V3_Min
            iA1_Min = iSum_A1_Min
            iA2_Min = iSum_A2_Min
            iA3_Min = iSum_A3_Min
            iA4_Min = iSum_A4_Min
            iP_Min = iSum_P_Min
            iP1_Min = iSum_P1_Min
            iP2_Min = iSum_P2_Min
            iP3_Min = iSum_P3_Min
            iP4_Min = iSum_P4_Min
            iPF_Min = iSum_PF_Min
            iPF1_Min = iSum_PF1_Min
            iPF2_Min = iSum_PF2_Min
            iPF3_Min = iSum_PF3_Min
            iPF4_Min = iSum_PF4_Min
            iS_Min = iSum_S_Min
            iS1_Min = iSum_S1_Min
            iS2_Min = iSum_S2_Min
            iS3_Min = iSum_S3_Min
            iS4_Min = iSum_S4_Min
            iQ_Min = iSum_Q_Min
            iQ1_Min = iSum_Q1_Min
            iQ2_Min = iSum_Q2_Min
            iQ3_Min = iSum_Q3_Min
            iQ4_Min = iSum_Q4_Min
        Else
            ' Normal layout: the same 81 assignments from the iNrm_ tables, in the same order as
            ' the sum-clamp branch, so the two lists can be compared line by line when an item is
            ' added.
            iV1_Max = iNrm_V1_Max
            iV2_Max = iNrm_V2_Max
            iV3_Max = iNrm_V3_Max
            iA1_Max = iNrm_A1_Max
            iA2_Max = iNrm_A2_Max
            iA3_Max = iNrm_A3_Max
            iA4_Max = iNrm_A4_Max
            iP_Max = iNrm_P_Max
            iP1_Max = iNrm_P1_Max
            iP2_Max = iNrm_P2_Max
            iP3_Max = iNrm_P3_Max
            iP4_Max = iNrm_P4_Max
            iPF_Max = iNrm_PF_Max
            iPF1_Max = iNrm_PF1_Max
            iPF2_Max = iNrm_PF2_Max
            iPF3_Max = iNrm_PF3_Max
            iPF4_Max = iNrm_PF4_Max
            iS_Max = iNrm_S_Max
            iS1_Max = iNrm_S1_Max
            iS2_Max = iNrm_S2_Max
            iS3_Max = iNrm_S3_Max
            iS4_Max = iNrm_S4_Max
            iQ_Max = iNrm_Q_Max
            iQ1_Max = iNrm_Q1_Max
            iQ2_Max = iNrm_Q2_Max
            iQ3_Max = iNrm_Q3_Max
            iQ4_Max = iNrm_Q4_Max
            iV1_Avg = iNrm_V1_Avg
            iV2_Avg = iNrm_V2_Avg
            iV3_Avg = iNrm_V3_Avg
            iA1_Avg = iNrm_A1_Avg
            iA2_Avg = iNrm_A2_Avg
            iA3_Avg = iNrm_A3_Avg
            iA4_Avg = iNrm_A4_Avg
            iP_Avg = iNrm_P_Avg
            iP1_Avg = iNrm_P1_Avg
            iP2_Avg = iNrm_P2_Avg
            iP3_Avg = iNrm_P3_Avg
            iP4_Avg = iNrm_P4_Avg
            iPF_Avg = iNrm_PF_Avg
            iPF1_Avg = iNrm_PF1_Avg
            iPF2_Avg = iNrm_PF2_Avg
            iPF3_Avg = iNrm_PF3_Avg
            iPF4_Avg = iNrm_PF4_Avg
            iS_Avg = iNrm_S_Avg
            iS1_Avg = iNrm_S1_Avg
            iS2_Avg = iNrm_S2_Avg
            iS3_Avg = iNrm_S3_Avg
            iS4_Avg = iNrm_S4_Avg
            iQ_Avg = iNrm_Q_Avg
            iQ1_Avg = iNrm_Q1_Avg
            iQ2_Avg = iNrm_Q2_Avg
            iQ3_Avg = iNrm_Q3_Avg
            iQ4_Avg = iNrm_Q4_Avg
            iV1_Min = iNrm_V1_Min
            iV2_Min = iNrm_V2_Min
            iV3_Min = iNrm_V3_Min
            iA1_Min = iNrm_A1_Min
            iA2_Min = iNrm_A2_Min
            iA3_Min = iNrm_A3_Min
            iA4_Min = iNrm_A4_Min
            iP_Min = iNrm_P_Min
            iP1_Min = iNrm_P1_Min
            iP2_Min = iNrm_P2_Min
            iP3_Min = iNrm_P3_Min
            iP4_Min = iNrm_P4_Min
            iPF_Min = iNrm_PF_Min
            iPF1_Min = iNrm_PF1_Min
            iPF2_Min = iNrm_PF2_Min
            iPF3_Min = iNrm_PF3_Min
            iPF4_Min = iNrm_PF4_Min
            iS_Min = iNrm_S_Min
            iS1_Min = iNrm_S1_Min
            iS2_Min = iNrm_S2_Min
            iS3_Min = iNrm_S3_Min
            iS4_Min = iNrm_S4_Min
            iQ_Min = iNrm_Q_Min
            iQ1_Min = iNrm_Q1_Min
            iQ2_Min = iNrm_Q2_Min
            iQ3_Min = iNrm_Q3_Min
            iQ4_Min = iNrm_Q4_Min
        End If

        '変数初期化
        sUnit = ""
        sLine = ""
        ' bDataStart stays False through the header lines; the loop flips it once, on the line
        ' holding DATE,TIME, and never clears it.
        bDataStart = False
        dUnit = 0
        dWP_D = 0
        dWQ_D = 0
        dWS_D = 0
        dWP_N = 0
        dWQ_N = 0
        dWS_N = 0
        dWP_NightSta = 0
        dWQ_NightSta = 0
        dWS_NightSta = 0
        dWP_NightEnd = 0
        dWQ_NightEnd = 0
        dWS_NightEnd = 0
        dWP_Day = 0
        dWQ_Day = 0
        dWS_Day = 0
        dWP_DayBase = 0
        dWQ_DayBase = 0
        dWS_DayBase = 0
        dWP_DayEnd = 0
        dWQ_DayEnd = 0
        dWS_DayEnd = 0
        ' An empty sDateBfr means no date is open yet. The final close after the loop tests for
        ' this before adding anything to the weekday sums.
        sDateBfr = ""
        bDayTop = False
        ' bFirstData makes the first in-range row set the baselines and the open date once; it is
        ' cleared on that row and never set again.
        bFirstData = True
        ' Each weekday flag starts False, so a weekday with no closed date keeps its Prv_ values
        ' at CONST_VAL_NULL and does not mark its group as having data.
        bMon = False
        bTue = False
        bWed = False
        bThu = False
        bFri = False
        bSat = False
        bSun = False
        bWeekday = False
        bWeekend = False
        ' Sum and count pairs start at 0 for every item, including items whose column is 0 for
        ' this wiring.
        dP_Sum = 0
        iP_Cnt = 0
        dQ_Sum = 0
        iQ_Cnt = 0
        dS_Sum = 0
        iS_Cnt = 0
        dPF_Sum = 0
        iPF_Cnt = 0
        dV1_Sum = 0
        iV1_Cnt = 0
        dV2_Sum = 0
        iV2_Cnt = 0
        dV3_Sum = 0
        iV3_Cnt = 0
        dA1_Sum = 0
        iA1_Cnt = 0
        dA2_Sum = 0
        iA2_Cnt = 0
        dA3_Sum = 0
        iA3_Cnt = 0
        dA4_Sum = 0
        iA4_Cnt = 0
        dP1_Sum = 0
        iP1_Cnt = 0
        dP2_Sum = 0
        iP2_Cnt = 0
        dP3_Sum = 0
        iP3_Cnt = 0
        dP4_Sum = 0
        iP4_Cnt = 0
        dQ1_Sum = 0
        iQ1_Cnt = 0
        dQ2_Sum = 0
        iQ2_Cnt = 0
        dQ3_Sum = 0
        iQ3_Cnt = 0
        dQ4_Sum = 0
        iQ4_Cnt = 0
        dS1_Sum = 0
        iS1_Cnt = 0
        dS2_Sum = 0
        iS2_Cnt = 0
        dS3_Sum = 0
        iS3_Cnt = 0
        dS4_Sum = 0
        iS4_Cnt = 0
        dPF1_Sum = 0
        iPF1_Cnt = 0
        dPF2_Sum = 0
        iPF2_Cnt = 0
        dPF3_Sum = 0
        iPF3_Cnt = 0
        dPF4_Sum = 0
        iPF4_Cnt = 0
        ' Coefficients start at 0 here and are replaced after the loop only if the print settings
        ' supply a value that parses.
        dHeatDay = 0
        dHeatNight = 0
        dOilCoef = 0
        ' Totals start at CONST_DEF_MAX so the output stage can tell "no reading in range" from a
        ' real value.
        dWP_Total = CONST_DEF_MAX
        dWQ_Total = CONST_DEF_MAX
        dWS_Total = CONST_DEF_MAX
        ' The group averages are built with += in the weekday loop, so they must start at 0. The
        ' month averages and night shares are assigned outright later, so their start values are
        ' never read.
        dWP_WeekdayAvg = 0
        dWQ_WeekdayAvg = 0
        dWS_WeekdayAvg = 0
        dWP_WeekendAvg = 0
        dWQ_WeekendAvg = 0
        dWS_WeekendAvg = 0
        dWP_MonthAvg = 0
        dWQ_MonthAvg = 0
        dWS_MonthAvg = 0
        dWP_NightRate = 0
        dWQ_NightRate = 0
        dWS_NightRate = 0
        dWP_D_Mon = 0
        dWQ_D_Mon = 0
        dWS_D_Mon = 0
        dWP_D_Tue = 0
        dWQ_D_Tue = 0
        dWS_D_Tue = 0
        dWP_D_Wed = 0
        dWQ_D_Wed = 0
        dWS_D_Wed = 0
        dWP_D_Thu = 0
        dWQ_D_Thu = 0
        dWS_D_Thu = 0
        dWP_D_Fri = 0
        dWQ_D_Fri = 0
        dWS_D_Fri = 0
        dWP_D_Sat = 0
        dWQ_D_Sat = 0
        dWS_D_Sat = 0
        dWP_D_Sun = 0
        dWQ_D_Sun = 0
        dWS_D_Sun = 0
        dWP_N_Mon = 0
        dWQ_N_Mon = 0
        dWS_N_Mon = 0
        dWP_N_Tue = 0
        dWQ_N_Tue = 0
        dWS_N_Tue = 0
        dWP_N_Wed = 0
        dWQ_N_Wed = 0
        dWS_N_Wed = 0
        dWP_N_Thu = 0
        dWQ_N_Thu = 0
        dWS_N_Thu = 0
        dWP_N_Fri = 0
        dWQ_N_Fri = 0
        dWS_N_Fri = 0
        dWP_N_Sat = 0
        dWQ_N_Sat = 0
        dWS_N_Sat = 0
        dWP_N_Sun = 0
        dWQ_N_Sun = 0
        dWS_N_Sun = 0
        dOil_Weekday_D = 0
        dOil_Weekday_N = 0
        dOil_Weekend_D = 0
        dOil_Weekend_N = 0
        dCO2_Weekday_D = 0
        dCO2_Weekday_N = 0
        dCO2_Weekend_D = 0
        dCO2_Weekend_N = 0
        dWP_Weekday_D = 0
        dWP_Weekday_N = 0
        dWP_Weekend_D = 0
        dWP_Weekend_N = 0
        dPrice_Weekday_D = 0
        dPrice_Weekday_N = 0
        dPrice_Weekend_D = 0
        dPrice_Weekend_N = 0
        ' Max items start at CONST_DEF_MAX; Min and Avg items start at 9999999999.0. The unit
        ' scaling and output code test for these same literals as "no value", so a change here
        ' must be made there too. Math.Max only replaces the start value if CONST_DEF_MAX lies
        ' below every real reading. An average keeps its marker when no row in range parsed.
        dP_Max = CONST_DEF_MAX
        dP_Min = 9999999999.0
        dP_Avg = 9999999999.0
        dQ_Max = CONST_DEF_MAX
        dQ_Min = 9999999999.0
        dQ_Avg = 9999999999.0
        dS_Max = CONST_DEF_MAX
        dS_Min = 9999999999.0
        dS_Avg = 9999999999.0
        dPF_Max = CONST_DEF_MAX
        dPF_Min = 9999999999.0
        dPF_Avg = 9999999999.0
        dV1_Max = CONST_DEF_MAX
        dV1_Min = 9999999999.0
        dV1_Avg = 9999999999.0
        dV2_Max = CONST_DEF_MAX
        dV2_Min = 9999999999.0
        dV2_Avg = 9999999999.0
        dV3_Max = CONST_DEF_MAX
        dV3_Min = 9999999999.0
        dV3_Avg = 9999999999.0
        dA1_Max = CONST_DEF_MAX
        dA1_Min = 9999999999.0
        dA1_Avg = 9999999999.0
        dA2_Max = CONST_DEF_MAX
        dA2_Min = 9999999999.0
        dA2_Avg = 9999999999.0
        dA3_Max = CONST_DEF_MAX
        dA3_Min = 9999999999.0
        dA3_Avg = 9999999999.0
        dA4_Max = CONST_DEF_MAX
        dA4_Min = 9999999999.0
        dA4_Avg = 9999999999.0
        dP1_Max = CONST_DEF_MAX
        dP1_Min = 9999999999.0
        dP1_Avg = 9999999999.0
        dP2_Max = CONST_DEF_MAX
        dP2_Min = 9999999999.0
        dP2_Avg = 9999999999.0
        dP3_Max = CONST_DEF_MAX
        dP3_Min = 9999999999.0
        dP3_Avg = 9999999999.0
        dP4_Max = CONST_DEF_MAX
        dP4_Min = 9999999999.0
        dP4_Avg = 9999999999.0
        dQ1_Max = CONST_DEF_MAX
        dQ1_Min = 9999999999.0
        dQ1_Avg = 9999999999.0
        dQ2_Max = CONST_DEF_MAX
        dQ2_Min = 9999999999.0
        dQ2_Avg = 9999999999.0
        dQ3_Max = CONST_DEF_MAX
        dQ3_Min = 9999999999.0
        dQ3_Avg = 9999999999.0
        dQ4_Max = CONST_DEF_MAX
        dQ4_Min = 9999999999.0
        dQ4_Avg = 9999999999.0
        dS1_Max = CONST_DEF_MAX
        dS1_Min = 9999999999.0
        dS1_Avg = 9999999999.0
        dS2_Max = CONST_DEF_MAX
        dS2_Min = 9999999999.0
        dS2_Avg = 9999999999.0
        dS3_Max = CONST_DEF_MAX
        dS3_Min = 9999999999.0
        dS3_Avg = 9999999999.0
        dS4_Max = CONST_DEF_MAX
        dS4_Min = 9999999999.0
        dS4_Avg = 9999999999.0
        dPF1_Max = CONST_DEF_MAX
        dPF1_Min = 9999999999.0
        dPF1_Avg = 9999999999.0
        dPF2_Max = CONST_DEF_MAX
        dPF2_Min = 9999999999.0
        dPF2_Avg = 9999999999.0
        dPF3_Max = CONST_DEF_MAX
        dPF3_Min = 9999999999.0
        dPF3_Avg = 9999999999.0
        dPF4_Max = CONST_DEF_MAX
        dPF4_Min = 9999999999.0
        dPF4_Avg = 9999999999.0
        ' First values stay 0 unless the output start differs from the recording start, so the
        ' subtraction after the loop changes nothing when both starts match.
        dWP_First = 0
        dWQ_First = 0
        dWS_First = 0
        bNightCross = False
        ' bNightEndSet stays True past the first row only when the range starts at the recording
        ' start and the first row lies after the night start. The first-row block clears it in
        ' every other case.
        bNightEndSet = True
        ' bNightEndLate marks a crossing night whose end reading was taken after the night start
        ' instead of in the morning, which picks the late branch of the split.
        bNightEndLate = False
        ' bReset is passed to WP_Data_Check on every data row and read at the next date change to
        ' pick the reset handling.
        bReset = False
        ' NightTmp starts at 0, which is what the split reads if no earlier branch has set it.
        dWP_NightTmp = 0
        dWQ_NightTmp = 0
        dWS_NightTmp = 0
        ' Slot 0 of sMonth is written by the first data row that passes the field-count and WP
        ' checks.
        iMonthIdx = 0
        ' Two-slot ring holding the month text of the last two rows read. The month-span check
        ' after the loop uses it.
        sMonth = New String(1) {}
        sPrvWP = "0"
        sPrvWP2 = "0"
        sPrvWQ = "0"
        sPrvWQLead = "0"
        sPrvWQ2 = "0"
        sPrvWQLead2 = "0"
        sPrvWS = "0"
        sPrvWS2 = "0"
        ' sInterval stays empty unless the companion file has an INTERVAL line. The loop splits it
        ' on ":" and reads three parts for every row in range, so that line is required before any
        ' in-range row can be processed.
        sInterval = String.Empty
        sTimeNow = String.Empty
        sTimeNext = String.Empty

        ' SetIntegratedVal returns iWiring together with the cumulative-energy columns. iWiring
        ' indexes every column table, so it must lie in 0 to 10.
        iHeadCnt = WiringHeadCount()
        ' Must run before the loop: every counter read below indexes vData with the columns this
        ' call fills in, and every statistic indexes its table with iWiring.
        SetIntegratedVal(iColWP, iColWP2, iColWQ, iColWQLead, iColWQ2, iColWQLead2, iColWS, iColWS2, iWiring)

        ' Header times use an underscore between date and time; replacing it gives text CDate can
        ' read. sHeaderStop falls back to the file's last timestamp.
        sHeaderSta = Com6315.Header_Start.Replace("_", " ")
        ' Header_Stop, when present, gets the same underscore replacement as the start;
        ' sHeaderStop is only assigned here.
        If Com6315.Header_Stop <> "" Then
            sHeaderStop = Com6315.Header_Stop.Replace("_", " ")
        Else
            sHeaderStop = Prv_DataFile.FileDateTimeBtm
        End If

        ' Rebuilding each value from its short date and HH:mm:ss drops fractions of a second, so
        ' the range test works in whole seconds. The output start and end join the date from one
        ' picker with the time from another.
        dtHeaderSta = DateTime.Parse(CDate(sHeaderSta).ToShortDateString() & " " & CDate(sHeaderSta).ToString("HH:mm:ss"))
        dtFileEnd = DateTime.Parse(CDate(Prv_DataFile.FileDateTimeBtm).ToShortDateString() & " " & CDate(Prv_DataFile.FileDateTimeBtm).ToString("HH:mm:ss"))
        dtOutSta = DateTime.Parse(Dtp_PrtOutDate_Sta.Value.ToShortDateString() & " " & Dtp_PrtOutTime_Sta.Value.ToString("HH:mm:ss"))
        dtOutEnd = DateTime.Parse(Dtp_PrtOutDate_End.Value.ToShortDateString() & " " & Dtp_PrtOutTime_End.Value.ToString("HH:mm:ss"))

        ' 週末日数
        iWeekendDays = CInt(SelectedComboKey(Cmb_WeekEnd_End)) - CInt(SelectedComboKey(Cmb_WeekEnd_Sta)) + 1
        ' Weekend length counted with wraparound across the week: keys 6 to 7 give 2, and keys 7
        ' to 1 give 7 - 6, that is 1 - 7 + 1 = -5, which becomes 2 here.
        If iWeekendDays < 1 Then
            iWeekendDays = iWeekendDays + 7
        End If

        ' Year and month of the two date pickers as yyyyMM integers: year times 100 plus month, so
        ' integer division by 100 gives the year and Mod 100 the month.
        iEndYM = CInt(Dtp_PrtOutDate_End.Value.ToString("yyyyMM"))
        iStaYM = CInt(Dtp_PrtOutDate_Sta.Value.ToString("yyyyMM"))
        ' Month count from yyyyMM integers, counted across years: months 1 to 3 give 3, and
        ' December to January of the next year gives 2.
        iMonthSpan = (iEndYM \ 100 - iStaYM \ 100) * 12 + (iEndYM Mod 100 - iStaYM Mod 100) + 1

        ' 夜間時間帯
        sNightSta = Dtp_NightTime_Sta.Value.ToString("HH:mm") & ":00"
        sNightEnd = Dtp_NightTime_End.Value.ToString("HH:mm") & ":00"

        ' Every output starts as CONST_VAL_NULL. Later code overwrites only the figures it can
        ' compute, and the rest keep that marker.
        Prv_WP = CONST_VAL_NULL
        Prv_WQ = CONST_VAL_NULL
        Prv_WS = CONST_VAL_NULL
        Prv_WP_Weekday_avg = CONST_VAL_NULL
        Prv_WQ_Weekday_avg = CONST_VAL_NULL
        Prv_WS_Weekday_avg = CONST_VAL_NULL
        Prv_WP_Weekend_avg = CONST_VAL_NULL
        Prv_WQ_Weekend_avg = CONST_VAL_NULL
        Prv_WS_Weekend_avg = CONST_VAL_NULL
        Prv_WP_Month_avg = CONST_VAL_NULL
        Prv_WQ_Month_avg = CONST_VAL_NULL
        Prv_WS_Month_avg = CONST_VAL_NULL
        Prv_WP_Night = CONST_VAL_NULL
        Prv_WQ_Night = CONST_VAL_NULL
        Prv_WS_Night = CONST_VAL_NULL
        Prv_WP_D_Mon = CONST_VAL_NULL
        Prv_WQ_D_Mon = CONST_VAL_NULL
        Prv_WS_D_Mon = CONST_VAL_NULL
        Prv_WP_D_Tue = CONST_VAL_NULL
        Prv_WQ_D_Tue = CONST_VAL_NULL
        Prv_WS_D_Tue = CONST_VAL_NULL
        Prv_WP_D_Wed = CONST_VAL_NULL
        Prv_WQ_D_Wed = CONST_VAL_NULL
        Prv_WS_D_Wed = CONST_VAL_NULL
        Prv_WP_D_Thu = CONST_VAL_NULL
        Prv_WQ_D_Thu = CONST_VAL_NULL
        Prv_WS_D_Thu = CONST_VAL_NULL
        Prv_WP_D_Fri = CONST_VAL_NULL
        Prv_WQ_D_Fri = CONST_VAL_NULL
        Prv_WS_D_Fri = CONST_VAL_NULL
        Prv_WP_D_Sat = CONST_VAL_NULL
        Prv_WQ_D_Sat = CONST_VAL_NULL
        Prv_WS_D_Sat = CONST_VAL_NULL
        Prv_WP_D_Sun = CONST_VAL_NULL
        Prv_WQ_D_Sun = CONST_VAL_NULL
        Prv_WS_D_Sun = CONST_VAL_NULL
        Prv_WP_N_Mon = CONST_VAL_NULL
        Prv_WQ_N_Mon = CONST_VAL_NULL
        Prv_WS_N_Mon = CONST_VAL_NULL
        Prv_WP_N_Tue = CONST_VAL_NULL
        Prv_WQ_N_Tue = CONST_VAL_NULL
        Prv_WS_N_Tue = CONST_VAL_NULL
        Prv_WP_N_Wed = CONST_VAL_NULL
        Prv_WQ_N_Wed = CONST_VAL_NULL
        Prv_WS_N_Wed = CONST_VAL_NULL
        Prv_WP_N_Thu = CONST_VAL_NULL
        Prv_WQ_N_Thu = CONST_VAL_NULL
        Prv_WS_N_Thu = CONST_VAL_NULL
        Prv_WP_N_Fri = CONST_VAL_NULL
        Prv_WQ_N_Fri = CONST_VAL_NULL
        Prv_WS_N_Fri = CONST_VAL_NULL
        Prv_WP_N_Sat = CONST_VAL_NULL
        Prv_WQ_N_Sat = CONST_VAL_NULL
        Prv_WS_N_Sat = CONST_VAL_NULL
        Prv_WP_N_Sun = CONST_VAL_NULL
        Prv_WQ_N_Sun = CONST_VAL_NULL
        Prv_WS_N_Sun = CONST_VAL_NULL
        Prv_OIL_Weekday_D = CONST_VAL_NULL
        Prv_OIL_Weekday_N = CONST_VAL_NULL
        Prv_OIL_Weekend_D = CONST_VAL_NULL
        Prv_OIL_Weekend_N = CONST_VAL_NULL
        Prv_CO2_Weekday_D = CONST_VAL_NULL
        Prv_CO2_Weekday_N = CONST_VAL_NULL
        Prv_CO2_Weekend_D = CONST_VAL_NULL
        Prv_CO2_Weekend_N = CONST_VAL_NULL
        Prv_OIL_GOKEI = CONST_VAL_NULL
        Prv_CO2_GOKEI = CONST_VAL_NULL
        Prv_WP_Weekday_D = CONST_VAL_NULL
        Prv_WP_Weekday_N = CONST_VAL_NULL
        Prv_WP_Weekend_D = CONST_VAL_NULL
        Prv_WP_Weekend_N = CONST_VAL_NULL
        Prv_Kin_Weekday_D = CONST_VAL_NULL
        Prv_Kin_Weekday_N = CONST_VAL_NULL
        Prv_Kin_Weekend_D = CONST_VAL_NULL
        Prv_Kin_Weekend_N = CONST_VAL_NULL
        Prv_WP_GOKEI = CONST_VAL_NULL
        Prv_Kin_GOKEI = CONST_VAL_NULL

        ' The total P, Q, S and PF items always start as CONST_VAL_NULL, even for wiring 10, whose
        ' table entries are 0.
        Prv_P_max = CONST_VAL_NULL
        Prv_P_min = CONST_VAL_NULL
        Prv_P_avg = CONST_VAL_NULL
        Prv_Q_max = CONST_VAL_NULL
        Prv_Q_min = CONST_VAL_NULL
        Prv_Q_avg = CONST_VAL_NULL
        Prv_S_max = CONST_VAL_NULL
        Prv_S_min = CONST_VAL_NULL
        Prv_S_avg = CONST_VAL_NULL
        Prv_PF_max = CONST_VAL_NULL
        Prv_PF_min = CONST_VAL_NULL
        Prv_PF_avg = CONST_VAL_NULL

        ' An item whose column index is 0 for this wiring starts as CONST_VAL_INVISIBLE instead.
        ' The output block can still overwrite it if its figure moved off the marker.
        Prv_V1_max = IIf(0 < iV1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V1_min = IIf(0 < iV1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V1_avg = IIf(0 < iV1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V2_max = IIf(0 < iV2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V2_min = IIf(0 < iV2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V2_avg = IIf(0 < iV2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V3_max = IIf(0 < iV3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V3_min = IIf(0 < iV3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_V3_avg = IIf(0 < iV3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)

        ' IIf evaluates both results and returns Object; with Option Strict Off the Object is
        ' converted back to the type of the Prv_ field on assignment.
        Prv_A1_max = IIf(0 < iA1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A1_min = IIf(0 < iA1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A1_avg = IIf(0 < iA1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A2_max = IIf(0 < iA2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A2_min = IIf(0 < iA2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A2_avg = IIf(0 < iA2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A3_max = IIf(0 < iA3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A3_min = IIf(0 < iA3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A3_avg = IIf(0 < iA3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A4_max = IIf(0 < iA4_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A4_min = IIf(0 < iA4_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_A4_avg = IIf(0 < iA4_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        ' Per-phase power items: for wiring 0 every one of them starts as CONST_VAL_INVISIBLE,
        ' since its entries are 0 in both layouts.
        Prv_P1_max = IIf(0 < iP1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P1_min = IIf(0 < iP1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P1_avg = IIf(0 < iP1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P2_max = IIf(0 < iP2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P2_min = IIf(0 < iP2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P2_avg = IIf(0 < iP2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P3_max = IIf(0 < iP3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P3_min = IIf(0 < iP3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P3_avg = IIf(0 < iP3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P4_max = IIf(0 < iP4_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P4_min = IIf(0 < iP4_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_P4_avg = IIf(0 < iP4_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        ' Wiring 10 also hides every per-phase Q, S and PF item here, since all of its power
        ' entries are 0.
        Prv_Q1_max = IIf(0 < iQ1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q1_min = IIf(0 < iQ1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q1_avg = IIf(0 < iQ1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q2_max = IIf(0 < iQ2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q2_min = IIf(0 < iQ2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q2_avg = IIf(0 < iQ2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q3_max = IIf(0 < iQ3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q3_min = IIf(0 < iQ3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q3_avg = IIf(0 < iQ3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q4_max = IIf(0 < iQ4_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q4_min = IIf(0 < iQ4_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_Q4_avg = IIf(0 < iQ4_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S1_max = IIf(0 < iS1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S1_min = IIf(0 < iS1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S1_avg = IIf(0 < iS1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S2_max = IIf(0 < iS2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S2_min = IIf(0 < iS2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S2_avg = IIf(0 < iS2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S3_max = IIf(0 < iS3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S3_min = IIf(0 < iS3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S3_avg = IIf(0 < iS3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S4_max = IIf(0 < iS4_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S4_min = IIf(0 < iS4_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_S4_avg = IIf(0 < iS4_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)

        ' For wirings 1 and 4, whose tables give only two phases, PF3 and PF4 start hidden.
        Prv_PF1_max = IIf(0 < iPF1_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF1_min = IIf(0 < iPF1_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF1_avg = IIf(0 < iPF1_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF2_max = IIf(0 < iPF2_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF2_min = IIf(0 < iPF2_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF2_avg = IIf(0 < iPF2_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF3_max = IIf(0 < iPF3_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF3_min = IIf(0 < iPF3_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF3_avg = IIf(0 < iPF3_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF4_max = IIf(0 < iPF4_Max(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF4_min = IIf(0 < iPF4_Min(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)
        Prv_PF4_avg = IIf(0 < iPF4_Avg(iWiring), CONST_VAL_NULL, CONST_VAL_INVISIBLE)

        ' The bar maximum is the record count of the data file. The value set per line counts
        ' every line read, header lines included.
        Sts_Msg.Text = My.Resources.IngComp
        Prv_ProgBar.Minimum = 0
        Prv_ProgBar.Maximum = Prv_DataFile.FileRec

        Prv_ProgBar.Clear()

        ' The interval comes from a companion file in the same folder. Its name is the data file
        ' name with the first four characters replaced by INIS, and the same extension. The base
        ' name must be at least four characters long, or Substring throws.
        sDirName = System.IO.Path.GetDirectoryName(Prv_DataFile.FileName)
        sFileName = System.IO.Path.GetFileNameWithoutExtension(Prv_DataFile.FileName)
        ' Example: a data file ABCD0012.csv gives the base name ABCD0012, then 0012 after dropping
        ' four characters, and the companion path becomes the same folder plus INIS0012.csv.
        sFileName = sFileName.Substring(4, sFileName.Length - 4)
        sExt = System.IO.Path.GetExtension(Prv_DataFile.FileName)

        ' DirectorySeparatorChar joins folder and name; the extension is the data file's own,
        ' leading dot included, so the companion file must share it.
        sFilePath = sDirName & System.IO.Path.DirectorySeparatorChar & "INIS" & sFileName & sExt

        ' INTERVAL取得
        srFile = New System.IO.StreamReader(sFilePath, System.Text.Encoding.Default)

        ' The whole companion file is read; if several lines start with INTERVAL, the last one
        ' sets the interval.
        Do While Not srFile.EndOfStream
            sLine = srFile.ReadLine()
            If sLine.StartsWith("INTERVAL") Then
                ' The value is the third comma field, kept with its leading apostrophe, which is
                ' why every Case text starts with one. The line must hold at least three fields,
                ' or the index throws.
                vParts = Split(sLine, ",")
                sInterval = vParts(2)
                ' Short and long spellings map to the same HH:mm:ss text, and every result splits
                ' into exactly three numeric parts for the next-row time.
                Select Case sInterval
                    Case "'1S", "'1 sec."
                        sInterval = "00:00:01"
                    Case "'2S", "'2 sec."
                        sInterval = "00:00:02"
                    Case "'5S", "'5 sec."
                        sInterval = "00:00:05"
                    Case "'10S", "'10 sec."
                        sInterval = "00:00:10"
                    Case "'15S", "'15 sec."
                        sInterval = "00:00:15"
                    Case "'20S", "'20 sec."
                        sInterval = "00:00:20"
                    Case "'30S", "'30 sec."
                        sInterval = "00:00:30"
                    Case "'1M", "'1 min."
                        sInterval = "00:01:00"
                    Case "'2M", "'2 min."
                        sInterval = "00:02:00"
                    Case "'5M", "'5 min."
                        sInterval = "00:05:00"
                    Case "'10M", "'10 min."
                        sInterval = "00:10:00"
                    Case "'15M", "'15 min."
                        sInterval = "00:15:00"
                    Case "'20M", "'20 min."
                        sInterval = "00:20:00"
                    Case "'30M", "'30 min."
                        sInterval = "00:30:00"
                    Case "'1H", "'1 hour"
                        sInterval = "01:00:00"
                    ' Two hours has only the long spelling here; a short spelling of it would take
                    ' the Case Else value.
                    Case "'2 hour"
                        sInterval = "02:00:00"
                    Case Else
                        ' Any text not listed, including a value without the apostrophe, falls
                        ' back to three seconds.
                        sInterval = "00:00:03"
                End Select
            End If
        Loop
        ' The companion file is fully read and closed before the data file is opened on the same
        ' variable.
        srFile.Close()

        '読込みストリームオープン
        srFile = New System.IO.StreamReader(Prv_DataFile.FileName, System.Text.Encoding.Default)

        ' Only the data-file read is inside Try; the Catch below releases the reader and hands the
        ' failure back to the caller.
        Try
            ' 夜間が日付を跨ぐか
            If sNightSta > sNightEnd Then
                ' A start after the end as text, such as 22:00:00 to 06:00:00, marks a night
                ' across midnight. Equal bounds count as not crossing, and so does 01:00:00 to
                ' 05:00:00.
                bNightCross = True
            Else
                bNightCross = False
            End If

            'ファイル終端まで検索
            Do While Not srFile.EndOfStream
                ' iLine is not assigned before the loop and starts at 0 as a local Integer, so the
                ' first line read, header included, sets the bar to 1.
                iLine = iLine + 1

                'プログレスバーを加算
                Prv_ProgBar.Value = iLine
                'レコード読込み
                sLine = srFile.ReadLine()
                '状態管理フラグがFALSE:データ開始行を取得する
                If Not bDataStart Then
                    ' Lines up to and including the one holding DATE,TIME, are header. Only the
                    ' lines after it are split as data.
                    If sLine.IndexOf("DATE,TIME,") >= 0 Then
                        bDataStart = True
                    End If
                Else
                    ' Field 0 is the date and field 1 the time; the column tables index into this
                    ' array.
                    vData = Split(sLine, ",")
                    ' Field count without the date and time columns. Shorter rows and rows refused
                    ' by WP_Data_Check are skipped whole, month tracking included. This method
                    ' only ever clears bReset, so a True value can only come from WP_Data_Check.
                    iColCnt = vData.Length - 2

                    If iColCnt >= iHeadCnt - 1 AndAlso WP_Data_Check(vData(iColWP), bReset) Then

                        ' Current counter readings, with the sign dropped. A field that does not
                        ' parse leaves the previous row's value in place. The WQ reading is WQ
                        ' plus WQLead.
                        If Utl_TryParseDouble(vData(iColWP), dData) Then
                            dWP_Now = Math.Abs(dData)
                        End If
                        If Utl_TryParseDouble(vData(iColWQ), dData) Then
                            dWQ_Now = Math.Abs(dData)
                        End If
                        If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                            dWQ_Now += Math.Abs(dData)
                        End If
                        If Utl_TryParseDouble(vData(iColWS), dData) Then
                            dWS_Now = Math.Abs(dData)
                        End If

                        ' Characters 6 and 7 of the date column give the month when the date has a
                        ' four-digit year and one-character separators. Rows outside the range are
                        ' recorded too, including the row that ends the read.
                        sMonth(iMonthIdx) = Mid(vData(0), 6, 2)
                        ' Slots alternate 0, 1, 0, 1, so after the loop the two slots hold the
                        ' last two rows in some order.
                        If iMonthIdx = 0 Then
                            iMonthIdx = 1
                        ElseIf iMonthIdx = 1 Then
                            iMonthIdx = 0
                        End If

                        ' A row whose date and time do not parse is skipped, though its month is
                        ' already recorded.
                        If DateTime.TryParse(vData(0) & " " & vData(1), dtRow) Then

                            ' Both ends are inclusive. Rows before the output start fall through
                            ' every block below, but their counter readings and month text were
                            ' already taken above, so dW*_Now reflects them.
                            If dtRow >= dtOutSta And dtRow <= dtOutEnd Then

                                ' First row in range. sDateBfr starts as the date part of the
                                ' header start, not as this row's date. When the range starts on a
                                ' later date, this row itself runs the date-change block below.
                                ' That string test also needs the header's first 10 characters to
                                ' be written exactly like the date column.
                                If bFirstData Then
                                    sDateBfr = Mid(sHeaderSta, 1, 10)
                                    ' When the output starts after the recording start, this row's
                                    ' readings become the baseline for the date, the night end and
                                    ' the total, so use before the range is not counted. When both
                                    ' starts match, the baselines stay 0 and the counters count
                                    ' from zero.
                                    If dtHeaderSta <> dtOutSta Then
                                        If Utl_TryParseDouble(vData(iColWP), dData) Then
                                            dData = Math.Abs(dData)
                                            dWP_DayBase = dData
                                            dWP_NightEnd = dData
                                            dWP_First = dData
                                        End If
                                        If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                            dData = Math.Abs(dData)
                                            dWQ_DayBase = dData
                                            dWQ_NightEnd = dData
                                            dWQ_First = dData
                                            If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                                dData = Math.Abs(dData)
                                                dWQ_DayBase += dData
                                                dWQ_NightEnd += dData
                                                dWQ_First += dData
                                            End If
                                        End If
                                        If Utl_TryParseDouble(vData(iColWS), dData) Then
                                            dData = Math.Abs(dData)
                                            dWS_DayBase = dData
                                            dWS_NightEnd = dData
                                            dWS_First = dData
                                        End If
                                        ' The first row opens its date as not yet in its night, so
                                        ' a night start passed later on that same date is still
                                        ' recorded.
                                        bDayTop = True
                                        ' No night-end reading has been taken yet for this partial
                                        ' first date.
                                        bNightEndSet = False
                                    End If
                                    ' Cleared here so the baseline block and the header date
                                    ' assignment run once per call.
                                    bFirstData = False
                                    ' A first row at or before the night start opens its date as
                                    ' not yet in its night, the same state a date change sets.
                                    If vData(1) <= sNightSta Then
                                        bDayTop = True
                                        bNightEndSet = False
                                    End If
                                End If

                                ' 日付が変わった場合
                                If vData(0) <> sDateBfr Then
                                    ' Reached only when the first-row block left sDateBfr empty,
                                    ' which needs an empty header start. This row then just opens
                                    ' its date and nothing is closed.
                                    If sDateBfr = "" Then
                                        sDateBfr = vData(0)
                                    Else
                                        ' First half of the split, worked out before the closing
                                        ' reading is read. The flags describe the closed date.
                                        ' bDayTop False means its night start was passed.
                                        ' bNightEndSet True means a night-end reading was taken on
                                        ' it.
                                        If bNightCross Then
                                            If Not bDayTop And bNightEndSet Then
                                                ' Crossing night with both bounds on the closed
                                                ' date: the day part is the use from the morning
                                                ' night end to the evening night start. A morning
                                                ' end of 1050 and an evening start of 1210 give 160.
                                                dWP_D = dWP_NightSta - dWP_NightEnd
                                                dWQ_D = dWQ_NightSta - dWQ_NightEnd
                                                dWS_D = dWS_NightSta - dWS_NightEnd
                                            ElseIf Not bDayTop And bNightEndLate Then
                                                ' Crossing night whose end was only taken after the
                                                ' night start: the night part runs from the night
                                                ' start up to this row.
                                                dWP_NightTmp = dWP_Now - dWP_NightSta
                                                dWQ_NightTmp = dWQ_Now - dWQ_NightSta
                                                dWS_NightTmp = dWS_Now - dWS_NightSta
                                            End If
                                        Else
                                            ' Non-crossing night: the night part is end minus
                                            ' start. Both are equal when no row fell inside the
                                            ' window, so the night part is 0.
                                            dWP_NightTmp = dWP_NightEnd - dWP_NightSta
                                            dWQ_NightTmp = dWQ_NightEnd - dWQ_NightSta
                                            dWS_NightTmp = dWS_NightEnd - dWS_NightSta
                                        End If

                                        ' The closing reading is this row's counter values. After
                                        ' a reset it is taken from dW*_Now, which was read at the
                                        ' top of this row.
                                        If Not bReset Then
                                            If Utl_TryParseDouble(vData(iColWP), dData) Then
                                                dWP_DayEnd = Math.Abs(dData)
                                            End If
                                            If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                                dWQ_DayEnd = Math.Abs(dData)
                                            End If
                                            If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                                dWQ_DayEnd += Math.Abs(dData)
                                            End If
                                            If Utl_TryParseDouble(vData(iColWS), dData) Then
                                                dWS_DayEnd = Math.Abs(dData)
                                            End If
                                        Else
                                            dWP_DayEnd = dWP_Now
                                            dWQ_DayEnd = dWQ_Now
                                            dWS_DayEnd = dWS_Now
                                        End If

                                        ' After a reset date change the base is 0, so the next
                                        ' close gives the use since the counter restarted: a base
                                        ' of 0 and an end of 75 give 75.
                                        dWP_Day = dWP_DayEnd - dWP_DayBase
                                        dWQ_Day = dWQ_DayEnd - dWQ_DayBase
                                        dWS_Day = dWS_DayEnd - dWS_DayBase

                                        ' Second half of the split. For a crossing night whose
                                        ' morning end was seen on the closed date, night = whole
                                        ' use minus the day part. With a whole use of 240 and a
                                        ' day part of 160, night is 80. In the other flag
                                        ' combinations, night is NightTmp and day is the remainder
                                        ' of the whole use.
                                        If bNightCross Then
                                            If Not bDayTop And bNightEndSet Then
                                                dWP_N = dWP_Day - dWP_D
                                                dWQ_N = dWQ_Day - dWQ_D
                                                dWS_N = dWS_Day - dWS_D
                                            ElseIf Not bDayTop And bNightEndLate Then
                                                ' Late night end: the night part is NightTmp from
                                                ' the first half and the day part is the rest, so a
                                                ' whole use of 240 with a night part of 70 leaves
                                                ' 170 for the day.
                                                dWP_D = dWP_Day - dWP_NightTmp
                                                dWQ_D = dWQ_Day - dWQ_NightTmp
                                                dWS_D = dWS_Day - dWS_NightTmp
                                                dWP_N = dWP_NightTmp
                                                dWQ_N = dWQ_NightTmp
                                                dWS_N = dWS_NightTmp
                                            ElseIf bDayTop And Not bNightEndSet Then
                                                ' The date never passed its night start and took no
                                                ' night-end reading. The split uses NightTmp as it
                                                ' stands when this close runs.
                                                dWP_D = dWP_Day - dWP_NightTmp
                                                dWQ_D = dWQ_Day - dWQ_NightTmp
                                                dWS_D = dWS_Day - dWS_NightTmp
                                                dWP_N = dWP_NightTmp
                                                dWQ_N = dWQ_NightTmp
                                                dWS_N = dWS_NightTmp
                                            ElseIf Not bDayTop And Not bNightEndSet Then
                                                ' The night start was passed, but neither a morning
                                                ' nor a late night end was taken; the split again
                                                ' uses NightTmp as it stands.
                                                dWP_D = dWP_Day - dWP_NightTmp
                                                dWQ_D = dWQ_Day - dWQ_NightTmp
                                                dWS_D = dWS_Day - dWS_NightTmp
                                                dWP_N = dWP_NightTmp
                                                dWQ_N = dWQ_NightTmp
                                                dWS_N = dWS_NightTmp
                                            ElseIf bDayTop And bNightEndSet Then
                                                ' Morning end taken but night start not reached:
                                                ' night is the whole use minus the D values as they
                                                ' stand when this close runs, and NightTmp is
                                                ' updated to that night part.
                                                dWP_NightTmp = dWP_Day - dWP_D
                                                dWQ_NightTmp = dWQ_Day - dWQ_D
                                                dWS_NightTmp = dWS_Day - dWS_D
                                                dWP_N = dWP_NightTmp
                                                dWQ_N = dWQ_NightTmp
                                                dWS_N = dWS_NightTmp
                                            End If
                                        Else
                                            ' Non-crossing night: the day part is the whole use
                                            ' minus the night window.
                                            dWP_D = dWP_Day - dWP_NightTmp
                                            dWQ_D = dWQ_Day - dWQ_NightTmp
                                            dWS_D = dWS_Day - dWS_NightTmp
                                            dWP_N = dWP_NightTmp
                                            dWQ_N = dWQ_NightTmp
                                            dWS_N = dWS_NightTmp
                                        End If

                                        ' Weekday of the date being closed, not of this row.
                                        Select Case CDate(sDateBfr).DayOfWeek
                                            Case DayOfWeek.Sunday
                                                dWP_D_Sun += dWP_D
                                                dWQ_D_Sun += dWQ_D
                                                dWS_D_Sun += dWS_D
                                                dWP_N_Sun += dWP_N
                                                dWQ_N_Sun += dWQ_N
                                                dWS_N_Sun += dWS_N
                                                ' Only a closed date sets these flags, so a weekday
                                                ' whose rows never reached a date change or the
                                                ' final close prints nothing.
                                                bSun = True
                                            Case DayOfWeek.Monday
                                                dWP_D_Mon += dWP_D
                                                dWQ_D_Mon += dWQ_D
                                                dWS_D_Mon += dWS_D
                                                dWP_N_Mon += dWP_N
                                                dWQ_N_Mon += dWQ_N
                                                dWS_N_Mon += dWS_N
                                                bMon = True
                                            Case DayOfWeek.Tuesday
                                                dWP_D_Tue += dWP_D
                                                dWQ_D_Tue += dWQ_D
                                                dWS_D_Tue += dWS_D
                                                dWP_N_Tue += dWP_N
                                                dWQ_N_Tue += dWQ_N
                                                dWS_N_Tue += dWS_N
                                                bTue = True
                                            Case DayOfWeek.Wednesday
                                                dWP_D_Wed += dWP_D
                                                dWQ_D_Wed += dWQ_D
                                                dWS_D_Wed += dWS_D
                                                dWP_N_Wed += dWP_N
                                                dWQ_N_Wed += dWQ_N
                                                dWS_N_Wed += dWS_N
                                                bWed = True
                                            Case DayOfWeek.Thursday
                                                dWP_D_Thu += dWP_D
                                                dWQ_D_Thu += dWQ_D
                                                dWS_D_Thu += dWS_D
                                                dWP_N_Thu += dWP_N
                                                dWQ_N_Thu += dWQ_N
                                                dWS_N_Thu += dWS_N
                                                bThu = True
                                            Case DayOfWeek.Friday
                                                dWP_D_Fri += dWP_D
                                                dWQ_D_Fri += dWQ_D
                                                dWS_D_Fri += dWS_D
                                                dWP_N_Fri += dWP_N
                                                dWQ_N_Fri += dWQ_N
                                                dWS_N_Fri += dWS_N
                                                bFri = True
                                            Case DayOfWeek.Saturday
                                                dWP_D_Sat += dWP_D
                                                dWQ_D_Sat += dWQ_D
                                                dWS_D_Sat += dWS_D
                                                dWP_N_Sat += dWP_N
                                                dWQ_N_Sat += dWQ_N
                                                dWS_N_Sat += dWS_N
                                                bSat = True
                                        End Select

                                        ' The closing reading becomes the base of the next date.
                                        ' After a counter reset the next base is 0, because the
                                        ' counter restarts. The closed date's end reading is then
                                        ' carried in dW*_ResetOfs, so the overall total still
                                        ' includes it.
                                        If Not bReset Then
                                            dWP_DayBase = dWP_DayEnd
                                            dWQ_DayBase = dWQ_DayEnd
                                            dWS_DayBase = dWS_DayEnd
                                            ' The new date starts outside its night and without a
                                            ' night-end reading, so its night start and night end
                                            ' are looked for again.
                                            bDayTop = True
                                            bNightEndSet = False
                                            ' The date text of this row becomes the open date,
                                            ' which the next date change compares against.
                                            sDateBfr = vData(0)
                                            bNightEndSet = False
                                        Else
                                            dWP_DayBase = 0
                                            dWQ_DayBase = 0
                                            dWS_DayBase = 0
                                            bDayTop = True
                                            bNightEndSet = False
                                            sDateBfr = vData(0)
                                            bNightEndSet = False
                                            ' Offsets add up over the run, one closing reading per
                                            ' reset that lands on a date change.
                                            dWP_ResetOfs += dWP_DayEnd
                                            dWQ_ResetOfs += dWQ_DayEnd
                                            dWS_ResetOfs += dWS_DayEnd
                                        End If
                                    End If
                                End If

                                ' bReset only acts on the date change of this same row. It is
                                ' cleared for every row in range, so a reset flagged on any row
                                ' that is not the first of a date never reaches the offsets.
                                bReset = False

                                ' 次レコードの時刻
                                vParts = sInterval.Split(":"c)
                                ' CDate on the time field alone must succeed, even though the date
                                ' and time already parsed together above; a time it cannot read
                                ' throws and ends the read through the Catch.
                                dtRowTime = CDate(vData(1))
                                ' The interval text splits into hour, minute and second: 00:05:00
                                ' gives 0, 5 and 0, each added in turn.
                                dtNextTime = dtRowTime.AddHours(CDbl(vParts(0)))
                                dtNextTime = dtNextTime.AddMinutes(CDbl(vParts(1)))
                                dtNextTime = dtNextTime.AddSeconds(CDbl(vParts(2)))
                                ' sTimeNow is the row time normalised to HH:mm:ss. sTimeNext wraps
                                ' past midnight because only its time text is kept: 23:58:00 with
                                ' a five-minute interval gives 00:03:00.
                                sTimeNow = dtRowTime.ToString("HH:mm:ss")
                                sTimeNext = dtNextTime.ToString("HH:mm:ss")

                                ' 夜間開始
                                If vData(1) > sNightSta And bDayTop Then
                                    ' The night-start reading is the previous saved row's
                                    ' counters, taken on the first row whose time is past the
                                    ' start. With a 22:00:00 start and rows at 22:00 and 22:05,
                                    ' the row at 22:00 is not past it, so its reading becomes the
                                    ' start when the 22:05 row arrives.
                                    If Utl_TryParseDouble(sPrvWP, dData) Then
                                        dWP_NightSta = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWQ, dData) Then
                                        dWQ_NightSta = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWQLead, dData) Then
                                        dWQ_NightSta += Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWS, dData) Then
                                        dWS_NightSta = Math.Abs(dData)
                                    End If
                                    ' For a non-crossing night the end begins at the start
                                    ' reading, and rows inside the window then move it forward.
                                    If Not bNightCross Then
                                        dWP_NightEnd = dWP_NightSta
                                        dWQ_NightEnd = dWQ_NightSta
                                        dWS_NightEnd = dWS_NightSta
                                    End If
                                    ' Clearing bDayTop makes the night start fire only once per
                                    ' date; only a date change or the first-row block sets it
                                    ' again.
                                    bDayTop = False
                                End If

                                ' 夜間終了
                                If bNightCross Then
                                    ' Crossing night: every row at or before the end time on the
                                    ' open date overwrites the morning end, so the last such row
                                    ' wins. With an end of 06:00:00, rows at 05:55 and 06:00 leave
                                    ' the 06:00 reading.
                                    If vData(1) <= sNightEnd Then
                                        If Utl_TryParseDouble(vData(iColWP), dData) Then
                                            dWP_NightEnd = Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                            dWQ_NightEnd = Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                            dWQ_NightEnd += Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWS), dData) Then
                                            dWS_NightEnd = Math.Abs(dData)
                                        End If
                                        ' Marks the morning end as taken for this date; a date
                                        ' change clears it again.
                                        bNightEndSet = True
                                    ElseIf Not bDayTop And Not bNightEndSet Then
                                        ' After the night start, on a date with no morning end,
                                        ' each following row overwrites the end reading, so the
                                        ' last in-range row of the date holds it when the date
                                        ' closes.
                                        If Utl_TryParseDouble(vData(iColWP), dData) Then
                                            dWP_NightEnd = Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                            dWQ_NightEnd = Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                            dWQ_NightEnd += Math.Abs(dData)
                                        End If
                                        If Utl_TryParseDouble(vData(iColWS), dData) Then
                                            dWS_NightEnd = Math.Abs(dData)
                                        End If
                                        ' Switches later closes to the late branch of the split.
                                        bNightEndLate = True
                                    End If
                                ElseIf vData(1) > sNightSta And vData(1) <= sNightEnd Then
                                    ' Non-crossing night: rows strictly after the start and at or
                                    ' before the end move the end reading forward. With a window
                                    ' of 12:00:00 to 13:00:00, rows at 12:30 and 13:00 both update
                                    ' it and the 13:00 reading stays.
                                    If Utl_TryParseDouble(vData(iColWP), dData) Then
                                        dWP_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                        dWQ_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                        dWQ_NightEnd += Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWS), dData) Then
                                        dWS_NightEnd = Math.Abs(dData)
                                    End If
                                    bNightEndSet = True
                                ElseIf sTimeNow <= sNightSta AndAlso sTimeNext > sNightSta AndAlso sTimeNow <= sNightEnd AndAlso sTimeNext > sNightEnd Then
                                    ' Window narrower than one interval: this row lies at or
                                    ' before both bounds while the next expected row lies past
                                    ' both, so this row's reading becomes the end. A 12:00:00 to
                                    ' 12:03:00 window with rows at 11:59:00 and 12:04:00 takes the
                                    ' 11:59 reading.
                                    If Utl_TryParseDouble(vData(iColWP), dData) Then
                                        dWP_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                        dWQ_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                        dWQ_NightEnd += Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(vData(iColWS), dData) Then
                                        dWS_NightEnd = Math.Abs(dData)
                                    End If
                                    bNightEndSet = True
                                End If

                                ' 前レコード値の退避
                                If Trim(vData(iColWP)) <> "TZBG" Then
                                    ' Normal rows save all eight counter texts for the next row's
                                    ' night-start step and for the skip-text case below.
                                    sPrvWP = vData(iColWP)
                                    sPrvWP2 = vData(iColWP2)
                                    sPrvWQ = vData(iColWQ)
                                    sPrvWQLead = vData(iColWQLead)
                                    sPrvWQ2 = vData(iColWQ2)
                                    sPrvWQLead2 = vData(iColWQLead2)
                                    sPrvWS = vData(iColWS)
                                    sPrvWS2 = vData(iColWS2)
                                ElseIf sNightEnd >= sTimeNow AndAlso sNightEnd <= sTimeNext Then
                                    ' When the WP field holds the compared text, the saved texts
                                    ' stay as they were, and if the night end falls between this
                                    ' row's time and the next, the end reading comes from the
                                    ' previous saved row.
                                    If Utl_TryParseDouble(sPrvWP, dData) Then
                                        dWP_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWQ, dData) Then
                                        dWQ_NightEnd = Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWQLead, dData) Then
                                        dWQ_NightEnd += Math.Abs(dData)
                                    End If
                                    If Utl_TryParseDouble(sPrvWS, dData) Then
                                        dWS_NightEnd = Math.Abs(dData)
                                    End If
                                End If

                                ' 積算値
                                If Utl_TryParseDouble(vData(iColWP), dData) Then
                                    ' Totals are overwritten by each in-range row, so after the
                                    ' loop they hold the last parsed reading, not a sum of rows.
                                    dWP_Total = Math.Abs(dData)
                                End If
                                If Utl_TryParseDouble(vData(iColWQ), dData) Then
                                    dWQ_Total = Math.Abs(dData)
                                End If
                                If Utl_TryParseDouble(vData(iColWQLead), dData) Then
                                    dWQ_Total += Math.Abs(dData)
                                End If
                                If Utl_TryParseDouble(vData(iColWS), dData) Then
                                    dWS_Total = Math.Abs(dData)
                                End If

                                ' 最大・最小・平均
                                If Utl_TryParseDouble(vData(iP_Max(iWiring)), dData) Then
                                    ' A Max field that does not parse falls back to the Avg field
                                    ' of the same row: with Max empty and Avg 12.5, 12.5 competes
                                    ' for the maximum.
                                    dP_Max = Math.Max(dData, dP_Max)
                                ElseIf Utl_TryParseDouble(vData(iP_Avg(iWiring)), dData) Then
                                    dP_Max = Math.Max(dData, dP_Max)
                                End If
                                If Utl_TryParseDouble(vData(iP_Min(iWiring)), dData) Then
                                    ' Min uses the same fallback to the Avg field.
                                    dP_Min = Math.Min(dData, dP_Min)
                                ElseIf Utl_TryParseDouble(vData(iP_Avg(iWiring)), dData) Then
                                    dP_Min = Math.Min(dData, dP_Min)
                                End If
                                If Utl_TryParseDouble(vData(iP_Avg(iWiring)), dData) Then
                                    ' Only the Avg field feeds the average, one count per parsed
                                    ' value.
                                    dP_Sum += dData
                                    iP_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iQ_Max(iWiring)), dData) Then
                                    ' Q uses the same three-step pattern; for wiring 0 its Avg,
                                    ' Max and Min columns are 12, 13 and 14 in the normal layout.
                                    dQ_Max = Math.Max(dData, dQ_Max)
                                ElseIf Utl_TryParseDouble(vData(iQ_Avg(iWiring)), dData) Then
                                    dQ_Max = Math.Max(dData, dQ_Max)
                                End If
                                If Utl_TryParseDouble(vData(iQ_Min(iWiring)), dData) Then
                                    dQ_Min = Math.Min(dData, dQ_Min)
                                ElseIf Utl_TryParseDouble(vData(iQ_Avg(iWiring)), dData) Then
                                    dQ_Min = Math.Min(dData, dQ_Min)
                                End If
                                If Utl_TryParseDouble(vData(iQ_Avg(iWiring)), dData) Then
                                    dQ_Sum += dData
                                    iQ_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iS_Max(iWiring)), dData) Then
                                    ' S follows the same pattern; wiring 0 reads 15, 16 and 17 in
                                    ' the normal layout and 24, 25 and 26 with a sum clamp.
                                    dS_Max = Math.Max(dData, dS_Max)
                                ElseIf Utl_TryParseDouble(vData(iS_Avg(iWiring)), dData) Then
                                    dS_Max = Math.Max(dData, dS_Max)
                                End If
                                If Utl_TryParseDouble(vData(iS_Min(iWiring)), dData) Then
                                    dS_Min = Math.Min(dData, dS_Min)
                                ElseIf Utl_TryParseDouble(vData(iS_Avg(iWiring)), dData) Then
                                    dS_Min = Math.Min(dData, dS_Min)
                                End If
                                If Utl_TryParseDouble(vData(iS_Avg(iWiring)), dData) Then
                                    dS_Sum += dData
                                    iS_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iPF_Max(iWiring)), dData) Then
                                    ' PF for wiring 0 reads 18, 19 and 20 in the normal layout,
                                    ' the last group of that row.
                                    dPF_Max = Math.Max(dData, dPF_Max)
                                ElseIf Utl_TryParseDouble(vData(iPF_Avg(iWiring)), dData) Then
                                    dPF_Max = Math.Max(dData, dPF_Max)
                                End If
                                If Utl_TryParseDouble(vData(iPF_Min(iWiring)), dData) Then
                                    dPF_Min = Math.Min(dData, dPF_Min)
                                ElseIf Utl_TryParseDouble(vData(iPF_Avg(iWiring)), dData) Then
                                    dPF_Min = Math.Min(dData, dPF_Min)
                                End If
                                If Utl_TryParseDouble(vData(iPF_Avg(iWiring)), dData) Then
                                    dPF_Sum += dData
                                    iPF_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iV1_Max(iWiring)), dData) Then
                                    ' V1 reads 3, 4 and 5 for wirings 0 to 9 in both layouts; for
                                    ' wiring 10 its entries are 0.
                                    dV1_Max = Math.Max(dData, dV1_Max)
                                ElseIf Utl_TryParseDouble(vData(iV1_Avg(iWiring)), dData) Then
                                    dV1_Max = Math.Max(dData, dV1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iV1_Min(iWiring)), dData) Then
                                    dV1_Min = Math.Min(dData, dV1_Min)
                                ElseIf Utl_TryParseDouble(vData(iV1_Avg(iWiring)), dData) Then
                                    dV1_Min = Math.Min(dData, dV1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iV1_Avg(iWiring)), dData) Then
                                    dV1_Sum += dData
                                    iV1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iV2_Max(iWiring)), dData) Then
                                    ' V2 has columns only for wirings 4 to 9, on 6, 7 and 8.
                                    dV2_Max = Math.Max(dData, dV2_Max)
                                ElseIf Utl_TryParseDouble(vData(iV2_Avg(iWiring)), dData) Then
                                    dV2_Max = Math.Max(dData, dV2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iV2_Min(iWiring)), dData) Then
                                    dV2_Min = Math.Min(dData, dV2_Min)
                                ElseIf Utl_TryParseDouble(vData(iV2_Avg(iWiring)), dData) Then
                                    dV2_Min = Math.Min(dData, dV2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iV2_Avg(iWiring)), dData) Then
                                    dV2_Sum += dData
                                    iV2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iV3_Max(iWiring)), dData) Then
                                    dV3_Max = Math.Max(dData, dV3_Max)
                                ElseIf Utl_TryParseDouble(vData(iV3_Avg(iWiring)), dData) Then
                                    dV3_Max = Math.Max(dData, dV3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iV3_Min(iWiring)), dData) Then
                                    dV3_Min = Math.Min(dData, dV3_Min)
                                ElseIf Utl_TryParseDouble(vData(iV3_Avg(iWiring)), dData) Then
                                    dV3_Min = Math.Min(dData, dV3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iV3_Avg(iWiring)), dData) Then
                                    dV3_Sum += dData
                                    iV3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iA1_Max(iWiring)), dData) Then
                                    ' A1 moves with the voltage count: 6 to 8 with one voltage, 9
                                    ' to 11 with two, 12 to 14 with three, and 3 to 5 for wiring
                                    ' 10.
                                    dA1_Max = Math.Max(dData, dA1_Max)
                                ElseIf Utl_TryParseDouble(vData(iA1_Avg(iWiring)), dData) Then
                                    dA1_Max = Math.Max(dData, dA1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iA1_Min(iWiring)), dData) Then
                                    dA1_Min = Math.Min(dData, dA1_Min)
                                ElseIf Utl_TryParseDouble(vData(iA1_Avg(iWiring)), dData) Then
                                    dA1_Min = Math.Min(dData, dA1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iA1_Avg(iWiring)), dData) Then
                                    dA1_Sum += dData
                                    iA1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iA2_Max(iWiring)), dData) Then
                                    ' A2 is absent for wiring 0 only in the normal layout; the
                                    ' sum-clamp layout gives it 9, 10 and 11 there.
                                    dA2_Max = Math.Max(dData, dA2_Max)
                                ElseIf Utl_TryParseDouble(vData(iA2_Avg(iWiring)), dData) Then
                                    dA2_Max = Math.Max(dData, dA2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iA2_Min(iWiring)), dData) Then
                                    dA2_Min = Math.Min(dData, dA2_Min)
                                ElseIf Utl_TryParseDouble(vData(iA2_Avg(iWiring)), dData) Then
                                    dA2_Min = Math.Min(dData, dA2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iA2_Avg(iWiring)), dData) Then
                                    dA2_Sum += dData
                                    iA2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iA3_Max(iWiring)), dData) Then
                                    dA3_Max = Math.Max(dData, dA3_Max)
                                ElseIf Utl_TryParseDouble(vData(iA3_Avg(iWiring)), dData) Then
                                    dA3_Max = Math.Max(dData, dA3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iA3_Min(iWiring)), dData) Then
                                    dA3_Min = Math.Min(dData, dA3_Min)
                                ElseIf Utl_TryParseDouble(vData(iA3_Avg(iWiring)), dData) Then
                                    dA3_Min = Math.Min(dData, dA3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iA3_Avg(iWiring)), dData) Then
                                    dA3_Sum += dData
                                    iA3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iA4_Max(iWiring)), dData) Then
                                    dA4_Max = Math.Max(dData, dA4_Max)
                                ElseIf Utl_TryParseDouble(vData(iA4_Avg(iWiring)), dData) Then
                                    dA4_Max = Math.Max(dData, dA4_Max)
                                End If
                                If Utl_TryParseDouble(vData(iA4_Min(iWiring)), dData) Then
                                    dA4_Min = Math.Min(dData, dA4_Min)
                                ElseIf Utl_TryParseDouble(vData(iA4_Avg(iWiring)), dData) Then
                                    dA4_Min = Math.Min(dData, dA4_Min)
                                End If
                                If Utl_TryParseDouble(vData(iA4_Avg(iWiring)), dData) Then
                                    dA4_Sum += dData
                                    iA4_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iP1_Max(iWiring)), dData) Then
                                    ' P1 to P4 are divided by the display unit after the loop,
                                    ' like the total P.
                                    dP1_Max = Math.Max(dData, dP1_Max)
                                ElseIf Utl_TryParseDouble(vData(iP1_Avg(iWiring)), dData) Then
                                    dP1_Max = Math.Max(dData, dP1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iP1_Min(iWiring)), dData) Then
                                    dP1_Min = Math.Min(dData, dP1_Min)
                                ElseIf Utl_TryParseDouble(vData(iP1_Avg(iWiring)), dData) Then
                                    dP1_Min = Math.Min(dData, dP1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iP1_Avg(iWiring)), dData) Then
                                    dP1_Sum += dData
                                    iP1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iP2_Max(iWiring)), dData) Then
                                    dP2_Max = Math.Max(dData, dP2_Max)
                                ElseIf Utl_TryParseDouble(vData(iP2_Avg(iWiring)), dData) Then
                                    dP2_Max = Math.Max(dData, dP2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iP2_Min(iWiring)), dData) Then
                                    dP2_Min = Math.Min(dData, dP2_Min)
                                ElseIf Utl_TryParseDouble(vData(iP2_Avg(iWiring)), dData) Then
                                    dP2_Min = Math.Min(dData, dP2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iP2_Avg(iWiring)), dData) Then
                                    dP2_Sum += dData
                                    iP2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iP3_Max(iWiring)), dData) Then
                                    dP3_Max = Math.Max(dData, dP3_Max)
                                ElseIf Utl_TryParseDouble(vData(iP3_Avg(iWiring)), dData) Then
                                    dP3_Max = Math.Max(dData, dP3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iP3_Min(iWiring)), dData) Then
                                    dP3_Min = Math.Min(dData, dP3_Min)
                                ElseIf Utl_TryParseDouble(vData(iP3_Avg(iWiring)), dData) Then
                                    dP3_Min = Math.Min(dData, dP3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iP3_Avg(iWiring)), dData) Then
                                    dP3_Sum += dData
                                    iP3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iP4_Max(iWiring)), dData) Then
                                    dP4_Max = Math.Max(dData, dP4_Max)
                                ElseIf Utl_TryParseDouble(vData(iP4_Avg(iWiring)), dData) Then
                                    dP4_Max = Math.Max(dData, dP4_Max)
                                End If
                                If Utl_TryParseDouble(vData(iP4_Min(iWiring)), dData) Then
                                    dP4_Min = Math.Min(dData, dP4_Min)
                                ElseIf Utl_TryParseDouble(vData(iP4_Avg(iWiring)), dData) Then
                                    dP4_Min = Math.Min(dData, dP4_Min)
                                End If
                                If Utl_TryParseDouble(vData(iP4_Avg(iWiring)), dData) Then
                                    dP4_Sum += dData
                                    iP4_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iQ1_Max(iWiring)), dData) Then
                                    ' Q1 for wiring 1 reads 21, 22 and 23 in the normal layout and
                                    ' 27, 28 and 29 with a sum clamp.
                                    dQ1_Max = Math.Max(dData, dQ1_Max)
                                ElseIf Utl_TryParseDouble(vData(iQ1_Avg(iWiring)), dData) Then
                                    dQ1_Max = Math.Max(dData, dQ1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iQ1_Min(iWiring)), dData) Then
                                    dQ1_Min = Math.Min(dData, dQ1_Min)
                                ElseIf Utl_TryParseDouble(vData(iQ1_Avg(iWiring)), dData) Then
                                    dQ1_Min = Math.Min(dData, dQ1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iQ1_Avg(iWiring)), dData) Then
                                    dQ1_Sum += dData
                                    iQ1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iQ2_Max(iWiring)), dData) Then
                                    dQ2_Max = Math.Max(dData, dQ2_Max)
                                ElseIf Utl_TryParseDouble(vData(iQ2_Avg(iWiring)), dData) Then
                                    dQ2_Max = Math.Max(dData, dQ2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iQ2_Min(iWiring)), dData) Then
                                    dQ2_Min = Math.Min(dData, dQ2_Min)
                                ElseIf Utl_TryParseDouble(vData(iQ2_Avg(iWiring)), dData) Then
                                    dQ2_Min = Math.Min(dData, dQ2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iQ2_Avg(iWiring)), dData) Then
                                    dQ2_Sum += dData
                                    iQ2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iQ3_Max(iWiring)), dData) Then
                                    dQ3_Max = Math.Max(dData, dQ3_Max)
                                ElseIf Utl_TryParseDouble(vData(iQ3_Avg(iWiring)), dData) Then
                                    dQ3_Max = Math.Max(dData, dQ3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iQ3_Min(iWiring)), dData) Then
                                    dQ3_Min = Math.Min(dData, dQ3_Min)
                                ElseIf Utl_TryParseDouble(vData(iQ3_Avg(iWiring)), dData) Then
                                    dQ3_Min = Math.Min(dData, dQ3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iQ3_Avg(iWiring)), dData) Then
                                    dQ3_Sum += dData
                                    iQ3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iQ4_Max(iWiring)), dData) Then
                                    dQ4_Max = Math.Max(dData, dQ4_Max)
                                ElseIf Utl_TryParseDouble(vData(iQ4_Avg(iWiring)), dData) Then
                                    dQ4_Max = Math.Max(dData, dQ4_Max)
                                End If
                                If Utl_TryParseDouble(vData(iQ4_Min(iWiring)), dData) Then
                                    dQ4_Min = Math.Min(dData, dQ4_Min)
                                ElseIf Utl_TryParseDouble(vData(iQ4_Avg(iWiring)), dData) Then
                                    dQ4_Min = Math.Min(dData, dQ4_Min)
                                End If
                                If Utl_TryParseDouble(vData(iQ4_Avg(iWiring)), dData) Then
                                    dQ4_Sum += dData
                                    iQ4_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iS1_Max(iWiring)), dData) Then
                                    ' S1 for wiring 1 reads 30, 31 and 32 in the normal layout and
                                    ' 36, 37 and 38 with a sum clamp.
                                    dS1_Max = Math.Max(dData, dS1_Max)
                                ElseIf Utl_TryParseDouble(vData(iS1_Avg(iWiring)), dData) Then
                                    dS1_Max = Math.Max(dData, dS1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iS1_Min(iWiring)), dData) Then
                                    dS1_Min = Math.Min(dData, dS1_Min)
                                ElseIf Utl_TryParseDouble(vData(iS1_Avg(iWiring)), dData) Then
                                    dS1_Min = Math.Min(dData, dS1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iS1_Avg(iWiring)), dData) Then
                                    dS1_Sum += dData
                                    iS1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iS2_Max(iWiring)), dData) Then
                                    dS2_Max = Math.Max(dData, dS2_Max)
                                ElseIf Utl_TryParseDouble(vData(iS2_Avg(iWiring)), dData) Then
                                    dS2_Max = Math.Max(dData, dS2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iS2_Min(iWiring)), dData) Then
                                    dS2_Min = Math.Min(dData, dS2_Min)
                                ElseIf Utl_TryParseDouble(vData(iS2_Avg(iWiring)), dData) Then
                                    dS2_Min = Math.Min(dData, dS2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iS2_Avg(iWiring)), dData) Then
                                    dS2_Sum += dData
                                    iS2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iS3_Max(iWiring)), dData) Then
                                    dS3_Max = Math.Max(dData, dS3_Max)
                                ElseIf Utl_TryParseDouble(vData(iS3_Avg(iWiring)), dData) Then
                                    dS3_Max = Math.Max(dData, dS3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iS3_Min(iWiring)), dData) Then
                                    dS3_Min = Math.Min(dData, dS3_Min)
                                ElseIf Utl_TryParseDouble(vData(iS3_Avg(iWiring)), dData) Then
                                    dS3_Min = Math.Min(dData, dS3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iS3_Avg(iWiring)), dData) Then
                                    dS3_Sum += dData
                                    iS3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iS4_Max(iWiring)), dData) Then
                                    dS4_Max = Math.Max(dData, dS4_Max)
                                ElseIf Utl_TryParseDouble(vData(iS4_Avg(iWiring)), dData) Then
                                    dS4_Max = Math.Max(dData, dS4_Max)
                                End If
                                If Utl_TryParseDouble(vData(iS4_Min(iWiring)), dData) Then
                                    dS4_Min = Math.Min(dData, dS4_Min)
                                ElseIf Utl_TryParseDouble(vData(iS4_Avg(iWiring)), dData) Then
                                    dS4_Min = Math.Min(dData, dS4_Min)
                                End If
                                If Utl_TryParseDouble(vData(iS4_Avg(iWiring)), dData) Then
                                    dS4_Sum += dData
                                    iS4_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iPF1_Max(iWiring)), dData) Then
                                    ' No PF figure, total or per phase, is scaled by the display
                                    ' unit; these values print as read.
                                    dPF1_Max = Math.Max(dData, dPF1_Max)
                                ElseIf Utl_TryParseDouble(vData(iPF1_Avg(iWiring)), dData) Then
                                    dPF1_Max = Math.Max(dData, dPF1_Max)
                                End If
                                If Utl_TryParseDouble(vData(iPF1_Min(iWiring)), dData) Then
                                    dPF1_Min = Math.Min(dData, dPF1_Min)
                                ElseIf Utl_TryParseDouble(vData(iPF1_Avg(iWiring)), dData) Then
                                    dPF1_Min = Math.Min(dData, dPF1_Min)
                                End If
                                If Utl_TryParseDouble(vData(iPF1_Avg(iWiring)), dData) Then
                                    dPF1_Sum += dData
                                    iPF1_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iPF2_Max(iWiring)), dData) Then
                                    dPF2_Max = Math.Max(dData, dPF2_Max)
                                ElseIf Utl_TryParseDouble(vData(iPF2_Avg(iWiring)), dData) Then
                                    dPF2_Max = Math.Max(dData, dPF2_Max)
                                End If
                                If Utl_TryParseDouble(vData(iPF2_Min(iWiring)), dData) Then
                                    dPF2_Min = Math.Min(dData, dPF2_Min)
                                ElseIf Utl_TryParseDouble(vData(iPF2_Avg(iWiring)), dData) Then
                                    dPF2_Min = Math.Min(dData, dPF2_Min)
                                End If
                                If Utl_TryParseDouble(vData(iPF2_Avg(iWiring)), dData) Then
                                    dPF2_Sum += dData
                                    iPF2_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iPF3_Max(iWiring)), dData) Then
                                    dPF3_Max = Math.Max(dData, dPF3_Max)
                                ElseIf Utl_TryParseDouble(vData(iPF3_Avg(iWiring)), dData) Then
                                    dPF3_Max = Math.Max(dData, dPF3_Max)
                                End If
                                If Utl_TryParseDouble(vData(iPF3_Min(iWiring)), dData) Then
                                    dPF3_Min = Math.Min(dData, dPF3_Min)
                                ElseIf Utl_TryParseDouble(vData(iPF3_Avg(iWiring)), dData) Then
                                    dPF3_Min = Math.Min(dData, dPF3_Min)
                                End If
                                If Utl_TryParseDouble(vData(iPF3_Avg(iWiring)), dData) Then
                                    dPF3_Sum += dData
                                    iPF3_Cnt += 1
                                End If

                                If Utl_TryParseDouble(vData(iPF4_Max(iWiring)), dData) Then
                                    dPF4_Max = Math.Max(dData, dPF4_Max)
                                ElseIf Utl_TryParseDouble(vData(iPF4_Avg(iWiring)), dData) Then
                                    dPF4_Max = Math.Max(dData, dPF4_Max)
                                End If
                                If Utl_TryParseDouble(vData(iPF4_Min(iWiring)), dData) Then
                                    dPF4_Min = Math.Min(dData, dPF4_Min)
                                ElseIf Utl_TryParseDouble(vData(iPF4_Avg(iWiring)), dData) Then
                                    dPF4_Min = Math.Min(dData, dPF4_Min)
                                End If
                                If Utl_TryParseDouble(vData(iPF4_Avg(iWiring)), dData) Then
                                    dPF4_Sum += dData
                                    iPF4_Cnt += 1
                                End If

                            ElseIf dtRow > dtOutEnd Then
                                ' The read stops at the first row past the output end, so later
                                ' lines are never read even if their times fall back inside the
                                ' range; that row's month text is already in sMonth.
                                Exit Do
                            End If
                        End If
                    End If
                End If
            Loop

        Catch ex As Exception
            ' The reader is closed before the exception is thrown again, so the data file is not
            ' left open.
            srFile.Close()
            Throw ex
        End Try

        ' Normal-path close of the data file, after the loop ends at end of file or on Exit Do.
        srFile.Close()

        ' Total use in the range is the last reading, plus the readings lost to counter resets,
        ' minus the baseline. Example: a baseline of 1200, one reset whose closing reading was
        ' 1500, and a last reading of 300 give 300 + 1500 - 1200 = 600. With no row in range,
        ' First and the offsets are still 0, so the CONST_DEF_MAX marker comes through unchanged.
        dWP_Total += dWP_ResetOfs
        dWP_Total -= dWP_First
        dWQ_Total += dWQ_ResetOfs
        dWQ_Total -= dWQ_First
        dWS_Total += dWS_ResetOfs
        dWS_Total -= dWS_First

        ' The final date is closed against the adjusted total, as if the file ended with one more
        ' date change.
        dWP_Now = dWP_Total
        dWQ_Now = dWQ_Total
        dWS_Now = dWS_Total

        ' 最終日の集計
        If bNightCross Then
            ' Crossing night on a final date that never passed its night start: the night part is
            ' 0.
            If bDayTop Then
                dWP_NightTmp = 0
                dWQ_NightTmp = 0
                dWS_NightTmp = 0
            ElseIf Not bNightEndSet Then
                ' Night start passed but no end taken: the final total serves as the late night
                ' end.
                dWP_NightEnd = dWP_Total
                dWQ_NightEnd = dWQ_Total
                dWS_NightEnd = dWS_Total
                bNightEndLate = True
            End If
        End If

        ' Same first half of the split as at a date change, using the final reading.
        If bNightCross Then
            If Not bDayTop And bNightEndSet Then
                dWP_D = dWP_NightSta - dWP_NightEnd
                dWQ_D = dWQ_NightSta - dWQ_NightEnd
                dWS_D = dWS_NightSta - dWS_NightEnd
            ElseIf Not bDayTop And bNightEndLate Then
                dWP_NightTmp = dWP_Now - dWP_NightSta
                dWQ_NightTmp = dWQ_Now - dWQ_NightSta
                dWS_NightTmp = dWS_Now - dWS_NightSta
            End If
        Else
            dWP_NightTmp = dWP_NightEnd - dWP_NightSta
            dWQ_NightTmp = dWQ_NightEnd - dWQ_NightSta
            dWS_NightTmp = dWS_NightEnd - dWS_NightSta
        End If

        ' The final date's whole use is the adjusted total minus the open date's base: a total of
        ' 600 and a base of 480 give 120.
        dWP_Day = dWP_Now - dWP_DayBase
        dWQ_Day = dWQ_Now - dWQ_DayBase
        dWS_Day = dWS_Now - dWS_DayBase

        ' Same second half as at a date change, with one difference. When the morning end was seen
        ' but the night start was not reached, the day part is the use since the morning night
        ' end.
        If bNightCross Then
            If Not bDayTop And bNightEndSet Then
                dWP_N = dWP_Day - dWP_D
                dWQ_N = dWQ_Day - dWQ_D
                dWS_N = dWS_Day - dWS_D
            ElseIf Not bDayTop And bNightEndLate Then
                dWP_D = dWP_Day - dWP_NightTmp
                dWQ_D = dWQ_Day - dWQ_NightTmp
                dWS_D = dWS_Day - dWS_NightTmp
                dWP_N = dWP_NightTmp
                dWQ_N = dWQ_NightTmp
                dWS_N = dWS_NightTmp
            ElseIf bDayTop And Not bNightEndSet Then
                dWP_D = dWP_Day - dWP_NightTmp
                dWQ_D = dWQ_Day - dWQ_NightTmp
                dWS_D = dWS_Day - dWS_NightTmp
                dWP_N = dWP_NightTmp
                dWQ_N = dWQ_NightTmp
                dWS_N = dWS_NightTmp
            ElseIf Not bDayTop And Not bNightEndSet Then
                dWP_D = dWP_Day - dWP_NightTmp
                dWQ_D = dWQ_Day - dWQ_NightTmp
                dWS_D = dWS_Day - dWS_NightTmp
                dWP_N = dWP_NightTmp
                dWQ_N = dWQ_NightTmp
                dWS_N = dWS_NightTmp
            ElseIf bDayTop And bNightEndSet Then
                ' Example: base 1000, morning end 1080 and final total 1300 give a day part of
                ' 220, a whole use of 300 and a night part of 80.
                dWP_D = dWP_Now - dWP_NightEnd
                dWQ_D = dWQ_Now - dWQ_NightEnd
                dWS_D = dWS_Now - dWS_NightEnd
                dWP_NightTmp = dWP_Day - dWP_D
                dWQ_NightTmp = dWQ_Day - dWQ_D
                dWS_NightTmp = dWS_Day - dWS_D
                dWP_N = dWP_NightTmp
                dWQ_N = dWQ_NightTmp
                dWS_N = dWS_NightTmp
            End If
        ElseIf Not bDayTop Then
            ' Non-crossing night whose start was passed: the night window is taken out and the
            ' rest counts as day.
            dWP_D = dWP_Day - dWP_NightTmp
            dWQ_D = dWQ_Day - dWQ_NightTmp
            dWS_D = dWS_Day - dWS_NightTmp
            dWP_N = dWP_NightTmp
            dWQ_N = dWQ_NightTmp
            dWS_N = dWS_NightTmp
        Else
            ' Night start never reached on a non-crossing night: the whole remaining use counts as
            ' day.
            dWP_D = dWP_Day
            dWQ_D = dWQ_Day
            dWS_D = dWS_Day
            dWP_N = 0
            dWQ_N = 0
            dWS_N = 0
        End If

        ' Skipped when no row in range was read, since sDateBfr is then still empty.
        If sDateBfr <> "" Then
        Select Case CDate(sDateBfr).DayOfWeek
            Case DayOfWeek.Sunday
                ' The final close also marks its weekday as having data, so a range of a single
                ' date still prints that weekday.
                dWP_D_Sun += dWP_D
                dWQ_D_Sun += dWQ_D
                dWS_D_Sun += dWS_D
                dWP_N_Sun += dWP_N
                dWQ_N_Sun += dWQ_N
                dWS_N_Sun += dWS_N
                bSun = True
            Case DayOfWeek.Monday
                dWP_D_Mon += dWP_D
                dWQ_D_Mon += dWQ_D
                dWS_D_Mon += dWS_D
                dWP_N_Mon += dWP_N
                dWQ_N_Mon += dWQ_N
                dWS_N_Mon += dWS_N
                bMon = True
            Case DayOfWeek.Tuesday
                dWP_D_Tue += dWP_D
                dWQ_D_Tue += dWQ_D
                dWS_D_Tue += dWS_D
                dWP_N_Tue += dWP_N
                dWQ_N_Tue += dWQ_N
                dWS_N_Tue += dWS_N
                bTue = True
            Case DayOfWeek.Wednesday
                dWP_D_Wed += dWP_D
                dWQ_D_Wed += dWQ_D
                dWS_D_Wed += dWS_D
                dWP_N_Wed += dWP_N
                dWQ_N_Wed += dWQ_N
                dWS_N_Wed += dWS_N
                bWed = True
            Case DayOfWeek.Thursday
                dWP_D_Thu += dWP_D
                dWQ_D_Thu += dWQ_D
                dWS_D_Thu += dWS_D
                dWP_N_Thu += dWP_N
                dWQ_N_Thu += dWQ_N
                dWS_N_Thu += dWS_N
                bThu = True
            Case DayOfWeek.Friday
                dWP_D_Fri += dWP_D
                dWQ_D_Fri += dWQ_D
                dWS_D_Fri += dWS_D
                dWP_N_Fri += dWP_N
                dWQ_N_Fri += dWQ_N
                dWS_N_Fri += dWS_N
                bFri = True
            Case DayOfWeek.Saturday
                dWP_D_Sat += dWP_D
                dWQ_D_Sat += dWQ_D
                dWS_D_Sat += dWS_D
                dWP_N_Sat += dWP_N
                dWQ_N_Sat += dWQ_N
                dWS_N_Sat += dWS_N
                bSat = True
        End Select
        End If

        ' Weekendチェック(平日・週末判定)用
        iWeekEndSta = CInt(SelectedComboKey(Cmb_WeekEnd_Sta))
        iWeekEndEnd = CInt(SelectedComboKey(Cmb_WeekEnd_End))

        ' Each weekday is tested against the weekend range once, and its sums go to exactly one of
        ' the two groups.
        For iDay = 1 To 7
            Select Case iDay
                Case 1      ' 月曜日
                    ' A plain range when start is at or before end, a wrapped one otherwise: keys
                    ' 6 and 7 make days 6 and 7 the weekend, and keys 7 and 1 make days 7 and 1
                    ' the weekend.
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        ' Whole-date use is day plus night for that weekday; only WP keeps
                        ' separate day and night group sums.
                        dWP_WeekendAvg += dWP_D_Mon + dWP_N_Mon
                        dWQ_WeekendAvg += dWQ_D_Mon + dWQ_N_Mon
                        dWS_WeekendAvg += dWS_D_Mon + dWS_N_Mon
                        dWP_Weekend_D += dWP_D_Mon
                        dWP_Weekend_N += dWP_N_Mon
                        ' A group prints only when one of its weekdays had a closed date. A group
                        ' with no data keeps CONST_VAL_NULL, even though its sums are 0.
                        If bMon Then
                            bWeekend = True
                        End If
                    Else
                        ' A weekday outside the weekend range adds to the weekday group.
                        dWP_WeekdayAvg += dWP_D_Mon + dWP_N_Mon
                        dWQ_WeekdayAvg += dWQ_D_Mon + dWQ_N_Mon
                        dWS_WeekdayAvg += dWS_D_Mon + dWS_N_Mon
                        dWP_Weekday_D += dWP_D_Mon
                        dWP_Weekday_N += dWP_N_Mon
                        If bMon Then
                            bWeekday = True
                        End If
                    End If
                Case 2      ' 火曜日
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Tue + dWP_N_Tue
                        dWQ_WeekendAvg += dWQ_D_Tue + dWQ_N_Tue
                        dWS_WeekendAvg += dWS_D_Tue + dWS_N_Tue
                        dWP_Weekend_D += dWP_D_Tue
                        dWP_Weekend_N += dWP_N_Tue
                        If bTue Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Tue + dWP_N_Tue
                        dWQ_WeekdayAvg += dWQ_D_Tue + dWQ_N_Tue
                        dWS_WeekdayAvg += dWS_D_Tue + dWS_N_Tue
                        dWP_Weekday_D += dWP_D_Tue
                        dWP_Weekday_N += dWP_N_Tue
                        If bTue Then
                            bWeekday = True
                        End If
                    End If
                Case 3      ' 水曜日
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Wed + dWP_N_Wed
                        dWQ_WeekendAvg += dWQ_D_Wed + dWQ_N_Wed
                        dWS_WeekendAvg += dWS_D_Wed + dWS_N_Wed
                        dWP_Weekend_D += dWP_D_Wed
                        dWP_Weekend_N += dWP_N_Wed
                        If bWed Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Wed + dWP_N_Wed
                        dWQ_WeekdayAvg += dWQ_D_Wed + dWQ_N_Wed
                        dWS_WeekdayAvg += dWS_D_Wed + dWS_N_Wed
                        dWP_Weekday_D += dWP_D_Wed
                        dWP_Weekday_N += dWP_N_Wed
                        If bWed Then
                            bWeekday = True
                        End If
                    End If
                Case 4      ' 木曜日
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Thu + dWP_N_Thu
                        dWQ_WeekendAvg += dWQ_D_Thu + dWQ_N_Thu
                        dWS_WeekendAvg += dWS_D_Thu + dWS_N_Thu
                        dWP_Weekend_D += dWP_D_Thu
                        dWP_Weekend_N += dWP_N_Thu
                        If bThu Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Thu + dWP_N_Thu
                        dWQ_WeekdayAvg += dWQ_D_Thu + dWQ_N_Thu
                        dWS_WeekdayAvg += dWS_D_Thu + dWS_N_Thu
                        dWP_Weekday_D += dWP_D_Thu
                        dWP_Weekday_N += dWP_N_Thu
                        If bThu Then
                            bWeekday = True
                        End If
                    End If
                Case 5      ' 金曜日
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Fri + dWP_N_Fri
                        dWQ_WeekendAvg += dWQ_D_Fri + dWQ_N_Fri
                        dWS_WeekendAvg += dWS_D_Fri + dWS_N_Fri
                        dWP_Weekend_D += dWP_D_Fri
                        dWP_Weekend_N += dWP_N_Fri
                        If bFri Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Fri + dWP_N_Fri
                        dWQ_WeekdayAvg += dWQ_D_Fri + dWQ_N_Fri
                        dWS_WeekdayAvg += dWS_D_Fri + dWS_N_Fri
                        dWP_Weekday_D += dWP_D_Fri
                        dWP_Weekday_N += dWP_N_Fri
                        If bFri Then
                            bWeekday = True
                        End If
                    End If
                Case 6      ' 土曜日
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Sat + dWP_N_Sat
                        dWQ_WeekendAvg += dWQ_D_Sat + dWQ_N_Sat
                        dWS_WeekendAvg += dWS_D_Sat + dWS_N_Sat
                        dWP_Weekend_D += dWP_D_Sat
                        dWP_Weekend_N += dWP_N_Sat
                        If bSat Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Sat + dWP_N_Sat
                        dWQ_WeekdayAvg += dWQ_D_Sat + dWQ_N_Sat
                        dWS_WeekdayAvg += dWS_D_Sat + dWS_N_Sat
                        dWP_Weekday_D += dWP_D_Sat
                        dWP_Weekday_N += dWP_N_Sat
                        If bSat Then
                            bWeekday = True
                        End If
                    End If
                Case 7      ' 日曜日
                    ' Sunday is 7 on this scale while DayOfWeek gives it 0; the match here goes
                    ' through the Sunday sums, not the enum value.
                    If (iDay >= iWeekEndSta And iDay <= iWeekEndEnd) Or (iWeekEndSta > iWeekEndEnd And (iDay >= iWeekEndSta Or iDay <= iWeekEndEnd)) Then
                        dWP_WeekendAvg += dWP_D_Sun + dWP_N_Sun
                        dWQ_WeekendAvg += dWQ_D_Sun + dWQ_N_Sun
                        dWS_WeekendAvg += dWS_D_Sun + dWS_N_Sun
                        dWP_Weekend_D += dWP_D_Sun
                        dWP_Weekend_N += dWP_N_Sun
                        If bSun Then
                            bWeekend = True
                        End If
                    Else
                        dWP_WeekdayAvg += dWP_D_Sun + dWP_N_Sun
                        dWQ_WeekdayAvg += dWQ_D_Sun + dWQ_N_Sun
                        dWS_WeekdayAvg += dWS_D_Sun + dWS_N_Sun
                        dWP_Weekday_D += dWP_D_Sun
                        dWP_Weekday_N += dWP_N_Sun
                        If bSun Then
                            bWeekday = True
                        End If
                    End If
            End Select
        Next iDay

        '平日
        dWP_WeekdayAvg = Fix(dWP_WeekdayAvg / (7 - iWeekendDays) * (10 ^ 1)) / (10 ^ 1)
        ' Weekday average: group sum divided by the number of weekday slots, truncated to one
        ' decimal. With 2 weekend days, a weekday sum of 5000.55 over 5 slots gives 1000.1.
        dWQ_WeekdayAvg = Fix(dWQ_WeekdayAvg / (7 - iWeekendDays) * (10 ^ 1)) / (10 ^ 1)
        dWS_WeekdayAvg = Fix(dWS_WeekdayAvg / (7 - iWeekendDays) * (10 ^ 1)) / (10 ^ 1)

        '週末
        dWP_WeekendAvg = Fix(dWP_WeekendAvg / iWeekendDays * (10 ^ 1)) / (10 ^ 1)
        ' Weekend average: 1234.56 over 2 weekend days gives 617.28, truncated to 617.2.
        dWQ_WeekendAvg = Fix(dWQ_WeekendAvg / iWeekendDays * (10 ^ 1)) / (10 ^ 1)
        dWS_WeekendAvg = Fix(dWS_WeekendAvg / iWeekendDays * (10 ^ 1)) / (10 ^ 1)

        '月平均
        If iMonthSpan > 1 AndAlso sMonth(0) <> sMonth(1) Then
            ' The span drops by one when it exceeds 1 and the two most recently read rows carry
            ' different month text, such as "02" and "03"; a span of 2 then becomes 1.
            iMonthSpan = iMonthSpan - 1
        End If

        ' Example: a total of 4567.8 over 3 months gives 1522.6, truncated to one decimal.
        dWP_MonthAvg = Fix(dWP_Total / iMonthSpan * (10 ^ 1)) / (10 ^ 1)
        dWQ_MonthAvg = Fix(dWQ_Total / iMonthSpan * (10 ^ 1)) / (10 ^ 1)
        dWS_MonthAvg = Fix(dWS_Total / iMonthSpan * (10 ^ 1)) / (10 ^ 1)

        '夜間率
        dWP_NightRate = dWP_N_Mon + dWP_N_Tue + dWP_N_Wed + dWP_N_Thu + dWP_N_Fri + dWP_N_Sat + dWP_N_Sun
        ' The night share uses the night sums of all seven weekdays, whichever group they fall in.
        dWQ_NightRate = dWQ_N_Mon + dWQ_N_Tue + dWQ_N_Wed + dWQ_N_Thu + dWQ_N_Fri + dWQ_N_Sat + dWQ_N_Sun
        dWS_NightRate = dWS_N_Mon + dWS_N_Tue + dWS_N_Wed + dWS_N_Thu + dWS_N_Fri + dWS_N_Sat + dWS_N_Sun
        ' Percentage of the adjusted total, truncated to one decimal: a night sum of 80 against a
        ' total of 600 gives 13.3.
        dWP_NightRate = Fix(dWP_NightRate / dWP_Total * 100 * (10 ^ 1)) / (10 ^ 1)
        dWQ_NightRate = Fix(dWQ_NightRate / dWQ_Total * 100 * (10 ^ 1)) / (10 ^ 1)
        dWS_NightRate = Fix(dWS_NightRate / dWS_Total * 100 * (10 ^ 1)) / (10 ^ 1)

        ' WP day and night per group, truncated to four decimals in the file's own unit. Oil, CO2
        ' and price below are worked out from these before the K, M or G scaling. Their values
        ' therefore do not depend on the unit chosen for display.
        dWP_Weekday_D = Fix(dWP_Weekday_D * (10 ^ 4)) / (10 ^ 4)
        dWP_Weekday_N = Fix(dWP_Weekday_N * (10 ^ 4)) / (10 ^ 4)
        dWP_Weekend_D = Fix(dWP_Weekend_D * (10 ^ 4)) / (10 ^ 4)
        dWP_Weekend_N = Fix(dWP_Weekend_N * (10 ^ 4)) / (10 ^ 4)

        '換算係数
        sIniVal = Prv_PrintIni.GetVal("Coefficient", "ConvertHeatDay", "")
        ' The settings value is parsed with the same helper as the data fields; any failure leaves
        ' the coefficient at 0.
        If Utl_TryParseDouble(sIniVal, dData) Then
            dHeatDay = dData
        Else
            dHeatDay = 0
        End If
        sIniVal = Prv_PrintIni.GetVal("Coefficient", "ConvertHeatNight", "")
        If Utl_TryParseDouble(sIniVal, dData) Then
            dHeatNight = dData
        Else
            dHeatNight = 0
        End If
        sIniVal = Prv_PrintIni.GetVal("Coefficient", "ConvertOil", "")
        If Utl_TryParseDouble(sIniVal, dData) Then
            dOilCoef = dData
        Else
            dOilCoef = 0
        End If

        '石油換算項目
        dOil_Weekday_D = dWP_Weekday_D * dHeatDay * dOilCoef / 1000000
        ' Oil: WP times heat coefficient times oil coefficient over 1000000, day parts with the
        ' day heat value and night parts with the night one. 50000 × 9 × 0.02 / 1000000 gives
        ' 0.009.
        dOil_Weekday_N = dWP_Weekday_N * dHeatNight * dOilCoef / 1000000
        dOil_Weekend_D = dWP_Weekend_D * dHeatDay * dOilCoef / 1000000
        dOil_Weekend_N = dWP_Weekend_N * dHeatNight * dOilCoef / 1000000
        ' Truncation comes after the division, so 0.009 prints as 0.0.
        dOil_Weekday_D = Fix(dOil_Weekday_D * (10 ^ 1)) / (10 ^ 1)
        dOil_Weekday_N = Fix(dOil_Weekday_N * (10 ^ 1)) / (10 ^ 1)
        dOil_Weekend_D = Fix(dOil_Weekend_D * (10 ^ 1)) / (10 ^ 1)
        dOil_Weekend_N = Fix(dOil_Weekend_N * (10 ^ 1)) / (10 ^ 1)

        'CO2換算項目
        dCO2_Weekday_D = dWP_Weekday_D * CDbl(Num_Discharge.Value) / 1000
        ' CO2: WP times the discharge factor from Num_Discharge over 1000, so 12000 × 0.5 / 1000
        ' gives 6.0.
        dCO2_Weekday_N = dWP_Weekday_N * CDbl(Num_Discharge.Value) / 1000
        dCO2_Weekend_D = dWP_Weekend_D * CDbl(Num_Discharge.Value) / 1000
        dCO2_Weekend_N = dWP_Weekend_N * CDbl(Num_Discharge.Value) / 1000
        dCO2_Weekday_D = Fix(dCO2_Weekday_D * (10 ^ 1)) / (10 ^ 1)
        dCO2_Weekday_N = Fix(dCO2_Weekday_N * (10 ^ 1)) / (10 ^ 1)
        dCO2_Weekend_D = Fix(dCO2_Weekend_D * (10 ^ 1)) / (10 ^ 1)
        dCO2_Weekend_N = Fix(dCO2_Weekend_N * (10 ^ 1)) / (10 ^ 1)

        '電力料金
        dPrice_Weekday_D = dWP_Weekday_D * CDbl(Num_PriceDWD.Value) / 1000
        ' Each price uses its own rate control, day and night per group, over 1000: 8000 × 25 /
        ' 1000 gives 200.
        dPrice_Weekday_N = dWP_Weekday_N * CDbl(Num_PriceNWD.Value) / 1000
        dPrice_Weekend_D = dWP_Weekend_D * CDbl(Num_PriceDWE.Value) / 1000
        dPrice_Weekend_N = dWP_Weekend_N * CDbl(Num_PriceNWE.Value) / 1000
        dPrice_Weekday_D = Fix(dPrice_Weekday_D * (10 ^ 4)) / (10 ^ 4)
        dPrice_Weekday_N = Fix(dPrice_Weekday_N * (10 ^ 4)) / (10 ^ 4)
        dPrice_Weekend_D = Fix(dPrice_Weekend_D * (10 ^ 4)) / (10 ^ 4)
        dPrice_Weekend_N = Fix(dPrice_Weekend_N * (10 ^ 4)) / (10 ^ 4)

        '平均値
        If iP_Cnt <> 0 Then
            ' Averages are rounded, not truncated, to four decimals: a sum of 30.5 over 3 rows
            ' gives 10.1667.
            dP_Avg = dP_Sum / iP_Cnt
            dP_Avg = Math.Round(dP_Avg, 4)
        End If
        If iQ_Cnt <> 0 Then
            dQ_Avg = dQ_Sum / iQ_Cnt
            dQ_Avg = Math.Round(dQ_Avg, 4)
        End If
        If iS_Cnt <> 0 Then
            dS_Avg = dS_Sum / iS_Cnt
            dS_Avg = Math.Round(dS_Avg, 4)
        End If
        If iPF_Cnt <> 0 Then
            dPF_Avg = dPF_Sum / iPF_Cnt
            dPF_Avg = Math.Round(dPF_Avg, 4)
        End If
        If iV1_Cnt <> 0 Then
            dV1_Avg = dV1_Sum / iV1_Cnt
            dV1_Avg = Math.Round(dV1_Avg, 4)
        End If
        If iV2_Cnt <> 0 Then
            dV2_Avg = dV2_Sum / iV2_Cnt
            dV2_Avg = Math.Round(dV2_Avg, 4)
        End If
        If iV3_Cnt <> 0 Then
            dV3_Avg = dV3_Sum / iV3_Cnt
            dV3_Avg = Math.Round(dV3_Avg, 4)
        End If
        If iA1_Cnt <> 0 Then
            dA1_Avg = dA1_Sum / iA1_Cnt
            dA1_Avg = Math.Round(dA1_Avg, 4)
        End If
        If iA2_Cnt <> 0 Then
            dA2_Avg = dA2_Sum / iA2_Cnt
            dA2_Avg = Math.Round(dA2_Avg, 4)
        End If
        If iA3_Cnt <> 0 Then
            dA3_Avg = dA3_Sum / iA3_Cnt
            dA3_Avg = Math.Round(dA3_Avg, 4)
        End If
        If iA4_Cnt <> 0 Then
            dA4_Avg = dA4_Sum / iA4_Cnt
            dA4_Avg = Math.Round(dA4_Avg, 4)
        End If
        If iP1_Cnt <> 0 Then
            dP1_Avg = dP1_Sum / iP1_Cnt
            dP1_Avg = Math.Round(dP1_Avg, 4)
        End If
        If iP2_Cnt <> 0 Then
            dP2_Avg = dP2_Sum / iP2_Cnt
            dP2_Avg = Math.Round(dP2_Avg, 4)
        End If
        If iP3_Cnt <> 0 Then
            dP3_Avg = dP3_Sum / iP3_Cnt
            dP3_Avg = Math.Round(dP3_Avg, 4)
        End If
        If iP4_Cnt <> 0 Then
            dP4_Avg = dP4_Sum / iP4_Cnt
            dP4_Avg = Math.Round(dP4_Avg, 4)
        End If
        If iQ1_Cnt <> 0 Then
            dQ1_Avg = dQ1_Sum / iQ1_Cnt
            dQ1_Avg = Math.Round(dQ1_Avg, 4)
        End If
        If iQ2_Cnt <> 0 Then
            dQ2_Avg = dQ2_Sum / iQ2_Cnt
            dQ2_Avg = Math.Round(dQ2_Avg, 4)
        End If
        If iQ3_Cnt <> 0 Then
            dQ3_Avg = dQ3_Sum / iQ3_Cnt
            dQ3_Avg = Math.Round(dQ3_Avg, 4)
        End If
        If iQ4_Cnt <> 0 Then
            dQ4_Avg = dQ4_Sum / iQ4_Cnt
            dQ4_Avg = Math.Round(dQ4_Avg, 4)
        End If
        If iS1_Cnt <> 0 Then
            dS1_Avg = dS1_Sum / iS1_Cnt
            dS1_Avg = Math.Round(dS1_Avg, 4)
        End If
        If iS2_Cnt <> 0 Then
            dS2_Avg = dS2_Sum / iS2_Cnt
            dS2_Avg = Math.Round(dS2_Avg, 4)
        End If
        If iS3_Cnt <> 0 Then
            dS3_Avg = dS3_Sum / iS3_Cnt
            dS3_Avg = Math.Round(dS3_Avg, 4)
        End If
        If iS4_Cnt <> 0 Then
            dS4_Avg = dS4_Sum / iS4_Cnt
            dS4_Avg = Math.Round(dS4_Avg, 4)
        End If
        If iPF1_Cnt <> 0 Then
            dPF1_Avg = dPF1_Sum / iPF1_Cnt
            dPF1_Avg = Math.Round(dPF1_Avg, 4)
        End If
        If iPF2_Cnt <> 0 Then
            dPF2_Avg = dPF2_Sum / iPF2_Cnt
            dPF2_Avg = Math.Round(dPF2_Avg, 4)
        End If
        If iPF3_Cnt <> 0 Then
            dPF3_Avg = dPF3_Sum / iPF3_Cnt
            dPF3_Avg = Math.Round(dPF3_Avg, 4)
        End If
        If iPF4_Cnt <> 0 Then
            dPF4_Avg = dPF4_Sum / iPF4_Cnt
            dPF4_Avg = Math.Round(dPF4_Avg, 4)
        End If

        '単位換算
        sUnit = SelectedComboKey(Cmb_EleUnit)
        ' Any key other than K, M or G, including an empty one, keeps a divisor of 1 and skips the
        ' scaling block.
        Select Case sUnit
            Case "K"
                dUnit = 1000
            Case "M"
                dUnit = 1000000
            Case "G"
                dUnit = 1000000000
            Case Else
                dUnit = 1
        End Select

        ' Only energy and the P, Q and S items are scaled; voltage, current and PF stay as read.
        ' Energy figures already truncated to one decimal are divided and truncated again: 12345.6
        ' / 1000 gives 12.3.
        Select Case sUnit
            Case "K", "M", "G"
                ' A total still on CONST_DEF_MAX means no reading in range and is left untouched.
                If dWP_Total <> CONST_DEF_MAX Then
                    dWP_Total = Fix(dWP_Total / dUnit * (10 ^ 1)) / (10 ^ 1)
                End If
                If dWQ_Total <> CONST_DEF_MAX Then
                    dWQ_Total = Fix(dWQ_Total / dUnit * (10 ^ 1)) / (10 ^ 1)
                End If
                If dWS_Total <> CONST_DEF_MAX Then
                    dWS_Total = Fix(dWS_Total / dUnit * (10 ^ 1)) / (10 ^ 1)
                End If
                ' Group and month averages are scaled without a marker test; they start at 0 and
                ' hold numbers by now.
                dWP_WeekdayAvg = Fix(dWP_WeekdayAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_WeekdayAvg = Fix(dWQ_WeekdayAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_WeekdayAvg = Fix(dWS_WeekdayAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_WeekendAvg = Fix(dWP_WeekendAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_WeekendAvg = Fix(dWQ_WeekendAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_WeekendAvg = Fix(dWS_WeekendAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_MonthAvg = Fix(dWP_MonthAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_MonthAvg = Fix(dWQ_MonthAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_MonthAvg = Fix(dWS_MonthAvg / dUnit * (10 ^ 1)) / (10 ^ 1)
                ' Per-weekday sums scale the same way: 5432.1 with K gives 5.4.
                dWP_D_Mon = Fix(dWP_D_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Mon = Fix(dWQ_D_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Mon = Fix(dWS_D_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Tue = Fix(dWP_D_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Tue = Fix(dWQ_D_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Tue = Fix(dWS_D_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Wed = Fix(dWP_D_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Wed = Fix(dWQ_D_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Wed = Fix(dWS_D_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Thu = Fix(dWP_D_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Thu = Fix(dWQ_D_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Thu = Fix(dWS_D_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Fri = Fix(dWP_D_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Fri = Fix(dWQ_D_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Fri = Fix(dWS_D_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Sat = Fix(dWP_D_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Sat = Fix(dWQ_D_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Sat = Fix(dWS_D_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_D_Sun = Fix(dWP_D_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_D_Sun = Fix(dWQ_D_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_D_Sun = Fix(dWS_D_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Mon = Fix(dWP_N_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Mon = Fix(dWQ_N_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Mon = Fix(dWS_N_Mon / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Tue = Fix(dWP_N_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Tue = Fix(dWQ_N_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Tue = Fix(dWS_N_Tue / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Wed = Fix(dWP_N_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Wed = Fix(dWQ_N_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Wed = Fix(dWS_N_Wed / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Thu = Fix(dWP_N_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Thu = Fix(dWQ_N_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Thu = Fix(dWS_N_Thu / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Fri = Fix(dWP_N_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Fri = Fix(dWQ_N_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Fri = Fix(dWS_N_Fri / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Sat = Fix(dWP_N_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Sat = Fix(dWQ_N_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Sat = Fix(dWS_N_Sat / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_N_Sun = Fix(dWP_N_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWQ_N_Sun = Fix(dWQ_N_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWS_N_Sun = Fix(dWS_N_Sun / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_Weekday_D = Fix(dWP_Weekday_D / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_Weekday_N = Fix(dWP_Weekday_N / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_Weekend_D = Fix(dWP_Weekend_D / dUnit * (10 ^ 1)) / (10 ^ 1)
                dWP_Weekend_N = Fix(dWP_Weekend_N / dUnit * (10 ^ 1)) / (10 ^ 1)

                ' Untouched markers are skipped here. A scaled marker would no longer equal the
                ' literal the output block tests for, and would then print as a value.
                If dP_Max <> CONST_DEF_MAX Then
                    dP_Max = Math.Round(dP_Max / dUnit, 4)
                End If
                ' Min and Avg use the 9999999999.0 literal as their marker, so their test differs
                ' from the Max one.
                If dP_Min <> 9999999999.0 Then
                    dP_Min = Math.Round(dP_Min / dUnit, 4)
                End If
                If dP_Avg <> 9999999999.0 Then
                    dP_Avg = Math.Round(dP_Avg / dUnit, 4)
                End If
                If dQ_Max <> CONST_DEF_MAX Then
                    dQ_Max = Math.Round(dQ_Max / dUnit, 4)
                End If
                If dQ_Min <> 9999999999.0 Then
                    dQ_Min = Math.Round(dQ_Min / dUnit, 4)
                End If
                If dQ_Avg <> 9999999999.0 Then
                    dQ_Avg = Math.Round(dQ_Avg / dUnit, 4)
                End If
                If dS_Max <> CONST_DEF_MAX Then
                    dS_Max = Math.Round(dS_Max / dUnit, 4)
                End If
                If dS_Min <> 9999999999.0 Then
                    dS_Min = Math.Round(dS_Min / dUnit, 4)
                End If
                If dS_Avg <> 9999999999.0 Then
                    dS_Avg = Math.Round(dS_Avg / dUnit, 4)
                End If
                If dP1_Max <> CONST_DEF_MAX Then
                    dP1_Max = Math.Round(dP1_Max / dUnit, 4)
                End If
                If dP1_Min <> 9999999999.0 Then
                    dP1_Min = Math.Round(dP1_Min / dUnit, 4)
                End If
                If dP1_Avg <> 9999999999.0 Then
                    dP1_Avg = Math.Round(dP1_Avg / dUnit, 4)
                End If
                If dP2_Max <> CONST_DEF_MAX Then
                    dP2_Max = Math.Round(dP2_Max / dUnit, 4)
                End If
                If dP2_Min <> 9999999999.0 Then
                    dP2_Min = Math.Round(dP2_Min / dUnit, 4)
                End If
                If dP2_Avg <> 9999999999.0 Then
                    dP2_Avg = Math.Round(dP2_Avg / dUnit, 4)
                End If
                If dP3_Max <> CONST_DEF_MAX Then
                    dP3_Max = Math.Round(dP3_Max / dUnit, 4)
                End If
                If dP3_Min <> 9999999999.0 Then
                    dP3_Min = Math.Round(dP3_Min / dUnit, 4)
                End If
                If dP3_Avg <> 9999999999.0 Then
                    dP3_Avg = Math.Round(dP3_Avg / dUnit, 4)
                End If
                If dP4_Max <> CONST_DEF_MAX Then
                    dP4_Max = Math.Round(dP4_Max / dUnit, 4)
                End If
                If dP4_Min <> 9999999999.0 Then
                    dP4_Min = Math.Round(dP4_Min / dUnit, 4)
                End If
                If dP4_Avg <> 9999999999.0 Then
                    dP4_Avg = Math.Round(dP4_Avg / dUnit, 4)
                End If
                If dQ1_Max <> CONST_DEF_MAX Then
                    dQ1_Max = Math.Round(dQ1_Max / dUnit, 4)
                End If
                If dQ1_Min <> 9999999999.0 Then
                    dQ1_Min = Math.Round(dQ1_Min / dUnit, 4)
                End If
                If dQ1_Avg <> 9999999999.0 Then
                    dQ1_Avg = Math.Round(dQ1_Avg / dUnit, 4)
                End If
                If dQ2_Max <> CONST_DEF_MAX Then
                    dQ2_Max = Math.Round(dQ2_Max / dUnit, 4)
                End If
                If dQ2_Min <> 9999999999.0 Then
                    dQ2_Min = Math.Round(dQ2_Min / dUnit, 4)
                End If
                If dQ2_Avg <> 9999999999.0 Then
                    dQ2_Avg = Math.Round(dQ2_Avg / dUnit, 4)
                End If
                If dQ3_Max <> CONST_DEF_MAX Then
                    dQ3_Max = Math.Round(dQ3_Max / dUnit, 4)
                End If
                If dQ3_Min <> 9999999999.0 Then
                    dQ3_Min = Math.Round(dQ3_Min / dUnit, 4)
                End If
                If dQ3_Avg <> 9999999999.0 Then
                    dQ3_Avg = Math.Round(dQ3_Avg / dUnit, 4)
                End If
                If dQ4_Max <> CONST_DEF_MAX Then
                    dQ4_Max = Math.Round(dQ4_Max / dUnit, 4)
                End If
                If dQ4_Min <> 9999999999.0 Then
                    dQ4_Min = Math.Round(dQ4_Min / dUnit, 4)
                End If
                If dQ4_Avg <> 9999999999.0 Then
                    dQ4_Avg = Math.Round(dQ4_Avg / dUnit, 4)
                End If
                If dS1_Max <> CONST_DEF_MAX Then
                    dS1_Max = Math.Round(dS1_Max / dUnit, 4)
                End If
                If dS1_Min <> 9999999999.0 Then
                    dS1_Min = Math.Round(dS1_Min / dUnit, 4)
                End If
                If dS1_Avg <> 9999999999.0 Then
                    dS1_Avg = Math.Round(dS1_Avg / dUnit, 4)
                End If
                If dS2_Max <> CONST_DEF_MAX Then
                    dS2_Max = Math.Round(dS2_Max / dUnit, 4)
                End If
                If dS2_Min <> 9999999999.0 Then
                    dS2_Min = Math.Round(dS2_Min / dUnit, 4)
                End If
                If dS2_Avg <> 9999999999.0 Then
                    dS2_Avg = Math.Round(dS2_Avg / dUnit, 4)
                End If
                If dS3_Max <> CONST_DEF_MAX Then
                    dS3_Max = Math.Round(dS3_Max / dUnit, 4)
                End If
                If dS3_Min <> 9999999999.0 Then
                    dS3_Min = Math.Round(dS3_Min / dUnit, 4)
                End If
                If dS3_Avg <> 9999999999.0 Then
                    dS3_Avg = Math.Round(dS3_Avg / dUnit, 4)
                End If
                If dS4_Max <> CONST_DEF_MAX Then
                    dS4_Max = Math.Round(dS4_Max / dUnit, 4)
                End If
                If dS4_Min <> 9999999999.0 Then
                    dS4_Min = Math.Round(dS4_Min / dUnit, 4)
                End If
                If dS4_Avg <> 9999999999.0 Then
                    dS4_Avg = Math.Round(dS4_Avg / dUnit, 4)
                End If
        End Select

        '出力値設定
        If dWP_Total <> CONST_DEF_MAX Then
            ' Totals format with one decimal; a total still on its marker keeps CONST_VAL_NULL.
            Prv_WP = dWP_Total.ToString("0.0")
        End If
        If dWQ_Total <> CONST_DEF_MAX Then
            Prv_WQ = dWQ_Total.ToString("0.0")
        End If
        If dWS_Total <> CONST_DEF_MAX Then
            Prv_WS = dWS_Total.ToString("0.0")
        End If

        ' Weekday and weekend figures print only for a group that had data. The month average and
        ' the night share always print.
        If bWeekday Then
            Prv_WP_Weekday_avg = dWP_WeekdayAvg.ToString("0.0")
            Prv_WQ_Weekday_avg = dWQ_WeekdayAvg.ToString("0.0")
            Prv_WS_Weekday_avg = dWS_WeekdayAvg.ToString("0.0")
        End If
        If bWeekend Then
            Prv_WP_Weekend_avg = dWP_WeekendAvg.ToString("0.0")
            Prv_WQ_Weekend_avg = dWQ_WeekendAvg.ToString("0.0")
            Prv_WS_Weekend_avg = dWS_WeekendAvg.ToString("0.0")
        End If

        Prv_WP_Month_avg = dWP_MonthAvg.ToString("0.0")
        Prv_WQ_Month_avg = dWQ_MonthAvg.ToString("0.0")
        Prv_WS_Month_avg = dWS_MonthAvg.ToString("0.0")

        Prv_WP_Night = dWP_NightRate.ToString("0.0")
        Prv_WQ_Night = dWQ_NightRate.ToString("0.0")
        Prv_WS_Night = dWS_NightRate.ToString("0.0")

        ' Per-weekday figures print only for weekdays that had a closed date in the range.
        If bMon Then
            Prv_WP_D_Mon = dWP_D_Mon.ToString("0.0")
            Prv_WQ_D_Mon = dWQ_D_Mon.ToString("0.0")
            Prv_WS_D_Mon = dWS_D_Mon.ToString("0.0")
            Prv_WP_N_Mon = dWP_N_Mon.ToString("0.0")
            Prv_WQ_N_Mon = dWQ_N_Mon.ToString("0.0")
            Prv_WS_N_Mon = dWS_N_Mon.ToString("0.0")
        End If
        If bTue Then
            Prv_WP_D_Tue = dWP_D_Tue.ToString("0.0")
            Prv_WQ_D_Tue = dWQ_D_Tue.ToString("0.0")
            Prv_WS_D_Tue = dWS_D_Tue.ToString("0.0")
            Prv_WP_N_Tue = dWP_N_Tue.ToString("0.0")
            Prv_WQ_N_Tue = dWQ_N_Tue.ToString("0.0")
            Prv_WS_N_Tue = dWS_N_Tue.ToString("0.0")
        End If
        If bWed Then
            Prv_WP_D_Wed = dWP_D_Wed.ToString("0.0")
            Prv_WQ_D_Wed = dWQ_D_Wed.ToString("0.0")
            Prv_WS_D_Wed = dWS_D_Wed.ToString("0.0")
            Prv_WP_N_Wed = dWP_N_Wed.ToString("0.0")
            Prv_WQ_N_Wed = dWQ_N_Wed.ToString("0.0")
            Prv_WS_N_Wed = dWS_N_Wed.ToString("0.0")
        End If
        If bThu Then
            Prv_WP_D_Thu = dWP_D_Thu.ToString("0.0")
            Prv_WQ_D_Thu = dWQ_D_Thu.ToString("0.0")
            Prv_WS_D_Thu = dWS_D_Thu.ToString("0.0")
            Prv_WP_N_Thu = dWP_N_Thu.ToString("0.0")
            Prv_WQ_N_Thu = dWQ_N_Thu.ToString("0.0")
            Prv_WS_N_Thu = dWS_N_Thu.ToString("0.0")
        End If
        If bFri Then
            Prv_WP_D_Fri = dWP_D_Fri.ToString("0.0")
            Prv_WQ_D_Fri = dWQ_D_Fri.ToString("0.0")
            Prv_WS_D_Fri = dWS_D_Fri.ToString("0.0")
            Prv_WP_N_Fri = dWP_N_Fri.ToString("0.0")
            Prv_WQ_N_Fri = dWQ_N_Fri.ToString("0.0")
            Prv_WS_N_Fri = dWS_N_Fri.ToString("0.0")
        End If
        If bSat Then
            Prv_WP_D_Sat = dWP_D_Sat.ToString("0.0")
            Prv_WQ_D_Sat = dWQ_D_Sat.ToString("0.0")
            Prv_WS_D_Sat = dWS_D_Sat.ToString("0.0")
            Prv_WP_N_Sat = dWP_N_Sat.ToString("0.0")
            Prv_WQ_N_Sat = dWQ_N_Sat.ToString("0.0")
            Prv_WS_N_Sat = dWS_N_Sat.ToString("0.0")
        End If
        If bSun Then
            Prv_WP_D_Sun = dWP_D_Sun.ToString("0.0")
            Prv_WQ_D_Sun = dWQ_D_Sun.ToString("0.0")
            Prv_WS_D_Sun = dWS_D_Sun.ToString("0.0")
            Prv_WP_N_Sun = dWP_N_Sun.ToString("0.0")
            Prv_WQ_N_Sun = dWQ_N_Sun.ToString("0.0")
            Prv_WS_N_Sun = dWS_N_Sun.ToString("0.0")
        End If

        If bWeekday Then
            ' Oil and CO2 for a group print only when that group had a closed date.
            Prv_OIL_Weekday_D = dOil_Weekday_D.ToString("0.0")
            Prv_OIL_Weekday_N = dOil_Weekday_N.ToString("0.0")
            Prv_CO2_Weekday_D = dCO2_Weekday_D.ToString("0.0")
            Prv_CO2_Weekday_N = dCO2_Weekday_N.ToString("0.0")
        End If
        If bWeekend Then
            Prv_OIL_Weekend_D = dOil_Weekend_D.ToString("0.0")
            Prv_OIL_Weekend_N = dOil_Weekend_N.ToString("0.0")
            Prv_CO2_Weekend_D = dCO2_Weekend_D.ToString("0.0")
            Prv_CO2_Weekend_N = dCO2_Weekend_N.ToString("0.0")
        End If

        ' Grand totals add all four parts, even for a group that did not print; such parts are 0.
        dData = dOil_Weekday_D + dOil_Weekday_N + dOil_Weekend_D + dOil_Weekend_N
        Prv_OIL_GOKEI = dData.ToString("0.0")
        dData = dCO2_Weekday_D + dCO2_Weekday_N + dCO2_Weekend_D + dCO2_Weekend_N
        Prv_CO2_GOKEI = dData.ToString("0.0")

        If bWeekday Then
            ' Group energy uses the scaled WP day and night sums.
            Prv_WP_Weekday_D = dWP_Weekday_D.ToString("0.0")
            Prv_WP_Weekday_N = dWP_Weekday_N.ToString("0.0")
            ' Prices print with four decimals to match their truncation; energy prints with one.
            Prv_Kin_Weekday_D = dPrice_Weekday_D.ToString("0.0000")
            Prv_Kin_Weekday_N = dPrice_Weekday_N.ToString("0.0000")
        End If
        If bWeekend Then
            Prv_WP_Weekend_D = dWP_Weekend_D.ToString("0.0")
            Prv_WP_Weekend_N = dWP_Weekend_N.ToString("0.0")
            Prv_Kin_Weekend_D = dPrice_Weekend_D.ToString("0.0000")
            Prv_Kin_Weekend_N = dPrice_Weekend_N.ToString("0.0000")
        End If

        dData = dWP_Weekday_D + dWP_Weekday_N + dWP_Weekend_D + dWP_Weekend_N
        ' The energy grand total adds the scaled group sums, including those of a group that did
        ' not print.
        Prv_WP_GOKEI = dData.ToString("0.0")
        dData = dPrice_Weekday_D + dPrice_Weekday_N + dPrice_Weekend_D + dPrice_Weekend_N
        ' The price grand total keeps four decimals like its parts.
        Prv_Kin_GOKEI = dData.ToString("0.0000")

        ' Each statistic prints only when it moved off its starting marker.
        If dP_Max <> CONST_DEF_MAX Then
            Prv_P_max = dP_Max.ToString("0.0000")
        End If
        If dP_Min <> 9999999999.0 Then
            Prv_P_min = dP_Min.ToString("0.0000")
        End If
        If dP_Avg <> 9999999999.0 Then
            Prv_P_avg = dP_Avg.ToString("0.0000")
        End If
        If dQ_Max <> CONST_DEF_MAX Then
            Prv_Q_max = dQ_Max.ToString("0.0000")
        End If
        If dQ_Min <> 9999999999.0 Then
            Prv_Q_min = dQ_Min.ToString("0.0000")
        End If
        If dQ_Avg <> 9999999999.0 Then
            Prv_Q_avg = dQ_Avg.ToString("0.0000")
        End If
        If dS_Max <> CONST_DEF_MAX Then
            Prv_S_max = dS_Max.ToString("0.0000")
        End If
        If dS_Min <> 9999999999.0 Then
            Prv_S_min = dS_Min.ToString("0.0000")
        End If
        If dS_Avg <> 9999999999.0 Then
            Prv_S_avg = dS_Avg.ToString("0.0000")
        End If
        If dPF_Max <> CONST_DEF_MAX Then
            Prv_PF_max = dPF_Max.ToString("0.0000")
        End If
        If dPF_Min <> 9999999999.0 Then
            Prv_PF_min = dPF_Min.ToString("0.0000")
        End If
        If dPF_Avg <> 9999999999.0 Then
            Prv_PF_avg = dPF_Avg.ToString("0.0000")
        End If
        If dV1_Max <> CONST_DEF_MAX Then
            ' Voltage and current items print unscaled, with four decimals.
            Prv_V1_max = dV1_Max.ToString("0.0000")
        End If
        If dV1_Min <> 9999999999.0 Then
            Prv_V1_min = dV1_Min.ToString("0.0000")
        End If
        If dV1_Avg <> 9999999999.0 Then
            Prv_V1_avg = dV1_Avg.ToString("0.0000")
        End If
        If dV2_Max <> CONST_DEF_MAX Then
            Prv_V2_max = dV2_Max.ToString("0.0000")
        End If
        If dV2_Min <> 9999999999.0 Then
            Prv_V2_min = dV2_Min.ToString("0.0000")
        End If
        If dV2_Avg <> 9999999999.0 Then
            Prv_V2_avg = dV2_Avg.ToString("0.0000")
        End If
        If dV3_Max <> CONST_DEF_MAX Then
            Prv_V3_max = dV3_Max.ToString("0.0000")
        End If
        If dV3_Min <> 9999999999.0 Then
            Prv_V3_min = dV3_Min.ToString("0.0000")
        End If
        If dV3_Avg <> 9999999999.0 Then
            Prv_V3_avg = dV3_Avg.ToString("0.0000")
        End If
        If dA1_Max <> CONST_DEF_MAX Then
            Prv_A1_max = dA1_Max.ToString("0.0000")
        End If
        If dA1_Min <> 9999999999.0 Then
            Prv_A1_min = dA1_Min.ToString("0.0000")
        End If
        If dA1_Avg <> 9999999999.0 Then
            Prv_A1_avg = dA1_Avg.ToString("0.0000")
        End If
        If dA2_Max <> CONST_DEF_MAX Then
            Prv_A2_max = dA2_Max.ToString("0.0000")
        End If
        If dA2_Min <> 9999999999.0 Then
            Prv_A2_min = dA2_Min.ToString("0.0000")
        End If
        If dA2_Avg <> 9999999999.0 Then
            Prv_A2_avg = dA2_Avg.ToString("0.0000")
        End If
        If dA3_Max <> CONST_DEF_MAX Then
            Prv_A3_max = dA3_Max.ToString("0.0000")
        End If
        If dA3_Min <> 9999999999.0 Then
            Prv_A3_min = dA3_Min.ToString("0.0000")
        End If
        If dA3_Avg <> 9999999999.0 Then
            Prv_A3_avg = dA3_Avg.ToString("0.0000")
        End If
        If dA4_Max <> CONST_DEF_MAX Then
            Prv_A4_max = dA4_Max.ToString("0.0000")
        End If
        If dA4_Min <> 9999999999.0 Then
            Prv_A4_min = dA4_Min.ToString("0.0000")
        End If
        If dA4_Avg <> 9999999999.0 Then
            Prv_A4_avg = dA4_Avg.ToString("0.0000")
        End If
        If dP1_Max <> CONST_DEF_MAX Then
            Prv_P1_max = dP1_Max.ToString("0.0000")
        End If
        If dP1_Min <> 9999999999.0 Then
            Prv_P1_min = dP1_Min.ToString("0.0000")
        End If
        If dP1_Avg <> 9999999999.0 Then
            Prv_P1_avg = dP1_Avg.ToString("0.0000")
        End If
        If dP2_Max <> CONST_DEF_MAX Then
            Prv_P2_max = dP2_Max.ToString("0.0000")
        End If
        If dP2_Min <> 9999999999.0 Then
            Prv_P2_min = dP2_Min.ToString("0.0000")
        End If
        If dP2_Avg <> 9999999999.0 Then
            Prv_P2_avg = dP2_Avg.ToString("0.0000")
        End If
        If dP3_Max <> CONST_DEF_MAX Then
            Prv_P3_max = dP3_Max.ToString("0.0000")
        End If
        If dP3_Min <> 9999999999.0 Then
            Prv_P3_min = dP3_Min.ToString("0.0000")
        End If
        If dP3_Avg <> 9999999999.0 Then
            Prv_P3_avg = dP3_Avg.ToString("0.0000")
        End If
        If dP4_Max <> CONST_DEF_MAX Then
            Prv_P4_max = dP4_Max.ToString("0.0000")
        End If
        If dP4_Min <> 9999999999.0 Then
            Prv_P4_min = dP4_Min.ToString("0.0000")
        End If
        If dP4_Avg <> 9999999999.0 Then
            Prv_P4_avg = dP4_Avg.ToString("0.0000")
        End If
        If dQ1_Max <> CONST_DEF_MAX Then
            Prv_Q1_max = dQ1_Max.ToString("0.0000")
        End If
        If dQ1_Min <> 9999999999.0 Then
            Prv_Q1_min = dQ1_Min.ToString("0.0000")
        End If
        If dQ1_Avg <> 9999999999.0 Then
            Prv_Q1_avg = dQ1_Avg.ToString("0.0000")
        End If
        If dQ2_Max <> CONST_DEF_MAX Then
            Prv_Q2_max = dQ2_Max.ToString("0.0000")
        End If
        If dQ2_Min <> 9999999999.0 Then
            Prv_Q2_min = dQ2_Min.ToString("0.0000")
        End If
        If dQ2_Avg <> 9999999999.0 Then
            Prv_Q2_avg = dQ2_Avg.ToString("0.0000")
        End If
        If dQ3_Max <> CONST_DEF_MAX Then
            Prv_Q3_max = dQ3_Max.ToString("0.0000")
        End If
        If dQ3_Min <> 9999999999.0 Then
            Prv_Q3_min = dQ3_Min.ToString("0.0000")
        End If
        If dQ3_Avg <> 9999999999.0 Then
            Prv_Q3_avg = dQ3_Avg.ToString("0.0000")
        End If
        If dQ4_Max <> CONST_DEF_MAX Then
            Prv_Q4_max = dQ4_Max.ToString("0.0000")
        End If
        If dQ4_Min <> 9999999999.0 Then
            Prv_Q4_min = dQ4_Min.ToString("0.0000")
        End If
        If dQ4_Avg <> 9999999999.0 Then
            Prv_Q4_avg = dQ4_Avg.ToString("0.0000")
        End If
        If dS1_Max <> CONST_DEF_MAX Then
            Prv_S1_max = dS1_Max.ToString("0.0000")
        End If
        If dS1_Min <> 9999999999.0 Then
            Prv_S1_min = dS1_Min.ToString("0.0000")
        End If
        If dS1_Avg <> 9999999999.0 Then
            Prv_S1_avg = dS1_Avg.ToString("0.0000")
        End If
        If dS2_Max <> CONST_DEF_MAX Then
            Prv_S2_max = dS2_Max.ToString("0.0000")
        End If
        If dS2_Min <> 9999999999.0 Then
            Prv_S2_min = dS2_Min.ToString("0.0000")
        End If
        If dS2_Avg <> 9999999999.0 Then
            Prv_S2_avg = dS2_Avg.ToString("0.0000")
        End If
        If dS3_Max <> CONST_DEF_MAX Then
            Prv_S3_max = dS3_Max.ToString("0.0000")
        End If
        If dS3_Min <> 9999999999.0 Then
            Prv_S3_min = dS3_Min.ToString("0.0000")
        End If
        If dS3_Avg <> 9999999999.0 Then
            Prv_S3_avg = dS3_Avg.ToString("0.0000")
        End If
        If dS4_Max <> CONST_DEF_MAX Then
            Prv_S4_max = dS4_Max.ToString("0.0000")
        End If
        If dS4_Min <> 9999999999.0 Then
            Prv_S4_min = dS4_Min.ToString("0.0000")
        End If
        If dS4_Avg <> 9999999999.0 Then
            Prv_S4_avg = dS4_Avg.ToString("0.0000")
        End If
        If dPF1_Max <> CONST_DEF_MAX Then
            Prv_PF1_max = dPF1_Max.ToString("0.0000")
        End If
        If dPF1_Min <> 9999999999.0 Then
            Prv_PF1_min = dPF1_Min.ToString("0.0000")
        End If
        If dPF1_Avg <> 9999999999.0 Then
            Prv_PF1_avg = dPF1_Avg.ToString("0.0000")
        End If
        If dPF2_Max <> CONST_DEF_MAX Then
            Prv_PF2_max = dPF2_Max.ToString("0.0000")
        End If
        If dPF2_Min <> 9999999999.0 Then
            Prv_PF2_min = dPF2_Min.ToString("0.0000")
        End If
        If dPF2_Avg <> 9999999999.0 Then
            Prv_PF2_avg = dPF2_Avg.ToString("0.0000")
        End If
        If dPF3_Max <> CONST_DEF_MAX Then
            Prv_PF3_max = dPF3_Max.ToString("0.0000")
        End If
        If dPF3_Min <> 9999999999.0 Then
            Prv_PF3_min = dPF3_Min.ToString("0.0000")
        End If
        If dPF3_Avg <> 9999999999.0 Then
            Prv_PF3_avg = dPF3_Avg.ToString("0.0000")
        End If
        If dPF4_Max <> CONST_DEF_MAX Then
            Prv_PF4_max = dPF4_Max.ToString("0.0000")
        End If
        If dPF4_Min <> 9999999999.0 Then
            Prv_PF4_min = dPF4_Min.ToString("0.0000")
        End If
        If dPF4_Avg <> 9999999999.0 Then
            Prv_PF4_avg = dPF4_Avg.ToString("0.0000")
        End If

        ' Clear the progress display once all outputs are set.
        Sts_Msg.Text = ""
        ' The bar is cleared only on the normal path; an exception from the read leaves it as it
        ' was.
        Prv_ProgBar.Clear()

    End Sub

End Class
