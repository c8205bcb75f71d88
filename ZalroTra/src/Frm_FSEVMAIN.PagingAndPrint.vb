' Prints the graph image, pages through measurement records with two scroll bars and a cursor,
' zooms the x axis by changing how many records one page holds, and loads the waveform and event
' files. RefreshData sets up Ary_DataFile(0) for waveform data and Ary_DataFile(1) for event data,
' sets the scroll ranges and then calls Fnc_DisplayDataFromFile. Scrolling, cursor moves and
' zooming all end in Fnc_DisplayDataFromFile, which compares the scroll values and CursorPos with
' the values it saved on its previous call to decide whether to reload data or only redraw the
' cursor. For printing, Tsb_PrintGraph_Click stores a bitmap in Prv_Bmp_Graph and swaps the
' preview's print button for one wired to Fnc_PrintGraphStart. PrDoc_PrintGraph_PrintPage then
' draws that shared bitmap.
Imports CyteVik

Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    '**プロパティ定義


    '**イベントプロシージャ(デフォルト)
#Region " Tsb_PrintGraph_Click Graphの印刷ボタン押下 "
    ''' <summary>Graphの印刷ボタン押下時に更新を行う。</summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub Tsb_PrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintGraph.Click
        Dim Tlb_Toolbar As ToolStrip
        Dim Tsb_PrintPrev As ToolStripButton
        Dim Img_CustomImage As Image


        ' The bitmap goes into a field because PrintPage draws from it; when it is Nothing, no
        ' dialogs are shown at all.
        Prv_Bmp_Graph = Fnc_MakeGraphImage()

        If Not Prv_Bmp_Graph Is Nothing Then

            PaDia_PageSetup.EnableMetric = True '単位をmmに設定

            ' A new PageSettings with every margin halved; CInt rounds halves to even, so a margin
            ' of 100 becomes 50 and one of 25 becomes 12.
            Dim PageSetting As New System.Drawing.Printing.PageSettings
            With PageSetting.Margins
                .Left = CInt(.Left * 0.5)
                .Top = CInt(.Top * 0.5)
                .Right = CInt(.Right * 0.5)
                .Bottom = CInt(.Bottom * 0.5)
            End With

            ' The dialog edits this same object, so after OK it holds the user's choices and can
            ' be assigned to the document as is.
            PaDia_PageSetup.PageSettings = PageSetting

            ' On Cancel nothing is previewed, but the bitmap is still released below.
            If PaDia_PageSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Fnc_PrintGraphStart later reads the settings back from PaDia_PageSetup, which
                ' refers to the same object.
                PrDoc_PrintGraph.DefaultPageSettings = PageSetting

                '印刷アイコン変更処理
                Tlb_Toolbar = Fnc_PreviewToolStrip(PpDia_Dialog)
                '印刷アイコン取得
                Img_CustomImage = CType(Tlb_Toolbar.Items.Item(0).Image, Image)

                ' This new button takes the image of the preview's first toolbar item and replaces
                ' that item, so a click in the preview runs Fnc_PrintGraphStart (printer dialog
                ' first) instead of the built-in print.
                Tsb_PrintPrev = New ToolStripButton

                With Tsb_PrintPrev
                    .DisplayStyle = ToolStripItemDisplayStyle.Image
                    .Image = Tlb_Toolbar.Items.Item(0).Image
                    .ImageTransparentColor = Color.Magenta
                    .Name = "ToolStripButton1"
                    .Size = New Size(23, 22)
                    .Text = My.Resources.Print
                    ' RemoveAt(0) followed by Insert(0) keeps the item count, and it needs the
                    ' toolbar to have at least one item.
                    Tlb_Toolbar.Items.RemoveAt(0)
                    Tlb_Toolbar.Items.Insert(0, Tsb_PrintPrev)

                    '印刷処理にフック
                    AddHandler .Click, AddressOf Fnc_PrintGraphStart
                End With

                ' The document is set before the preview is shown so that the preview renders
                ' through PrDoc_PrintGraph_PrintPage.
                With PpDia_Dialog
                    .Document = PrDoc_PrintGraph
                    .Size = New Size(550, 700)
                    Fnc_ShowPreview(PpDia_Dialog)
                End With
            End If
        End If
        'ビットマップのリソースを開放します
        If Not Prv_Bmp_Graph Is Nothing Then
            ' PrintPage reads this field, so the bitmap is released only after the preview call
            ' has returned.
            Prv_Bmp_Graph.Dispose()
        End If
    End Sub

#End Region

#Region " Fnc_PrintGraphStart " 'Graph印刷
    ''' <summary>Graph印刷開始</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Fnc_PrintGraphStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PpDia_Dialog.Click

        ' The page settings are taken again from the setup dialog, so margins chosen there also
        ' apply to the real print.
        PrDoc_PrintGraph.DefaultPageSettings = PaDia_PageSetup.PageSettings

        PrDia_Print.Document = PrDoc_PrintGraph

        If PrDia_Print.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's preview leaves its own controller on the document, so the printer's is set again.
            PrDoc_PrintGraph.PrintController = New System.Drawing.Printing.StandardPrintController
            ' Print raises PrintPage, and because PrintPage sets HasMorePages to False, exactly
            ' one page comes out.
            PrDoc_PrintGraph.Print()
        End If

    End Sub
#End Region

