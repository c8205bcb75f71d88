' Loads one measurement data file, or a pair, into a viewer form that pages through its records,
' or starts a sync display, and redraws the graph and data lists for the current page. The page is
' set by two scrollbars, Hsc_FileDataRecSta (first record) and Hsc_PageDataRecNum (records per
' page), plus CursorPos, a 1-based position inside the page. RefreshData must run first because
' every other method indexes Ary_DataFile(0). Fnc_ExpansionX and Fnc_ReductioX change the page
' size around the cursor, and Fnc_DisplayDataFromFile redraws only what changed since the values
' it saved on its previous call. Sync mode instead calls Fnc_DisplayDataFromSync, which always
' refetches and moves the cursor to the newest row.
Imports System.IO
Imports CyteVik.Mod_MCALKEWC
Imports ZalroTra.Frm_FSDMMAIN


Partial Public Class Frm_FSVWMAIN

    Inherits Form

#Region "Variable"
    ''' <summary>
    ''' Set to True in RefreshData when the second file is found by searching the first file's
    ''' folder rather than being named in _DataFileNamePart.
    ''' </summary>
    Private _IsOriginalSync As Boolean
    Protected _DataFolderName As String
    Protected _DataFileName As String
    Protected _DataFolderNamePart As String
    Protected _DataFileNamePart As String
    Private _RunMode As Integer
    Private _ReportSkip As Integer
    Private _IniFileName As String
    Private _IniFileNamePart As String
    Private _FileDataRecSta As Integer
    Private _CursorPos As Integer
    ''' <summary>
    ''' Cursor position drawn by the last display call; Fnc_DisplayDataFromFile compares CursorPos
    ''' against it to decide whether to redraw the cursor.
    ''' </summary>
    Private _CursorPosSave As Integer
    Private _Flg_InitSync As Boolean
    Private _instance_Frm_FSFSMAIN As Frm_FSFSMAIN
    Private Prv_Bmp_Graph As Bitmap
    ''' <summary>
    ''' Index 0 is the primary file and index 1, when present, is the partner file; starting empty
    ''' keeps the Length checks valid before anything is loaded.
    ''' </summary>
    Protected Ary_DataFile() As Cls_CSALDATF = {}
    ''' <summary>
    ''' One DataSet per data file, read after Fnc_GetDataPart runs; each DataSet holds a GRAPH_DATA
    ''' table whose row count is the number of records on the page.
    ''' </summary>
    Protected Ary_GraphData() As DataSet = {}

    ''' <summary>
    ''' Records per page used as the reset value in RefreshData and as the default for the
    ''' PageDataRecNumInit setting.
    ''' </summary>
    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 100
    ''' <summary>
    ''' Default for the EditRealGraphDisplay setting, which gives the page size and page-size
    ''' maximum in sync mode.
    ''' </summary>
    Private Const CONST_PAGE_DATA_REC_NUM_SYNC_DEF As String = "50"

    Private Prv_RealGraphDisplay As Integer

    ''' <summary>
    ''' A single print dialog is reused on every click, so Sum* values set by an earlier print stay
    ''' until overwritten.
    ''' </summary>
    Private Prv_FSPRCONF As New Frm_FSPRCONF

    ''' <summary>
    ''' Sum graph data, passed to the graph in the slot after the last per-file slot.
    ''' </summary>
    Private Prv_GraphDataSum As DataSet
    ''' <summary>
    ''' The print handler checks whether this file exists; if it does not, Frm_FSDLMSUM is shown to
    ''' produce it before printing.
    ''' </summary>
    Private Prv_SumDataFileName As String

#End Region

#Region "Controls"
#End Region

    ''' <summary>
    ''' Shrinks the page (Arg_Move is added to the page size, which is clamped at the minimum) while
    ''' keeping the record under the cursor fixed. Example: start 200, page 100, cursor 50 gives
    ''' absolute record 249; with Arg_Move -50 the page becomes 50, the cursor 25 and the start
    ''' 249-24=225.
    ''' </summary>
    Private Sub Fnc_ExpansionX(ByVal Arg_Move As Integer)
        Dim TmpMoveValue As Integer
        Dim TmpDataRecSta As Integer
        Dim TmpNewRecSta As Integer
        Dim TmpNewRecEnd As Integer
        Dim TmpNewRecNum As Integer
        Dim TmpNewCursor As Integer
        Dim TmpNewRate As Double

        ' Nothing to do when the page size is already at its minimum.
        If Not (Hsc_PageDataRecNum.Value > Hsc_PageDataRecNum.Minimum) Then Exit Sub

        'ìXä—ëÄçÏÇÕâ∫å¿ÇéwíË
        TmpDataRecSta = Hsc_FileDataRecSta.Value + (CursorPos - 1)
        ' Clamp so the page size never falls below the scrollbar minimum.
        TmpNewRecNum = PageDataRecNum + Arg_Move
        If TmpNewRecNum < Hsc_PageDataRecNum.Minimum Then TmpNewRecNum = Hsc_PageDataRecNum.Minimum
        ' The start maximum is updated before the start value is assigned, so that the new start
        ' falls within range; Math.Max keeps it at 0 when the page covers the whole file.
        Hsc_FileDataRecSta.Maximum = Math.Max(0, Ary_DataFile(0).FileRec - TmpNewRecNum)

        ' Both operands are Integer, but VB "/" yields a Double, so the ratio keeps the cursor's
        ' relative place in the page.
        TmpNewRate = CursorPos / PageDataRecNum
        TmpNewCursor = CInt(TmpNewRecNum * TmpNewRate)
        If TmpNewCursor < 1 Then TmpNewCursor = 1

        '-- ê∂ê¨Ç∑Ç◊Ç´ÉâÉxÉãÇÃç≈ÇÇµÇ‚ÇÊÇ≠î§å¿åJÇËè„ïîÅcÇ∆ÇÊÇﬂÇ¸.
        '-- çÏÇÁÇÍÇÈÉfÅ[É^êîÇ™é˚Ç‹ÇÁÇ»Ç¢é ÅcÇ∆ÇÊÇﬂÇ¸.
        TmpNewRecSta = TmpDataRecSta - (TmpNewCursor - 1)
        TmpNewRecEnd = TmpNewRecSta + (TmpNewRecNum - 1)

        ' The window would start before the first record, so it is moved forward and the cursor
        ' moved back by the same amount; start+cursor-1 still names the same record. Example:
        ' absolute record 5 with new cursor 25 gives start -19, move 19, start 0 and cursor 6.
        If TmpNewRecSta < Hsc_FileDataRecSta.Minimum Then
            'êÊì™ÅÀÉJÅ[É\ÉãÇÃà íu
            TmpMoveValue = Hsc_FileDataRecSta.Minimum - TmpNewRecSta
            TmpNewRecSta = TmpNewRecSta + TmpMoveValue
            TmpNewCursor = TmpNewCursor - TmpMoveValue
        ElseIf TmpNewRecEnd >= Ary_DataFile(0).FileRec Then
            'èIò^ÅÀÉJÅ[É\ÉãÇÃà íu
            TmpMoveValue = (Ary_DataFile(0).FileRec - TmpNewRecEnd - 1)
            ' TmpMoveValue is negative here, so the window moves back until its end is the last
            ' record. Example: FileRec 300 and end 320 give a move of -21, which makes the new end
            ' 299.
            TmpNewRecSta = TmpNewRecSta + TmpMoveValue
            TmpNewCursor = TmpNewCursor - TmpMoveValue
        Else
            TmpMoveValue = 0
        End If

        If Hsc_PageDataRecNum.Value <> TmpNewRecNum Then Hsc_PageDataRecNum.Value = TmpNewRecNum
        ' No extra clamp is applied in this direction; the start relies on the two shifts above.
        If Hsc_FileDataRecSta.Value <> TmpNewRecSta Then Hsc_FileDataRecSta.Value = TmpNewRecSta


        ' Assigned before the redraw so that Fnc_DisplayDataFromFile sees a change against
        ' CursorPosSave.
        CursorPos = TmpNewCursor

        Fnc_DisplayDataFromFile()
    End Sub
    ''' <summary>
    ''' Mirror of Fnc_ExpansionX that enlarges the page, capped at the scrollbar maximum, keeping
    ''' the record under the cursor at the same relative place.
    ''' </summary>
    Private Sub Fnc_ReductioX(ByVal Arg_Move As Integer)
        Dim TmpDataRecSta As Integer
        Dim TmpMoveValue As Integer
        Dim TmpNewRecEnd As Integer
        Dim TmpNewRecNum As Integer
        Dim TmpNewCursor As Integer
        Dim TmpNewRecSta As Integer
        Dim TmpNewRate As Double

        ' Nothing to do when the page size is already at its maximum.
        If Not (Hsc_PageDataRecNum.Value < Hsc_PageDataRecNum.Maximum) Then Exit Sub

        'èkè¨ëÄçÏÇÕè„å¿ÇéwíË
        TmpDataRecSta = Hsc_FileDataRecSta.Value + (CursorPos - 1)
        TmpNewRecNum = PageDataRecNum + Arg_Move
        If TmpNewRecNum > Hsc_PageDataRecNum.Maximum Then TmpNewRecNum = Hsc_PageDataRecNum.Maximum
        ' The start range is recomputed for the larger page before the new start is assigned.
        Hsc_FileDataRecSta.Maximum = Math.Max(0, Ary_DataFile(0).FileRec - TmpNewRecNum)

        TmpNewRate = CursorPos / PageDataRecNum
        TmpNewCursor = CInt(TmpNewRecNum * TmpNewRate)
        If TmpNewCursor < 1 Then TmpNewCursor = 1

        '-- ê∂ê¨Ç∑Ç◊Ç´ÉâÉxÉãÇÃç≈ÇÇµÇ‚ÇÊÇ≠î§å¿åJÇËè„ïîÅcÇ∆ÇÊÇﬂÇ¸.
        '-- çÏÇÁÇÍÇÈÉfÅ[É^êîÇ™é˚Ç‹ÇÁÇ»Ç¢é ÅcÇ∆ÇÊÇﬂÇ¸.
        TmpNewRecSta = TmpDataRecSta - (TmpNewCursor - 1)
        TmpNewRecEnd = TmpNewRecSta + (TmpNewRecNum - 1)

        If TmpNewRecSta < Hsc_FileDataRecSta.Minimum Then
            'êÊì™ÅÀÉJÅ[É\ÉãÇÃà íu
            TmpMoveValue = Hsc_FileDataRecSta.Minimum - TmpNewRecSta
            TmpNewRecSta = TmpNewRecSta + TmpMoveValue
            TmpNewCursor = TmpNewCursor - TmpMoveValue
        ElseIf TmpNewRecEnd > Ary_DataFile(0).FileRec Then
            'èIò^ÅÀÉJÅ[É\ÉãÇÃà íu
            TmpMoveValue = (Ary_DataFile(0).FileRec - TmpNewRecEnd - 1)
            TmpNewRecSta = TmpNewRecSta + TmpMoveValue
            TmpNewCursor = TmpNewCursor - TmpMoveValue
        Else
            TmpMoveValue = 0
        End If

        If Hsc_PageDataRecNum.Value <> TmpNewRecNum Then Hsc_PageDataRecNum.Value = TmpNewRecNum
        ' The new start is clamped to the scrollbar range before assignment, because a WinForms
        ' ScrollBar throws ArgumentOutOfRangeException for a Value outside Minimum..Maximum.
        If Hsc_FileDataRecSta.Value <> TmpNewRecSta Then
            If TmpNewRecSta < Hsc_FileDataRecSta.Minimum Then
                TmpNewRecSta = Hsc_FileDataRecSta.Minimum
            ElseIf TmpNewRecSta > Hsc_FileDataRecSta.Maximum Then
                TmpNewRecSta = Hsc_FileDataRecSta.Maximum
            End If
            Hsc_FileDataRecSta.Value = TmpNewRecSta
        End If

        CursorPos = TmpNewCursor

        Fnc_DisplayDataFromFile()
    End Sub

    ''' <summary>
    ''' Chooses what to print from the selected tab: file 1, file 2 or the sum. It passes the file
    ''' name plus the wiring (WIRING(0)) and clamp (WIRING(1)) of each file involved to the print
    ''' dialog, then shows it.
    ''' </summary>
    Private Sub Tsb_PrintList_Click(sender As System.Object, e As System.EventArgs) Handles Tsb_PrintList.Click
        ' The sum list dialog is created on every click and disposed by Using, even when only the
        ' single-file tabs use the print dialog.
        Using tmpDataList As New Frm_FSDLMSUM
        With Prv_FSPRCONF
            If Tab_DataList.SelectedTab Is Tbp_DataList1 Then
                Prv_FSPRCONF.DataFileName = Ary_DataFile(0).FileName
                Prv_FSPRCONF.SumWiring1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
                ' WIRING may hold a single element, so the clamp is read only when the array has
                ' at least two.
                If Not (1 >= Ary_DataFile(0).MeasureData.HeadInfo.WIRING.Length) Then
                    Prv_FSPRCONF.SumClamp1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(1)
                End If

                Prv_FSPRCONF.RefreshDisplay()
                Prv_FSPRCONF.ShowDialog(Me)
            ElseIf Tab_DataList.SelectedTab Is Tbp_DataList2 Then
                Prv_FSPRCONF.DataFileName = Ary_DataFile(1).FileName
                Prv_FSPRCONF.SumWiring2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)
                If Not (1 >= Ary_DataFile(1).MeasureData.HeadInfo.WIRING.Length) Then
                    Prv_FSPRCONF.SumClamp2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(1)
                End If

                Prv_FSPRCONF.RefreshDisplay()
                Prv_FSPRCONF.ShowDialog(Me)
            ElseIf Tab_DataList.SelectedTab Is Tbp_DataListSum Then
                ' The sum data file is printed directly when it already exists.
                If My.Computer.FileSystem.FileExists(Prv_SumDataFileName) Then
                    Prv_FSPRCONF.DataFileName = Prv_SumDataFileName
                    Prv_FSPRCONF.SumWiring1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
                    If Not (1 >= Ary_DataFile(0).MeasureData.HeadInfo.WIRING.Length) Then
                        Prv_FSPRCONF.SumClamp1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(1)
                    End If
                    Prv_FSPRCONF.SumWiring2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)
                    If Not (1 >= Ary_DataFile(1).MeasureData.HeadInfo.WIRING.Length) Then
                        Prv_FSPRCONF.SumClamp2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(1)
                    End If

                    Prv_FSPRCONF.RefreshDisplay()
                    Prv_FSPRCONF.ShowDialog(Me)
                Else
                    ' Otherwise the sum list dialog gets both files and the target name, and
                    ' printing goes ahead only when it returns OK.
                    tmpDataList.DataFile1 = Ary_DataFile(0)
                    tmpDataList.DataFile2 = Ary_DataFile(1)
                    tmpDataList.SumDataFileName = Prv_SumDataFileName
                    tmpDataList.ShowDialog(Me)
                    If tmpDataList.DialogResult = Windows.Forms.DialogResult.OK Then

                        Prv_FSPRCONF.DataFileName = Prv_SumDataFileName
                        Prv_FSPRCONF.SumWiring1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
                        If Not (1 >= Ary_DataFile(0).MeasureData.HeadInfo.WIRING.Length) Then
                            Prv_FSPRCONF.SumClamp1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(1)
                        End If

                        Prv_FSPRCONF.SumWiring2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)
                        If Not (1 >= Ary_DataFile(1).MeasureData.HeadInfo.WIRING.Length) Then
                            Prv_FSPRCONF.SumClamp2 = Ary_DataFile(1).MeasureData.HeadInfo.WIRING(1)
                        End If

                        Prv_FSPRCONF.RefreshDisplay()
                        Prv_FSPRCONF.ShowDialog(Me)
                    End If
                End If
            End If

        End With
        End Using
    End Sub
    Private Sub Usc_GraphMain_Resize(sender As System.Object, e As System.EventArgs) Handles Usc_GraphMain.Resize

    End Sub
    ''' <summary>
    ''' Handles the splitter's own Resize despite the name; the picture is stretched to the bottom
    ''' of Panel1, and Math.Max stops the height going negative when the panel is shorter than the
    ''' picture's top.
    ''' </summary>
    Private Sub Spl_Main_Panel1_Resize(sender As System.Object, e As System.EventArgs) Handles Spl_Main.Resize
        Pic_LinePoint.Height = Math.Max((Spl_Main.Panel1.Height - Pic_LinePoint.Location.Y), 0)
    End Sub

    ''' <summary>
    ''' Fills the auto-play speed and report-skip drop-downs from list values in the environment
    ''' settings and preselects the entry "1" in each.
    ''' </summary>
    Private Sub Fnc_InitializeCombo()
        Dim TmpArray() As String
        Dim TmpCount As Integer

        With Tsc_AutoPlaySpeed
            TmpArray = New String() {}
            TmpCount = Com6315.Env.GetKeyValueArray("AutoPlaySpeedList", TmpArray)
            ArrayToToolStripComboBox(Tsc_AutoPlaySpeed, TmpArray)
            .SelectedIndex = IndexOfToolStripCombobox(Tsc_AutoPlaySpeed, "1")
        End With

        With Tsc_ReportSkip
            TmpArray = New String() {}
            TmpCount = Com6315.Env.GetKeyValueArray("ReportSkipList", TmpArray)
            ArrayToToolStripComboBox(Tsc_ReportSkip, TmpArray)
            .SelectedIndex = IndexOfToolStripCombobox(Tsc_ReportSkip, "1")
        End With

    End Sub

    ''' <summary>
    ''' Loads data for the current RunMode and sets up scrollbars, labels, graph cells and data-list
    ''' tabs. Bol_FirstDisp controls only whether the sum list is initialised.
    ''' </summary>
    Public Sub RefreshData(Optional ByVal Bol_FirstDisp As Boolean = False)

        Dim TmpArySub() As Frm_FSDMMAIN.Struct_MeasureData
        Dim Str_FileDateTimeTop As String
        Dim tmpStr As String
        Dim tmpDate As String
        Dim tmpTime As String
        Dim StrArySUM() As String
        Dim i As Integer
        Dim j As Integer
        Dim TmpControl As Control
        Dim TmpUscGraphCell As CyteVik.Usc_GraphCell

        ' Saved start and cursor are set to -1, below any scrollbar value, so the first
        ' Fnc_DisplayDataFromFile always sees a change and fetches the page.
        PageDataRecNum = CONST_PAGE_DATA_REC_INIT
        FileDataRecSta = -1
        CursorPos = -1

        ' RunMode 1 and 2 run the sync display; any other value reads from files.
        Select Case RunMode
            Case 1, 2
                ' The setting comes back as text and is converted implicitly to Integer for the
                ' page size.
                Prv_RealGraphDisplay = Com6315.Env.GetValue("EditRealGraphDisplay", "Value", CONST_PAGE_DATA_REC_NUM_SYNC_DEF)
                Usc_GraphMain.DisplayGraphDataNum = Prv_RealGraphDisplay

                ' The sync setup and start happen only when Fnc_SyncInitialize reports success.
                If Fnc_SyncInitialize() Then
                    Hsc_PageDataRecNum.Maximum = Prv_RealGraphDisplay
                    PageDataRecNum = Prv_RealGraphDisplay
                    ' The start scrollbar is pinned to 0 with a range of 0..0, so sync mode shows
                    ' one fixed window.
                    Hsc_FileDataRecSta.Value = 0
                    Hsc_FileDataRecSta.Minimum = 0
                    Hsc_FileDataRecSta.Maximum = 0
                    Hsc_FileDataRecSta.Value = 0

                    Lbl_PageDataRecNum.Text = Hsc_PageDataRecNum.Value.ToString() & "Rec/Page"


                    Fnc_SetEnabledForSync()
                    Fnc_SyncStart()


                End If
            Case Else

                ' A graph data count of 0 is what file mode passes to the graph, where sync mode
                ' passes its page size.
                Usc_GraphMain.DisplayGraphDataNum = 0
                ' ReportSkip 0 means no files are loaded yet; setting it to 1 makes later calls
                ' reuse Ary_DataFile instead of reloading.
                If ReportSkip = 0 Then
                    ReportSkip = 1
                    ClearDataFile()
                    AddDataFile(_DataFileName)
                    Ary_DataFile(0).FolderName = _DataFolderName
                    Ary_DataFile(0).FileName = _DataFileName
                    If Ary_DataFile(0).Status Then
                        ' A partner file named beforehand is loaded as the second file.
                        If _DataFileNamePart <> "" Then
                            Call AddDataFile(_DataFileNamePart)
                            Ary_DataFile(1).FolderName = _DataFolderNamePart
                            Ary_DataFile(1).FileName = _DataFileNamePart
                        Else
                            Dim strFilePathSub() As String
                            ' Otherwise the primary folder and all of its subfolders are searched
                            ' with the ExtIniName resource pattern, and only the first match is
                            ' passed to Partner.
                            strFilePathSub = Directory.GetFiles(Ary_DataFile(0).FolderName, My.Resources.ExtIniName, SearchOption.AllDirectories)
                            If strFilePathSub.Length > 0 Then
                                TmpArySub = Frm_FSDMMAIN.Partner(strFilePathSub(0), Ary_DataFile(0).FolderName)
                            Else
                                TmpArySub = New Frm_FSDMMAIN.Struct_MeasureData() {}
                            End If
                            ' Loops over the partner records but always reads entry 0, and adds a
                            ' file only while Ary_DataFile holds at most one, so at most one
                            ' partner is added.
                            For i = 0 To CInt(TmpArySub.Length - 1)
                                Dim tmpFolderNameEx As String
                                Dim tmpDataFile As String
                                Dim tmpDataSerial As String
                                If Ary_DataFile.Length <= 1 Then
                                    tmpFolderNameEx = TmpArySub(0).FolderName
                                    tmpDataFile = TmpArySub(0).FolderName & Path.DirectorySeparatorChar & TmpArySub(0).HeadInfo.INP_DATA(0)
                                    tmpDataSerial = TmpArySub(0).FileName

                                    _IsOriginalSync = True
                                    Call Com6315.Fnc_GetStartPos(tmpDataFile)
                                    Call SetDataFileNamePart(tmpFolderNameEx, tmpDataFile, tmpDataSerial)
                                    AddDataFile(TmpArySub(0).FolderName & Path.DirectorySeparatorChar & TmpArySub(0).HeadInfo.INP_DATA(0))
                                    Ary_DataFile(1).FolderName = TmpArySub(0).FolderName
                                    Ary_DataFile(1).FileName = TmpArySub(0).FolderName & Path.DirectorySeparatorChar & TmpArySub(0).HeadInfo.INP_DATA(0)
                                End If
                            Next
                        End If
                    End If
                End If

                If Ary_DataFile(0).Status Then
                    Hsc_PageDataRecNum.Maximum = 1000
                    ' The initial page size comes from the PageDataRecNumInit setting (default
                    ' 100) and is capped at 1000.
                    Hsc_PageDataRecNum.Value = Math.Min(CInt(Com6315.Env.GetValue("Setting", "PageDataRecNumInit", CStr(CONST_PAGE_DATA_REC_INIT))), Hsc_PageDataRecNum.Maximum)

                    ' For a file shorter than 1000 records, the largest page size is the whole
                    ' file.
                    If Hsc_PageDataRecNum.Maximum > Ary_DataFile(0).FileRec Then
                        Hsc_PageDataRecNum.Maximum = Ary_DataFile(0).FileRec
                    End If

                    Hsc_FileDataRecSta.Minimum = 0
                    ' The last page ends at the last record. Example: 250 records with 100 per
                    ' page give a start maximum of 150.
                    Hsc_FileDataRecSta.Maximum = Math.Max(0, Ary_DataFile(0).FileRec - Hsc_PageDataRecNum.Value)
                    Hsc_FileDataRecSta.Value = 0
                    ' When the whole file fits on one page, the page size becomes the record
                    ' count. Example: 80 records with a page of 100 give a maximum of 0 and a page
                    ' of 80. FileDataRecSta is still -1, so the first display still fetches.
                    If Hsc_FileDataRecSta.Maximum <= 0 Then
                        Hsc_PageDataRecNum.Value = Ary_DataFile(0).FileRec
                        PageDataRecNum = Ary_DataFile(0).FileRec
                    End If

                    '== °§ÅA Ç†Ç¡Ç»ÇÒÇæÇŒÇ°Ç…...
                    Hsc_FileDataRecSta.Value = 0
                    ' A parsable time stamp is shown as the current culture's short date plus the
                    ' last eight characters of the original text; any other text is shown as it
                    ' is. The same variable is reused for the bottom stamp, and tmpDate ends up
                    ' holding the bottom label text.
                    Str_FileDateTimeTop = Ary_DataFile(0).FileDateTimeTop
                    If IsDate(Str_FileDateTimeTop) Then
                        tmpDate = CDate(Str_FileDateTimeTop).ToShortDateString()
                        tmpTime = Strings.Right(Ary_DataFile(0).FileDateTimeTop, 8)
                        tmpStr = tmpDate & " " & tmpTime
                    Else
                        tmpStr = Ary_DataFile(0).FileDateTimeTop
                    End If
                    Str_FileDateTimeTop = Ary_DataFile(0).FileDateTimeBtm
                    If IsDate(Str_FileDateTimeTop) Then
                        tmpDate = CDate(Str_FileDateTimeTop).ToShortDateString()
                        tmpTime = Strings.Right(Ary_DataFile(0).FileDateTimeBtm, 8)
                        tmpDate = tmpDate & " " & tmpTime
                    Else
                        tmpDate = Ary_DataFile(0).FileDateTimeBtm
                    End If

                    Lbl_FileDateTimeTop.Text = tmpStr
                    Lbl_FileDateTimeBtm.Text = tmpDate

                    ' Each loaded file gets RunMode 0, its wiring dictionary in every graph cell
                    ' at slot j, and its own list tab.
                    For j = 0 To CInt(Ary_DataFile.Length - 1)
                        Ary_DataFile(j).RunMode = 0

                        For Each TmpControl In Usc_GraphMain.Flp_Body.Controls
                            ' Every control in Flp_Body is cast to Usc_GraphCell, so any other
                            ' control type there would throw InvalidCastException.
                            TmpUscGraphCell = TmpControl
                            TmpUscGraphCell.SetDicGraphDisplay(j, (CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(j).MeasureData.HeadInfo.WIRING(0))))
                        Next

                        Select Case j
                            Case 0
                                Tbp_DataList1.Text = "[1]" & Ary_DataFile(j).MeasureData.HeadInfo.SERIAL_NUMBER
                                Usc_DataList1.DisplayHeadInfo(Ary_DataFile(j).MeasureData)
                                Usc_DataList1.DisplayDataListColumn((CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(j).MeasureData.HeadInfo.WIRING(0))), Com6315.GraphCodeInfoName(0))
                            Case 1
                                Tbp_DataList2.Text = "[2]" & Ary_DataFile(j).MeasureData.HeadInfo.SERIAL_NUMBER
                                Usc_DataList2.DisplayHeadInfo(Ary_DataFile(j).MeasureData)
                                Usc_DataList2.DisplayDataListColumn((CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(j).MeasureData.HeadInfo.WIRING(0))), Com6315.GraphCodeInfoName(0))

                                ' The sum tab is built only while handling the second file, so
                                ' both files exist by then; the first space-separated token of
                                ' file 0's INTERVAL is passed to it.
                                If True = Com6315.SettingDisplaySumTab Then
                                    StrArySUM = Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL.Split(" "c)
                                    Usc_DataListSum.DisplayHeadInfoSum(Ary_DataFile(0).MeasureData, Ary_DataFile(1).MeasureData)
                                    If Bol_FirstDisp Then
                                        Usc_DataListSum.InitializeDataListSum(StrArySUM(0))
                                    End If
                                    Usc_DataListSum.DisplayDataListColumnSum((CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0))), (CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0))), StrArySUM(0))
                                End If

                        End Select
                    Next

                    ' A single file leaves no second list or sum, so those tabs are removed; Or
                    ' evaluates both sides, which is harmless here.
                    If Ary_DataFile.Length <= 1 Then
                        Tab_DataList.TabPages.Remove(Tbp_DataList2)
                    End If

                    If Ary_DataFile.Length <= 1 Or False = Com6315.SettingDisplaySumTab Then
                        Tab_DataList.TabPages.Remove(Tbp_DataListSum)
                    End If

                    Fnc_DisplayDataFromFile()


                Else
                    ' With no readable primary file, the start scrollbar is pinned to 0 and
                    ' nothing is drawn.
                    Hsc_FileDataRecSta.Minimum = 0
                    Hsc_FileDataRecSta.Maximum = 0
                    Hsc_FileDataRecSta.Value = 0
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Redraws the graph and lists only when the page size or start differs from the values saved
    ''' at the end of the previous call, and redraws the cursor when the cursor also moved. The
    ''' elapsed time goes to the status bar.
    ''' </summary>
    Private Sub Fnc_DisplayDataFromFile()
        Dim sw As New System.Diagnostics.Stopwatch
        sw.Start()

        If Hsc_PageDataRecNum.Value <> PageDataRecNum Or Hsc_FileDataRecSta.Value <> FileDataRecSta Then
            Lbl_PageDataRecNum.Text = Hsc_PageDataRecNum.Value.ToString() & "Rec/Page"
            ' Fills Ary_GraphData and the sum data for the page from its start and length.
            Fnc_GetDataPart(Hsc_FileDataRecSta.Value, Hsc_PageDataRecNum.Value)

            If Ary_GraphData.Length > 0 Then
                If Spl_Main.Panel1.Visible = True Then
                    Dim I As Integer
                    For I = 0 To CInt(Ary_GraphData.Length - 1)
                        Call Usc_GraphMain.SetGraphData(I, Ary_GraphData(I))
                    Next
                    ' The sum graph takes slot Length, one past the last file, only with two or
                    ' more files and the sum-graph setting on.
                    If Ary_GraphData.Length > 1 And True = Com6315.SettingDisplaySumGraph Then
                        Call Usc_GraphMain.SetGraphData(Ary_GraphData.Length, Prv_GraphDataSum)
                    End If

                    ' The axis ranges, sensor type and interval all come from file 0's header.
                    Call Usc_GraphMain.RefreshDisplay(Ary_DataFile(0).MeasureData.HeadInfo.VOLT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.CURRENT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.SENSOR_TYPE, Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, False)
                End If

                If Spl_Main.Panel2.Visible = True Then
                    Call Fnc_RefreshDataList()
                End If
            End If
        End If

        '== ïKóvÇ™Ç†ÇÈÇ©ÅHà¢íu
        If Hsc_PageDataRecNum.Value <> PageDataRecNum Or Hsc_FileDataRecSta.Value <> FileDataRecSta Or CursorPos <> CursorPosSave Then
            'V104ÇÊÇËâ∫ÇÃÇÕñ≥ïKóvÅH
            CursorPos = CursorPos
            ' The cursor is redrawn even when only it moved and the page data stayed the same.
            Fnc_DisplayCursor(CursorPos)
        End If

        ' These saved values are what the next call compares against.
        PageDataRecNum = Hsc_PageDataRecNum.Value
        FileDataRecSta = Hsc_FileDataRecSta.Value
        CursorPosSave = CursorPos

        sw.Stop()
        Sts_Msg.Text = Format(sw.Elapsed.TotalMilliseconds, "#,##0") & "ms/flame"

    End Sub

    ''' <summary>
    ''' Sync counterpart of Fnc_DisplayDataFromFile: it updates the time labels, always refetches
    ''' the page and puts the cursor on the last row.
    ''' </summary>
    Private Sub Fnc_DisplayDataFromSync()
        Dim Str_FileDateTimeTop As String
        Dim Str_FileDateTimeEnd As String
        Dim tmpDateTimeTop As String
        Dim tmpDateTimeBtm As String
        Dim tmpDate As String
        Dim tmpTime As String

        Str_FileDateTimeTop = Ary_DataFile(0).FileDateTimeTop
        If IsDate(Str_FileDateTimeTop) Then
            tmpDate = CDate(Str_FileDateTimeTop).ToShortDateString()
            tmpTime = Strings.Right(Ary_DataFile(0).FileDateTimeTop, 8)
            tmpDateTimeTop = tmpDate & " " & tmpTime
        Else
            tmpDateTimeTop = Ary_DataFile(0).FileDateTimeTop
        End If

        ' The Mid result is overwritten at once by the full bottom time stamp.
        Str_FileDateTimeEnd = Mid(Ary_DataFile(0).FileDateTimeBtm, 1, 10)
        Str_FileDateTimeEnd = Ary_DataFile(0).FileDateTimeBtm
        If IsDate(Str_FileDateTimeEnd) Then
            tmpDate = CDate(Str_FileDateTimeEnd).ToShortDateString()
            tmpTime = Strings.Right(Ary_DataFile(0).FileDateTimeBtm, 8)
            tmpDateTimeBtm = tmpDate & " " & tmpTime
        Else
            tmpDateTimeBtm = Ary_DataFile(0).FileDateTimeBtm
        End If


        Lbl_FileDateTimeTop.Text = tmpDateTimeTop
        Lbl_FileDateTimeBtm.Text = tmpDateTimeBtm

        Fnc_GetDataPart(Hsc_FileDataRecSta.Value, Hsc_PageDataRecNum.Value)

        If 0 < Ary_GraphData.Length Then
            If Spl_Main.Panel1.Visible = True Then
                Dim I As Integer
                ' Ary_GraphData is indexed by the number of data files, so it must have at least
                ' as many entries as Ary_DataFile.
                For I = 0 To CInt(Ary_DataFile.Length - 1)
                    Call Usc_GraphMain.SetGraphData(I, Ary_GraphData(I))
                Next
                If Ary_GraphData.Length > 1 And True = Com6315.SettingDisplaySumGraph Then
                    Call Usc_GraphMain.SetGraphData(Ary_GraphData.Length, Prv_GraphDataSum)
                End If

                Call Usc_GraphMain.RefreshDisplay(Ary_DataFile(0).MeasureData.HeadInfo.VOLT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.CURRENT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.SENSOR_TYPE, Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, False)

            End If
            If Spl_Main.Panel2.Visible = True Then
                Call Fnc_RefreshDataList()
            End If
            ' The row count of the first GRAPH_DATA table is the 1-based position of the newest
            ' record, so the cursor follows the latest data.
            CursorPos = Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count
            Fnc_DisplayCursor(CursorPos)
        End If

        ' State is saved so that a later Fnc_DisplayDataFromFile call compares against the sync
        ' page.
        PageDataRecNum = Hsc_PageDataRecNum.Value
        FileDataRecSta = Hsc_FileDataRecSta.Value
        CursorPosSave = CursorPos

    End Sub

End Class
