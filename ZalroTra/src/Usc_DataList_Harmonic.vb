' A user control that shows harmonic measurement data in a FarPoint Spread sheet and the
' instrument's header fields in a DataGridView. InitializeDataList must run first: it builds one
' sheet column per DataTable column and stores each column name in the Tag. DisplayDataListColumn
' later matches configured names against those Tags to show or hide columns. DisplayDataList fills
' the cells from a table with the same column layout, and CopyToClipBoard and SetRowPosition work
' on the filled sheet. DisplayHeadInfo or DisplayHeadInfoSum fill the header grid, and its
' RowEnter handler keeps Lbl_FileDesc in step with the chosen row's caption.
Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class Usc_DataList_Harmonic
    Inherits UserControl

#Region "定数"
    ''' <summary>
    ''' Default numeric format for DisplayDataList when the list number setting is not "0": always
    ''' five decimal places. DisplayDataList swaps it for "0.0000" for one graph type.
    ''' </summary>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "###0.00000"  '数値フォーマット 
#End Region
#Region "プライベート変数"
    Private ToggleButtons() As CheckBox
    Private Prv_GraphCell As New CyteVik.Usc_GraphCell()
#End Region


#Region "FileHead行移動"
    '-----------------------------------------
    '機能：FileHead行時、説明更新
    '-----------------------------------------
    Private Sub Dgr_FileHead_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_FileHead.RowEnter
        ' Errors such as a Nothing cell value, where ToString would throw, are swallowed, and the
        ' label keeps its previous text.
        Try
            Me.Lbl_FileDesc.Text = Me.Dgr_FileHead.Item("HeadDescription", e.RowIndex).Value.ToString
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' Sizes the sheet to the table's columns and tags each column with its column name. Columns
    ''' 0–2 are labelled from DicGraphDataNameHarmonic and frozen later. Columns 3–5 get the same
    ''' labels but are hidden. Columns 6 and up are labelled from DicGraphAliasHarmonic, keyed by
    ''' column name plus table name, so column "X" of table "T" looks up "XT".
    ''' </summary>
    Public Sub InitializeDataList(ByVal Arg_DataTable As DataTable)
        Dim L_Int_LoopC As Integer
        ' The columns are those of the shown table: GraphDataName is the first file the program read, maybe another viewer's.
        Dim GraphDataName() As String = Arg_DataTable.Columns.Cast(Of DataColumn).Select(Function(Clm) Clm.ColumnName).ToArray

        'SpreadをSuspend
        Spr_DataList.SuspendLayout()
        Spr_DataListSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        ' A table with no columns gives a sheet with no columns, and the loop does not run.
        Me.Spr_DataListSheet.ColumnCount = GraphDataName.Length
        For L_Int_LoopC = 0 To GraphDataName.Length - 1
            Me.Spr_DataListSheet.Columns(L_Int_LoopC).Tag = GraphDataName(L_Int_LoopC)
            If L_Int_LoopC <= 2 Then
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).Label = CyteVik.DicValue(Env.DicGraphDataNameHarmonic, GraphDataName(L_Int_LoopC), "")
            ElseIf L_Int_LoopC <= 5 Then
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).Visible = False
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).Label = CyteVik.DicValue(Env.DicGraphDataNameHarmonic, GraphDataName(L_Int_LoopC), "")
            Else
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).Label = CyteVik.DicValue(Env.DicGraphAliasHarmonic, GraphDataName(L_Int_LoopC) & Arg_DataTable.TableName, "")
                ' Only an unlocked column is restyled: it is locked and copies cell type, font,
                ' alignment and width from its left neighbour. The loop runs left to right, so
                ' column 6 copies column 5, column 7 copies the updated column 6, and so on,
                ' spreading column 5's style across all data columns.
                If Me.Spr_DataListSheet.Columns(L_Int_LoopC).Locked = False Then
                    With Me.Spr_DataListSheet.Columns(L_Int_LoopC - 1)
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).Locked = True
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).CellType = .CellType
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).Font = .Font
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).HorizontalAlignment = .HorizontalAlignment
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).VerticalAlignment = .VerticalAlignment
                        Me.Spr_DataListSheet.Columns(L_Int_LoopC).Width = .Width
                    End With
                End If
            End If
        Next

        ' Keeps the three leading columns in view during horizontal scrolling. CopyToClipBoard
        ' always exports these same three columns.
        Spr_DataListSheet.FrozenColumnCount = 3
        Spr_DataListSheet.GrayAreaBackColor = System.Drawing.SystemColors.Window

        With Spr_DataListSheet
            '選択
            .SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
            .SelectionBackColor = System.Drawing.SystemColors.Highlight()
            .SelectionForeColor = System.Drawing.SystemColors.HighlightText()

            '列ヘッダーレンダラ作成
            Dim L_ColHeaderRender As New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
            With L_ColHeaderRender
                .SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
                .SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
                .SelectedGridLineColor = System.Drawing.SystemColors.ControlDark
            End With
            'セルにレンダラ設定
            .ColumnHeader.DefaultStyle.Renderer = L_ColHeaderRender


            '行ヘッダ作成
            Dim L_RowHeaderrender As New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
            With L_RowHeaderrender
                .SelectedActiveBackgroundColor = System.Drawing.SystemColors.ButtonFace
                .SelectedBackgroundColor = System.Drawing.SystemColors.ButtonFace
                .SelectedGridLineColor = System.Drawing.SystemColors.ControlDark

            End With
            .RowHeader.DefaultStyle.Renderer = L_RowHeaderrender


            ' Runs after every label is assigned, so the header row is sized to fit the final
            ' label text.
            .ColumnHeader.Rows(0).Height = .ColumnHeader.Rows(0).GetPreferredHeight
        End With

        'SpreadをResume
        Spr_DataList.ResumeLayout()

    End Sub
