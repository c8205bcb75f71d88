' Each timed cycle polls every meter for one measurement and, when a meter fails, builds a
' substitute row from the last cached timestamp and a no-data value. Rows whose timestamp differs
' from the cache go to the first two in-memory data files and, while recording is on, to a
' numbered real-time file and a rotating cut file. Both files are flushed every cycle and their
' lengths saved, so Fnc_FileClose can cut off anything written after the last complete cycle. The
' full-scale and report-skip buttons pack these files into summary files, and the page buttons and
' MoveDisplay move the record scrollbar.
Option Strict On
Option Explicit On

Imports System.IO
Imports CyteVik
Imports System.Drawing.Text
Imports ZalroTra.Com6315

Partial Public Class Frm_FSVWMAIN
    Inherits System.Windows.Forms.Form

#Region "Class定数定義"
#End Region

#Region "Class変数定義"
    'データファイルクラス
    'ページ毎のデータ数
    Protected _PageDataRecNum As Integer
#End Region

#Region "リアルタイム制御フィールド"
    '測定記録
    '現時点の時刻
    Private Prv_Dte_BeforeTime As Date
#End Region

#Region "合算用に使用するフィールド"
    'データファイルクラス
    '合算データファイル名
#End Region


#Region "Windows フォーム デザイナで必要です。"
#End Region