#Region " PrDoc_PrintGraph_PrintPage "  'Graphの印刷ページ処理
    ''' <summary>
    ''' Graphの印刷ページ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrDoc_PrintGraph_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrDoc_PrintGraph.PrintPage

        Dim Int_Height As Integer = 0
        Dim Int_Width As Integer = 0
        Dim Dbl_RatioWidth As Double = 0
        Dim Dbl_RatioHeight As Double = 0
        Dim Dbl_RatioMin As Double = 0

        ' With no bitmap nothing is drawn and HasMorePages keeps its default, so the job ends
        ' after a blank page.
        If Prv_Bmp_Graph Is Nothing Then
        Else


            ' MarginBounds is the page area inside the margins, and it is the box the bitmap must
            ' fit in.
            Int_Height = e.MarginBounds.Height
            Int_Width = e.MarginBounds.Width

            'ビットマップと用紙サイズとの比率を求める
            Dbl_RatioWidth = CDbl(Int_Width) / CDbl(Prv_Bmp_Graph.Width)
            ' Example: a 700x1000 margin box and a 1400x800 bitmap give width ratio 0.5 and height
            ' ratio 1.25.
            Dbl_RatioHeight = CDbl(Int_Height) / CDbl(Prv_Bmp_Graph.Height)
            '比率のうち、小さい方に合わせる
            If Dbl_RatioWidth > 1 AndAlso Dbl_RatioHeight > 1 Then
                '標準サイズより大きくならないように設定
                Dbl_RatioMin = 1
            ElseIf Dbl_RatioWidth < Dbl_RatioHeight Then
                ' The smaller ratio wins so both sides fit: in the example 0.5 is used, and the
                ' image is drawn at 700x400.
                Dbl_RatioMin = Dbl_RatioWidth
            Else
                ' Ratios that are equal, or a height ratio that is the smaller one, land here. A
                ' 500x400 bitmap in the same box has both ratios above 1, so it takes ratio 1
                ' above and prints at 500x400 without being enlarged.
                Dbl_RatioMin = Dbl_RatioHeight
            End If
            'もとのビットマップの大きさに比率をかける
            Int_Width = CInt(CDbl(Prv_Bmp_Graph.Width) * Dbl_RatioMin)
            ' The image is drawn from the top-left corner of the margin box, and the space left
            ' over stays at the right or bottom.
            Int_Height = CInt(CDbl(Prv_Bmp_Graph.Height) * Dbl_RatioMin)

            '印刷できる座標を指定
            e.Graphics.DrawImage(Prv_Bmp_Graph, e.MarginBounds.X, e.MarginBounds.Y, Int_Width, Int_Height)

            'ページをここで終了、次のページは無し
            e.HasMorePages = False
        End If

    End Sub
#End Region