#End Region

#Region "一覧の項目表示"
    '-----------------------------------------
    '機能：一覧の項目表示
    '戻値：
    '引数：I/Arg_Dic_GraphDisplay      :グラフ表示設定
    '　　：I/Arg_GraphCodeInfoName     :グラフコード情報名
    '説明：
    '-----------------------------------------
    Public Sub DisplayDataListColumn(ByRef Arg_Dic_GraphDisplay As Dictionary(Of String, String), ByVal Arg_GraphCodeInfoName As String)

        ' Each GraphCodeInfoHarmonic entry is a comma-separated list. Field 0 is the sheet column
        ' name. Fields 0, 2 and 3 are keys into Arg_Dic_GraphDisplay, and field 1 is not read
        ' here.
        Dim L_Int_ColumnIndex As Integer
        Dim L_AryStr_GraphCodeInfoArray() As String = {}
        Dim L_TeamList() As String = {}
        Dim L_StrAry_Team() As String
        Dim L_Int_Col As Integer
        Dim L_Str_Team() As String = {}
        Dim L_Bol_Cur As Boolean, L_Bol_MinMax As Boolean
        Dim L_Bol_Avg As Boolean, L_Bol_Visible As Boolean

        'SpreadをSuspend
        Spr_DataList.SuspendLayout()
        ' The count returned is the number of entries placed in L_AryStr_GraphCodeInfoArray. Zero
        ' leaves every column's visibility unchanged.
        Dim L_Int_Cnt As Integer = Env.GetKeyValueArray("GraphCodeInfoHarmonic", L_AryStr_GraphCodeInfoArray)
        ' Collects the column Tags in sheet order, so an index here is a sheet column index. Every
        ' column needs a Tag from InitializeDataList, otherwise Tag.ToString throws.
        For L_Int_ColumnIndex = 0 To Me.Spr_DataListSheet.ColumnCount - 1
            ReDim Preserve L_TeamList(L_Int_ColumnIndex)
            L_TeamList(L_Int_ColumnIndex) = Me.Spr_DataListSheet.Columns(L_Int_ColumnIndex).Tag.ToString
        Next
        If L_Int_Cnt > 0 Then
            For L_Int_ColumnIndex = 0 To L_Int_Cnt - 1
                L_StrAry_Team = Split(L_AryStr_GraphCodeInfoArray(L_Int_ColumnIndex), ",")
                ' Entries with fewer than four fields are skipped.
                If L_StrAry_Team.Count < 4 Then
                    Continue For
                End If
                ' IndexOf returns the first match only, so if two columns share a name, only the
                ' leftmost is shown or hidden. Entries naming no column are skipped.
                L_Int_Col = Array.IndexOf(L_TeamList, L_StrAry_Team(0))
                If L_Int_Col < 0 Then Continue For

                ' A key missing from the dictionary counts as "False". A stored value that CBool
                ' cannot convert throws, and nothing here catches it.
                L_Bol_Cur = CBool(CyteVik.DicValue(Arg_Dic_GraphDisplay, L_StrAry_Team(3), "False"))
                L_Bol_Avg = CBool(CyteVik.DicValue(Arg_Dic_GraphDisplay, L_StrAry_Team(2), "False"))
                L_Bol_MinMax = CBool(CyteVik.DicValue(Arg_Dic_GraphDisplay, L_StrAry_Team(0), "False"))
                ' A column is shown only when all three flags are True. For entry "A,x,B,C" with
                ' A=True, B=True, C=False, column A is hidden.
                L_Bol_Visible = L_Bol_Cur And L_Bol_Avg And L_Bol_MinMax

                Me.Spr_DataListSheet.Columns(L_Int_Col).Visible = L_Bol_Visible
            Next
        End If
        ' Header height is recomputed because showing or hiding columns can change the height the
        ' header needs.
        Me.Spr_DataListSheet.ColumnHeader.Rows(0).Height = Me.Spr_DataListSheet.ColumnHeader.Rows(0).GetPreferredHeight
        'SpreadをResume
        Spr_DataList.ResumeLayout()

    End Sub
