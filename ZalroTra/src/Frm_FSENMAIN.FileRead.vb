' Loads settings and measurement text files into the form's shared DataSets and key arrays, and
' sets up the captions and header cells of the sub-screens that show them. Each reader rebuilds
' its DataTable(s) by name and streams the file line by line. Where the file has sections, a line
' equal to a category header switches the section: key=value lines go to Ary_ParamKey/Dic_Param or
' Ary_ResultKey/Dic_Result, and comma-separated lines become table rows. FileRead and FileRead_PLT
' return what DataExistCheck says about the finished table. Fnc_Detail_Event_Load chains
' FileRead_Event, SetData_Event and DisplayDataGrid_Event, then re-stacks the grids. The
' form-level Ary_Data field is the split-line scratch for all three readers and is overwritten by
' every line they read.
Imports System.IO
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.DataVisualization.Charting
Imports CyteVik.Mod_MCALUTIL
Imports CyteVik.Mod_CSV
Imports FenvilorDB.DB_SENMAIN
Imports FenvilorDB.DB_NOTE
Imports FenvilorDB.DB_MEASURE

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "関数 - Detail - 読込 + 表示"
    ''' <summary>
    ''' Detail - Initialize, Load処理 ＆ 各パラメータ 表示処理
    ''' </summary>
    ''' <param name="Str_FileName">ファイル名</param>
    ''' <param name="Str_TestName">テスト名</param>
    ''' <remarks></remarks>
    Private Sub Fnc_Detail_Event_Load(Str_FileName As String, Str_TestName As String)

        ' ---------------------------------------------------------------------------
        ' 設定ファイル データ読込
        '   ※ INITIALIZE でSenmainTMがクリアされているため、初回SenmainTM設定時にここでデータ読込
        ' ---------------------------------------------------------------------------
        FileRead_Event(Str_FileName, Str_TestName)

        ' ---------------------------------------------------------------------------
        ' 設定ファイル データ表示
        ' ---------------------------------------------------------------------------
        SetData_Event(Str_TestName)

        ' ---------------------------------------------------------------------------
        ' データグリッド 初期状態 表示処理
        '　※ボタン状態制御に関わらず、初期表示
        ' ---------------------------------------------------------------------------
        Select Case Str_TestName
            ' Swell and Dip get the same treatment: a placeholder label is sent back, three grids
            ' are filled from the _V1, _V2 and _V3 tables that FileRead_Event has just built, and
            ' then each block is stacked below the one before it. Int only fills its grids. Any
            ' other test name gets only the read and SetData_Event.
            Case Str_TestName_Swell
                ' 1分割目 電力設定
                Lbl_Swell_Dmy.SendToBack()
                ' SendToBack above moves the placeholder label to the bottom of the z-order, so
                ' overlapping siblings are drawn over it. Each table name is built the same way as
                ' in FileRead_Event (the test name plus _V1, _V2 or _V3), which pairs every grid
                ' with its section of the file.
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V1", Dgv_Swell_V1, Pic_PrintImg_Swell_V1)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V2", Dgv_Swell_V2, Pic_PrintImg_Swell_V2)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V3", Dgv_Swell_V3, Pic_PrintImg_Swell_V3)
                ' Each grid is as high as its voltage classes (up to eight), so the blocks below it follow it.
                Lbl_Swell_V2.Top = Dgv_Swell_V1.Bottom + 6
                ' The stacking has to run after the three DisplayDataGrid_Event calls, because it
                ' reads each grid's Bottom once the grid is filled. Each statement reads the
                ' Bottom that the one before it has just set, so the order from V1 down to the
                ' test panel cannot be changed. Example: if Dgv_Swell_V1 ends at 300, Lbl_Swell_V2
                ' moves to 306 and Dgv_Swell_V2 starts at that label's bottom.
                Dgv_Swell_V2.Top = Lbl_Swell_V2.Bottom
                Lbl_Swell_V3.Top = Dgv_Swell_V2.Bottom + 6
                Dgv_Swell_V3.Top = Lbl_Swell_V3.Bottom
                ' The event panel goes last, 6 pixels under the third grid, so it follows however
                ' tall the three grids turned out.
                Usc_Event_Swell_Test.Top = Dgv_Swell_V3.Bottom + 6

            ' Dip mirrors Swell control for control, using the Dip placeholder, grids, labels and
            ' panel.
            Case Str_TestName_Dip
                ' 1分割目 電力設定
                Lbl_Dip_Dmy.SendToBack()
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V1", Dgv_Dip_V1, Pic_PrintImg_Dip_V1)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V2", Dgv_Dip_V2, Pic_PrintImg_Dip_V2)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V3", Dgv_Dip_V3, Pic_PrintImg_Dip_V3)
                ' This is the same chain as for Swell. Each Top depends on the Bottom set just
                ' before it, so these statements must stay in this order.
                Lbl_Dip_V2.Top = Dgv_Dip_V1.Bottom + 6
                Dgv_Dip_V2.Top = Lbl_Dip_V2.Bottom
                Lbl_Dip_V3.Top = Dgv_Dip_V2.Bottom + 6
                Dgv_Dip_V3.Top = Lbl_Dip_V3.Bottom
                Usc_Event_Dip_Test.Top = Dgv_Dip_V3.Bottom + 6

            ' Int fills its three grids but does not re-stack them, so the designer positions stay
            ' whatever the grid heights are. After this Select, Dic_Result is emptied, so the
            ' result values read by FileRead_Event are held only while SetData_Event and the grid
            ' calls run.
            Case Str_TestName_Int
                ' 1分割目 電力設定
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V1", Dgv_Int_V1, Pic_PrintImg_Int_V1)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V2", Dgv_Int_V2, Pic_PrintImg_Int_V2)
                DisplayDataGrid_Event(Str_TestName, Str_TestName & "_V3", Dgv_Int_V3, Pic_PrintImg_Int_V3)

        End Select

        ' ---------------------------------------------------------------------------
        ' 動的生成時のDic_Result.Clear対応
        ' ---------------------------------------------------------------------------
        Dic_Result.Clear()

    End Sub