#Region " Tsb_CopyList_Click "
    ''' <summary>
    ''' Copying is left entirely to the list control.
    ''' </summary>
    Private Sub Tsb_CopyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CopyList.Click
        'リストデータをクリップボードにコピー
        Usc_DataList1.CopyToClipBoard()
    End Sub
#End Region


    '**イベントプロシージャ(オリジナル)
#Region " Hsc_FileDataRecSta_Scroll "
    Private Sub Hsc_FileDataRecSta_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_FileDataRecSta.Scroll
        ' Reloading only on EndScroll keeps a thumb drag from re-reading the file at every tick.
        If e.Type = ScrollEventType.EndScroll Then '終了値決定
            Fnc_DisplayDataFromFile()
        End If
    End Sub
#End Region

#Region " Frm_FSEVMAIN_KeyDown "

    Private Sub Frm_FSEVMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '処理なし
    End Sub

#End Region

#Region " Hsc_PageDataRecNum_Scroll "
    Private Sub Hsc_PageDataRec_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Hsc_PageDataRecNum.Scroll
        ' The page-size bar shares the same refresh. Fnc_DisplayDataFromFile notices the changed
        ' value against PageDataRecNum.
        If e.Type = ScrollEventType.EndScroll Then '終了値決定
            Fnc_DisplayDataFromFile()
        End If
    End Sub
#End Region

#Region " Usc_GraphMain_ExEventEditGraph イベントデータイベントグラフ設定画面　"
    ''' <summary>
    ''' イベントデータイベントグラフ設定画面　
    ''' </summary>
    ''' <param name="Arg_SubCategoryCode"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphMain_ExEventEditGraph(ByVal Arg_SubCategoryCode As String) Handles Usc_GraphMain.ExEventEditGraph
        ' The sub-category code passes straight to the edit screen.
        Fnc_DisplayEdit(Arg_SubCategoryCode)
    End Sub
#End Region

#Region " Usc_GraphMain_ExEventClose　イベントデータイベントグラフクローズ "
    ''' <summary>イベントデータイベントグラフクローズ </summary>
    ''' <remarks></remarks>
    Private Sub Usc_GraphMain_ExEventClose() Handles Usc_GraphMain.ExEventClose

        Dim Dsp_EventGraphType As System.Windows.Forms.Control
        Dim Usc_EventGraphType As Usc_EventGraphCell
        Dim Int_DataFileNum As Integer
        Dim Int_PosNum As Integer = 0

        ' Every control in Flp_Body must be a Usc_EventGraphCell, otherwise the CType throws
        ' InvalidCastException.
        For Each Dsp_EventGraphType In Usc_GraphMain.Flp_Body.Controls
            'Graph(Split)クラスにイベントデータハンドル
            Usc_EventGraphType = CType(Dsp_EventGraphType, Usc_EventGraphCell)

            ' For both data files, the cell's visibility is written under its SubCategoryCode in
            ' the section named by that file's first WIRING entry.
            For Int_DataFileNum = 0 To 1 '配列数は２(値、イベント)
                'Graph(値)と(イベント)のクラス数だけループ
                'MDIに値をセット(INI_FILEに保存)
                CType(Me.ParentForm, Mdi_FSEVMAIN).ViewWiringIni.SetValue(Ary_DataFile(Int_DataFileNum).MeasureData.HeadInfo.WIRING(0), _
                                                                                      CType(Dsp_EventGraphType, Usc_EventGraphCell).SubCategoryCode, _
                                                                                      CType(Dsp_EventGraphType, Usc_EventGraphCell).Visible.ToString)

            Next Int_DataFileNum

            Usc_EventGraphType = Nothing

            ' Only index 0 does any work, and it rebuilds the list's right-hand columns from the
            ' waveform file's wiring dictionary. This runs once per cell.
            For Int_PosNum = 0 To 1 '配列数は２(値，イベント)
                If Int_PosNum = 0 Then
                    'データリストの右部リストの表示
                    Usc_DataList1.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSEVMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Int_PosNum).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(2))
                End If
            Next Int_PosNum
        Next Dsp_EventGraphType

        ' Settings are saved once, after every cell has been written.
        CType(Me.MdiParent, Mdi_FSEVMAIN).ViewWiringIni.Save(Com6315.GraphCodeInfoName(2), "")

    End Sub
#End Region

#Region " Usc_GraphMain_ExEventCursorForward　イベントデータカーソル前送り "
    ''' <summary>イベントデータカーソル前送り </summary>
    ''' <remarks></remarks>
    Private Sub Usc_GraphMain_ExEventCursorForward() Handles Usc_GraphMain.ExEventCursorForward

        ' The CSV buttons of both event cells are disabled before the cursor moves.
        Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False

        Dim Int_Pos As Integer

        ' CursorPos is 1-based within the page. When it is already on the last column, the page
        ' start moves by one instead. Example: PageDataRecNum 100, CursorPos 100, start 20 gives
        ' start 21, and the cursor lands on record 120 instead of 119.
        Int_Pos = CursorPos + 1
        If Int_Pos <= PageDataRecNum Then
            CursorPos = Int_Pos

            ' Setting scroll-bar values in code raises no Scroll event, so the refresh is called
            ' directly.
            Fnc_DisplayDataFromFile()

        Else
            Int_Pos = Hsc_FileDataRecSta.Value + 1
            ' At the end of the file (start equals Maximum) the step does nothing.
            If Int_Pos <= Hsc_FileDataRecSta.Maximum Then
                Hsc_FileDataRecSta.Value = Int_Pos

                Fnc_DisplayDataFromFile()
            End If
        End If

    End Sub
#End Region

#Region " Usc_GraphMain_ExEventCursorBack　イベントデータカーソル後送り "
    ''' <summary>イベントデータカーソル後送り </summary>
    ''' <remarks></remarks>
    Private Sub Usc_GraphMain_ExEventCursorBack() Handles Usc_GraphMain.ExEventCursorBack

        Usc_EventGraphCell_Value.Btn_CSV.Enabled = False
        Usc_EventGraphCell_Wave.Btn_CSV.Enabled = False

        Dim Int_Pos As Integer

        Int_Pos = CursorPos - 1
        ' Mirror of the forward step. From column 1 the page start moves back by one, and at
        ' Minimum nothing happens.
        If Int_Pos >= 1 Then
            CursorPos = Int_Pos

            Fnc_DisplayDataFromFile()
        Else
            Int_Pos = Hsc_FileDataRecSta.Value - 1
            If Int_Pos >= Hsc_FileDataRecSta.Minimum Then
                Hsc_FileDataRecSta.Value = Int_Pos

                Fnc_DisplayDataFromFile()
            End If
        End If

    End Sub
#End Region

#Region " Usc_GraphMain_ExEventScaleChangeX 目盛変更イベント処理（グラフごと変更） "
    ''' <summary>
    ''' 目盛用カーソル移動イベントプロシージャ
    ''' </summary>
    ''' <param name="Arg_Move"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphMain_ExEventScaleChangeX(ByVal Arg_Move As Integer) Handles Usc_GraphMain.ExEventScaleChangeX

        ' Zooming is ignored unless RunMode is 0.
        If RunMode <> 0 Then
            Exit Sub
        End If

        Dim Old_Cursor As Cursor
        '現在のカーソルを保存する
        Old_Cursor = Cursor.Current
        ' The previous cursor is restored afterwards, because reloading a page can take time.
        Cursor.Current = Cursors.WaitCursor

        ' A positive move means more records per page (zoom out), a negative one means fewer (zoom
        ' in), and 0 changes nothing.
        If Arg_Move > 0 Then
            Fnc_ReductioX(Arg_Move) '縮小
        ElseIf Arg_Move < 0 Then
            Fnc_ExpansionX(Arg_Move) '拡大
        End If

        Cursor.Current = Old_Cursor
    End Sub

#Region "目盛変更X軸"

    ''' <summary>
    ''' ページ表示レコード数を減らす
    ''' </summary>
    ''' <param name="Arg_Move"></param>
    ''' <remarks>1ページ表示件数が1000件</remarks>
    Private Sub Fnc_ExpansionX(ByVal Arg_Move As Integer)

        ' Int_Rec is the 0-based file record under the cursor, for example start 200 with
        ' CursorPos 50 gives 249. The rest of this sub keeps that record under the cursor.
        Dim Int_Rec As Integer          'カーソルの人間目線のレコード
        Dim New_Int_Sta As Integer      '再描画レコードの先頭
        Dim New_Int_End As Integer      '再描画レコードの最後
        Dim New_Int_ReR As Integer      '再描画レコードの数
        Dim Dbl_Rate As Double          'レコード数に変換する比率
        Dim Int_Dif_Rec As Integer
        Dim New_Int_CurPos As Integer
        Dim New_Int_FileSta As Integer

        '最小のページレコード数より縮小される場合は処理をしない
        If Hsc_PageDataRecNum.Value <= Hsc_PageDataRecNum.Minimum Then
            ' At the minimum page size there is nothing left to zoom into.
            Exit Sub
        End If

        'カーソル位置を求める
        Int_Rec = Hsc_FileDataRecSta.Value + (CursorPos - 1)

        '新しいデータ数を求める
        New_Int_ReR = PageDataRecNum + Arg_Move
        '小さくなった時に最小を設定
        If New_Int_ReR < Hsc_PageDataRecNum.Minimum Then
            ' Arg_Move is negative here, so adding it shrinks the page, and this clamps it to the
            ' bar's minimum.
            New_Int_ReR = Hsc_PageDataRecNum.Minimum
        End If

        '最大表示開始値を設定
        Hsc_FileDataRecSta.Maximum = Math.Max(Ary_DataFile(0).FileRec - New_Int_ReR, 0) 'プロパティを変更するので
                                                                                        '表示件数と開始値，カーソルを設定
        Dbl_Rate = CDbl(CursorPos) / CDbl(PageDataRecNum)
        ' The cursor keeps its relative place: page 100, cursor 50, move -40 give page 60, rate
        ' 0.5, cursor 30. Start is then 249-29=220 and end 279.
        New_Int_CurPos = CInt(New_Int_ReR * Dbl_Rate)

        'CursorPosを最小値に調整する
        If New_Int_CurPos < 1 Then
            New_Int_CurPos = 1
        End If

        '仮にカーソル位置まわりで丸める
        New_Int_Sta = Int_Rec - (New_Int_CurPos - 1)
        New_Int_End = New_Int_Sta + (New_Int_ReR - 1)

        'この時の見えている左端を求める
        If New_Int_Sta < Hsc_FileDataRecSta.Minimum Then
            ' If the start falls before the first record, the page shifts right and the cursor
            ' left by the same amount. A start of -5 gives start 0 and cursor 25, still on record
            ' 24.
            Int_Dif_Rec = Hsc_FileDataRecSta.Minimum - New_Int_Sta
            New_Int_FileSta = New_Int_Sta + Int_Dif_Rec
            New_Int_CurPos = New_Int_CurPos - Int_Dif_Rec
        ElseIf New_Int_End > Ary_DataFile(0).FileRec Then
            ' Int_Dif_Rec is negative here. With FileRec 270 and end 279 it is -10, giving start
            ' 210, end 269 and cursor 40, still on record 249.
            Int_Dif_Rec = Ary_DataFile(0).FileRec - New_Int_End - 1
            New_Int_FileSta = New_Int_Sta + Int_Dif_Rec
            New_Int_CurPos = New_Int_CurPos - Int_Dif_Rec
        Else
            New_Int_FileSta = New_Int_Sta
        End If

        ' Values are written only when they changed.
        If Hsc_PageDataRecNum.Value <> New_Int_ReR Then
            Hsc_PageDataRecNum.Value = New_Int_ReR
        End If
        If Hsc_FileDataRecSta.Value <> New_Int_FileSta Then
            Hsc_FileDataRecSta.Value = New_Int_FileSta
        End If
        ' The new values are compared inside the refresh against the saved ones, so a change in
        ' any of them triggers a reload or cursor redraw.
        CursorPos = New_Int_CurPos

        Fnc_DisplayDataFromFile()

    End Sub

    ''' <summary>
    ''' ページ表示レコード数を増やす
    ''' </summary>
    ''' <param name="Arg_Move"></param>
    ''' <remarks>1ページ表示件数がファイル件数</remarks>
    Private Sub Fnc_ReductioX(ByVal Arg_Move As Integer)

        Dim Int_Rec As Integer          'カーソルの人間目線のレコード
        Dim New_Int_Sta As Integer      '再描画レコードの先頭
        Dim New_Int_End As Integer      '再描画レコードの最後
        Dim New_Int_ReR As Integer      '再描画レコードの数
        Dim Dbl_Rate As Double          'レコード数に変換する比率
        Dim New_Int_CurPos As Integer
        Dim Int_Dif_Rec As Integer
        Dim New_Int_FileSta As Integer

        ' Already showing the largest page allowed, so nothing happens.
        If Hsc_PageDataRecNum.Value >= Hsc_PageDataRecNum.Maximum Then
            Exit Sub
        End If

        'カーソル位置を求める
        Int_Rec = Hsc_FileDataRecSta.Value + (CursorPos - 1)

        '新しいデータ数を求める
        New_Int_ReR = PageDataRecNum + Arg_Move
        ' Arg_Move is positive here, and the page size is capped at the bar's maximum.
        If New_Int_ReR > Hsc_PageDataRecNum.Maximum Then
            New_Int_ReR = Hsc_PageDataRecNum.Maximum
        End If
        Hsc_FileDataRecSta.Maximum = Math.Max(Ary_DataFile(0).FileRec - New_Int_ReR, 0)

        '見える左と右を求めて，カーソルの比率でカーソル位置を設定
        Dbl_Rate = CDbl(CursorPos) / CDbl(PageDataRecNum)
        ' Example: page 100, CursorPos 80, start 0, move 100 give page 200, cursor 160, start
        ' 79-159=-80. The page then shifts to start 0 and cursor 80, keeping record 79 under it.
        New_Int_CurPos = CInt(New_Int_ReR * Dbl_Rate)
        If New_Int_CurPos < 1 Then
            New_Int_CurPos = 1
        End If
        New_Int_Sta = Int_Rec - (New_Int_CurPos - 1)
        New_Int_End = New_Int_Sta + (New_Int_ReR - 1)
        '大きくした時に左ないし右で開始終わりが範囲外になるか調べる
        If New_Int_Sta < Hsc_FileDataRecSta.Minimum Then
            Int_Dif_Rec = Hsc_FileDataRecSta.Minimum - New_Int_Sta
            New_Int_FileSta = New_Int_Sta + Int_Dif_Rec
            New_Int_CurPos = New_Int_CurPos - Int_Dif_Rec
        ElseIf New_Int_End > Ary_DataFile(0).FileRec Then
            ' Same right-edge shift as when zooming in. A negative difference moves the start back
            ' and the cursor forward.
            Int_Dif_Rec = Ary_DataFile(0).FileRec - New_Int_End - 1
            New_Int_FileSta = New_Int_Sta + Int_Dif_Rec
            New_Int_CurPos = New_Int_CurPos - Int_Dif_Rec
        Else
            New_Int_FileSta = New_Int_Sta
        End If

        If Hsc_PageDataRecNum.Value <> New_Int_ReR Then
            Hsc_PageDataRecNum.Value = New_Int_ReR
        End If
        If Hsc_FileDataRecSta.Value <> New_Int_FileSta Then
            '範囲外なら置き換え
            If New_Int_FileSta < Hsc_FileDataRecSta.Minimum Then
                New_Int_FileSta = Hsc_FileDataRecSta.Minimum
            ElseIf New_Int_FileSta > Hsc_FileDataRecSta.Maximum Then
                New_Int_FileSta = Hsc_FileDataRecSta.Maximum
            End If
            'プロパティ代入
            Hsc_FileDataRecSta.Value = New_Int_FileSta
        End If
        'プロパティ代入
        CursorPos = New_Int_CurPos

        Fnc_DisplayDataFromFile()

    End Sub
#End Region
#End Region

#Region " Tsb_PrintList_Click リスト印刷 "
    ''' <summary>
    ''' リスト印刷
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tsb_PrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_PrintList.Click

        ' The print-settings dialog gets the waveform file name and wiring; the second WIRING
        ' entry is passed only when the array has one.
        With Prv_FSEVPRCONF
            .DataFileName = Ary_DataFile(0).FileName
            .SumWiring1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(0)
            If 1 < Ary_DataFile(0).MeasureData.HeadInfo.WIRING.Length Then
                .SumClamp1 = Ary_DataFile(0).MeasureData.HeadInfo.WIRING(1)
            End If
            .RefreshDisplay()
            .ShowDialog(Me)
        End With

    End Sub
#End Region


#Region " Spl_Main_Panel1_Resize  メインサイズ変更 "
    ''' <summary>
    ''' Pic_LinePoint is stretched down to the bottom of Panel1, and its height never goes below 0.
    ''' </summary>
    Private Sub Spl_Main_Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spl_Main.Resize
        'Splitコンテナのリサイズイベント
        Pic_LinePoint.Height = Math.Max(Spl_Main.Panel1.Height - Pic_LinePoint.Location.Y, 0)
    End Sub