#End Region

#Region "計測器情報表示"
    '-----------------------------------------
    '機能：計測器情報表示1ファイル
    '引数：I/Arg_MeasureData      :計測器データ
    '-----------------------------------------
    Public Sub DisplayHeadInfo(ByRef Arg_MeasureData As Frm_FSDMMAIN.Struct_MeasureData)
        ' Builds one grid row per HeadData value, in the order Enum.GetValues returns them
        ' (ascending value). Column 0 gets the display name, column 1 the value taken from
        ' HeadInfo, and column 2 the caption that RowEnter shows in Lbl_FileDesc.
        Dim L_StrAry_SubItem As String() = New String(3) {}
        Dim L_StrAry_Date As String()

        Dim L_Int_Row As Integer = 0
        ' Clears earlier rows so the grid always reflects only this measurement.
        Me.Dgr_FileHead.RowCount = 0
        For Each L_Int_LoopC As Integer In [Enum].GetValues(GetType(HeadData))
            ' Rows whose case sets L_Bol to False are created but hidden, as are keys with no case
            ' here.
            Dim L_Bol As Boolean = True
            L_StrAry_SubItem(0) = CyteVik.DicValue(Env.DicHeadDataName, HeadDataName(L_Int_LoopC), "")
            Select Case HeadDataName(L_Int_LoopC)
                Case "HED_VOLT_RANGE" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.VOLT_RANGE  'mode
                Case "HED_VT_RATIO" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.VT_RATIO             'mode
                Case "HED_SENSOR_TYPE" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.SENSOR_TYPE       'mode
                Case "HED_CURRENT_RANGE" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.CURRENT_RANGE   'mode
                Case "HED_CT_RATIO" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.CT_RATIO             'mode
                Case "HED_DC_RANGE" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.DC_RANGE             'mode
                Case "HED_NOM_VOLT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.NOMINAL_VOLTAGE
                Case "HED_FST_FREQ" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.FREQUENCY

                Case "HED_WIRING" 'mode
                    ' Two or more wiring entries show as the first two joined with "+", for
                    ' example "A" and "B" give "A+B". Otherwise the first entry alone is shown, so
                    ' the array needs at least one element.
                    If Arg_MeasureData.HeadInfo.WIRING.Length > 1 Then
                        L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.WIRING(0) + "+" + Arg_MeasureData.HeadInfo.WIRING(1)
                    Else
                        L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.WIRING(0)
                    End If
                Case "HED_TRANSIENT_CNT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.TRANSIENT : L_Bol = False
                Case "HED_MOM_STOP_CNT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.INTRUPT : L_Bol = False
                Case "HED_DIP_CNT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.DIP : L_Bol = False
                Case "HED_SWELL_CNT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.SWELL : L_Bol = False
                Case "HED_INRUSHCURRENT_CNT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.INRUSH_CURRENT : L_Bol = False
                Case "HED_FILE_ID" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.FILE_ID : L_Bol = False
                Case "HED_VERSION" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.VERSION   'mode
                Case "HED_INTERVAL" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.INTERVAL   'mode
                Case "HED_DEMAND_SET_POINT" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.DEMAND_TARGET : L_Bol = False
                Case "HED_DEMAND_INTERVAL" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.DEMAND_INTERVAL : L_Bol = False
                Case "HED_VOLT_RECORD_STATUS" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.VOLT_MEASURE : L_Bol = False
                Case "HED_THD_CALC_METHOD" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.THD : L_Bol = False
                Case "HED_START" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.START_TIME     'mode
                    ' A value of the form date_time is shown as the culture's short date, a space,
                    ' then the part after the first underscore. Split always returns at least one
                    ' element, so the non-short-circuit And can safely index element 0. Values
                    ' that don't match are shown as read.
                    L_StrAry_Date = Split(L_StrAry_SubItem(1), "_")
                    If L_StrAry_Date.Length >= 2 And IsDate(L_StrAry_Date(0)) Then
                        L_StrAry_SubItem(1) = CDate(L_StrAry_Date(0)).ToShortDateString & " " & L_StrAry_Date(1)
                    End If
                Case "HED_END" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.STOP_TIME      'mode
                    L_StrAry_Date = Split(L_StrAry_SubItem(1), "_")
                    If L_StrAry_Date.Length >= 2 And IsDate(L_StrAry_Date(0)) Then
                        L_StrAry_SubItem(1) = CDate(L_StrAry_Date(0)).ToShortDateString & " " & L_StrAry_Date(1)
                    End If
                Case "HED_MESURE_CONDITION_INFO" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.CONDITION : L_Bol = False
                Case "HED_ID_NUMBER" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.ID_NUMBER
                Case "HED_POWER_DATA" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.INP_DATA(0) : L_Bol = False
                Case "HED_HARMONIC_DATA" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.INH_DATA(0) : L_Bol = False
                Case "HED_EVENT_DATA" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.EVT_DATA(0) : L_Bol = False
                Case "HED_WAVE_DATA" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.WAV_DATA(0) : L_Bol = False
                Case "HED_VAL_DATA" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.VAL_DATA(0) : L_Bol = False
                Case "HED_SERIAL_NUMBER" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.SERIAL_NUMBER
                Case "HED_MAC_ADDRESS" : L_StrAry_SubItem(1) = Arg_MeasureData.HeadInfo.MAC_ADDRESS
                Case Else : L_StrAry_SubItem(1) = "" : L_Bol = False
            End Select

            L_StrAry_SubItem(2) = CyteVik.DicValue(Env.DicHeadDataCaption, HeadDataName(L_Int_LoopC), "")
            ' The row count grows by one per item, so each new row exists before its cells are
            ' written.
            Me.Dgr_FileHead.RowCount = L_Int_Row + 1            'データグリッド項目数増やす
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(0).Value = L_StrAry_SubItem(0)       '代入
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(1).Value = L_StrAry_SubItem(1)       '代入
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(2).Value = L_StrAry_SubItem(2)       '代入
            Me.Dgr_FileHead.Rows(L_Int_Row).Visible = L_Bol           '可視・不可視
            L_Int_Row = L_Int_Row + 1
        Next
        If Me.Dgr_FileHead.RowCount > 0 Then

            ' Selects the first row and shows its caption directly, so the label is correct even
            ' if RowEnter does not fire for this change.
            Me.Dgr_FileHead.CurrentCell = Me.Dgr_FileHead.Item(0, 0)
            Me.Dgr_FileHead.CurrentRow.Selected = True
            Me.Lbl_FileDesc.Text = Me.Dgr_FileHead.Item("HeadDescription", 0).Value.ToString
        End If
    End Sub
    '-----------------------------------------
    '機能：計測器情報表示複数ファイル
    '引数：I/Arg_MeasureData1      :計測器データ
    '　　：I/Arg_MeasureData2      :計測器データ
    '-----------------------------------------
    Public Sub DisplayHeadInfoSum(ByRef Arg_MeasureData1 As Frm_FSDMMAIN.Struct_MeasureData, ByRef Arg_MeasureData2 As Frm_FSDMMAIN.Struct_MeasureData)
        ' Two-file version of DisplayHeadInfo with the same row order. ID and serial number
        ' combine both files with a comma, interval and start time come from the first file only,
        ' and fields that cannot be merged become "----".
        Dim L_StrAry_SubItem As String() = New String(3) {}
        Dim L_StrAry_Date As String()
        Dim L_Int_Row As Integer = 0
        Me.Dgr_FileHead.RowCount = 0
        For Each L_Int_LoopC As Integer In [Enum].GetValues(GetType(HeadData))
            L_StrAry_SubItem(0) = CyteVik.DicValue(Env.DicHeadDataName, HeadDataName(L_Int_LoopC), "")
            Select Case HeadDataName(L_Int_LoopC)
                Case "HED_ID_NUMBER" : L_StrAry_SubItem(1) = Arg_MeasureData1.HeadInfo.ID_NUMBER + "," + Arg_MeasureData2.HeadInfo.ID_NUMBER
                Case "HED_WIRING" : L_StrAry_SubItem(1) = "----"
                Case "HED_VOLT_RANGE" : L_StrAry_SubItem(1) = "----"
                Case "HED_SENSOR_TYPE" : L_StrAry_SubItem(1) = "----"
                Case "HED_CURRENT_RANGE" : L_StrAry_SubItem(1) = "----"
                Case "HED_VT_RATIO" : L_StrAry_SubItem(1) = "----"
                Case "HED_CT_RATIO" : L_StrAry_SubItem(1) = "----"
                Case "HED_INTERVAL" : L_StrAry_SubItem(1) = Arg_MeasureData1.HeadInfo.INTERVAL
                Case "HED_DEMAND_INTERVAL" : L_StrAry_SubItem(1) = "----"
                Case "HED_START" : L_StrAry_SubItem(1) = Arg_MeasureData1.HeadInfo.START_TIME
                    L_StrAry_Date = Split(L_StrAry_SubItem(1), "_")
                    If L_StrAry_Date.Length >= 2 And IsDate(L_StrAry_Date(0)) Then
                        L_StrAry_SubItem(1) = CDate(L_StrAry_Date(0)).ToShortDateString & " " & L_StrAry_Date(1)
                    End If
                Case "HED_VERSION" : L_StrAry_SubItem(1) = "----"
                Case "HED_SERIAL_NUMBER" : L_StrAry_SubItem(1) = Arg_MeasureData1.HeadInfo.SERIAL_NUMBER + "," + Arg_MeasureData2.HeadInfo.SERIAL_NUMBER
                Case "HED_MAC_ADDRESS" : L_StrAry_SubItem(1) = "----"
                ' Unlike the single-file version, unmatched keys give an empty value but their
                ' rows stay visible. Only "----" rows are hidden.
                Case Else : L_StrAry_SubItem(1) = ""
            End Select

            L_StrAry_SubItem(2) = CyteVik.DicValue(Env.DicHeadDataCaption, HeadDataName(L_Int_LoopC), "")
            Me.Dgr_FileHead.RowCount = L_Int_Row + 1            'データグリッド項目数増やす
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(0).Value = L_StrAry_SubItem(0)       '代入
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(1).Value = L_StrAry_SubItem(1)       '代入
            Me.Dgr_FileHead.Rows(L_Int_Row).Cells(2).Value = L_StrAry_SubItem(2)       '代入
            ' Rows are recreated after RowCount was reset to 0, so only "----" rows need an
            ' explicit hide.
            If L_StrAry_SubItem(1) = "----" Then Me.Dgr_FileHead.Rows(L_Int_Row).Visible = False   '可視・不可視
            L_Int_Row = L_Int_Row + 1
        Next
        If Me.Dgr_FileHead.RowCount > 0 Then

            Me.Dgr_FileHead.CurrentCell = Me.Dgr_FileHead.Item(0, 0)
            Me.Dgr_FileHead.CurrentRow.Selected = True
            Me.Lbl_FileDesc.Text = Me.Dgr_FileHead.Item("HeadDescription", 0).Value.ToString
        End If
    End Sub

