' Builds and manages the harmonic-analysis view: it renders the graph panel into one bitmap,
' applies wiring-dependent display settings from a dialog, and fills the data lists from the first
' graph DataSet. It also splits the first data file into per-table temporary files in a TEMP
' folder next to that file. The temp-file routines report through Progress and Finish, which are
' always reached via Me.Invoke so they run on the form's thread. Progress, Finish and Cancel share
' Prv_MakeTempFile_Cancel and Bol_MakeTempFile so the UI can stop the split and then wait for it
' to wind down.
Imports System.IO
Imports CyteVik.Usc_GraphCell
Imports ZalroTra.Frm_FSDMMAIN
Imports ZalroTra.Com6315
Imports CyteVik
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports System.Threading.Thread

Partial Public Class Frm_FSHMMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loaded measurement files; element 0 supplies the folder, wiring code and interval used
    ''' throughout this file.
    ''' </summary>
    Protected Ary_DataFile() As Cls_CSALDATF
    ''' <summary>
    ''' Graph data per file; only element 0 is read here, by Fnc_RefreshDataList.
    ''' </summary>
    Protected Ary_GraphData() As DataSet = {}
    Private Const CONST_FILENAME_LEN As Integer = 14
    ''' <summary>
    ''' Prefix for the per-table file names written by Fnc_MakeTempFile_old.
    ''' </summary>
    Friend Const CONST_HM_TEMP As String = "INH_"
    ''' <summary>
    ''' Subfolder beside the first data file; if it already exists, both temp-file routines skip
    ''' regeneration entirely.
    ''' </summary>
    Friend Const CONST_TEMP_FOLDER As String = "TEMP"
    ''' <summary>
    ''' Filled only by Fnc_MakeTempFile_old, which holds every table in memory before writing.
    ''' </summary>
    Private DS_HarmonicsData As DataSet
    Public Ary_Threshold_V() As String
    Public Ary_Threshold_A() As String
    ''' <summary>
    ''' Set True when a temp-file pass finishes or is skipped because the folder exists;
    ''' Fnc_Initialize resets it to False.
    ''' </summary>
    Private Bol_MakeTempFile As Boolean
    ''' <summary>
    ''' Shared between the UI thread and the temp-file loop; set to request a stop, cleared by
    ''' Progress on first display and by Finish.
    ''' </summary>
    Private Prv_MakeTempFile_Cancel As Boolean
    Private Prv_TmpTables As Hashtable

    ''' <summary>
    ''' Returns a new bitmap the caller must dispose: the header panel on top, then each visible
    ''' graph cell in on-screen order.
    ''' </summary>
    Private Function Fnc_MakeGraphImage() As Bitmap
        Dim Int_OutImg_H, Int_OutImg_W As Integer
        Dim Int_DrawPos As Integer
        ' Keyed by Top so iteration follows screen order; each visible cell must have a distinct
        ' Top or Add raises an exception.
        Dim Sl_TempControlPos As New SortedList(Of Integer, Control)
        Dim Int_OutPosY As Integer
        Dim Ctl_GC As Usc_GraphCell

        Int_OutImg_W = 0
        Int_OutImg_H = 0
        Int_DrawPos = 0

        ' Every child of Flp_Body is cast to Usc_GraphCell, so any other control type there would
        ' raise a cast error.
        For Each Ctl_TempControl As Usc_GraphCell In Usc_HarmonicGraphMain.Flp_Body.Controls
            If Ctl_TempControl.Visible Then
                Int_OutPosY = Ctl_TempControl.Top
                Int_OutImg_H += Ctl_TempControl.Height
                Sl_TempControlPos.Add(Int_OutPosY, Ctl_TempControl)
            End If
        Next

        ' Total height is the sum of the visible cell heights plus the header; the width follows
        ' the whole graph control.
        Int_OutImg_H += Usc_HarmonicGraphMain.Pnl_Head.Height
        Dim Bmp_BackImage As New Bitmap(Usc_HarmonicGraphMain.Width, Int_OutImg_H)
        Dim G As Graphics = Graphics.FromImage(Bmp_BackImage)
        G.Clear(Color.White)

        Int_DrawPos = 0

        ' The cursor buttons are hidden so they do not appear in the captured header.
        Usc_HarmonicGraphMain.Btn_CursorForward.Visible = False
        Usc_HarmonicGraphMain.Btn_CursorBack.Visible = False


        Dim Bmp_HeadImage As New Bitmap(Usc_HarmonicGraphMain.Pnl_Head.Width, Usc_HarmonicGraphMain.Pnl_Head.Height)
        Usc_HarmonicGraphMain.Pnl_Head.DrawToBitmap(Bmp_HeadImage, New Rectangle(0, 0, Bmp_HeadImage.Width, Bmp_HeadImage.Height))
        G.DrawImage(Bmp_HeadImage, 0, Int_DrawPos, Bmp_HeadImage.Width, Bmp_HeadImage.Height)
        Bmp_HeadImage.Dispose()
        Int_DrawPos += Usc_HarmonicGraphMain.Pnl_Head.Height


        ' ヘッダー以外を印刷する
        If RunMode = 0 Then
            ' The buttons are shown again only when RunMode is 0; in other modes they stay hidden
            ' after the capture.
            Usc_HarmonicGraphMain.Btn_CursorForward.Visible = True
            Usc_HarmonicGraphMain.Btn_CursorBack.Visible = True
        End If

        Int_OutPosY = 0

        For Each Ctl_TempControl As KeyValuePair(Of Integer, Control) In Sl_TempControlPos

            ' Reorders the children so their index matches the drawing order by Top.
            Usc_HarmonicGraphMain.Flp_Body.Controls.SetChildIndex(Ctl_TempControl.Value, Int_OutPosY)
            Ctl_GC = CType(Ctl_TempControl.Value, Usc_GraphCell)
            ' Each cell's buttons are hidden only while that cell is captured and restored
            ' straight after.
            Ctl_GC.VisibleButtons = False
            Dim Bmp_TempImage As New Bitmap(Ctl_GC.Width, Ctl_GC.Height)
            Ctl_GC.DrawToBitmap(Bmp_TempImage, New Rectangle(0, 0, Bmp_TempImage.Width, Bmp_TempImage.Height))
            G.DrawImage(Bmp_TempImage, 0, Int_DrawPos, Bmp_TempImage.Width, Bmp_TempImage.Height)
            Bmp_TempImage.Dispose()
            Int_DrawPos += Ctl_GC.Height
            Ctl_GC.VisibleButtons = True

            Int_OutPosY += 1
        Next
        G.Dispose()
        Return Bmp_BackImage
    End Function


    '*******************************************************************************
    '*　機能：　　グラフ表示を編集する
    '*　引数：　  Arg_SubCategory：サブカテゴリコード
    '*　戻り値：  なし
    '*******************************************************************************
    Private Sub Fnc_DisplayEdit(ByVal Arg_SubCategory As String)
        Dim Bol_IsCancel As Boolean
        Bol_IsCancel = False
        Dim Frm_dialog As New Frm_FSDLEGRA()
        Dim Usc_Edit As New Usc_FSDLEGRA

        Dim Int_DataCount As Integer

        If Bol_IsCancel = False Then

            Frm_dialog.CallMdi = MdiParent
            Usc_Edit.CallMdi = MdiParent

            Frm_dialog.SubCategoryCode = Arg_SubCategory
            Usc_Edit.SubCategoryCode = Arg_SubCategory

            ' Only the first two files reach the dialog; Math.Min caps the index at 1, and
            ' Usc_Edit.Wiring ends up holding the last one written.
            For Int_DataCount = 0 To Math.Min(Ary_DataFile.Length - 1, 1)
                Frm_dialog(Int_DataCount) = Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)
                Usc_Edit.Wiring = Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)
            Next

            ' Any result other than OK leaves the graphs, lists and saved settings untouched; both
            ' forms are still disposed at the end.
            If Frm_dialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Bol_IsCancel = True
            End If
        End If

        ' Reached only after OK; from here Ary_DataFile must hold at least one file because index
        ' 0 is read.
        If Bol_IsCancel = False Then

            For Each ConTemp As Control In Usc_HarmonicGraphMain.Flp_Body.Controls
                Dim GConTemp As Usc_GraphCell = CType(ConTemp, Usc_GraphCell)
                For Int_DataCount = 0 To Ary_DataFile.Length - 1
                    ' Each cell gets one display dictionary per data file, looked up by that
                    ' file's wiring code.
                    GConTemp.SetDicGraphDisplay(Int_DataCount, CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)))
                Next
                ' The redraw uses the interval of file 0 and the shared voltage and current
                ' thresholds.
                GConTemp.RefreshGraph(True, Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, "", "", "", Ary_Threshold_V, Ary_Threshold_A)
                GConTemp = Nothing
            Next

            For Int_DataCount = 0 To Ary_DataFile.Length - 1
                ' Every list is updated once per data file, each time with that file's wiring
                ' dictionary.
                Usc_DataList1.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
                Usc_DataList2.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
                Usc_DataList3.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
                Usc_DataList4.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
                Usc_DataList5.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
                Usc_DataList6.DisplayDataListColumn(CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_DataCount).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
            Next
            ' The chosen layout is stored under the wiring code of file 0 only.
            CType(MdiParent, Mdi_FSHMMAIN).ViewWiringIni.Save(Com6315.GraphCodeInfoName(1), Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0))

        End If
        Frm_dialog.Dispose()
        Usc_Edit.Dispose()
    End Sub

    ''' <summary>
    ''' Stores run mode and data-file location and passes the mode on to the graph control, whose
    ''' button visibility Fnc_MakeGraphImage checks.
    ''' </summary>
    Public Sub SetRunMode(ByVal Arg_RunMode As Integer, ByVal Arg_DataFolderName As String, ByVal Arg_DataFileName As String, ByVal Arg_DataFileHeaderLength As Integer)
        Me.RunMode = Arg_RunMode
        Me.DataFolderName = Arg_DataFolderName
        Me.DataFileName = Arg_DataFileName
        Me.DataFileHeaderLength = Arg_DataFileHeaderLength

        Me.Pic_LinePoint.Cursor = Cursors.Hand
        Usc_HarmonicGraphMain.RunMode = Arg_RunMode
    End Sub


    Private Sub Fnc_Initialize()

        Lbl_SyncErrMsg.Visible = False

        ' Resetting this makes Fnc_MakeTempFile_Cancel wait for the running pass again.
        Bol_MakeTempFile = False

    End Sub

    Private Sub Tsb_SubGraphSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tsb_SubGraphSort.Click
        ' The sort goes through the parent window's menu item; DoEvents lets the rearranged layout
        ' settle before the cursor is redrawn at CursorPos.
        CType(MdiParent, Mdi_FSHMMAIN).Mni_SortWindow.PerformClick()
        Application.DoEvents()

        ''カーソル位置表示
        Fnc_DisplayCursor(Me.CursorPos)

    End Sub

    Private Sub Tsb_SubGraphClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tsb_SubGraphClose.Click
        CType(MdiParent, Mdi_FSHMMAIN).Mni_CloseAll.PerformClick()

    End Sub

    Private Sub Fnc_RefreshDataList()
        ' Wiring code WiringCode(10) fills only lists 2 and 5; every other code fills all six
        ' lists from file 0's graph DataSet.
        Select Case Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
            Case Com6315.WiringCode(10)

                Usc_DataList2.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(3)))
                Tgl_A1_A.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList5.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(22)))
                Tgl_A1_deg.FlatAppearance.CheckedBackColor = Color.Gainsboro

                SetTogleVisible()

            Case Else
                Usc_DataList1.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(0)))
                Tgl_V1_V.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList2.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(3)))
                Tgl_A1_A.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList3.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(10)))
                Tgl_P_W.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList4.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(19)))
                Tgl_V1_deg.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList5.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(22)))
                Tgl_A1_deg.FlatAppearance.CheckedBackColor = Color.Gainsboro

                Usc_DataList6.DisplayDataList(Ary_GraphData(0).Tables(Com6315.HigherHarmonicsName(29)))
                Tgl_VA_deg.FlatAppearance.CheckedBackColor = Color.Gainsboro

                SetTogleVisible()

        End Select
    End Sub


    ''' <summary>
    ''' The graph control's request for a sub display takes the same path as clicking the sort
    ''' button.
    ''' </summary>
    Private Sub Usc_GraphMain_ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usc_HarmonicGraphMain.ExEventDispSub

        Tsb_SubGraphSort.PerformClick()

    End Sub

    ''' <summary>
    ''' Does nothing once the pass has finished; otherwise it raises the stop flag and pumps
    ''' messages until the worker sets Bol_MakeTempFile or Finish clears the flag.
    ''' </summary>
    Private Sub Fnc_MakeTempFile_Cancel()
        If Bol_MakeTempFile = False Then

            '一時ファイルの作成中断
            Prv_MakeTempFile_Cancel = True

            Do
                If Bol_MakeTempFile = True Or Prv_MakeTempFile_Cancel = False Then Exit Do
                ' DoEvents lets the worker's Me.Invoke calls to Progress and Finish run on this
                ' thread, so the wait can end.
                My.Application.DoEvents()
            Loop

        End If
    End Sub

    ''' <summary>
    ''' Progress runs from 0 to 1000; the label shows CInt(progress / 10), so 537 appears as 54%.
    ''' </summary>
    Private Sub Fnc_MakeTempFile_Progress(ByVal progress As Integer)
        With Me.Sts_Prg
            ' First call only: sets up the bar, disables printing and full-scale display, and
            ' clears any stale stop request.
            If .Visible = False Then
                .Minimum = 0
                .Maximum = 1000
                .Value = 0
                .Visible = True

                Me.Tsb_PrintList.Enabled = False
                Me.Tsb_DisplayFullScale.Enabled = False

                Prv_MakeTempFile_Cancel = False
            End If

            .Value = progress
        End With
        With Me.Sts_Msg
            If .Visible = False Then
                .Text = My.Resources.HarmCreating + "...0%"
                .Visible = True
            End If

            .Text = My.Resources.HarmCreating + "..." + CStr(CInt(progress / 10)) + "%"
        End With

        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Restores the status bar and buttons; clearing the flag also releases the wait loop in
    ''' Fnc_MakeTempFile_Cancel.
    ''' </summary>
    Private Sub Fnc_MakeTempFile_Finish()
        Me.Sts_Prg.Visible = False
        Me.Sts_Msg.Visible = False

        Me.Tsb_PrintList.Enabled = True
        Me.Tsb_DisplayFullScale.Enabled = True

        Prv_MakeTempFile_Cancel = False

    End Sub

    ''' <summary>
    ''' Splits the first data file into temp files and records each one in Arg_CasFileInfo; if the
    ''' TEMP folder already exists, nothing is added.
    ''' </summary>
    Private Sub Fnc_MakeTempFile(ByRef Arg_CasFileInfo As System.Collections.Generic.Dictionary(Of String, String()))
        Dim sr As StreamReader
        Dim readLine As String = String.Empty
        Dim hdr() As String = New String() {}
        Dim col() As String = New String() {}
        Dim N As Integer
        Dim hOffset As Integer
        Dim i As Integer
        Dim buf() As Byte = New Byte() {}
        Dim M As Integer
        Dim progress As Integer = 0
        Dim p As Integer = 0
        Dim tDir As String = String.Empty
        Dim tFileName As String = String.Empty
        Dim tFilePath As String = String.Empty
        Dim dm() As Clz_TempFileWriter
        Dim Bol_Canceled As Boolean = False


        Dim Fnc_MakeTempFile_Progress As New Fnc_MakeTempFile_Progress_Delegate(AddressOf Me.Fnc_MakeTempFile_Progress)
        Dim Fnc_MakeTempFile_Finish As New Fnc_MakeTempFile_Finish_Delegate(AddressOf Me.Fnc_MakeTempFile_Finish)


        dm = New Clz_TempFileWriter() {}
        ' The UI is touched only through Me.Invoke, so the bar appears before any reading starts.
        Me.Invoke(Fnc_MakeTempFile_Progress, progress)

        tDir = Path.GetDirectoryName(Ary_DataFile(0).FileName) + IO.Path.DirectorySeparatorChar + CONST_TEMP_FOLDER

        If Not (Directory.Exists(tDir)) Then


            Dim Cls_TmpMEsu As Frm_FSDMMAIN.Struct_MeasureData
            Cls_TmpMEsu = Ary_DataFile(0).MeasureData
            ' １データサイズを取得
            N = Cls_TmpMEsu.HeadInfo.INH_DATA(1).Replace("'", "")

            sr = New StreamReader(Ary_DataFile(0).FileName, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
            Do While sr.Peek > -1
                readLine = sr.ReadLine()
                hdr = readLine.Split(","c)    ' カンマで分割

                Dim TmpDateTime As DateTime
                TmpDateTime = New DateTime
                ' The first line whose first field parses as a date marks the start of the binary
                ' records; col keeps the last line before it as the column header.
                If DateTime.TryParse(hdr(0), TmpDateTime) Then Exit Do

                col = hdr

                ' The byte offset assumes each header line ends in CRLF. For example, lines of 30
                ' and 48 bytes give an offset of 82.
                i += sr.CurrentEncoding.GetByteCount(readLine) + 2

                ' hOffset is set only here, so it stays 0 when the folder already exists, but then
                ' no writers are registered either.
                hOffset = i
            Loop
            ' ファイル ストリームを閉じる
            sr.Close()


            Directory.CreateDirectory(tDir)

            ' Drops the last header field; a 20-field header leaves 19 names, and M = 19 - 6 = 13.
            ReDim Preserve col(col.Length - 2)
            Using fs As New FileStream(Ary_DataFile(0).FileName, FileMode.Open, FileAccess.Read, FileShare.Read)

                fs.Seek(i, SeekOrigin.Begin)
                M = col.Length - 6
                ReDim buf(N - 1)
                ' Reads fixed N-byte records from the end of the header; a shorter final read ends
                ' the loop and its bytes are ignored.
                Do While fs.Read(buf, 0, N) >= N
                    Call Fnc_WriteDataSet(dm, tDir, buf, M, col)


                    i += N

                    ' Progress is the byte fraction scaled to 1000, for example 250000 of 1000000
                    ' bytes gives 250, or 25%; the UI is invoked only when it changes.
                    p = CInt((i / (fs.Length) * 1000))

                    If (p <> progress) Then

                        progress = p

                        Me.Invoke(Fnc_MakeTempFile_Progress, progress)
                    End If

                    ' A stop jumps past registration, leaving Bol_MakeTempFile False; leaving the
                    ' Using block still disposes the stream.
                    If Prv_MakeTempFile_Cancel Then Bol_Canceled = True : GoTo Lbl_CloseTempFile
                Loop

                progress = 1000
                p = 1000

                Me.Invoke(Fnc_MakeTempFile_Progress, progress)

            End Using
        End If

        For Each tTempFile As Clz_TempFileWriter In dm
            Dim Ary_Temp(3) As String
            Ary_Temp(0) = tTempFile.tname
            Ary_Temp(1) = tTempFile.cols.ToString
            Ary_Temp(2) = hOffset.ToString
            Ary_Temp(3) = tTempFile.rlen.ToString

            ' Each entry maps the writer's file name to table name, column count, header offset
            ' and record length, in that order.
            Arg_CasFileInfo(tTempFile.fname) = Ary_Temp
        Next
        Bol_MakeTempFile = True

Lbl_CloseTempFile:
        ' Reached on both the finished and stopped paths, so every writer is closed either way.
        For Each tTempFile As Clz_TempFileWriter In dm

            tTempFile.Close()

        Next
        ' A stopped pass removes the partly written folder, so the next pass starts from scratch.
        If Bol_Canceled AndAlso Directory.Exists(tDir) Then Directory.Delete(tDir, True)
        ' 終了時処理
        Me.Invoke(Fnc_MakeTempFile_Finish)

    End Sub

    ''' <summary>
    ''' Same header scan as Fnc_MakeTempFile, but builds all tables in memory first and then writes
    ''' one file per table.
    ''' </summary>
    Private Sub Fnc_MakeTempFile_old(ByRef Arg_CasFileInfo As System.Collections.Generic.Dictionary(Of String, String()))
        Dim sr As StreamReader
        Dim sw As StreamWriter
        Dim readLine As String = String.Empty
        Dim hdr() As String = New String() {}
        Dim col() As String = New String() {}
        Dim N As Integer
        Dim hOffset As Integer
        Dim i As Integer
        Dim buf() As Byte = New Byte() {}
        Dim progress As Integer = 0
        Dim p As Integer = 0
        Dim tDir As String = String.Empty
        Dim tFileName As String = String.Empty
        Dim tFilePath As String = String.Empty
        Dim tIndex As Integer

        Dim Fnc_MakeTempFile_Progress As New Fnc_MakeTempFile_Progress_Delegate(AddressOf Me.Fnc_MakeTempFile_Progress)
        Dim Fnc_MakeTempFile_Finish As New Fnc_MakeTempFile_Finish_Delegate(AddressOf Me.Fnc_MakeTempFile_Finish)

        Me.Invoke(Fnc_MakeTempFile_Progress, progress)

        tDir = Path.GetDirectoryName(Ary_DataFile(0).FileName) + IO.Path.DirectorySeparatorChar + CONST_TEMP_FOLDER

        If Not (Directory.Exists(tDir)) Then

            Dim Cls_TmpMEsu As Frm_FSDMMAIN.Struct_MeasureData
            Cls_TmpMEsu = Ary_DataFile(0).MeasureData
            ' １データサイズを取得
            N = Cls_TmpMEsu.HeadInfo.INH_DATA(1).Replace("'", "")

            sr = New StreamReader(Ary_DataFile(0).FileName, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
            Do While sr.Peek > -1
                readLine = sr.ReadLine()
                hdr = readLine.Split(","c)    ' カンマで分割

                Dim TmpDateTime As DateTime
                TmpDateTime = New DateTime
                If DateTime.TryParse(hdr(0), TmpDateTime) Then Exit Do

                col = hdr

                ' The offset adds the line's character count plus 2 per header line.
                i += readLine.Length + 2

                hOffset = i
            Loop
            ' ファイル ストリームを閉じる
            sr.Close()


            Using fs As New FileStream(Ary_DataFile(0).FileName, FileMode.Open, FileAccess.Read, FileShare.Read)

                fs.Seek(i, SeekOrigin.Begin)
                Prv_TmpTables.Clear()
                ReDim buf(N - 1)

                DS_HarmonicsData = New DataSet

                ' Stops one byte before the end of the stream or on a short read, whichever comes
                ' first.
                Do While i < fs.Length - 1
                    If (fs.Read(buf, 0, N) < N) Then Exit Do

                    Call Fnc_MakeDataSet(buf, col.Length - 6 - 1, col)

                    i += N
                    ' Reading covers 0 to 900 of the progress range; writing the tables fills 900
                    ' to 1000.
                    p = CInt((i / (fs.Length) * 900))

                    If (p <> progress) Then

                        progress = p

                        Me.Invoke(Fnc_MakeTempFile_Progress, progress)
                    End If

                    ' A stop is checked only while reading; the folder is not yet created, so
                    ' nothing remains on disk, and Bol_MakeTempFile stays False.
                    If Prv_MakeTempFile_Cancel Then GoTo Lbl_FinishTempFile
                Loop
                p = 900
                progress = 900


                Me.Invoke(Fnc_MakeTempFile_Progress, progress)


                For Each j As Data.DataTable In DS_HarmonicsData.Tables
                    ' Commits the loaded rows of every table before they are written.
                    j.AcceptChanges()
                Next
            End Using

            ''書き込み中
            Directory.CreateDirectory(tDir)


            For tIndex = 0 To DS_HarmonicsData.Tables.Count - 1
                ''MakeFileName
                tFileName = CONST_HM_TEMP + DS_HarmonicsData.Tables.Item(tIndex).TableName + "." + My.Resources.ConstMeasureExt
                tFilePath = tDir + IO.Path.DirectorySeparatorChar + tFileName

                sw = New StreamWriter(tFilePath, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))

                ' ヘッダーの書込み
                Fnc_TempHeaderWrite(sw, DS_HarmonicsData.Tables.Item(tIndex))
                ' データの書込み

                Fnc_TempDataWrite(sw, tFileName, hOffset - CONST_FILENAME_LEN - 2, DS_HarmonicsData.Tables.Item(tIndex), Arg_CasFileInfo)

                sw.Close()

                ' For three tables, after the second: 900 + CInt(2 / 3 * 100) = 967, shown as 97%.
                p = 900 + CInt(((tIndex + 1) / DS_HarmonicsData.Tables.Count) * 100)
                If (p <> progress) Then
                    progress = p
                    Me.Invoke(Fnc_MakeTempFile_Progress, progress)
                End If

            Next


            p = 1000
            progress = 1000

            Me.Invoke(Fnc_MakeTempFile_Progress, progress)
        End If
        Bol_MakeTempFile = True

Lbl_FinishTempFile:
        ' 終了時処理
        Me.Invoke(Fnc_MakeTempFile_Finish)

    End Sub
End Class