#End Region

#Region "関数 - PLT - 読込 + 表示"
    ''' <summary>
    ''' ファイルオープン処理
    ''' </summary>
    ''' <param name="Str_Path">パス(ファイル名含む)</param>
    ''' <param name="Str_TestName">テスト名称</param>
    ''' <remarks></remarks>
    Private Function FileRead(Str_Path As String, Str_TestName As String) As Boolean

        ' The reader is declared outside the Try so that the Finally can close it. Str_Category
        ' holds the most recent section header and decides where each following line goes. The two
        ' counters give the next free index in Ary_ParamKey and Ary_ResultKey.
        Dim myStreamReader As System.IO.StreamReader = Nothing
        Dim Str_Category As String = ""
        Dim int_ParamKey_Cnt As Integer = 0
        Dim int_ResultKey_Cnt As Integer = 0
        Dim Dt_Table As System.Data.DataTable
        Dim Dr_Row As System.Data.DataRow
        Dim Str_Work As String
        Dim Ary_Work As String()

        ' False is the result whenever the Try does not reach its Return. The Catch swallows any
        ' exception, such as a missing file or a key line without '=', so the caller sees only
        ' False while the partly filled table stays in Dts_Dataset.
        FileRead = False

        Try
            ' ---------------------------------------------------------------------------
            ' ＤＴＳにテーブル追加（対象テーブルが既に存在する場合は一旦削除してから追加）
            ' ---------------------------------------------------------------------------
            If Dts_Dataset.Tables.Contains(Str_TestName) = True Then
                ' Removing and re-adding the named table drops the rows and columns of any earlier
                ' read of the same test, so a second read never appends to old data.
                Dts_Dataset.Tables.Remove(Str_TestName)
            End If
            Dts_Dataset.Tables.Add(Str_TestName)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義呼び
            ' ---------------------------------------------------------------------------
            Dt_Table = Dts_Dataset.Tables(Str_TestName)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義
            ' ---------------------------------------------------------------------------
            Dt_Table.Columns.Add("col1")
            ' These are four untyped columns. A 2-field row fills col1 and col2 and leaves col3
            ' and col4 as DBNull.
            Dt_Table.Columns.Add("col2")
            Dt_Table.Columns.Add("col3")
            Dt_Table.Columns.Add("col4")

            ' ---------------------------------------------------------------------------
            ' ファイルオープン
            ' ---------------------------------------------------------------------------
            myStreamReader = New System.IO.StreamReader(Str_Path, System.Text.Encoding.Default)

            ' 最終行まで繰り返し
            While myStreamReader.Peek() > -1

                ' 一行読込
                Str_Work = myStreamReader.ReadLine()

                ' A line equal to one of the three Ary_CategoryName headers only switches the
                ' section and is not stored itself. Every other non-empty line is handled by the
                ' section last seen, so a section may appear more than once, and the key counters
                ' keep counting across its parts.
                Select Case Str_Work

                    Case Ary_CategoryName(0)
                        Str_Category = Ary_CategoryName(0)

                    Case Ary_CategoryName(1)
                        Str_Category = Ary_CategoryName(1)

                    Case Ary_CategoryName(2)
                        Str_Category = Ary_CategoryName(2)

                    Case Else
                        ' Blank lines are skipped in every section, so a blank line between
                        ' sections never becomes a key or a row.
                        If Str_Work.Length > 0 Then
                            Select Case Str_Category
                                Case Ary_CategoryName(0)
                                    ' Example: 'Lim=1.5,2.5' gives the key 'Lim' and the values
                                    ' {'1.5','2.5'}. Only the first two '=' pieces are used, so
                                    ' 'a=b=c' stores {'b'}. A line with no '=' makes Ary_Work(1)
                                    ' throw, which ends the whole read in the Catch.
                                    Ary_Work = Split(Str_Work, "=")
                                    ' ---------------------------------------------------------------------------
                                    ' パラメータ名称（キー）
                                    '   パラメータ名称からデータを特定するために配列変数にキーだけ格納
                                    ' ---------------------------------------------------------------------------
                                    ReDim Preserve Ary_ParamKey(int_ParamKey_Cnt)
                                    ' ReDim Preserve to the running count keeps the earlier keys
                                    ' and grows the array by one per line. The count restarts at 0
                                    ' for each file, so the first key line cuts any longer array
                                    ' left from a previous file down to one element, and the array
                                    ' ends up holding only this file's keys, in file order. A file
                                    ' with no such lines leaves the old array as it was, and a key
                                    ' that repeats is listed once per line.
                                    Ary_ParamKey(int_ParamKey_Cnt) = Ary_Work(0)

                                    ' ---------------------------------------------------------------------------
                                    ' Param Dictionary
                                    '   ※上限下限値を配列変数に格納
                                    '   Ary_ParamKey 配列変数のキーの値をキーとして、設定データ内容を配列変数の値として格納する
                                    ' ---------------------------------------------------------------------------
                                    Dic_Param(Ary_Work(0)) = Split(Ary_Work(1), ",")
                                    int_ParamKey_Cnt = int_ParamKey_Cnt + 1

                                ' Result lines follow the same key=value rules as parameter lines,
                                ' but feed Ary_ResultKey and Dic_Result with their own counter.
                                Case Ary_CategoryName(1)
                                    Ary_Work = Split(Str_Work, "=")
                                    ' ---------------------------------------------------------------------------
                                    ' パラメータ名称（キー）
                                    '   パラメータ名称からデータを特定するために配列変数にキーだけ格納
                                    ' ---------------------------------------------------------------------------
                                    ReDim Preserve Ary_ResultKey(int_ResultKey_Cnt)
                                    Ary_ResultKey(int_ResultKey_Cnt) = Ary_Work(0)

                                    ' Result Dictionary
                                    Dic_Result(Ary_Work(0)) = Split(Ary_Work(1), ",")
                                    int_ResultKey_Cnt = int_ResultKey_Cnt + 1

                                Case Ary_CategoryName(2)
                                    '-----------------------------------
                                    ' 計測データ取込
                                    '-----------------------------------
                                    Ary_Data = Str_Work.Split(",")

                                    ' A line with no comma (one field) is ignored. Two fields fill
                                    ' col1 and col2; four fields fill all four columns. Five or
                                    ' more fields match neither branch, and the line is dropped
                                    ' without error.
                                    If Ary_Data.Length > 1 Then
                                        If Ary_Data.Length < 3 Then
                                            Dr_Row = Dt_Table.NewRow()
                                            ' Unlike FileRead_Event, which stores its fields as
                                            ' read, this reader passes every value through
                                            ' Utl_LocalizeDecSepa before storing it.
                                            Dr_Row(0) = Utl_LocalizeDecSepa(Ary_Data(0))
                                            Dr_Row(1) = Utl_LocalizeDecSepa(Ary_Data(1))
                                            Dt_Table.Rows.Add(Dr_Row)
                                            ' AcceptChanges after each Add leaves every row
                                            ' Unchanged, so the table never reports pending
                                            ' additions to whatever reads it later.
                                            Dt_Table.AcceptChanges()
                                        ElseIf Ary_Data.Length < 5 Then
                                            Dr_Row = Dt_Table.NewRow()
                                            Dr_Row(0) = Utl_LocalizeDecSepa(Ary_Data(0))
                                            Dr_Row(1) = Utl_LocalizeDecSepa(Ary_Data(1))
                                            Dr_Row(2) = Utl_LocalizeDecSepa(Ary_Data(2))
                                            Dr_Row(3) = Utl_LocalizeDecSepa(Ary_Data(3))
                                            Dt_Table.Rows.Add(Dr_Row)
                                            Dt_Table.AcceptChanges()
                                        End If
                                    End If

                                Case Else
                                    ' 何もしない

                            End Select
                        End If

                End Select

            End While

            ' Only a normal end of file reaches this line. The result then depends on the first
            ' row alone, so a file whose data section is missing or empty returns False even if
            ' its parameters and results were read.
            Return DataExistCheck(Dt_Table)

        Catch ex As Exception

        Finally
            ' ファイルクローズ
            If myStreamReader IsNot Nothing Then
                ' Close and Dispose run in the Finally both on success and on error, which
                ' releases the file even when the Catch has swallowed an exception. The Nothing
                ' check covers a failure before the reader was opened.
                myStreamReader.Close()
                myStreamReader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' ファイルオープン処理
    ''' </summary>
    ''' <param name="Str_Path">パス(ファイル名含む)</param>
    ''' <param name="Str_TestName_Trend">トレンドテスト名称</param>
    ''' <param name="Str_TestName">PLTテスト名称</param>
    ''' <remarks></remarks>
    Private Function FileRead_PLT(Str_Path As String, Str_TestName_Trend As String, Str_TestName As String) As Boolean

        Dim myStreamReader As System.IO.StreamReader = Nothing
        Dim Str_Category As String = ""
        Dim int_ParamKey_Cnt As Integer = 0
        Dim int_ResultKey_Cnt As Integer = 0
        Dim Dt_Table As System.Data.DataTable
        Dim Dr_Row As System.Data.DataRow
        Dim Str_Work As String

        ' As in FileRead, an exception anywhere below leaves False as the result and keeps
        ' whatever rows were added before it.
        FileRead_PLT = False

        Try
            ' ---------------------------------------------------------------------------
            ' ＤＴＳにテーブル追加（対象テーブルが既に存在する場合は一旦削除してから追加）
            ' ---------------------------------------------------------------------------
            If Dts_Dataset_Trend.Tables.Contains(Str_TestName_Trend) = True Then
                Dts_Dataset_Trend.Tables.Remove(Str_TestName_Trend)
            End If
            ' The table lives in Dts_Dataset_Trend, keyed by the trend name rather than by the
            ' test name, and is rebuilt from scratch on every read.
            Dts_Dataset_Trend.Tables.Add(Str_TestName_Trend)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義呼び
            ' ---------------------------------------------------------------------------
            Dt_Table = Dts_Dataset_Trend.Tables(Str_TestName_Trend)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義
            ' ---------------------------------------------------------------------------
            Dt_Table.Columns.Add("col1")
            ' There are three columns. The Freq and VUnb trends fill only col1, so col2 and col3
            ' stay DBNull for them.
            Dt_Table.Columns.Add("col2")
            Dt_Table.Columns.Add("col3")

            ' ---------------------------------------------------------------------------
            ' ファイルオープン
            ' ---------------------------------------------------------------------------
            myStreamReader = New System.IO.StreamReader(Str_Path, System.Text.Encoding.Default)

            ' 最終行まで繰り返し
            While myStreamReader.Peek() > -1

                ' 一行読込
                Str_Work = myStreamReader.ReadLine()

                ' Emptyでない場合の処理
                If Str_Work.Length > 0 Then
                    ' Ary_Data is the form-level field the other readers also use. A line needs at
                    ' least one comma to become a row, and this reader has no section headers, so
                    ' every such line counts as data.
                    Ary_Data = Str_Work.Split(",")
                    If Ary_Data.Length > 1 Then

                        ' Str_TestName_Trend alone decides the row layout. A trend name not listed
                        ' below still gets a table, but an empty one, so DataExistCheck returns
                        ' False for it.
                        Select Case Str_TestName_Trend

                            Case Str_TestName_Freq_Trend, Str_TestName_VUnb_Trend
                                Dr_Row = Dt_Table.NewRow()

                                ' 1列目
                                If Ary_Data(0) = Str_PLT_Bar Then
                                    Dr_Row(0) = Str_Bar
                                Else
                                    ' 20150521 テンポラリ機能用 時刻データのみのため、ロケール対応必要処理
                                    Dr_Row(0) = Utl_LocalizeDecSepa(Ary_Data(0))
                                End If

                                Dt_Table.Rows.Add(Dr_Row)
                                Dt_Table.AcceptChanges()

                                ' Continue While goes straight to the next line; nothing after the
                                ' Select has to run for this case.
                                Continue While

                            Case Str_TestName_Volt_Trend, Str_TestName_Flick_Trend, Str_TestName_Harm_Trend
                                '-----------------------------------
                                ' 計測データ取込
                                '-----------------------------------
                                If Ary_Data.Length > 3 Then
                                    Dr_Row = Dt_Table.NewRow()

                                    ' 1列目
                                    If Ary_Data(0) = Str_PLT_Bar Then
                                        Dr_Row(0) = Str_Bar
                                    Else
                                        Dr_Row(0) = Utl_LocalizeDecSepa(Ary_Data(0))
                                    End If

                                    ' 2列目
                                    If Ary_Data(1) = Str_PLT_Bar Then
                                        Dr_Row(1) = Str_Bar
                                    Else
                                        Dr_Row(1) = Utl_LocalizeDecSepa(Ary_Data(1))
                                    End If

                                    ' 3列目
                                    If Ary_Data(2) = Str_PLT_Bar Then
                                        Dr_Row(2) = Str_Bar
                                    Else
                                        Dr_Row(2) = Utl_LocalizeDecSepa(Ary_Data(2))
                                    End If

                                    Dt_Table.Rows.Add(Dr_Row)
                                    Dt_Table.AcceptChanges()

                                End If
                            Case Else
                                ' 何もしない
                        End Select

                    End If
                End If
            End While

            ' An empty file, or one whose lines all lack a comma, yields a table with no rows and
            ' so returns False.
            Return DataExistCheck(Dt_Table)

        Catch ex As Exception

        Finally
            ' ファイルクローズ
            If myStreamReader IsNot Nothing Then
                myStreamReader.Close()
                myStreamReader.Dispose()
            End If
        End Try

    End Function

#End Region

#Region "関数 - EVENT - 読込 + 表示"

    ''' <summary>
    ''' ファイルオープン処理(イベント用)
    ''' </summary>
    ''' <param name="Str_Path">パス(ファイル名含む)</param>
    ''' <param name="Str_TestName">テスト名称</param>
    ''' <remarks></remarks>
    Private Function FileRead_Event(Str_Path As String, Str_TestName As String) As Boolean

        ' These are the same locals as in FileRead, plus one table for each voltage section and a
        ' column index for copying fields.
        Dim myStreamReader As System.IO.StreamReader = Nothing
        Dim Str_Category As String = ""
        Dim int_ParamKey_Cnt As Integer = 0
        Dim int_ResultKey_Cnt As Integer = 0
        Dim Cnt As Integer
        Dim Dt_Table_V1 As System.Data.DataTable
        Dim Dt_Table_V2 As System.Data.DataTable
        Dim Dt_Table_V3 As System.Data.DataTable
        Dim Dr_Row As System.Data.DataRow
        Dim Str_Work As String
        Dim Ary_Work As String()

        ' As in the other readers, a failure part way through leaves the result False and keeps
        ' the tables filled up to the failing line in Dts_Dataset.
        FileRead_Event = False

        Try
            ' ---------------------------------------------------------------------------
            ' ＤＴＳにテーブル追加（対象テーブルが既に存在する場合は一旦削除してから追加）
            ' ---------------------------------------------------------------------------
            Dim Str_TestName1 = Str_TestName & "_V1"
            Dim Str_TestName2 = Str_TestName & "_V2"
            Dim Str_TestName3 = Str_TestName & "_V3"

            ' 1分割目 Table 定義
            If Dts_Dataset.Tables.Contains(Str_TestName1) = True Then
                ' All three tables are removed and recreated, so a second load of the same test
                ' starts from empty tables even if the new file lacks one of the sections.
                Dts_Dataset.Tables.Remove(Str_TestName1)
            End If
            Dts_Dataset.Tables.Add(Str_TestName1)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義呼び
            ' ---------------------------------------------------------------------------
            Dt_Table_V1 = Dts_Dataset.Tables(Str_TestName1)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義
            ' ---------------------------------------------------------------------------
            Dt_Table_V1.Columns.Add("col1")
            ' Each table has ten untyped columns. A data line fills as many of them as it has
            ' fields, from left to right, and the rest stay DBNull.
            Dt_Table_V1.Columns.Add("col2")
            Dt_Table_V1.Columns.Add("col3")
            Dt_Table_V1.Columns.Add("col4")
            Dt_Table_V1.Columns.Add("col5")
            Dt_Table_V1.Columns.Add("col6")
            Dt_Table_V1.Columns.Add("col7")
            Dt_Table_V1.Columns.Add("col8")
            Dt_Table_V1.Columns.Add("col9")
            Dt_Table_V1.Columns.Add("col10")

            ' 2分割目 Table 定義
            If Dts_Dataset.Tables.Contains(Str_TestName2) = True Then
                Dts_Dataset.Tables.Remove(Str_TestName2)
            End If
            Dts_Dataset.Tables.Add(Str_TestName2)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義呼び
            ' ---------------------------------------------------------------------------
            Dt_Table_V2 = Dts_Dataset.Tables(Str_TestName2)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義
            ' ---------------------------------------------------------------------------
            Dt_Table_V2.Columns.Add("col1")
            Dt_Table_V2.Columns.Add("col2")
            Dt_Table_V2.Columns.Add("col3")
            Dt_Table_V2.Columns.Add("col4")
            Dt_Table_V2.Columns.Add("col5")
            Dt_Table_V2.Columns.Add("col6")
            Dt_Table_V2.Columns.Add("col7")
            Dt_Table_V2.Columns.Add("col8")
            Dt_Table_V2.Columns.Add("col9")
            Dt_Table_V2.Columns.Add("col10")

            ' 3分割目 Table 定義
            If Dts_Dataset.Tables.Contains(Str_TestName3) = True Then
                Dts_Dataset.Tables.Remove(Str_TestName3)
            End If
            Dts_Dataset.Tables.Add(Str_TestName3)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義呼び
            ' ---------------------------------------------------------------------------
            Dt_Table_V3 = Dts_Dataset.Tables(Str_TestName3)

            ' ---------------------------------------------------------------------------
            ' ＤＴテーブル定義
            ' ---------------------------------------------------------------------------
            Dt_Table_V3.Columns.Add("col1")
            Dt_Table_V3.Columns.Add("col2")
            Dt_Table_V3.Columns.Add("col3")
            Dt_Table_V3.Columns.Add("col4")
            Dt_Table_V3.Columns.Add("col5")
            Dt_Table_V3.Columns.Add("col6")
            Dt_Table_V3.Columns.Add("col7")
            Dt_Table_V3.Columns.Add("col8")
            Dt_Table_V3.Columns.Add("col9")
            Dt_Table_V3.Columns.Add("col10")

            ' ---------------------------------------------------------------------------
            ' ファイルオープン
            ' ---------------------------------------------------------------------------
            myStreamReader = New System.IO.StreamReader(Str_Path, System.Text.Encoding.Default)

            ' 最終行まで繰り返し
            While myStreamReader.Peek() > -1

                ' 一行読込
                Str_Work = myStreamReader.ReadLine()

                ' 区分判定
                Select Case Str_Work

                    ' There are five headers. The first two switch to parameter and result lines;
                    ' the next three switch to the V1, V2 and V3 data tables. As in FileRead, a
                    ' header line is never stored.
                    Case Ary_CategoryName_Event(0)
                        Str_Category = Ary_CategoryName_Event(0)

                    Case Ary_CategoryName_Event(1)
                        Str_Category = Ary_CategoryName_Event(1)

                    Case Ary_CategoryName_Event(2)
                        Str_Category = Ary_CategoryName_Event(2)

                    Case Ary_CategoryName_Event(3)
                        Str_Category = Ary_CategoryName_Event(3)

                    Case Ary_CategoryName_Event(4)
                        Str_Category = Ary_CategoryName_Event(4)

                    Case Else

                        ' Blank lines never reach a section handler. Lines that come before the
                        ' first header are handled by whatever Str_Category starts as.
                        If Str_Work.Length > 0 Then
                            Select Case Str_Category

                                Case Ary_CategoryName_Event(0)
                                    '-----------------------------------
                                    ' パラメータ名称（キー）
                                    '   パラメータ名称からデータを特定するために配列変数にキーだけ格納
                                    '-----------------------------------
                                    Ary_Work = Split(Str_Work, "=")
                                    ' Parameter and result lines are handled as in FileRead:
                                    ' 'Key=1,2' stores 'Key' in the key array and {'1','2'} under
                                    ' that key. A line with no '=' throws and ends the read.
                                    ReDim Preserve Ary_ParamKey(int_ParamKey_Cnt)
                                    Ary_ParamKey(int_ParamKey_Cnt) = Ary_Work(0)

                                    '-----------------------------------
                                    ' Param Dictionary
                                    '   ※上限下限値を配列変数に格納
                                    '   Ary_ParamKey 配列変数のキーの値をキーとして、設定データ内容を配列変数の値として格納する
                                    '-----------------------------------
                                    Dic_Param(Ary_Work(0)) = Split(Ary_Work(1), ",")
                                    int_ParamKey_Cnt = int_ParamKey_Cnt + 1

                                Case Ary_CategoryName_Event(1)
                                    '-----------------------------------
                                    ' パラメータ名称（キー）
                                    '   パラメータ名称からデータを特定するために配列変数にキーだけ格納
                                    '-----------------------------------
                                    Ary_Work = Split(Str_Work, "=")
                                    ReDim Preserve Ary_ResultKey(int_ResultKey_Cnt)
                                    Ary_ResultKey(int_ResultKey_Cnt) = Ary_Work(0)

                                    '-----------------------------------
                                    ' Result Dictionary
                                    '-----------------------------------
                                    Dic_Result(Ary_Work(0)) = Split(Ary_Work(1), ",")
                                    int_ResultKey_Cnt = int_ResultKey_Cnt + 1

                                Case Ary_CategoryName_Event(2)
                                    '-----------------------------------
                                    ' 計測データV1 取込
                                    '-----------------------------------
                                    Ary_Data = Str_Work.Split(",")

                                    ' Fields are copied by position with no Utl_LocalizeDecSepa:
                                    ' 'a,b,c' fills col1 to col3. An eleventh field has no column,
                                    ' so such a line throws and ends the read in the Catch. A
                                    ' single-field line is skipped.
                                    If Ary_Data.Length > 1 Then
                                        Dr_Row = Dt_Table_V1.NewRow()
                                        For Cnt = 0 To Ary_Data.Length - 1
                                            Dr_Row(Cnt) = Ary_Data(Cnt)
                                        Next
                                        Dt_Table_V1.Rows.Add(Dr_Row)
                                        Dt_Table_V1.AcceptChanges()
                                    End If

                                Case Ary_CategoryName_Event(3)
                                    '-----------------------------------
                                    ' 計測データV2 取込
                                    '-----------------------------------
                                    Ary_Data = Str_Work.Split(",")

                                    ' V2 rows follow the same copy rule, into their own table.
                                    If Ary_Data.Length > 1 Then
                                        Dr_Row = Dt_Table_V2.NewRow()
                                        For Cnt = 0 To Ary_Data.Length - 1
                                            Dr_Row(Cnt) = Ary_Data(Cnt)
                                        Next
                                        Dt_Table_V2.Rows.Add(Dr_Row)
                                        Dt_Table_V2.AcceptChanges()
                                    End If

                                Case Ary_CategoryName_Event(4)
                                    '-----------------------------------
                                    ' 計測データV3 取込
                                    '-----------------------------------
                                    Ary_Data = Str_Work.Split(",")

                                    ' V3 rows do too. The three sections always land in separate
                                    ' tables, whatever order they appear in the file.
                                    If Ary_Data.Length > 1 Then
                                        Dr_Row = Dt_Table_V3.NewRow()
                                        For Cnt = 0 To Ary_Data.Length - 1
                                            Dr_Row(Cnt) = Ary_Data(Cnt)
                                        Next
                                        Dt_Table_V3.Rows.Add(Dr_Row)
                                        Dt_Table_V3.AcceptChanges()
                                    End If

                                Case Else
                                    ' 何もしない

                            End Select
                        End If

                End Select

            End While

        Catch ex As Exception

        Finally
            ' ファイルクローズ
            If myStreamReader IsNot Nothing Then
                ' The reader is closed in the Finally, as in the other readers, whether the loop
                ' ended normally or through the Catch.
                myStreamReader.Close()
                myStreamReader.Dispose()
            End If
        End Try

    End Function
#End Region

#Region "関数 - データ存在チェック"
    ''' <summary>
    ''' データ存在チェック処理
    ''' </summary>
    ''' <param name="Arg_DataTable">データテーブル</param>
    ''' <returns>チェック結果</returns>
    Private Function DataExistCheck(ByRef Arg_DataTable As System.Data.DataTable) As Boolean
        ' ---------------------------------------------------------------------------
        ' 戻り値初期化
        ' ---------------------------------------------------------------------------
        DataExistCheck = False

        Try
            ' ---------------------------------------------------------------------------
            ' データ存在チェック（0の可能性があるため、Rowが存在しているのか確認）
            ' リストの1レコード目が空かチェック
            ' ---------------------------------------------------------------------------
            If Arg_DataTable.Rows.Count = 0 Then Exit Function
            ' The table counts as holding data unless both of its first row's first two cells read
            ' as empty text. DBNull also reads as empty text, so for the Freq and VUnb trend
            ' tables, where col2 is always DBNull, col1 alone decides: '5' gives True and '' gives
            ' False. Later rows are never looked at, and any exception leaves the result False.
            If Arg_DataTable.Rows(0)(0).ToString = "" AndAlso Arg_DataTable.Rows(0)(1).ToString = "" Then Exit Function

            ' ---------------------------------------------------------------------------
            ' 結果
            ' ---------------------------------------------------------------------------
            DataExistCheck = True

        Catch ex As Exception
        End Try

    End Function