#End Region


#Region "一覧のデータ"
    '-----------------------------------------
    '機能：一覧のデータ
    '戻値：
    '引数：I/Arg_GraphData      　　　　 :トレンドデータ
    '説明：
    '-----------------------------------------
    Public Sub DisplayDataList(ByRef Arg_GraphData As DataTable)
        ' Builds every cell as text in a 2-D array and writes it with a single SetArray call. The
        ' sheet must already have at least as many columns as the table, for example from
        ' InitializeDataList on a table of the same layout.
        Dim L_Str_LoopC As Integer
        Dim L_Int_LoopC As Integer
        Dim L_AryStr_Temp(0, 0) As String
        Dim L_Dbl_Temp As Double
        Dim L_Str_GraphDataTemp As String
        Dim L_Str_GraphDataFormat As String
        Dim L_Str_Type As String


        'SpreadをSuspend
        Spr_DataList.SuspendLayout()

        '配列に格納
        ReDim L_AryStr_Temp(Arg_GraphData.Rows.Count - 1, Arg_GraphData.Columns.Count - 1)

        '数値表示書式 
        If SettingListNumberFormat = "0" Then
            ' Setting "0" shows columns 3 and up left-aligned as trimmed raw text, with only the
            ' decimal separator localized.
            For L_Int_LoopC = 3 To Arg_GraphData.Columns.Count - 1
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).HorizontalAlignment = CellHorizontalAlignment.Left
            Next
            For L_Str_LoopC = 0 To Arg_GraphData.Rows.Count - 1
                ' Math.Min keeps tables with fewer than three columns from indexing past their
                ' last column. Key columns are copied trimmed and unformatted in both branches.
                For L_Int_LoopC = 0 To Math.Min(2, Arg_GraphData.Columns.Count - 1)
                    L_Str_GraphDataTemp = Trim(Arg_GraphData.Rows.Item(L_Str_LoopC).Item(L_Int_LoopC).ToString)
                    L_AryStr_Temp(L_Str_LoopC, L_Int_LoopC) = L_Str_GraphDataTemp
                Next
                For L_Int_LoopC = 3 To Arg_GraphData.Columns.Count - 1
                    L_Str_GraphDataTemp = Trim(Arg_GraphData.Rows.Item(L_Str_LoopC).Item(L_Int_LoopC).ToString)
                    L_Str_GraphDataTemp = CyteVik.Utl_LocalizeDecSepa(L_Str_GraphDataTemp)
                    L_AryStr_Temp(L_Str_LoopC, L_Int_LoopC) = L_Str_GraphDataTemp
                Next
            Next
        Else
            L_Str_GraphDataFormat = CONST_FORMAT_GRAPH_NUM
            ' The graph type is looked up from column 6's name plus the table name, so this branch
            ' needs a table with at least seven columns. A missing entry yields "***", which
            ' selects the type only if it equals GraphTypeCode(2).
            L_Str_Type = CyteVik.DicValue(Env.DicGraphTypeHarmonic, Arg_GraphData.Columns.Item(6).ColumnName & Arg_GraphData.TableName, "***")
            If L_Str_Type = CyteVik.GraphTypeCode(2) Then L_Str_GraphDataFormat = "0.0000"
            For L_Int_LoopC = 3 To Arg_GraphData.Columns.Count - 1
                Me.Spr_DataListSheet.Columns(L_Int_LoopC).HorizontalAlignment = CellHorizontalAlignment.Right
            Next
            For L_Str_LoopC = 0 To Arg_GraphData.Rows.Count - 1
                For L_Int_LoopC = 0 To Math.Min(2, Arg_GraphData.Columns.Count - 1)
                    L_Str_GraphDataTemp = Trim(Arg_GraphData.Rows.Item(L_Str_LoopC).Item(L_Int_LoopC).ToString)
                    L_AryStr_Temp(L_Str_LoopC, L_Int_LoopC) = L_Str_GraphDataTemp
                Next
                For L_Int_LoopC = 3 To Arg_GraphData.Columns.Count - 1
                    L_Str_GraphDataTemp = Trim(Arg_GraphData.Rows.Item(L_Str_LoopC).Item(L_Int_LoopC).ToString)
                    ' Cells that parse as a number are reformatted through AutoUnitFormat with the
                    ' chosen format. Cells that don't parse stay as trimmed text.
                    If CyteVik.Utl_TryParseDouble(L_Str_GraphDataTemp, L_Dbl_Temp) Then
                        L_Str_GraphDataTemp = CyteVik.AutoUnitFormat(L_Dbl_Temp, L_Str_GraphDataFormat)
                    End If
                    L_AryStr_Temp(L_Str_LoopC, L_Int_LoopC) = L_Str_GraphDataTemp
                Next
            Next
        End If

        '一覧表示行数セット
        Me.Spr_DataListSheet.RowCount = Arg_GraphData.Rows.Count
        '一覧表示
        With Me.Spr_DataListSheet
            ' The row count is set first, so SetArray has a row for every array row starting at
            ' cell (0, 0).
            .SetArray(0, 0, L_AryStr_Temp)
        End With

        'SpreadをResume
        Spr_DataList.ResumeLayout()

    End Sub
