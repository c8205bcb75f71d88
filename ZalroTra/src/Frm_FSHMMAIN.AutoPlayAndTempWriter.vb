' Builds the auto-play, threshold, toggle, settings-list, report-skip and temporary-file parts of
' the graph form. Each Tim_AutoPlay tick calls Fnc_DisplayAutoPlay, which either moves the graph
' cursor forward one record or scrolls to the next record and redraws from file. It stops the
' timer at the end of the data. Fnc_ChangeEnabled inverts the toolbar states rather than setting
' them, so starting and stopping must each call it exactly once. Fnc_GetValue and Fnc_AddNew share
' Prv_IniData and Prv_CntData as an in-memory section/key/value list. Clz_TempFileWriter writes a
' header followed by buffered comma-separated rows until Close.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports CyteVik
Partial Public Class Frm_FSHMMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>フォーム終了フラグ（True:フォームClose許可　False:許可しない）（AutoPlay用）</summary>
    Dim Prv_Flg_Close As Boolean

    '高調波の閾値用ヘッダー
    '----------------------------------------------------------------------------------
    'ファイル作成時デフォルト設定値 = "Harm.Vacc=10,20,30,40" 
    '----------------------------------------------------------------------------------
    Private Const CONST_HEADER_HARM_V As String = "Harm.Vacc="

    'ファイル作成時デフォルト設定値 = "Harm.Aacc=10,20,30,40" 
    '----------------------------------------------------------------------------------
    Private Const CONST_HEADER_HARM_A As String = "Harm.Aacc="

    ''' <summary>AutoPlay用 Fnc_DisplayAutoPlay()呼び出し後にForm Close()を呼ぶかどうか</summary>
    Private Prv_Flg_IndicateClose As Boolean

    ''' <summary>設定ファイルデータ</summary>
    Private Prv_IniData() As Struct_IniItem

    ''' <summary>データ件数</summary>
    Private Prv_CntData As Integer

    ''' <summary>現在表示しているのシートの測定データの格納ファイル名称</summary>
    Private Prv_TargetFileName As String

    ''' <summary>設定ファイル構造体</summary>
    Public Structure Struct_IniItem
        ''' <summary>セクション</summary>
        Dim Section As String
        ''' <summary>キー</summary>
        Dim Key As String
        ''' <summary>値</summary>
        Dim Value As String
    End Structure

    Public Delegate Sub Fnc_MakeTempFile_Finish_Delegate()
    Public Delegate Sub Fnc_MakeTempFile_Progress_Delegate(ByVal progress As Integer)

    ''' <summary>
    ''' ファイルのヘッダー部分だけ取得し閾値設定値をセットする
    ''' </summary>
    ''' <param name="Arg_Path">ファイル名（フルパス）</param>
    ''' <remarks></remarks>
    Public Sub GetPreFileDataFolder(ByVal Arg_Path As String)
        ' Scans every file in the folder that matches the My.Resources.ExtSupName pattern and
        ' reads only the first part of each, via GetTextFilePart with 200. Each match overwrites
        ' Ary_Threshold_A or Ary_Threshold_V, so the last file carrying a header decides the
        ' thresholds. Any exception is swallowed, which leaves whatever values were set before it.
        Dim objDirInfo As DirectoryInfo = New DirectoryInfo(Arg_Path)
        Dim fileInfo As String
        Dim strLine As String

        Try
            For Each fileInfo In Directory.GetFiles(objDirInfo.FullName, My.Resources.ExtSupName)

                '高速処理。ロードせずに、テキストの先頭の文字を非同期読込する。
                fileInfo = GetTextFilePart(fileInfo, 200)
                ' Splits on CRLF only, so a header that uses bare LF endings stays joined to the
                ' line before it and matches only if it starts the text.
                Dim LineArr() As String = Split(fileInfo, vbCrLf)

                For Each strLine In LineArr

                    ' Example: "Harm.Aacc=10,20,30,40" becomes the string array
                    ' {"10","20","30","40"}; the values are kept as text, not numbers.
                    If strLine.StartsWith(CONST_HEADER_HARM_A) = True Then
                        strLine = strLine.Replace(CONST_HEADER_HARM_A, "")
                        Ary_Threshold_A = strLine.Split(","c)
                    End If

                    If strLine.StartsWith(CONST_HEADER_HARM_V) = True Then
                        strLine = strLine.Replace(CONST_HEADER_HARM_V, "")
                        Ary_Threshold_V = strLine.Split(","c)
                    End If

                Next
                 
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hides every toggle first, then shows only those whose names are derived from the table names
    ''' of Ary_GraphData(0).
    ''' </summary>
    Private Sub SetTogleVisible()
        Dim strName As String

        Dim ctrls() As Control
        '全て非表示にする
        Tgl_V1_V.Visible = False
        Tgl_V2_V.Visible = False
        Tgl_V3_V.Visible = False
        Tgl_A1_A.Visible = False
        Tgl_A2_A.Visible = False
        Tgl_A3_A.Visible = False
        Tgl_A4_A.Visible = False
        Tgl_P1_W.Visible = False
        Tgl_P2_W.Visible = False
        Tgl_P3_W.Visible = False
        Tgl_P_W_1.Visible = False
        Tgl_P1_W_1.Visible = False
        Tgl_P2_W_1.Visible = False
        Tgl_P_W_2.Visible = False
        Tgl_P1_W_2.Visible = False
        Tgl_P2_W_2.Visible = False
        Tgl_P_W_3.Visible = False
        Tgl_P_W_4.Visible = False
        Tgl_V1_deg.Visible = False
        Tgl_V2_deg.Visible = False
        Tgl_V3_deg.Visible = False
        Tgl_A1_deg.Visible = False
        Tgl_A2_deg.Visible = False
        Tgl_A3_deg.Visible = False
        Tgl_A4_deg.Visible = False
        Tgl_VA_deg.Visible = False
        Tgl_VA1_deg.Visible = False
        Tgl_VA2_deg.Visible = False
        Tgl_VA3_deg.Visible = False
        Tgl_VA_deg_1.Visible = False
        Tgl_VA1_deg_1.Visible = False
        Tgl_VA2_deg_1.Visible = False
        Tgl_VA_deg_2.Visible = False
        Tgl_VA1_deg_2.Visible = False
        Tgl_VA2_deg_2.Visible = False
        Tgl_VA_deg_3.Visible = False
        Tgl_VA_deg_4.Visible = False

        For Each oDT As DataTable In Ary_GraphData(0).Tables
            strName = ""
            strName = oDT.TableName

            ' Example: table name "V1[V]" becomes "V1_V]", then "V1_V", giving "Tgl_V1_V"; a table
            ' without a matching toggle is simply ignored.
            strName = "Tgl_" + strName.Replace("[", "_").Replace("]", "")
            ' Searches all child containers, so toggles nested inside panels or tab pages are
            ' found; the first match is cast to CheckBox, and that cast throws if the control is
            ' another type.
            ctrls = Me.Controls.Find(strName, True)
            If ctrls.Length > 0 Then
                CType(ctrls(0), CheckBox).Visible = True
            End If

        Next
    End Sub


    Private Sub Tim_AutoPlay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_AutoPlay.Tick
        ' Prv_Flg_Close is False while a step runs and True afterwards; per its summary, it marks
        ' whether closing the form is allowed.
        Prv_Flg_Close = False
        Fnc_DisplayAutoPlay()
        Prv_Flg_Close = True
        ' A close requested while the step ran is carried out only after the step has finished.
        If Prv_Flg_IndicateClose = True Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The Static flag keeps its value across calls, so a tick that arrives while a previous step
    ''' is still running returns at once instead of stepping twice.
    ''' </summary>
    Private Sub Fnc_DisplayAutoPlay()
        '重複実行禁止
        Static flgExec As Boolean = False
        If flgExec = True Then
            Exit Sub
        End If
        flgExec = True

        ' On the last page, the cursor walks forward one record per tick until it reaches
        ' PageDataRecNum; then the timer stops and the toolbar is flipped back to its stopped
        ' state.
        If Hsc_FileDataRecSta.Value = Hsc_FileDataRecSta.Maximum Then
            '最後の画面 or ファイルのデータが１画面に収まる場合
            If CursorPos < PageDataRecNum Then
                Usc_HarmonicGraphMain.Btn_CursorForward.PerformClick()
            Else
                Tim_AutoPlay.Enabled = False
                Fnc_ChangeEnabled()
            End If
        Else
            Dim apcp As Integer
            'AutoPlay時のカーソル位置 = [%]
            apcp = CInt(Com6315.Env.GetValue("AutoPlayCurPos", "Value", "7"))
            'AutoPlay時のカーソル位置 = [レコード位置]
            Dim RecPos As Integer
            ' Example: PageDataRecNum 100 with apcp 7 gives 70. With 25 records the product is
            ' 17.5, and CInt rounds half to even, giving 18.
            RecPos = CInt(PageDataRecNum * (apcp / 10))
            If CursorPos < RecPos Then
                Usc_HarmonicGraphMain.Btn_CursorForward.PerformClick()
            Else
                ' Once the cursor has reached its target, it is pinned there and the page scrolls
                ' by one record per tick instead, so the cursor keeps a fixed place on screen.
                If CursorPos > RecPos Then
                    CursorPos = RecPos
                End If
                ' Only reached when Value is below Maximum, so the increment stays within the
                ' scroll bar's range.
                Hsc_FileDataRecSta.Value = Hsc_FileDataRecSta.Value + 1
                Fnc_DisplayDataFromFile(False)
            End If
        End If

        flgExec = False
    End Sub
    Private Sub Tsb_AutoPlayStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_AutoPlayStart.Click
        '停止中にしておく
        Fnc_ChangeEnabled()

        'ミリ秒で設定
        Dim Str_Sec As String = CyteVik.Mod_MCALKEWC.SelectedToolStripComboValue(Tsc_AutoPlaySpeed)
        ' The combo value is in seconds; for example, "3" gives 3000 ms. A non-numeric selection
        ' makes CInt throw.
        Tim_AutoPlay.Interval = CInt(Str_Sec) * 1000
        ' Clears any earlier close request so that a new run is not closed by its first tick.
        Prv_Flg_IndicateClose = False
        Tim_AutoPlay.Start()
    End Sub

    Private Sub Tsb_AutoPlayStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_AutoPlayStop.Click
        Tim_AutoPlay.Stop()
        Fnc_ChangeEnabled()
    End Sub
    ''' <summary>
    ''' Each call inverts the current state, so the toggles stay consistent only if every start is
    ''' matched by exactly one stop: either the Stop button or the end-of-data branch in
    ''' Fnc_DisplayAutoPlay.
    ''' </summary>
    Private Sub Fnc_ChangeEnabled()
        Tsb_DisplayFullScale.Enabled = Not (Tsb_DisplayFullScale.Enabled)
        Tsb_AutoPlayStart.Enabled = Not (Tsb_AutoPlayStart.Enabled)
        Tsb_AutoPlayStop.Enabled = Not (Tsb_AutoPlayStop.Enabled)
        Tsc_AutoPlaySpeed.Enabled = Not (Tsc_AutoPlaySpeed.Enabled)
        Tsc_ReportSkip.Enabled = Not (Tsc_ReportSkip.Enabled)
        Tsb_ReportSkip.Enabled = Not (Tsb_ReportSkip.Enabled)
        Tsb_CopyGraph.Enabled = Not (Tsb_CopyGraph.Enabled)
        Tsb_CopyList.Enabled = Not (Tsb_CopyList.Enabled)
        Tsb_PrintGraph.Enabled = Not (Tsb_PrintGraph.Enabled)
        Tsb_PrintList.Enabled = Not (Tsb_PrintList.Enabled)
    End Sub

    ''' <summary>
    ''' Returns the value of the first entry whose section and key both match. When none exists, it
    ''' stores the default through Fnc_AddNew and returns it, so later lookups find the stored
    ''' value.
    ''' </summary>
    Private Function Fnc_GetValue(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Def As String) As String
        Dim Flg_Exist As Boolean = False
        Dim iCnt As Integer

        Fnc_GetValue = ""
        For iCnt = 0 To Prv_CntData - 1
            If Prv_IniData(iCnt).Section = Arg_Sec And Prv_IniData(iCnt).Key = Arg_Key Then
                Fnc_GetValue = Prv_IniData(iCnt).Value
                Flg_Exist = True
                Exit For
            End If
        Next

        '存在しない場合は追加する。
        If Flg_Exist = False Then
            Fnc_AddNew(Arg_Sec, Arg_Key, Arg_Def)
            Fnc_GetValue = Arg_Def
        End If
    End Function

    ''' <summary>
    ''' Inserts the entry right after the last entry of the same section, shifting later entries
    ''' down one place, or appends it when the section is new. It does not check for an existing
    ''' key, so callers must do that first, as Fnc_GetValue does.
    ''' </summary>
    Protected Sub Fnc_AddNew(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Val As String)
        Dim iCnt As Integer
        Dim SecIndex As Integer = -1

        ' Example: [A.k1, A.k2, B.k1] with A.k3 added gives SecIndex 1, then 2. B.k1 moves to
        ' index 3, A.k2 is copied onto index 2 and then overwritten, giving [A.k1, A.k2, A.k3,
        ' B.k1].
        For iCnt = 0 To Prv_CntData - 1
            If Prv_IniData(iCnt).Section = Arg_Sec Then
                SecIndex = iCnt
            End If
        Next iCnt
        ' Upper bound Prv_CntData gives room for exactly one more entry; this relies on
        ' Prv_CntData matching the number of entries in use.
        ReDim Preserve Prv_IniData(Prv_CntData)

        If SecIndex <> -1 Then
            'セクションが既に定義されている場合は、そのセクションに追記する。
            SecIndex = SecIndex + 1
            ' Copies from the end backwards so that no entry is overwritten before it has been
            ' moved.
            For iCnt = Prv_CntData To SecIndex Step -1
                Prv_IniData(iCnt).Section = Prv_IniData(iCnt - 1).Section
                Prv_IniData(iCnt).Key = Prv_IniData(iCnt - 1).Key
                Prv_IniData(iCnt).Value = Prv_IniData(iCnt - 1).Value
            Next iCnt
        Else
            '末尾に追加する。
            SecIndex = Prv_CntData
        End If

        Prv_IniData(SecIndex).Section = Arg_Sec
        Prv_IniData(SecIndex).Key = Arg_Key
        Prv_IniData(SecIndex).Value = Arg_Val
        Prv_CntData = Prv_CntData + 1
    End Sub

    Private Sub Tsb_ReportSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_ReportSkip.Click
        Dim Flg_Continue As Boolean = True
        Dim FlgCancel As Boolean = False
        Dim iSkip As Integer
        Dim RetCode As Integer

        ' The MDI parent stays disabled while the packing runs and is enabled again at the end of
        ' the handler.
        CType(MdiParent, Mdi_FSHMMAIN).Enabled = False

        iSkip = CInt(CyteVik.Mod_MCALKEWC.SelectedToolStripComboValue(Tsc_ReportSkip))
        Dim sSb As New StringBuilder(Com6315.Env.PathApplication)

        iSkip = CInt(CyteVik.Mod_MCALKEWC.SelectedToolStripComboValue(Tsc_ReportSkip))
        ' A skip above 1 rebuilds the "int" file of every data file through IntervalDataPack, even
        ' when the same skip is already active.
        If iSkip > 1 Then
            'ファイル毎の処理（メッセージ出力含む）
            For iCnt As Integer = 0 To Ary_DataFile.Length - 1
                Dim filenameWrite As StringBuilder = _
                    New StringBuilder(Path.ChangeExtension(Ary_DataFile(iCnt).FileName, My.Resources.ConstMeasureExt))
                Dim filenameRead As StringBuilder = _
                    New StringBuilder(Path.ChangeExtension(Ary_DataFile(iCnt).FileName, "int"))

                RetCode = CyteVik.Mod_MCALKEWC.IntervalDataPack( _
                    sSb, iSkip, filenameWrite, Ary_DataFile(iCnt).MeasureData.HeadInfo.START_POS, _
                    Ary_DataFile(iCnt).RecSize, Com6315.GraphDataName.Count() - 2, filenameRead, 0)
                ' Cancellation and other failures both stop the loop; FlgCancel only chooses which
                ' message is shown.
                If RetCode <> Mod_MCALKEWC.ApplicationResult.Application_Success Then
                    If RetCode = Mod_MCALKEWC.ApplicationResult.Application_Cancel Then
                        Flg_Continue = False
                        FlgCancel = True
                        Exit For
                    End If
                    Flg_Continue = False
                    Exit For
                End If
            Next
        End If


        If Flg_Continue = False Then
            If FlgCancel Then
                MessageBox.Show(My.Resources.ExecuteCancel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.ReportSkipError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' After any failure, the skip falls back to 1, and the combo is reset to match.
            iSkip = 1

            Tsc_ReportSkip.SelectedIndex = CyteVik.Mod_MCALKEWC.IndexOfToolStripCombobox(Tsc_ReportSkip, "1")

        End If
        ' Switches every data file between its measurement extension (skip 1) and "int" (any other
        ' skip), then reloads; when the skip is unchanged, nothing is reloaded.
        If iSkip <> ReportSkip Then
            Dim Str_Nam As String
            ReportSkip = iSkip
            For iCnt As Integer = 0 To Ary_DataFile.Length - 1
                Select Case iSkip
                    Case 1
                        Str_Nam = Path.ChangeExtension(Ary_DataFile(iCnt).FileName, My.Resources.ConstMeasureExt)
                    Case Else
                        Str_Nam = Path.ChangeExtension(Ary_DataFile(iCnt).FileName, "int")
                End Select
                Ary_DataFile(iCnt).FileName = Str_Nam
            Next
            RefreshData(False)
        End If

        CType(MdiParent, Mdi_FSHMMAIN).Enabled = True

    End Sub

    ''' <summary>選択状態にしている測定データの格納ファイル名称をセットする</summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub Tgl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Tgl_V1_V.CheckedChanged, Tgl_V2_V.CheckedChanged, Tgl_V3_V.CheckedChanged, _
                Tgl_A1_A.CheckedChanged, Tgl_A2_A.CheckedChanged, Tgl_A3_A.CheckedChanged, Tgl_A4_A.CheckedChanged, _
                Tgl_P1_W.CheckedChanged, Tgl_P2_W.CheckedChanged, Tgl_P3_W.CheckedChanged, _
                Tgl_P_W_1.CheckedChanged, Tgl_P1_W_1.CheckedChanged, Tgl_P2_W_1.CheckedChanged, _
                Tgl_P_W_2.CheckedChanged, Tgl_P1_W_2.CheckedChanged, Tgl_P2_W_2.CheckedChanged, _
                Tgl_P_W_3.CheckedChanged, Tgl_P_W_4.CheckedChanged, Tgl_P_W.CheckedChanged, _
                Tgl_V1_deg.CheckedChanged, Tgl_V2_deg.CheckedChanged, Tgl_V3_deg.CheckedChanged, _
                Tgl_A1_deg.CheckedChanged, Tgl_A2_deg.CheckedChanged, Tgl_A3_deg.CheckedChanged, Tgl_A4_deg.CheckedChanged, _
                Tgl_VA_deg.CheckedChanged, Tgl_VA1_deg.CheckedChanged, Tgl_VA2_deg.CheckedChanged, Tgl_VA3_deg.CheckedChanged, _
                Tgl_VA_deg_1.CheckedChanged, Tgl_VA1_deg_1.CheckedChanged, Tgl_VA2_deg_1.CheckedChanged, _
                Tgl_VA_deg_2.CheckedChanged, Tgl_VA1_deg_2.CheckedChanged, Tgl_VA2_deg_2.CheckedChanged, _
                Tgl_VA_deg_3.CheckedChanged, Tgl_VA_deg_4.CheckedChanged

        ' Only a toggle becoming checked records a file name; unchecking leaves the last target
        ' unchanged.
        Dim tgl As CheckBox = DirectCast(sender, CheckBox)
        If tgl.Checked = False Then
            ' do nothing
        Else
            Prv_TargetFileName = CType(tgl.Tag, String)
            ' Stores the name three parents up, so that switching tabs, which reads the selected
            ' TabPage's Tag, restores it when the toggle sits three levels below its tab page;
            ' changing that nesting changes which control receives the Tag.
            tgl.Parent.Parent.Parent.Tag = Prv_TargetFileName
        End If
    End Sub
    Private Sub Tab_DataList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_DataList.SelectedIndexChanged
        Dim tab As TabPage = Tab_DataList.SelectedTab
        Prv_TargetFileName = CType(tab.Tag, String)
    End Sub


    ''' <summary>
    ''' Zero-based column positions, in the order listed.
    ''' </summary>
    Private Enum Enm_Column As Integer

        ''' <summary>年月日</summary>
        COL_DATE = 0

        ''' <summary>時刻</summary>
        COL_TIME

        ''' <summary>経過時間</summary>
        COL_ELAPSED_TIME

        ''' <summary>CH</summary>
        COL_CHANNEL

        ''' <summary>係数</summary>
        COL_COEFFICIENT

        ''' <summary>バイナリサイズ</summary>
        COL_BINARY_SIZE

        ''' <summary>データ位置</summary>
        COL_DATA_POSITION

    End Enum


    Public Enum Enm_FileInfo As Integer
        TableName                   '0
        ColumnsCount                '1
        HeaderLength                '2
        RecordLength                '3
    End Enum

#Region " Temporary file writer for .hm graph data "

    ''' <summary>
    ''' Writes one Shift-JIS text file per table, named CONST_HM_TEMP plus the table name and the
    ''' measurement extension. cols, hlen and rlen stay -1 until known; hlen ends up as the number
    ''' of column names, and the other two are fixed by the first row.
    ''' </summary>
    Private Class Clz_TempFileWriter
        Friend path As String
        Friend fname As String
        Friend tname As String
        Friend cols As Integer = -1
        Friend hlen As Integer = -1
        Friend rlen As Integer = -1
        Friend sw As StreamWriter
        Friend sb As New StringBuilder(4096)

        Private Const CONST_HM_FORMAT As String = "0.000000E+00"

        ''' <summary>
        ''' Any exception while opening or writing the header is swallowed; if the file could not be
        ''' opened, sw stays Nothing.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal tname As String, ByVal colnames As String())
            Dim column_name As String
            Me.tname = tname
            fname = CONST_HM_TEMP + tname + "." + My.Resources.ConstMeasureExt
            Me.path = path + IO.Path.DirectorySeparatorChar + fname
            hlen = 0
            Try
                sw = New IO.StreamWriter(Me.path, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"), 4096)
                ' Pads with up to 14 spaces and then cuts to CONST_FILENAME_LEN characters, so
                ' longer names are truncated.
                sw.Write((fname + "              ").Substring(0, CONST_FILENAME_LEN))
                sw.Write(vbCrLf)
                For Each column_name In colnames
                    sw.Write(column_name + ",")
                    hlen += 1
                Next
                sw.Write(vbCrLf)
            Catch ex As Exception
                ' do nothing
            End Try
        End Sub

        ''' <summary>
        ''' Appends one CSV row to the buffer: header strings first, then each value in exponent
        ''' form, each followed by a comma and the row ended by CRLF.
        ''' </summary>
        Public Sub Write(ByVal header As String(), ByVal data As Double())
            Dim str, temp As String, val As Double
            Dim fmt As String = Mod_MCALUTIL.Utl_LocalizeDecSepa(CONST_HM_FORMAT)

            For Each temp In header
                sb.Append(temp)
                sb.Append(","c)
            Next
            For Each val In data
                ' Zero and positive values get an explicit "+", and negatives carry their own "-".
                ' Example: 12.5 gives "+1.250000E+01,", and -0.003 gives "-3.000000E-03,".
                If 0 <= val Then
                    sb.Append("+"c)
                End If
                str = Format(val, CONST_HM_FORMAT)
                str = Mod_MCALUTIL.Utl_UnlocalizeDecSepa(str)
                sb.Append(str)
                sb.Append(","c)
            Next
            sb.Append(vbCrLf)
            ' Column count and row length come from the first row only; the buffering below
            ' assumes the later rows are no longer than that.
            If cols < 0 Then
                cols = header.Length + data.Length
            End If
            If rlen < 0 Then
                rlen = sb.Length
            End If
            ' Writes the buffer out when another row of rlen might not fit. Example: capacity 4096
            ' and rlen 100 flush once the buffer holds 3996 or more characters.
            If sb.Capacity - rlen <= sb.Length Then
                sw.Write(sb.ToString())
                sw.Flush()
                sb.Length = 0
            End If
        End Sub

        ''' <summary>
        ''' Writes out any rows still buffered before closing; errors are swallowed, and the writer
        ''' cannot be used after this call.
        ''' </summary>
        Public Sub Close()
            Try
                If 0 < sb.Length Then
                    sw.Write(sb.ToString())
                    sb.Length = 0
                End If
                sw.Close()
            Catch ex As Exception
                ' do nothing
            End Try
        End Sub
    End Class

#End Region

End Class