#End Region

#Region "関数 - Sub画面 初期表示"

    ''' <summary>
    ''' Sub画面 ＩＮＩＴ表示関連処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ViewItem_Initialize()

        Dim Cellrange_Tmp_Row2 As C1.Win.C1FlexGrid.CellRange
        Dim Cellrange_Tmp_Row4 As C1.Win.C1FlexGrid.CellRange
        Dim Cellrange_Tmp_Col1 As C1.Win.C1FlexGrid.CellRange
        Dim Cellrange_Tmp_Col2 As C1.Win.C1FlexGrid.CellRange
        Dim Cellrange_Tmp_Col3 As C1.Win.C1FlexGrid.CellRange

        ' This appends to the current caption, so a second call would show the folder name twice.
        Text = Text & " - " & MeasureData.FolderName

        '------------------------------
        ' Freq1
        ' 周波数 表示文字列設定
        '------------------------------
        With Usc_Interval_Freq_Test1

            ' The Freq panels show only two value columns. The captions of columns 1 and 2 are
            ' set, and every label of columns 3 and 4 (six rows, the result row and the header) is
            ' hidden. Three row captions are then given text.
            .Lbl_Header_Col1.Text = My.Resources.Str_Col_Header_1
            .Lbl_Header_Col2.Text = My.Resources.Str_Col_Header_2
            .Lbl_Row1_Col3.Visible = False
            .Lbl_Row2_Col3.Visible = False
            .Lbl_Row3_Col3.Visible = False
            .Lbl_Row4_Col3.Visible = False
            .Lbl_Row5_Col3.Visible = False
            .Lbl_Row6_Col3.Visible = False
            .Lbl_Row1_Col4.Visible = False
            .Lbl_Row2_Col4.Visible = False
            .Lbl_Row3_Col4.Visible = False
            .Lbl_Row4_Col4.Visible = False
            .Lbl_Row5_Col4.Visible = False
            .Lbl_Row6_Col4.Visible = False
            .Lbl_Result_Col3.Visible = False
            .Lbl_Result_Col4.Visible = False
            .Lbl_Header_Col3.Visible = False
            .Lbl_Header_Col4.Visible = False
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_Freq_1
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_Freq_2
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_Freq_3

        End With

        '------------------------------
        ' Freq2
        ' 周波数 表示文字列設定
        '------------------------------
        With Usc_Interval_Freq_Test2
            ' The second Freq panel gets exactly the same setup as the first.
            .Lbl_Header_Col1.Text = My.Resources.Str_Col_Header_1
            .Lbl_Header_Col2.Text = My.Resources.Str_Col_Header_2
            .Lbl_Row1_Col3.Visible = False
            .Lbl_Row2_Col3.Visible = False
            .Lbl_Row3_Col3.Visible = False
            .Lbl_Row4_Col3.Visible = False
            .Lbl_Row5_Col3.Visible = False
            .Lbl_Row6_Col3.Visible = False
            .Lbl_Row1_Col4.Visible = False
            .Lbl_Row2_Col4.Visible = False
            .Lbl_Row3_Col4.Visible = False
            .Lbl_Row4_Col4.Visible = False
            .Lbl_Row5_Col4.Visible = False
            .Lbl_Row6_Col4.Visible = False
            .Lbl_Result_Col3.Visible = False
            .Lbl_Result_Col4.Visible = False
            .Lbl_Header_Col3.Visible = False
            .Lbl_Header_Col4.Visible = False
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_Freq_1
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_Freq_2
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_Freq_3

        End With


        '------------------------------
        ' Volt1
        ' V up/down表示文字列設定
        '------------------------------
        With Usc_Interval_Volt_Test1

            ' 行(側)文字列設定
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_Volt_1
            ' The Volt panels get only row captions; no column visibility is changed for them.
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_Volt_2
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_Volt_3

        End With

        '------------------------------
        ' Volt2
        ' V up/down表示文字列設定
        '------------------------------
        With Usc_Interval_Volt_Test2

            ' 行(側)文字列設定
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_Volt_1
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_Volt_2
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_Volt_3

        End With

        '------------------------------
        ' Flick
        ' V up/down表示文字列設定
        '------------------------------
        With Usc_Interval_Flick_Test

            ' 行(側)文字列設定
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_Flick_1
            ' The Flick panel gets row captions only, like the Volt panels, from its own resource
            ' strings.
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_Flick_2
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_Flick_3

        End With

        '------------------------------
        ' Vunb
        ' Vunb up/down表示文字列設定
        '------------------------------
        With Usc_Interval_Vunb_Test

            ' 列(上)文字列設定
            .Lbl_Header_Col1.Text = My.Resources.Str_Col_Header_1
            ' Vunb hides columns 3 and 4 exactly as the Freq panels do, but uses the AVG, MIN and
            ' MAX percent row captions.
            .Lbl_Header_Col2.Text = My.Resources.Str_Col_Header_2
            .Lbl_Row1_Col3.Visible = False
            .Lbl_Row2_Col3.Visible = False
            .Lbl_Row3_Col3.Visible = False
            .Lbl_Row4_Col3.Visible = False
            .Lbl_Row5_Col3.Visible = False
            .Lbl_Row6_Col3.Visible = False
            .Lbl_Row1_Col4.Visible = False
            .Lbl_Row2_Col4.Visible = False
            .Lbl_Row3_Col4.Visible = False
            .Lbl_Row4_Col4.Visible = False
            .Lbl_Row5_Col4.Visible = False
            .Lbl_Row6_Col4.Visible = False
            .Lbl_Result_Col3.Visible = False
            .Lbl_Result_Col4.Visible = False
            .Lbl_Header_Col3.Visible = False
            .Lbl_Header_Col4.Visible = False

            ' 行(側)文字列設定
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_AVG_Percent
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_MIN_Percent
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_MAX_Percent

        End With

        '------------------------------
        ' Harmonics
        ' 表示文字列設定
        '------------------------------
        ' 行(側)文字列設定
        With Usc_Interval_Harm_Test1

            ' 行(側)文字列設定
            .Lbl_Header_Row1.Text = My.Resources.Str_Row_Header_AVG_Percent
            ' Harm panel 1 shares the Vunb row captions but has no column visibility changed.
            .Lbl_Header_Row2.Text = My.Resources.Str_Row_Header_MIN_Percent
            .Lbl_Header_Row3.Text = My.Resources.Str_Row_Header_MAX_Percent

        End With

        ' Dgv_Harm_Test2 is a C1FlexGrid. AllowMergingEnum.Custom makes only the ranges added to
        ' MergedRanges merge, so the three pairs set up below are the grid's only merged header
        ' cells.
        With Dgv_Harm_Test2
            ' 結合設定
            .AllowMerging = AllowMergingEnum.Custom

            ' 次数
            Cellrange_Tmp_Row2 = .GetCellRange(0, 1, 0, 1)
            ' In header row 0, column 1 gets Str_GridHeader_Jisu and column 2 gets
            ' Str_GridHeader_Ganyu, each as a single unmerged cell.
            Cellrange_Tmp_Row2.Data = My.Resources.Str_GridHeader_Jisu

            ' 含有率
            Cellrange_Tmp_Col1 = .GetCellRange(0, 2, 0, 2)
            Cellrange_Tmp_Col1.Data = My.Resources.Str_GridHeader_Ganyu


            Cellrange_Tmp_Row4 = .GetCellRange(0, 3, 0, 4)
            ' Columns 3–4, 5–6 and 7–8 of row 0 each become one merged cell titled with the V1, V2
            ' or V3 graph title, so each voltage has two data columns under its title. StyleNew
            ' gives each range its own style, here with a white back colour, before Style is used
            ' for the centring.
            Cellrange_Tmp_Row4.Data = Str_Graph_Title_V1
            Cellrange_Tmp_Row4.StyleNew.BackColor = Color.White
            Cellrange_Tmp_Row4.Style.TextAlign = TextAlignEnum.CenterCenter
            .MergedRanges.Add(Cellrange_Tmp_Row4)

            Cellrange_Tmp_Col2 = .GetCellRange(0, 5, 0, 6)
            Cellrange_Tmp_Col2.Data = Str_Graph_Title_V2
            Cellrange_Tmp_Col2.StyleNew.BackColor = Color.White
            Cellrange_Tmp_Col2.Style.TextAlign = TextAlignEnum.CenterCenter
            .MergedRanges.Add(Cellrange_Tmp_Col2)

            Cellrange_Tmp_Col3 = .GetCellRange(0, 7, 0, 8)
            Cellrange_Tmp_Col3.Data = Str_Graph_Title_V3
            Cellrange_Tmp_Col3.StyleNew.BackColor = Color.White
            Cellrange_Tmp_Col3.Style.TextAlign = TextAlignEnum.CenterCenter
            .MergedRanges.Add(Cellrange_Tmp_Col3)


            ' グリッド表色設定
            Dgv_Harm_Test2.Styles.Alternate.BackColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Grid_Color_Harm2)
            ' The alternate-row colour comes from a hex string with a '0x' prefix, parsed by
            ' ColorTranslator.FromHtml. Selection works per cell, and the focus rectangle is
            ' hidden.
            Dgv_Harm_Test2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            Dgv_Harm_Test2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

        End With

        '------------------------------
        ' Swell
        ' 表示文字列設定
        '------------------------------
        With Usc_Event_Swell_Test
            ' Rows 2 and 3 of the Swell panel show the MAX V and MAX percent captions; the Dip
            ' panel below gets the MIN pair instead.
            .Lbl_Header_Row2.Text = My.Resources.Str_Event_MAX_V
            .Lbl_Header_Row3.Text = My.Resources.Str_Event_MAX_Percent
        End With

        '-------------------------------
        ' Dip
        ' 表示文字列設定
        '-------------------------------
        With Usc_Event_Dip_Test
            .Lbl_Header_Row2.Text = My.Resources.Str_Event_MIN_V
            .Lbl_Header_Row3.Text = My.Resources.Str_Event_MIN_Percent
        End With

    End Sub

#End Region

End Class