#End Region

#Region "クリップボードコピー"
    '-----------------------------------------
    '機能：一覧文字をクリップボードへコピー
    '戻値：
    '引数：
    '説明：
    '-----------------------------------------
    Public Sub CopyToClipBoard()
        Dim L_Int_LoopC As Integer
        Dim L_Int_RowC As Integer
        Dim L_Int_StartCol As Integer
        Dim L_Int_EndCol As Integer
        Dim L_Int_StartRow As Integer
        Dim L_Int_EndRow As Integer
        Dim L_Str_Onerow As String = ""
        Dim L_Str_Allrow As String = ""
        Dim cellR As FarPoint.Win.Spread.Model.CellRange
        With Spr_DataListSheet
            '選択エリア座標
            cellR = Spr_DataListSheet.GetSelection(0)
            If cellR Is Nothing Then cellR = New FarPoint.Win.Spread.Model.CellRange(-1, -1, -1, -1)
            If cellR.Row = -1 Then
                L_Int_StartRow = 0
                L_Int_EndRow = Spr_DataListSheet.RowCount - 1
            Else
                L_Int_StartRow = cellR.Row
                L_Int_EndRow = L_Int_StartRow + cellR.RowCount - 1
            End If
            If cellR.Column = -1 Then
                L_Int_StartCol = 0
                L_Int_EndCol = Spr_DataListSheet.ColumnCount - 1
            Else
                L_Int_StartCol = cellR.Column
                L_Int_EndCol = L_Int_StartCol + cellR.ColumnCount - 1
            End If
            cellR = Nothing

            'ヘッダー
            L_Str_Onerow = ""

            ' Columns 0–2 are always exported. Other columns are exported only when they fall
            ' inside the selected range and are visible. A selection of columns 5–7 with column 6
            ' hidden exports columns 0, 1, 2, 5 and 7.
            For L_Int_LoopC = 0 To Spr_DataListSheet.ColumnCount - 1
                If L_Int_LoopC <= 2 _
                    Or (L_Int_LoopC >= L_Int_StartCol And L_Int_LoopC <= L_Int_EndCol And Spr_DataListSheet.Columns(L_Int_LoopC).Visible = True) Then
                    ' Column 0 is always included, so a tab goes before every later column and no
                    ' line starts with a tab.
                    If L_Int_LoopC > 0 Then L_Str_Onerow = L_Str_Onerow & vbTab
                    L_Str_Onerow = L_Str_Onerow & Spr_DataListSheet.ColumnHeader.Columns(L_Int_LoopC).Label
                End If
            Next
            ' The header line uses the same column filter as the data rows, so headers and values
            ' stay aligned.
            L_Str_Allrow = L_Str_Allrow & L_Str_Onerow & System.Environment.NewLine

            'データ
            For L_Int_RowC = L_Int_StartRow To L_Int_EndRow
                L_Str_Onerow = ""
                For L_Int_LoopC = 0 To Spr_DataListSheet.ColumnCount - 1
                    If L_Int_LoopC <= 2 _
                        Or (L_Int_LoopC >= L_Int_StartCol And L_Int_LoopC <= L_Int_EndCol And Spr_DataListSheet.Columns(L_Int_LoopC).Visible = True) Then
                        If L_Int_LoopC > 0 Then L_Str_Onerow = L_Str_Onerow & vbTab
                        L_Str_Onerow = L_Str_Onerow & Spr_DataListSheet.Cells(L_Int_RowC, L_Int_LoopC).Text
                    End If
                Next
                L_Str_Allrow = L_Str_Allrow & L_Str_Onerow & System.Environment.NewLine
            Next
        End With
        'クリップボードコピー
        System.Windows.Forms.Clipboard.SetDataObject(L_Str_Allrow)
    End Sub