#End Region


    '**パブリック関数(オリジナル)
#Region " データの初期設定 "

#Region " RefreshData データの初期設定 "
    ''' <summary>
    ''' データの初期設定
    ''' </summary>
    ''' <remarks>SplitContainerがほかのレベルの定義を開始するための処理を含むため，後で呼ぶ必要がある</remarks>
    Public Sub RefreshData()

        'ページ毎のデータレコード数
        PageDataRecNum = CONST_PAGE_DATA_REC_INIT
        'ファイルの取得レコード位置
        FileDataRecSta = -1
        'カーソル位置
        CursorPos = -1

        '現在の拡大率を解除
        Usc_GraphMain.DisplayGraphDataNum = 0

        'クラスを初期状態に
        ClearDataFile()
        'ファイル数分クラスを追加
        AddDataFile()    ' Ary_DataFile(0) をAddDataFile();　に置き換え 2015/01/21 Ary_DataFile(0)が追加されるようになった。

        '波形データを0番目の配列に渡す
        Ary_DataFile(0).FolderName = _DataFolderName 'フォルダ
        ' Index 0 is always the waveform file and index 1 the event file, both from the same
        ' folder. Each AddDataFile call has to come before its index is used.
        Ary_DataFile(0).FileName = _DataFileName 'ファイル

        AddDataFile()   ' Ary_DataFile(1) 2015/01/21 Ary_DataFile(1)が追加されるようになった。
        'イベントデータを1番目の配列に渡す
        Ary_DataFile(1).FolderName = _DataFolderName 'フォルダ
        Ary_DataFile(1).FileName = _EventDataFileName 'ファイル


        '波形データに対して処理
        If Ary_DataFile(0).Status = False Then
            'データがない場合は処理を抜ける
            Hsc_FileDataRecSta.Minimum = 0
            Hsc_FileDataRecSta.Maximum = 0
            Hsc_FileDataRecSta.Value = 0

        Else
            'データがある場合

            'ページ内レコード数の最大最小を設定
            Hsc_PageDataRecNum.Maximum = 1000
            ' The initial page size comes from the "PageDataRecNumInit" setting, falls back to
            ' CONST_PAGE_DATA_REC_INIT, and is capped at 1000.
            Hsc_PageDataRecNum.Value = Math.Min(CInt(Com6315.Env.GetValue("Setting", _
                                        "PageDataRecNumInit", CONST_PAGE_DATA_REC_INIT)), _
                                        Hsc_PageDataRecNum.Maximum)

            If Hsc_PageDataRecNum.Maximum > Ary_DataFile(0).FileRec Then
                ' A file shorter than 1000 records lowers the maximum. When the current Value is
                ' larger, the ScrollBar pulls it down to the new maximum.
                Hsc_PageDataRecNum.Maximum = CType(Ary_DataFile(0).FileRec, Integer)
            End If

            'ファイル内レコード開始位置
            Hsc_FileDataRecSta.Minimum = 0
            ' The last valid start is FileRec minus the page size, for example 300 records with
            ' 100 per page gives 200.
            Hsc_FileDataRecSta.Maximum = Math.Max(Ary_DataFile(0).FileRec - Hsc_PageDataRecNum.Value, 0)
            Hsc_FileDataRecSta.Value = 0
            If (Hsc_FileDataRecSta.Maximum <= 0) Then
                ' When the whole file fits in one page, the page size becomes the record count: a
                ' 50-record file shows 50 records per page from start 0.
                Hsc_PageDataRecNum.Value = CType(Ary_DataFile(0).FileRec, Integer)
                PageDataRecNum = CType(Ary_DataFile(0).FileRec, Integer)
            End If
            Hsc_FileDataRecSta.Value = 0


            Dim Dat_StT_Ed As String
            Dim Str_StaDateTim As String
            Dim Str_EndDateTim As String
            Dim Str_Time As String

            ' A parseable value is shown as a short date followed by the string's last 8
            ' characters as the time, and anything else is shown unchanged.
            Dat_StT_Ed = Ary_DataFile(0).FileDateTimeTop 'カレンダーコントロール用日付格納バッファ

            If IsDate(Dat_StT_Ed) Then
                '開始日付を表示
                Dat_StT_Ed = CDate(Dat_StT_Ed).ToShortDateString
                Str_Time = Strings.Right(Ary_DataFile(0).FileDateTimeTop, 8)
                Str_StaDateTim = Dat_StT_Ed & " " & Str_Time
            Else
                Str_StaDateTim = Ary_DataFile(0).FileDateTimeTop
            End If

            Dat_StT_Ed = Ary_DataFile(0).FileDateTimeBtm 'カレンダーコントロール用日付格納バッファ

            If IsDate(Dat_StT_Ed) Then
                '終了日付を表示
                Dat_StT_Ed = CDate(Dat_StT_Ed).ToShortDateString
                Str_Time = Strings.Right(Ary_DataFile(0).FileDateTimeBtm, 8)
                Str_EndDateTim = Dat_StT_Ed & " " & Str_Time
            Else
                Str_EndDateTim = Ary_DataFile(0).FileDateTimeBtm
            End If

            Lbl_FileDateTimeTop.Text = Str_StaDateTim
            Lbl_FileDateTimeBtm.Text = Str_EndDateTim

            'チャンネル波形データの設定 （※他の処理で設定してもいい）
            Dim Tmp_LoopIndex1 As Integer

            ' For both files, RunMode is reset and every graph cell gets the display dictionary
            ' for that file index, keyed by the file's first WIRING entry.
            For Tmp_LoopIndex1 = 0 To 1
                'データモードを設定(データ解析の場合イベントにより3P3W3aも考えられる)

                Ary_DataFile(Tmp_LoopIndex1).RunMode = 0

                Dim Dsp_EventGraphType As System.Windows.Forms.Control
                Dim Usc_EventGraphType As Usc_EventGraphCell

                For Each Dsp_EventGraphType In Usc_GraphMain.Flp_Body.Controls
                    'Graph(Split)クラスにイベントデータハンドル
                    Usc_EventGraphType = CType(Dsp_EventGraphType, Usc_EventGraphCell)

                    'Graph(Split)クラス表示情報初期設定
                    Usc_EventGraphType.SetDicGraphDisplay(Tmp_LoopIndex1, CType(Me.MdiParent, Mdi_FSEVMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Tmp_LoopIndex1).MeasureData.HeadInfo.WIRING(0)))

                    Usc_EventGraphType = Nothing

                Next Dsp_EventGraphType

                ' The list tab title, header and columns are filled from the waveform file only.
                If Tmp_LoopIndex1 = 0 Then
                    Tbp_DataList1.Text = Ary_DataFile(Tmp_LoopIndex1).MeasureData.HeadInfo.SERIAL_NUMBER

                    '左部リストの表示
                    Usc_DataList1.DisplayHeadInfo(Ary_DataFile(Tmp_LoopIndex1).MeasureData)
                    'データリストの右部リストの表示
                    Usc_DataList1.DisplayDataListColumn(CType(Me.MdiParent, Mdi_FSEVMAIN).ViewWiringIni.GetDictionary(Ary_DataFile(Tmp_LoopIndex1).MeasureData.HeadInfo.WIRING(0)), Com6315.GraphCodeInfoName(2))
                End If
            Next Tmp_LoopIndex1


            '開始データの取得
            Fnc_DisplayDataFromFile()

            'イベント閾値のセット
            Fnc_DisplayEventThreshol()
        End If

    End Sub

