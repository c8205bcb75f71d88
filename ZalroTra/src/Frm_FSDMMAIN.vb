' Main window of the tool: it reads the environment settings into Com6315, finds the connected
' meters by probing each serial port on its own thread, scans the PC, sync and monitor data roots
' into arrays of Struct_MeasureData, and builds a navigation tree whose selection decides which
' user control is visible. Ary_Meter holds the meters found. It is shared by the probe threads,
' the sync start, monitor and sync stop handlers and the dialogs they open. The current
' MeasureDataMode picks which of the three folder arrays backs the tree, the folder lookups and
' the partner search. The load order matters: Env.Load comes before any setting is read, and
' GetMeter and GetMeasureDataFolder must finish before SetMainNavi builds the tree from their
' results. Import copies dropped or chosen data folders into the PC data root under their serial
' number and then rescans everything.
Imports System.Text
Imports System.IO
Imports CyteVik

Public Class Frm_FSDMMAIN

#Region "member variable"

    ''' <summary>
    ''' Both dialog forms are created once with the main window and reused by the two preset event
    ''' handlers at the end of the class, instead of being created on each request.
    ''' </summary>
    Private Prv_FSWIRIMG As Frm_FSWIRIMG = New Frm_FSWIRIMG
    Private Prv_FSHAMRNG As Frm_FSHAMRNG = New Frm_FSHAMRNG

#End Region


#Region "property"
    ''' <summary>
    ''' Meters found by GetMeter. The array starts empty rather than Nothing, so For Each, Length
    ''' and the dialogs that take it work before any probe has run. The probe threads also use it as
    ''' their lock object.
    ''' </summary>
    Protected Ary_Meter() As Cls_CSALSRPT = {}

    ''' <summary>
    ''' Looks the serial number up in Ary_Meter through Mod_MCALSRPT.GetSerial and casts the result.
    ''' Tsb_RunMonitor_Click tests the result for Nothing before using it, while the sync handlers
    ''' use it directly.
    ''' </summary>
    Public ReadOnly Property Meter(ByVal Arg_SerialNo As String) As Cls_CSALSRPT
        Get
            Return DirectCast(CyteVik.Mod_MCALSRPT.GetSerial(Arg_SerialNo, Ary_Meter), Cls_CSALSRPT)
        End Get
    End Property

    ''' <summary>
    ''' Returns the array the form itself uses, not a copy. GetMeter and MeasureClose replace
    ''' Ary_Meter with ReDim, so a reference taken earlier keeps pointing at the old array.
    ''' </summary>
    Public ReadOnly Property Meter() As Cls_CSALSRPT()
        Get
            Return Ary_Meter
        End Get
    End Property

#End Region