#End Region
#Region "リストレコードセット"
    '-----------------------------------------
    '機能：一覧レコードセット
    '戻値：
    '引数：I/Arg_Row      :レコード行数
    '説明：
    '-----------------------------------------
    Public Sub SetRowPosition(ByVal Arg_Row As Integer)
        Try
            With Spr_DataListSheet
                ' For a valid row, the active cell moves to that row and keeps the active column.
                ' With no active cell it moves to row 0 instead, so the active row can differ from
                ' the selected row.
                If Arg_Row >= 0 AndAlso Arg_Row < .RowCount Then
                    If .ActiveCell Is Nothing Then
                        Call .SetActiveCell(0, .ActiveColumnIndex)
                    Else
                        Call .SetActiveCell(Arg_Row, .ActiveColumnIndex)
                    End If
                    ' Adds, without clearing earlier selections, a selection spanning every column
                    ' of the row, then scrolls the row into view.
                    .AddSelection(Arg_Row, 0, 1, .ColumnCount)
                    'スクロール位置
                    Me.Spr_DataList.ShowRow(0, Arg_Row, VerticalPosition.Nearest)

                    '行数ここまで
                ElseIf .RowCount >= 0 Then
                    ' With a non-negative row count, a negative or too-large Arg_Row ends here:
                    ' the active cell goes to the last row, any selection is cleared, and the view
                    ' scrolls to the last row.
                    If .ActiveCell Is Nothing Then
                        Call .SetActiveCell(0, .ActiveColumnIndex)
                    Else
                        ' On an empty sheet the last row is -1. Any exception from these calls is
                        ' swallowed by the surrounding Try.
                        Call .SetActiveCell(.RowCount - 1, .ActiveColumnIndex)
                    End If
                    Call Me.Spr_DataListSheet.ClearSelection()
                    'スクロール位置
                    Me.Spr_DataList.ShowRow(0, .RowCount - 1, VerticalPosition.Nearest)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
