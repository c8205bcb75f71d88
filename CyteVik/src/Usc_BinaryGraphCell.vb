''' <summary>
''' A chart cell control that turns mouse drags on its chart into zooms and passes most of the
''' resulting work to its host through events. MouseDown picks one mode from where the left button
''' is pressed: inside the plot it starts an X range selection, left of the plot it starts a left Y
''' axis zoom, and right of the plot it starts a right axis zoom. The choice is stored in the three
''' click flags and the start and end fields, which MouseMove and MouseUp then read. MouseMove draws
''' the selection, and MouseUp carries out the zoom. X zooming and X scrolling are redrawn by the
''' host, which returns a selection width that later scrolls reuse, while Y zooms are applied
''' directly to the chart axes. Clicks on the legend grid switch series on and off or recolor them,
''' and the four buttons forward the title text.
''' </summary>
Public Class Usc_BinaryGraphCell

#Region "定数定義"

    'X軸Y2軸左下で選択できる最小のサイズ
    Private Const Cst_SelectMinSize As Integer = 10

#End Region

#Region "変数定義"

    '-------------------------------------------------------------------------------
    '　機能：マウスでエリア選択した時のX軸開始位置
    '　備考：
    '-------------------------------------------------------------------------------
    Private Dbl_XStart As Double
    '-------------------------------------------------------------------------------
    '　機能：マウスでエリア選択した時のX軸終了位置
    '　備考：
    '-------------------------------------------------------------------------------
    Private Dbl_XEnd As Double
    '-------------------------------------------------------------------------------
    '　機能：マウスでエリア選択した時のY軸（左）開始位置
    '　備考：
    '-------------------------------------------------------------------------------
    Private Dbl_YStart As Double
    '-------------------------------------------------------------------------------
    '　機能：マウスでエリア選択した時のY軸（左）終了位置
    '　備考：
    '-------------------------------------------------------------------------------
    Private Dbl_YEnd As Double
    '-------------------------------------------------------------------------------
    '　機能：マウスでエリア選択中フラグ
    '　備考：
    '-------------------------------------------------------------------------------
    Private Bol_XClick As Boolean
    '-------------------------------------------------------------------------------
    '　機能：マウスで左端Y軸を選択中フラグ
    '　備考：
    '-------------------------------------------------------------------------------
    Private Bol_Y1Click As Boolean
    '-------------------------------------------------------------------------------
    '　機能：マウスで右端Y軸を選択中フラグ
    '　備考：
    '-------------------------------------------------------------------------------
    Private Bol_Y2Click As Boolean

    '-------------------------------------------------------------------------------
    '　機能：選択エリアの幅
    '　備考：
    '-------------------------------------------------------------------------------
    Private Int_SelectWidth As Integer
    '-------------------------------------------------------------------------------
    '　機能：マウスクリック時のカーソルX軸座標
    '　備考：
    '-------------------------------------------------------------------------------
    Private Int_ClickPosX As Integer
    '-------------------------------------------------------------------------------
    '　機能：マウスクリック時のカーソルY軸座標
    '　備考：
    '-------------------------------------------------------------------------------
    Private Int_ClickPosY As Integer
#End Region

#Region "イベント宣言"

    ''' <summary>
    ''' Raised by the X axis zoom reset button, after the X axis minimum and maximum have been set
    ''' back to automatic.
    ''' </summary>
    Public Event ExEventDrowAllData()

    ''' <summary>
    ''' Raised when the X view scrolls; the end is the start plus Int_SelectWidth, capped at
    ''' AxisX.Maximum.
    ''' </summary>
    Public Event ExEventDrowSelectData(ByVal Arg_StartPos As Integer, ByVal Arg_EndPos As Integer)

    ''' <summary>
    ''' Arg_SelectMinSize carries Cst_SelectMinSize (10). Arg_SelectWidth is ByRef, so whatever the
    ''' handler writes back is kept in Int_SelectWidth and used by later X scroll events.
    ''' </summary>
    Public Event ExEventX_Zooming(ByVal Arg_StartPos As Integer, ByVal Arg_EndPos As Integer, ByVal Arg_SelectMinSize As Integer, ByRef Arg_SelectWidth As Integer)

    ''' <summary>
    ''' This event and the next three each pass the title label text as the graph type.
    ''' </summary>
    Public Event ExEventMinButton(ByVal Arg_GraphType As String)

    Public Event ExEventMaxButton(ByVal Arg_GraphType As String)

    Public Event ExEventResetSizeButton(ByVal Arg_GraphType As String)

    Public Event ExEventCsvButtton(ByVal Arg_GraphType As String)

    ''' <summary>
    ''' Raised after a Y or Y2 zoom, with the axis that was zoomed.
    ''' </summary>
    Public Event ExEventCustomLabelY(ByRef Arg_AxisY As DataVisualization.Charting.Axis)

    ''' <summary>
    ''' Carries the axis being reset and this control's Name.
    ''' </summary>
    Public Event ExEventZoomResetY(ByRef Arg_AxisY As DataVisualization.Charting.Axis, ByVal Arg_ControlName As String)

    ''' <summary>
    ''' Raised whenever the Y or Y2 view changes, with that axis.
    ''' </summary>
    Public Event ExEventDisplayScaleY(ByRef Arg_AxisY As DataVisualization.Charting.Axis)
#End Region

#Region "列挙定義"

    ''' <summary>
    ''' Column indexes of Dgr_Legend that the cell click handler compares against. A legend row
    ''' index is used directly as the index of the chart series.
    ''' </summary>
    Public Enum LegendColumns As Integer
        VISIBLE = 0
        COLOR = 1
        DISPLAYNAME = 2
        MAXMIN = 3
        VALUE = 4
        UNIT = 5
    End Enum

#End Region

#Region "Layer No3 イベント処理（コントロールイベント処理）"
#Region "凡例"

    '-------------------------------------------------------------------------------
    '　機能：凡例のセルがクリックされた時に発生するイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub Dgr_Legend_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_Legend.CellClick

        '見出し行がクリックされた場合は処理しない
        If e.RowIndex < 0 Then
            ' The header row reports RowIndex -1, which would be an invalid Series index.
            Exit Sub
        End If

        ' Created on every click, but shown only for the COLOR column.
        Dim ptrDialog As New ColorDialog

        If e.ColumnIndex = LegendColumns.VISIBLE Then    'クリックされた列がVISIBLE列だった場合
            ' Legend rows and chart series must stay in the same order, because one index
            ' addresses both.
            Dim Int_Idx As Integer = e.RowIndex

            '選択された行に相当する系列の[Enable]を反転
            Cht_Graph.Series(Int_Idx).Enabled = Not (Cht_Graph.Series(Int_Idx).Enabled)

            'その行のVISIBLEセルに表示している画像を入れ替える
            If Cht_Graph.Series(Int_Idx).Enabled Then
                Dgr_Legend.Rows(Int_Idx).Cells(LegendColumns.VISIBLE).Value = New Bitmap(My.Resources.select_on)
                ' The Tag keeps the same on/off state as a Boolean alongside the image.
                Dgr_Legend.Rows(Int_Idx).Cells(LegendColumns.VISIBLE).Tag = True
            Else
                Dgr_Legend.Rows(Int_Idx).Cells(LegendColumns.VISIBLE).Value = New Bitmap(My.Resources.select_off)
                Dgr_Legend.Rows(Int_Idx).Cells(LegendColumns.VISIBLE).Tag = False
            End If

        ElseIf e.ColumnIndex = LegendColumns.COLOR Then    'クリックされた列がCOLOR列だった場合
            ' The dialog opens on the cell's current color, and that color is also set as its only
            ' custom color.
            ptrDialog.Color = Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor
            ptrDialog.AllowFullOpen = True
            ptrDialog.FullOpen = True
            ptrDialog.AnyColor = True
            ptrDialog.SolidColorOnly = False
            ptrDialog.CustomColors = New Integer() _
                {ColorTranslator.ToWin32(Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor)}
            ptrDialog.ShowHelp = False
            If ptrDialog.ShowDialog() = DialogResult.OK Then
                ' Both the normal and the selection back colors are set so the cell shows the new
                ' color even while it is selected. The series color follows, and Cancel leaves
                ' everything unchanged.
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = ptrDialog.Color
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = ptrDialog.Color
                Cht_Graph.Series(e.RowIndex).Color = ptrDialog.Color
            End If

        End If

    End Sub

#End Region
#Region "コントロールイベント"

    '-------------------------------------------------------------------------------
    '　機能：マウスボタンが押された時に発生するイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub Chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseDown
        '初期化
        Me.Dbl_XStart = -1
        ' Each press clears the selection values to -1 and all three mode flags, so MouseMove and
        ' MouseUp act only on a mode chosen by this press. The cursor lines are also hidden by
        ' making them transparent.
        Me.Dbl_XEnd = -1
        Me.Dbl_YStart = -1
        Me.Dbl_YEnd = -1
        Me.Bol_XClick = False
        Me.Bol_Y1Click = False
        Me.Bol_Y2Click = False
        Me.Cht_Graph.ChartAreas(0).CursorX.LineColor = Color.Transparent
        Me.Cht_Graph.ChartAreas(0).CursorY.LineColor = Color.Transparent

        'クリックされたときのカーソル位置を記憶(ある程度の座標が無いと、クリックが大変)
        Int_ClickPosX = e.X
        ' The press position is kept so MouseUp can treat a release at exactly the same pixel as a
        ' plain click and skip zooming.
        Int_ClickPosY = e.Y

        ' Any exception from the pixel conversions is swallowed, and the handler ends with the
        ' flags still at their reset values.
        Try

            'クリック可能な左右両端の範囲内"かつ"グラフエリア内をクリックしている時のみ処理実行
            If (Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) >= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMinimum _
            AndAlso Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) <= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMaximum _
            ) AndAlso e.Button = Windows.Forms.MouseButtons.Left Then

                ' The press must lie within the visible Y range and use the left button. The X
                ' value then picks the mode: inside the X view it selects an X range, at or below
                ' ViewMinimum it zooms the left axis, and at or above ViewMaximum it zooms the
                ' right axis. For example, with an X view of 0 to 100, a press that maps to -3
                ' takes the left axis branch.
                If (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) >= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum _
                    AndAlso Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) <= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum _
                    ) Then

                    '今日の文字列が選択されている時は、クリックを不受理とする
                    If Me.Lbl_Title.Text = My.Resources.EventTitleValue Then
                        ' Only X selection is refused for this title; Y axis zooms are still
                        ' allowed because the check sits in this branch alone.
                        Exit Sub
                    End If

                    Me.Cht_Graph.ChartAreas(0).CursorX.SelectionColor = Color.YellowGreen
                    Me.Dbl_XStart = Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X)
                    Me.Bol_XClick = True

                ElseIf (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    <= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum _
                    ) Then

                    '左Y軸のスクロールバーの幅がある場合何処をクリックしてもスクロールバーとして動作するのでY軸として認識させない
                    If Me.Cht_Graph.ChartAreas(0).AxisY.ScrollBar.IsVisible Then
                        Dim Int_ScrollBarStartPos As Integer
                        Dim Int_ScrollBarPos As Integer
                        ' The left scrollbar strip ends at the plot's left edge, so its start is
                        ' the pixel of ViewMinimum minus the scrollbar size. For example, an edge
                        ' at pixel 60 with size 14 gives 46: presses right of 46 land on the
                        ' scrollbar and are ignored.
                        Int_ScrollBarPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum)
                        Int_ScrollBarStartPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_ScrollBarPos) _
                            - Me.Cht_Graph.ChartAreas(0).AxisY.ScrollBar.Size)
                        If e.X > Int_ScrollBarStartPos Then
                            Exit Sub
                        End If

                    End If

                    Me.Cht_Graph.ChartAreas(0).CursorY.SelectionColor = Color.Aqua
                    ' The start is stored in AxisY units even when the right axis is the target.
                    Me.Dbl_YStart = Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
                    Me.Bol_Y1Click = True


                ElseIf (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    >= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum _
                    ) Then

                    '右Y軸のスクロールバーの幅がある場合何処をクリックしてもスクロールバーとして動作するのでY軸として認識させない
                    If Me.Cht_Graph.ChartAreas(0).AxisY2.ScrollBar.IsVisible Then
                        Dim Int_ScrollBarStartPos As Integer
                        Dim Int_ScrollBarPos As Integer
                        ' This mirrors the left side: the strip begins at the pixel of ViewMaximum
                        ' plus the scrollbar size, and presses left of that point land on the
                        ' scrollbar.
                        Int_ScrollBarPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum)
                        Int_ScrollBarStartPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_ScrollBarPos) _
                            + Me.Cht_Graph.ChartAreas(0).AxisY2.ScrollBar.Size)
                        If e.X < Int_ScrollBarStartPos Then
                            Exit Sub
                        End If
                    End If

                    Me.Cht_Graph.ChartAreas(0).CursorY.SelectionColor = Color.Violet
                    ' The start stays in left axis units; Y2_Zooming converts it to the right axis
                    ' later.
                    Me.Dbl_YStart = Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
                    Me.Bol_Y2Click = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：マウスが移動した時に発生するイベント
    '　備考：エリア選択時は選択中のエリアが表示される
    '-------------------------------------------------------------------------------
    Private Sub Chart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseMove

        'データが無い場合は表示しない
        If 0 = Dgr_Legend.Rows.Count Then
            ' An empty legend means there is no data to select.
            Exit Sub
        End If

        ' With no button held, only the cursor shape changes. The same region tests as MouseDown
        ' decide which mode a press here would start.
        If e.Button = Windows.Forms.MouseButtons.None Then
            'クリック可能な左右両端の範囲内"かつ"グラフエリア内をクリックしている時のみ処理実行
            If (Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) >= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMinimum _
                AndAlso Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) <= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMaximum _
                ) Then

                If (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) >= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum _
                    AndAlso Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) <= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum _
                    ) Then

                    '今日の文字列が選択されている時は、クリックを不受理とする
                    If Me.Lbl_Title.Text = My.Resources.EventTitleValue Then
                        Exit Sub
                    End If

                    ' A horizontal cursor marks X range selection, and the vertical cursor set
                    ' below marks an axis zoom.
                    Me.Cursor = Cursors.NoMoveHoriz

                ElseIf (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    <= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum _
                    ) Then

                    '左Y軸のスクロールバーの幅がある場合何処をクリックしてもスクロールバーとして動作するのでY軸として認識させない
                    If Me.Cht_Graph.ChartAreas(0).AxisY.ScrollBar.IsVisible Then
                        Dim Int_ScrollBarStartPos As Integer
                        Dim Int_ScrollBarPos As Integer
                        Int_ScrollBarPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum)
                        Int_ScrollBarStartPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_ScrollBarPos) _
                            - Me.Cht_Graph.ChartAreas(0).AxisY.ScrollBar.Size)
                        If e.X > Int_ScrollBarStartPos Then
                            Exit Sub
                        End If

                    End If

                    Me.Cursor = Cursors.NoMoveVert


                ElseIf (Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    >= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum _
                    ) Then

                    '右Y軸のスクロールバーの幅がある場合何処をクリックしてもスクロールバーとして動作するのでY軸として認識させない
                    If Me.Cht_Graph.ChartAreas(0).AxisY2.ScrollBar.IsVisible Then
                        Dim Int_ScrollBarStartPos As Integer
                        Dim Int_ScrollBarPos As Integer
                        Int_ScrollBarPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum)
                        Int_ScrollBarStartPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_ScrollBarPos) _
                            + Me.Cht_Graph.ChartAreas(0).AxisY2.ScrollBar.Size)
                        If e.X < Int_ScrollBarStartPos Then
                            Exit Sub
                        End If
                    End If

                    Me.Cursor = Cursors.NoMoveVert

                End If
            End If
        End If

        'クリック可能な範囲内をクリックしている時のみ処理実行
        If Me.Bol_XClick AndAlso e.Button = Windows.Forms.MouseButtons.Left Then

            '今日の文字列が選択されている時は、クリックを不受理とする
            If Me.Lbl_Title.Text = My.Resources.EventTitleValue Then
                Exit Sub
            End If

            ' The end is clamped to the visible X view. Pixels outside the chart map to the view
            ' edges, and values beyond them are pinned. For example, with a view of 0 to 100,
            ' dragging past the right edge gives XEnd = 100.
            If e.X <= 0 Then
                Me.Dbl_XEnd = Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum
            ElseIf e.X >= Me.Cht_Graph.Width Then
                Me.Dbl_XEnd = Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum
            ElseIf Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    <= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum Then
                Me.Dbl_XEnd = Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMinimum
            ElseIf Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X) _
                    >= Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum Then
                Me.Dbl_XEnd = Me.Cht_Graph.ChartAreas(0).AxisX.ScaleView.ViewMaximum
            Else
                Me.Dbl_XEnd = Me.Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X)
            End If

            ' The shaded range may run backwards, since start and end are not ordered here.
            Me.Cht_Graph.ChartAreas(0).CursorX.SetSelectionPosition(Dbl_XStart, Dbl_XEnd)
        ElseIf Me.Bol_Y1Click OrElse Me.Bol_Y2Click Then
            'クリック可能な範囲内をクリックしている時のみ処理実行
            If e.Button = Windows.Forms.MouseButtons.Left Then
                'グラフエリア最上端を超えている場合は、最大値とする
                If e.Y <= 0 Then
                    ' Pixel Y grows downward, so leaving the top maps to ViewMaximum and leaving
                    ' the bottom maps to ViewMinimum.
                    Me.Dbl_YEnd = Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMaximum
                ElseIf e.Y >= Me.Cht_Graph.Height Then                      'グラフエリア最下端を超えている場合は、最小値とする
                    Me.Dbl_YEnd = Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMinimum
                ElseIf Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) _
                    >= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMaximum Then  'グラフエリア最大値を超えている場合は、最大値とする
                    Me.Dbl_YEnd = Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMaximum
                ElseIf Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y) _
                    <= Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMinimum Then   'グラフエリア最小値を超えている場合は、最小値とする
                    Me.Dbl_YEnd = Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.ViewMinimum
                Else
                    ' YEnd is always in AxisY units, whichever Y mode is active.
                    Me.Dbl_YEnd = Me.Cht_Graph.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)
                End If

                Me.Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(Dbl_YStart, Dbl_YEnd)
            End If
        End If


    End Sub

    '-------------------------------------------------------------------------------
    '　機能：マウスボタンが押されて離された時に発生するイベント
    '　備考：
    '       マウスエリアドラッグした時	... 選択されたX軸エリアズーム
    '       マウスYエリアドラッグした時	... 選択されたY軸エリアズーム
    '       マウスボタンクリック	    	... スクロールバー表示
    '-------------------------------------------------------------------------------
    Private Sub Chart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseUp

        ' A release at the press pixel counts as a click with no zoom, and the flags remain as
        ' MouseDown left them.
        If (e.X = Int_ClickPosX) AndAlso (e.Y = Int_ClickPosY) Then
            Exit Sub
        End If

        If Me.Bol_XClick Then

            '今日の文字列が選択されている時は、クリックを不受理とする
            If Me.Lbl_Title.Text = My.Resources.EventTitleValue Then
                Exit Sub
            End If

            ' The shaded selection is cleared before zooming.
            Me.Cht_Graph.ChartAreas(0).CursorX.SetSelectionPosition(0, 0)

            X_Zooming()
        ElseIf Me.Bol_Y1Click OrElse Me.Bol_Y2Click Then

            ' The Y selection shading is cleared in the same way, and the flag chooses which axis
            ' to zoom.
            Me.Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(0, 0)
            If Me.Bol_Y1Click Then
                Y1_Zooming()
            Else
                Y2_Zooming()
            End If

        Else
            ' Reached only when no mode was started, so the cursor returns to default.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：スクロールバーがクリックされた時に発生するイベント
    'パラメタ：Arg_Sender …スクロールバーがクリックされた軸を保持
    '　備考：X軸スクロールバーの全範囲表示(ズムリセット)ボタンがクリックされた時は、
    '　　　　全データ表示イベントを発生する
    '　　　　Y軸、Y2軸表示ボタンがクリックされた時は、
    '　　　　表示を初期状態に戻すイベントを発生する
    '-------------------------------------------------------------------------------
    Private Sub Chart_AxisScrollBarClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ScrollBarEventArgs) Handles Cht_Graph.AxisScrollBarClicked

        ' The sender is the chart that raised the event, and its first chart area is used.
        Dim Chart_Graph As DataVisualization.Charting.Chart = CType(sender, DataVisualization.Charting.Chart)

        If e.ButtonType = DataVisualization.Charting.ScrollBarButtonType.ZoomReset Then
            Select Case e.Axis.AxisName
                Case DataVisualization.Charting.AxisName.X
                    'X軸スクロールバーの全範囲表示ボタンのクリックで全データ表示イベントを発生する
                    Chart_Graph.ChartAreas(0).AxisX.Maximum = Double.NaN
                    Chart_Graph.ChartAreas(0).AxisX.Minimum = Double.NaN
                    RaiseEvent ExEventDrowAllData()

                Case DataVisualization.Charting.AxisName.Y
                    'Y軸ボタンのクリックでY軸の幅を、初期サイズに戻すイベントを発生する
                    RaiseEvent ExEventZoomResetY(Chart_Graph.ChartAreas(0).AxisY, Me.Name)

                Case DataVisualization.Charting.AxisName.Y2
                    'Y2軸ボタンのクリックでY2軸の幅を、初期サイズに戻すイベントを発生する
                    RaiseEvent ExEventZoomResetY(Chart_Graph.ChartAreas(0).AxisY2, Me.Name)

            End Select
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：スクロールバーによってビューがスクロールされた時に発生するイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub Chart_AxisViewChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Cht_Graph.AxisViewChanged

        Dim Int_StartPos As Integer = 0
        Dim Int_EndPos As Integer = 0
        Dim Chart_Graph As DataVisualization.Charting.Chart = CType(sender, DataVisualization.Charting.Chart)

        If e.Axis.AxisName = DataVisualization.Charting.AxisName. _
                X Then
            ' X scrolls are reported only while the X scrollbar is visible.
            If Chart_Graph.ChartAreas(0).AxisX.ScrollBar.IsVisible Then
                Int_StartPos = CInt(Chart_Graph.ChartAreas(0).AxisX.ScaleView.Position)
                ' For example, a Position of 250.4 becomes 250; with a width of 100 the end is
                ' 350, and with a Maximum of 300 it is capped to 300.
                Int_EndPos = Int_StartPos + Int_SelectWidth
                If Int_EndPos > Chart_Graph.ChartAreas(0).AxisX.Maximum Then
                    Int_EndPos = CInt(Chart_Graph.ChartAreas(0).AxisX.Maximum)
                End If

                RaiseEvent ExEventDrowSelectData(Int_StartPos, Int_EndPos)
            End If


        ElseIf e.Axis.AxisName = DataVisualization.Charting.AxisName.Y Then
            RaiseEvent ExEventDisplayScaleY(Chart_Graph.ChartAreas(0).AxisY)

        ElseIf e.Axis.AxisName = DataVisualization.Charting.AxisName. _
                Y2 Then
            RaiseEvent ExEventDisplayScaleY(Chart_Graph.ChartAreas(0).AxisY2)
        End If
    End Sub

    ''' <summary>
    ''' Rounds the dragged X range to integers and leaves the X zoom itself to the host's handler.
    ''' </summary>
    Private Sub X_Zooming()

        Dim Int_StartPos As Integer = 0
        Dim Int_EndPos As Integer = 0

        ' CInt rounds halves to the even neighbor, so 12.5 becomes 12 and 13.5 becomes 14.
        Int_StartPos = CInt(Me.Dbl_XStart)
        Int_EndPos = CInt(Me.Dbl_XEnd)

        ' A range where both ends round to 0 raises no event.
        If Int_StartPos = 0 AndAlso Int_EndPos = 0 Then
            Exit Sub
        End If

        ' The start and end can come in either order. The handler gets the minimum size and writes
        ' the width back through the ByRef argument.
        RaiseEvent ExEventX_Zooming(Int_StartPos, Int_EndPos, Cst_SelectMinSize, Int_SelectWidth)

    End Sub

    ''' <summary>
    ''' Zooms the left Y axis directly, unlike the X axis.
    ''' </summary>
    Private Sub Y1_Zooming()

        Dim Int_StartPos As Integer
        Dim Int_EndPos As Integer
        Dim Int_SizePos As Integer
        Int_StartPos = CInt(Me.Dbl_YStart)
        Int_EndPos = CInt(Me.Dbl_YEnd)
        ' For example, a start of 42.6 rounds to 43 and an end of 35.2 rounds to 35, a size of 8
        ' below the minimum of 10, so nothing happens. An end of 30 gives 13 and zooms from 30 to
        ' 43.
        Int_SizePos = Math.Abs(Int_StartPos - Int_EndPos)

        '最小選択許容エリアより狭い場合はズームしない
        If Int_SizePos < Cst_SelectMinSize Then
            Exit Sub
        End If

        '逆ズームに対応
        If Int_StartPos > Int_EndPos Then
            Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Int_EndPos, Int_StartPos)
        Else
            Me.Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Int_StartPos, Int_EndPos)
        End If

        ' The host can relabel the axis after the zoom.
        RaiseEvent ExEventCustomLabelY(Me.Cht_Graph.ChartAreas(0).AxisY)

    End Sub

    Private Sub Y2_Zooming()

        Dim Dbl_PosY As Double
        Dim Int_StartPos As Integer
        Dim Int_EndPos As Integer
        Dim Int_SizePos As Integer
        Dim Dbl_YBuff As Double

        ' The selection is in AxisY units, so each end is turned into a pixel through AxisY and
        ' then back into a value through AxisY2. The right axis therefore zooms over the same
        ' screen band. For example, AxisY 0 to 100 and AxisY2 0 to 1000 over the same pixels map
        ' 20 and 60 to 200 and 600.
        Dbl_PosY = Me.Cht_Graph.ChartAreas(0).AxisY.ValueToPixelPosition(Me.Dbl_YStart)
        Int_StartPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisY2.PixelPositionToValue(Dbl_PosY))
        Dbl_YBuff = Me.Cht_Graph.ChartAreas(0).AxisY.ValueToPixelPosition(Me.Dbl_YEnd)
        Int_EndPos = CInt(Me.Cht_Graph.ChartAreas(0).AxisY2.PixelPositionToValue(Dbl_YBuff))
        ' The minimum size is checked in AxisY2 units, after the conversion.
        Int_SizePos = Math.Abs(Int_StartPos - Int_EndPos)

        '最小選択許容エリアより狭い場合はズームしない
        If Int_SizePos < Cst_SelectMinSize Then
            Exit Sub
        End If

        '逆ズームに対応
        If Int_StartPos > Int_EndPos Then
            Me.Cht_Graph.ChartAreas(0).AxisY2.ScaleView.Zoom(Int_EndPos, Int_StartPos)
        Else
            Me.Cht_Graph.ChartAreas(0).AxisY2.ScaleView.Zoom(Int_StartPos, Int_EndPos)
        End If

        RaiseEvent ExEventCustomLabelY(Me.Cht_Graph.ChartAreas(0).AxisY2)

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：最小化、最大化ボタンコントロールイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub Btn_Min_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Min.Click, Btn_Max.Click, Btn_ResetSize.Click, Btn_CSV.Click
        ' One handler serves all four buttons and dispatches on the button's Name.
        Dim Btn_This As Button = CType(sender, Button)
        Select Case Btn_This.Name
            Case Me.Btn_Min.Name
                RaiseEvent ExEventMinButton(Me.Lbl_Title.Text)
            Case Me.Btn_Max.Name
                RaiseEvent ExEventMaxButton(Me.Lbl_Title.Text)
            Case Me.Btn_ResetSize.Name
                RaiseEvent ExEventResetSizeButton(Me.Lbl_Title.Text)
            Case Me.Btn_CSV.Name
                RaiseEvent ExEventCsvButtton(Me.Lbl_Title.Text)
        End Select

    End Sub

#End Region
#End Region
End Class