#End Region

    ''' <summary>ファイルのデータから表示に適するデータを抜き出す処理</summary>
    ''' <remarks></remarks>
    Private Sub Fnc_DisplayDataFromFile()

        Dim str_Date As String = String.Empty
        Dim str_Time As String = String.Empty
        Dim Int_Start As Integer
        Dim Int_Cuont As Integer
        Dim Int_ColumnIndex As Integer = 0
        Dim Int_RowIndex As Integer = 0

        Dim Int_Sta As Integer              '開始ポイント
        Dim Int_Len As Integer              'レコード数
        Dim Int_Hsc As Integer              '取得位置

        'ストップウォッチの生成と作動
        Dim Sw As New System.Diagnostics.Stopwatch
        ' The elapsed time is shown in the status bar at the end.
        Sw.Start()

        '波形データの取り出し
        If Hsc_PageDataRecNum.Value <> PageDataRecNum Or _
                Hsc_FileDataRecSta.Value <> FileDataRecSta Then
            '１Pageのレコード数
            Lbl_PageDataRecNum.Text = Hsc_PageDataRecNum.Value.ToString & "Rec/Page"

            'ファイル内レコード取得先頭位置の取得

            Fnc_GetDataPart(Hsc_FileDataRecSta.Value, Hsc_PageDataRecNum.Value)


            ' Fnc_GetDataPart (called just above) loads the page for the current start and size
            ' into Ary_GraphData. Graphs are fed only while Panel1 is visible and the list only
            ' while Panel2 is.
            If Ary_GraphData.Length > 0 Then
                If Spl_Main.Panel1.Visible = True Then 'Panel1が見える場合
                    'グラフ領域へのデータセット
                    For Tmp_LoopIndex1 As Integer = 0 To 1
                        ' Index 0 holds waveform data and index 1 event data, and each goes to the
                        ' graph slot with the same index.
                        Usc_GraphMain.SetGraphData(Tmp_LoopIndex1, Ary_GraphData(Tmp_LoopIndex1))
                    Next Tmp_LoopIndex1
                    Usc_GraphMain.RefreshDisplay(False)
                End If

                '表示されているタブがリストのときリスト処理
                If Spl_Main.Panel2.Visible Then
                    Fnc_RefreshDataList()
                End If
            End If

        End If

        ' PageDataRecNum, FileDataRecSta and CursorPosSave are updated only at the end of this
        ' sub, so these checks compare against the previous call.
        If Hsc_PageDataRecNum.Value <> PageDataRecNum Or _
            Hsc_FileDataRecSta.Value <> FileDataRecSta Or _
            CursorPos <> CursorPosSave Then

            CursorPos = CursorPos
            'カーソルの表示処理(イベントの情報も表示)
            Fnc_DisplayCursor(CursorPos)

        End If

        ' The event grid is cleared on every call and filled again only when events fall in the
        ' time window.
        Dgv_EventType.Rows.Clear()

        Dim Dat_Sta As Date
        Dim Dat_End As Date

        '間隔の取得
        Dim Str_Param() As String = Ary_DataFile(1).MeasureData.HeadInfo.INTERVAL.Split(CType(" ", Char))
        ' INTERVAL must hold a number and a unit separated by a space, or Str_Param(1) throws. For
        ' example, "10 min." becomes 600 seconds, and any other unit is taken as seconds.
        Dim Int_Interval As Integer

        If Str_Param(1) = "min." Then
            Int_Interval = CType(Str_Param(0), Integer) * 60 'DB内容は10分なので，秒に直す
        Else
            Int_Interval = CType(Str_Param(0), Integer)
        End If

        'イベントデータの開始時刻を取り出す
        If Ary_GraphData(1).Tables("GRAPH_DATA").Rows.Count > 0 Then
            ' The window is built from the event page's DATE and TIME at the cursor. At cursor 1
            ' it is row 0's time minus one interval up to that time minus one interval plus one
            ' interval.
            If 1 = CursorPos Then
                str_Date = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 1).Item("DATE,TIME,".Split(CType(",", Char))(0)).ToString
                str_Time = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 1).Item("DATE,TIME,".Split(CType(",", Char))(1)).ToString

                Dat_Sta = CDate(str_Date & " " & str_Time)

                'データの開始時間をと終了時間を算出する（イベント時間を含める）イベント開始カーソルが先頭だった場合.
                Dat_Sta = Dat_Sta.AddSeconds(-Int_Interval)
                Dat_End = Dat_Sta.AddSeconds(Int_Interval)
            ElseIf CursorPos = Ary_GraphData(1).Tables("GRAPH_DATA").Rows.Count Then
                ' At the last cursor position the previous row's time starts the window, and the
                ' window covers two intervals.
                str_Date = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 2).Item("DATE,TIME,".Split(CType(",", Char))(0)).ToString
                str_Time = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 2).Item("DATE,TIME,".Split(CType(",", Char))(1)).ToString

                Dat_Sta = CDate(str_Date & " " & str_Time)

                'イベント開始カーソルがデータの最後の方だった場合へんこうなし
                Dat_End = Dat_Sta.AddSeconds(Int_Interval * 2)

            Else
                ' In the middle the previous row's time starts a window one interval long, for
                ' example 600 seconds when INTERVAL is 10 min.
                str_Date = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 2).Item("DATE,TIME,".Split(CType(",", Char))(0)).ToString
                str_Time = Ary_GraphData(1).Tables("GRAPH_DATA").Rows(CursorPos - 2).Item("DATE,TIME,".Split(CType(",", Char))(1)).ToString

                Dat_Sta = CDate(str_Date & " " & str_Time)

                Dat_End = Dat_Sta.AddSeconds(Int_Interval)
            End If

        Else
            ' With no event rows, a fixed start time is used so that the query below still has a
            ' window.
            Dat_Sta = CDate("1978/05/07 00:00:00")
            Dat_End = Dat_Sta.AddSeconds(Int_Interval)
        End If


        '時刻が整合するイベントを検索
        Dim Enu_TgtRows = From Dtr_TgtRow As DataRow In Ary_EventAllData(0).Tables("GRAPH_DATA") _
                            Where Dat_Sta.Ticks <= CDate(Dtr_TgtRow("DATE,TIME,".Split(CType(",", Char))(0)).ToString & " " & Dtr_TgtRow("DATE,TIME,".Split(CType(",", Char))(1)).ToString).Ticks AndAlso _
                            CDate(Dtr_TgtRow("DATE,TIME,".Split(CType(",", Char))(0)).ToString & " " & Dtr_TgtRow("DATE,TIME,".Split(CType(",", Char))(1)).ToString).Ticks <= Dat_End.Ticks

        'データグリッドにデータを入れて表示
        If Enu_TgtRows.Count > 0 Then
            'データグリッドにデータを入れて表示
            Fnc_GetEventList(Enu_TgtRows.CopyToDataTable)
            ' The query is deferred, so Count and CopyToDataTable each scan every row of
            ' Ary_EventAllData(0) again. Both ends of the window are inclusive.
            Bol_ChangeEvent = True
        End If

        ' The count grid is filled only while it is empty, so it is built once and then kept.
        If Dgv_EventCount.Rows.Count <= 0 Then
            'データグリッドにデータを入れて表示
            Dim Ary_EventCountData() As String
            ' EventType is a comma-separated resource list, and it needs at least five labels,
            ' because five header counts are written into an array of that length.
            Dim Tmp_EventType() As String = My.Resources.EventType.Split(CType(",", Char))
            ReDim Ary_EventCountData(Tmp_EventType.Length - 1)
            Ary_EventCountData(0) = Ary_DataFile(1).MeasureData.HeadInfo.TRANSIENT
            Ary_EventCountData(1) = Ary_DataFile(1).MeasureData.HeadInfo.INTRUPT
            Ary_EventCountData(2) = Ary_DataFile(1).MeasureData.HeadInfo.DIP
            Ary_EventCountData(3) = Ary_DataFile(1).MeasureData.HeadInfo.SWELL
            Ary_EventCountData(4) = Ary_DataFile(1).MeasureData.HeadInfo.INRUSH_CURRENT
            'イベントカウント数が未取得の場合取得
            For Int_Cuont = 0 To Ary_EventCountData.Length - 1
                ' If any header count is empty, Fnc_GetEventCount is called once with the whole
                ' array.
                If String.IsNullOrEmpty(Ary_EventCountData(Int_Cuont)) Then
                    Fnc_GetEventCount(Ary_EventCountData)
                    Exit For
                End If
            Next Int_Cuont

            For Int_Start = 0 To Tmp_EventType.Length - 1
                Int_RowIndex = Dgv_EventCount.Rows.Add
                Dgv_EventCount.Rows(Int_RowIndex).Cells(0).Value = Tmp_EventType(Int_Start)
                ' Each row pairs a label with its count and the TitleCount resource text.
                Dgv_EventCount.Rows(Int_RowIndex).Cells(1).Value = Ary_EventCountData(Int_Start) & " " & My.Resources.TitleCount
            Next Int_Start
        End If

        'Graph(Split)クラス
        With Usc_EventGraphCell_Value
            'スケール値リセット
            With .Cht_Graph.ChartAreas(0).AxisY
                .ScaleView.ZoomReset()
                ' NaN limits return the chart's axes to automatic scaling after any earlier zoom
                ' or fixed range.
                .Maximum = Double.NaN
                .Minimum = Double.NaN
            End With
            With .Cht_Graph.ChartAreas(0).AxisY2
                .ScaleView.ZoomReset()
                .Maximum = Double.NaN
                .Minimum = Double.NaN
            End With
            'グラフデータクリア（正常に描画されない場合があるため）
            .Cht_Graph.Visible = False
            .Cht_Graph.Titles(0).Visible = False
            .Cht_Graph.ChartAreas(0).Visible = False
            ' Series and legend rows are removed on every call, so these charts show nothing until
            ' they are filled again.
            .Cht_Graph.Series.Clear()
            .Dgr_Legend.Rows.Clear()
        End With

        'Graph(Split)クラス
        With Usc_EventGraphCell_Wave

            'スケール値リセット
            With .Cht_Graph.ChartAreas(0).AxisX
                ' The wave chart also resets its X axis, which the value chart leaves alone.
                .ScaleView.ZoomReset()
                .Maximum = Double.NaN
                .Minimum = Double.NaN
            End With
            With .Cht_Graph.ChartAreas(0).AxisY
                .ScaleView.ZoomReset()
                .Maximum = Double.NaN
                .Minimum = Double.NaN
            End With
            With .Cht_Graph.ChartAreas(0).AxisY2
                .ScaleView.ZoomReset()
                .Maximum = Double.NaN
                .Minimum = Double.NaN
            End With
            'グラフデータクリア（正常に描画されない場合があるため）
            .Cht_Graph.Visible = False
            .Cht_Graph.Titles(0).Visible = False
            .Cht_Graph.ChartAreas(0).Visible = False
            .Cht_Graph.Series.Clear()
            .Dgr_Legend.Rows.Clear()
        End With

        'ストップウォッチを止める
        Sw.Stop()

        '取得項目の控え
        PageDataRecNum = Hsc_PageDataRecNum.Value
        ' These saved values are what the next call compares against to decide whether to reload
        ' data or redraw the cursor.
        FileDataRecSta = Hsc_FileDataRecSta.Value
        CursorPosSave = CursorPos

        'ストップウォッチの結果を表示（1枚画像表示当たりの処理時間表示）
        Sts_Msg.Text = Format(Sw.Elapsed.TotalMilliseconds, "#,##0") + "ms/flame"

    End Sub

#End Region

End Class