#Region "member variable"
    ''' <summary>
    ''' Starts in PC mode, so the first tree build and the folder lookups use the PC data array.
    ''' </summary>
    Protected Enm_MeasureDataMode As MeasureDataMode = Frm_FSDMMAIN.MeasureDataMode.PC

    ''' <summary>
    ''' Each member selects one of the three folder arrays through MeasureDataFolder(mode).
    ''' SelectNavi forces PC when a meter node is picked.
    ''' </summary>
    Public Enum MeasureDataMode
        PC
        SYNC
        MONITOR
    End Enum

    ''' <summary>
    ''' Read from Simulate/ExecuteMode during Load. GetMeter probes serial ports only in REAL and
    ''' MIX, so in DEMO Ary_Meter stays empty.
    ''' </summary>
    Private Enum ExecuteMode
        REAL
        DEMO
        MIX
    End Enum

    ''' <summary>
    ''' One array per data root. Each is replaced as a whole by GetPcMeasureDataFolder,
    ''' GetSyncMeasureData or GetMonitorMeasureData and is never edited in place.
    ''' </summary>
    Protected Ary_PcMeasureDataFolder() As Struct_MeasureData = {}
    Protected Ary_SyncMeasureDataFolder() As Struct_MeasureData = {}
    Protected Ary_MonitorMeasureDataFolder() As Struct_MeasureData = {}

    Private Enm_ExecuteMode As ExecuteMode
    ''' <summary>
    ''' Set when the local data control asks for a download, and cleared when the tree selection
    ''' leaves the DOWNLOAD branch. RefreshPcMeasureData passes it to SetSelection and then clears
    ''' it.
    ''' </summary>
    Private Bln_DownLoadOpen As Boolean = False
    ''' <summary>
    ''' Location suffix built in SetMainNaviData, for example " :( Hall )". SelectNavi strips it
    ''' from an ID node's text to get back the bare ID. It keeps only the suffix of the last ID in
    ''' sorted order that had location info.
    ''' </summary>
    Private Str_Location As String
    ''' <summary>
    ''' Number of port probe threads still running. GetMeter raises it before starting each thread,
    ''' and each thread lowers it in its Finally block. GetMeter waits until it drops to zero or
    ''' below.
    ''' </summary>
    Private Checking_ As Integer = 0
    ''' <summary>
    ''' Makes the welcome dialog appear only on the first Shown event.
    ''' </summary>
    Private welcome As Boolean = True

#End Region


    ''' <summary>
    ''' CurrentPath is set before InitializeComponent, so it is already in place while the controls
    ''' are built. With a non-empty ConstFolderWinV2 the path has three segments (Fenvilor, WinV2,
    ''' meter folder); otherwise it has two, each joined by the platform separator.
    ''' </summary>
    Public Sub New()

        If 0 < My.Resources.ConstFolderWinV2.Length Then
            CyteVik.Mod_MCALKEWC.CurrentPath = My.Resources.ConstFolderFenvilor & System.IO.Path.DirectorySeparatorChar & _
                                              My.Resources.ConstFolderWinV2 & System.IO.Path.DirectorySeparatorChar & _
                                              My.Resources.ConstMeterFolder
        Else
            CyteVik.Mod_MCALKEWC.CurrentPath = My.Resources.ConstFolderFenvilor & System.IO.Path.DirectorySeparatorChar & _
                                              My.Resources.ConstMeterFolder
        End If

        InitializeComponent()

    End Sub


    ''' <summary>
    ''' The setter acts only when the value changes. It then calls Chg_MeasureDataMode to rebuild
    ''' the data nodes and select ALLDATA. Because setting the same value does nothing,
    ''' RefreshPcMeasureData and Fnc_DoImport call Chg_MeasureDataMode themselves when the mode is
    ''' already PC.
    ''' </summary>
    Public Property MDMode() As MeasureDataMode
        Get
            Return Me.Enm_MeasureDataMode
        End Get
        Set(ByVal Arg_Mode As MeasureDataMode)

            If Me.Enm_MeasureDataMode <> Arg_Mode Then
                Me.Enm_MeasureDataMode = Arg_Mode
                Me.Chg_MeasureDataMode()
            End If

        End Set
    End Property


    ''' <summary>
    ''' Maps a mode to its array. Nothing comes back only for a value outside the three enum
    ''' members, such as an integer cast to MeasureDataMode.
    ''' </summary>
    Public ReadOnly Property MeasureDataFolder(ByVal Arg_Mode As MeasureDataMode) As Struct_MeasureData()
        Get
            If Arg_Mode = MeasureDataMode.PC Then
                Return Me.Ary_PcMeasureDataFolder
            ElseIf Arg_Mode = MeasureDataMode.SYNC Then
                Return Me.Ary_SyncMeasureDataFolder
            ElseIf Arg_Mode = MeasureDataMode.MONITOR Then
                Return Me.Ary_MonitorMeasureDataFolder
            End If

            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Uses the current mode, so the same caller sees different data after MDMode changes.
    ''' </summary>
    Public ReadOnly Property MeasureDataFolder() As Struct_MeasureData()
        Get
            Return Me.MeasureDataFolder(Me.Enm_MeasureDataMode)
        End Get
    End Property

    ''' <summary>
    ''' Linear search for an exact FolderName match, which is the full directory path set by
    ''' GetMeasureDataFromFile, in the current mode's array only. When nothing matches it returns a
    ''' fresh structure whose FolderName is Nothing; Partner and Set_Partner detect that case with
    ''' String.IsNullOrEmpty.
    ''' </summary>
    Public ReadOnly Property MeasureDataFolder(ByVal Arg_FolderName As String) As Struct_MeasureData
        Get
            Dim Res_Data As New Struct_MeasureData

            For Each Str_Data As Struct_MeasureData In Me.MeasureDataFolder
                If Str_Data.FolderName = Arg_FolderName Then
                    Res_Data = Str_Data
                    Exit For
                End If
            Next

            Return Res_Data
        End Get
    End Property

    ''' <summary>
    ''' Collects the sync partners of the clicked data set from the current mode's array. The
    ''' partner list is taken from the second ",'"-separated field of CONDITION. A candidate is kept
    ''' only when its serial number is in that list and it passes a time check. With SyncTimeLag at
    ''' zero or below, only folders whose last path segment equals the clicked file name pass. With
    ''' a positive SyncTimeLag, start times must be within 2 seconds. The result is an empty array,
    ''' never Nothing, when the folder is unknown or nothing matches, and it can include the clicked
    ''' data set itself.
    ''' </summary>
    Public ReadOnly Property Partner(ByVal Arg_IniFileName As String, ByVal Arg_FolderName As String) As Struct_MeasureData()
        Get
            Dim Res_Data(-1) As Struct_MeasureData 'partner data
            Dim Str_Value As String 'condition value
            Dim Str_Part() As String
            Dim Str_SyncPartners() As String
            Dim Str_ClickFileName As String       'filename clicked
            Dim Dbl_TimeLag As Double


            ' Only the last path segment is kept, so it can be compared with
            ' System.IO.Path.GetFileName of each candidate's FolderName.
            Str_ClickFileName = System.IO.Path.GetFileName(Arg_IniFileName) 'clikced File name

            '型名,'型名 (SYNC),'ID,'ID4
            Dim D_Struct As Struct_MeasureData = Me.MeasureDataFolder(Arg_FolderName)
            Str_SyncPartners = {}
            Str_Part = {}
            If (Not String.IsNullOrEmpty(D_Struct.FolderName)) Then
                Str_Value = D_Struct.HeadInfo.CONDITION
                ' VB Split treats the whole ",'" string as one delimiter. For example "A,'B,'C"
                ' gives A, B and C, and index 1, "B", is handed to GetSyncPartnerAry. With fewer
                ' than two parts, no partner search runs.
                Str_Part = Split(Str_Value, ",'")
                If 2 <= Str_Part.Length Then
                    Str_SyncPartners = CyteVik.Mod_MCALSRPT.GetSyncPartnerAry(Str_Part(1))

                    ' An empty partner list skips the scan, so the result stays empty.
                    If 0 < Str_SyncPartners.Length Then
                        'Search all Data and add Data that need no time lag
                        For Each Strc As Struct_MeasureData In Me.MeasureDataFolder
                            'Search out start time ahead and since.
                            If ZalroTra.Com6315.SettingSyncTimeLag <= 0 AndAlso _
                               Str_ClickFileName <> System.IO.Path.GetFileName(Strc.FolderName) Then
                                Continue For
                            End If
                            'Time Lag check
                            If 0 < ZalroTra.Com6315.SettingSyncTimeLag Then
                                ' The threshold is the fixed 2 seconds; the SyncTimeLag setting
                                ' only switches this check on. For example, starts at 10:00:00 and
                                ' 10:00:03 give 3 seconds, which is more than 2, so the candidate
                                ' is skipped.
                                Dbl_TimeLag = Math.Abs((
                                     Com6315.MDF_StartToDate(D_Struct.HeadInfo.START_TIME) - _
                                     Com6315.MDF_StartToDate(Strc.HeadInfo.START_TIME)).TotalSeconds)
                                If 2 < Dbl_TimeLag Then
                                    Continue For
                                End If
                            End If
                            'Add information
                            If 0 <= Array.IndexOf(Str_SyncPartners, Strc.HeadInfo.SERIAL_NUMBER) Then
                                ' Grows the result by one element while keeping the entries
                                ' already found, then stores the match in the new last slot.
                                ReDim Preserve Res_Data(Res_Data.Length)
                                Res_Data(Res_Data.Length - 1) = Strc
                                Continue For
                            End If
                        Next
                    End If

                End If
            End If

            Return Res_Data
        End Get
    End Property

    ''' <summary>
    ''' file folder in file check file to be merged
    ''' </summary>
    Public ReadOnly Property Set_Partner(ByVal Arg_FileName As String, ByVal Arg_FileName2 As String) As Boolean
        Get
            ' Decides whether two data sets may be merged and asks the user when needed. Both
            ' names are looked up in the current mode. Only when the first is found and
            ' SyncTimeLag is positive are the flags computed: St when the start times differ by no
            ' more than SyncTimeLag seconds, Iv when the intervals are equal. With SyncTimeLag at
            ' zero or below both flags stay False, so the interval error is shown and False is
            ' returned. Reading this property shows message boxes every time.
            Dim Res_Data(-1) As Struct_MeasureData 'partner data
            Dim Str_SyncPartners() As String
            Dim Str_Part() As String
            Dim D_Struct As Struct_MeasureData
            Dim D_Struct2 As Struct_MeasureData
            Dim Dbl_TimeLag As Double


            '型名,'型名 (SYNC),'ID,'ID4
            D_Struct = Me.MeasureDataFolder(Arg_FileName)
            D_Struct2 = Me.MeasureDataFolder(Arg_FileName2)
            Str_SyncPartners = {}
            Str_Part = {}
            Dim Lng_All_Measurement_St As Boolean = False
            Dim Lng_All_Measurement_Iv As Boolean = False
            Dim Bln_ChkFlag As Boolean = False
            If (Not String.IsNullOrEmpty(D_Struct.FolderName)) Then
                'Time Lag check
                If 0 < Com6315.SettingSyncTimeLag Then
                    Dbl_TimeLag = Math.Abs((Com6315.MDF_StartToDate(D_Struct.HeadInfo.START_TIME) - Com6315.MDF_StartToDate(D_Struct2.HeadInfo.START_TIME)).TotalSeconds)
                    'Start Time lagging
                    If Dbl_TimeLag <= Com6315.SettingSyncTimeLag Then
                        Lng_All_Measurement_St = True
                    End If
                    'Identify that it has the same measurement interval
                    If D_Struct.HeadInfo.INTERVAL = D_Struct2.HeadInfo.INTERVAL Then
                        Lng_All_Measurement_Iv = True
                    End If
                End If

            End If


            ' With SyncTimeLag 5 and equal intervals: starts 3 seconds apart give True with no
            ' prompt; starts 8 seconds apart show the start-time warning, and True comes back only
            ' if the user presses OK. Different intervals always end in the error message and
            ' False.
            If Lng_All_Measurement_St = False And Lng_All_Measurement_Iv = True Then
                If MessageBox.Show(My.Resources.MergeStartTimeWarning, My.Resources.AppName, _
                 MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                    Bln_ChkFlag = True
                Else
                    Bln_ChkFlag = False
                End If
            ElseIf Lng_All_Measurement_Iv = True And Lng_All_Measurement_St = True Then
                Bln_ChkFlag = True
            Else
                MessageBox.Show(My.Resources.MergeIntervalError, My.Resources.AppName, _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Bln_ChkFlag = False
            End If

            Return Bln_ChkFlag


        End Get
    End Property


#Region "Close Click"
    Private Sub Mni_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_Close.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes every meter port when the window closes. Any exception from a meter is discarded so
    ''' that closing cannot fail because of it.
    ''' </summary>
    Private Sub Frm_FSDMMAIN_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me.MeasureClose()
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region "Load"
    ''' <summary>
    ''' While loading, the form is disabled, so Frm_FSDMMAIN_EnabledChanged shows the wait cursor.
    ''' The splash form's range is 0 to 6, and exactly six AddMessage calls below pass True.
    ''' </summary>
    Private Sub Frm_FSDMMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '遅延
        Me.Enabled = False

        'FSALSPLS
        Frm_FSALSPLS.Show()
        Frm_FSALSPLS.Minimum = 0
        Frm_FSALSPLS.Maximum = 6

        ' One Try covers every loading step. An exception is logged and the steps after it are
        ' skipped, but the splash form is still closed and the folder check still runs.
        Try
            '環境設定
            Frm_FSALSPLS.AddMessage("Loading...Environment Initial File", True)
            Com6315.Env.Load()

#Region "EXECUTE MODE"
            Frm_FSALSPLS.AddMessage("Loading...Run Mode", True)
            ' The default text "2" leads to MIX. Only 0 gives REAL and only 1 gives DEMO; every
            ' other number gives MIX. Text that CInt cannot convert throws and ends loading
            ' through the Catch.
            Select Case CInt(Com6315.Env.GetValue("Simulate", "ExecuteMode", 2.ToString))
                Case 0
                    Me.Enm_ExecuteMode = ExecuteMode.REAL
                Case 1
                    Me.Enm_ExecuteMode = ExecuteMode.DEMO
                Case Else
                    Me.Enm_ExecuteMode = ExecuteMode.MIX
            End Select
#End Region

#Region "SYSTEM SETTING"

            ' Each setting is read from the Setting section with a default used when the key is
            ' missing: start retry 0, start timeout 200, sync retry 0, sync timeout 300,
            ' SyncTimeLag 0. SyncTimeLag 0 turns off the start-time checks in Partner and
            ' Set_Partner.
            Frm_FSALSPLS.AddMessage("Initializing...System", True)
            'A3-3
            Com6315.SettingComStartRetry = CInt(Com6315.Env.GetValue("Setting", _
                                                        "ComStartRetry", 0.ToString))
            Com6315.SettingComStartTimeout = CInt(Com6315.Env.GetValue("Setting", _
                                                        "ComStartTimeout", 200.ToString))
            Com6315.SettingComSyncRetry = CInt(Com6315.Env.GetValue("Setting", _
                                                        "ComSyncRetry", 0.ToString))
            Com6315.SettingComSyncTimeout = CInt(Com6315.Env.GetValue("Setting", _
                                                        "ComSyncTimeout", 300.ToString))

            'Sync start time lag
            Com6315.SettingSyncTimeLag = CInt(Com6315.Env.GetValue("Setting", _
                                                        "SyncTimeLag", CStr(0)))

            ' CBool accepts "True"/"False" and numeric text. Any other text throws and, like every
            ' conversion here, ends the rest of loading through the Catch.
            Com6315.SettingSystemLog = CBool(Com6315.Env.GetValue("Setting", _
                                        "SystemLog", CStr(False)))


            'ZERO BASE Flag
            Com6315.SettingZeroBase = CBool(Com6315.Env.GetValue("Setting", _
                                        "ZeroBase", CStr(False)))


            'Communication open waiting time
            Com6315.SettingComSendWait = CInt(Com6315.Env.GetValue("Setting", _
                                        "ComOpenWait", "0"))

            'Display total table
            Com6315.SettingDisplaySumTab = CBool(Com6315.Env.GetValue("Setting", _
                                                        "DisplaySumTab", CStr(True)))

            'Display total graph
            Com6315.SettingDisplaySumGraph = CBool(Com6315.Env.GetValue("Setting", _
                                                        "DisplaySumGraph", CStr(True)))

            'Delete cache after sync measurement
            Com6315.SettingDeleteCacheSync = CBool(Com6315.Env.GetValue("Setting", _
                                                        "DeleteCacheSync", CStr(False)))

            'Delete cache after Monitor measurement
            Com6315.SettingDeleteCacheMonitor = CBool(Com6315.Env.GetValue("Setting", _
                                                        "DeleteCacheMonitor", CStr(False)))

            Com6315.SettingDisplayControlItem = CBool(Com6315.Env.GetValue("Setting", _
                                                        "DisplayControlItem", CStr(False)))

            'A3-3
            Com6315.SettingListNumberFormat = Com6315.Env.GetValue("Setting", _
                                                        "ListNumberFormat", "0")

            ' Integer.Parse with default "5". The value is copied into
            ' Mod_MCALKEWC.Pub_NumberOfDigits so that module uses the same digit count as Com6315.
            Com6315.SettingNumberOfDigits = Integer.Parse(Com6315.Env.GetValue("Setting", _
                                                        "NumberOfDigits", "5"))
            Mod_MCALKEWC.Pub_NumberOfDigits = Com6315.SettingNumberOfDigits


#End Region


#Region "MEASURE DATA DISPLAY SETTING"
            '測定データ表示設定
            'A3-1
            'NoData Replace Str
            ReDim Com6315.NoMeasureData(Com6315.WiringCode.Length - 1)
            ' NoMeasureData was just resized to one slot per wiring code by ReDim without
            ' Preserve, so each slot is Nothing. That Nothing is the fallback passed to GetValue,
            ' and the key is the wiring code at the same index.
            For Lng_No As Integer = 0 To Com6315.WiringCode.Length - 1
                Com6315.NoMeasureData(Lng_No) = Com6315.Env.GetValue("NoMeasureDataPower", _
                                                        Com6315.WiringCode(Lng_No), _
                                                        Com6315.NoMeasureData(Lng_No))
            Next

            'Format
            ReDim Com6315.FormatMeasureData(Com6315.WiringCode.Length - 1)
            ' Same pattern as the loop above for the display formats: one entry per wiring code,
            ' read from the FormatMeasureDataPower section.
            For Lng_No As Integer = 0 To Com6315.WiringCode.Length - 1
                Com6315.FormatMeasureData(Lng_No) = Com6315.Env.GetValue("FormatMeasureDataPower", _
                                                        Com6315.WiringCode(Lng_No), _
                                                        Com6315.FormatMeasureData(Lng_No))
            Next
#End Region

            '計測器接続
            Frm_FSALSPLS.AddMessage("Loading...Measure Information", True)
            ' Blocks until every port probe has finished. It must run before SetMainNavi, because
            ' SetMainNaviMeter lists the serial numbers of Ary_Meter.
            Me.GetMeter()

            'データ取り込み
            Frm_FSALSPLS.AddMessage("Loading...Measure Data", True)
            ' Fills the three folder arrays; SetMainNaviData builds the data nodes from the
            ' current mode's array.
            Me.GetMeasureDataFolder()

            '画面作成

            'スプリットボックス
            Me.Spl_Main.Dock = DockStyle.Fill

            'nav details
            Me.Lbl_Details.Dock = DockStyle.Bottom
            ' Fixed height in pixels for the details label docked under the tree.
            Me.Lbl_Details.Height = 32

            'Navigator
            Frm_FSALSPLS.AddMessage("Setting...Navigator", True)
            ' Builds the meter and data nodes. Selecting DOWNLOAD afterwards raises AfterSelect,
            ' and SelectNavi then moves the selection to the first meter node or shows
            ' Lbl_NoMachin.
            Me.SetMainNavi()
            Me.Trv_MainNavi.Dock = DockStyle.Fill
            Me.Trv_MainNavi.ExpandAll()
            Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes("DOWNLOAD")


            'concept header
            Me.Usc_Preset.Dock = DockStyle.Fill
            ' The three panels are initialized only after the meters and data folders are loaded.
            Me.Usc_Preset.Initialize()

            'local data
            Me.Usc_LocalData.Dock = DockStyle.Fill
            Me.Usc_LocalData.Initialize()

            'machine data
            Me.Usc_MachineData.Dock = DockStyle.Fill
            Me.Usc_MachineData.Initialize()


        Catch ex As Exception
            ' Logs a marker line and then the full exception text.
            Com6315.SystemLog("Frm_FSDMMAIN_Load[Exception]")
            Com6315.SystemLog(ex.ToString)
        End Try

        ' Setting the default instance to Nothing after closing means a later use of Frm_FSALSPLS
        ' gets a new instance.
        Frm_FSALSPLS.Close()
        Frm_FSALSPLS = Nothing


        ''work folder check
        If (Not My.Computer.FileSystem.DirectoryExists(Com6315.Env.Path.Preset)) Or _
           (Not My.Computer.FileSystem.DirectoryExists(Com6315.Env.Path.PcData)) Or _
           (Not My.Computer.FileSystem.DirectoryExists(Com6315.Env.Path.Sync)) Or _
           (Not My.Computer.FileSystem.DirectoryExists(Com6315.Env.Path.Monitor)) Then
            ' If any of the four work folders is missing, the user is warned and the environment
            ' dialog is shown. Anything other than OK leads to a second warning and the main form
            ' is closed.
            MessageBox.Show(My.Resources.EnvFolderError, My.Resources.AppName, _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)

            'data folder setting DialogBox
            If Frm_FSDLEENV.ShowDialog() <> DialogResult.OK Then
                MessageBox.Show(My.Resources.EnvFolderErrorExit, My.Resources.AppName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)

                '[CANCEL]Close Tool
                Me.Close()
            End If

        End If

        '遅延解除
        Me.Enabled = True

    End Sub

#End Region

#Region "Treeview Afterselect Method"
    ''' <summary>
    ''' SelectNavi shows the panel for the node, AfterSelectNavi expands it and collapses its
    ''' siblings, and then the download flag is cleared unless the selection is the DOWNLOAD node or
    ''' one of its direct children. Selecting DOWNLOAD itself makes SelectNavi select its first
    ''' child, which raises this handler again for the child before this call goes on.
    ''' </summary>
    Private Sub Trv_MainNavi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Trv_MainNavi.AfterSelect

        ''Check NAvigator Name
        If Me.Trv_MainNavi.SelectedNode IsNot Nothing Then

            'node click method
            Me.SelectNavi(Me.Trv_MainNavi.SelectedNode.Name)


            Me.AfterSelectNavi(e.Node)


            ' Both tests are evaluated because And is used. For a root node, Parent is Nothing,
            ' which simply differs from the DOWNLOAD node.
            If (Me.Trv_MainNavi.SelectedNode IsNot Me.Trv_MainNavi.Nodes("DOWNLOAD")) And _
                (Me.Trv_MainNavi.SelectedNode.Parent IsNot Me.Trv_MainNavi.Nodes("DOWNLOAD")) Then
                Me.Bln_DownLoadOpen = False


            End If

        End If

    End Sub

#End Region

#Region "Navigator Click Method"
    ''' <summary>
    ''' Every panel and the no-meter label are hidden first, so at most one panel is visible
    ''' afterwards. Fixed names match the root and group nodes. Other names are told apart by their
    ''' first character, which SetMainNaviMeter ("#") and SetMainNaviData ("S", "I", "W") put in
    ''' front of the node keys. The sync toolbar items are shown only for the node named
    ''' ConstMeterName.
    ''' </summary>
    Private Sub SelectNavi(ByVal Arg_Name As String)

        ' navidetails
        Dim inc As Boolean = False

        'Visible off
        Me.Usc_Preset.Visible = False
        Me.Usc_LocalData.Visible = False
        Me.Usc_MachineData.Visible = False
        Me.Lbl_NoMachin.Visible = False

        'parameter click
        Select Case Arg_Name
            ' The root whose key equals ConstMeterName shows the preset panel. Tsb_Refresh_Click
            ' selects the same key.
            Case My.Resources.ConstMeterName
                'set preset parameter
                Me.Lbl_Details.Text = My.Resources.NaviMsgSetup
                Me.Usc_Preset.Visible = True
                inc = True

            Case "DOWNLOAD"

                '計測器読込
                Me.Lbl_Details.Text = My.Resources.NaviMsgDownload

                ' If at least one meter node exists, the first is selected; this raises
                ' AfterSelect again and shows the machine data panel.
                If 0 < Me.Trv_MainNavi.Nodes("DOWNLOAD").Nodes.Count Then
                    Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes("DOWNLOAD").Nodes(0)
                Else
                    Me.Lbl_NoMachin.Visible = True

                End If


            Case "ALLDATA"
                ' analize data
                Me.Lbl_Details.Text = My.Resources.NaviMsgAnalize
                Me.Usc_LocalData.FilterValue = ""
                Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.ALL
                Me.Usc_LocalData.Visible = True

            Case "ALLSERIAL"
                Me.Usc_LocalData.FilterValue = ""
                Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.SERIAL
                Me.Usc_LocalData.Visible = True

            Case "ALLID"
                Me.Usc_LocalData.FilterValue = ""
                Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.ID
                Me.Usc_LocalData.Visible = True

            Case "ALLWIRING"
                Me.Usc_LocalData.FilterValue = ""
                Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.WIRING
                Me.Usc_LocalData.Visible = True


            Case Else
                ' Arg_Name must be at least one character long here, because Substring(0, 1) is
                ' taken. A name with any other first character leaves every panel hidden.
                Select Case Arg_Name.Substring(0, 1)

                    Case "#"
                        '計測器データ選択
                        If Me.Enm_MeasureDataMode <> MeasureDataMode.PC Then
                            Me.Enm_MeasureDataMode = MeasureDataMode.PC
                            Me.SetMainNaviData()
                        End If
                        ' The node text is the bare serial number; the key is "#" plus the serial.
                        Me.Usc_MachineData.SerialNo = Me.Trv_MainNavi.SelectedNode.Text
                        Me.Usc_MachineData.Visible = True

                    Case "S"
                        '解析データ選択
                        Me.Usc_LocalData.FilterValue = Me.Trv_MainNavi.SelectedNode.Text
                        Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.SERIAL
                        Me.Usc_LocalData.Visible = True

                    Case "I"
                        '解析データID選択
                        If String.IsNullOrEmpty(Str_Location) Then
                            ' When no location suffix was built, the node text is the ID itself.
                            Me.Usc_LocalData.FilterValue = Me.Trv_MainNavi.SelectedNode.Text
                        Else
                            ' For example, text "12 :( Hall )" with Str_Location " :( Hall )"
                            ' gives the filter "12".
                            Me.Usc_LocalData.FilterValue = Me.Trv_MainNavi.SelectedNode.Text.Replace(Str_Location, "")
                        End If

                        Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.ID
                        Me.Usc_LocalData.Visible = True

                    Case "W"
                        '解析データ配線選択
                        Me.Usc_LocalData.FilterValue = Me.Trv_MainNavi.SelectedNode.Text
                        Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.WIRING
                        Me.Usc_LocalData.Visible = True

                End Select


        End Select

        ' True only for the ConstMeterName node, so the sync and monitor buttons appear only
        ' beside the preset panel.
        Me.SetTsbSyncItem(inc)

    End Sub


#End Region

#Region "Sync toolstripbtn visible setting"
    'Group Setting
    Private Sub SetTsbSyncItem(ByVal Arg_Visible As Boolean)

        ' Both separators, sync start, sync stop, monitor and the whole Tls_Sub strip are shown or
        ' hidden together.
        Me.Tsb_RunSepa1.Visible = Arg_Visible
        Me.Tsb_RunSyncStart.Visible = Arg_Visible
        Me.Tsb_RunSyncStop.Visible = Arg_Visible
        Me.Tsb_RunSepa2.Visible = Arg_Visible
        Me.Tsb_RunMonitor.Visible = Arg_Visible

        Me.Tls_Sub.Visible = Arg_Visible

    End Sub

#End Region

#Region "uiparam click method"
    'parameter setting click
    Private Sub Mnu_Option_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Option.Click
        Dim Str_Result As DialogResult = DialogResult.None

        ' Uses the default instance of Frm_FSDLEENV. On OK the preset panel is refreshed and every
        ' data root is rescanned, because the folder paths may have changed.
        Str_Result = Frm_FSDLEENV.ShowDialog

        If Str_Result = Windows.Forms.DialogResult.OK Then
            'update setting
            Me.Usc_Preset.Fnc_Refresh()

            'local file list update
            Me.RefreshFilelist()

        End If

    End Sub


#End Region

#Region "measure monitor sync start method"
    ''' <summary>
    ''' Starts a synchronized run. When more than one form is open, that is when a run window exists
    ''' besides this one, the user must confirm with Yes. Nothing happens if the meter dialog lists
    ''' no serials or is cancelled. The interval dialog is shown only when two or more meters are
    ''' chosen; with one meter, the untouched defaults of frmInt are passed on. Exceptions are
    ''' discarded.
    ''' </summary>
    Private Sub Tsb_RunSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_RunSyncStart.Click
        Dim Ary_Meters() As Cls_CSALSRPT

        Try
            If 1 < My.Application.OpenForms.Count Then
                If DialogResult.Yes <> MessageBox.Show(My.Resources.SyncExecWarning, My.Resources.AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
            End If

            Dim frmMac As New Frm_FSDLSMAC(Me.Ary_Meter)
            Dim frmInt As New Frm_FSDLSINT
            Dim fsvwmnd As New Mdi_FSVWMAIN
            ReDim Ary_Meters(-1)
            If 0 < frmMac.MachineSerial.Length Then
                If frmMac.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If

                If 2 <= frmMac.SelMachineSerial.Length Then
                    '連続計測設定を選択した場合のみ入力を受け付ける。（）

                    '1台の場合はこの画面の入力は無視する。（とりあえず）
                    If frmInt.ShowDialog <> DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                'DialogResult.Cancel()はここには来ない
                ReDim Ary_Meters(frmMac.SelMachineSerial.Length - 1)
                For i As Integer = 0 To frmMac.SelMachineSerial.Length - 1
                    ' Resolves each chosen serial through the Meter lookup, keeping the order of
                    ' the dialog's selection.
                    Ary_Meters(i) = Me.Meter(frmMac.SelMachineSerial(i))
                Next

                ' RunMode 1 here and 2 in Tsb_RunMonitor_Click tell the run window which kind of
                ' run to start. Folder and file names are left empty. The main window hides while
                ' the run window, owned by it, is shown.
                fsvwmnd.RunMode = 1
                fsvwmnd.DemandMeasureCycle = frmInt.DemandMeasureCycle
                fsvwmnd.DemandWarningCycle = frmInt.DemandWarningCycle
                fsvwmnd.MachineInterval = frmInt.MachineInterval
                fsvwmnd.Meter = Ary_Meters
                fsvwmnd.DataFolderName = String.Empty
                fsvwmnd.DataFileName = String.Empty
                Me.Hide()
                fsvwmnd.Show(Me)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Starts a monitor run. The chosen meter goes first. Then each partner serial that matches a
    ''' found meter is reset, contacted and asked for its state, and it is appended only when it
    ''' reports power on. For example, with A chosen and partners B (on) and C (off), the run gets A
    ''' and B. A partner whose communication start fails is skipped without a CommunicateEnd.
    ''' Exceptions are discarded.
    ''' </summary>
    Private Sub Tsb_RunMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_RunMonitor.Click
        ' This local shadows the field of the same name, so the field is reached explicitly as
        ' Me.Ary_Meter when the dialog is created.
        Dim Ary_Meter() As Cls_CSALSRPT 'actual meter
        Dim Ary_PartnerStr() As String  'partner serial
        Dim In_PowerON As Boolean
        Dim In_Operating As Boolean
        Dim In_Recording As Boolean
        Dim In_Saving As Boolean
        Dim Str_ErrorCode As String = ""
        Dim D_Partner As Cls_CSALSRPT

        Try
            '既に開かれている場合
            If 1 < My.Application.OpenForms.Count Then
                '測定継続中
                If DialogResult.Yes <> MessageBox.Show(My.Resources.SyncExecWarning, My.Resources.AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub 'モニタを継続する
                End If
            End If


            Dim frmMac As New Frm_FSDLSMON(Me.Ary_Meter)

            ReDim Ary_Meter(-1)
            ReDim Ary_PartnerStr(-1)

            Dim Fsvwmnd As New Mdi_FSVWMAIN

            If 0 < frmMac.MachineSerial.Length Then
                'Dialog open
                If frmMac.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    'machine count = 1
                    ReDim Ary_Meter(0)
                    ' Only one meter can be chosen in this dialog, so the array starts with one
                    ' slot.
                    Ary_Meter(0) = Me.Meter(frmMac.SelMachineSerial)

                    'partner serial only
                    Ary_PartnerStr = CyteVik.Mod_MCALSRPT.GetSyncPartnerAry(frmMac.SelPartner)

                    'serial adding
                    For Each Str_RecCom As String In Ary_PartnerStr

                        D_Partner = Me.Meter(Str_RecCom)
                        If D_Partner IsNot Nothing Then

                            D_Partner.SetDefault()
                            D_Partner.IF_CMD_CommunicateStart()
                            If D_Partner.IsIF_CMD_NormalEnd() = True Then

                                'get measure staus
                                D_Partner.IF_CMD_GetMeasureState(In_PowerON, In_Operating, In_Recording, In_Saving, Str_ErrorCode, True)
                                ' GetMeasureState fills the four ByRef flags. If the command
                                ' fails, the jump to CONNECT_LOOP_END still ends communication
                                ' with this partner.
                                If D_Partner.IsIF_CMD_NormalEnd() = False Then
                                    'get state failure
                                    GoTo CONNECT_LOOP_END
                                End If

                                If In_PowerON = True Then
                                    ' Grows the list by one element and keeps the meters already
                                    ' in it.
                                    ReDim Preserve Ary_Meter(Ary_Meter.Length)
                                    Ary_Meter(Ary_Meter.Length - 1) = D_Partner
                                End If

CONNECT_LOOP_END:
                                'end communication
                                D_Partner.IF_CMD_CommunicateEnd()
                            End If
                        End If

                    Next 'End of serial
                    ' Mode 2 with empty folder and file names. The main window hides while the run
                    ' window, owned by it, is shown.
                    Fsvwmnd.RunMode = 2
                    Fsvwmnd.Meter = Ary_Meter
                    Fsvwmnd.DataFolderName = String.Empty
                    Fsvwmnd.DataFileName = String.Empty


                    Me.Hide()
                    Fsvwmnd.Show(Me)
                Else

                    Exit Sub


                End If 'End of DialogBox OK

            End If    'if Meter >0

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Runs on its own thread for one port name. The steps are open, communication start, model
    ''' check, serial number read and communication end; a meter that passes them all is appended to
    ''' Ary_Meter under the lock and its port is left open. Any failed step jumps to the cleanup,
    ''' which ends communication if it was started and closes the port if it was opened. The Finally
    ''' block lowers Checking_ on every path, including the Exit Sub after a success.
    ''' </summary>
    Private Sub GetMeterThread(ByVal Obj_PortName As Object)
        Dim In_Open As Boolean      'connect flag
        Dim In_Connect As Boolean   'connect flag
        Dim Str_PortName As String
        Dim D_Meter As Cls_CSALSRPT

        Str_PortName = CType(Obj_PortName, String)

        Try

            In_Open = False
            In_Connect = False
            ' Each probe uses the communication start retry, timeout and send wait values read
            ' during Load.
            D_Meter = New Cls_CSALSRPT
            'A3-3
            D_Meter.Retry = Com6315.SettingComStartRetry
            D_Meter.Timeout = Com6315.SettingComStartTimeout
            D_Meter.Wait = Com6315.SettingComSendWait
            '[OPEN]
            If D_Meter.Open(Str_PortName) = False Then
                GoTo CONNECT_LOOP_END
            End If
            In_Open = True

            '[計測器との通信を開始]
            D_Meter.IF_CMD_CommunicateStart()
            If D_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo CONNECT_LOOP_END
            End If
            In_Connect = True

            '機種名設定チェック
            D_Meter.IF_CMD_GetModelName()
            If D_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo CONNECT_LOOP_END
            End If
            ' StartsWith accepts any model name that begins with the resource text, while the
            ' sequential version below requires an exact match.
            If D_Meter.ModelName.StartsWith(My.Resources.ConstMeterName) = False Then
                GoTo CONNECT_LOOP_END
            End If

            'シリアル番号取得
            D_Meter.IF_CMD_GetSerialNo()
            If D_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo CONNECT_LOOP_END
            End If

            '[計測器との通信終了]
            D_Meter.IF_CMD_CommunicateEnd()
            ' Clearing the flag keeps the cleanup from ending communication a second time. A
            ' successful meter leaves this method with its port still open, and MeasureClose
            ' closes it later.
            In_Connect = False

            'Add Array
            SyncLock Ary_Meter
                ' Several probe threads can reach this point at the same time, so the array grows
                ' only inside the lock.
                ReDim Preserve Ary_Meter(Ary_Meter.Length)
                Ary_Meter(Ary_Meter.Length - 1) = D_Meter
                Exit Sub
            End SyncLock

CONNECT_LOOP_END:
            'connect flag
            If In_Connect = True Then
                D_Meter.IF_CMD_CommunicateEnd()
            End If
            'open flag
            If In_Open = True Then
                D_Meter.Close()
            End If

        Finally
            SyncLock Ary_Meter
                ' Lowered under the same lock that GetMeter holds while it reads the counter.
                Checking_ = Checking_ - 1
            End SyncLock

        End Try

    End Sub

    ''' <summary>
    ''' Runs ports.com.exe from the program folder, with its output written to a new temporary file,
    ''' and waits for it to exit. The file is read as Shift-JIS, and each line with exactly four
    ''' comma-separated fields contributes its first field. For example, "COM3,a,b,c" adds "COM3",
    ''' while lines with three or five fields are ignored. Read errors are discarded, so whatever
    ''' was gathered is returned. The temporary file is then deleted and a 2-second pause follows.
    ''' </summary>
    Private Function GetPortNames() As String()
        Dim Res_Data() As String = {}


        Dim stt_temp As String = System.IO.Path.GetTempFileName
        '■コマンドプロンプトの命令はここに書く 
        ' The lister is started from the program folder by its full path (Mono does not look in
        ' the program folder for a bare file name).
        Dim psi As New ProcessStartInfo(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "ports.com.exe"), "/file=" & stt_temp)
        ' No console window is shown. UseShellExecute must be False to start the program directly
        ' by path.
        psi.CreateNoWindow = True
        psi.UseShellExecute = False

        '■処理開始 
        Dim myProcess As Process = Process.Start(psi)
        ' Pumps window messages while the lister runs, so the UI keeps repainting during the wait.
        While Not myProcess.HasExited
            My.Application.DoEvents()
        End While

        myProcess = Nothing

        Dim Str_Reader As StreamReader = Nothing
        Dim Str_Line As String
        Dim Ary_Line() As String
        Try
            ' The file is read with the encoding named "sjis", so the lister's output must use
            ' that encoding for non-ASCII text to decode correctly.
            Str_Reader = New StreamReader(stt_temp, System.Text.Encoding.GetEncoding("sjis"))
            Do While Str_Reader.EndOfStream = False
                Str_Line = Str_Reader.ReadLine
                Ary_Line = Str_Line.Split(CChar(","))
                If 4 = Ary_Line.Length Then
                    ReDim Preserve Res_Data(Res_Data.Length)
                    Res_Data(Res_Data.Length - 1) = Ary_Line(0)
                End If
            Loop

        Catch ex As Exception
        Finally
            If Not str_reader Is Nothing Then
                str_reader.Close()
            End If

            'delete temp file
            My.Computer.FileSystem.DeleteFile(stt_temp)

            '2 sec
            System.Threading.Thread.Sleep(2000)

        End Try

        Return Res_Data


    End Function


    ''' <summary>
    ''' Rebuilds Ary_Meter from scratch. Under the lock it closes and drops the old meters and
    ''' zeroes the counter. Then, in REAL or MIX mode, it starts one GetMeterThread per port, one
    ''' second apart, and polls every second until every thread has finished. The calling UI thread
    ''' only sleeps meanwhile, so the window does not respond. With three ports that is at least
    ''' three seconds of starting plus the polling, on top of the 2 seconds in GetPortNames.
    ''' </summary>
    Private Sub GetMeter()
        Dim Ary_PortNames() As String
        Dim Str_PortName As String
        Dim trdMeter As Threading.Thread


        SyncLock Ary_Meter

            'reset
            Me.MeasureClose()
            Me.Checking_ = 0

        End SyncLock

        If Me.Enm_ExecuteMode = ExecuteMode.REAL Or _
           Me.Enm_ExecuteMode = ExecuteMode.MIX Then

            Ary_PortNames = Me.GetPortNames()

            'conect thread
            For Each Str_PortName In Ary_PortNames
                '[CHECKING]ON
                SyncLock Ary_Meter
                    ' The counter is raised before the thread starts, so the wait loop cannot see
                    ' zero while a probe is still about to run.
                    Checking_ = Checking_ + 1
                End SyncLock

                trdMeter = New Threading.Thread(AddressOf Me.GetMeterThread)
                trdMeter.Start(Str_PortName)

                System.Threading.Thread.Sleep(1000)
            Next


            'check connect
            While True
                SyncLock Ary_Meter
                    If Me.Checking_ <= 0 Then
                        Exit While
                    End If
                End SyncLock

                'next time
                System.Threading.Thread.Sleep(1000)
            End While

        End If


    End Sub


    ''' <summary>
    ''' Probes the ports one after another on the calling thread, using
    ''' System.IO.Ports.SerialPort.GetPortNames. Each step is reported to the splash form, and the
    ''' model name must equal ConstMeterName exactly. The open, start, model and serial steps and
    ''' the cleanup label work as in GetMeterThread. Any exception is discarded, which ends the
    ''' scan.
    ''' </summary>
    Private Sub GetMeterOld()
        Dim Ary_PortNames() As String
        Dim Str_PortName As String
        Dim In_Open As Boolean      'connect flag
        Dim In_Connect As Boolean   'connect flag
        Dim D_Meter As Cls_CSALSRPT

        Try


            'reset
            Me.MeasureClose()

            If Me.Enm_ExecuteMode = ExecuteMode.REAL Or _
               Me.Enm_ExecuteMode = ExecuteMode.MIX Then

                '利用できるCOMポートを取得
                Ary_PortNames = System.IO.Ports.SerialPort.GetPortNames()

                '-----Connect測定器
                'connect command
                For Each Str_PortName In Ary_PortNames
                    'PortName
                    Frm_FSALSPLS.AddMessage("[COM]" & Str_PortName, False)


                    In_Open = False
                    In_Connect = False
                    D_Meter = New Cls_CSALSRPT
                    'A3-3
                    D_Meter.Retry = Com6315.SettingComStartRetry
                    D_Meter.Timeout = Com6315.SettingComStartTimeout
                    D_Meter.Wait = Com6315.SettingComSendWait
                    '[OPEN]
                    Frm_FSALSPLS.AddMessage(">>OPEN", False)
                    If D_Meter.Open(Str_PortName) = False Then
                        GoTo CONNECT_LOOP_END
                    End If
                    In_Open = True

                    '[計測器との通信を開始]
                    Frm_FSALSPLS.AddMessage(">>COMMUNICATE START", False)
                    D_Meter.IF_CMD_CommunicateStart()
                    If D_Meter.IsIF_CMD_NormalEnd = False Then
                        GoTo CONNECT_LOOP_END
                    End If
                    In_Connect = True

                    '機種名設定チェック
                    Frm_FSALSPLS.AddMessage(">>GET MODEL NAME", False)
                    D_Meter.IF_CMD_GetModelName()
                    If D_Meter.IsIF_CMD_NormalEnd = False Then
                        GoTo CONNECT_LOOP_END
                    End If
                    If D_Meter.ModelName <> My.Resources.ConstMeterName Then
                        'UNMATCH NAME
                        GoTo CONNECT_LOOP_END
                    End If

                    'シリアル番号取得
                    Frm_FSALSPLS.AddMessage(">>GET SERIAL NO", False)
                    D_Meter.IF_CMD_GetSerialNo()
                    If D_Meter.IsIF_CMD_NormalEnd = False Then
                        GoTo CONNECT_LOOP_END
                    End If

                    '[計測器との通信終了]
                    Frm_FSALSPLS.AddMessage(">>COMMUNICATE END", False)
                    D_Meter.IF_CMD_CommunicateEnd()
                    In_Connect = False

                    'Add Array
                    Frm_FSALSPLS.AddMessage(">>ADD LIST", False)

                    ReDim Preserve Ary_Meter(Ary_Meter.Length)
                    Ary_Meter(Ary_Meter.Length - 1) = D_Meter

                    ' Skips the cleanup, so a matching meter keeps its port open.
                    Continue For
CONNECT_LOOP_END:
                    'FSALSPLS message
                    Frm_FSALSPLS.AddMessage(">>SKIP", False)

                    'connect flag
                    If In_Connect = True Then
                        D_Meter.IF_CMD_CommunicateEnd()
                    End If

                    'open flag
                    If In_Open = True Then
                        D_Meter.Close()
                    End If

                Next 'for Each Str_PortName As String In str_ports

            End If 'real or mix?

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Closes every meter, waits one second if there was at least one, then empties the array.
    ''' GetMeter calls it under the lock, and FormClosed calls it when the window closes.
    ''' </summary>
    Private Sub MeasureClose()
        Dim Ele_Meter As Cls_CSALSRPT

        For Each Ele_Meter In Ary_Meter
            Ele_Meter.Close()
        Next

        If 0 < Ary_Meter.Count Then
            'wait for a receive data
            System.Threading.Thread.Sleep(1000)
        End If

        ReDim Ary_Meter(-1)

    End Sub

#End Region

    ''' <summary>
    ''' One scanned data set. FolderName is the directory of the INI file and FileName is the INI
    ''' file's full path. Size and UpdateTime cover every data file under that directory, and
    ''' HeadInfo is parsed from the header.
    ''' </summary>
    Public Structure Struct_MeasureData
        Public FolderName As String
        Public FileName As String
        Public Size As Long
        Public UpdateTime As DateTime
        Public HeadInfo As Com6315.Struct_HeadInfo
        Public ColumnNames() As String
    End Structure


    ''' <summary>
    ''' Rescans all three roots in this order. Each is independent, and a failure in one leaves that
    ''' array empty without stopping the others.
    ''' </summary>
    Private Sub GetMeasureDataFolder()
        'pc data
        Me.GetPcMeasureDataFolder()
        'sycn data
        Me.GetSyncMeasureData()

        'monitor data
        Me.GetMonitorMeasureData()

    End Sub

    Private Sub GetPcMeasureDataFolder()

        Try
            ' The array is emptied first, so if the scan throws, the array stays empty instead of
            ' holding stale entries.
            ReDim Me.Ary_PcMeasureDataFolder(-1)
            Me.Ary_PcMeasureDataFolder = Me.GetMeasureDataFolder(Com6315.Env.Path.PcData)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub GetSyncMeasureData()
        Try
            ' The array is emptied first for the same reason as the PC array.
            ReDim Me.Ary_SyncMeasureDataFolder(-1)
            Me.Ary_SyncMeasureDataFolder = Me.GetMeasureDataFolder(Com6315.Env.Path.Sync)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The array is emptied first for the same reason as the PC array.
    ''' </summary>
    Private Sub GetMonitorMeasureData()
        Try
            ReDim Me.Ary_MonitorMeasureDataFolder(-1)
            Me.Ary_MonitorMeasureDataFolder = Me.GetMeasureDataFolder(Com6315.Env.Path.Monitor)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Expects the layout root, serial folder, date folder and INI files. Every INI-pattern file
    ''' found two levels below Arg_Path is read, and the entry is kept only when its FILE_ID equals
    ''' ConstFileID. Any exception, for example a missing root folder, ends the scan and returns
    ''' what was gathered so far.
    ''' </summary>
    Private Function GetMeasureDataFolder(ByVal Arg_Path As String) As Struct_MeasureData()
        Dim Res_Data(-1) As Struct_MeasureData
        Dim Str_Data As Struct_MeasureData
        Dim Din_SerialFolder As DirectoryInfo
        Dim Din_DateFolder As DirectoryInfo
        Dim Str_CASName As String

        Str_Data = New Struct_MeasureData
        'Measure Data folder
        Din_SerialFolder = New DirectoryInfo(Arg_Path)

        Try
            'Get Measure Information
            For Each Din_SerialFolder In Din_SerialFolder.GetDirectories

                'Serial folder get
                For Each Din_DateFolder In Din_SerialFolder.GetDirectories
                    ' The search pattern comes from the ExtIniName resource.
                    For Each Str_CASName In System.IO.Directory.GetFiles(Din_DateFolder.FullName, My.Resources.ExtIniName)

                        ' GetMeasureDataFromFile replaces Str_Data with a new structure each time,
                        ' so no field carries over from the previous file.
                        Call GetMeasureDataFromFile(Str_CASName, Str_Data)

                        If Str_Data.HeadInfo.FILE_ID = My.Resources.ConstFileID Then
                            ReDim Preserve Res_Data(Res_Data.Length)
                            Res_Data(Res_Data.Length - 1) = Str_Data
                        End If


                    Next
                Next

            Next

        Catch ex As Exception
        End Try

        Return Res_Data
    End Function


    ''' <summary>
    ''' Shared: reads only the files, so Cls_CSALDATF can call it on any thread without the form.
    ''' </summary>
    Public Shared Sub GetMeasureDataFromFile(ByVal Arg_FilePath As String, ByRef Arg_MeasureData As Struct_MeasureData)
        Dim Din_DateFolder As DirectoryInfo
        Dim Str_CASName As String
        Dim Str_Value As String

        ' The structure is replaced first so no field of the caller's old value survives. Size and
        ' UpdateTime are computed recursively over the whole directory tree that holds the file.
        Arg_MeasureData = New Struct_MeasureData
        Din_DateFolder = New DirectoryInfo(System.IO.Path.GetDirectoryName(Arg_FilePath))
        Arg_MeasureData.FolderName = System.IO.Path.GetDirectoryName(Arg_FilePath)
        Arg_MeasureData.FileName = Arg_FilePath
        Arg_MeasureData.Size = GetDirFileSize(Din_DateFolder)
        Arg_MeasureData.UpdateTime = GetDirFileLastWriteTime(Din_DateFolder)

        'Get Measure Information
        For Each Str_CASName In System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(Arg_FilePath), My.Resources.ExtIniName)

            Str_Value = CyteVik.Mod_MCALKEWC.GetTextFilePart(Str_CASName, 100)
            Arg_MeasureData.HeadInfo = Com6315.GetHeadInf(Str_Value)

            Exit For

        Next

        ' START_POS comes from the given file itself, and every entry gets Com6315.GraphCode as
        ' its column header.
        Arg_MeasureData.HeadInfo.START_POS = Com6315.Fnc_GetStartPos(Arg_FilePath)

        Arg_MeasureData.HeadInfo.COLUMN_HEADER = Com6315.GraphCode

    End Sub


    ''' <summary>
    ''' フォルダ内の.CASファイルサイズの合計を取得して返す 
    ''' </summary>
    ''' <param name="Inf_Folder">DirectoryInfo:対象フォルダ </param>
    ''' <returns>Long:CASファイルサイズの合計値(bite)</returns>
    Public Shared Function GetDirFileSize(ByVal Inf_Folder As DirectoryInfo) As Long

        ' Adds the lengths of files whose Extension equals the ExtName resource, then recurses
        ' into each subfolder. For example, 100 bytes in the folder and 50 in a subfolder give
        ' 150.
        Dim Res_Size As Long = 0
        Dim Fin_FileInfo As FileInfo
        Dim Din_DirInfo As DirectoryInfo
        Dim AryFin_FileInfo() As FileInfo           'ファイル情報配列
        Dim AryDin_DirInfo() As DirectoryInfo       'フォルダ情報配列

        AryFin_FileInfo = Inf_Folder.GetFiles
        AryDin_DirInfo = Inf_Folder.GetDirectories

        'ファイル情報
        For Each Fin_FileInfo In AryFin_FileInfo
            If My.Resources.ExtName = Fin_FileInfo.Extension Then
                Res_Size = Res_Size + Fin_FileInfo.Length
            End If
        Next

        'サブフォルダ内のファイルについても再帰的に確認する
        For Each Din_DirInfo In AryDin_DirInfo
            Res_Size = Res_Size + GetDirFileSize(Din_DirInfo)
        Next

        Return Res_Size

    End Function

    ''' <summary>
    ''' フォルダ内の.CASファイル更新時刻を確認し、一番更新時刻が新しいものがいつかを返す
    ''' </summary>
    ''' <param name="Inf_Folder">DirectoryInfo:対象フォルダ</param>
    ''' <returns>DateTime:最も最後に更新された時刻</returns>
    Public Shared Function GetDirFileLastWriteTime(ByVal Inf_Folder As DirectoryInfo) As DateTime
        ' Starts at Nothing, that is DateTime.MinValue, so a tree with no matching files returns
        ' MinValue. Any newer file time replaces it, and each subfolder's result competes the same
        ' way.
        Dim Res_DateTime As DateTime
        Dim Fin_FileInfo As FileInfo
        Dim Din_DirInfo As DirectoryInfo
        Dim AryFin_FileInfo() As FileInfo
        Dim AryDin_DirInfo() As DirectoryInfo
        Dim WorkTime As DateTime

        AryFin_FileInfo = Inf_Folder.GetFiles
        AryDin_DirInfo = Inf_Folder.GetDirectories
        Res_DateTime = Nothing

        'ファイル情報
        For Each Fin_FileInfo In AryFin_FileInfo
            If My.Resources.ExtName = Fin_FileInfo.Extension Then
                If Res_DateTime < Fin_FileInfo.LastWriteTime Then
                    Res_DateTime = Fin_FileInfo.LastWriteTime
                End If
            End If
        Next

        'サブフォルダ内のファイルについても再帰的に確認する
        For Each Din_DirInfo In AryDin_DirInfo
            WorkTime = GetDirFileLastWriteTime(Din_DirInfo)
            If Res_DateTime < WorkTime Then
                Res_DateTime = WorkTime
            End If
        Next

        Return Res_DateTime
    End Function


#Region "Navigator setting"
    ''' <summary>
    ''' Meter nodes first, then data nodes. Both rebuild only the child nodes under fixed roots.
    ''' </summary>
    Private Sub SetMainNavi()
        Me.SetMainNaviMeter()
        Me.SetMainNaviData()
    End Sub

    Private Sub SetMainNaviMeter()
        Dim Ary_SerialNo() As String

        Try
            Ary_SerialNo = {}
            ' Clears the old meter nodes, then adds one node per serial number, sorted, with key
            ' "#" plus serial and text serial. An exception leaves whatever nodes were added
            ' before it.
            Me.Trv_MainNavi.Nodes("DOWNLOAD").Nodes.Clear()

            Ary_SerialNo = CyteVik.Mod_MCALSRPT.SerialPortToSerialNo(Me.Ary_Meter)
            Array.Sort(Ary_SerialNo)

            For Each Str_SerialNo As String In Ary_SerialNo
                Me.Trv_MainNavi.Nodes("DOWNLOAD").Nodes.Add("#" & Str_SerialNo, Str_SerialNo)
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the Serial, ID and Wiring groups from the current mode's array. Each distinct value
    ''' becomes one sorted node, with key prefix "S", "I" or "W" so SelectNavi can tell them apart.
    ''' An exception leaves whatever nodes were added before it.
    ''' </summary>
    Private Sub SetMainNaviData()
        Dim Ary_Data() As Struct_MeasureData
        Dim Ary_ID() As String
        Dim Ary_Serial() As String
        Dim Ary_Wiring() As String

        Try
            Ary_Data = Me.MeasureDataFolder
            Ary_Serial = {}
            Ary_ID = {}
            Ary_Wiring = {}

            Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLSERIAL").Nodes.Clear()
            Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLID").Nodes.Clear()
            Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLWIRING").Nodes.Clear()

            For Each Str_Data As Struct_MeasureData In Ary_Data
                If Array.IndexOf(Ary_Serial, Str_Data.HeadInfo.SERIAL_NUMBER) < 0 Then
                    ReDim Preserve Ary_Serial(Ary_Serial.Length)
                    Ary_Serial(Ary_Serial.Length - 1) = Str_Data.HeadInfo.SERIAL_NUMBER
                End If
                If Array.IndexOf(Ary_ID, Str_Data.HeadInfo.ID_NUMBER) < 0 Then
                    ReDim Preserve Ary_ID(Ary_ID.Length)
                    Ary_ID(Ary_ID.Length - 1) = Str_Data.HeadInfo.ID_NUMBER
                End If
                ' Only the first element of WIRING is used for grouping.
                If Array.IndexOf(Ary_Wiring, Str_Data.HeadInfo.WIRING(0)) < 0 Then
                    ReDim Preserve Ary_Wiring(Ary_Wiring.Length)
                    Ary_Wiring(Ary_Wiring.Length - 1) = Str_Data.HeadInfo.WIRING(0)
                End If
            Next

            Array.Sort(Ary_Serial)
            Array.Sort(Ary_ID)
            Array.Sort(Ary_Wiring)

            For Each Str_Serial As String In Ary_Serial
                Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLSERIAL").Nodes.Add("S" & Str_Serial, Str_Serial)
            Next

            ' Reset and then overwritten for each ID with location info. For example, ID "12"
            ' mapped to "Hall" gets the text "12 :( Hall )". IDs without an entry keep their plain
            ' text.
            Me.Str_Location = String.Empty
            For Each Str_ID As String In Ary_ID
                If Com6315.Env.DicLocationInfo.ContainsKey(Str_ID) Then
                    Me.Str_Location = " :( " & Com6315.Env.DicLocationInfo(Str_ID) & " )"
                    Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLID").Nodes.Add("I" & Str_ID, Str_ID & Me.Str_Location)
                Else
                    Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLID").Nodes.Add("I" & Str_ID, Str_ID)
                End If
            Next

            For Each Str_Wiring As String In Ary_Wiring
                Me.Trv_MainNavi.Nodes("ALLDATA").Nodes("ALLWIRING").Nodes.Add("W" & Str_Wiring, Str_Wiring)
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the data nodes and selects ALLDATA. The filter and type are then reset explicitly,
    ''' because AfterSelect does not fire when ALLDATA was already selected.
    ''' </summary>
    Private Sub Chg_MeasureDataMode()
        Me.SetMainNaviData()
        Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes("ALLDATA")
        Me.Usc_LocalData.FilterValue = ""
        Me.Usc_LocalData.NSIType = Usc_LocalData.NaviSelectItemType.ALL
    End Sub
#End Region


#Region "Refresh"
    Public Sub RefreshPcMeasureData()
        ' The flag is saved first, because the selection change in Chg_MeasureDataMode raises
        ' AfterSelect and clears it.
        Dim Bln_Open As Boolean = Me.Bln_DownLoadOpen

        Me.GetPcMeasureDataFolder()
        Me.SetMainNaviData()

        ' Either branch ends in Chg_MeasureDataMode, because the MDMode setter does nothing when
        ' the mode is already PC.
        If MeasureDataMode.PC = Me.MDMode Then
            Me.Chg_MeasureDataMode()
        Else
            Me.MDMode = MeasureDataMode.PC
        End If

        ' Selects the downloaded file in the local data list, then clears the flag and gives that
        ' list the focus.
        Me.Usc_LocalData.SetSelection(Me.Usc_MachineData.DLFileName, Bln_Open)
        Me.Bln_DownLoadOpen = False
        Me.ActiveControl = Me.Usc_LocalData
    End Sub

    ''' <summary>
    ''' Rescans only the current run mode's array (PC mode rescans nothing), rebuilds the data
    ''' nodes, reselects the previously selected node by name and applies its panel again. A node
    ''' must be selected on entry, because its Name is read first.
    ''' </summary>
    Public Sub RefreshRunMeasureData()
        Dim Str_NodeName As String = Me.Trv_MainNavi.SelectedNode.Name

        If Me.Enm_MeasureDataMode = MeasureDataMode.SYNC Then
            Me.GetSyncMeasureData()
        ElseIf Me.Enm_MeasureDataMode = MeasureDataMode.MONITOR Then
            Me.GetMonitorMeasureData()
        End If

        Me.SetMainNaviData()
        CyteVik.Mod_MCALKEWC.SelectNode(Me.Trv_MainNavi, Str_NodeName)
        ' Called explicitly, because reselecting the same node raises no AfterSelect.
        Me.SelectNavi(Me.Trv_MainNavi.SelectedNode.Name)
    End Sub

    Public Sub RefreshMeasureData()
        Me.GetMeasureDataFolder()
        Me.SetMainNaviData()
        Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes("ALLDATA")
        ' Called explicitly so the panel is updated even when ALLDATA was already selected and
        ' AfterSelect does not fire.
        Me.SelectNavi("ALLDATA")
    End Sub

    ''' <summary>
    ''' Used after the environment dialog: rescans all roots, rebuilds the data nodes and reloads
    ''' the local list with -1 passed to Fnc_DspHeadData.
    ''' </summary>
    Private Sub RefreshFilelist()
        Me.GetMeasureDataFolder()
        Me.SetMainNaviData()
        Me.Usc_LocalData.Fnc_Refresh()
        Me.Usc_LocalData.Fnc_DspHeadData(-1)
    End Sub
#End Region


#Region "measure sync stop method"
    ''' <summary>
    ''' Stops measurement on the meters chosen in the dialog: reset, communication start,
    ''' MeasureEnd(True), communication end. The first failure jumps to STOP_END, skipping the
    ''' meters after it. CommunicateEnd is then sent to every chosen meter and the error is shown.
    ''' For example, if B fails among A, B and C, A is stopped, C is untouched, and all three
    ''' receive CommunicateEnd.
    ''' </summary>
    Private Sub Tsb_RunSyncStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_RunSyncStop.Click
        Dim Bln_Result As Boolean
        Dim frmSst As Frm_FSDLSSST

        Try
            frmSst = New Frm_FSDLSSST(Me.Ary_Meter)
            If frmSst.MachineSerial.Length <= 0 Then
                Exit Sub
            End If
            If frmSst.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            Bln_Result = False
            For Each Str_Serial As String In frmSst.SelMachineSerial
                Dim D_Meter As Cls_CSALSRPT = Me.Meter(Str_Serial)
                D_Meter.SetDefault()
                D_Meter.IF_CMD_CommunicateStart()
                If D_Meter.IsIF_CMD_NormalEnd() = False Then
                    GoTo STOP_END
                End If
                D_Meter.IF_CMD_MeasureEnd(True)
                If D_Meter.IsIF_CMD_NormalEnd() = False Then
                    GoTo STOP_END
                End If
                D_Meter.IF_CMD_CommunicateEnd()
                ' Clears only the local reference; the meter stays in Ary_Meter.
                D_Meter = Nothing
            Next
            Bln_Result = True

STOP_END:
            If Bln_Result = False Then
                For Each Str_Serial As String In frmSst.SelMachineSerial
                    Me.Meter(Str_Serial).IF_CMD_CommunicateEnd()
                Next
                MessageBox.Show(My.Resources.SyncStopError, My.Resources.AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same stop sequence as Tsb_RunSyncStop_Click but over every found meter, without a dialog.
    ''' With no meters the loop does nothing, the result is True and no message appears.
    ''' </summary>
    Public Sub RunSyncStop()
        Dim Bln_Result As Boolean
        Dim Lng_No As Integer

        Try
            Bln_Result = False
            For Lng_No = 0 To Me.Ary_Meter.Length - 1
                Dim D_Meter As Cls_CSALSRPT = Me.Ary_Meter(Lng_No)
                D_Meter.SetDefault()
                D_Meter.IF_CMD_CommunicateStart()
                If D_Meter.IsIF_CMD_NormalEnd() = False Then
                    GoTo STOP_END
                End If
                D_Meter.IF_CMD_MeasureEnd(True)
                If D_Meter.IsIF_CMD_NormalEnd() = False Then
                    GoTo STOP_END
                End If
                D_Meter.IF_CMD_CommunicateEnd()
                D_Meter = Nothing
            Next
            Bln_Result = True

STOP_END:
            If Bln_Result = False Then
                For Lng_No = 0 To Me.Ary_Meter.Length - 1
                    Me.Ary_Meter(Lng_No).IF_CMD_CommunicateEnd()
                Next
                MessageBox.Show(My.Resources.SyncStopError, My.Resources.AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region


#Region "Refresh Click"
    ''' <summary>
    ''' Probes the meters again, which blocks until every port is done, rescans all data, and
    ''' rebuilds the whole tree. Then SelectNavi("DOWNLOAD") moves to the first meter node, or shows
    ''' the no-meter label when there is none.
    ''' </summary>
    Private Sub Tsb_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_Refresh.Click
        Me.Cursor = Cursors.WaitCursor

        Me.GetMeter()
        Me.GetMeasureDataFolder()
        Me.SetMainNavi()

        Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(My.Resources.ConstMeterName)
        Me.SelectNavi("DOWNLOAD")

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The cursor follows Enabled, so Load's disable and enable show and clear the wait cursor.
    ''' </summary>
    Private Sub Frm_FSDMMAIN_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
#End Region


#Region "Import"
    ''' <summary>
    ''' Accepts a copy drop only when every dropped path is a directory containing "INI" plus the
    ''' folder name plus ExtName. For example, folder D001 must contain INID001 followed by that
    ''' extension. The first path that fails returns, leaving Effect unchanged, so the drop is not
    ''' offered as a copy.
    ''' </summary>
    Private Sub Frm_FSDMMAIN_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Dim Str_IniName As String

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each Str_DirName As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                If Not System.IO.Directory.Exists(Str_DirName) Then
                    Exit Sub
                End If
                Str_IniName = "INI" & System.IO.Path.GetFileNameWithoutExtension(Str_DirName) & My.Resources.ExtName
                Str_IniName = Str_DirName & System.IO.Path.DirectorySeparatorChar & Str_IniName
                If Not System.IO.File.Exists(Str_IniName) Then
                    Exit Sub
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Frm_FSDMMAIN_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Me.Fnc_DoImport(CType(e.Data.GetData(DataFormats.FileDrop), String()))
    End Sub

    ''' <summary>
    ''' For each item, a path ending in ExtName, as the file dialog gives, is replaced by its
    ''' folder. The destination is found from the INI file's serial number. An existing destination
    ''' needs confirmation: Yes replaces it, No stops the remaining items, Cancel leaves without
    ''' refreshing. An unusable destination or a copy error also stops the remaining items. Unless
    ''' Cancel was chosen, the mode then switches to PC and all data is rescanned.
    ''' </summary>
    Private Sub Fnc_DoImport(ByVal Arg_DirNames() As String)
        Dim Str_ImportPath As String
        Dim Str_IniName As String
        Dim Str_DirName As String

        For Each Str_DirName In Arg_DirNames
            If Str_DirName.EndsWith(My.Resources.ExtName) Then
                Str_DirName = System.IO.Path.GetDirectoryName(Str_DirName)
            End If

            Str_IniName = "INI" & System.IO.Path.GetFileNameWithoutExtension(Str_DirName) & My.Resources.ExtName
            Str_IniName = Str_DirName & System.IO.Path.DirectorySeparatorChar & Str_IniName

            Str_ImportPath = Me.Fnc_GetImportPath(Str_IniName)
            If Str_ImportPath Is Nothing Then
                Exit For
            End If

            If My.Computer.FileSystem.DirectoryExists(Str_ImportPath) Then
                Select Case MessageBox.Show("[" & System.IO.Path.GetFileNameWithoutExtension(Str_DirName) & "]" & My.Resources.UpdateConfirm, _
                                            My.Resources.AppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                    Case DialogResult.No
                        Exit For
                    Case DialogResult.Cancel
                        Exit Sub
                End Select
                ' The old folder is deleted completely before copying, so no file from the earlier
                ' import remains next to the new ones.
                My.Computer.FileSystem.DeleteDirectory(Str_ImportPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If Not My.Computer.FileSystem.DirectoryExists(Str_ImportPath) Then
                System.IO.Directory.CreateDirectory(Str_ImportPath)
            End If

            Try
                ' AllDialogs shows the system copy dialogs. UICancelOption.DoNothing makes a user
                ' cancel end the copy without an exception.
                My.Computer.FileSystem.CopyDirectory(Str_DirName, Str_ImportPath, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
            Catch ex As Exception
                Exit For
            End Try
        Next

        If MeasureDataMode.PC = Me.MDMode Then
            Me.Chg_MeasureDataMode()
        Else
            Me.MDMode = MeasureDataMode.PC
        End If

        Me.RefreshMeasureData()
    End Sub

    ''' <summary>
    ''' Scans the INI file for the first line starting with "SERIAL NUMBER,:,'". For example,
    ''' "SERIAL NUMBER,:,'12345,x" gives serial 12345. The destination is PcData, then the serial,
    ''' then the INI file's folder name. It returns Nothing when no such line exists, when reading
    ''' fails, or when the result is not inside PcData.
    ''' </summary>
    Private Function Fnc_GetImportPath(ByVal Arg_FileName As String) As String
        Dim Str_Reader As StreamReader = Nothing
        Dim Str_Line As String
        Dim Str_Serial As String = Nothing
        Dim Res_Path As String = Nothing
        Dim Str_Folder As String = String.Empty

        Try
            Str_Reader = New StreamReader(Arg_FileName)
            While Str_Reader.Peek() >= 0
                Str_Line = Str_Reader.ReadLine()
                If Str_Line.StartsWith("SERIAL NUMBER,:,'") Then
                    Str_Serial = Str_Line.Substring("SERIAL NUMBER,:,'".Length)
                    Str_Serial = Str_Serial.Split(","c)(0)
                    Str_Folder = System.IO.Path.GetDirectoryName(Arg_FileName)
                    ' Takes the text after the last separator, for example "D001" from
                    ' "C:\a\D001".
                    Str_Folder = Str_Folder.Substring(Str_Folder.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1, _
                                                      Str_Folder.Length - (Str_Folder.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1))
                    Res_Path = Com6315.Env.Path.PcData & System.IO.Path.DirectorySeparatorChar & Str_Serial & _
                               System.IO.Path.DirectorySeparatorChar & Str_Folder
                    ' A serial or folder name whose segments, such as "..", would resolve outside
                    ' PcData is refused here.
                    If Not Me.Fnc_IsUnderFolder(Com6315.Env.Path.PcData, Res_Path) Then
                        Res_Path = Nothing
                    End If
                    Exit While
                End If
            End While

        Catch ex As Exception
            Res_Path = Nothing
        Finally
            If Str_Reader IsNot Nothing Then
                Str_Reader.Close()
            End If
        End Try

        Return Res_Path
    End Function

    ''' <summary>
    ''' Both paths are made absolute and the base is forced to end with a separator. The path counts
    ''' as inside only when it is longer and starts with the base, ignoring case. For example, with
    ''' base C:\data, C:\data\S1\D001 passes, while C:\data itself and C:\database\x do not.
    ''' </summary>
    Private Function Fnc_IsUnderFolder(ByVal Arg_Base As String, ByVal Arg_Path As String) As Boolean
        Dim Str_Base As String = System.IO.Path.GetFullPath(Arg_Base & System.IO.Path.DirectorySeparatorChar)
        Dim Str_Full As String = System.IO.Path.GetFullPath(Arg_Path)

        ' Appending the separator keeps a sibling such as C:\database from matching the base
        ' C:\data.
        If Not Str_Base.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            Str_Base = Str_Base & System.IO.Path.DirectorySeparatorChar
        End If

        Return Str_Full.Length > Str_Base.Length AndAlso _
               Str_Full.StartsWith(Str_Base, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub Mni_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_Import.Click
        Dim D_Env As New Cls_CSALENVI
        Dim Dlg_Open As New OpenFileDialog
        Dim Ary_FileNames(0) As String

        ' The dialog starts in the last import folder and allows several files.
        Dlg_Open.InitialDirectory = Com6315.Env.ImportExportPath
        Dlg_Open.Filter = My.Resources.FenvilorExtList
        Dlg_Open.FilterIndex = 1
        Dlg_Open.Title = My.Resources.SelectFile
        Dlg_Open.RestoreDirectory = True
        Dlg_Open.CheckFileExists = True
        Dlg_Open.CheckPathExists = True
        Dlg_Open.Multiselect = True

        If Dlg_Open.ShowDialog() = DialogResult.OK Then
            Ary_FileNames = Dlg_Open.FileNames
            Me.Fnc_DoImport(Ary_FileNames)
            ' Remembers the folder of the first selected file as the next starting folder.
            Com6315.Env.ImportExportPath = System.IO.Path.GetDirectoryName(Ary_FileNames(0))
        End If
    End Sub
#End Region


#Region "Navigator draw"
    ''' <summary>
    ''' Draws the tree itself. Root nodes become full-width gradient bars, orange when expanded or
    ''' selected and blue otherwise, with bold centered text, a toggle icon when they have children,
    ''' and a light gloss over the top half. Deeper nodes get a tinted background, bold text when
    ''' selected, and an icon to the left of the text.
    ''' </summary>
    Private Sub Trv_MainNavi_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles Trv_MainNavi.DrawNode
        Dim Brs_Work As SolidBrush
        Dim Trv_Sender As TreeView = CType(sender, TreeView)
        Dim Brs_Light As SolidBrush
        Dim Rct_Bounds As Rectangle
        Dim Fnt_Node As Font
        Dim Brs_Back As Brush
        Dim Img_Toggle As Image
        Dim Pen_Frame As Pen
        Dim Pnt_Text As Point
        Dim Rct_Node As Rectangle
        Dim Img_Icon As Image
        Dim Pnt_Icon As Point

        If 0 = e.Node.Level Then
            Brs_Light = New SolidBrush(Color.FromArgb(50, 255, 255, 255))
            Rct_Bounds = e.Bounds
            Rct_Bounds.Width = Rct_Bounds.Width - 1
            ' Shrinks the bar by one pixel in width and two in height so the frame lines stay
            ' inside the node bounds and a gap shows between root bars.
            Rct_Bounds.Height = Rct_Bounds.Height - 2

            If e.Node.IsExpanded Or e.Node.IsSelected Then
                Brs_Back = New System.Drawing.Drawing2D.LinearGradientBrush(Rct_Bounds, Color.FromArgb(255, 162, 115), Color.FromArgb(255, 128, 64), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                Img_Toggle = My.Resources.toggle
            Else
                Brs_Back = New System.Drawing.Drawing2D.LinearGradientBrush(Rct_Bounds, Color.FromArgb(106, 160, 215), Color.FromArgb(66, 139, 215), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                Img_Toggle = My.Resources.toggle_expand
            End If

            e.Graphics.FillRectangle(Brs_Back, Rct_Bounds)
            e.Graphics.DrawRectangle(Pens.Black, Rct_Bounds)

            Pen_Frame = New Pen(Color.FromArgb(128, 255, 255, 255))
            ' A second, semi-transparent white rectangle one pixel inside the black border gives
            ' the bar an inner edge.
            e.Graphics.DrawRectangle(Pen_Frame, Rct_Bounds.X + 1, Rct_Bounds.Y + 1, Rct_Bounds.Width - 2, Rct_Bounds.Height - 2)
            Pen_Frame.Dispose()

            Fnt_Node = New Font(Trv_Sender.Font, FontStyle.Bold)
            Pnt_Text = Rct_Bounds.Location
            Dim Siz_Text As SizeF = e.Graphics.MeasureString(e.Node.Text, Fnt_Node)
            ' Centers the text in the bar. For example, a 200-pixel bar and an 80-pixel text give
            ' an offset of 60.
            Pnt_Text.X = Pnt_Text.X + CInt((Rct_Bounds.Width - Siz_Text.Width) / 2)
            Pnt_Text.Y = Pnt_Text.Y + (CInt((Rct_Bounds.Height - Siz_Text.Height) / 2) + 1)

            'text shadow
            Brs_Work = New SolidBrush(Color.FromArgb(64, 255, 255, 255))
            ' The pale copy is drawn one pixel lower first; the dark copy drawn on top one pixel
            ' higher leaves it visible as a shadow.
            e.Graphics.DrawString(e.Node.Text, Fnt_Node, Brs_Work, Pnt_Text.X, Pnt_Text.Y)
            Brs_Work.Dispose()

            Pnt_Text.Y = Pnt_Text.Y - 1
            Brs_Work = New SolidBrush(Color.FromArgb(224, 0, 0, 0))
            e.Graphics.DrawString(e.Node.Text, Fnt_Node, Brs_Work, Pnt_Text.X, Pnt_Text.Y)
            Brs_Work.Dispose()

            If 0 < e.Node.Nodes.Count Then
                Pnt_Text = Rct_Bounds.Location
                Pnt_Text.X = Pnt_Text.X + 3
                ' The toggle image is placed 3 pixels from the left and centered vertically in the
                ' bar.
                Pnt_Text.Y = Pnt_Text.Y + CInt((Rct_Bounds.Height - Img_Toggle.Height) / 2)
                e.Graphics.DrawImageUnscaled(Img_Toggle, Pnt_Text)
            End If

            ' Semi-transparent white over the upper half of the bar.
            e.Graphics.FillRectangle(Brs_Light, Rct_Bounds.X, Rct_Bounds.Y, Rct_Bounds.Width, CInt(Rct_Bounds.Height / 2))

            Brs_Back.Dispose()
            Brs_Light.Dispose()
        Else
            Rct_Node = e.Node.Bounds
            Fnt_Node = Trv_Sender.Font
            Img_Icon = Nothing

            If e.Node.IsSelected Then
                Fnt_Node = New Font(Fnt_Node, FontStyle.Bold)
                Brs_Work = New SolidBrush(Color.FromArgb(128, 255, 162, 115))
                e.Graphics.FillRectangle(Brs_Work, e.Bounds)
                Brs_Work.Dispose()
            Else
                Brs_Work = New SolidBrush(Color.FromArgb(16, 106, 160, 215))
                e.Graphics.FillRectangle(Brs_Work, e.Bounds)
                Brs_Work.Dispose()
            End If

            ' Centers the font height within the node's text bounds.
            Rct_Node.Y = Rct_Node.Y + CInt((Rct_Node.Height - Fnt_Node.Height) / 2)
            e.Graphics.DrawString(e.Node.Text, Fnt_Node, Brushes.Black, Rct_Node.X, Rct_Node.Y)

            ' Level-2 nodes get the monitor icon and meter nodes under DOWNLOAD get the lightning
            ' icon. Other level-1 nodes get a small toggle that follows their expanded or selected
            ' state. Parent is never Nothing here, because the level is at least 1.
            If 2 = e.Node.Level Then
                Img_Icon = My.Resources.applicationmonitor
            ElseIf "DOWNLOAD" = e.Node.Parent.Name Then
                Img_Icon = My.Resources.lightning
            Else
                Img_Icon = CType(IIf(e.Node.IsExpanded Or e.Node.IsSelected, My.Resources.toggle_small, My.Resources.toggle_small_expand), Image)
            End If

            If Img_Icon IsNot Nothing Then
                Pnt_Icon = e.Node.Bounds.Location
                ' The icon sits just left of the text bounds and is centered vertically in the
                ' row.
                Pnt_Icon.X = Pnt_Icon.X - Img_Icon.Width
                Pnt_Icon.Y = Pnt_Icon.Y + CInt((e.Bounds.Height - Img_Icon.Height) / 2)
                e.Graphics.DrawImageUnscaled(Img_Icon, Pnt_Icon)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Expands the selected node and collapses every sibling. Root nodes compare against the tree's
    ''' root collection, and other nodes against their parent's children.
    ''' </summary>
    Private Sub AfterSelectNavi(ByRef node As TreeNode)
        Dim Nds_Nodes As TreeNodeCollection

        If 0 = node.Level Then
            Nds_Nodes = node.TreeView.Nodes
        Else
            Nds_Nodes = node.Parent.Nodes
        End If

        For Each Nod_Item As TreeNode In Nds_Nodes
            If Nod_Item.Equals(node) Then
                Nod_Item.Expand()
            Else
                Nod_Item.Collapse()
            End If
        Next
    End Sub
#End Region


#Region "Welcome"
    ''' <summary>
    ''' Shows the welcome dialog only the first time the window appears.
    ''' </summary>
    Private Sub Frm_FSDMMAIN_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not Me.welcome Then
            Exit Sub
        End If

        Me.Tsb_Menu_Click(Nothing, Nothing)
        Me.welcome = False
    End Sub

    Private Sub Tsb_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_Menu.Click
        ' Unless the welcome dialog is cancelled, the chosen start mode selects a root node by
        ' position: 2 for Analyze, 1 for Download, and 0 for both Sync and Setup. This depends on
        ' the order of the root nodes.
        If DialogResult.Cancel <> Frm_FSALWLCM.ShowDialog() Then
            Select Case Frm_FSALWLCM.StartMode
                Case Frm_FSALWLCM.Mode.Analyze
                    Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(2)
                Case Frm_FSALWLCM.Mode.Download
                    Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(1)
                Case Frm_FSALWLCM.Mode.Sync
                    Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(0)
                Case Frm_FSALWLCM.Mode.Setup
                    Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(0)
            End Select
        End If
    End Sub

    Private Sub Usc_LocalData_OnReqDownload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usc_LocalData.OnReqDownload
        ' The node is selected before the flag is set, because the AfterSelect it raises could
        ' otherwise clear the flag again.
        Me.Trv_MainNavi.SelectedNode = Me.Trv_MainNavi.Nodes(1)
        Me.Bln_DownLoadOpen = True
    End Sub
#End Region


#Region "Clear Cache"
    ''' <summary>
    ''' Refused while another form is open. Otherwise it sums the cas, int and sum files under
    ''' PcData, plus the measurement and cut files under Sync or Monitor when the matching setting
    ''' is on. It shows the total in KB and deletes the same set on Yes. Any error shows the failure
    ''' message.
    ''' </summary>
    Private Sub Mni_ClearCache_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mni_ClearCache.Click
        Dim Lng_Size As Long = 0
        Dim Str_Size As String

        If 1 < My.Application.OpenForms.Count Then
            MessageBox.Show(My.Resources.FunctionExecWarning, My.Resources.AppName, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.PcData, "cas")
                Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.PcData, "int")
                Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.PcData, "sum")
                If Com6315.SettingDeleteCacheSync Then
                    Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.Sync, My.Resources.ConstMeasureExt)
                    Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.Sync, "cut")
                End If
                If Com6315.SettingDeleteCacheMonitor Then
                    Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.Monitor, My.Resources.ConstMeasureExt)
                    Lng_Size = Lng_Size + Me.Fnc_CalcFilesSize(Com6315.Env.Path.Monitor, "cut")
                End If

                ' For example, 3,145,728 bytes divided by 1024 show as "3,072 KB ".
                Str_Size = Format(Lng_Size / 1024, "#,##0") & " KB "

                If MessageBox.Show(My.Resources.DeleteCacheMsg & vbCrLf & My.Resources.DeleteCacheSizeMsg & Str_Size, _
                                   My.Resources.AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Me.Fnc_DeleteFiles(Com6315.Env.Path.PcData, "cas")
                    Me.Fnc_DeleteFiles(Com6315.Env.Path.PcData, "int")
                    Me.Fnc_DeleteFiles(Com6315.Env.Path.PcData, "sum")
                    If Com6315.SettingDeleteCacheSync Then
                        Me.Fnc_DeleteFiles(Com6315.Env.Path.Sync, My.Resources.ConstMeasureExt)
                        Me.Fnc_DeleteFiles(Com6315.Env.Path.Sync, "cut")
                    End If
                    If Com6315.SettingDeleteCacheMonitor Then
                        Me.Fnc_DeleteFiles(Com6315.Env.Path.Monitor, My.Resources.ConstMeasureExt)
                        Me.Fnc_DeleteFiles(Com6315.Env.Path.Monitor, "cut")
                    End If

                    MessageBox.Show(My.Resources.DeleteCacheOkMsg, My.Resources.AppName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(My.Resources.DeleteCacheNgMsg, My.Resources.AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The explicit extension test is needed because a Windows "*.ext" search with a
    ''' three-character extension also matches longer extensions, such as "a.cash" for "*.cas". Any
    ''' exception is passed on to the caller, which shows the failure message.
    ''' </summary>
    Private Function Fnc_CalcFilesSize(ByVal Arg_Path As String, ByVal Arg_Ext As String) As Long
        Dim Lng_Size As Long = 0
        Dim Fin_FileInfo As FileInfo

        Try
            For Each Str_File As String In My.Computer.FileSystem.GetFiles(Arg_Path, FileIO.SearchOption.SearchAllSubDirectories, "*." & Arg_Ext)
                If System.IO.Path.GetExtension(Str_File).ToUpper() = ("." & Arg_Ext).ToUpper() AndAlso _
                   My.Computer.FileSystem.FileExists(Str_File) Then
                    Fin_FileInfo = New FileInfo(Str_File)
                    Lng_Size = Lng_Size + Fin_FileInfo.Length
                End If
            Next

            Return Lng_Size

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Applies the same extension filter as Fnc_CalcFilesSize, so exactly the files counted are
    ''' deleted. Any exception is passed on to the caller.
    ''' </summary>
    Private Sub Fnc_DeleteFiles(ByVal Arg_Path As String, ByVal Arg_Ext As String)
        Try
            For Each Str_File As String In My.Computer.FileSystem.GetFiles(Arg_Path, FileIO.SearchOption.SearchAllSubDirectories, "*." & Arg_Ext)
                If System.IO.Path.GetExtension(Str_File).ToUpper() = ("." & Arg_Ext).ToUpper() AndAlso _
                   My.Computer.FileSystem.FileExists(Str_File) Then
                    My.Computer.FileSystem.DeleteFile(Str_File)
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


#Region "Preset events"
    Private Sub Usc_Preset_ExEventViewWiringImage(ByVal Arg_Wiring As System.Windows.Forms.ComboBox) Handles Usc_Preset.ExEventViewWiringImage
        ' The combo items must be DictionaryEntry values. The entry's Key is passed in, and after
        ' the dialog the combo is set to whatever wiring the dialog holds, so a choice made there
        ' is carried back.
        Prv_FSWIRIMG.Wiring_Data = CType(Arg_Wiring.SelectedItem, DictionaryEntry).Key.ToString()
        Prv_FSWIRIMG.ShowDialog()
        Arg_Wiring.SelectedIndex = CyteVik.Mod_MCALKEWC.IndexOfCombobox(Arg_Wiring, Prv_FSWIRIMG.Wiring_Data)
    End Sub

    Private Sub Usc_Preset_ExEventViewPermissibleRange(ByRef Arg_DisplayData_V() As String, ByRef Arg_DisplayData_A() As String) Handles Usc_Preset.ExEventViewPermissibleRange
        ' The range dialog receives the same array objects the preset control passed in.
        Prv_FSHAMRNG.DisplayData_V = Arg_DisplayData_V
        Prv_FSHAMRNG.DisplayData_A = Arg_DisplayData_A
        Prv_FSHAMRNG.ShowDialog()
    End Sub
#End Region


End Class
