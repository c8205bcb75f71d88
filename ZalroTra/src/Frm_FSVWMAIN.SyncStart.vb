' Starts a measurement session for every connected meter. Fnc_SyncStart reads each meter's
' settings and resolves its wiring code. In run mode 1 it first rewrites the settings when two or
' more meters are present, then sets the meters' clocks and starts measuring. It then reads each
' meter's header to prepare placeholder rows, data files, graph cells and list tabs, builds the
' per-meter output paths, empties and creates the tmp folders, and starts Tim_Sync. Each Tim_Sync
' tick refreshes the display through Fnc_SyncDisplay and closes the form if Prv_Flg_IndicateClose
' was set in the meantime.
Imports CyteVik, CyteVik.Mod_MCALKEWC, CyteVik.Mod_MCAPDF, CyteVik.Mod_MCALKEWP
Imports C1.C1Pdf
Partial Public Class Frm_FSVWMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Taken just before the measure-start commands, or immediately in other modes; its text forms
    ''' the per-meter file name built later in Fnc_SyncStart.
    ''' </summary>
    Private Prv_Dte_StartTime As Date
    ''' <summary>
    ''' Set to True only as the last step before Tim_Sync starts.
    ''' </summary>
    Private Prv_Flg_StartTime As Boolean
    ''' <summary>
    ''' Keyed by meter index; holds the placeholder row built from that meter's column header.
    ''' </summary>
    Private Prv_NoDataTable As New Hashtable
    ''' <summary>
    ''' Raw header text per meter as returned by IF_CMD_GetMeasureHeader, later passed to SetHeader
    ''' for the first two meters.
    ''' </summary>
    Private Prv_Ary_RealHead() As String

    ''' <summary>
    ''' One folder per meter: the meter's serial number under the run-mode root, followed by "tmp".
    ''' </summary>
    Private Prv_Ary_CutFolderName() As String

#Region "ｼﾝｸ開始処理"
    '------------------------------------------------------------------------------------
    'ｼﾝｸ開始処理
    '------------------------------------------------------------------------------------
    '   機能：ｼﾝｸ開始処理を行う。
    ' 
    '   変数：
    '       なし
    ' 
    'ﾘﾀｰﾝ： 成功(=True)、失敗(=False)
    '------------------------------------------------------------------------------------
    Private Function Fnc_SyncStart() As Boolean

        Dim Str_SerialNumber As String = ""
        Dim Str_Aryline() As String = {}
        Dim Ary_Para() As String
        Dim intCnt As Integer
        Dim index As Integer
        Dim System_Idx_Wiring As Integer
        Dim Flg_Ret As Boolean = False
        Dim Str_RealPath As String

        ' Run mode 1 stores under the sync path and every other mode under the monitor path;
        ' Fnc_DeleteTmp makes the same choice so both work in the same folders.
        If RunMode = 1 Then
            Str_RealPath = Env.Path.Sync
        Else
            Str_RealPath = Env.Path.Monitor
        End If

        ' Any failed meter reply or unknown wiring code leaves through Exit Try, and exceptions
        ' are logged; in both cases Flg_Ret stays False, so the error box is shown and False is
        ' returned.
        Try
            '----------------------------------------
            '観測器セットアップ
            '----------------------------------------
            Dim BaseComCnt As Integer
            BaseComCnt = Prv_Ary_Meter.Length
            ' One wiring index per meter, filled by the settings parse below.
            ReDim Prv_Idx_Wiring(BaseComCnt - 1)

            For System_Idx_Wiring = 0 To BaseComCnt - 1
                Prv_Ary_Meter(System_Idx_Wiring).SetDefault()
                ' Setup runs with a 2000 ms timeout; the sync retry and timeout values replace it
                ' only after setup succeeds.
                Prv_Ary_Meter(System_Idx_Wiring).Timeout = 2000

                If RunMode = 1 Then
                    '   観測器設定を読み込む
                    Prv_Ary_Meter(System_Idx_Wiring).IF_CMD_GetMainBodySetting(Str_SerialNumber)
                    If Prv_Ary_Meter(System_Idx_Wiring).IsIF_CMD_NormalEnd() = False Then Exit Try
                    ' With two or more meters the settings text is rebuilt and written back. Only
                    ' section lines starting with "[" and the keys at Str_PresetData(1) to (4) go
                    ' into the new text. The wiring key is read but not copied.
                    If 2 <= BaseComCnt Then
                        Str_Aryline = Split(Str_SerialNumber, vbCrLf)
                        Str_SerialNumber = ""

                        For intCnt = 0 To Str_Aryline.Length - 1
                            ' Text ending in vbCrLf splits into a trailing empty element, which is
                            ' skipped instead of parsed.
                            If intCnt = Str_Aryline.Length - 1 And String.IsNullOrEmpty(Str_Aryline(intCnt)) = True Then
                                Exit For
                            End If
                            Ary_Para = Str_Aryline(intCnt).Split("="c)
                            ' Keys 1 to 3 take the demand measure cycle, demand warning cycle and
                            ' machine interval from this form; key 4 is forced to 0.
                            If Ary_Para(0) = Str_PresetData(1) Then
                                Str_SerialNumber = Str_SerialNumber & Ary_Para(0) & "=" & Prv_DemandMeasureCycle & vbCrLf
                            ElseIf Ary_Para(0) = Str_PresetData(2) Then
                                Str_SerialNumber = Str_SerialNumber & Ary_Para(0) & "=" & Prv_DemandWarningCycle & vbCrLf
                            ElseIf Ary_Para(0) = Str_PresetData(3) Then
                                Str_SerialNumber = Str_SerialNumber & Ary_Para(0) & "=" & Prv_MachineInterval & vbCrLf
                            ElseIf Ary_Para(0) = Str_PresetData(4) Then
                                Str_SerialNumber = Str_SerialNumber & Ary_Para(0) & "=0" & vbCrLf
                            ElseIf Ary_Para(0).StartsWith("[") Then
                                Str_SerialNumber = Str_SerialNumber & Str_Aryline(intCnt) & vbCrLf
                            ElseIf Ary_Para(0) = Str_PresetData(0) Then
                                ' Index of the wiring code in MBS_WiringCode; -1 aborts the whole
                                ' start. A wiring line with no "=" makes Ary_Para(1) throw, which
                                ' the Catch handles.
                                Prv_Idx_Wiring(System_Idx_Wiring) = Array.IndexOf(MBS_WiringCode, Ary_Para(1))
                                If Prv_Idx_Wiring(System_Idx_Wiring) < 0 Then Exit Try
                            End If
                        Next

                        ' The rebuilt text is sent back, and the reply must end normally before
                        ' the next meter is handled.
                        Prv_Ary_Meter(System_Idx_Wiring).IF_CMD_SetMainBodySetting(Str_SerialNumber)
                        If Prv_Ary_Meter(System_Idx_Wiring).IsIF_CMD_NormalEnd() = False Then Exit Try
                        ' The wiring index is already set in the loop above, so the single-meter
                        ' parse below is skipped.
                        Continue For
                    End If

                    ' A single meter in run mode 1 keeps its settings unchanged; only its wiring
                    ' code is resolved.
                    Str_Aryline = Split(Str_SerialNumber, vbCrLf)
                    For intCnt = 0 To Str_Aryline.Length - 1
                        If intCnt = Str_Aryline.Length - 1 And String.IsNullOrEmpty(Str_Aryline(intCnt)) = True Then
                            Exit For
                        End If
                        Ary_Para = Str_Aryline(intCnt).Split("="c)
                        If Ary_Para(0) = Str_PresetData(0) Then
                            Prv_Idx_Wiring(System_Idx_Wiring) = Array.IndexOf(MBS_WiringCode, Ary_Para(1))
                            If Prv_Idx_Wiring(System_Idx_Wiring) < 0 Then Exit Try
                        End If
                    Next
                Else
                    '   観測器設定を読み込む
                    Prv_Ary_Meter(System_Idx_Wiring).IF_CMD_GetMainBodySetting(Str_SerialNumber)
                    If Prv_Ary_Meter(System_Idx_Wiring).IsIF_CMD_NormalEnd() = False Then Exit Try
                    ' Outside run mode 1 the meter's settings are only read, never written.
                    Str_Aryline = Split(Str_SerialNumber, vbCrLf)
                    For intCnt = 0 To Str_Aryline.Length - 1
                        If intCnt = Str_Aryline.Length - 1 And String.IsNullOrEmpty(Str_Aryline(intCnt)) = True Then
                            Exit For
                        End If
                        Ary_Para = Str_Aryline(intCnt).Split("="c)
                        If Ary_Para(0) = Str_PresetData(0) Then
                            Prv_Idx_Wiring(System_Idx_Wiring) = Array.IndexOf(MBS_WiringCode, Ary_Para(1))
                            If Prv_Idx_Wiring(System_Idx_Wiring) < 0 Then Exit Try
                        End If
                    Next
                End If
            Next

            If RunMode = 1 Then
                ' The same timestamp is sent to every meter before any reply is awaited, so the
                ' clocks get values as close together as the link allows.
                Utl_SleepDoEvents(1000)
                Dim Dtmd_Now As Datetime = Now
                For Each Elm_Meter In Prv_Ary_Meter
                    Elm_Meter.IF_CMD_SetTimeNow(Dtmd_Now, False)
                Next
                For Each Elm_Meter In Prv_Ary_Meter
                    Elm_Meter.IF_ReceiveEndWait()
                    If Not Elm_Meter.IsIF_CMD_NormalEnd Then Exit Try
                Next

                ' The start time is captured right before the measure-start commands, which are
                ' also all sent before any reply is awaited.
                Utl_SleepDoEvents(500)

                Prv_Dte_StartTime = Now
                For index = 0 To BaseComCnt - 1
                    Prv_Ary_Meter(index).IF_CMD_MeasureStart(
                        Prv_Ary_SyncPartner(index), False)
                Next
                For Each Elm_Meter In Prv_Ary_Meter
                    Elm_Meter.IF_ReceiveEndWait()
                    If Not Elm_Meter.IsIF_CMD_NormalEnd Then Exit Try
                Next
            Else
                ' Other modes send no clock or start commands and only record the start time.
                Prv_Dte_StartTime = Now
            End If

            'REAL用ヘッダ作成
            ReDim Prv_Ary_RealHead(BaseComCnt - 1)
            For index = 0 To BaseComCnt - 1
                Dim maindata As String = String.Empty
                ' A header that does not end normally aborts the start, even when earlier meters
                ' already started measuring.
                Prv_Ary_Meter(index).IF_CMD_GetMeasureHeader(Prv_Ary_RealHead(index), True)
                If Prv_Ary_Meter(index).IsIF_CMD_NormalEnd() = False Then Exit Try

                Dim Ary_Log() As String = Split(Prv_Ary_RealHead(index), vbCrLf)
                For Each strArray In Ary_Log
                    ' Only the column line that begins with DATE,TIME,ELAPSED TIME is used, and
                    ' Exit For stops at its first match.
                    If strArray.StartsWith("DATE,TIME,ELAPSED TIME") Then
                        Dim Ary_Column() As String = strArray.Split(","c)

                        Dim Str_NoDataLine As String = ""

                        maindata = strArray

                        Call SetGraphDataNames(maindata, Ary_Column)

                        ' Each non-time column gets a placeholder cell. For columns
                        ' DATE,TIME,ELAPSED TIME,INST V,INTEG WP,STATUS the row is "----      ," +
                        ' "----         ," + "," (six trailing spaces for INST/AVG/MAX/MIN/TARGET,
                        ' nine for INTEG/DEM, an empty cell otherwise).
                        For Each strCol As String In Ary_Column
                            'Time、DateTime、ElapsedTime列はスキップ
                            If strCol <> "DATE" _
                                And strCol <> "TIME" _
                                And strCol <> "ELAPSED TIME" Then

                                If strCol.StartsWith("INST") Then
                                    Str_NoDataLine = Str_NoDataLine & "----      ,"
                                ElseIf strCol.StartsWith("AVG") Then
                                    Str_NoDataLine = Str_NoDataLine & "----      ,"
                                ElseIf strCol.StartsWith("MAX") Then
                                    Str_NoDataLine = Str_NoDataLine & "----      ,"
                                ElseIf strCol.StartsWith("MIN") Then
                                    Str_NoDataLine = Str_NoDataLine & "----      ,"
                                ElseIf strCol.StartsWith("TARGET") Then
                                    Str_NoDataLine = Str_NoDataLine & "----      ,"
                                ElseIf strCol.StartsWith("INTEG") Then
                                    Str_NoDataLine = Str_NoDataLine & "----         ,"
                                ElseIf strCol.StartsWith("DEM") Then
                                    Str_NoDataLine = Str_NoDataLine & "----         ,"
                                Else
                                    Str_NoDataLine = Str_NoDataLine & ","
                                End If
                            End If
                        Next

                        ' Remove-then-Add lets a restart overwrite an earlier row for the same
                        ' index without a duplicate-key error.
                        If Prv_NoDataTable.ContainsKey(index) Then Prv_NoDataTable.Remove(index)
                        Prv_NoDataTable.Add(index, Str_NoDataLine)

                        ' Index 0 fills list 1 and index 1 fills list 2; later indexes fill no list.
                        If index = 0 Then
                            Usc_DataList1.InitializeDataList(maindata)
                        ElseIf index = 1 Then
                            Usc_DataList2.InitializeDataList(maindata)
                        End If

                        Exit For
                    End If
                Next

                ' Only the first two meters get a data file, graph columns and a list tab. If no
                ' column line was found, maindata stays empty.
                If 1 >= index Then
                    AddDataFile(maindata)
                    Ary_DataFile(index).RunMode = RunMode
                    Ary_DataFile(index).FileRecLimit = Prv_RealGraphDisplay
                    Ary_DataFile(index).SetHeader(Prv_Ary_RealHead(index))

                    'グラフの段数分ループ
                    Dim Col_Buff_Main As Dictionary(Of String, String)
                    ' Column names are looked up by the first wiring code in the data file's
                    ' header info.
                    Col_Buff_Main = CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(index).MeasureData.HeadInfo.WIRING(0))
                    For Each ctrl In Usc_GraphMain.Flp_Body.Controls
                        ' Every control in Flp_Body is cast to Usc_GraphCell; any other control
                        ' type throws and ends the start through the Catch.
                        Dim usc_gc As Usc_GraphCell = CType(ctrl, Usc_GraphCell)
                        usc_gc.SetDicGraphDisplay(index, Col_Buff_Main)
                        usc_gc = Nothing
                    Next

                    If index = 0 Then
                        ' The tab caption is the meter position in brackets followed by its serial
                        ' number, for example "[1]" plus the serial.
                        Tbp_DataList1.Text = "[1]" & Ary_DataFile(index).MeasureData.HeadInfo.SERIAL_NUMBER
                        Usc_DataList1.DisplayHeadInfo(Ary_DataFile(index).MeasureData)
                        Usc_DataList1.DisplayDataListColumn(Col_Buff_Main, GraphCodeInfoName(0))
                    ElseIf index = 1 Then
                        Tbp_DataList2.Text = "[2]" & Ary_DataFile(index).MeasureData.HeadInfo.SERIAL_NUMBER
                        Usc_DataList2.DisplayHeadInfo(Ary_DataFile(index).MeasureData)
                        Usc_DataList2.DisplayDataListColumn(Col_Buff_Main, GraphCodeInfoName(0))
                        ''総合値取得
                        If SettingDisplaySumTab Then
                            ' Combined values are shown as group "1". Index 0 was handled on the
                            ' previous pass, so both data files exist here.
                            Dim Str_GroupNo As String = "1"
                            Usc_DataListSum.InitializeDataListSum(Str_GroupNo)
                            Usc_DataListSum.DisplayHeadInfoSum(Ary_DataFile(0).MeasureData, Ary_DataFile(1).MeasureData)

                            Dim Col_Buff_Sum1 As Dictionary(Of String, String)
                            Dim Col_Buff_Sum2 As Dictionary(Of String, String)
                            Col_Buff_Sum1 = CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0))
                            Col_Buff_Sum2 = CType(Me.MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0))
                            Usc_DataListSum.DisplayDataListColumnSum(Col_Buff_Sum1, Col_Buff_Sum2, Str_GroupNo)
                        End If

                    End If
                End If

            Next

            'REAL用ファイル名作成
            ReDim Prv_Ary_RealFileName(BaseComCnt - 1)
            For index = 0 To BaseComCnt - 1
                ' The path has the form root, serial, then the start-time text run through
                ' ValidFileName with "_".
                Prv_Ary_RealFileName(index) = (Str_RealPath & IO.Path.DirectorySeparatorChar & Prv_Ary_Meter(index).SerialNo & IO.Path.DirectorySeparatorChar & ValidFileName(Prv_Dte_StartTime.ToString(), "_"))

            Next

            ReDim Prv_Ary_RealStream(BaseComCnt - 1)
            ReDim Prv_Ary_RealSecureSize(BaseComCnt - 1)
            ' Old tmp files are deleted first; any tmp folder that does not exist yet is skipped
            ' there and created just below.
            Fnc_DeleteTmp()

            'CUT用フォルダ名作成
            ReDim Prv_Ary_CutFolderName(BaseComCnt - 1)
            For index = 0 To BaseComCnt - 1
                Prv_Ary_CutFolderName(index) = (Str_RealPath & IO.Path.DirectorySeparatorChar & Prv_Ary_Meter(index).SerialNo & IO.Path.DirectorySeparatorChar & "tmp")
                If My.Computer.FileSystem.DirectoryExists(Prv_Ary_CutFolderName(index)) = False Then
                    System.IO.Directory.CreateDirectory(Prv_Ary_CutFolderName(index))
                End If
            Next
            ReDim Prv_Ary_CutStream(BaseComCnt - 1)
            ReDim Prv_Ary_CutBuff(BaseComCnt - 1)
            ReDim Prv_Ary_CutSecureSize(BaseComCnt - 1)

            For Each Elm_Meter In Prv_Ary_Meter
                ' From here on the meters use the sync retry and timeout settings and no wait.
                Elm_Meter.Retry = SettingComSyncRetry
                Elm_Meter.Timeout = SettingComSyncTimeout
                Elm_Meter.Wait = 0
            Next
            ' The EditRealInterval value is in seconds, defaulting to "1" and thus 1000 ms; "5"
            ' gives 5000 ms. A non-numeric value throws in CInt and fails the start.
            Tim_Sync.Interval = CInt(Env.GetValue("EditRealInterval", "Value", "1")) * 1000
            ' The second list tab is removed with one data file, and the sum tab is removed when
            ' there is one data file or the sum setting is off.
            If Ary_DataFile.Length <= 1 Then
                Tab_DataList.TabPages.Remove(Tbp_DataList2)
            End If
            If Ary_DataFile.Length <= 1 Or SettingDisplaySumTab = False Then
                Tab_DataList.TabPages.Remove(Tbp_DataListSum)
            End If

            ' The close request is cleared and pending events are pumped before the timer starts,
            ' so the first tick does not close the form.
            Prv_Flg_IndicateClose = False
            My.Application.DoEvents()
            Prv_Flg_StartTime = True
            Tim_Sync.Start()
            Flg_Ret = True
        Catch ex As Exception
            SystemLog("Fnc_SyncStart[Exception]")
            SystemLog(ex.ToString())
        End Try
        ' Every failure path reaches here with Flg_Ret False, whether it came from Exit Try or
        ' from an exception.
        If Flg_Ret = False Then
            MessageBox.Show( _
            My.Resources.SyncStartError, _
            My.Resources.AppName, _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Exclamation)
        End If
        Return Flg_Ret
    End Function
#End Region

#Region "Tmp削除"
    '------------------------------------------------------------------------------------
    ' Tmp
    '------------------------------------------------------------------------------------
    '   機能：削除する。
    ' 
    '   変数：
    '       なし
    ' 
    'ﾘﾀｰﾝ： なし
    '------------------------------------------------------------------------------------
    Private Sub Fnc_DeleteTmp()
        Dim StrObj As String
        Dim StrSearchPath As String

        If RunMode = 1 Then
            StrObj = Env.Path.Sync
        Else
            StrObj = Env.Path.Monitor
        End If

        ' Deletes only top-level files in each meter's tmp folder; subfolders and missing folders
        ' are left alone. An exception stops the remaining deletes and is only logged.
        Try
            For Each Elm_Meter In Prv_Ary_Meter
                StrSearchPath = StrObj & IO.Path.DirectorySeparatorChar & Elm_Meter.SerialNo & IO.Path.DirectorySeparatorChar & "tmp"
                If My.Computer.FileSystem.DirectoryExists(StrSearchPath) = True Then

                    For Each strFilePath As String In My.Computer.FileSystem.GetFiles(StrSearchPath, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                        My.Computer.FileSystem.DeleteFile(strFilePath)
                    Next
                End If
            Next

        Catch ex As Exception
            SystemLog("Fnc_DeleteTmp[Exception]")
            SystemLog(ex.ToString())
        End Try
    End Sub
#End Region

#Region "タイマー処理"
    ''' <summary>
    ''' Prv_Flg_Close is False while Fnc_SyncDisplay and the pumped events run, and True otherwise.
    ''' The close is carried out here, after the display work, when Prv_Flg_IndicateClose has been
    ''' set during it.
    ''' </summary>
    Private Sub Tim_Sync_Tick(sender As Object, e As EventArgs) Handles Tim_Sync.Tick
        Prv_Flg_Close = False
        Fnc_SyncDisplay()
        My.Application.DoEvents()
        Prv_Flg_Close = True

        '終了待中なら終了する
        If Prv_Flg_IndicateClose = True Then
            Me.Close()
        End If

    End Sub
#End Region

End Class
