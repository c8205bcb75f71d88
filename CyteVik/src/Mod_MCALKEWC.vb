' Shared helpers for a Windows Forms measurement program. The module holds graph, mark and
' SI-prefix constants, and wrappers that pick the 32-bit or 64-bit native pack entry point from
' the process pointer size. It fills TreeView, ComboBox and ListBox controls from comma-separated
' text entries and reads keys and selections back from them. It also rounds numbers and formats
' them with a prefix, and provides a ListView column comparer and two progress-bar adapters. The
' ArrayTo* fillers store items as DictionaryEntry or as parallel lists, and the matching IndexOf*
' and Selected* lookups depend on that layout, so a control must be filled by its own filler
' before it is queried.
Imports System.Text

Public Module Mod_MCALKEWC

    '文字コード
    Public Const CONST_BYTE_ENCODING As String = "SHIFT-JIS"

    ''' <summary>グラフ出力定数</summary>
    Public Const CONST_GRAPH_TIME_INTERVAL As Integer = 5  '１目盛りの秒数
    ''' <summary>
    ''' Also the default logical maximum of both progress classes, and the fixed control Maximum of
    ''' Cls_ToolStripProgressBar, whose Refresh scales to 100.
    ''' </summary>
    Public Const CONST_GRAPH_UNIT_WIDTH As Integer = 100      '単位横幅
    Public Const CONST_FULL_SCALE_LEGEND_WIDTH As Integer = 0 '凡例スケール基準()
    ''' <summary>
    ''' Slot indexes into per-channel data. MIN is 0 and MAX is 1; the second-axis slot below reuses
    ''' index 1, so it reads the maximum, and SUM takes slot 2.
    ''' </summary>
    Public Const CONST_GRAPH_DATA_NO_MIN As Integer = 0       '最小値
    Public Const CONST_GRAPH_DATA_NO_MAX As Integer = 1       '最大値
    Public Const CONST_GRAPH_DATA_NO_2ND As Integer = 1       '第2軸データ(1：最大値)
    Public Const CONST_GRAPH_DATA_NO_SUM As Integer = 2
    ''' <summary>
    ''' Indexes 0 to 5 select the six quantities in the order V, A, P, Vdeg, Adeg, VAdeg. Code that
    ''' sizes arrays from these must allow six slots.
    ''' </summary>
    Public Const CONST_GRAPH_DATA_NO_V As Integer = 0         'V
    Public Const CONST_GRAPH_DATA_NO_A As Integer = 1         'A
    Public Const CONST_GRAPH_DATA_NO_P As Integer = 2         'P
    Public Const CONST_GRAPH_DATA_NO_Vdeg As Integer = 3      'Vdeg
    Public Const CONST_GRAPH_DATA_NO_Adeg As Integer = 4      'Adeg
    Public Const CONST_GRAPH_DATA_NO_VAdeg As Integer = 5     'Pdeg
    ''' <summary>
    ''' Placeholder strings. FormatMeasureNumber returns CONST_GRAPH_MARK_NONE unchanged when it is
    ''' passed as the format, instead of formatting a number with it.
    ''' </summary>
    Public Const CONST_GRAPH_COLOR_DISABLE As String = "------"
    Public Const CONST_GRAPH_MARK_NONE As String = "----"
    ''' <summary>
    ''' Four-letter event mark codes, except OL, which has two letters. Compare them as exact
    ''' strings.
    ''' </summary>
    Public Const CONST_GRAPH_MARK_OVERLOAD As String = "OL"   '過負荷
    Public Const CONST_GRAPH_MARK_TZ_BEGIN As String = "TZBG" 'TZ開始
    Public Const CONST_GRAPH_MARK_TZ_END As String = "TZED"   'TZ終端
    Public Const CONST_GRAPH_MARK_LO_BATT As String = "LWBT"  '電池電圧低下
    Public Const CONST_GRAPH_MARK_POWER_ON As String = "PWON" 'パワーON
    Public Const CONST_GRAPH_MARK_POWER_OFF As String = "PWOF" 'パワーオフ
    Public Const CONST_GRAPH_MARK_SDIN As String = "SDIN"     'SD挿入
    Public Const CONST_GRAPH_MARK_STBY As String = "STBY"     'スタンバイ
    ''' <summary>
    ''' Prefix letters appended by the AutoUnitFormat functions. CONST_UNIT_NONE is one space, so an
    ''' unprefixed result is as wide as a prefixed one.
    ''' </summary>
    Public Const CONST_UNIT_TERA As String = "T"
    Public Const CONST_UNIT_GIGA As String = "G"
    Public Const CONST_UNIT_MEGA As String = "M"
    Public Const CONST_UNIT_KILO As String = "k"
    Public Const CONST_UNIT_NONE As String = " "
    Public Const CONST_UNIT_MILLI As String = "m"
    Public Const CONST_UNIT_MICRO As String = "u"
    Public Const CONST_UNIT_NANO As String = "n"
    Public Const CONST_UNIT_PICO As String = "p"

    ''' <summary>単位表示なしにするための設定値</summary>
    ''' <remarks>2022/01/18</remarks>
    Public Const CONST_FORMAT_FIX5 As String = "0.0000"

    ''' <summary>
    ''' Separator between key and label in the entries given to the combo, toolstrip and list
    ''' fillers. Split returns a field for every comma, and only the first two are used, so a label
    ''' holding a further comma loses the text after it.
    ''' </summary>
    Public Const CONST_ALIES_INVALID_CHAR As String = ","

    ''' <summary>ランタイム時のカレントフォルダーを保存しておく場合使用</summary>
    Public CurrentPath As String
    ''' <summary>パック状態</summary>
    Public Enum DataPackRet
        OK
        CANCEL
        OPEN_ERR = -1
        READ_ERR = -2
        WRITE_ERR = -3
        FORMAT_ERR = -4
        [ERR] = -999
    End Enum

    ''' <summary>パック処理の結果 (DataPackRet の値)</summary>
    Public Enum ApplicationResult
        ''' <summary>
        ''' Mirrors the two non-error pack results, so the numbers can be compared directly with
        ''' DataPackRet values.
        ''' </summary>
        Application_Success = DataPackRet.OK
        Application_Cancel = DataPackRet.CANCEL
    End Enum

    ''' <summary>測定モード (Com6315.RunMode の FILE = 0 が再生)</summary>
    Public Enum RunModeType
        [Stop] = 0
    End Enum

    ''' <summary>パック DLL インポート</summary>
    ''' <remarks>日単位パック</remarks>
    Public Declare Unicode Function RealDataPack32 Lib "datapack32.dll" Alias "RealDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_StoragePath As System.Text.StringBuilder, ByVal Int_CutStartNo As Integer, ByVal Int_CutCnt As Integer, ByVal Int_CutMax As Integer, ByVal Int_CutRecordSize As Integer, ByVal Chr_Head() As Byte, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
    Public Declare Unicode Function RealDataPack64 Lib "datapack64.dll" Alias "RealDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_StoragePath As System.Text.StringBuilder, ByVal Int_CutStartNo As Integer, ByVal Int_CutCnt As Integer, ByVal Int_CutMax As Integer, ByVal Int_CutRecordSize As Integer, ByVal Chr_Head() As Byte, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer

    ''' <summary>パック DLL インポート</summary>
    ''' <remarks>通常データパック、表示レコード数固定、その下は連番保存</remarks>
    Public Declare Unicode Function NormalDataPack32 Lib "datapack32.dll" Alias "NormalDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
    Public Declare Unicode Function NormalDataPack64 Lib "datapack64.dll" Alias "NormalDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer

    ''' <summary>パック DLL インポート</summary>
    ''' <remarks>指定秒数毎にデータパック</remarks>
    Public Declare Unicode Function IntervalDataPack32 Lib "datapack32.dll" Alias "IntervalDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal Int_Interval As Integer, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
    Public Declare Unicode Function IntervalDataPack64 Lib "datapack64.dll" Alias "IntervalDataPack" (ByVal CWS_LogPath As System.Text.StringBuilder, ByVal Int_Interval As Integer, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer

    ''' <summary>
    ''' The members hold positions 0 to 6, which match the order of GraphTypeCode below.
    ''' GraphTypeCode(CInt(value)) therefore gives the member's text, and the two lists must be
    ''' changed together.
    ''' </summary>
    Public Enum GraphType
        GRAS_LINE
        GRAS_LINE_PF
        GRAS_LINE_NOUNIT
        GRAS_POINT
        LINE
        NORMAL
        VALUE
    End Enum
    '描画種類
    Public GraphTypeCode() As String = {"GRAS_LINE", "GRAS_LINE_PF", "GRAS_LINE_NOUNIT", "GRAS_POINT", "LINE", "NORMAL", "VALUE"}

    ''' <summary>
    ''' Total digit count that AutoUnitFormat and AutoUnitFormat_Old2 aim for across the integer and
    ''' decimal parts. With 5, an integer part of "12" leaves room for 3 decimals.
    ''' </summary>
    Public Pub_NumberOfDigits As Integer = 5

    ''' <summary>
    ''' データパック
    ''' </summary>
    ''' <param name="CWS_LogPath"></param>
    ''' <param name="CWS_StoragePath"></param>
    ''' <param name="Int_CutStartNo"></param>
    ''' <param name="Int_CutCnt"></param>
    ''' <param name="Int_CutMax"></param>
    ''' <param name="Int_CutRecordSize"></param>
    ''' <param name="Chr_Head"></param>
    ''' <param name="Int_HeadSize"></param>
    ''' <param name="Int_RecordLen"></param>
    ''' <param name="Int_ItemCnt"></param>
    ''' <param name="Int_PackSize"></param>
    ''' <param name="CWS_PackPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RealDataPack(ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_StoragePath As System.Text.StringBuilder, ByVal Int_CutStartNo As Integer, ByVal Int_CutCnt As Integer, ByVal Int_CutMax As Integer, ByVal Int_CutRecordSize As Integer, ByVal Chr_Head() As Byte, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
        Dim Int_Ret As Integer

        ' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, so the call goes to the
        ' library built for the current process. The other library cannot load into it. The native
        ' return code is passed back unchanged.
        If 4 = IntPtr.Size Then
            Int_Ret = RealDataPack32(CWS_LogPath, CWS_StoragePath, Int_CutStartNo, Int_CutCnt, Int_CutMax, Int_CutRecordSize, Chr_Head, Int_HeadSize, Int_RecordLen, Int_ItemCnt, Int_PackSize, CWS_PackPath, pInt_PackFileSize)
        Else
            Int_Ret = RealDataPack64(CWS_LogPath, CWS_StoragePath, Int_CutStartNo, Int_CutCnt, Int_CutMax, Int_CutRecordSize, Chr_Head, Int_HeadSize, Int_RecordLen, Int_ItemCnt, Int_PackSize, CWS_PackPath, pInt_PackFileSize)
        End If

        Return Int_Ret

    End Function

    ''' <summary>
    ''' データパック
    ''' </summary>
    ''' <param name="CWS_LogPath"></param>
    ''' <param name="CWS_NormalPath"></param>
    ''' <param name="Int_HeadSize"></param>
    ''' <param name="Int_RecordLen"></param>
    ''' <param name="Int_ItemCnt"></param>
    ''' <param name="Int_PackSize"></param>
    ''' <param name="CWS_PackPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NormalDataPack(ByVal CWS_LogPath As System.Text.StringBuilder, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal Int_PackSize As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
        Dim Int_Ret As Integer

        ' Same bitness dispatch as RealDataPack. pInt_PackFileSize is forwarded ByRef, so the
        ' native result reaches the caller.
        If 4 = IntPtr.Size Then
            Int_Ret = NormalDataPack32(CWS_LogPath, CWS_NormalPath, Int_HeadSize, Int_RecordLen, Int_ItemCnt, Int_PackSize, CWS_PackPath, pInt_PackFileSize)
        Else
            Int_Ret = NormalDataPack64(CWS_LogPath, CWS_NormalPath, Int_HeadSize, Int_RecordLen, Int_ItemCnt, Int_PackSize, CWS_PackPath, pInt_PackFileSize)
        End If

        Return Int_Ret

    End Function

    ''' <summary>
    ''' データパック
    ''' </summary>
    ''' <param name="CWS_LogPath"></param>
    ''' <param name="Int_Interval"></param>
    ''' <param name="CWS_NormalPath"></param>
    ''' <param name="Int_HeadSize"></param>
    ''' <param name="Int_RecordLen"></param>
    ''' <param name="Int_ItemCnt"></param>
    ''' <param name="CWS_PackPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IntervalDataPack(ByVal CWS_LogPath As System.Text.StringBuilder, ByVal Int_Interval As Integer, ByVal CWS_NormalPath As StringBuilder, ByVal Int_HeadSize As Integer, ByVal Int_RecordLen As Integer, ByVal Int_ItemCnt As Integer, ByVal CWS_PackPath As System.Text.StringBuilder, Optional ByRef pInt_PackFileSize As Integer = 0) As Integer
        Dim Int_Ret As Integer

        ' Same bitness dispatch. The interval value is forwarded as given, without range checks.
        If 4 = IntPtr.Size Then
            Int_Ret = IntervalDataPack32(CWS_LogPath, Int_Interval, CWS_NormalPath, Int_HeadSize, Int_RecordLen, Int_ItemCnt, CWS_PackPath, pInt_PackFileSize)
        Else
            Int_Ret = IntervalDataPack64(CWS_LogPath, Int_Interval, CWS_NormalPath, Int_HeadSize, Int_RecordLen, Int_ItemCnt, CWS_PackPath, pInt_PackFileSize)
        End If

        Return Int_Ret

    End Function

    ''' <summary>
    ''' 文字列配列からTreeViewへセット
    ''' </summary>
    ''' <param name="Arg_Trv"></param>
    ''' <param name="Arg_Ary"></param>
    ''' <remarks></remarks>
    Public Sub ArrayToTreeView(ByRef [Arg_Trv] As TreeView, ByVal [Arg_Ary] As String())
        ' Each entry is "name,level,text". Level 0 adds a top-level node. Level 1 adds a child
        ' under the most recent level 0 name, and level 2 adds one under the most recent level 1
        ' name. Entries with fewer than three fields, or with any other level, are skipped.
        Dim w_Ary() As String
        Dim w_Cnt As Integer
        Dim w_Ix As Integer
        Dim w_Parrent As String = ""
        Dim w_Layer1 As String = ""
        With [Arg_Trv]
            .Nodes.Clear()
            w_Cnt = Arg_Ary.Count
            For w_Ix = 0 To w_Cnt - 1
                ' Example: "A,0,Root" then "B,1,Leaf" gives a node Root named A with a child Leaf
                ' named B. Order matters, because the key lookup returns Nothing when no node has
                ' that name. A level 1 entry that comes before any level 0 entry therefore throws.
                w_Ary = Split(Arg_Ary(w_Ix), ",")
                If w_Ary.Count > 2 Then
                    Select Case w_Ary(1)
                        Case "0"
                            .Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                            w_Parrent = w_Ary(0)
                        Case "1"
                            .Nodes(w_Parrent).Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                            w_Layer1 = w_Ary(0)
                        Case "2"
                            .Nodes(w_Parrent).Nodes(w_Layer1).Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                    End Select
                End If
            Next w_Ix
            .ExpandAll()
            ' Selecting the first top-level node gives the view an initial selection. The check
            ' skips this when no entry produced a node.
            If .Nodes.Count > 0 Then
                .SelectedNode = .Nodes.Item(0)
            End If
        End With
    End Sub
    ''' <summary>
    ''' 文字列配列からTreeViewへセットALLあり
    ''' </summary>
    ''' <param name="Arg_Trv"></param>
    ''' <param name="Arg_Ary"></param>
    ''' <remarks></remarks>
    Public Sub ArrayToTreeViewWithAll(ByRef [Arg_Trv] As TreeView, ByVal [Arg_Ary] As String())
        Dim w_Ary() As String
        Dim w_Cnt As Integer
        Dim w_Ix As Integer
        Dim w_Parrent As String = ""
        Dim w_Layer1 As String = ""
        With [Arg_Trv]
            ' Same parsing as ArrayToTreeView, but every entry is nested one level deeper, under a
            ' root node named "All" whose text comes from the resources.
            .Nodes.Clear()
            '全てノード
            .Nodes.Add(My.Resources.NodeAll).Name = "All"

            w_Cnt = Arg_Ary.Count
            For w_Ix = 0 To w_Cnt - 1
                w_Ary = Split(Arg_Ary(w_Ix), ",")
                If w_Ary.Count > 2 Then
                    Select Case w_Ary(1)
                        Case "0"
                            .Nodes("All").Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                            w_Parrent = w_Ary(0)
                        Case "1"
                            .Nodes("All").Nodes(w_Parrent).Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                            w_Layer1 = w_Ary(0)
                        Case "2"
                            .Nodes("All").Nodes(w_Parrent).Nodes(w_Layer1).Nodes.Add(w_Ary(2)).Name = w_Ary(0)
                    End Select
                End If
            Next w_Ix
            .ExpandAll()
            ' The "All" node is always added first, so the count is at least one and the selection
            ' always lands on it.
            If .Nodes.Count > 0 Then
                .SelectedNode = .Nodes.Item(0)
            End If
        End With
    End Sub

    ''' <summary>
    ''' 文字列配列からComboBoxへセット
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <param name="Arg_Ary"></param>
    ''' <remarks>KEY,VALUE</remarks>
    Public Sub ArrayToCombobox(ByRef Arg_Cmb As ComboBox, ByVal Arg_Ary As String())
        Dim w_Ary() As String
        ' Items are stored as DictionaryEntry, with Key as the first field and Value as the
        ' second. IndexOfCombobox, SelectedComboKey and SelectedComboValue cast items back to that
        ' type.
        Dim w_List As New ArrayList()
        Dim w_Cnt As Integer, w_Ix As Integer

        With Arg_Cmb
            .Items.Clear()

            w_Cnt = Arg_Ary.Count
            For w_Ix = 0 To w_Cnt - 1
                w_Ary = Split(Arg_Ary(w_Ix), CONST_ALIES_INVALID_CHAR)
                ' Entries without a separator are dropped, so the item count can be smaller than
                ' the array length.
                If w_Ary.Count > 1 Then
                    w_List.Add(New DictionaryEntry(w_Ary(0), w_Ary(1)))
                End If
            Next w_Ix
            ' DisplayMember "Value" makes the list show the label. The key stays inside the item
            ' for the lookup helpers.
            Arg_Cmb.ValueMember = "Key"
            Arg_Cmb.DisplayMember = "Value"
            Arg_Cmb.Items.AddRange(w_List.ToArray)
        End With

    End Sub

    ''' <summary>
    ''' 文字列配列からToolStripComboBoxへセット
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <param name="Arg_Ary"></param>
    ''' <remarks>VALUE,DISPLAY</remarks>
    Public Sub ArrayToToolStripComboBox(ByRef Arg_Cmb As ToolStripComboBox, ByVal Arg_Ary As String())
        Dim w_Ary() As String
        Dim w_Cnt As Integer, w_Ix As Integer

        With Arg_Cmb
            .Items.Clear()
            ' Keys go into AutoCompleteCustomSource and labels into Items, at matching positions.
            ' IndexOfToolStripCombobox and SelectedToolStripComboValue rely on index i in one list
            ' pairing with index i in the other.
            .AutoCompleteCustomSource.Clear()
            w_Cnt = Arg_Ary.Count
            For w_Ix = 0 To w_Cnt - 1
                ' Unlike the other fillers, this loop has no field-count check. Every entry must
                ' contain the separator, because w_Ary(1) is read unconditionally.
                w_Ary = Split(Arg_Ary(w_Ix), CONST_ALIES_INVALID_CHAR)
                Arg_Cmb.AutoCompleteCustomSource.Add(w_Ary(0))
                Arg_Cmb.Items.Add(w_Ary(1))
            Next w_Ix
        End With

    End Sub

    ''' <summary>
    ''' ComboBoxのIndex取得
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <param name="Arg_VAL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IndexOfCombobox(ByRef Arg_Cmb As ComboBox, ByVal Arg_VAL As String) As Integer
        Dim w_Int As Integer = -1
        Dim w_Ix As Integer

        With Arg_Cmb
            ' Linear search returning the first item whose key matches, or -1. Every item must be
            ' a DictionaryEntry as stored by ArrayToCombobox, or the cast throws.
            For w_Ix = 0 To .Items.Count - 1
                If CType(Arg_Cmb.Items(w_Ix), DictionaryEntry).Key.ToString = Arg_VAL Then
                    w_Int = w_Ix
                    Exit For
                End If
            Next
        End With

        Return w_Int

    End Function

    ''' <summary>
    ''' ToolStripComboBoxのIndex取得
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <param name="Arg_VAL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IndexOfToolStripCombobox(ByRef Arg_Cmb As ToolStripComboBox, ByVal Arg_VAL As String) As Integer
        Dim w_Int As Integer = -1
        Dim w_Ix As Integer

        With Arg_Cmb
            ' Counts over Items but reads keys from AutoCompleteCustomSource. The result is only
            ' meaningful while the two lists stay parallel as ArrayToToolStripComboBox builds
            ' them.
            For w_Ix = 0 To .Items.Count - 1
                If Arg_Cmb.AutoCompleteCustomSource(w_Ix).ToString = Arg_VAL Then
                    w_Int = w_Ix
                    Exit For
                End If
            Next
        End With

        Return w_Int
    End Function

    ''' <summary>
    ''' 選択されているキー
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedComboKey(ByRef Arg_Cmb As ComboBox) As String
        Dim w_DE As DictionaryEntry
        Dim w_Str As String = ""

        With Arg_Cmb
            ' Returns "" when nothing is selected, so callers cannot tell that case apart from an
            ' item whose key is empty.
            If .SelectedIndex <> -1 Then
                w_DE = CType(.SelectedItem, DictionaryEntry)
                w_Str = w_DE.Key.ToString()
            Else
                w_Str = ""
            End If
        End With

        Return w_Str
    End Function

    ''' <summary>
    ''' 選択されているキー
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedComboValue(ByRef Arg_Cmb As ComboBox) As String
        Dim w_DE As DictionaryEntry
        Dim w_Str As String = ""

        With Arg_Cmb
            ' Returns the label half of the stored DictionaryEntry, or "" with no selection.
            If .SelectedIndex <> -1 Then
                w_DE = CType(.SelectedItem, DictionaryEntry)
                w_Str = w_DE.Value.ToString()
            Else
                w_Str = ""
            End If
        End With

        Return w_Str
    End Function

    ''' <summary>
    ''' 選択されているキー
    ''' </summary>
    ''' <param name="Arg_Cmb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedToolStripComboValue(ByRef Arg_Cmb As ToolStripComboBox) As String
        Dim w_Str As String = ""

        With Arg_Cmb
            ' Returns the key from the parallel auto-complete list, not the text shown in the box.
            ' The item at the selected index supplies the display, and the same index picks the
            ' key.
            If .SelectedIndex <> -1 Then
                w_Str = Arg_Cmb.AutoCompleteCustomSource(.SelectedIndex).ToString
            Else
                w_Str = ""
            End If
        End With

        Return w_Str

    End Function

    ''' <summary>
    ''' 文字列配列からListBoxへセット
    ''' </summary>
    ''' <param name="Arg_Lst"></param>
    ''' <param name="Arg_Ary">KEY,VALUE</param>
    ''' <remarks></remarks>
    Public Sub ArrayToListbox(ByRef Arg_Lst As ListBox, ByVal Arg_Ary As String())
        Dim w_Ary() As String
        Dim w_List As New ArrayList
        Dim w_Cnt As Integer, w_Ix As Integer

        With Arg_Lst
            ' Same entry format and DictionaryEntry storage as ArrayToCombobox, so IndexOfListbox,
            ' SelectedListKey and SelectedListValue apply.
            .Items.Clear()
            w_Cnt = Arg_Ary.Count
            For w_Ix = 0 To w_Cnt - 1
                w_Ary = Split(Arg_Ary(w_Ix), CONST_ALIES_INVALID_CHAR)
                If w_Ary.Count > 1 Then
                    w_List.Add(New DictionaryEntry(w_Ary(0), w_Ary(1)))
                End If
            Next w_Ix
            Arg_Lst.ValueMember = "Key"
            Arg_Lst.DisplayMember = "Value"
            Arg_Lst.Items.AddRange(w_List.ToArray)
        End With

    End Sub

    ''' <summary>
    ''' ListBoxのIndex取得
    ''' </summary>
    ''' <param name="Arg_Lst"></param>
    ''' <param name="Arg_VAL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IndexOfListbox(ByRef Arg_Lst As ListBox, ByVal Arg_VAL As String) As Integer
        Dim w_Int As Integer = -1
        Dim w_Ix As Integer

        With Arg_Lst
            ' First matching key wins and -1 means no match. Items must be DictionaryEntry values.
            For w_Ix = 0 To .Items.Count - 1
                If CType(Arg_Lst.Items(w_Ix), DictionaryEntry).Key.ToString = Arg_VAL Then
                    w_Int = w_Ix
                    Exit For
                End If
            Next
        End With

        Return w_Int
    End Function

    ''' <summary>
    ''' 選択されているキー
    ''' </summary>
    ''' <param name="Arg_Lst"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedListKey(ByRef Arg_Lst As ListBox) As String
        Dim w_DE As DictionaryEntry
        Dim w_Str As String = ""

        With Arg_Lst
            ' Key of the selected entry, or "" with no selection.
            If .SelectedIndex <> -1 Then
                w_DE = CType(.SelectedItem, DictionaryEntry)
                w_Str = w_DE.Key.ToString()
            Else
                w_Str = ""
            End If
        End With

        Return w_Str
    End Function

    ''' <summary>
    ''' 選択されているキー
    ''' </summary>
    ''' <param name="Arg_Lst"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedListValue(ByRef Arg_Lst As ListBox) As String
        Dim w_DE As DictionaryEntry
        Dim w_Str As String = ""

        With Arg_Lst
            ' Label of the selected entry, or "" with no selection.
            If .SelectedIndex <> -1 Then
                w_DE = CType(.SelectedItem, DictionaryEntry)
                w_Str = w_DE.Value.ToString()
            Else
                w_Str = ""
            End If
        End With

        Return w_Str
    End Function

    ''' <summary>
    ''' テキストデータの指定行数返却
    ''' </summary>
    ''' <param name="Arg_FileName"></param>
    ''' <param name="Arg_LineMax"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTextFilePart(ByVal Arg_FileName As String, ByVal Arg_LineMax As Long) As String
        Dim w_Str As New StringBuilder
        Dim w_StLineCnt As Long = 0
        Dim w_StDr As System.IO.StreamReader

        ' Encoding.Default is the system default encoding, not the CONST_BYTE_ENCODING value.
        w_StDr = New System.IO.StreamReader(Arg_FileName, System.Text.Encoding.Default)
        Do While Not w_StDr.EndOfStream

            Dim line As String
            line = w_StDr.ReadLine()
            '一行たす
            w_Str.Append(line & vbCrLf)

            w_StLineCnt += 1
            If w_StLineCnt > Arg_LineMax Then
                Exit Do
            End If
        Loop
        w_StDr.Close()

        Return w_Str.ToString
    End Function

    ''' <summary>
    ''' ファイル名の禁止文字
    ''' </summary>
    ''' <param name="Arg_Text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValidText(ByVal Arg_Text As String, ByVal Arg_InvalidChr As String, ByVal Arg_Rep As String, ByVal Arg_FileNameValid As Boolean) As String
        Dim w_RET As String = Arg_Text
        Dim w_Ix As Integer, w_Ch As String
        ' Mid is 1-based, so the loop visits every character of Arg_InvalidChr, and each
        ' occurrence in the text becomes Arg_Rep. Example: "a,b" with "," and "_" gives "a_b". An
        ' empty list leaves the text unchanged before the optional file-name pass.
        For w_Ix = 1 To Arg_InvalidChr.Length
            w_Ch = Mid(Arg_InvalidChr, w_Ix, 1)
            w_RET = w_RET.Replace(w_Ch, Arg_Rep)
        Next w_Ix

        If Arg_FileNameValid Then
            w_RET = ValidFileName(w_RET, Arg_Rep)
        End If

        Return w_RET
    End Function

    ''' <summary>
    ''' ファイル名の禁止文字
    ''' </summary>
    ''' <param name="Arg_FileName"></param>
    ''' <param name="Arg_Rep">禁止文字と入れ替える文字</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValidFileName(ByVal Arg_FileName As String, Optional ByVal Arg_Rep As String = "_") As String
        Dim w_RET As String = Arg_FileName
        Dim w_Chr() As Char
        Dim w_Ch As Char
        Dim w_Ix As Integer

        ' GetInvalidFileNameChars includes path separators, so on Windows "a/b:c" becomes "a_b_c"
        ' with the default replacement. Each character is replaced in turn across the whole
        ' string.
        w_Chr = IO.Path.GetInvalidFileNameChars
        For w_Ix = 0 To w_Chr.Length - 1
            w_Ch = CType(w_Chr(w_Ix), Char)
            w_RET = w_RET.Replace(CStr(w_Ch), Arg_Rep)
        Next w_Ix

        Return w_RET
    End Function

    ''' <summary>
    ''' Collects a tree in pre-order, so every node comes before its descendants and siblings keep
    ''' their order. The recursion goes as deep as the tree.
    ''' </summary>
    Public Function GetAllNodes(ByVal Arg_Nodes As TreeNodeCollection) As ArrayList

        Dim lst_Node As New ArrayList
        Dim w_Node As TreeNode
        For Each w_Node In Arg_Nodes
            lst_Node.Add(w_Node)
            If w_Node.GetNodeCount(False) > 0 Then
                lst_Node.AddRange(GetAllNodes(w_Node.Nodes))
            End If
        Next

        Return lst_Node
    End Function

    ''' <summary>
    ''' ノード名に一致するノードを選択する
    ''' </summary>
    ''' <param name="Arg_TreeView">対象のTreeView</param>
    ''' <param name="Arg_NodeName">見つけるノードの名前</param>
    ''' <returns>見つかったときはTrue, 見つからなかったときはFalseを返す</returns>
    Public Function SelectNode(ByVal Arg_TreeView As TreeView, ByVal Arg_NodeName As String) As Boolean
        Dim IsFound As Boolean = False
        Dim lst_Nodes As New ArrayList
        Dim w_Name As String
        Dim w_TreeNode As TreeNode

        ' Searches the whole tree in pre-order and selects the first node with a matching Name.
        ' With no match it returns False and leaves the current selection as it was.
        For Each w_TreeNode In GetAllNodes(Arg_TreeView.Nodes)
            w_Name = w_TreeNode.Name.ToString
            If w_Name = Arg_NodeName Then
                Arg_TreeView.SelectedNode = w_TreeNode
                IsFound = True
                Exit For
            End If
        Next

        Return IsFound
    End Function

    ''' <summary>
    ''' 深い階層のノードを選択する
    ''' </summary>
    ''' <param name="Arg_TreeView">対象のTreeView</param>
    ''' <param name="Arg_Names">ノード名を配列で指定</param>
    ''' <returns>見つかったときはTrue, 見つからなかったときはFalse</returns>
    ''' <remarks></remarks>
    Public Function SelectNode(ByVal Arg_TreeView As TreeView, ByVal ParamArray Arg_Names() As String) As Boolean
        ' A call with exactly one name resolves to the single-string overload above, which
        ' searches every level. This overload follows a path from the top level, and only when two
        ' or more names are given.
        Dim w_Error As Boolean = True

        Dim w_Node As TreeNode
        Dim w_Cnt As Integer

        ' w_Error starts True and becomes False only in the Catch, so True means the walk
        ' completed. A missing intermediate name yields Nothing, and the next .Nodes access
        ' throws. An empty name array fails on Arg_Names(0).
        Try
            w_Node = Arg_TreeView.Nodes.Item(Arg_Names(0))
            For w_Cnt = 1 To Arg_Names.Length - 1
                w_Node = w_Node.Nodes.Item(Arg_Names(w_Cnt))
            Next

            ' If only the last name is absent, that lookup yields Nothing without throwing, so the
            ' selection is set to Nothing and True is returned.
            Arg_TreeView.SelectedNode = w_Node

        Catch ex As Exception
            w_Error = False
        End Try
        Return w_Error

    End Function

    ''' <summary>
    ''' Dictionaryの値を取得する
    ''' </summary>
    ''' <param name="Arg_Dic">対象のDictionary</param>
    ''' <param name="Arg_Key">キー</param>
    ''' <param name="Arg_Def">デフォルト値</param>
    ''' <returns>存在するときは値, 存在しないときはデフォルト値</returns>
    ''' <remarks></remarks>
    Public Function DicValue(ByRef Arg_Dic As Dictionary(Of String, String), ByVal Arg_Key As String, ByVal Arg_Def As String) As String
        Dim w_Str As String = ""
        ' A Nothing dictionary or a Nothing key makes ContainsKey throw. The Catch then returns
        ' the default as well, so every failure looks like a missing key.
        Try
            If Arg_Dic.ContainsKey(Arg_Key) Then
                w_Str = Arg_Dic(Arg_Key)
            Else
                w_Str = Arg_Def
            End If

        Catch ex As Exception
            w_Str = Arg_Def
        End Try

        Return w_Str
    End Function

    ''' <summary>
    ''' ROUNDDOWN
    ''' </summary>
    ''' <param name="Arg_Value"></param>
    ''' <param name="Arg_Digits"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ToRoundDown(ByVal Arg_Value As Decimal, ByVal Arg_Digits As Integer) As Decimal
        ' Truncates toward zero. For 1.239 with 2 digits, 123.9 floors to 123, giving 1.23. For
        ' -1.239, Ceiling of -123.9 gives -123, giving -1.23. Negative digit counts work on tens,
        ' since the power becomes 0.1.
        Dim Dec_Pow As Decimal = CDec(Math.Pow(10, Arg_Digits))
        If 0 < Arg_Value Then
            Return CDec(Math.Floor(Arg_Value * Dec_Pow)) / Dec_Pow
        Else
            Return CDec(Math.Ceiling(Arg_Value * Dec_Pow)) / Dec_Pow
        End If
    End Function

    ''' <summary>
    ''' 四捨五入
    ''' </summary>
    ''' <param name="Arg_Value"></param>
    ''' <param name="Arg_Digits"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ToRound(ByVal Arg_Value As Decimal, ByVal Arg_Digits As Integer) As Decimal
        ' Rounds half away from zero. For 2.345 with 2 digits, 234.5 + 0.5 floors to 235, giving
        ' 2.35. For -2.345, -234.5 - 0.5 ceils to -235, giving -2.35. Zero takes the second branch
        ' and stays 0.
        Dim Dec_Pow As Decimal = CDec(Math.Pow(10, Arg_Digits))
        If 0 < Arg_Value Then
            Return CDec(Math.Floor(Arg_Value * Dec_Pow + 0.5D)) / Dec_Pow
        Else
            Return CDec(Math.Ceiling(Arg_Value * Dec_Pow - 0.5D)) / Dec_Pow
        End If
    End Function
    ''' <summary>
    ''' Divides the signed value, so the sign is kept, and picks the band from the magnitude. The
    ''' small-value bands use inclusive limits, so exactly 0.001 prints as 1 with "m", and 1500 with
    ''' "0.0" prints as "1.5k". Values at or below 1e-12 are printed unscaled, and this version has
    ''' no pico band.
    ''' </summary>
    Public Function AutoUnitFormat_Old(ByVal Arg_Value As Double, ByVal Arg_Format As String) As String
        Dim absValue As Double
        Dim w_RET As String = ""

        absValue = Math.Abs(Arg_Value)   '絶対値

        If absValue = 0 Then
            w_RET = Arg_Value.ToString(Arg_Format)
        ElseIf 1000000000000.0# <= absValue Then
            w_RET = (Arg_Value / 1000000000000.0#).ToString(Arg_Format) & CONST_UNIT_TERA
        ElseIf 1000000000.0# <= absValue Then
            w_RET = (Arg_Value / 1000000000.0#).ToString(Arg_Format) & CONST_UNIT_GIGA
        ElseIf 1000000.0 <= absValue Then
            w_RET = (Arg_Value / 1000000.0#).ToString(Arg_Format) & CONST_UNIT_MEGA
        ElseIf 1000.0 <= absValue Then
            w_RET = (Arg_Value / 1000.0#).ToString(Arg_Format) & CONST_UNIT_KILO
        ElseIf absValue <= 0.000000000001 Then
            w_RET = Arg_Value.ToString(Arg_Format)
        ElseIf 0.000000001 >= absValue Then
            w_RET = (Arg_Value * 1000000000.0#).ToString(Arg_Format) & CONST_UNIT_NANO
        ElseIf 0.000001 >= absValue Then
            w_RET = (Arg_Value * 1000000.0#).ToString(Arg_Format) & CONST_UNIT_MICRO
        ElseIf 0.001 >= absValue Then
            w_RET = (Arg_Value * 1000).ToString(Arg_Format) & CONST_UNIT_MILLI
        Else
            w_RET = Arg_Value.ToString(Arg_Format)
        End If

        Return w_RET

    End Function
    ''' <summary>
    ''' Formats the magnitude and adds "-" separately, with an empty sign for non-negative values.
    ''' Its lower limits are strict, so exactly 0.001 falls into the milli band. From 1e15 up, and
    ''' below 1e-12, the scaled value uses default ToString instead of Arg_Format.
    ''' </summary>
    Public Function AutoUnitFormat_Old2(ByVal Arg_Value As Double, ByVal Arg_Format As String) As String
        Dim w_Value As Double
        Dim w_RET As String = ""
        Dim w_ValSign As String = ""
        Dim w_Value2 As String = ""
        Dim w_UnitStr As String = ""

        Dim w_Split() As String
        Dim w_Len As Integer = 0
        Dim w_Len2nd As Integer = 0
        Dim w_DigitCnt As Integer = 0
        Dim w_Syosu As Boolean = True

        '絶対値
        w_Value = Math.Abs(Arg_Value)
        w_Len = 0
        w_Len2nd = 0
        w_DigitCnt = Pub_NumberOfDigits
        w_Syosu = True

        If w_Value = 0 Then
            w_Value2 = w_Value.ToString
            w_UnitStr = CONST_UNIT_NONE

        ElseIf w_Value >= 1000000000000000.0# Then
            w_Value2 = (w_Value / 1000000000000.0#).ToString
            w_UnitStr = CONST_UNIT_TERA

        ElseIf w_Value >= 1000000000000.0# Then
            w_Value2 = (w_Value / 1000000000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_TERA

        ElseIf w_Value >= 1000000000.0# Then
            w_Value2 = (w_Value / 1000000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_GIGA

        ElseIf w_Value >= 1000000.0 Then
            w_Value2 = (w_Value / 1000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_MEGA

        ElseIf w_Value >= 1000.0 Then
            w_Value2 = (w_Value / 1000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_KILO

        ElseIf w_Value < 0.000000000001 Then
            w_Value2 = (w_Value * 1000000000000.0#).ToString
            w_UnitStr = CONST_UNIT_PICO
            ' Only this branch turns off digit trimming, so values below 1e-12 keep whatever
            ' digits default ToString produces.
            w_Syosu = False

        ElseIf w_Value < 0.000000001 Then
            w_Value2 = (w_Value * 1000000000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_PICO

        ElseIf w_Value < 0.000001 Then
            w_Value2 = (w_Value * 1000000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_NANO

        ElseIf w_Value < 0.001 Then
            w_Value2 = (w_Value * 1000000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_MICRO

        ElseIf w_Value < 1 Then
            w_Value2 = (w_Value * 1000.0#).ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_MILLI

        Else
            w_Value2 = w_Value.ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_NONE
        End If

        If Arg_Value < 0 Then
            w_ValSign = "-"
        Else
            w_ValSign = ""
        End If

        ' Truncates rather than rounds to Pub_NumberOfDigits digits in total. "12.3456" with 5
        ' keeps three decimals and becomes "12.345". A whole number such as "12" is padded from
        ' "00000", so at most five zeros are added.
        If w_Syosu Then
            w_Split = w_Value2.Split("."c)
            Select Case w_Split.Length
                Case 2
                    w_Len = Len(w_Split(0))
                    w_Len2nd = w_DigitCnt - w_Len
                    If w_Len2nd > 0 Then
                        w_Value2 = w_Split(0) & "." & Left(w_Split(1), w_Len2nd)
                    Else
                        w_Value2 = w_Split(0)
                    End If
                Case 1
                    w_Len = Len(w_Split(0))
                    w_Len2nd = w_DigitCnt - w_Len
                    If w_Len2nd > 0 Then
                        w_Value2 = w_Split(0) & "." & Left("00000", w_Len2nd)
                    Else
                        w_Value2 = w_Split(0)
                    End If
            End Select
        End If

        w_RET = w_ValSign & w_Value2 & w_UnitStr

        Return w_RET
    End Function

    ''' <summary>
    ''' 単位付き文字列に変換
    ''' </summary>
    ''' <param name="Arg_Value">値</param>
    ''' <remarks>1000以上　1000.0000
    ''' 1       1.0000
    ''' 0.001   1.0000m
    ''' </remarks>
    Public Function AutoUnitFormat(ByVal Arg_Value As Double, ByVal Arg_Format As String) As String
        Dim w_Value As Double
        Dim w_RET As String = ""
        Dim w_ValSign As String = ""
        Dim w_Value2 As String = ""
        Dim w_Value2L As String = ""
        Dim w_UnitStr As String = ""

        Dim w_Split() As String
        Dim w_LenL As Integer = 0
        Dim w_LenR As Integer = 0
        Dim w_ZeroCnt As Integer = 0
        Dim w_DigitCnt As Integer = 0
        Dim w_Syosu As Boolean = True
        Dim dbl As Double

        '絶対値
        w_Value = Math.Abs(Arg_Value)
        w_LenL = 0
        w_LenR = 0
        w_ZeroCnt = 0
        w_DigitCnt = Pub_NumberOfDigits
        w_Syosu = True

        ' Example: 12345 is capped to 9999.9, formats as "9999.9000" and is then trimmed to
        ' "9999.9" by the digit pass below.
        If CONST_FORMAT_FIX5 = Arg_Format Then
            '9999.9(単位は右結合する)
            If 9999.9 < w_Value Then
                w_Value = 9999.9
            End If
            w_Value2 = w_Value.ToString(Arg_Format)
            w_UnitStr = CONST_UNIT_NONE
        Else
            ' Zero and magnitudes below 1e-12 are formatted unscaled with the blank unit. Those
            ' tiny values therefore print as whatever Arg_Format makes of them, such as "0.0000".
            If w_Value = 0.0 Or w_Value < 0.000000000001 Then
                w_Value2 = w_Value.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_NONE
            ElseIf w_Value >= 1000000000000000.0# Then
                dbl = w_Value / 1000000000000.0#
                w_Value2 = dbl.ToString("#0")

                w_UnitStr = CONST_UNIT_TERA
            ElseIf w_Value >= 1000000000000.0# Then
                dbl = w_Value / 1000000000000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_TERA

            ElseIf w_Value >= 1000000000.0# Then
                dbl = w_Value / 1000000000.0#
                w_Value2 = dbl.ToString(Arg_Format)

                w_UnitStr = CONST_UNIT_GIGA

            ElseIf w_Value >= 1000000.0 Then
                dbl = w_Value / 1000000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_MEGA

            ElseIf w_Value >= 1000.0 Then
                dbl = w_Value / 1000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_KILO

            ElseIf w_Value < 0.000000001 Then
                dbl = w_Value * 1000000000000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_PICO

            ElseIf w_Value < 0.000001 Then
                dbl = w_Value * 1000000000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_NANO

            ElseIf w_Value < 0.001 Then
                dbl = w_Value * 1000000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_MICRO

            ElseIf w_Value < 1 Then
                dbl = w_Value * 1000.0#
                w_Value2 = dbl.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_MILLI

            Else
                w_Value2 = w_Value.ToString(Arg_Format)
                w_UnitStr = CONST_UNIT_NONE
            End If
        End If

        ' The text goes through Utl_UnlocalizeDecSepa before the split on "." below.
        ' Utl_LocalizeDecSepa is applied after padding, so the digit logic always splits on a
        ' period.
        w_Value2 = Utl_UnlocalizeDecSepa(w_Value2)
        ' A space replaces the plus sign, so positive and negative results are the same width.
        ' Formatting used the absolute value, so the minus sign comes only from here.
        If Arg_Value < 0 Then
            w_ValSign = "-"
        Else
            w_ValSign = " "
        End If

        ' Example: -0.0123 with "0.000" scales to 12.3 milli, formats as "12.300", keeps three
        ' decimals after the two integer digits and returns "-12.300m".
        If w_Syosu Then
            w_Split = w_Value2.Split("."c)
            Select Case w_Split.Length
                ' The fraction is cut to the remaining digit count and right-padded with up to six
                ' zeros. With 5 digits, "1.5" becomes "1.5000". When the integer part alone uses
                ' the whole count, as in "12345.6", the decimals are dropped with no rounding.
                Case 2
                    w_LenL = Len(w_Split(0))
                    ' The padding adds at most six zeros. If Pub_NumberOfDigits leaves room for
                    ' more decimals than the fraction plus six, the Substring call throws.
                    w_ZeroCnt = w_DigitCnt - w_LenL
                    If w_ZeroCnt > 0 Then
                        w_Value2L = Left(w_Split(1), w_ZeroCnt)
                        w_Value2L = w_Value2L & "000000"
                        w_Value2L = w_Value2L.Substring(0, w_ZeroCnt)
                        w_Value2 = w_Split(0) & "." & w_Value2L
                    Else
                        w_Value2 = w_Split(0)
                    End If

                ' Reached for text without a period, such as the "#0" tera case. It adds exactly
                ' enough zeros to reach the digit count.
                Case 1
                    w_LenL = Len(w_Split(0))
                    w_ZeroCnt = w_DigitCnt - w_LenL
                    If w_ZeroCnt > 0 Then
                        w_Value2 = w_Split(0) & "." & StrDup(w_ZeroCnt, "0")
                    Else
                        w_Value2 = w_Split(0)
                    End If
            End Select
        Else
            w_Split = w_Value2.Split("."c)
            Select Case w_Split.Length
                Case 2
                    '小数部があって右ゼロパディング10.000m
                    w_LenL = Len(w_Split(0))
                    w_ZeroCnt = w_DigitCnt - w_LenL
                    If w_ZeroCnt > 0 Then
                        w_Value2L = w_Split(1)
                        w_Value2 = w_Split(0) & "." & w_Value2L
                        w_LenR = w_ZeroCnt - Len(w_Value2L)
                        If w_LenR > 0 Then
                            w_Value2 = w_Value2 & StrDup(w_LenR, "0")
                        End If
                    Else
                        w_Value2 = w_Split(0)
                    End If
                Case 1
                    '小数部がなくて右ゼロパディング10.000
                    w_LenL = Len(w_Split(0))
                    w_ZeroCnt = w_DigitCnt - w_LenL
                    If w_ZeroCnt > 0 Then
                        w_Value2 = w_Split(0) & "." & StrDup(w_ZeroCnt, "0")
                    Else
                        w_Value2 = w_Split(0)
                    End If
            End Select
        End If

        w_Value2 = Utl_LocalizeDecSepa(w_Value2)
        w_RET = w_ValSign & w_Value2 & w_UnitStr

        Return w_RET
    End Function

    ''' <summary>
    ''' 1000以下単位なしに変換された値を返却
    ''' </summary>
    ''' <param name="Arg_Value">値(単位なし)→変換値</param>
    ''' <remarks></remarks>
    Public Function AutoUnitValue(ByVal Arg_Value As Double) As Double
        ' Returns the magnitude only, scaled into the same bands as AutoUnitFormat_Old with its
        ' inclusive small-value limits. For example, -2500 and 0.0025 both give 2.5. There is no
        ' pico band, so zero gives 0 and 1e-12 gives 0.001.
        Dim w_RET As Double = 0.0
        Dim absValue As Double

        absValue = Math.Abs(Arg_Value)

        If absValue >= 1000000000000.0# Then
            w_RET = absValue / 1000000000000.0#
        ElseIf 1000000000.0# <= absValue Then
            w_RET = absValue / 1000000000.0#
        ElseIf 1000000.0 <= absValue Then
            w_RET = absValue / 1000000.0#
        ElseIf 1000.0 <= absValue Then
            w_RET = absValue / 1000.0#
        ElseIf 0.000000001 >= absValue Then
            w_RET = absValue * 1000000000.0#
        ElseIf 0.000001 >= absValue Then
            w_RET = absValue * 1000000.0#
        ElseIf 0.001 >= absValue Then
            w_RET = absValue * 1000
        Else
            w_RET = absValue
        End If

        Return w_RET
    End Function

    ''' <summary>
    ''' ラベルの文字列サイズを、ラベルの幅にあうように自動調節
    ''' </summary>
    ''' <param name="Arg_Label"></param>
    ''' <param name="Arg_SizeMax"></param>
    ''' <param name="Arg_SizeMin"></param>
    ''' <remarks></remarks>
    Public Sub AdjustLabelFontSize(ByRef Arg_Label As Label, Optional ByVal Arg_SizeMax As Integer = 12, Optional ByVal Arg_SizeMin As Integer = 6)
        Dim i As Integer
        Dim g As Graphics
        Dim sf As New StringFormat()
        g = Arg_Label.CreateGraphics()
        Dim w_Font As Font = Arg_Label.Font
        Dim sz As SizeF
        Dim w_Text As String = Arg_Label.Text
        Dim label_width As Integer = Arg_Label.ClientSize.Width
        ' Tries sizes from the largest down and keeps the first whose measured width, with
        ' padding, fits the label's client width. Only width is checked, on one line. If no size
        ' fits, the font is left as it was. If the minimum is above the maximum, the loop does not
        ' run.
        For i = Arg_SizeMax To Arg_SizeMin Step -1
            w_Font = New Font(Arg_Label.Font.Name, i, Arg_Label.Font.Style)
            sz = TextRenderer.MeasureText(g, w_Text, w_Font, Size.Empty, TextFormatFlags.LeftAndRightPadding)
            If sz.Width <= label_width Then
                Arg_Label.Font = w_Font
                Exit For
            End If
            ' A trial font is disposed only when rejected. The accepted one now belongs to the
            ' label.
            w_Font.Dispose()
        Next i
        g.Dispose()
    End Sub

    ''' <summary>
    ''' 計測数字の書式設定
    ''' </summary>
    ''' <param name="Arg_Data"></param>
    ''' <param name="Arg_Format"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FormatMeasureNumber(ByVal Arg_Data As Double, ByVal Arg_Format As String) As String
        Dim w_RET As String = ""
        ' The cases are tested in order. Comparing a String with Nothing in VB is also True for
        ' "", so both take the "#" branch before Substring could see an empty string. With the "#"
        ' format, zero formats as an empty string.
        Select Case True
            Case Arg_Format = Nothing
                w_RET = Arg_Data.ToString("#")
            Case Arg_Format = CONST_GRAPH_MARK_NONE
                w_RET = CONST_GRAPH_MARK_NONE
            ' A leading "+", "-" or "#" is consumed as a sign marker, and the rest of the format
            ' is applied to the absolute value. "+0.00" with -1.5 gives "-1.50", and with 0 it
            ' gives "+0.00". "#0.0" with 3 gives "+3.0".
            Case Arg_Format.Substring(0, 1) = "+", Arg_Format.Substring(0, 1) = "-", Arg_Format.Substring(0, 1) = "#"
                If 0 <= Arg_Data Then
                    w_RET = "+"
                Else
                    w_RET = "-"
                End If
                w_RET = w_RET & Math.Abs(Arg_Data).ToString(Mid(Arg_Format, 2))
            Case Else
                w_RET = Arg_Data.ToString(Arg_Format)
        End Select

        Return w_RET

    End Function

    ''' <summary>
    ''' ListViewItemSort
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ListViewItemSort
        ASC
        DES
    End Enum

    ''' <summary>
    ''' ListViewItemComparer
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Cls_ListViewItemComparer
        Implements IComparer

        '比較する列番号
        Private Int_Col As Integer
        '小さい時大きい時
        Private Enm_Sort As Mod_MCALKEWC.ListViewItemSort

        ''' <summary>
        ''' Defaults to the first column, ascending.
        ''' </summary>
        Public Sub New()
            Me.New(0, Mod_MCALKEWC.ListViewItemSort.ASC)
        End Sub

        Public Sub New(ByVal column As Integer, ByVal sortflg As Mod_MCALKEWC.ListViewItemSort)
            Int_Col = column

            Enm_Sort = sortflg
        End Sub

        ''' <summary>
        ''' 比較処理
        ''' </summary>
        ''' <param name="x">1つ目の比較対象</param>
        ''' <param name="y">2つ目の比較対象</param>
        ''' <returns>ふつうに比較:1、逆に比較:-1、同じ:0を返す</returns>
        ''' <remarks></remarks>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            If Enm_Sort = Mod_MCALKEWC.ListViewItemSort.ASC Then
                ' String.Compare is culture-aware text comparison, so numbers sort as text and
                ' "10" comes before "9". Both arguments must be ListViewItem objects with a
                ' subitem at Int_Col, or the cast or index throws.
                Return String.Compare(CType(x, ListViewItem).SubItems(Int_Col).Text, CType(y, ListViewItem).SubItems(Int_Col).Text)

            Else
                ' Negating the result reverses the order for descending sorts. Equal items still
                ' return 0.
                Return -String.Compare(CType(x, ListViewItem).SubItems(Int_Col).Text, CType(y, ListViewItem).SubItems(Int_Col).Text)
            End If
        End Function

    End Class

    ''' <summary>
    ''' ProgressBar
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Cls_ProgressBar

        ''' <summary>進捗率の前回値</summary>
        Private Prv_PerSav As Integer

        ''' <summary>進捗率の現在値</summary>
        Private Prv_PerCur As Integer

        Protected Prv_Control As ProgressBar
        ''' <summary>
        ''' Prv_Minimum, Prv_Maximum and Prv_Value are the logical range. The constructor sets the
        ''' control's Maximum to its pixel width, so Refresh maps the logical value onto one step
        ''' per pixel.
        ''' </summary>
        Protected Prv_Maximum As Integer = Mod_MCALKEWC.CONST_GRAPH_UNIT_WIDTH
        Protected Prv_Minimum As Integer = 0
        Protected Prv_Value As Integer = 0

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="Arg_Control"></param>
        ''' <remarks></remarks>
        Public Sub New(ByRef Arg_Control As ProgressBar)
            Prv_Control = Arg_Control
            Prv_Control.Minimum = 0
            ' Uses the width at construction time. A later resize does not change the scale.
            Prv_Control.Maximum = Prv_Control.Width

            Prv_Control.Value = Prv_Control.Minimum
        End Sub

        ''' <summary>
        ''' 最大値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Maximum() As Integer
            Get
                Return Prv_Maximum
            End Get
            Set(ByVal value As Integer)
                Prv_Maximum = value
            End Set
        End Property

        ''' <summary>
        ''' 最小値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Minimum() As Integer
            Get
                Return Prv_Minimum
            End Get
            Set(ByVal value As Integer)
                Prv_Minimum = value
            End Set
        End Property

        ''' <summary>
        ''' 値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Value() As Integer
            Get
                Return Prv_Value
            End Get
            Set(ByVal value As Integer)

                ' Clamps into the logical range before storing. Every assignment then triggers a
                ' Refresh.
                If value < Prv_Minimum Then
                    value = Prv_Minimum
                End If

                If value > Prv_Maximum Then
                    value = Prv_Maximum
                End If

                Prv_Value = value

                Refresh()

            End Set
        End Property

        ''' <summary>
        ''' 値 初期化
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Clear()
            ' Resetting the last drawn value to -1 makes the next Refresh always write to the
            ' control, even when the new position equals the old one.
            Prv_PerSav = -1
            Prv_Value = Prv_Minimum
            Refresh()

        End Sub

        ''' <summary>
        ''' 制御更新
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Refresh()
            ' The scale divides by Prv_Maximum and ignores Prv_Minimum, so Maximum must not be 0.
            ' A value of 50 with maximum 100 on a 200-pixel bar gives 100. With minimum 10, the
            ' value 10 still draws at 10 percent, not at zero.
            Prv_PerCur = CType(Prv_Value / Prv_Maximum * Prv_Control.Maximum, Integer)

            ' The control is written only when the integer position changes, which skips redundant
            ' updates during fine-grained progress.
            If Prv_PerCur <> Prv_PerSav Then
                Prv_Control.Value = Prv_PerCur
                Prv_PerSav = Prv_PerCur
            End If
        End Sub

    End Class

    ''' <summary>
    ''' ToolStripProgressBar
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Cls_ToolStripProgressBar

        ''' <summary>進捗率の前回値</summary>
        Private Prv_PerSav As Integer

        ''' <summary>進捗率の現在値</summary>
        Private Prv_PerCur As Integer

        Protected Prv_Control As ToolStripProgressBar
        Protected Prv_Maximum As Integer = Mod_MCALKEWC.CONST_GRAPH_UNIT_WIDTH
        Protected Prv_Minimum As Integer = 0
        Protected Prv_Value As Integer = 0

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="Arg_Control"></param>
        ''' <remarks></remarks>
        Public Sub New(ByRef Arg_Control As ToolStripProgressBar)
            Prv_Control = Arg_Control
            Prv_Control.Minimum = 0
            ' Here the control range is set from CONST_GRAPH_UNIT_WIDTH, not from the width, and
            ' Refresh scales to a literal 100 to match it.
            Prv_Control.Maximum = CONST_GRAPH_UNIT_WIDTH

            Prv_Control.Value = Prv_Control.Minimum
        End Sub

        ''' <summary>
        ''' 最大値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Maximum() As Integer
            Get
                Return Prv_Maximum
            End Get
            Set(ByVal value As Integer)
                Prv_Maximum = value
            End Set
        End Property

        ''' <summary>
        ''' 最小値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Minimum() As Integer
            Get
                Return Prv_Minimum
            End Get
            Set(ByVal value As Integer)
                Prv_Minimum = value
            End Set
        End Property

        ''' <summary>
        ''' 値
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Value() As Integer
            Get
                Return Prv_Value
            End Get
            Set(ByVal value As Integer)

                ' Same clamping as Cls_ProgressBar. Every set refreshes.
                If value < Prv_Minimum Then
                    value = Prv_Minimum
                End If

                If value > Prv_Maximum Then
                    value = Prv_Maximum
                End If

                Prv_Value = value

                Refresh()

            End Set
        End Property

        ''' <summary>
        ''' 値 初期化
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Clear()
            Prv_PerSav = -1
            Prv_Value = Prv_Minimum
            Prv_PerCur = 0
            Prv_PerSav = -1
            ' Writes 0 to the control directly instead of through Refresh. Application.DoEvents
            ' processes pending window messages so the strip repaints at once, and other queued UI
            ' events can run inside this call.
            Prv_Control.Value = 0
            Application.DoEvents()

        End Sub

        ''' <summary>
        ''' 制御更新
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Refresh()
            ' Converts the logical value to a whole percentage, so 30 of 120 gives 25. Maximum
            ' must be nonzero.
            Prv_PerCur = CType(Prv_Value / Prv_Maximum * 100, Integer)

            ' Messages are pumped only when the percentage changes, so a full run from 0 to 100
            ' calls DoEvents about a hundred times, whatever the number of Value assignments.
            If Prv_PerCur <> Prv_PerSav Then
                Prv_Control.Value = Prv_PerCur
                Prv_PerSav = Prv_PerCur
                Application.DoEvents()
            End If
        End Sub

    End Class

End Module
