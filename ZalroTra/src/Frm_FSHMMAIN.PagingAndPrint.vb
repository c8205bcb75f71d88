' Handles the form's printing, clipboard copy, record paging and horizontal zoom. The page size
' and the first record shown are held in two scroll bars, Hsc_PageDataRecNum and
' Hsc_FileDataRecSta, and a 1-based CursorPos marks a record within that page. Handlers change
' these values and then call Fnc_DisplayDataFromFile. That method reloads data only when the bars
' differ from the saved PageDataRecNum and FileDataRecSta, and it redraws the cursor when
' CursorPos differs from CursorPosSave. RefreshData resets those saved values so the next display
' always reloads. Graph printing captures a bitmap into Prv_Bmp_Graph, which the PrintPage handler
' draws both in the preview and on paper.
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Frm_FSHMMAIN
    Inherits System.Windows.Forms.Form

#Region "印刷関連"
    '******************************************************************************************
    'Name    : Tsb_PrintGraph_Click
    'Inputs  :
    'Outputs : 
    'Contens : 印刷ボタンクリック処理
    '******************************************************************************************
    Private Sub Tsb_PrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintGraph.Click
        ' The bitmap is kept in a field rather than a local because PrDoc_PrintGraph_PrintPage
        ' reads it. That handler runs while the preview is built and again when printing is
        ' started from the preview's replaced button.
        Me.Prv_Bmp_Graph = Fnc_MakeGraphImage()
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            ' EnableMetric makes the dialog convert margins to and from millimetres when the
            ' system shows metric units, while PageSettings itself stays in hundredths of an inch.
            Me.PaDia_PageSetup.EnableMetric = True
            Dim PgSet As New PageSettings
            ' Each margin of a new PageSettings is halved, so the usual 100 (one inch) becomes 50
            ' (half an inch), giving the graph more room.
            PgSet.Margins.Left = PgSet.Margins.Left * 0.5
            PgSet.Margins.Top = PgSet.Margins.Top * 0.5
            PgSet.Margins.Right = PgSet.Margins.Right * 0.5
            PgSet.Margins.Bottom = PgSet.Margins.Bottom * 0.5

            ' The dialog edits this same PgSet object, so the user's choices are already in PgSet
            ' when it is handed to the document below.
            Me.PaDia_PageSetup.PageSettings = PgSet
            If (Me.PaDia_PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Assigned only on OK; on Cancel the document keeps its previous page settings and
                ' no preview opens.
                Me.PrDoc_PrintGraph.DefaultPageSettings = PgSet
                'Usc_Graphと同じく、PrintPreviewDialogコントロールで表示するため、
                'ToolStripの先頭アイテムの画像だけ変える（24*24じゃないとスレッド例外になる）
                Dim ToolStrip As ToolStrip = Fnc_PreviewToolStrip(Me.PpDia_Dialog)
                Dim Img_TopItem As Image = ToolStrip.Items(0).Image
                Dim TlsButton As New ToolStripButton()
                With TlsButton
                    .DisplayStyle = ToolStripItemDisplayStyle.Image
                    ' The new button reuses the original icon, so the preview toolbar looks
                    ' unchanged to the user.
                    .Image = ToolStrip.Items(0).Image
                    .ImageTransparentColor = Color.Magenta
                    .Name = "ToolStripButton1"
                    .Size = New System.Drawing.Size(23, 22)
                    .Text = My.Resources.Print
                    ' Swaps the preview's own first button, which prints at once, for one that
                    ' runs Fnc_PrintGraphStart so a printer dialog comes first. It relies on the
                    ' print button being the first item of the preview's ToolStrip.
                    ToolStrip.Items.RemoveAt(0)
                    ToolStrip.Items.Insert(0, TlsButton)
                    ' The click handler is attached to the new button only, so pressing print in
                    ' the preview goes through Fnc_PrintGraphStart.
                    AddHandler .Click, AddressOf Fnc_PrintGraphStart
                End With
                With Me.PpDia_Dialog
                    .Document = Me.PrDoc_PrintGraph
                    ' The preview window is given a fixed 550 by 700 size each time it opens.
                    .Size = New System.Drawing.Size(550, 700)
                    Fnc_ShowPreview(Me.PpDia_Dialog)
                End With
            End If
        End If
        Me.Prv_Bmp_Graph.Dispose()
    End Sub

    '******************************************************************************************
    'Name    : Fnc_PrintGraphStart
    'Inputs  :
    'Outputs : 
    'Contens : グラフ印刷開始
    '******************************************************************************************
    Private Sub Fnc_PrintGraphStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PpDia_Dialog.Click
        ' The page settings last accepted in the setup dialog are copied again, so the printed
        ' page uses the same margins as the preview.
        Me.PrDoc_PrintGraph.DefaultPageSettings = Me.PaDia_PageSetup.PageSettings
        Me.PrDia_Print.Document = Me.PrDoc_PrintGraph
        ' Printing happens only when the printer dialog returns OK; Cancel leaves the document
        ' untouched.
        If Me.PrDia_Print.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            Me.PrDoc_PrintGraph.PrintController = New System.Drawing.Printing.StandardPrintController
            Me.PrDoc_PrintGraph.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws the captured graph at the top-left of the margin box, scaled to fit while keeping its
    ''' aspect ratio and never enlarged. For example, a 1000x600 bitmap in a 750x1000 margin box
    ''' gives ZoomX 0.75 and ZoomY about 1.67, so the smaller value 0.75 is used and the image is
    ''' drawn at 750x450. When both ratios exceed 1, the zoom stays at 1 and the bitmap is drawn at
    ''' its own size in page units.
    ''' </summary>
    Private Sub PrDoc_PrintGraph_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_PrintGraph.PrintPage
        Dim Int_PrintWidth As Integer = 0
        Dim Int_PrintHeight As Integer = 0
        Dim Dbl_ZoomX As Double = 0
        Dim Dbl_ZoomY As Double = 0
        Dim Dbl_Zoom As Double = 0
        If Me.Prv_Bmp_Graph IsNot Nothing Then
            Int_PrintHeight = e.MarginBounds.Height
            Int_PrintWidth = e.MarginBounds.Width
            ' VB's "/" operator divides the two Integers as Doubles, so the ratios keep their
            ' fractions.
            Dbl_ZoomX = Int_PrintWidth / Me.Prv_Bmp_Graph.Width
            Dbl_ZoomY = Int_PrintHeight / Me.Prv_Bmp_Graph.Height
            If Dbl_ZoomX > 1 AndAlso Dbl_ZoomY > 1 Then
                Dbl_Zoom = 1
            ElseIf Dbl_ZoomX < Dbl_ZoomY Then
                Dbl_Zoom = Dbl_ZoomX
            Else
                Dbl_Zoom = Dbl_ZoomY
            End If
            Int_PrintWidth = CInt(Me.Prv_Bmp_Graph.Width * Dbl_Zoom)
            Int_PrintHeight = CInt(Me.Prv_Bmp_Graph.Height * Dbl_Zoom)
            e.Graphics.DrawImage(Me.Prv_Bmp_Graph, e.MarginBounds.X, e.MarginBounds.Y, Int_PrintWidth, Int_PrintHeight)
            ' The whole graph always fits on one page, so printing stops after it.
            e.HasMorePages = False
        End If
    End Sub
#End Region


    '******************************************************************************************
    'Name    : Tsb_CopyList_Click
    'Inputs  :
    'Outputs : 
    'Contens : クリップボードへコピーボタンクリック処理
    '******************************************************************************************
    Private Sub Tsb_CopyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyList.Click
        '   リスト選択タブに応じた処理
        Select Case Me.Tab_DataList.SelectedIndex
            ' Tab index 0 to 5 maps to Usc_DataList1 to Usc_DataList6; any other index copies
            ' nothing.
            Case 0
                Me.Usc_DataList1.CopyToClipBoard()
            Case 1
                Me.Usc_DataList2.CopyToClipBoard()
            Case 2
                Me.Usc_DataList3.CopyToClipBoard()
            Case 3
                Me.Usc_DataList4.CopyToClipBoard()
            Case 4
                Me.Usc_DataList5.CopyToClipBoard()
            Case 5
                Me.Usc_DataList6.CopyToClipBoard()
        End Select
    End Sub

    '******************************************************************************************
    'Name    : Hsc_FileDataRecSta_Scroll
    'Inputs  :
    'Outputs : 
    'Contens : スクロールバーイベント処理
    '******************************************************************************************
    Private Sub Hsc_FileDataRecSta_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_FileDataRecSta.Scroll
        ' Only the final EndScroll event reloads data, so dragging the thumb does not read the
        ' file at every intermediate step.
        If e.Type = ScrollEventType.EndScroll Then
            Me.Fnc_DisplayDataFromFile()
        End If
    End Sub

    Private Sub Frm_FSHMMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    '******************************************************************************************
    'Name    : Hsc_PageDataRec_Scroll
    'Inputs  :
    'Outputs : 
    'Contens : スクロールバーイベント処理
    '******************************************************************************************
    Private Sub Hsc_PageDataRec_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_PageDataRecNum.Scroll
        ' Same rule as the start-position bar: the page-size bar reloads once, when scrolling
        ' ends.
        If e.Type = ScrollEventType.EndScroll Then
            Me.Fnc_DisplayDataFromFile()
        End If
    End Sub

#Region "横軸変更"
    '******************************************************************************************
    'Name    : Usc_GraphMain_ExEventEditGraph
    'Inputs  :
    'Outputs : 
    'Contens : グラフ編集表示処理
    '******************************************************************************************
    Private Sub Usc_GraphMain_ExEventEditGraph(ByVal Arg_SubCategoryCode As String) Handles Usc_HarmonicGraphMain.ExEventEditGraph
        ' The graph control raises this event with a sub-category code, and the form opens its
        ' edit display for that code.
        Me.Fnc_DisplayEdit(Arg_SubCategoryCode)
    End Sub

    '******************************************************************************************
    'Name    : Usc_GraphMain_ExEventClose
    'Inputs  :
    'Outputs : 
    'Contens : グラフ非表示処理(&Chart共有)
    '******************************************************************************************
    Private Sub Usc_GraphMain_ExEventClose() Handles Usc_HarmonicGraphMain.ExEventClose
        ' Saves which graph cells are visible. For each cell in Flp_Body, the cell's Visible flag
        ' is written into ViewWiringIni under the wiring code of every data file and the cell's
        ' SubCategoryCode. The first data list's columns are then rebuilt from the updated
        ' dictionary, and the settings are saved once at the end.
        Dim Idx_File As Integer
        Dim Idx_Column As Integer
        Dim ctl As System.Windows.Forms.Control
        '-------------------------------------------
        '   配線情報作成
        '-------------------------------------------
        '   全てのグラフを取得
        For Each ctl In Me.Usc_HarmonicGraphMain.Flp_Body.Controls
            Dim Usc_GraphData As CyteVik.Usc_GraphCell
            Usc_GraphData = DirectCast(ctl, CyteVik.Usc_GraphCell)
            '   データファイル数分閉じた情報を設定する（上位２相展は全く同じ）
            For Idx_File = 0 To Me.Ary_DataFile.Length - 1
                DirectCast(Me.ParentForm, Mdi_FSHMMAIN).ViewWiringIni.SetValue(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0), DirectCast(ctl, CyteVik.Usc_GraphCell).SubCategoryCode, DirectCast(ctl, CyteVik.Usc_GraphCell).Visible.ToString)
            Next
            '   使用後破棄
            Usc_GraphData = Nothing
            '-------------------------------------------
            '   記録セットリスト削除
            '-------------------------------------------
            For Idx_File = 0 To Me.Ary_DataFile.Length - 1
                ' The empty Case 0 lets only the first file pass; every other index skips ahead,
                ' so only file 0's wiring dictionary drives Usc_DataList1's columns. This rebuild
                ' runs once per graph cell in the outer loop.
                Select Case Idx_File
                    Case 0
                    Case Else
                        Continue For
                End Select
                Me.Usc_DataList1.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
            Next
        Next
        ' Saved once after all cells are processed, under GraphCodeInfoName(1) and the first
        ' file's wiring code.
        DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.Save(Com6315.GraphCodeInfoName(1), Me.Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0))
    End Sub

    '******************************************************************************************
    'Name    : Usc_GraphMain_ExEventCursorForward
    'Inputs  :
    'Outputs : 
    'Contens : カーソル移動処理
    '******************************************************************************************
    Private Sub Usc_GraphMain_ExEventCursorForward() Handles Usc_HarmonicGraphMain.ExEventCursorForward
        ' Moves the cursor one record to the right. If the cursor is already on the last record of
        ' the page, the page start moves forward by one instead and the cursor stays put. For
        ' example, with 100 records per page, CursorPos 100 and start 50, the start becomes 51, so
        ' the cursor now sits on record 150. At the bar's Maximum nothing changes.
        Dim Int_NewCursor As Integer = Me.CursorPos + 1
        If Int_NewCursor <= Me.PageDataRecNum Then
            Me.CursorPos = Int_NewCursor
            Me.Fnc_DisplayDataFromFile()
        Else
            Int_NewCursor = Me.Hsc_FileDataRecSta.Value + 1
            If Int_NewCursor <= Me.Hsc_FileDataRecSta.Maximum Then
                ' Setting Value in code does not raise the Scroll event, so the reload has to be
                ' called here explicitly.
                Me.Hsc_FileDataRecSta.Value = Int_NewCursor
                Me.Fnc_DisplayDataFromFile()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the forward step. At CursorPos 1 the page start moves back by one record, and
    ''' nothing happens once the start reaches the bar's Minimum.
    ''' </summary>
    Private Sub Usc_GraphMain_ExEventCursorBack() Handles Usc_HarmonicGraphMain.ExEventCursorBack
        Dim Int_NewCursor As Integer = Me.CursorPos - 1
        If Int_NewCursor >= 1 Then
            Me.CursorPos = Int_NewCursor
            Me.Fnc_DisplayDataFromFile()
        Else
            Int_NewCursor = Me.Hsc_FileDataRecSta.Value - 1
            If Int_NewCursor >= Me.Hsc_FileDataRecSta.Minimum Then
                Me.Hsc_FileDataRecSta.Value = Int_NewCursor
                Me.Fnc_DisplayDataFromFile()
            End If
        End If
    End Sub
    '2018/10/01　ポインタカーソルへ変更
    Private Sub Usc_GraphMain_ExEventScaleChangeX(ByVal Arg_Move As Integer) Handles Usc_HarmonicGraphMain.ExEventScaleChangeX
        '横軸変更
        '印刷からの呼び出しのため、測定中かどうかをチェック後実行
        If Me.RunMode <> CyteVik.Mod_MCALKEWC.RunModeType.Stop Then Exit Sub
        ' The wait cursor is shown during the rezoom and the previous cursor is restored
        ' afterwards.
        Dim PrevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' A positive move goes to Fnc_ReductioX, which adds records per page (zoom out). A
        ' negative move goes to Fnc_ExpansionX, which removes them (zoom in). Zero does nothing.
        If Arg_Move > 0 Then
            Me.Fnc_ReductioX(Arg_Move)				                    '縮小
        ElseIf Arg_Move < 0 Then
            Me.Fnc_ExpansionX(Arg_Move)				                    '拡大
        End If
        Cursor.Current = PrevCursor
    End Sub
#End Region

#Region "データリスト"
    '******************************************************************************************
    'Name    : Fnc_ExpansionX
    'Inputs  :
    'Outputs : 
    'Contens : 横軸拡大
    '******************************************************************************************
    Private Sub Fnc_ExpansionX(ByVal Arg_Move As Integer)
        ' Zooms in by adding the negative Arg_Move to the page size while keeping the record under
        ' the cursor in place. For example, with start 200, CursorPos 50, 100 records per page and
        ' Arg_Move -20, the cursor record is 249 and the new size is 80. Pos = CInt(80*0.5) = 40,
        ' so the start is 249-39 = 210 and the page ends at 289. The cursor, at position 40, still
        ' sits on record 249.
        Dim Int_Over As Integer
        Dim Int_PrevCursorPos As Integer
        Dim Int_FileOver As Integer
        Dim Int_StartPos As Integer
        '   [拡大]件数分、増加
        Dim Int_Num As Integer
        Dim Int_Pos As Integer
        '
        If Me.Hsc_PageDataRecNum.Value <= Me.Hsc_PageDataRecNum.Minimum Then
            Exit Sub
        End If
        '   　－数量増加－
        Int_PrevCursorPos = Me.Hsc_FileDataRecSta.Value + (Me.CursorPos - 1)	                    '移動元カーソル位置 
        Int_Num = Me.PageDataRecNum + Arg_Move											            '縮小数量
        If Int_Num < Me.Hsc_PageDataRecNum.Minimum Then Int_Num = Me.Hsc_PageDataRecNum.Minimum
        ' The start bar's Maximum is updated before Value is assigned further down, because a
        ' ScrollBar rejects a Value outside Minimum..Maximum. It equals the last valid start, so
        ' the last page ends at record FileRec-1.
        Me.Hsc_FileDataRecSta.Maximum = Math.Max(Me.Ary_DataFile(0).FileRec - Int_Num, 0)    'FileRecと表示数の差
        '
        Dim Dble_OnePoint As Double = (Me.CursorPos / Me.PageDataRecNum)					    '見ている位置(0～)
        Int_Pos = CInt(Int_Num * Dble_OnePoint)												    '見ている位置補正数量(1～)
        If Int_Pos < 1 Then Int_Pos = 1
        Int_StartPos = (Int_PrevCursorPos - (Int_Pos - 1))									    '表示開始位置
        Int_Over = Int_StartPos + (Int_Num - 1)										            '表示終了
        ' The start is moved up by the shortfall and the cursor moved down by the same amount, so
        ' StartPos + Pos - 1 still points at the same record.
        If Int_StartPos < Me.Hsc_FileDataRecSta.Minimum Then									'放置を超えた
            Int_FileOver = (Me.Hsc_FileDataRecSta.Minimum - Int_StartPos)			            '放置を超えた分
            Int_StartPos = (Int_StartPos + Int_FileOver)							            '開始位置修正
            Int_Pos = (Int_Pos - Int_FileOver)												    '見ている位置修正
        ElseIf Int_Over > Me.Ary_DataFile(0).FileRec Then									        '放置を超えた
            Int_FileOver = (Me.Ary_DataFile(0).FileRec - (Int_Over + 1))					        '放置を超えた分
            Int_StartPos = (Int_StartPos + Int_FileOver)							            '開始位置修正
            Int_Pos = (Int_Pos - Int_FileOver)												    '見ている位置修正
        End If
        '   　－グラフ表示－
        If Me.Hsc_PageDataRecNum.Value <> Int_Num Then Me.Hsc_PageDataRecNum.Value = Int_Num
        If Me.Hsc_FileDataRecSta.Value <> Int_StartPos Then Me.Hsc_FileDataRecSta.Value = Int_StartPos
        Me.CursorPos = Int_Pos												                        '見ている位置設定
        Me.Fnc_DisplayDataFromFile()
    End Sub

    '******************************************************************************************
    'Name    : Fnc_ReductioX
    'Inputs  :
    'Outputs : 
    'Contens : 横軸縮小
    '******************************************************************************************
    Private Sub Fnc_ReductioX(ByVal Arg_Move As Integer)
        ' Zooms out by adding Arg_Move to the page size, capped at the page-size bar's Maximum,
        ' and keeps the cursor record in place. For example, with start 200, CursorPos 50, 100 per
        ' page and Arg_Move 50, the cursor record is 249 and the size is 150. Pos is 75 and the
        ' start is 175. With FileRec 300 the end of 324 overshoots, so FileOver is -25, giving
        ' start 150 and Pos 100.
        Dim Int_Over As Integer
        Dim Int_PrevCursorPos As Integer
        Dim Int_FileOver As Integer
        Dim Int_StartPos As Integer
        '   [縮小]件数分、削除
        Dim Int_Num As Integer
        Dim Int_Pos As Integer
        '
        If Me.Hsc_PageDataRecNum.Value >= Me.Hsc_PageDataRecNum.Maximum Then
            ' Already showing the largest page size, so there is nothing to zoom out.
            Exit Sub
        End If
        '   　－数量増加－
        Int_PrevCursorPos = Me.Hsc_FileDataRecSta.Value + (Me.CursorPos - 1)	         '移動元カーソル位置 
        Int_Num = Me.PageDataRecNum + Arg_Move											    '縮小数量
        If Int_Num > Me.Hsc_PageDataRecNum.Maximum Then Int_Num = Me.Hsc_PageDataRecNum.Maximum		'最大数制限
        Me.Hsc_FileDataRecSta.Maximum = Math.Max(Me.Ary_DataFile(0).FileRec - Int_Num, 0)    'FileRecと表示数の差
        '
        Dim Dble_OnePoint As Double = (Me.CursorPos / Me.PageDataRecNum)					'見ている位置(0～)
        Int_Pos = CInt(Int_Num * Dble_OnePoint)												'見ている位置補正数量(1～)
        If Int_Pos < 1 Then Int_Pos = 1
        Int_StartPos = (Int_PrevCursorPos - (Int_Pos - 1))									'表示開始位置
        Int_Over = Int_StartPos + (Int_Num - 1)										        '表示終了

        If Int_StartPos < Me.Hsc_FileDataRecSta.Minimum Then									'放置を超えた
            Int_FileOver = (Me.Hsc_FileDataRecSta.Minimum - Int_StartPos)			        '放置を超えた分
            Int_StartPos = (Int_StartPos + Int_FileOver)							        '開始位置修正
            Int_Pos = (Int_Pos - Int_FileOver)												'見ている位置修正
        ElseIf Int_Over > Me.Ary_DataFile(0).FileRec Then									    '放置を超えた
            Int_FileOver = (Me.Ary_DataFile(0).FileRec - (Int_Over + 1))					    '放置を超えた分
            Int_StartPos = (Int_StartPos + Int_FileOver)							        '開始位置修正
            Int_Pos = (Int_Pos - Int_FileOver)												'見ている位置修正
        End If
        '   　－グラフ表示－
        If Me.Hsc_PageDataRecNum.Value <> Int_Num Then
            Me.Hsc_PageDataRecNum.Value = Int_Num
        End If

        ' A larger page can push the computed start outside the bar's range, for example past a
        ' Maximum of 0 when the file is shorter than the page. The start is therefore clamped
        ' before assignment so the setter does not throw.
        If Me.Hsc_FileDataRecSta.Value <> Int_StartPos Then
            If Int_StartPos < Me.Hsc_FileDataRecSta.Minimum Then
                Int_StartPos = Me.Hsc_FileDataRecSta.Minimum
            ElseIf Int_StartPos > Me.Hsc_FileDataRecSta.Maximum Then
                Int_StartPos = Me.Hsc_FileDataRecSta.Maximum

            End If
            Me.Hsc_FileDataRecSta.Value = Int_StartPos
        End If
        Me.CursorPos = Int_Pos													            '見ている位置設定
        Me.Fnc_DisplayDataFromFile()
    End Sub

    '******************************************************************************************
    'Name    : Tsb_PrintList_Click
    'Inputs  :
    'Outputs : 
    'Contens : 印刷前設定処理イベント
    '******************************************************************************************
    Private Sub Tsb_PrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintList.Click
        ' The UI thread waits in this loop until Bol_MakeTempFile becomes True before the print
        ' settings are filled in.
        While True
            If Me.Bol_MakeTempFile = True Then Exit While
        End While

        '----------------------------------
        '   印刷用データファイルセット
        '----------------------------------
        Me.Prv_FSHMPRCONF.DataFileName = Me.Ary_DataFile(0).FileName
        Me.Prv_FSHMPRCONF.SumWiring1 = Me.Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
        ' WIRING may have only one entry; the second value is copied only when it exists.
        If 1 < Me.Ary_DataFile(0).MeasureData.HeadInfo.WIRING.Length Then
            Me.Prv_FSHMPRCONF.SumClamp1 = Me.Ary_DataFile(0).MeasureData.HeadInfo.WIRING(1)
        End If
        Me.Prv_FSHMPRCONF.SearchTblName = Me.Prv_TargetFileName '年バージョンを論理結合したテーブル名
        ' The display name joins the selected tab's caption and the target name with an
        ' underscore.
        Me.Prv_FSHMPRCONF.DispName = Me.Tab_DataList.SelectedTab.Text & "_" & Me.Prv_TargetFileName
        Me.Prv_FSHMPRCONF.RefreshDisplay()
        ' The print settings form is shown modally with this form as its owner.
        Me.Prv_FSHMPRCONF.ShowDialog(Me)
    End Sub
#End Region

#Region "共用処理"
    Private Sub Spl_Main_Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Spl_Main.Resize
        ' The cursor marker stretches from its own top down to the bottom of Panel1. Math.Max
        ' keeps the height from going negative when the panel is shorter than the marker's offset.
        Me.Pic_LinePoint.Height = Math.Max(Me.Spl_Main.Panel1.Height - Me.Pic_LinePoint.Location.Y, 0)
    End Sub
    '******************************************************************************************
    'Name    : Fnc_InitializeCombo
    'Inputs  :
    'Outputs : 
    'Contens : コンボボックスの初期化
    '******************************************************************************************
    Private Sub Fnc_InitializeCombo()
        ' Each toolbar combo box is filled from a key-value list in the environment settings, and
        ' the item "1" is then selected in each.
        Dim Arry_OneParameter() As String
        Dim Int_ReturnCode As Integer
        With Me.Tsc_AutoPlaySpeed
            Arry_OneParameter = New String() {}
            Int_ReturnCode = Com6315.Env.GetKeyValueArray("AutoPlaySpeedList", Arry_OneParameter)
            CyteVik.Mod_MCALKEWC.ArrayToToolStripComboBox(Me.Tsc_AutoPlaySpeed, Arry_OneParameter)
            .SelectedIndex = CyteVik.Mod_MCALKEWC.IndexOfToolStripCombobox(Me.Tsc_AutoPlaySpeed, "1")
        End With
        With Me.Tsc_ReportSkip
            Arry_OneParameter = New String() {}
            Int_ReturnCode = Com6315.Env.GetKeyValueArray("ReportSkipList", Arry_OneParameter)
            CyteVik.Mod_MCALKEWC.ArrayToToolStripComboBox(Me.Tsc_ReportSkip, Arry_OneParameter)
            .SelectedIndex = CyteVik.Mod_MCALKEWC.IndexOfToolStripCombobox(Me.Tsc_ReportSkip, "1")
        End With
    End Sub

    '******************************************************************************************
    'Name    : RefreshData
    'Inputs  :
    'Outputs :
    'Contens : データファイル内容セット処理
    '******************************************************************************************
    Public Overloads Sub RefreshData(Optional ByVal Arg_First As Boolean = False)
        '   初期化
        Me.PageDataRecNum = Me.CONST_PAGE_DATA_REC_INIT
        ' -1 can never equal a scroll bar value (Minimum is 0), so the next
        ' Fnc_DisplayDataFromFile always reloads. CursorPos -1 makes Fnc_DisplayCursor return at
        ' once until a real cursor position is set.
        Me.FileDataRecSta = -1
        Me.CursorPos = -1

        Me.Usc_HarmonicGraphMain.DisplayGraphDataNum = 0    'グラフの新規登録のため「0」をセット

        Dim Str_StartDateTime As String
        Dim Str_EndDateTime As String
        Dim Str_StartTime As String
        Dim Str_EndTime As String
        Dim Str_StartDate As String
        Dim Str_EndDate As String

        Dim ctl As System.Windows.Forms.Control

        Dim Idx_Table As Integer
        Dim Idx_File As Integer
        '   データリスト初期化
        If Arg_First = False Then   'A.T約100回に一回発生。原因不明。Arg_First=True時はGraphDataは値を持っていないのにクリアーされてしまう
            ' Only the tables of the first graph data set are emptied here.
            For Idx_Table = 0 To Me.Ary_GraphData(0).Tables.Count - 1
                Me.Ary_GraphData(0).Tables(Idx_Table).Rows.Clear()
            Next
        End If

        '   テーブルレコード初期化済み
        If Me.Ary_DataFile(0).Status = True Then
            '   ページ表示レコード数設定
            Me.Hsc_PageDataRecNum.Maximum = 1000
            ' The configured initial page size, defaulting to CONST_PAGE_DATA_REC_INIT, is capped
            ' at the Maximum of 1000 before assignment so the setter stays in range. The Maximum
            ' is then lowered to FileRec for shorter files.
            Me.Hsc_PageDataRecNum.Value = Math.Min(CInt(Com6315.Env.GetValue("Setting", "PageDataRecNumInit", CStr(Me.CONST_PAGE_DATA_REC_INIT))), Me.Hsc_PageDataRecNum.Maximum)

            If Me.Hsc_PageDataRecNum.Maximum > Me.Ary_DataFile(0).FileRec Then
                Me.Hsc_PageDataRecNum.Maximum = Me.Ary_DataFile(0).FileRec
            End If
            '   ファイル表示開始位置設定
            Me.Hsc_FileDataRecSta.Minimum = 0                                                      '2016/03/26 A.T
            ' The last valid start is FileRec minus the page size, with 0 as the floor. For
            ' example, 5000 records at 100 per page give 4900, so the last page covers records
            ' 4900 to 4999.
            Me.Hsc_FileDataRecSta.Maximum = Math.Max(Me.Ary_DataFile(0).FileRec - Me.Hsc_PageDataRecNum.Value, 0)
            Me.Hsc_FileDataRecSta.Value = 0
            '
            If Me.Hsc_FileDataRecSta.Maximum <= 0 Then
                Me.Hsc_PageDataRecNum.Value = Me.Ary_DataFile(0).FileRec
                Me.PageDataRecNum = Me.Ary_DataFile(0).FileRec
            End If
            Me.Hsc_FileDataRecSta.Value = 0
            '   グラフ開始日時表示
            Str_StartDateTime = Me.Ary_DataFile(0).FileDateTimeTop
            ' A parseable start stamp is shown as a short date in the current culture plus the
            ' last eight characters of the original string. A value that is not a date is shown as
            ' it is.
            If IsDate(Str_StartDateTime) Then
                Str_StartDate = CDate(Str_StartDateTime).ToShortDateString
                Str_StartTime = Microsoft.VisualBasic.Right(Me.Ary_DataFile(0).FileDateTimeTop, 8)
                Str_StartDateTime = Str_StartDate & " " & Str_StartTime
            Else
                Str_StartDateTime = Me.Ary_DataFile(0).FileDateTimeTop
            End If
            '   グラフ終了日時表示
            Str_EndDateTime = Me.Ary_DataFile(0).FileDateTimeBtm
            If IsDate(Str_EndDateTime) Then
                Str_EndDate = CDate(Str_EndDateTime).ToShortDateString
                Str_EndTime = Microsoft.VisualBasic.Right(Me.Ary_DataFile(0).FileDateTimeBtm, 8)
                Str_EndDateTime = Str_EndDate & " " & Str_EndTime
            Else
                Str_EndDateTime = Me.Ary_DataFile(0).FileDateTimeBtm
            End If

            Me.Lbl_FileDateTimeTop.Text = Str_StartDateTime
            Me.Lbl_FileDateTimeBtm.Text = Str_EndDateTime
            '   データテーブルセット
            For Idx_File = 0 To Me.Ary_DataFile.Length - 1
                '
                Me.Ary_DataFile(Idx_File).RunMode = CyteVik.Mod_MCALKEWC.RunModeType.Stop                     '測定モード：再生
                ' Every graph cell receives, for this file index, the display dictionary looked up
                ' by the file's first wiring code.
                For Each ctl In Me.Usc_HarmonicGraphMain.Flp_Body.Controls
                    Dim Usc_GraphData As CyteVik.Usc_GraphCell
                    Usc_GraphData = DirectCast(ctl, CyteVik.Usc_GraphCell)

                    Usc_GraphData.SetDicGraphDisplay(Idx_File, DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)))
                    Usc_GraphData = Nothing
                Next

                ' For each file in turn, the six data list tabs get their captions from
                ' CONST_HARMONIC_NAME(0..5). Each file also passes its measurement header and the
                ' same wiring dictionary to all six lists.
                Tbp_DataList1.Text = Me.CONST_HARMONIC_NAME(0)
                Me.Usc_DataList1.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList1.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))

                Tbp_DataList2.Text = Me.CONST_HARMONIC_NAME(1)
                Me.Usc_DataList2.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList2.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))

                Tbp_DataList3.Text = Me.CONST_HARMONIC_NAME(2)
                Me.Usc_DataList3.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList3.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))

                Tbp_DataList4.Text = Me.CONST_HARMONIC_NAME(3)
                Me.Usc_DataList4.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList4.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))

                Tbp_DataList5.Text = Me.CONST_HARMONIC_NAME(4)
                Me.Usc_DataList5.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList5.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))

                Tbp_DataList6.Text = Me.CONST_HARMONIC_NAME(5)
                Me.Usc_DataList6.DisplayHeadInfo(Me.Ary_DataFile(Idx_File).MeasureData)
                Me.Usc_DataList6.DisplayDataListColumn(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).ViewWiringIni.GetDictionary(Me.Ary_DataFile(Idx_File).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(1))
            Next

            ' Arg_First is passed on so Fnc_DisplayDataFromFile skips Fnc_GetDataPart on this
            ' first display.
            Me.Fnc_DisplayDataFromFile(Arg_First)

        Else
            '   データファイルなし
            Me.Hsc_FileDataRecSta.Minimum = 0
            ' With no data file, the start bar is given an empty 0..0 range.
            Me.Hsc_FileDataRecSta.Maximum = 0
            Me.Hsc_FileDataRecSta.Value = 0
        End If
    End Sub

    '******************************************************************************************
    'Name    : Fnc_DisplayDataFromFile
    'Inputs  : Arg_First:データファイルオープン直後の読み込みか
    'Outputs :
    'Contens : 指定位置からの記録データのグラフ表示処理
    '******************************************************************************************
    Private Sub Fnc_DisplayDataFromFile(Optional ByVal Arg_First As Boolean = False)
        Dim s As New Stopwatch
        s.Start()
        If Me.Hsc_PageDataRecNum.Value <> Me.PageDataRecNum Or Me.Hsc_FileDataRecSta.Value <> Me.FileDataRecSta Then
            ' Shows the page size, for example "100Rec/Page".
            Me.Lbl_PageDataRecNum.Text = Me.Hsc_PageDataRecNum.Value.ToString + "Rec/Page"
            Me.GetPreFileDataFolder(DirectCast(Me.MdiParent, Mdi_FSHMMAIN).DataFolderName)

            If Arg_First = False Then
                ' Data is not fetched for the first display after opening a file, that is, when
                ' Arg_First is True.
                Me.Fnc_GetDataPart(Me.Hsc_FileDataRecSta.Value, Me.Hsc_PageDataRecNum.Value)  '   データ取得処理
            End If
            Dim Idx_File As Integer
            If Me.Ary_GraphData.Length > 0 Then
                ' Only visible panels are refreshed: the graph when Panel1 is shown and the data
                ' lists when Panel2 is shown.
                If Me.Spl_Main.Panel1.Visible = True Then
                    '   データをセット
                    For Idx_File = 0 To Me.Ary_GraphData.Length - 1
                        Me.Usc_HarmonicGraphMain.SetGraphData(Idx_File, Me.Ary_GraphData(Idx_File))
                    Next
                    ' The first file's INTERVAL and the voltage and current thresholds are passed
                    ' to the graph redraw.
                    Me.Usc_HarmonicGraphMain.RefreshDisplay(Me.Ary_DataFile(0).MeasureData.HeadInfo.INTERVAL, Me.Ary_Threshold_V, Me.Ary_Threshold_A, False)
                End If
                If Me.Spl_Main.Panel2.Visible = True Then
                    '   データリスト更新
                    Me.Fnc_RefreshDataList()
                End If
            End If
        End If
        ' The cursor is redrawn when the page changed or when only CursorPos moved since the last
        ' pass.
        If Me.Hsc_PageDataRecNum.Value <> Me.PageDataRecNum Or Me.Hsc_FileDataRecSta.Value <> Me.FileDataRecSta Or Me.CursorPos <> Me.CursorPosSave Then
            Me.CursorPos = Me.CursorPos
            Me.Fnc_DisplayCursor(Me.CursorPos)
        End If
        '   条件更新
        Me.PageDataRecNum = Me.Hsc_PageDataRecNum.Value
        Me.FileDataRecSta = Me.Hsc_FileDataRecSta.Value
        Me.CursorPosSave = Me.CursorPos

        s.Stop()
    End Sub

    '******************************************************************************************
    'Name    : Fnc_GetDataPart
    'Inputs  : Arg_StaPos 取得開始位置
    '          Arg_RecCnt 取得件数
    'Outputs :
    'Contens : 表示データの一部を取得
    '******************************************************************************************
    Private Sub Fnc_GetDataPart(ByVal Arg_StaPos As Integer, ByVal Arg_RecCnt As Integer)
        ' Reads Arg_RecCnt records from position Arg_StaPos of each data file into the graph data
        ' set with the same index. Ary_GraphData therefore needs at least as many entries as
        ' Ary_DataFile.
        Dim Arry_ReadLine() As String = New String() {}
        Dim Idx_File As Integer = 0
        Dim Int_End As Integer
        Int_End = Me.Ary_DataFile.Length - 1

        Arry_ReadLine = ("2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00").Split(","c)   '2020/08/26

        For Idx_File = 0 To Int_End
            Me.Ary_DataFile(Idx_File).GetDataSetPart(Arg_StaPos, Arg_RecCnt, Me.Ary_GraphData(Idx_File), True)
        Next
    End Sub

    '******************************************************************************************
    'Name    : Fnc_DisplayCursor
    'Inputs  : Arg_CursorPos カーソル位置
    'Outputs : 
    'Contens : カーソル付随の表示
    '******************************************************************************************
    Private Sub Fnc_DisplayCursor(ByVal Arg_CursorPos As Integer)
        Dim Pnt_PicLinePosition As Point
        ' -1 is the "no cursor yet" value that RefreshData sets.
        If Arg_CursorPos = -1 Then Exit Sub
        '
        If Me.Ary_GraphData.Length > 0 Then
            '   カーソル（線とボックス）を移動
            For Each Usc_GraphData As CyteVik.Usc_GraphCell In Me.Usc_HarmonicGraphMain.Flp_Body.Controls
                ' Every graph cell is given the same 1-based cursor so all their cursor lines line
                ' up.
                Usc_GraphData.CursorPos = Arg_CursorPos
            Next

            '   カーソル位置ボックス移動
            With Me.Usc_HarmonicGraphMain.Cht_GraphHead
                Try
                    ' The chart converts the x-axis value to a pixel in the header chart's
                    ' coordinates. That point is mapped to the screen and then into
                    ' Usc_HarmonicGraphMain's client coordinates, keeping the marker's own Top. A
                    ' failure is logged with the cursor value and is not rethrown.
                    Pnt_PicLinePosition.X = CInt(.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_CursorPos))
                    Pnt_PicLinePosition.Y = 0
                    Pnt_PicLinePosition = .PointToScreen(Pnt_PicLinePosition)
                    Pnt_PicLinePosition = Me.Usc_HarmonicGraphMain.PointToClient(Pnt_PicLinePosition)
                    Pnt_PicLinePosition.X = Pnt_PicLinePosition.X
                    Pnt_PicLinePosition.Y = Me.Pic_LinePoint.Top
                    Me.Pic_LinePoint.Location = Pnt_PicLinePosition
                Catch Ex As System.Exception
                    Com6315.SystemLog("Fnc_DisplayCursor[Exception]" & CStr(Arg_CursorPos))
                    Com6315.SystemLog(Ex.ToString)
                End Try
            End With

            '   カーソル時間表示
            Try
                ' The cursor is 1-based and rows are 0-based, so cursor 1 reads row 0. An
                ' out-of-range row clears the label through the Catch.
                Me.Usc_HarmonicGraphMain.Lbl_FileDateTimeTop.Text = Me.Ary_GraphData(0).Tables(0).Rows(Arg_CursorPos - 1).Item("DATE").ToString & " " & Me.Ary_GraphData(0).Tables(0).Rows(Arg_CursorPos - 1).Item("TIME").ToString
            Catch ex As System.Exception
                Me.Usc_HarmonicGraphMain.Lbl_FileDateTimeTop.Text = ""
            End Try

            ' All six data lists select the row that matches the cursor, whichever tab is visible.
            Me.Usc_DataList1.SetRowPosition(Arg_CursorPos - 1)
            Me.Usc_DataList2.SetRowPosition(Arg_CursorPos - 1)
            Me.Usc_DataList3.SetRowPosition(Arg_CursorPos - 1)
            Me.Usc_DataList4.SetRowPosition(Arg_CursorPos - 1)
            Me.Usc_DataList5.SetRowPosition(Arg_CursorPos - 1)
            Me.Usc_DataList6.SetRowPosition(Arg_CursorPos - 1)
        End If

    End Sub
    '******************************************************************************************
    'Name    : Fnc_ClientPosToScreenPoint
    'Inputs  :
    'Outputs :
    'Contens : クライアント座標をスクリーン座標に変換
    '******************************************************************************************
    Private Function Fnc_ClientPosToScreenPoint(ByVal Arg_ClientPos As Double) As Point
        ' The input is treated as an x-axis value and converted to a screen point on the top edge
        ' (Y 0) of the header chart.
        Dim Pnt_PicLinePosition As Point
        With Me.Usc_HarmonicGraphMain.Cht_GraphHead
            Pnt_PicLinePosition.X = CInt(.ChartAreas(0).AxisX.ValueToPixelPosition(Arg_ClientPos))
            Pnt_PicLinePosition.Y = 0
            Pnt_PicLinePosition = .PointToScreen(Pnt_PicLinePosition)
        End With
        Return Pnt_PicLinePosition
    End Function
#End Region

End Class
