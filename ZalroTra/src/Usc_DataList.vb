' Drives a measurement-data screen made of a FarPoint Spread sheet of values and a DataGridView of
' file header items with a description label. For the sheet, one of the two initialize methods
' first builds the columns and stores each column's data name in its Tag. The column-visibility
' methods and DisplayDataList then read those Tags or matching fixed name lists, so they must run
' after initialization. DisplayDataList fills the cells, and CopyToClipBoard and SetRowPosition
' then work on what is shown. The header methods rebuild the grid rows, and the RowEnter handler
' keeps the label in step with the current row; methods ending in Sum handle a pair of
' measurements.
Option Strict Off
Option Explicit On

Imports CyteVik


Public Class Usc_DataList
    Inherits UserControl

    ''' <summary>
    ''' Numeric format that DisplayDataList passes to AutoUnitFormat for value columns whose graph
    ''' type is not GraphTypeCode(2); in .NET custom notation it gives at least one integer digit
    ''' and five decimal places.
    ''' </summary>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "###0.00000"

    '=================================================================================
    '　機能：選択行変更時イベント
    '　引数：なし
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　ヘッダーリストの行変更時に、ヘッダー説明項目を変更する
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Private Sub Dgr_FileHead_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_FileHead.RowEnter
        ' Any exception, such as a Nothing cell value making ToString throw, is swallowed, so the
        ' label simply keeps its previous text.
        Try
            Me.Lbl_FileDesc.Text = Me.Dgr_FileHead.Item("HeadDescription", e.RowIndex).Value.ToString()
        Catch ex As Exception

        End Try
    End Sub

    '=================================================================================
    '　機能：数據單覧初期化
    '　引数：path -- データパス
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　表示対象のコードに対応する項目を設定する
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub InitializeDataList(ByVal path As String)
        ' The names returned by Com6315.GetGraphDataNames fix both the column count and each
        ' column's Tag; every later method that matches columns by name depends on these Tags.
        Dim ColumnName() As String
        ' j is the next free target column in the Str_EventPower branch.
        Dim j As Integer

        '' 再描画を抑止(非表示化)
        Me.Spr_DataList.SuspendLayout()

        ' pathからCODEINFOを読み出す
        ColumnName = Com6315.GetGraphDataNames(path)

        '' 数据单覧初期化
        ' 并び替え時にラベルが更新されないケースがあるので初期化
        Me.Spr_DataListSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal

        ' 列数設定
        Me.Spr_DataListSheet.ColumnCount = CInt(ColumnName.Length)

        ' ヘッダー部設定
        If path = "Str_EventPower" Then
            ' For the Str_EventPower path, empty names are dropped and the remaining ones are
            ' packed to the left, because j counts only non-empty names. Example: names A, "", B,
            ' C put A in column 0, B in column 1 and C in column 2, while column 3 ends with an
            ' empty Tag.
            j = 0
            For intI As Integer = 0 To ColumnName.Length - 1
                ' Each source column is blanked first, so any column left behind by the packing
                ' keeps an empty Tag, and DisplayDataList later hides every column whose Tag is
                ' empty; when j equals intI the blank is overwritten at once.
                Me.Spr_DataListSheet.Columns(intI).Tag = ""
                If ColumnName(intI) = "" Then
                    Continue For
                End If
                Me.Spr_DataListSheet.Columns(j).Tag = ColumnName(intI)
                ' The label dictionary is chosen by the source index intI, not by the packed
                ' position j: the first three source names use DicGraphDataName and all later ones
                ' use DicGraphAlias.
                If intI <= 2 Then
                    Me.Spr_DataListSheet.Columns(j).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphDataName, CStr(ColumnName(intI)), "")
                Else
                    Me.Spr_DataListSheet.Columns(j).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, CStr(ColumnName(intI)), "")
                    ' Columns past the first three take the width and font of column 3, so the
                    ' data columns share one look; for column 3 itself this reassigns its own
                    ' values.
                    Me.Spr_DataListSheet.Columns(j).Width = Me.Spr_DataListSheet.Columns(3).Width
                    Me.Spr_DataListSheet.Columns(j).Font = Me.Spr_DataListSheet.Columns(3).Font
                End If
                ' j advances only after a non-empty name has been placed.
                j = j + 1
            Next intI
        Else
            ' For every other path the names map one to one onto columns with no gaps removed, so
            ' an empty name yields an empty Tag and that column is later hidden by
            ' DisplayDataList.
            For intI As Integer = 0 To ColumnName.Length - 1
                Me.Spr_DataListSheet.Columns(intI).Tag = ColumnName(intI)
                If intI <= 2 Then
                    Me.Spr_DataListSheet.Columns(intI).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphDataName, CStr(ColumnName(intI)), "")
                Else
                    Me.Spr_DataListSheet.Columns(intI).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, CStr(ColumnName(intI)), "")
                    Me.Spr_DataListSheet.Columns(intI).Width = Me.Spr_DataListSheet.Columns(3).Width
                    Me.Spr_DataListSheet.Columns(intI).Font = Me.Spr_DataListSheet.Columns(3).Font
                End If
            Next intI

        End If

        '' 列固定
        Me.Spr_DataListSheet.FrozenColumnCount = 3

        ' Spr_DataListを小さくした際に白くならないように外部の色を変更
        Me.Spr_DataListSheet.GrayAreaBackColor = System.Drawing.SystemColors.Window

        ' 選択色で表示する
        Me.Spr_DataListSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors

        ' フォーカスの有無は問わず選択として青で表示する
        Me.Spr_DataListSheet.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.Spr_DataListSheet.SelectionForeColor = System.Drawing.SystemColors.HighlightText

        'Renderer の設定
        ' 列ヘッダーの選択時に背景色を統一するための設定
        Dim NewColHedrRender As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = Nothing
        ' A new header renderer is created on every call and assigned to the column header's
        ' default style, replacing whatever renderer was there, so the selected-state colors apply
        ' to every column header cell.
        NewColHedrRender = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        NewColHedrRender.SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewColHedrRender.SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewColHedrRender.SelectedGridLineColor = System.Drawing.SystemColors.ControlDark
        Me.Spr_DataListSheet.ColumnHeader.DefaultStyle.Renderer = NewColHedrRender

        ' 行ヘッダーの選択時に列ヘッダーと同じ背景色とするための設定
        Dim NewRowHedrRender As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        NewRowHedrRender = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        NewRowHedrRender.SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewRowHedrRender.SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewRowHedrRender.SelectedGridLineColor = System.Drawing.SystemColors.ControlDark
        Me.Spr_DataListSheet.RowHeader.DefaultStyle.Renderer = NewRowHedrRender

        ' ヘッダーとして使用する行をスプレッドにあわせる
        ' （タイトルの高さがスプレッドに反映されない問題対策）
        Me.Spr_DataListSheet.ColumnHeader.Rows(0).Height = Me.Spr_DataListSheet.ColumnHeader.Rows(0).GetPreferredHeight()

        '' 再描画を再開
        Me.Spr_DataList.ResumeLayout()

    End Sub

    '=================================================================================
    '　機能：要素初期化(SUM)
    '　引数：Arg_Interval -- 
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　表示対象のコードに対応する項目を設定する
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub InitializeDataListSum(ByVal Arg_Interval As String)
        ' The column names here are fixed lists and each column's Tag is the list entry itself.
        ' DisplayDataListColumnSum repeats the same two lists to find column indexes, so the lists
        ' must stay identical in both places.
        Dim ColumnName() As String

        '' 再描画を抑止(非表示化)
        Me.Spr_DataList.SuspendLayout()

        ' Interval "1" yields the 12-column list with AVG values only; any other value yields 18
        ' columns, adding MAX and MIN for P, S and Q (3 fixed + 9 + 4 integration + 2 demand).
        If Arg_Interval = "1" Then
            ColumnName = "DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(","c)
        Else
            ColumnName = "DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(","c)
        End If

        '' 数据单覧初期化
        ' 并び替え時にラベルが更新されないケースがあるので初期化
        Me.Spr_DataListSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal

        ' 列数設定
        Me.Spr_DataListSheet.ColumnCount = CInt(ColumnName.Length)

        ' ヘッダー部設定
        For intI As Integer = 0 To CInt(ColumnName.Length) - 1
            ' No entry in these lists is empty, so every column gets a non-empty Tag and none is
            ' hidden by DisplayDataList's empty-Tag rule; unlike InitializeDataList, width and
            ' font are left as they are.
            Me.Spr_DataListSheet.Columns(intI).Tag = ColumnName(intI)
            ' Columns 0 to 2 (DATE, TIME, ELAPSED TIME) take labels from DicGraphDataName and the
            ' rest from DicGraphAlias, matching the three frozen columns set below.
            If intI <= 2 Then
                Me.Spr_DataListSheet.Columns(intI).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphDataName, CStr(ColumnName(intI)), "")
            Else
                Me.Spr_DataListSheet.Columns(intI).Label = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphAlias, CStr(ColumnName(intI)), "")
            End If
        Next intI

        '' 列固定
        Me.Spr_DataListSheet.FrozenColumnCount = 3

        ' Spr_DataListを小さくした際に白くならないように外部の色を変更
        Me.Spr_DataListSheet.GrayAreaBackColor = System.Drawing.SystemColors.Window

        ' 選択色で表示する
        Me.Spr_DataListSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors

        ' フォーカスの有無は問わず選択として青で表示する
        Me.Spr_DataListSheet.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.Spr_DataListSheet.SelectionForeColor = System.Drawing.SystemColors.HighlightText

        'Renderer の設定
        ' 列ヘッダーの選択時に背景色を統一するための設定
        Dim NewColHedrRender As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = Nothing
        ' Same renderer setup as InitializeDataList, so both layouts show selected headers alike.
        NewColHedrRender = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        NewColHedrRender.SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewColHedrRender.SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewColHedrRender.SelectedGridLineColor = System.Drawing.SystemColors.ControlDark
        Me.Spr_DataListSheet.ColumnHeader.DefaultStyle.Renderer = NewColHedrRender

        ' 行ヘッダーの選択時に列ヘッダーと同じ背景色とするための設定
        Dim NewRowHedrRender As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        NewRowHedrRender = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        NewRowHedrRender.SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewRowHedrRender.SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
        NewRowHedrRender.SelectedGridLineColor = System.Drawing.SystemColors.ControlDark
        Me.Spr_DataListSheet.RowHeader.DefaultStyle.Renderer = NewRowHedrRender

        ' ヘッダーとして使用する行をスプレッドにあわせる
        ' （タイトルの高さがスプレッドに反映されない問題対策）
        Me.Spr_DataListSheet.ColumnHeader.Rows(0).Height = Me.Spr_DataListSheet.ColumnHeader.Rows(0).GetPreferredHeight()

        '' 再描画を再開
        Me.Spr_DataList.ResumeLayout()

    End Sub

    '=================================================================================
    '　機能：要素表示選択(POWER等)
    '　引数：Arg_Dic_GraphDisplay -- 表示選択情報
    '　　　：Arg_GraphCodeInfoName -- 
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　表示対象のコードに対応する項目を設定する
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub DisplayDataListColumn(ByRef Arg_Dic_GraphDisplay As Dictionary(Of String, String), ByVal Arg_GraphCodeInfoName As String)
        ' GraphCodeInfo stays empty and count stays 0 when the owning form matches none of the
        ' three MdiName entries; in that case no column visibility changes and only the header
        ' height is refreshed.
        Dim GraphCodeInfo() As String = {}
        Dim GraphColumn() As String = {}
        Dim count As Integer

        '' 再描画を抑止(非表示化)
        Me.Spr_DataList.SuspendLayout()

        ' The form five Parent levels up is identified by its Name with the first four characters
        ' removed, which requires that Name to have at least four characters. Its match against
        ' Com6315.MdiName(0), (1) or (2) picks the configuration key (Power, Harmonic or Event)
        ' that supplies the code-info lines, and the value GetKeyValueArray returns is used as the
        ' line count.
        Select Case Me.Parent.Parent.Parent.Parent.Parent.Name.Substring(4)
            Case Com6315.MdiName(0) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", GraphCodeInfo)
            Case Com6315.MdiName(1) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoHarmonic", GraphCodeInfo)
            Case Com6315.MdiName(2) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoEvent", GraphCodeInfo)
            Case Else
        End Select

        ' 列情報作成
        For i As Integer = 0 To Me.Spr_DataListSheet.ColumnCount - 1
            ' GraphColumn grows one slot per sheet column so its positions match column indexes;
            ' Tag.ToString requires every column Tag to be set, which both initialize methods do.
            ReDim Preserve GraphColumn(i)
            GraphColumn(i) = Me.Spr_DataListSheet.Columns(i).Tag.ToString()
        Next i

        '' 表示項目を設定
        If count > 0 Then
            Dim Columns() As String
            For intI As Integer = 0 To count - 1
                ' Each code-info line is comma separated: field 0 is the column data name, and
                ' fields 2 and 3 are further keys looked up in the display dictionary; field 1 is
                ' not read here.
                Columns = Split(GraphCodeInfo(intI), ",")
                Dim Index As Integer
                Dim Visible As Boolean
                Dim ShowSScale As Boolean
                Dim ShowValue As Boolean
                ' Lines with fewer than four fields are skipped, so their columns keep whatever
                ' visibility they had.
                If Columns.Count >= 4 Then  ' パラメータ数が4未満なら処理なし
                    ' 対応する列を取得
                    Index = Array.IndexOf(GraphColumn, Columns(0))
                    If Index >= 0 Then
                        ' Each lookup passes "False" as the third argument and the result goes
                        ' through CBool, so the dictionary values must be text that CBool can
                        ' convert.
                        ShowSScale = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay, CStr(Columns(3)), "False"))
                        ShowValue = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay, CStr(Columns(2)), "False"))
                        Visible = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay, CStr(Columns(0)), "False"))
                        ' 表示状況を設定
                        Visible = ShowSScale And ShowValue And Visible

                        ' A column is shown only when all three flags are true; for example, field
                        ' 0 True, field 2 True and field 3 False hides the column.
                        Me.Spr_DataListSheet.Columns(Index).Visible = Visible

                    End If
                End If
            Next
        End If

        ' ヘッダーとして使用する行をスプレッドにあわせる
        ' （タイトルの高さがスプレッドに反映されない問題対策）
        Me.Spr_DataListSheet.ColumnHeader.Rows(0).Height = Me.Spr_DataListSheet.ColumnHeader.Rows(0).GetPreferredHeight()

        '' 再描画を再開
        Me.Spr_DataList.ResumeLayout()

    End Sub

    '=================================================================================
    '　機能：要素表示選択(SUM)
    '　引数：Arg_Dic_GraphDisplay1 -- 表示選択情報
    '　　　：Arg_Dic_GraphDisplay2 -- 表示選択情報
    '　　　：Arg_Interval -- 
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　表示対象のコードに対応する項目を設定する
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub DisplayDataListColumnSum(ByRef Arg_Dic_GraphDisplay1 As Dictionary(Of String, String), ByRef Arg_Dic_GraphDisplay2 As Dictionary(Of String, String), ByVal Arg_Interval As String)
        ' Works like DisplayDataListColumn, but merges two display dictionaries and locates
        ' columns by position in the fixed name lists instead of by Tag.
        Dim GraphCodeInfo() As String = {}
        Dim count As Integer

        '' 再描画を抑止(非表示化)
        Me.Spr_DataList.SuspendLayout()

        Select Case Me.Parent.Parent.Parent.Parent.Parent.Name.Substring(4)
            Case Com6315.MdiName(0) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoPower", GraphCodeInfo)
            Case Com6315.MdiName(1) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoHarmonic", GraphCodeInfo)
            Case Com6315.MdiName(2) : count = Com6315.Env.GetKeyValueArray("GraphCodeInfoEvent", GraphCodeInfo)
            Case Else
        End Select

        '' 表示項目を設定
        If count > 0 Then
            Dim Columns() As String
            For intI As Integer = 0 To count - 1
                Columns = Split(GraphCodeInfo(intI), ",")
                If Columns.Length >= 4 Then  ' パラメータ数が4未満なら処理なし
                    Dim Index As Integer
                    Dim ShowSScale1 As Boolean
                    Dim ShowSScale2 As Boolean
                    Dim ShowVScale1 As Boolean
                    Dim ShowVScale2 As Boolean
                    Dim ShowValue1 As Boolean
                    Dim ShowValue2 As Boolean
                    Dim Visible As Boolean
                    ' 対応する列を取得
                    If Arg_Interval = "1" Then
                        ' The list searched must be the one InitializeDataListSum used for this
                        ' Arg_Interval, otherwise Index points at a different column. A code
                        ' absent from the list, such as MAX_P[W] under interval "1", gives -1 and
                        ' is skipped.
                        Index = Array.IndexOf("DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(","c), Columns(0))
                    Else
                        Index = Array.IndexOf("DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]".Split(","c), Columns(0))
                    End If
                    If Index >= 0 Then
                        ' Each of the three settings is read from both dictionaries and each pair
                        ' is ORed, so a setting enabled for either measurement counts.
                        ShowSScale1 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay1, CStr(Columns(3)), "False"))
                        ShowSScale2 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay2, CStr(Columns(3)), "False"))
                        ShowVScale1 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay1, CStr(Columns(2)), "False"))
                        ShowVScale2 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay2, CStr(Columns(2)), "False"))
                        ShowValue1 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay1, CStr(Columns(0)), "False"))
                        ShowValue2 = CBool(Mod_MCALKEWC.DicValue(Arg_Dic_GraphDisplay2, CStr(Columns(0)), "False"))
                        ' 表示状況を設定
                        Visible = (ShowSScale1 Or ShowSScale2) And (ShowVScale1 Or ShowVScale2) And (ShowValue1 Or ShowValue2)

                        ' Example: field 3 on only in the first dictionary, field 2 on only in the
                        ' second and field 0 on in both gives Visible True, which is then checked
                        ' against the sum color table.
                        If Visible Then
                            Dim CurItemCode As String
                            CurItemCode = Columns(0)
                            Dim LibColor As String
                            ' A column that passed the flag test is hidden again when the
                            ' DicGraphColorSum lookup result equals the "------" string given as
                            ' the third argument.
                            LibColor = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphColorSum, CurItemCode, "------")
                            If LibColor = "------" Then
                                Visible = False
                            End If
                        End If

                        ' Visibility is set both ways here, so a column shown by an earlier call
                        ' is hidden again when its settings turn off.
                        Me.Spr_DataListSheet.Columns(Index).Visible = Visible
                    End If
                End If
            Next
        End If

        ' ヘッダーとして使用する行をスプレッドにあわせる
        ' （タイトルの高さがスプレッドに反映されない問題対策）
        Me.Spr_DataListSheet.ColumnHeader.Rows(0).Height = Me.Spr_DataListSheet.ColumnHeader.Rows(0).GetPreferredHeight()

        '' 再描画を再開
        Me.Spr_DataList.ResumeLayout()

    End Sub

    '=================================================================================
    '　機能：ヘッダーリストの更新
    '　引数：Arg_MeasureData -- 測定データ
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　ヘッダーリストの更新
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '　　2020/08/28 メータID追加
    '=================================================================================
    Public Sub DisplayHeadInfo(ByRef Arg_MeasureData As Frm_FSDMMAIN.Struct_MeasureData)
        ' strDatas holds the cell texts of one grid row: item name, value and caption; only
        ' indexes 0 to 2 are written.
        Dim strDatas(3) As String
        ' i is the grid row index, advanced once per enum value, so rows follow the order of the
        ' HeadData enum.
        Dim i As Integer = 0
        Dim objValues() As String
        Dim blnVisible As Boolean

        ' ヘッダーリストの内容をクリア
        Me.Dgr_FileHead.RowCount = 0

        ' 最新のヘッダー情報項目で上書き
        For Each intI As Integer In [Enum].GetValues(GetType(Com6315.HeadData))
            ' Rows start visible; the event counts, file ID, voltage record status, the five data
            ' entries and any name the Select Case does not list are hidden.
            blnVisible = True
            strDatas(0) = Mod_MCALKEWC.DicValue(Com6315.Env.DicHeadDataName, CStr(Com6315.HeadDataName(intI)), "")
            ' The enum value selects a key from Com6315.HeadDataName, which both chooses the
            ' HeadInfo field to show and keys the name and caption dictionaries.
            Select Case Com6315.HeadDataName(intI)
                Case "HED_VOLT_RANGE" : strDatas(1) = Arg_MeasureData.HeadInfo.VOLT_RANGE
                Case "HED_VT_RATIO" : strDatas(1) = Arg_MeasureData.HeadInfo.VT_RATIO
                Case "HED_SENSOR_TYPE" : strDatas(1) = Arg_MeasureData.HeadInfo.SENSOR_TYPE
                Case "HED_CURRENT_RANGE" : strDatas(1) = Arg_MeasureData.HeadInfo.CURRENT_RANGE
                Case "HED_CT_RATIO" : strDatas(1) = Arg_MeasureData.HeadInfo.CT_RATIO
                Case "HED_DC_RANGE" : strDatas(1) = Arg_MeasureData.HeadInfo.DC_RANGE
                Case "HED_NOM_VOLT" : strDatas(1) = Arg_MeasureData.HeadInfo.NOMINAL_VOLTAGE
                Case "HED_FST_FREQ" : strDatas(1) = Arg_MeasureData.HeadInfo.FREQUENCY
                    '' Str_Wringは配列で取得されます。"val1,val2,,,"
                Case "HED_WIRING"
                    ' WIRING is an array: with two or more entries the first two are joined with
                    ' "+", so entries X and Y show as "X+Y"; with one entry only that entry is
                    ' shown. WIRING(0) is read in either branch, so the array needs at least one
                    ' element.
                    If Arg_MeasureData.HeadInfo.WIRING.Length > 1 Then
                        strDatas(1) = Arg_MeasureData.HeadInfo.WIRING(0) & "+" & Arg_MeasureData.HeadInfo.WIRING(1)
                    Else
                        strDatas(1) = Arg_MeasureData.HeadInfo.WIRING(0)
                    End If

                    '' 以下 (3.1) による テーブル化ヘッダー対応追加項目
                Case "HED_TRANSIENT_CNT" : strDatas(1) = Arg_MeasureData.HeadInfo.TRANSIENT : blnVisible = False
                Case "HED_MOM_STOP_CNT" : strDatas(1) = Arg_MeasureData.HeadInfo.INTRUPT : blnVisible = False
                Case "HED_DIP_CNT" : strDatas(1) = Arg_MeasureData.HeadInfo.DIP : blnVisible = False
                Case "HED_SWELL_CNT" : strDatas(1) = Arg_MeasureData.HeadInfo.SWELL : blnVisible = False
                Case "HED_INRUSHCURRENT_CNT" : strDatas(1) = Arg_MeasureData.HeadInfo.INRUSH_CURRENT : blnVisible = False
                    '' 以下 (3.2) による テーブル化ヘッダー対応追加項目
                Case "HED_FILE_ID" : strDatas(1) = Arg_MeasureData.HeadInfo.FILE_ID : blnVisible = False
                Case "HED_VERSION" : strDatas(1) = Arg_MeasureData.HeadInfo.VERSION
                Case "HED_INTERVAL" : strDatas(1) = Arg_MeasureData.HeadInfo.INTERVAL
                Case "HED_DEMAND_SET_POINT" : strDatas(1) = Arg_MeasureData.HeadInfo.DEMAND_TARGET
                Case "HED_DEMAND_INTERVAL" : strDatas(1) = Arg_MeasureData.HeadInfo.DEMAND_INTERVAL
                Case "HED_VOLT_RECORD_STATUS" : strDatas(1) = Arg_MeasureData.HeadInfo.VOLT_MEASURE : blnVisible = False
                Case "HED_THD_CALC_METHOD" : strDatas(1) = Arg_MeasureData.HeadInfo.THD
                Case "HED_START" : strDatas(1) = Arg_MeasureData.HeadInfo.START_TIME
                    ' START_TIME is split at "_": with at least two parts and a valid date in the
                    ' first, the value becomes that date in the current culture's short date
                    ' format, a space and the second part, and any further parts are dropped;
                    ' otherwise the raw text stays. And does not short-circuit, so IsDate runs
                    ' even when there is only one part.
                    objValues = Split(strDatas(1), "_")
                    If objValues.Length >= 2 And IsDate(objValues(0)) Then
                        strDatas(1) = CDate(objValues(0)).ToShortDateString & " " & objValues(1)
                    End If
                Case "HED_END" : strDatas(1) = Arg_MeasureData.HeadInfo.STOP_TIME
                    ' END uses the same date reformatting as START.
                    objValues = Split(strDatas(1), "_")
                    If objValues.Length >= 2 And IsDate(objValues(0)) Then
                        strDatas(1) = CDate(objValues(0)).ToShortDateString & " " & objValues(1)
                    End If
                Case "HED_MESURE_CONDITION_INFO" : strDatas(1) = Arg_MeasureData.HeadInfo.CONDITION
                Case "HED_ID_NUMBER" : strDatas(1) = Arg_MeasureData.HeadInfo.ID_NUMBER
                ' Only the first element of each data array is shown, and these rows are hidden.
                Case "HED_POWER_DATA" : strDatas(1) = Arg_MeasureData.HeadInfo.INP_DATA(0) : blnVisible = False
                Case "HED_HARMONIC_DATA" : strDatas(1) = Arg_MeasureData.HeadInfo.INH_DATA(0) : blnVisible = False
                Case "HED_EVENT_DATA" : strDatas(1) = Arg_MeasureData.HeadInfo.EVT_DATA(0) : blnVisible = False
                Case "HED_WAVE_DATA" : strDatas(1) = Arg_MeasureData.HeadInfo.WAV_DATA(0) : blnVisible = False
                Case "HED_VAL_DATA" : strDatas(1) = Arg_MeasureData.HeadInfo.VAL_DATA(0) : blnVisible = False
                Case "HED_SERIAL_NUMBER" : strDatas(1) = Arg_MeasureData.HeadInfo.SERIAL_NUMBER
                Case "HED_MAC_ADDRESS" : strDatas(1) = Arg_MeasureData.HeadInfo.MAC_ADDRESS

                ' Unknown names give an empty, hidden row instead of being skipped, so the grid
                ' gets exactly one row per HeadData value.
                Case Else : strDatas(1) = "" : blnVisible = False
            End Select
            strDatas(2) = Mod_MCALKEWC.DicValue(Com6315.Env.DicHeadDataCaption, CStr(Com6315.HeadDataName(intI)), "")

            ' RowCount is raised by one for each item before its cells are written, so Rows(i)
            ' exists when it is assigned.
            Me.Dgr_FileHead.RowCount = i + 1
            Me.Dgr_FileHead.Rows(i).Cells(0).Value = strDatas(0)
            Me.Dgr_FileHead.Rows(i).Cells(1).Value = strDatas(1)
            Me.Dgr_FileHead.Rows(i).Cells(2).Value = strDatas(2)
            Me.Dgr_FileHead.Rows(i).Visible = blnVisible
            i = i + 1
        Next
        ' After filling, the first row becomes current and selected and its description is copied
        ' to the label, matching what the RowEnter handler does on later navigation; setting
        ' CurrentCell can itself raise RowEnter.
        If Me.Dgr_FileHead.RowCount > 0 Then
            Me.Dgr_FileHead.CurrentCell = Me.Dgr_FileHead.Item(0, 0)
            Me.Dgr_FileHead.CurrentRow.Selected = True
            Me.Lbl_FileDesc.Text = Me.Dgr_FileHead.Item("HeadDescription", 0).Value.ToString()
        End If
    End Sub

    '=================================================================================
    '　機能：ヘッダーリストの更新(サム用)
    '　引数：Arg_MeasureData1 -- 測定データ1
    '　　　：Arg_MeasureData2 -- 測定データ2
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '　　ヘッダーリストの更新
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '　　2020/08/28 メータID追加
    '=================================================================================
    Public Sub DisplayHeadInfoSum(ByRef Arg_MeasureData1 As Frm_FSDMMAIN.Struct_MeasureData, ByRef Arg_MeasureData2 As Frm_FSDMMAIN.Struct_MeasureData)
        ' Same row layout as DisplayHeadInfo, but for a pair of measurements: only interval, start
        ' and end (taken from the first measurement) and ID number and serial number (values of
        ' both joined) get real values.
        Dim strDatas(3) As String
        Dim i As Integer = 0
        Dim objValues() As String

        ' ヘッダーリストの内容をクリア
        Me.Dgr_FileHead.RowCount = 0

        ' 最新のヘッダー情報項目で上書き
        For Each intI As Integer In [Enum].GetValues(GetType(Com6315.HeadData))
            strDatas(0) = Mod_MCALKEWC.DicValue(Com6315.Env.DicHeadDataName, CStr(Com6315.HeadDataName(intI)), "")
            Select Case Com6315.HeadDataName(intI)
                Case "HED_VOLT_RANGE" : strDatas(1) = "----"
                Case "HED_VT_RATIO" : strDatas(1) = "----"
                Case "HED_SENSOR_TYPE" : strDatas(1) = "----"
                Case "HED_CURRENT_RANGE" : strDatas(1) = "----"
                Case "HED_CT_RATIO" : strDatas(1) = "----"
                Case "HED_DC_RANGE" : strDatas(1) = "----"
                Case "HED_NOM_VOLT" : strDatas(1) = "----"
                Case "HED_FST_FREQ" : strDatas(1) = "----"

                    '' 以下 (3.1) による テーブル化ヘッダー対応追加項目
                Case "HED_WIRING" : strDatas(1) = "----"
                Case "HED_TRANSIENT_CNT" : strDatas(1) = "----"
                Case "HED_MOM_STOP_CNT" : strDatas(1) = "----"
                Case "HED_DIP_CNT" : strDatas(1) = "----"
                Case "HED_SWELL_CNT" : strDatas(1) = "----"
                Case "HED_INRUSHCURRENT_CNT" : strDatas(1) = "----"
                    '' 以下 (3.2) による テーブル化ヘッダー対応追加項目
                Case "HED_FILE_ID" : strDatas(1) = "----"
                Case "HED_VERSION" : strDatas(1) = "----"
                Case "HED_INTERVAL" : strDatas(1) = Arg_MeasureData1.HeadInfo.INTERVAL
                Case "HED_DEMAND_SET_POINT" : strDatas(1) = "----"
                Case "HED_DEMAND_INTERVAL" : strDatas(1) = "----"
                Case "HED_VOLT_RECORD_STATUS" : strDatas(1) = "----"
                Case "HED_THD_CALC_METHOD" : strDatas(1) = "----"

                Case "HED_START" : strDatas(1) = Arg_MeasureData1.HeadInfo.START_TIME
                    objValues = Split(strDatas(1), "_")
                    If objValues.Length >= 2 And IsDate(objValues(0)) Then
                        strDatas(1) = CDate(objValues(0)).ToShortDateString & " " & objValues(1)
                    End If

                Case "HED_END" : strDatas(1) = Arg_MeasureData1.HeadInfo.STOP_TIME
                    objValues = Split(strDatas(1), "_")
                    If objValues.Length >= 2 And IsDate(objValues(0)) Then
                        strDatas(1) = CDate(objValues(0)).ToShortDateString & " " & objValues(1)
                    End If
                Case "HED_MESURE_CONDITION_INFO" : strDatas(1) = "----"
                ' For example, ID numbers from the two measurements show as "first,second" in a
                ' single cell; the serial number row below is built the same way.
                Case "HED_ID_NUMBER" : strDatas(1) = Arg_MeasureData1.HeadInfo.ID_NUMBER & "," & Arg_MeasureData2.HeadInfo.ID_NUMBER
                Case "HED_POWER_DATA" : strDatas(1) = "----"
                Case "HED_HARMONIC_DATA" : strDatas(1) = "----"
                Case "HED_EVENT_DATA" : strDatas(1) = "----"
                Case "HED_WAVE_DATA" : strDatas(1) = "----"
                Case "HED_VAL_DATA" : strDatas(1) = "----"
                Case "HED_SERIAL_NUMBER" : strDatas(1) = Arg_MeasureData1.HeadInfo.SERIAL_NUMBER & "," & Arg_MeasureData2.HeadInfo.SERIAL_NUMBER
                Case "HED_MAC_ADDRESS" : strDatas(1) = "----"

                ' Unknown names get an empty value and, unlike DisplayHeadInfo, stay visible,
                ' because only "----" rows are hidden below.
                Case Else : strDatas(1) = ""
            End Select
            strDatas(2) = Mod_MCALKEWC.DicValue(Com6315.Env.DicHeadDataCaption, CStr(Com6315.HeadDataName(intI)), "")

            Me.Dgr_FileHead.RowCount = i + 1
            Me.Dgr_FileHead.Rows(i).Cells(0).Value = strDatas(0)
            Me.Dgr_FileHead.Rows(i).Cells(1).Value = strDatas(1)
            Me.Dgr_FileHead.Rows(i).Cells(2).Value = strDatas(2)
            ' Visibility depends on the value text alone: a row holding exactly "----" is hidden,
            ' and new rows otherwise stay visible. Unlike DisplayHeadInfo, no row is selected
            ' afterwards and the label is not updated.
            If strDatas(1) = "----" Then
                Me.Dgr_FileHead.Rows(i).Visible = False

            End If
            i = i + 1
        Next
    End Sub

    '=================================================================================
    '　機能：数据単覧の表示
    '　引数：Arg_GraphData -- データセット
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub DisplayDataList(ByRef Arg_GraphData As DataTable)
        ' SheetData is a row-by-column string copy of the DataTable that is handed to the sheet in
        ' a single SetArray call at the end instead of writing cells one by one.
        Dim SheetData(,) As String = New String(0, 0) {}

        '' スプレッド部更新
        ' 再描画を抑止(非表示化)
        Me.Spr_DataList.SuspendLayout()

        ' The array takes the table's shape; sheet columns are addressed by the table's column
        ' index, so the sheet needs at least as many columns as the table.
        ReDim SheetData(Arg_GraphData.Rows.Count - 1, Arg_GraphData.Columns.Count - 1)

        ' 並び替え対応
        Dim Col, Row As Integer
        Dim quantity As Double
        Dim strData As String
        Dim Unit As String

        ' SettingListNumberFormat "0" selects raw text mode, where values are left-aligned and
        ' only the decimal separator is localized; any other setting parses values as numbers,
        ' right-aligns them and reformats them through AutoUnitFormat.
        If Com6315.SettingListNumberFormat = "0" Then
            ' セルの書式設定(左寄せ)
            For Col = 3 To Arg_GraphData.Columns.Count - 1
                Me.Spr_DataListSheet.Columns(Col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            Next

            ' データセット
            For Row = 0 To Arg_GraphData.Rows.Count - 1
                ' The first three columns are copied as trimmed text without conversion; Math.Min
                ' keeps the loop inside tables with fewer than three columns.
                For Col = 0 To Math.Min(2, Arg_GraphData.Columns.Count - 1)
                    strData = Trim(Arg_GraphData.Rows(Row).Item(Col).ToString)
                    SheetData(Row, Col) = strData
                Next

                ' データセット
                For Col = 3 To Arg_GraphData.Columns.Count - 1
                    strData = Trim(Arg_GraphData.Rows(Row).Item(Col).ToString)
                    ' 小数点区切り文字を変更
                    strData = Mod_MCALUTIL.Utl_LocalizeDecSepa(strData)
                    SheetData(Row, Col) = strData
                Next
            Next
        Else
            ' セルの書式設定(右寄せ)
            For Col = 3 To Arg_GraphData.Columns.Count - 1
                Me.Spr_DataListSheet.Columns(Col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            Next

            ' データセット
            For Row = 0 To Arg_GraphData.Rows.Count - 1
                For Col = 0 To Math.Min(2, Arg_GraphData.Columns.Count - 1)
                    strData = Trim(Arg_GraphData.Rows(Row).Item(Col).ToString)
                    SheetData(Row, Col) = strData
                Next

                ' データセット
                For Col = 3 To Arg_GraphData.Columns.Count - 1
                    strData = Trim(Arg_GraphData.Rows(Row).Item(Col).ToString)
                    ' Text that Utl_TryParseDouble cannot parse is kept unchanged apart from the
                    ' trim.
                    If Mod_MCALUTIL.Utl_TryParseDouble(strData, quantity) Then
                        ' The graph type is looked up by the DataTable column name; when it equals
                        ' GraphTypeCode(2), "0.0000" (four decimals) is passed to AutoUnitFormat,
                        ' otherwise CONST_FORMAT_GRAPH_NUM (five decimals).
                        Unit = Mod_MCALKEWC.DicValue(Com6315.Env.DicGraphType, CStr(Arg_GraphData.Columns.Item(Col).ColumnName), "***")
                        ' 単位変換
                        If Unit = Mod_MCALKEWC.GraphTypeCode(2) Then
                            strData = Mod_MCALKEWC.AutoUnitFormat(quantity, "0.0000")
                        Else
                            strData = Mod_MCALKEWC.AutoUnitFormat(quantity, CONST_FORMAT_GRAPH_NUM)
                        End If
                    End If

                    SheetData(Row, Col) = strData
                Next
            Next
        End If

        ' 行数
        Me.Spr_DataListSheet.RowCount = Arg_GraphData.Rows.Count

        ' Columns whose Tag is empty, the gaps left by InitializeDataList, are hidden again on
        ' every refresh, while columns with a Tag keep the visibility set by the column-display
        ' methods.
        With Me.Spr_DataListSheet
            ' 表示を更新時に非表示状態を維持
            For intI As Integer = 0 To CInt(.ColumnCount) - 1
                ' Tag.ToString requires each column's Tag to be non-Nothing, which holds after
                ' either initialize method.
                If String.IsNullOrEmpty(.Columns(intI).Tag.ToString()) Then
                    .Columns(intI).Visible = False
                End If
            Next intI
            'データセット
            .SetArray(0, 0, SheetData)
        End With

        '' 再描画を再開
        Me.Spr_DataList.ResumeLayout()

    End Sub

    '=================================================================================
    '　機能：数据単覧のクリップボードコピー
    '　引数：なし
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub CopyToClipBoard()
        ' Builds tab-separated text: one header line of column labels, then one line for each
        ' selected row, each line ending with Environment.NewLine.
        Dim LinBuf, strCpy As String
        Dim intCol, selCol1, selCol2, intRow, selRow1, selRow2 As Integer
        Dim blnEnabled As Boolean

        ' 初期化
        strCpy = ""
        LinBuf = ""

        ' 選択範囲を取得
        Dim selRange As FarPoint.Win.Spread.Model.CellRange = Me.Spr_DataListSheet.GetSelection(0)
        ' Only the first selection range is used, and with no selection a -1 range stands for the
        ' whole sheet. A Row or Column of -1 is treated as covering every row or every column, so
        ' a full-row selection copies all columns.
        If selRange Is Nothing Then selRange = New FarPoint.Win.Spread.Model.CellRange(-1, -1, -1, -1)
        With selRange
            ' 行範囲
            If .Row = -1 Then
                selRow1 = 0
                selRow2 = Me.Spr_DataListSheet.RowCount - 1
            Else
                selRow1 = .Row
                ' Example: a selection starting at row 4 with RowCount 3 copies rows 4 to 6.
                selRow2 = .Row + .RowCount - 1
            End If

            ' 列範囲
            If .Column = -1 Then
                selCol1 = 0
                selCol2 = Me.Spr_DataListSheet.ColumnCount - 1
            Else
                selCol1 = .Column
                selCol2 = .Column + .ColumnCount - 1
            End If
        End With

        ' コピー処理
        '  ヘッダーの取得
        LinBuf = ""
        ' Columns 0 to 2 are always copied, even when hidden or outside the selection; every other
        ' column must lie in the selected column range and be visible. Example: selecting columns
        ' 5 and 6 with column 6 hidden yields columns 0, 1, 2 and 5.
        For intCol = 0 To Me.Spr_DataListSheet.ColumnCount - 1
            blnEnabled = Me.Spr_DataListSheet.Columns(intCol).Visible
            ' 時刻，経過時間のみ表示されている列でも強制的にコピーする
            If intCol <= 2 Or (intCol >= selCol1 And intCol <= selCol2 And blnEnabled) Then
                ' Column 0 is always included, so each line starts with it and the tab placed
                ' before every later column gives no leading separator.
                If intCol > 0 Then LinBuf = LinBuf & Chr(&H9)
                LinBuf = LinBuf & Me.Spr_DataListSheet.ColumnHeader.Columns(intCol).Label
            End If
        Next
        strCpy = strCpy & LinBuf & System.Environment.NewLine

        ' データ取得 選択行数分ループをまわす
        For intRow = selRow1 To selRow2
            LinBuf = ""
            ' 列数分ループをまわす
            For intCol = 0 To Me.Spr_DataListSheet.ColumnCount - 1
                blnEnabled = Me.Spr_DataListSheet.Columns(intCol).Visible
                ' 時刻，経過時間のみ表示されている列でも強制的にコピーする
                If intCol <= 2 Or (intCol >= selCol1 And intCol <= selCol2 And blnEnabled) Then
                    If intCol > 0 Then LinBuf = LinBuf & Chr(&H9)
                    ' Cells(..).Text gives the displayed text, so the copy carries the formatting
                    ' DisplayDataList applied.
                    LinBuf = LinBuf & Me.Spr_DataListSheet.Cells(intRow, intCol).Text
                End If
            Next
            strCpy = strCpy & LinBuf & System.Environment.NewLine
        Next
        '  クリップボードにコピー
        Clipboard.SetDataObject(strCpy)
    End Sub

    '=================================================================================
    '　機能：リスト選択行設定
    '　引数：Arg_Row -- 選択行
    '　戻値：なし
    '---------------------------------------------------------------------------------
    '　機能説明
    '
    '　備考
    '
    '---------------------------------------------------------------------------------
    '　改訂履歴
    '
    '=================================================================================
    Public Sub SetRowPosition(ByVal Arg_Row As Integer)
        ' Any exception is swallowed, leaving the sheet as it was at the point of failure.
        Try
            With Me.Spr_DataListSheet
                ' For an index inside the sheet, the active cell moves to that row in the current
                ' active column, or to row 0 when no cell is active; that whole row is then added
                ' to the selection and scrolled into view at the nearest edge.
                If Arg_Row >= 0 AndAlso Arg_Row < .RowCount Then
                    If .ActiveCell Is Nothing Then
                        .SetActiveCell(0, .ActiveColumnIndex)
                    Else
                        .SetActiveCell(Arg_Row, .ActiveColumnIndex)
                    End If
                    ' 選択状態設定
                    .AddSelection(Arg_Row, 0, 1, .ColumnCount)
                    ' 表示位置設定
                    Me.Spr_DataList.ShowRow(0, Arg_Row, FarPoint.Win.Spread.VerticalPosition.Nearest)
                Else
                    ' Negative or past-the-end indexes land here; the RowCount test passes for any
                    ' count, zero included. The active cell goes to the last row (row 0 when none
                    ' is active), the selection is cleared and the last row is scrolled into view.
                    If .RowCount >= 0 Then
                        If .ActiveCell Is Nothing Then
                            .SetActiveCell(0, .ActiveColumnIndex)
                        Else
                            .SetActiveCell(.RowCount - 1, .ActiveColumnIndex)
                        End If

                        Me.Spr_DataListSheet.ClearSelection()
                        Me.Spr_DataList.ShowRow(0, .RowCount - 1, FarPoint.Win.Spread.VerticalPosition.Nearest)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

End Class
