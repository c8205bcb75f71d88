' Loads the graph rows for one or more measurement data files and, when there are two or more
' files, builds a summed table from them. It also moves the shared cursor line and the data-list
' selections, renders the graph area into one bitmap, and runs the wiring-edit dialog. It also
' records the run mode and file names, resets per-session state, handles the closing prompts and
' starts or ends serial communication with the meters. Fnc_Initialize must run before
' Fnc_GetDataPart, because it creates Prv_GraphDataSum and its empty GRAPH_DATA table, which the
' summing code fills. SetRunMode supplies Prv_Ary_Meter, which Fnc_SyncInitialize and
' Fnc_CommunicateEnd then walk port by port. The FormClosing handler ties the pieces together: its
' merge and sync dialogs decide Pub_StopSync on the MDI parent, and only then do the timers stop
' and communication and files close.
Imports System.IO
Imports CyteVik.Mod_MCALUTIL
Imports CyteVik.Mod_MCALSRPT
Imports CyteVik.Mod_MCALKEWC

Partial Public Class Frm_FSVWMAIN
    Inherits System.Windows.Forms.Form

    'コントロール---------------------------------------------------------

    'パブリック
    'ローカル-------------------------------------------------------------

    '変数---------------------------------------------------------------


    'ファイル入/出力

    'メンバー変数---------------------------------------------------------------

    Private Prv_Ary_Meter() As Cls_CSALSRPT             'シリアルポート通信クラス
    ''' <summary>
    ''' These three strings are stored as received by SetRunMode and are not parsed anywhere in this
    ''' code.
    ''' </summary>
    Private Prv_DemandMeasureCycle As String                '需要電力計測周期
    Private Prv_DemandWarningCycle As String                '需要警告出力周期
    Private Prv_MachineInterval As String                   'マシンインターバル

    'シンク用ローカル---------------------------------
    Private Prv_Ary_SyncPartner() As String                 '同期するパートナーのシリアル文字列
    ''' <summary>
    ''' Fnc_Initialize sets this to True.
    ''' </summary>
    Private Prv_Flg_Write As Boolean                        '書込中フラグ

    Private Prv_Idx_Wiring() As Integer                     '結線インデックス

    'ローカル ファイル管理用
    Private Prv_Ary_RealFileName() As String               'リアル用ファイル名称
    ''' <summary>
    ''' Fnc_Initialize resets the real-time file arrays to empty, the sequence number to 1 and the
    ''' record number to 0.
    ''' </summary>
    Private Prv_Ary_RealStream() As StreamWriter           'リアル用ファイルストリーム
    Private Prv_Ary_RealSecureSize() As Long               'リアル用ファイル切り替え用容量
    Private Prv_Int_RealSeqNo As Integer                   'リアルシーケンス番号
    Private Prv_Int_RealRecNo As Integer                   'リアルレコード番号

    ''' <summary>
    ''' Fnc_Initialize resets the cut-file arrays to empty, the rotation number to 1, and the
    ''' rotation length and record number to 0.
    ''' </summary>
    Private Prv_Ary_CutStream() As StreamWriter            'カット用ファイルストリーム
    Private Prv_Ary_CutBuff() As String                    'カット用バッファー
    Private Prv_Ary_CutSecureSize() As Long                'カット用ファイル切り替え用容量
    Private Prv_Int_CutRotationNo As Integer               'カットローテーション番号
    Private Prv_Int_CutRotationLen As Integer              'カットローテーションサイズ
    Private Prv_Int_CutRecNo As Integer                    'カットレコード番号

    'データファイル終了メッセージボックス制御フラグ
    Private Prv_Flg_Close As Boolean
    ''' <summary>
    ''' Prv_Flg_Close decides in FormClosing whether the form really closes; when it is False the
    ''' close is cancelled and Prv_Flg_IndicateClose is set back to True. Both start True in
    ''' Fnc_Initialize.
    ''' </summary>
    Private Prv_Flg_IndicateClose As Boolean

    'サムデータ

    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)
        ' Fills each file's GRAPH_DATA table with Arg_RecCnt records from Arg_StaPos. With two or
        ' more files it then rebuilds Prv_GraphDataSum, one row per row of file 0, holding the
        ' column-wise totals of all files.
        Dim Ary_Subject() As String                         '主項目配列
        Dim Ary_DefVal() As String                          '初期値配列

        ' Empty arrays (Length 0) until one of the two column layouts below is chosen.
        ReDim Ary_Subject(-1)
        ReDim Ary_DefVal(-1)

        Dim DatUnit1d, DatUnit2d As Double
        Dim DatRow As DataRow
        Dim Nullcheck, SumNullcheck As Boolean
        Dim FileIdx As Integer
        Dim MeasIdx As Integer
        Dim SumIdx As Integer
        Dim CutSubTotal As Integer
        Dim CutSubGraph As Integer

        Dim DemandVal1 As String
        Dim DemandVal2 As String
        Dim DemandUnit As String
        Dim SumIdxSourceName As Integer
        ' Index FileIdx of Ary_GraphData receives the rows of the same index in Ary_DataFile, so
        ' both arrays must have matching entries.
        For FileIdx = 0 To Ary_DataFile.Length - 1                                  '

            'グラフデータ(生データ)の取得
            Ary_DataFile(FileIdx).GetDataPart(Arg_StaPos, Arg_RecCnt, Ary_GraphData(FileIdx).Tables("GRAPH_DATA"), True, FileIdx)

        Next

        '2台の場合サムデータを作成する
        If Ary_DataFile.Length >= 2 Then

            '間隔の取得(データ件数を取得するため、ファイルインデックスは0で問題ない)
            Dim Interval As String = Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL
            ' Only the first space-separated token of the header interval is used to pick the
            ' layout.
            Dim AryIntervalString() As String = Interval.Split(CChar(" "))

            ' In run modes 1 and 2 the 12-column layout is forced, whatever interval the header
            ' holds.
            If RunMode = 1 OrElse RunMode = 2 Then
                '瞬時は配列"1"としてそれ以降の処理を行う
                AryIntervalString(0) = "1"
            End If

            ' Token "1" selects 12 columns with averages only; any other token selects 18 columns,
            ' adding MAX and MIN for P, S and Q. Ary_DefVal lists the same number of entries in
            ' the same order, because a subject's position is used to fetch its format pattern for
            ' FormatMeasureNumber. As both arrays have equal length, CutSubTotal below always
            ' comes to 3, and CutSubGraph to 11 or 17.
            If AryIntervalString(0) = "1" Then
                Ary_Subject = "DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(CChar(","))
                Ary_DefVal = "2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00".Split(CChar(","))
            Else
                Ary_Subject = "DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(CChar(","))
                Ary_DefVal = "2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00".Split(CChar(","))
            End If

            '瞬時データ1列目を作成する(ヘッダー、日付、時間のみ)
            If SettingDisplaySumTab Then
                ' Receives the same first token, or "1" when the run mode forced it.
                Usc_DataListSum.InitializeDataListSum(AryIntervalString(0))
            End If

            '需要電力を示す配列の個数を調べる
            '個数 = (表示データ数 - (Ary_DefVal.length - 3)) + 3
            CutSubTotal = Ary_Subject.Length - (Ary_DefVal.Length - 3)
            '表示データ数 = 総データ数 - 「日付・時間・EPタイム」
            CutSubGraph = Ary_Subject.Length - 1

            ' Last row index of file 0. The sum table gets exactly as many rows as file 0 holds;
            ' rows that exist only in a later file are not added.
            Dim AryMaxCount As Integer = Ary_GraphData(0).Tables("GRAPH_DATA").Rows.Count - 1

            '他のデータフォーマットのテーブルを作成する
            If Prv_GraphDataSum.Tables("GRAPH_DATA").Columns.Count <= 0 Then
                'データフォーマットの作成
                For Each itm In Ary_Subject
                    ' Columns are created only when the table has none, so the column set fixed by
                    ' the first call is kept. Later calls just clear the rows.
                    If Not String.IsNullOrEmpty(itm) Then Prv_GraphDataSum.Tables("GRAPH_DATA").Columns.Add(itm)
                Next
            Else
                'データの削除
                Prv_GraphDataSum.Tables("GRAPH_DATA").Rows.Clear()
            End If

            '必要なレコ－ド数の作成
            For SumIdx = 0 To AryMaxCount
                ' Each sum row starts as a copy of file 0's row for every subject column that file
                ' 0 has. Columns file 0 lacks stay DBNull.
                DatRow = Prv_GraphDataSum.Tables("GRAPH_DATA").NewRow()
                For Each itm In Ary_Subject
                    If Not String.IsNullOrEmpty(itm) And Ary_GraphData(0).Tables("GRAPH_DATA").Columns.Contains(itm) Then
                        DatRow(itm) = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(SumIdx)(itm)
                    End If
                Next
                Prv_GraphDataSum.Tables("GRAPH_DATA").Rows.Add(DatRow)
            Next
            ' Commits the added rows, so the table holds them as unchanged before the totals are
            ' written in.
            Prv_GraphDataSum.Tables("GRAPH_DATA").AcceptChanges()

            ' Files from index 1 on are added onto the running total, so with three files a cell
            ' becomes file0 + file1 + file2.
            For FileIdx = 1 To Ary_DataFile.Length - 1

                ' Last row index of the file being added, used to stop at the shorter of the two
                ' tables.
                MeasIdx = Ary_GraphData(FileIdx).Tables("GRAPH_DATA").Rows.Count - 1

                For SumIdx = 0 To AryMaxCount

                    ' When this file has fewer rows than file 0, the remaining sum rows keep the
                    ' total built so far.
                    If SumIdx > MeasIdx Then
                        Exit For
                    End If

                    For Each itm In Ary_Subject
                        If Not String.IsNullOrEmpty(itm) Then
                            ' The current total is read back as text and re-parsed, and the
                            ' Boolean from Utl_TryParseDouble decides which operands count.
                            DemandVal1 = Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(SumIdx)(itm).ToString()
                            Nullcheck = Utl_TryParseDouble(DemandVal1, DatUnit1d)
                            ' A column this file does not have is treated like an unparsable
                            ' value, so the total is kept as it is.
                            If Ary_GraphData(FileIdx).Tables("GRAPH_DATA").Columns.Contains(itm) Then
                                DemandVal2 = Ary_GraphData(FileIdx).Tables("GRAPH_DATA").Rows(SumIdx)(itm).ToString()
                                SumNullcheck = Utl_TryParseDouble(DemandVal2, DatUnit2d)
                            Else
                                SumNullcheck = False
                            End If

                            ' The subject's position gives its format pattern; for example
                            ' AVG_P[W] is at index 3 and uses +0.000E+00.
                            SumIdxSourceName = Array.IndexOf(Ary_Subject, itm)

                            DemandUnit = Ary_DefVal(SumIdxSourceName)

                            '合計
                            If Nullcheck And SumNullcheck Then
                                ' Both values parse, so they are summed; e.g. 1.5 and 2.25 give
                                ' 3.75, written in the column's pattern. If only one parses, that
                                ' value alone is reformatted. If neither parses, the cell is left
                                ' untouched.
                                Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(SumIdx)(itm) = FormatMeasureNumber(DatUnit1d + DatUnit2d, DemandUnit)
                            ElseIf Nullcheck And Not SumNullcheck Then
                                Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(SumIdx)(itm) = FormatMeasureNumber(DatUnit1d, DemandUnit)
                            ElseIf Not Nullcheck And SumNullcheck Then
                                Prv_GraphDataSum.Tables("GRAPH_DATA").Rows(SumIdx)(itm) = FormatMeasureNumber(DatUnit2d, DemandUnit)
                            End If

                        End If
                    Next

                Next
            Next

        End If

    End Sub

    '---------------------------------------------------------------------
    '   機能説明
    '       カーソル表示処理
    '--------------------------------------------------------------------- 
    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)

        ' Arg_CursorPos is a 1-based record position: row Arg_CursorPos - 1 is shown, so position
        ' 1 selects row 0. The method sets the cursor on every graph cell, slides Pic_LinePoint
        ' over the chart head, shows the date and time, and selects the matching data-list rows.
        Dim ScPoint As Point
        Dim ClPoint As Point
        Dim CellCtl As CyteVik.Usc_GraphCell
        Dim Chart As System.Windows.Forms.DataVisualization.Charting.Chart

        'データが存在しない場合は、処理をしない
        If Arg_CursorPos = -1 Then
            ' -1 marks that no data is loaded, so nothing is moved.
            Exit Sub
        End If

        If Ary_GraphData.Length > 0 Then
            'すべてのCellのCursorPosを設定する。
            For Each CellCtl In Usc_GraphMain.Flp_Body.Controls
                ' Every child of Flp_Body is treated as a Usc_GraphCell by this loop.
                CellCtl.CursorPos() = Arg_CursorPos
            Next

            'カーソル線表示
            'GraphにかかるカーソルNoの位置にカーソルを移動。
            Chart = Usc_GraphMain.Cht_GraphHead

            Try

                ' The X-axis value is turned into a chart pixel, then into screen coordinates,
                ' then into Usc_GraphMain client coordinates, so the marker lines up with the
                ' chart even though the two controls have different origins.
                ClPoint.X = CInt(Chart.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_CursorPos))
                ClPoint.Y = 0
                ScPoint = Chart.PointToScreen(ClPoint)
                ClPoint = Usc_GraphMain.PointToClient(ScPoint)

                ClPoint.X = ClPoint.X
                ' Only X follows the cursor; the marker keeps its current vertical position.
                ClPoint.Y = Pic_LinePoint.Top
                Pic_LinePoint.Location = ClPoint

            Catch ex As Exception
                ' A failed conversion is logged and the method goes on to update the label and
                ' lists.
                SystemLog("Fnc_DisplayCursor[Exception]" & Arg_CursorPos)
                SystemLog(ex.ToString())
            End Try

            'カーソル位置の日付、時間表示
            Try
                ' Splitting "DATE,TIME," gives "DATE", "TIME" and an empty third item, so indexes
                ' 0 and 1 name the DATE and TIME columns of file 0. Any failure, such as a
                ' position past the last row, blanks the label.
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CChar(","))(0)).ToString() & " " & _
                                                                                      Ary_GraphData(0).Tables("GRAPH_DATA").Rows(Arg_CursorPos - 1)("DATE,TIME,".Split(CChar(","))(1)).ToString()
            Catch ex As Exception
                Usc_GraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try

            ' The lists take the same zero-based row index; the sum list is updated only when its
            ' tab is shown.
            Usc_DataList1.SetRowPosition(Arg_CursorPos - 1)
            Usc_DataList2.SetRowPosition(Arg_CursorPos - 1)
            If SettingDisplaySumTab Then
                Usc_DataListSum.SetRowPosition(Arg_CursorPos - 1)
            End If
        End If
    End Sub

    '---------------------------------------------------------------------
    '   機能説明
    '       引数のGraphカーソル位置に対応する場所のScreen位置を求める。 
    '---------------------------------------------------------------------
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Point

        ' Does the same value-to-pixel step as the cursor display, but stops at screen
        ' coordinates, with Y at the chart's top edge (client Y 0). No exception is caught here.
        Dim ScPoint As Point
        Dim ClPoint As Point
        Dim Chart As System.Windows.Forms.DataVisualization.Charting.Chart

        'GraphにかかるカーソルNoの位置にカーソルを移動。
        Chart = Usc_GraphMain.Cht_GraphHead

        ClPoint.X = CInt(Chart.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos))
        ClPoint.Y = 0
        ScPoint = Chart.PointToScreen(ClPoint)
        Return ScPoint
    End Function

    '=========================================================================================
    '   機能説明
    '       　グラフを画像にする
    '   戻り値
    '           グラフ部だけを貼り付けたImage
    '=========================================================================================
    Private Function Fnc_MakeGraphImage() As Bitmap

        ' Stacks the header panel and then every visible graph cell, ordered by their Top values,
        ' onto one white bitmap. The caller owns the returned bitmap.
        Dim BaseImage As Bitmap
        Dim InitPos As Integer
        Dim BmpHeight As Integer
        Dim SoftImage, DtlImage As Bitmap
        Dim GraphicsObj As Graphics
        Dim DisplayList As New SortedList(Of Integer, Control)

        Dim totalHeight As Integer = 0
        Dim controlTopAry As Integer = 0
        Dim ControlTops As Integer = 0
        Dim CellCtl, CCtl As CyteVik.Usc_GraphCell
        ' Every child of Flp_Body is cast to Usc_GraphCell.
        For Each CCtl In Usc_GraphMain.Flp_Body.Controls
            'Visibleプロパティがfalseだと描画されないため、ここで判断する
            If CCtl.Visible = True Then
                controlTopAry = CCtl.Top()
                totalHeight = totalHeight + CCtl.Height
                ' Hidden cells are left out because they would not draw. Cells are keyed by Top,
                ' so two visible cells with the same Top would make SortedList.Add throw.
                DisplayList.Add(controlTopAry, CCtl)
            End If
        Next
        ' Example: a 40-pixel header and visible cells of 200 and 150 pixels give a 390-pixel-high
        ' image, as wide as Usc_GraphMain.
        BmpHeight = totalHeight + Usc_GraphMain.Pnl_Head.Height
        BaseImage = New Bitmap(Usc_GraphMain.Width, BmpHeight)
        GraphicsObj = Graphics.FromImage(BaseImage)
        GraphicsObj.Clear(Color.White)
        InitPos = 0

        'カーソル押下ボタンの非表示制御
        Usc_GraphMain.Btn_CursorForward.Visible = False
        ' The cursor buttons are hidden before the header is captured, so they do not appear in
        ' the image; they are shown again only when RunMode is 0.
        Usc_GraphMain.Btn_CursorBack.Visible = False

        '全体のヘッダー部分
        SoftImage = New Bitmap(Usc_GraphMain.Pnl_Head.Width, Usc_GraphMain.Pnl_Head.Height)
        ' The header is drawn at offset 0, and InitPos then advances by its height.
        Usc_GraphMain.Pnl_Head.DrawToBitmap(SoftImage, New Rectangle(0, 0, SoftImage.Width, SoftImage.Height))
        GraphicsObj.DrawImage(SoftImage, CInt(0), CInt(InitPos), SoftImage.Width, SoftImage.Height)
        SoftImage.Dispose()
        InitPos = InitPos + Usc_GraphMain.Pnl_Head.Height

        'カーソル押下ボタンの表示制御
        If RunMode = 0 Then         ' ラン中でなければ
            Usc_GraphMain.Btn_CursorForward.Visible = True
            Usc_GraphMain.Btn_CursorBack.Visible = True
        End If

        ControlTops = 0

        For Each kvp As KeyValuePair(Of Integer, Control) In DisplayList
            ' Visible cells are moved to child indexes 0, 1, 2… in Top order, so the flow panel
            ' order matches the image order.
            Usc_GraphMain.Flp_Body.Controls.SetChildIndex(kvp.Value, ControlTops)
            CellCtl = CType(kvp.Value, CyteVik.Usc_GraphCell)
            ' Each cell's buttons are hidden for its capture and restored right after.
            CellCtl.VisibleButtons = False
            DtlImage = New Bitmap(CellCtl.Width(), CellCtl.Height())
            CellCtl.DrawToBitmap(DtlImage, New Rectangle(0, 0, DtlImage.Width, DtlImage.Height))
            GraphicsObj.DrawImage(DtlImage, CInt(0), CInt(InitPos), DtlImage.Width, DtlImage.Height)
            DtlImage.Dispose()

            InitPos = InitPos + CellCtl.Height()
            CellCtl.VisibleButtons = True
            ControlTops = ControlTops + 1
        Next

        ' Only the drawing surface is released; BaseImage is returned to the caller.
        GraphicsObj.Dispose()

        Return BaseImage

    End Function

    ''' <summary>
    ''' Opens the wiring dialog for Arg_SubCategory. On OK it reloads each graph cell's display
    ''' dictionary per file, redraws the cells using file 0's header settings, rebuilds the
    ''' data-list columns and saves the view wiring.
    ''' </summary>
    Private Sub Fnc_DisplayEdit(ByVal Arg_SubCategory As String)
        Dim Frm As Frm_FSDLEGRA
        Dim Usc As Usc_FSDLEGRA
        Dim Collabel As System.Windows.Forms.Control
        Dim FileIdx As Integer
        Dim Str_MeasureInterval() As String
        Dim Existence As Boolean

        Existence = False
        If Existence = False Then
            Frm = New Frm_FSDLEGRA
            Usc = New Usc_FSDLEGRA

            Frm.CallMdi = CType(MdiParent, Mdi_FSVWMAIN)
            Usc.CallMdi = CType(MdiParent, Mdi_FSVWMAIN)

            Frm.SubCategoryCode = Arg_SubCategory

            '結線を複数設定する
            For FileIdx = 0 To Math.Min(Ary_DataFile.Length - 1, 1)
                Frm.Wiring(FileIdx) = Ary_DataFile(FileIdx).MeasureData.HeadInfo.WIRING(0)
                Usc.Wiring = Ary_DataFile(FileIdx).MeasureData.HeadInfo.WIRING(0)
            Next

            ' Any result other than OK skips the whole refresh.
            If Not Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Existence = True
            End If
            ' Both dialog objects are released whether or not OK was chosen.
            Frm.Dispose()
            Usc.Dispose()
        End If

        If Existence = False Then
            Dim CellCtl As CyteVik.Usc_GraphCell
            ' Every child of Flp_Body is cast to Usc_GraphCell.
            For Each Collabel In Usc_GraphMain.Flp_Body.Controls

                CellCtl = CType(Collabel, CyteVik.Usc_GraphCell)
                For FileIdx = 0 To Ary_DataFile.Length - 1
                    ' Each file index gets its own dictionary, looked up by the first wiring entry
                    ' of that file's header.
                    CellCtl.SetDicGraphDisplay(FileIdx, CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(FileIdx).MeasureData.HeadInfo.WIRING(0)))
                Next
                ' Interval, ranges and sensor type come from file 0 for every cell.
                CellCtl.RefreshGraph(True, Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, Ary_DataFile(0).MeasureData.HeadInfo.VOLT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.CURRENT_RANGE, Ary_DataFile(0).MeasureData.HeadInfo.SENSOR_TYPE, Nothing, Nothing)
            Next

            For FileIdx = 0 To Ary_DataFile.Length - 1
                ' File 0 feeds the first list and file 1 the second; files at index 2 or higher
                ' get no list.
                Select Case FileIdx
                    Case 0
                        Usc_DataList1.DisplayDataListColumn(CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(FileIdx).MeasureData.HeadInfo.WIRING(0)), GraphCodeInfoName(0))
                    Case 1
                        Usc_DataList2.DisplayDataListColumn(CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(FileIdx).MeasureData.HeadInfo.WIRING(0)), GraphCodeInfoName(0))
                        '2台目の表示初期化　チェック
                        If SettingDisplaySumTab Then
                            '間隔の取得(データ件数を取得するため、ファイルインデックスは0で問題ない)
                            Str_MeasureInterval = Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL.Split(CChar(" "))

                            ' The sum list needs the dictionaries of both files and the first
                            ' interval token, so it is rebuilt only when index 1 exists and the
                            ' sum tab is shown.
                            Usc_DataListSum.DisplayDataListColumnSum(CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)), CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(1).MeasureData.HeadInfo.WIRING(0)), Str_MeasureInterval(0))
                        End If
                End Select
            Next

            'View結線を設定する
            CType(MdiParent, Mdi_FSVWMAIN).ViewWiringIni.Save(GraphCodeInfoName(0), "")

        End If

    End Sub

#Region "                           再生制御関連メソッド "
    '=========================================================================================
    '   機能説明
    '       再生制御関連メソッド
    '       再生制御に必要な各クラスの情報をセットする。
    '       runMode  　指定された実行モードをセットする。
    '                   0:再生中
    '                   1:リアル
    '                   2:スリープ
    '                       
    '   引数　
    '           Arg_RunMode         :実行モード
    '           Arg_DataFolderName  :データファイルのファルダパス
    '           Arg_DataFileName    :データファイル名
    '
    '=========================================================================================
    Public Sub SetRunMode(ByVal Arg_RunMode As Integer, ByVal Arg_DemandMeasureCycle As String, ByVal Arg_DemandWarningCycle As String, ByVal Arg_MachineInterval As String, ByRef Arg_Meter() As Cls_CSALSRPT, ByVal Arg_DataFolderName As String, ByVal Arg_DataFileName As String, ByVal Arg_IniFileName As String)

        ' Arrays are reference types, so Prv_Ary_Meter refers to the caller's array itself.
        ' Fnc_SyncInitialize and Fnc_CommunicateEnd later walk it.
        RunMode = Arg_RunMode
        Prv_DemandMeasureCycle = Arg_DemandMeasureCycle
        Prv_DemandWarningCycle = Arg_DemandWarningCycle
        Prv_MachineInterval = Arg_MachineInterval
        Prv_Ary_Meter = Arg_Meter
        DataFolderName = Arg_DataFolderName
        DataFileName = Arg_DataFileName
        IniFileName = Arg_IniFileName

        'カーソルの設定(リアル・スリープ中はカーソルを操作させない)
        Select Case RunMode

            ' Real-time (1) and sleep (2) show the default cursor on the marker; playback (0) and
            ' any other value show the hand.
            Case 1, 2
                Pic_LinePoint.Cursor = Cursors.Default

            Case Else
                Pic_LinePoint.Cursor = Cursors.Hand
        End Select

        'グラフ側にもセットする
        Usc_GraphMain.RunMode = Arg_RunMode

    End Sub

    '========================================================================================
    '   機能説明　
    '           データファイル名称プロパティーにセット
    '
    '   引数　
    '        Arg_DataFolderName:フォルダ名称書き込みしたい文字列
    '        Arg_DataFileName:データファイル名称書き込みしたい文字列
    '        Arg_IniFileName:ビュー結線名称
    '========================================================================================
    Public Sub SetDataFileNamePart(ByVal Arg_DataFolderName As String, ByVal Arg_DataFileName As String, ByVal Arg_IniFileName As String)
        'プロパティーにデータファイル名称を代入
        DataFolderNamePart = Arg_DataFolderName
        ' These part names are kept for later use; for example, IniFileNamePart is handed to the
        ' merge dialog in FormClosing.
        DataFileNamePart = Arg_DataFileName
        IniFileNamePart = Arg_IniFileName
    End Sub
#End Region

    '-----PG002 INT START 2013/09/14-----
    '=========================================================================================
    '   機能説明
    '       初期処理を行います。
    '
    '   引数　
    '           なし
    '=========================================================================================
    Private Sub Fnc_Initialize()

        ' Both close flags start True, so the first close request goes ahead.
        Prv_Flg_Close = True
        Prv_Flg_IndicateClose = True
        ' Arrays are sized to zero elements rather than left as Nothing, so their Length is 0 and
        ' loops over them run no passes.
        ReDim Prv_Ary_SyncPartner(-1)

        Prv_Flg_Write = True
        ReDim Prv_Idx_Wiring(-1)

        'リアルのメンバー変数初期化
        ReDim Prv_Ary_RealStream(-1)
        ReDim Prv_Ary_RealSecureSize(-1)
        ReDim Prv_Ary_RealFileName(-1)
        ' Real sequence numbering starts at 1, while record counts start at 0.
        Prv_Int_RealSeqNo = 1
        Prv_Int_RealRecNo = 0

        'カットのメンバー変数初期化
        ReDim Prv_Ary_CutStream(-1)
        ReDim Prv_Ary_CutBuff(-1)
        ReDim Prv_Ary_CutSecureSize(-1)
        Prv_Int_CutRotationNo = 1
        Prv_Int_CutRotationLen = 0
        Prv_Int_CutRecNo = 0

        'サムデータ
        Prv_GraphDataSum = New DataSet
        ' Fnc_GetDataPart relies on this empty GRAPH_DATA table existing; it adds the columns on
        ' its first summing pass.
        Prv_GraphDataSum.Tables.Add(New DataTable("GRAPH_DATA"))

        ' The sync error message stays hidden until something shows it.
        Lbl_SyncErrMsg.Visible = False
    End Sub
    '-----PG002 INT  END  2013/09/14-----

    Private Sub Frm_FSVWMAIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Both dialogs are created up front and disposed on every exit path below.
        Dim FrmItag As New Frm_FSDLITAG
        Dim FrmSync As New Frm_FSDLCSYN
        Dim Result As DialogResult

        ' The merge prompt appears only when a part data file name is set and the session is not
        ' an original sync. Choosing Yes hands files 0 and 1 to the merge dialog, so two data
        ' files must be loaded.
        If _DataFileNamePart <> "" And Not _IsOriginalSync Then

            Result = System.Windows.Forms.MessageBox.Show( _
                                     My.Resources.MergeMsg, _
                                     My.Resources.AppName, _
                                     System.Windows.Forms.MessageBoxButtons.YesNoCancel, _
                                     System.Windows.Forms.MessageBoxIcon.Question)

            If Result = System.Windows.Forms.DialogResult.Yes Then

                FrmItag.DataFile1 = Ary_DataFile(0)
                FrmItag.DataFile2 = Ary_DataFile(1)
                FrmItag.IniFileName = IniFileName
                FrmItag.IniFileNamePart = IniFileNamePart

                FrmItag.ShowDialog(Me)

                ' After a completed merge the measurement data is refreshed; any other result
                ' cancels the close and tells the MDI parent to cancel the sync stop.
                If FrmItag.DialogResult = Windows.Forms.DialogResult.OK Then
                    Frm_FSDMMAIN.RefreshMeasureData()
                Else
                    CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    FrmItag.Dispose()
                    FrmSync.Dispose()
                    Exit Sub
                End If

            ElseIf Result = System.Windows.Forms.DialogResult.No Then
                '続ける場合、特に処理は行わない。
            Else
                ' Cancel on the prompt likewise keeps the form open and sets Pub_StopSync to
                ' Cancel.
                CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = Windows.Forms.DialogResult.Cancel
                e.Cancel = True
                FrmItag.Dispose()
                FrmSync.Dispose()
                Exit Sub
            End If

            ' Clearing the name means a later close attempt will not ask about merging again.
            _DataFileNamePart = ""
        End If
        FrmItag.Dispose()

        ' In real-time or sleep mode the sync-stop dialog decides: Yes or No is passed on to the
        ' MDI parent and closing goes on, while any other answer cancels the close. Other modes
        ' report None.
        Select Case RunMode
            Case 1, 2
                FrmSync.ShowDialog(Me)
                Select Case FrmSync.DialogResult
                    Case DialogResult.Yes
                        CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = FrmSync.DialogResult
                    Case DialogResult.No
                        CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = FrmSync.DialogResult
                    Case Else
                        CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = FrmSync.DialogResult
                        e.Cancel = True
                        FrmSync.Dispose()
                        Exit Sub
                End Select
            Case Else
                CType(MdiParent, Mdi_FSVWMAIN).Pub_StopSync = Windows.Forms.DialogResult.None
        End Select
        FrmSync.Dispose()

        ' The timers stop before communication ends, so no tick runs against closed ports or
        ' files.
        Tim_Sync.Stop()
        Tim_AutoPlay.Stop()

        ' Only when Prv_Flg_Close is True are the meters told to stop and the files closed;
        ' otherwise the close is cancelled.
        If Prv_Flg_Close Then

            'システム終了
            Fnc_CommunicateEnd()
            Fnc_FileClose()
        Else
            Prv_Flg_IndicateClose = True
            e.Cancel = True     '画面を閉じない
        End If
    End Sub


    ''' <summary>
    ''' For each meter, receiving stops first and then the end command is sent. The first exception
    ''' ends the loop and leaves later ports untouched; it is only logged, and a Nothing meter array
    ''' also ends up in that log.
    ''' </summary>
    Private Sub Fnc_CommunicateEnd()

        Try

            'すべてのポートに通信終了コマンドを送信
            For Each portInfo As Cls_CSALSRPT In Prv_Ary_Meter
                'リアル受信停止
                portInfo.IF_ReceiveStop()

                '通信終了コマンドを送信。
                portInfo.IF_CMD_CommunicateEnd()
            Next

        Catch ex As Exception
            SystemLog("Fnc_CommunicateEnd[Exception]")
            SystemLog(ex.ToString())

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when every port answers the start command normally and the partner strings
    ''' are built. On failure it ends communication on all ports, deletes temporary files and shows
    ''' an error.
    ''' </summary>
    Public Function Fnc_SyncInitialize() As Boolean

        Dim SrNoAry() As String
        ReDim SrNoAry(-1)

        Dim Index As Integer

        Fnc_SyncInitialize = False

        Try

            'すべてのポートに通信開始コマンド
            For Each portInfo As Cls_CSALSRPT In Prv_Ary_Meter
                ' Each port is reset with SetDefault before its start command. The first port that
                ' does not end normally leaves the Try with the result still False.
                portInfo.SetDefault()
                portInfo.IF_CMD_CommunicateStart()

                If portInfo.IsIF_CMD_NormalEnd = False Then
                    Exit Try
                End If
            Next

            '配列に登録
            SrNoAry = CyteVik.Mod_MCALSRPT.SerialPortToSerialNo(CType(Prv_Ary_Meter, CyteVik.Cls_CCALSRPT()))

            '同期パートナー文字列配列の初期化・作成
            ReDim Prv_Ary_SyncPartner(Prv_Ary_Meter.Length - 1)

            ' Builds one partner string per meter, in the same order, from the full serial-number
            ' list and that meter's own serial number.
            For Index = 0 To Prv_Ary_Meter.Length - 1
                Prv_Ary_SyncPartner(Index) = CyteVik.Mod_MCALSRPT.GetSyncPartnerStr(SrNoAry, Prv_Ary_Meter(Index).SerialNo)
            Next

            Fnc_SyncInitialize = True

        Catch Ex As Exception
            SystemLog("Fnc_SyncInitialize[Exception]")
            SystemLog(Ex.ToString())
        End Try

        ' The cleanup also sends the end command to ports that were never started.
        If Fnc_SyncInitialize = False Then

            Fnc_CommunicateEnd()
            Fnc_DeleteTmp()

            System.Windows.Forms.MessageBox.Show( _
                                    My.Resources.SyncInitializeError, _
                                    My.Resources.AppName, _
                                    System.Windows.Forms.MessageBoxButtons.OK, _
                                    System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If

    End Function


End Class