#Region "定周期コール処理"
    ''' <summary>
    ''' Runs one acquisition cycle: request, collect, cache, record to file, roll files over, then
    ''' redraw.
    ''' </summary>
    Private Sub Fnc_SyncDisplay()
        ' Static flag shared by every call: a call that arrives while an earlier cycle is still
        ' running returns at once.
        Static ProcessPhase As Boolean = False
        Dim TmpDataString As String = ""
        If ProcessPhase Then Exit Sub
        ProcessPhase = True
        SuspendLayout()

        Dim CurThreadWatch As New Stopwatch
        CurThreadWatch.Start()

        Try
            Dim NowDateTime As Date = Now
            ' First cycle: each cache is seeded from the header start time with zero elapsed time.
            ' The start time is set one second before now, so the first ElapsedSecond is 1 (now
            ' 10:00:05 gives start 10:00:04). Ary_DataFile needs at least as many entries as
            ' Prv_Ary_Meter.
            If Prv_Flg_StartTime Then
                'スタート時刻が未設定
                '強制設定 1秒前！・・・トレンドに影響する値
                For Loop_Max As Integer = 0 To Prv_Ary_Meter.Length - 1
                    With Ary_DataFile(Loop_Max)
                        .CacheDateTime = .MeasureData.HeadInfo.START_TIME
                        Ary_DataFile(Loop_Max).CacheElapsedTime = "00000:00:00"
                    End With
                Next
                Prv_Dte_StartTime = DateAdd(DateInterval.Second, -1, NowDateTime)
                Prv_Dte_BeforeTime = Prv_Dte_StartTime
            End If

            Dim ProcessTime As TimeSpan = NowDateTime - Prv_Dte_StartTime
            ' CInt rounds the seconds to the nearest whole number rather than truncating.
            Dim ElapsedSecond As Integer = CInt(ProcessTime.TotalSeconds)
            ' Requests go to every meter in this pass; replies are awaited and read in the next
            ' loop, in the same meter order.
            For Loop_Max As Integer = 0 To Prv_Ary_Meter.Length - 1
                Prv_Ary_Meter(Loop_Max).IF_CMD_GetMeasureData(NowDateTime, ElapsedSecond, TmpDataString, False)
            Next
            Dim IsCommandNormal As Boolean
            Dim ErrSysLog As String
            For Loop_Max As Integer = 0 To Prv_Ary_Meter.Length - 1
                IsCommandNormal = True
                ErrSysLog = ""
                Prv_Ary_Meter(Loop_Max).IF_ReceiveEndWait()
                If Prv_Ary_Meter(Loop_Max).IsIF_CMD_NormalEnd Then
                    Prv_Ary_Meter(Loop_Max).IF_CMD_R_GetMeasureData(NowDateTime, ElapsedSecond, TmpDataString)
                Else
                    IsCommandNormal = False
                    ErrSysLog = "Fnc_SyncDisplay[IF_CMD_GetMeasureData]" & Prv_Ary_Meter(Loop_Max).CMD_Sts.ToString
                End If
                ' Failed reply: the substitute row's time is the cached time plus the seconds
                ' since the base time, clamped at zero. The base is the cached header time on the
                ' first cycle in RunMode 2, and the previous cycle's time otherwise. Example:
                ' cached 10:00:00 with elapsed 00000:00:10 and the previous cycle 1 s ago gives
                ' 10:00:01, elapsed 11, and the meter's no-data value.
                If IsCommandNormal = False Then
                    Dim TemporaryDateTime As Date
                    If Prv_Flg_StartTime And RunMode = 2 Then
                        TemporaryDateTime = CDate((Ary_DataFile(Loop_Max).CacheDateTime))
                    Else
                        TemporaryDateTime = Prv_Dte_BeforeTime
                    End If
                    Dim RealProcessElapsTime As Integer = Math.Max(CInt(DateDiff(DateInterval.Second, TemporaryDateTime, NowDateTime)), 0)
                    Dim RealDateTime As Date
                    RealDateTime = DateAdd(DateInterval.Second, RealProcessElapsTime, CDate(Ary_DataFile(Loop_Max).CacheDateTime))
                    ElapsedSecond = CInt((MDF_SpanToInt(Ary_DataFile(Loop_Max).CacheElapsedTime) + RealProcessElapsTime))
                    TmpDataString = MDF_DateToStr(RealDateTime) & "," & MDF_SpanToStr(ElapsedSecond) & "," & Prv_NoDataTable(Loop_Max).ToString & vbCrLf
                    SystemLog(ErrSysLog)
                End If
                Dim str_DateTime As String
                ' Rows are fixed-width: date in chars 1-10, time in 12-19 and an 11-char elapsed
                ' field from char 21, the same width as "00000:00:00".
                str_DateTime = Mid(TmpDataString, 1, 10) & " " & Mid(TmpDataString, 12, 8)
                ' A row whose second equals the cached one counts as a duplicate: it is not
                ' cached, added or written.
                Dim IsNewRecord As Boolean = (str_DateTime <> Ary_DataFile(Loop_Max).CacheDateTime)
                If IsNewRecord Then
                    Ary_DataFile(Loop_Max).CacheDateTime = str_DateTime
                    Ary_DataFile(Loop_Max).CacheElapsedTime = Mid(TmpDataString, 21, 11)
                    ' Only data files 0 and 1 receive records in memory; the other files only
                    ' update their cache.
                    If Loop_Max <= 1 Then Ary_DataFile(Loop_Max).AddRecord(TmpDataString)
                End If
                If Prv_Flg_Write = True Then
                    ' A record count of zero means no real-time file is open. The file is named
                    ' base_NNNNNN with a six-digit sequence (3 gives _000003) and written in
                    ' Shift-JIS. From the header it keeps only the third field of each INP-DATA
                    ' line, with quotes removed, and the column header line.
                    If Prv_Int_RealRecNo = 0 Then
                        Prv_Ary_RealStream(Loop_Max) = New IO.StreamWriter(Prv_Ary_RealFileName(Loop_Max) & "_" & Prv_Int_RealSeqNo.ToString("D6") & "." & My.Resources.ConstMeasureExt, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
                        Dim TmpHead() As String = Strings.Split(Prv_Ary_RealHead(Loop_Max), vbCrLf)
                        For Each TmpHeadLine In TmpHead
                            If TmpHeadLine.StartsWith("INP-DATA") Then
                                Dim TmpHeadFields() As String = TmpHeadLine.Replace("'", "").Split(CChar(","))
                                Prv_Ary_RealStream(Loop_Max).Write(TmpHeadFields(2) & vbCrLf)
                            ElseIf TmpHeadLine.StartsWith("DATE,TIME,ELAPSED TIME") Then
                                Prv_Ary_RealStream(Loop_Max).Write(TmpHeadLine & vbCrLf)
                            End If
                        Next
                    End If
                    If IsNewRecord Then Prv_Ary_RealStream(Loop_Max).Write(TmpDataString)
                    ' A new cut file is opened when its record count is zero and is named by the
                    ' rotation number, for example 7.cut.
                    If Prv_Int_CutRecNo = 0 Then
                        Prv_Ary_CutStream(Loop_Max) = New IO.StreamWriter(Prv_Ary_CutFolderName(Loop_Max) & Path.DirectorySeparatorChar & Prv_Int_CutRotationNo.ToString & ".cut", False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
                    End If
                    If IsNewRecord Then Prv_Ary_CutStream(Loop_Max).Write(TmpDataString)
                    ' Rows are also held in memory only while the very first cut file is being
                    ' filled; full-scale uses this buffer when no completed cut file exists.
                    If IsNewRecord AndAlso Prv_Int_CutRotationLen <= 1 And Prv_Int_CutRotationNo = 1 Then
                        Prv_Ary_CutBuff(Loop_Max) &= TmpDataString
                    End If
                End If
            Next
            ' Saved as the base time for the next cycle's substitute rows.
            Prv_Dte_BeforeTime = NowDateTime
            ' The counters advance once per cycle, not once per written row.
            If Prv_Flg_Write = True Then
                'リアルタイムデータの書き込みを行っている場合
                If Prv_Int_RealRecNo + 1 >= 1500000 Then
                    'MAX1500000行(1.5M行)を超えている
                    '新規にファイルを作成する
                    For Loop_Max As Integer = 0 To Prv_Ary_RealStream.Length - 1
                        Prv_Ary_RealStream(Loop_Max).Close()
                        Prv_Ary_RealStream(Loop_Max) = Nothing
                        Prv_Ary_RealSecureSize(Loop_Max) = 0
                    Next
                    Prv_Int_RealSeqNo += 1
                    Prv_Int_RealRecNo = 0
                Else
                    '継続データの記録
                    For Loop_Max As Integer = 0 To Prv_Ary_RealStream.Length - 1
                        Prv_Ary_RealStream(Loop_Max).Flush()
                        ' Length after the flush is the secure size that Fnc_FileClose truncates
                        ' back to.
                        Prv_Ary_RealSecureSize(Loop_Max) = Prv_Ary_RealStream(Loop_Max).BaseStream.Length
                    Next
                    Prv_Int_RealRecNo += 1
                End If
                ' Counts cut files started, capped at 15000. It rises only on the cycle that
                ' opened a new cut file.
                If Prv_Int_CutRecNo = 0 AndAlso Prv_Int_CutRotationLen < 15000 Then
                    Prv_Int_CutRotationLen += 1
                End If

                ' Each cut file holds 100 cycles. The rotation number runs from 1 to 15000 and
                ' wraps: 5 gives 6, 15000 gives 1.
                If Prv_Int_CutRecNo + 1 >= 100 Then
                    For Loop_Max As Integer = 0 To Prv_Ary_CutStream.Length - 1
                        Prv_Ary_CutStream(Loop_Max).Close()
                        Prv_Ary_CutStream(Loop_Max) = Nothing
                        Prv_Ary_CutSecureSize(Loop_Max) = 0
                    Next
                    Prv_Int_CutRotationNo = Prv_Int_CutRotationNo Mod 15000 + 1
                    Prv_Int_CutRecNo = 0
                Else
                    '継続データの記録
                    For Loop_Max As Integer = 0 To Prv_Ary_CutStream.Length - 1
                        Prv_Ary_CutStream(Loop_Max).Flush()
                        Prv_Ary_CutSecureSize(Loop_Max) = Prv_Ary_CutStream(Loop_Max).BaseStream.Length
                    Next
                    Prv_Int_CutRecNo += 1
                End If
            End If

            Call Fnc_DisplayDataFromSync()
        Catch ex As Exception
            ' Any failure stops recording for good, shows the time of the error and closes the
            ' files.
            Prv_Flg_Write = False
            Lbl_SyncErrMsg.Text = My.Resources.SyncFileWriteError & " " & Now.ToShortDateString & " " & Now.ToLongTimeString
            Lbl_SyncErrMsg.Visible = True
            Fnc_FileClose()
            SystemLog("Fnc_SyncDisplay[Exception]")
            SystemLog(ex.ToString)
        End Try

        ' Cleared even after an exception, so the first-cycle seeding runs only once.
        Prv_Flg_StartTime = False

        CurThreadWatch.Stop()
        ' Shows how long this cycle took, in milliseconds.
        Sts_Msg.Text = Format(CurThreadWatch.Elapsed.TotalMilliseconds, "#,##0") & "ms/flame"
        ResumeLayout()
        ProcessPhase = False
    End Sub
    ''' <summary>
    ''' Closes every open real-time and cut stream. A stream is cut back to its saved secure size
    ''' only when its counter shows at least one finished cycle in the current file. An exception
    ''' stops the loop, so later streams stay open; the exception is only logged.
    ''' </summary>
    Private Sub Fnc_FileClose()
        Dim Loop_Max As Integer
        Try
            For Loop_Max = 0 To Prv_Ary_RealStream.Length - 1
                If Prv_Ary_RealStream(Loop_Max) IsNot Nothing Then
                    If Prv_Int_RealRecNo > 0 Then
                        Prv_Ary_RealStream(Loop_Max).Flush()
                        Prv_Ary_RealStream(Loop_Max).BaseStream.SetLength(Prv_Ary_RealSecureSize(Loop_Max))
                    End If
                    Prv_Ary_RealStream(Loop_Max).Close()
                    Prv_Ary_RealStream(Loop_Max) = Nothing
                End If
            Next
            For Loop_Max = 0 To Prv_Ary_CutStream.Length - 1
                If Prv_Ary_CutStream(Loop_Max) IsNot Nothing Then
                    If Prv_Int_CutRecNo > 0 Then
                        Prv_Ary_CutStream(Loop_Max).Flush()
                        Prv_Ary_CutStream(Loop_Max).BaseStream.SetLength(Prv_Ary_CutSecureSize(Loop_Max))
                    End If
                    Prv_Ary_CutStream(Loop_Max).Close()
                    Prv_Ary_CutStream(Loop_Max) = Nothing
                End If
            Next
        Catch ex As Exception
            SystemLog("Fnc_FileClose[Exception]")
            SystemLog(ex.ToString)
        End Try
    End Sub
#End Region

#Region "トグルボタンイベント制御処理"
    'グラフ一覧
    Private Sub Tsb_SubGraphSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_SubGraphSort.Click
        ' Arranges the child windows through the parent's menu item. DoEvents processes the
        ' pending layout messages before the cursor is redrawn at CursorPos.
        CType(Me.MdiParent, Mdi_FSVWMAIN).Mni_SortWindow.PerformClick()
        Application.DoEvents()
        Call Fnc_DisplayCursor(CursorPos)
    End Sub
    'グラフ全クローズ
    Private Sub Tsb_SubGraphClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_SubGraphClose.Click
        CType(Me.MdiParent, Mdi_FSVWMAIN).Mni_CloseAll.PerformClick()
    End Sub
#End Region

#Region "データのリストを最新にする"
    ''' <summary>
    ''' Only indexes 0 and 1 have list controls; higher indexes are skipped. The sum list is
    ''' refreshed with index 1 when its tab is enabled.
    ''' </summary>
    Private Sub Fnc_RefreshDataList()
        Dim Loop_Max As Integer
        For Loop_Max = 0 To Ary_DataFile.Length - 1
            Select Case Loop_Max
                Case 0
                    Usc_DataList1.DisplayDataList(Ary_GraphData(Loop_Max).Tables("GRAPH_DATA"))
                Case 1
                    Usc_DataList2.DisplayDataList(Ary_GraphData(Loop_Max).Tables("GRAPH_DATA"))
                    If SettingDisplaySumTab = True Then Usc_DataListSum.DisplayDataList(Prv_GraphDataSum.Tables("GRAPH_DATA"))
            End Select
        Next
    End Sub
#End Region

    'サブグラフＤＩＳＰ
    Private Sub Usc_GraphMain_ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usc_GraphMain.ExEventDispSub
        ' Reuses the window-arrange button so the sub-graphs are laid out the same way.
        Tsb_SubGraphSort.PerformClick()
    End Sub

    '縮小率1/1
    Private Sub Tsb_DisplayFullScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DisplayFullScale.Click
        ' Packs each data file into a .cas file and opens it in the full-scale form. The MDI
        ' parent is disabled during the work and re-enabled in the Finally block. Result code 0
        ' means success, 1 means cancelled, and any other value is an error; a non-zero code stops
        ' the loop.
        Dim Process_Result As Integer
        Dim Result_Status As Boolean = True
        Dim Result_Cancel As Boolean = False
        CType(Me.MdiParent, Mdi_FSVWMAIN).Enabled = False
        Try
        Dim SystemPath As New System.Text.StringBuilder(Env.PathApplication)
        Dim FileHead_File As Byte()
        Dim Loop_Max As Integer
        Dim ExecuteCount As Integer
        Dim CutRotationLen As Integer
        Dim DataFileName As System.Text.StringBuilder
        Dim CutFolderName As System.Text.StringBuilder
        Dim FullScalName As System.Text.StringBuilder
        Dim ReadSysRow As String
        Dim ReadInpRow As String
        Dim TmpWork As String
        Dim Loop_Str As String
        Dim CutWriteStream As System.IO.StreamWriter
        Dim CutFull As String
        Dim RotationStart As Integer
        Dim NewFrm_FSFSMAIN As Frm_FSFSMAIN
        NewFrm_FSFSMAIN = Me.Instance_Frm_FSFSMAIN
        NewFrm_FSFSMAIN.MdiParent = Me.MdiParent
        NewFrm_FSFSMAIN.RunMode = RunMode
        ' RunMode 1 and 2 pack the rotating cut files; any other mode packs the recorded data
        ' file.
        Select Case RunMode
            Case 1, 2
#Region "リアルタイムデータ"
                'リアルタイムデータ
                For Loop_Max = 0 To Ary_DataFile.Length - 1
                    CutFolderName = New System.Text.StringBuilder(Prv_Ary_CutFolderName(Loop_Max))
                    FullScalName = New System.Text.StringBuilder(Prv_Ary_CutFolderName(Loop_Max) & Path.DirectorySeparatorChar & "full.cas")
                    Dim ReadHeadeBuf() As String = Split(Prv_Ary_RealHead(Loop_Max), vbCrLf)
                    ReadSysRow = ""
                    ReadInpRow = ""
                    ' The column header line is passed to the packer as bytes in the default ANSI
                    ' encoding. All other header lines are written as UTF-16 text to the FlScName
                    ' file in the cut folder.
                    For Each TmpWork In ReadHeadeBuf
                        If TmpWork.StartsWith("DATE,TIME,ELAPSED TIME") Then
                            ReadSysRow = TmpWork
                        Else
                            ReadInpRow &= TmpWork & vbCrLf
                        End If
                    Next

                    Loop_Str = Prv_Ary_CutFolderName(Loop_Max) & Path.DirectorySeparatorChar & My.Resources.FlScName
                    System.IO.File.WriteAllText(Loop_Str, ReadInpRow, System.Text.Encoding.Unicode)
                    FileHead_File = System.Text.Encoding.Default.GetBytes(ReadSysRow & vbCrLf)

                    ' Before the rotation wraps, files from 1 are packed and the one still being
                    ' written is left out: 5 started gives files 1-4. After the cap, packing
                    ' starts two past the current file, wraps past 15000 and covers 14998 files.
                    ' Current 20 starts at 22; current 14999 starts at 1.
                    If Prv_Int_CutRotationLen < 15000 Then
                        RotationStart = 1
                        CutRotationLen = Prv_Int_CutRotationLen - 1
                    Else
                        RotationStart = Prv_Int_CutRotationNo + 2
                        If RotationStart > 15000 Then RotationStart -= 15000
                        CutRotationLen = Prv_Int_CutRotationLen - 2
                    End If
                    If CutRotationLen >= 1 Then
                        Process_Result = RealDataPack(SystemPath, CutFolderName, RotationStart, CutRotationLen, 15000, 100, FileHead_File, FileHead_File.Length, Ary_DataFile(Loop_Max).RecSize, GraphDataName.Length - 1, 500, FullScalName, 0)
                        If Process_Result = 0 Then
                            NewFrm_FSFSMAIN.AddDataFile(FullScalName.ToString)
                        ElseIf Process_Result = 1 Then
                            Result_Status = False
                            Result_Cancel = True
                            Exit For
                        Else
                            Result_Status = False
                            Exit For
                        End If
                    Else
                        ' With no completed cut file, the in-memory buffer is written to 0.cut and
                        ' packed as a single file from rotation 0.
                        CutFull = Prv_Ary_CutFolderName(Loop_Max) & Path.DirectorySeparatorChar & "0.cut"
                        CutWriteStream = New System.IO.StreamWriter(CutFull, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
                        CutWriteStream.Write(Prv_Ary_CutBuff(Loop_Max))
                        CutWriteStream.Close()

                        DataFileName = New System.Text.StringBuilder(CutFull)
                        Process_Result = RealDataPack(SystemPath, CutFolderName, 0, 1, 15000, 100, FileHead_File, FileHead_File.Length, Ary_DataFile(Loop_Max).RecSize, GraphDataName.Length - 1, 500, FullScalName, 0)
                        If Process_Result = 0 Then
                            NewFrm_FSFSMAIN.AddDataFile(FullScalName.ToString)
                        ElseIf Process_Result = 1 Then
                            Result_Status = False
                            Result_Cancel = True
                            Exit For
                        Else
                            Result_Status = False
                            Exit For
                        End If
                    End If
                Next
#End Region
            Case Else
#Region "過去データ"
                '過去データ
                For ExecuteCount = 0 To Ary_DataFile.Length - 1
                    ' Each pass packs the form's single DataFileName into the same .cas name,
                    ' using the start position and record size of data file ExecuteCount.
                    DataFileName = New System.Text.StringBuilder(CStr(Me.DataFileName))
                    FullScalName = New System.Text.StringBuilder(System.IO.Path.ChangeExtension(CStr(Me.DataFileName), "cas"))
                    Process_Result = NormalDataPack(SystemPath, DataFileName, Ary_DataFile(ExecuteCount).MeasureData.HeadInfo.START_POS, Ary_DataFile(ExecuteCount).RecSize, GetGraphDataNames(DataFileName.ToString).Length - 1, 500, FullScalName, 0)
                    If Process_Result = 0 Then
                        NewFrm_FSFSMAIN.AddDataFile(FullScalName.ToString)
                    ElseIf Process_Result = 1 Then
                        Result_Status = False
                        Result_Cancel = True
                        Exit For
                    Else
                        Result_Status = False
                        Exit For
                    End If
                Next
#End Region
        End Select
        ' The form opens only if every pack succeeded. Files added before a failure stay added to
        ' the form, but it is not shown.
        If Result_Status Then
            NewFrm_FSFSMAIN.Show()
            NewFrm_FSFSMAIN.RefreshDisplay()
        End If
        NewFrm_FSFSMAIN = Nothing
        Finally
            CType(Me.MdiParent, Mdi_FSVWMAIN).Enabled = True
        End Try
        ' Messages come after the Finally block, so the parent is already enabled again. On
        ' success the windows are rearranged.
        If Result_Status = False Then
            '処理失敗
            If Result_Cancel Then
                'キャンセル
                MessageBox.Show(My.Resources.ExecuteCancel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                'エラー
                MessageBox.Show(My.Resources.FullScaleError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            '処理成功
            Tsb_SubGraphSort.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' For skips above 1, builds an interval (.int) file from each measure file. On failure or
    ''' cancel the selection drops back to 1. If the result differs from ReportSkip, each data file
    ''' is pointed at the .int or measure file, the data is reloaded and the summed data file is
    ''' deleted.
    ''' </summary>
    Private Sub Tsb_ReportSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_ReportSkip.Click
        Dim Process_Result As Integer
        Dim Result_Status As Boolean = True
        Dim Result_Cancel As Boolean = False
        CType(Me.MdiParent, Mdi_FSVWMAIN).Enabled = False
        Dim SelectedSkip As Integer = CInt(SelectedToolStripComboValue(Tsc_ReportSkip))
        Dim SystemPath As New System.Text.StringBuilder(Env.PathApplication)
        Dim LoopCount As Integer
        Dim DataFileName As System.Text.StringBuilder
        Dim ReportFileName As System.Text.StringBuilder
        If CInt(SelectedToolStripComboValue(Tsc_ReportSkip)) > 1 Then
            For LoopCount = 0 To Ary_DataFile.Length - 1
                DataFileName = New System.Text.StringBuilder(System.IO.Path.ChangeExtension(Ary_DataFile(LoopCount).FileName, My.Resources.ConstMeasureExt))
                ReportFileName = New System.Text.StringBuilder(System.IO.Path.ChangeExtension(Ary_DataFile(LoopCount).FileName, "int"))
                Process_Result = IntervalDataPack(SystemPath, SelectedSkip, DataFileName, Ary_DataFile(LoopCount).MeasureData.HeadInfo.START_POS, Ary_DataFile(LoopCount).RecSize, GraphDataName.Count - 1, ReportFileName, 0)
                If Process_Result = 0 Then
                Else
                    If Process_Result = 1 Then
                        Result_Status = False
                        Result_Cancel = True
                    Else
                        Result_Status = False
                    End If
                    Exit For
                End If
            Next
        End If
        If Result_Status = False Then
            If Result_Cancel Then
                MessageBox.Show(My.Resources.ExecuteCancel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                'エラーメッセージ
                MessageBox.Show(My.Resources.ReportSkipError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            SelectedSkip = 1
            Tsc_ReportSkip.SelectedIndex = IndexOfToolStripCombobox(Tsc_ReportSkip, "1")
        End If
        If SelectedSkip <> ReportSkip Then
            Dim ReportExt As String
            ReportSkip = SelectedSkip
            For LoopCount = 0 To Ary_DataFile.Length - 1
                Select Case SelectedSkip
                    Case 1
                        ReportExt = System.IO.Path.ChangeExtension(Ary_DataFile(LoopCount).FileName, My.Resources.ConstMeasureExt)
                    Case Else
                        ReportExt = System.IO.Path.ChangeExtension(Ary_DataFile(LoopCount).FileName, "int")
                End Select
                Ary_DataFile(LoopCount).FileName = ReportExt
            Next
            RefreshData(False)
            Fnc_Delete_SumDataFile()
        End If
        CType(Me.MdiParent, Mdi_FSVWMAIN).Enabled = True
    End Sub
    ''' <summary>
    ''' One handler for all four page buttons. Large buttons step half a page and small ones a
    ''' quarter, clamped to the scrollbar range. Page 1000 at value 300 with large back gives
    ''' max(-200, Minimum).
    ''' </summary>
    Private Sub Btn_PageBack_Click(sender As Object, e As EventArgs) Handles Btn_PageBackLarge.Click, Btn_PageBackSmall.Click, Btn_PageForwardLarge.Click, Btn_PageForwardSmall.Click
        Dim DisplayStartRecNo As Integer
        If CType(sender, Control) Is Btn_PageBackLarge Then
            DisplayStartRecNo = Math.Max(Hsc_FileDataRecSta.Value - _PageDataRecNum \ 2, Hsc_FileDataRecSta.Minimum)
        ElseIf CType(sender, Control) Is Btn_PageBackSmall Then
            DisplayStartRecNo = Math.Max(Hsc_FileDataRecSta.Value - _PageDataRecNum \ 4, Hsc_FileDataRecSta.Minimum)
        ElseIf CType(sender, Control) Is Btn_PageForwardLarge Then
            DisplayStartRecNo = Math.Min(Hsc_FileDataRecSta.Value + _PageDataRecNum \ 2, Hsc_FileDataRecSta.Maximum)
        ElseIf CType(sender, Control) Is Btn_PageForwardSmall Then
            DisplayStartRecNo = Math.Min(Hsc_FileDataRecSta.Value + _PageDataRecNum \ 4, Hsc_FileDataRecSta.Maximum)
        Else
            DisplayStartRecNo = Hsc_FileDataRecSta.Value
        End If
        Hsc_FileDataRecSta.Value = DisplayStartRecNo
        Fnc_DisplayDataFromFile()
    End Sub

    ''' <summary>
    ''' Works only in RunMode 0. Maps the full-scale cursor to a record index in proportion: 60000
    ''' records with cursor 250 of 500 gives 30000, clamped to the scrollbar. A zero
    ''' Arg_FullScaleRecNum gives a non-finite ratio, and CInt then throws.
    ''' </summary>
    Public Sub MoveDisplay(ByVal Arg_FullScaleCursorPos As Integer, ByVal Arg_FullScaleRecNum As Integer)
        If RunMode <> 0 Then Exit Sub
        Dim DisplayStartRecNo As Integer
        DisplayStartRecNo = CInt(Ary_DataFile(0).FileRec * (Arg_FullScaleCursorPos / Arg_FullScaleRecNum))
        If DisplayStartRecNo < Hsc_FileDataRecSta.Minimum Then
            DisplayStartRecNo = Hsc_FileDataRecSta.Minimum
        ElseIf DisplayStartRecNo > Hsc_FileDataRecSta.Maximum Then
            DisplayStartRecNo = Hsc_FileDataRecSta.Maximum
        End If
        Hsc_FileDataRecSta.Value = DisplayStartRecNo
        Fnc_DisplayDataFromFile()
    End Sub
    ''' <summary>
    ''' Shows the wait cursor while the form is disabled and the default cursor when enabled.
    ''' </summary>
    Private Sub Frm_FSVWMAIN_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub Tsb_CheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_CheckAll.Click
        Usc_GraphMain.SetAllCheck(True)
    End Sub
    Private Sub Tsb_UncheckAll_Click(sender As Object, e As EventArgs) Handles Tsb_UncheckAll.Click
        Usc_GraphMain.SetAllCheck(False)
    End Sub
    Private Sub Usc_GraphMain_ExEventScaleResize() Handles Usc_GraphMain.ExEventScaleResize
        Application.DoEvents()
        Call Fnc_DisplayCursor(CursorPos)
    End Sub

    ''' <summary>
    ''' Maximizes the form once it is first shown.
    ''' </summary>
    Private Sub Frm_FSVWMAIN_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Deletes the summed data file if it exists; any error from the deletion is ignored.
    ''' </summary>
    Private Sub Fnc_Delete_SumDataFile()
        Try
            If My.Computer.FileSystem.FileExists(Prv_SumDataFileName) Then
                My.Computer.FileSystem.DeleteFile(Prv_SumDataFileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tab_DataList_Selected(sender As Object, e As TabControlEventArgs) Handles Tab_DataList.Selected
        ' Printing is turned off while the sum tab is selected.
        Tsb_PrintList.Enabled = (Tab_DataList.SelectedTab IsNot Tbp_DataListSum)
    End Sub

    Private Sub Usc_GraphMain_ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usc_GraphMain.ExEventClose

    End Sub
End Class
