' Builds and saves a graph-selection screen for one wiring setting: a tree of categories and
' subcategories plus a grid of graphs with check boxes. Setting Wiring calls InitializeDisplay,
' which reads the navigation items for the calling MDI form from Env and loads the category keys
' (CAT/SCA) from the wiring ini file into Prv_IniData. It drops navigation items that have no key
' there, builds the tree and sets node checks. It then reloads Prv_IniData with the graph keys to
' fill the grid. Selecting a tree node hides the grid rows outside that category, and
' RefrectSelect writes node and row checks back to the caller's ViewWiringIni under the wiring
' section.
Imports System.IO
Imports CyteVik.Mod_MCALKEWC
Imports Com6315
Imports Com6315.Env

Public Class Usc_FSDLEGRA

    ''' <summary>
    ''' グラフ選択時のグリッド行定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum EditGraph
        ''' <summary>
        ''' The order matches the grid's cells: 0 is the check box, 1 the graph code (the ini key),
        ''' 2 the name, 3 the alias. COUNT (4) sizes the row array that InitializeDisplay passes to
        ''' Rows.Add.
        ''' </summary>
        CHECK = 0           '選択
        GRAPH_CODE
        GRAPH_NAME
        GRAPH_ALIAS
        COUNT
    End Enum

    ''' <summary>
    ''' 結線情報保存ファイル名定数定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CONST_FOLDER_CONF As String = "Conf"
    Public Const CONST_FILE_WIRE_INI_POWER As String = "wiring.ini"
    Public Const CONST_FILE_WIRE_DEF_POWER As String = "wiring.def"
    ''' <summary>
    ''' The harmonic names have a {0} placeholder, which is filled with _Wiring, so each wiring has
    ''' its own harmonic file. The power and event files are shared, and the wiring is chosen by
    ''' section inside them.
    ''' </summary>
    Public Const CONST_FILE_WIRE_INI_HARMONIC As String = "wiring_harmonic_{0}.ini"
    Public Const CONST_FILE_WIRE_DEF_HARMONIC As String = "wiring_harmonic_{0}.def"
    Public Const CONST_FILE_WIRE_INI_EVENT As String = "wiring_event.ini"
    Public Const CONST_FILE_WIRE_DEF_EVENT As String = "wiring_event.def"

    ''' <summary>
    ''' メインフォーム引継ぎ
    ''' </summary>
    ''' <remarks></remarks>
    Protected _CallMdi As Object

    ''' <summary>
    ''' 種別コード引継ぎ
    ''' </summary>
    ''' <remarks></remarks>
    Protected _Category As String

    ''' <summary>
    ''' 種別コード引継ぎ
    ''' </summary>
    ''' <remarks></remarks>
    Protected _SubCategoryCode As String

    ''' <summary>
    ''' 接続情報引継ぎ
    ''' </summary>
    ''' <remarks></remarks>
    Protected _Wiring As String = ""

    Protected Ary_DataFile() As Cls_CSALWIRI = {}

    ''' <summary>
    ''' Entries from the last file load, kept only from the section named _Wiring. LoadFromFile and
    ''' LoadFromFileCateAll reset it before reading, so it holds either graph keys or CAT/SCA keys,
    ''' never both.
    ''' </summary>
    Dim Prv_IniData() As Struct_IniItem = {}	'Iniファイル情報
    ''' <summary>
    ''' The number of filled entries in Prv_IniData. It is grown in step with the array, so it
    ''' always equals the array length after a load.
    ''' </summary>
    Dim Prv_CntData As Integer	'項目数

    ''' <summary>
    ''' CallerMdiの引継ぎ用プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CallMdi() As Object
        Get
            Return _CallMdi
        End Get
        Set(ByVal value As Object)
            _CallMdi = value
        End Set
    End Property

    ''' <summary>
    ''' 種別コードの引継ぎ用プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Category() As String
        Get
            Return _Category
        End Get
        Set(ByVal value As String)
            _Category = value
        End Set
    End Property

    Public Property SubCategoryCode() As String
        Get
            Return _SubCategoryCode
        End Get
        Set(ByVal value As String)
            _SubCategoryCode = value
        End Set
    End Property

    ''' <summary>
    ''' 結線情報の引継ぎ用プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Wiring() As String
        Get
            Return _Wiring
        End Get
        Set(ByVal value As String)
            _Wiring = value
            ' Assigning the wiring rebuilds the whole display from the saved (non-default) state,
            ' so CallMdi must already be set; InitializeDisplay reads its Name and ViewWiringIni.
            InitializeDisplay(False)

        End Set
    End Property

    ''' <summary>
    ''' With Arg_DefSet False, check states come from the caller's ViewWiringIni. With True, they
    ''' come from the WiringDef object for the caller (power, event or harmonic). Node checks
    ''' default to "False" when a key is absent, and grid rows default to "True".
    ''' </summary>
    Public Sub InitializeDisplay(ByVal Arg_DefSet As Boolean)
        Dim ItemParam() As String
        Dim ItemParams() As String
        Dim strDefaultResult() As String = Nothing
        Dim strTempResult() As String
        Dim Dic As Dictionary(Of String, String) = Nothing
        Dim chk_delete As Boolean = True
        Dim rtnCnt As Integer

        Dim Index As Integer
        Dim Node As TreeNode
        Dim NodeKey As String
        Dim NodeCode As String
        Dim i As Integer
        Dim GraphName As String
        Dim GraphAlias As String
        Dim Key As String
        Dim CallerMdiName As String


        ' With an empty wiring nothing is rebuilt, and the tree and grid keep whatever they showed
        ' before.
        If _Wiring <> "" Then

            ReDim ItemParams(-1)

            ' Only the three caller names below are handled. The even/odd check menu items are
            ' shown only for the harmonic caller.
            CallerMdiName = _CallMdi.Name.ToString
            If CallerMdiName = "Mdi_FSVWMAIN" Then
                rtnCnt = Env.GetKeyValueArray("EditGraphNaviPower", ItemParams)
                Dic = Env.DicSubCategoryAlias
                Cms_EditGraph.Items("Tlb_CheckNoEven").Visible = False
                Cms_EditGraph.Items("Tlb_CheckEven").Visible = False

            ElseIf CallerMdiName = "Mdi_FSEVMAIN" Then
                rtnCnt = Env.GetKeyValueArray("EditGraphNaviEvent", ItemParams)
                Dic = Env.DicSubCategoryAliasEvent
                Cms_EditGraph.Items("Tlb_CheckNoEven").Visible = False
                Cms_EditGraph.Items("Tlb_CheckEven").Visible = False

            ElseIf CallerMdiName = "Mdi_FSHMMAIN" Then
                Dim ItemParamsErr() As String = Nothing
                rtnCnt = Env.GetKeyValueArray("EditGraphNaviHarmonic", ItemParams)
                '項目エラー削除する場合
                ReDim ItemParamsErr(ItemParams.GetUpperBound(0) - 1)
                Array.Copy(ItemParams, 0, ItemParamsErr, 0, 1)
                Array.Copy(ItemParams, 2, ItemParamsErr, 1, ItemParams.GetUpperBound(0) - 1)
                ReDim ItemParams(ItemParamsErr.GetUpperBound(0))
                ItemParams = ItemParamsErr

                ' This removes the last element. Continuing the example, [a,c,d,e] becomes
                ' [a,c,d]: the first three elements are copied, and the second copy has a count of
                ' zero. rtnCnt is then reset to the shortened length.
                ReDim ItemParamsErr(ItemParams.GetUpperBound(0) - 1)
                Array.Copy(ItemParams, 0, ItemParamsErr, 0, ItemParams.Length - 1)
                Array.Copy(ItemParams, ItemParams.Length, ItemParamsErr, ItemParams.Length - 1, ItemParams.GetUpperBound(0) - (ItemParams.Length - 1))
                ReDim ItemParams(ItemParamsErr.GetUpperBound(0))
                ItemParams = ItemParamsErr
                rtnCnt = ItemParams.Length
                Dic = Env.DicSubCategoryAliasHarmonic
                Cms_EditGraph.Items("Tlb_CheckNoEven").Visible = True
                Cms_EditGraph.Items("Tlb_CheckEven").Visible = True
            End If

            If _Wiring <> "" Then
                ' This loads only the CAT/SCA keys of this wiring's section, so the loop below can
                ' test each navigation item against them.
                LoadFromFileWiring("CATEONLY")
            End If


            ' The For bound is evaluated once, but rtnCnt shrinks as items are removed. The guard
            ' on the next line stops the loop once i reaches the reduced count.
            For i = 0 To rtnCnt - 1

                If i >= rtnCnt Then Exit For
                ItemParam = ItemParams(i).Split(",")
                ' The last item is never filtered. After a removal it is still at rtnCnt - 1, so
                ' it always stays in the list.
                If i < rtnCnt - 1 Then

                    ' chk_delete ends True only if some loaded key equals the item's first field.
                    ' If Prv_CntData is 0 the loop does not run, chk_delete keeps its earlier
                    ' value, and no item is removed.
                    For Index = 0 To Prv_CntData - 1
                        chk_delete = True

                        '結線定義にあるか
                        If Prv_IniData(Index).Key.ToString = ItemParam(0) Then

                            chk_delete = True
                            Exit For
                        End If

                        '結線定義に無いとき
                        chk_delete = False

                    Next
                    If chk_delete = False Then
                        ' Item i is removed by copying the parts before and after it. i and rtnCnt
                        ' are then decremented, so the element that moved into slot i is tested
                        ' next.
                        ReDim strTempResult(ItemParams.GetUpperBound(0) - 1)
                        Array.Copy(ItemParams, 0, strTempResult, 0, i)
                        Array.Copy(ItemParams, i + 1, strTempResult, i, ItemParams.GetUpperBound(0) - i)
                        ReDim ItemParams(strTempResult.GetUpperBound(0))
                        ItemParams = strTempResult
                        i = i - 1
                        rtnCnt = rtnCnt - 1
                        Continue For
                    End If
                End If


                ' For items with at least four fields, the display text in field 2 is replaced by
                ' the alias looked up in the caller's subcategory dictionary, keyed by field 3.
                ' The current text is passed as the third argument.
                If ItemParam.Length > 3 Then
                    ItemParam(2) = DicValue(Dic, ItemParam(3), ItemParam(2))
                    ItemParams(i) = String.Join(",", ItemParam)
                End If

            Next

            ArrayToTreeViewWithAll(Trv_EditGraphNavi, ItemParams)

            For Each Node In GetAllNodes(Trv_EditGraphNavi.Nodes)

                NodeKey = Node.Name.ToString
                NodeCode = Mid(NodeKey, 1, 3)

                If NodeCode = "CAT" OrElse NodeCode = "SCA" Then

                    If Arg_DefSet = False Then
                        ' The stored string, such as "True" or "False", is converted implicitly to
                        ' Boolean. Only nodes whose names start with CAT or SCA carry a check
                        ' state.
                        Node.Checked = CallMdi.ViewWiringIni.GetValue(_Wiring, NodeKey, "False")
                    Else

                        Select Case _CallMdi.name.ToString
                            Case "Mdi_FSVWMAIN"
                                Node.Checked = WiringDefPower.GetValue(_Wiring, NodeKey, "False")
                            Case "Mdi_FSEVMAIN"
                                Node.Checked = WiringDefEvent.GetValue(_Wiring, NodeKey, "False")
                            Case "Mdi_FSHMMAIN"
                                Node.Checked = WiringDefHarmonic.GetValue(_Wiring, NodeKey, "False")
                        End Select

                    End If
                End If
            Next Node

            '選択行クリア
            Dgr_EditGraph.RowCount = 0

            If _Wiring <> "" Then
                ' Prv_IniData is reloaded, this time with only the graph keys (non-CAT/SCA) of
                ' this section. Each one becomes a grid row, in the order it appears in the file.
                LoadFromFileWiring("")
            End If

            ' This reuses ItemParam as one grid row of four cells, indexed as in EditGraph.
            ReDim ItemParam(EditGraph.COUNT - 1)

            For i = 0 To Prv_CntData - 1
                GraphName = ""
                GraphAlias = ""
                Key = Prv_IniData(i).Key.ToString

                If Arg_DefSet = False Then
                    ' Graph rows default to checked when no value is stored, while tree nodes
                    ' default to unchecked.
                    ItemParam(0) = CallMdi.ViewWiringIni.GetValue(_Wiring, Key, "True")
                Else
                    Select Case _CallMdi.Name.ToString
                        Case "Mdi_FSVWMAIN"
                            ItemParam(0) = WiringDefPower.GetValue(_Wiring, Key, "True")
                        Case "Mdi_FSEVMAIN"
                            ItemParam(0) = WiringDefEvent.GetValue(_Wiring, Key, "True")
                        Case "Mdi_FSHMMAIN"
                            ItemParam(0) = WiringDefHarmonic.GetValue(_Wiring, Key, "True")
                    End Select
                End If


                ItemParam(1) = Key

                Select Case _CallMdi.Name.ToString
                    Case "Mdi_FSVWMAIN"
                        ' The name and alias come from the dictionaries for the caller type, keyed
                        ' by the graph code read from the ini file.
                        GraphName = Env.DicGraphName(Key)
                        GraphAlias = Env.DicGraphAlias(Key)
                    Case "Mdi_FSEVMAIN"
                        GraphName = Env.DicGraphNameEvent(Key)
                        GraphAlias = Env.DicGraphAliasEvent(Key)
                    Case "Mdi_FSHMMAIN"
                        GraphName = Env.DicGraphNameHarmonic(Key)
                        GraphAlias = Env.DicGraphAliasHarmonic(Key)
                End Select

                ItemParam(2) = GraphName
                ItemParam(3) = GraphAlias
                Index = Dgr_EditGraph.Rows.Add(ItemParam)

                ' The check cell is set explicitly as a Boolean, because the value passed to
                ' Rows.Add was a string.
                Dgr_EditGraph.Rows(Index).Cells("Clm_Chk").Value = CBool(ItemParam(0))

            Next

            ' The subcategory node is selected when a code was passed in; otherwise the ALL node
            ' is selected.
            If _SubCategoryCode <> "" Then
                SelectNode(Trv_EditGraphNavi, _SubCategoryCode)
            Else
                SelectNode(Trv_EditGraphNavi, "ALL")
            End If

        End If

    End Sub

    ''' <summary>
    ''' 画面データの再表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefrectSelect()

        ' Saves all state into the caller's ViewWiringIni under the section _Wiring: first the
        ' CAT/SCA node checks, then each grid row's check. These are the same keys
        ' InitializeDisplay reads with Arg_DefSet False.
        Dim Index As Integer

        Dim Node As TreeNode
        Dim NodeKey As String
        Dim NodeCode As String

        For Each Node In GetAllNodes(Trv_EditGraphNavi.Nodes)

            NodeKey = Node.Name.ToString
            NodeCode = Mid(NodeKey, 1, 3)
            If NodeCode = "CAT" OrElse NodeCode = "SCA" Then
                CallMdi.ViewWiringIni.SetValue(_Wiring, NodeKey, Node.Checked.ToString)
            End If

        Next Node

        With Dgr_EditGraph
            For Index = 0 To .RowCount - 1
                ' Cell 1 holds the graph code and cell 0 the check value. Its ToString gives
                ' "True" or "False", which converts back to Boolean when the display is rebuilt.
                NodeKey = .Rows(Index).Cells(1).Value.ToString
                CallMdi.ViewWiringIni.SetValue(_Wiring, NodeKey, .Rows(Index).Cells(0).Value.ToString)
            Next Index
        End With

    End Sub

    ''' <summary>
    ''' Rows are filtered by the prefix of the selected node's name. CAT and SCA compare each row's
    ''' graph code through the caller's category or subcategory dictionary, ALL shows every row, and
    ''' any other prefix leaves visibility unchanged.
    ''' </summary>
    Private Sub Trv_EditGraphNavi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Trv_EditGraphNavi.AfterSelect
        '選択された親ノードに属する子ノードを表示し、それ以外を非表示とする
        Dim Dic As Dictionary(Of String, String) = Nothing

        If Trv_EditGraphNavi.SelectedNode Is Nothing = False Then
            '選択されているのはそれぞれノードはタイトル or 小分類の実キー

            Dim CntIndex As Integer
            Dim NodeKey As String
            Dim NodeCode As String
            Dim Key As String
            Dim CallerMdiName As String

            Key = Trv_EditGraphNavi.SelectedNode.Name.ToString
            NodeCode = Mid(Key, 1, 3)
            If NodeCode = "CAT" Then
                '大分類項目が選択されている

                For CntIndex = 0 To Dgr_EditGraph.Rows.Count - 1

                    NodeKey = Dgr_EditGraph.Rows(CntIndex).Cells(1).Value.ToString

                    CallerMdiName = _CallMdi.name.ToString
                    If CallerMdiName = "Mdi_FSVWMAIN" Then
                        Dic = Env.DicGraphCategory

                    ElseIf CallerMdiName = "Mdi_FSHMMAIN" Then
                        Dic = Env.DicGraphCategoryHarmonic

                    ElseIf CallerMdiName = "Mdi_FSEVMAIN" Then
                        Dic = Env.DicGraphCategoryEvent
                    End If

                    ' "***" is passed as the third argument. It can never equal a key that starts
                    ' with "CAT", so a graph code not in the dictionary cannot match the selected
                    ' node.
                    If DicValue(Dic, NodeKey, "***") = Key Then

                        Dgr_EditGraph.Rows(CntIndex).Visible = True
                    Else
                        Dgr_EditGraph.Rows(CntIndex).Visible = False
                    End If

                Next CntIndex

            ElseIf NodeCode = "SCA" Then
                '小分類項目が選択されている
                For CntIndex = 0 To Dgr_EditGraph.Rows.Count - 1

                    NodeKey = Dgr_EditGraph.Rows(CntIndex).Cells(1).Value.ToString
                    CallerMdiName = _CallMdi.name.ToString
                    If CallerMdiName = "Mdi_FSVWMAIN" Then
                        Dic = Env.DicGraphSubCategory

                    ElseIf CallerMdiName = "Mdi_FSHMMAIN" Then
                        Dic = Env.DicGraphSubCategoryHarmonic

                    ElseIf CallerMdiName = "Mdi_FSEVMAIN" Then
                        Dic = Env.DicGraphSubCategoryEvent
                    End If
                    If DicValue(Dic, NodeKey, "***") = Key Then

                        Dgr_EditGraph.Rows(CntIndex).Visible = True
                    Else
                        Dgr_EditGraph.Rows(CntIndex).Visible = False
                    End If
                Next CntIndex

            ElseIf NodeCode = "ALL" Then
                ' ALL makes every row visible, so the check-all and even/odd actions cover the
                ' whole grid again.
                For CntIndex = 0 To Dgr_EditGraph.Rows.Count - 1
                    Dgr_EditGraph.Rows(CntIndex).Visible = True
                Next CntIndex
            End If

        End If

    End Sub

    Private Sub Tlb_CheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tlb_CheckAll.Click

        Fnc_SetCheckGraph(True)

    End Sub

    Private Sub Tlb_UnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tlb_UnCheckAll.Click

        Fnc_SetCheckGraph(False)

    End Sub

    Private Sub Tlb_CheckEvenOrNo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tlb_CheckEven.Click, Tlb_CheckNoEven.Click

        Dim obj As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Name As String
        Name = obj.Name
        If Name = "Tlb_CheckEven" Then
            Fnc_SetCheckEven(True)
        ElseIf Name = "Tlb_CheckNoEven" Then
            Fnc_SetCheckEven(False)
        End If
    End Sub

    ''' <summary>
    ''' Only visible rows change, so after a category is selected, check-all and uncheck-all affect
    ''' just the graphs of that category.
    ''' </summary>
    Private Sub Fnc_SetCheckGraph(ByVal Arg_Check As Boolean)

        Dim Index As Integer

        For Index = 0 To Dgr_EditGraph.Rows.Count - 1
            If Dgr_EditGraph.Rows(Index).Visible = True Then
                Dgr_EditGraph.Rows(Index).Cells(0).Value = Arg_Check
            End If
        Next Index

    End Sub

    ''' <summary>
    ''' Visible rows are checked alternately by their position in the whole grid. Hidden rows still
    ''' count toward even and odd. Example with Arg_Check True: the rows at indexes 1 and 3 become
    ''' True, and those at 0 and 2 become False. With Arg_Check False the pattern is reversed.
    ''' </summary>
    Private Sub Fnc_SetCheckEven(ByVal Arg_Check As Boolean)

        Dim Index As Integer
        Dim OddNoCheck As Boolean = False
        If Arg_Check = False Then
            OddNoCheck = True
        End If

        For Index = 0 To Dgr_EditGraph.Rows.Count - 1
            If Dgr_EditGraph.Rows(Index).Visible = True Then
                If (Index + 1) Mod 2 = 0 Then
                    Dgr_EditGraph.Rows(Index).Cells(0).Value = Arg_Check
                Else
                    Dgr_EditGraph.Rows(Index).Cells(0).Value = OddNoCheck
                End If

            End If
        Next Index

    End Sub

    ''' <summary>
    ''' The path is MyDocuments, then CurrentPath, then Conf, then the caller's .ini file name.
    ''' "CATEONLY" loads category keys; any other value loads graph keys.
    ''' </summary>
    Private Sub LoadFromFileWiring(Optional ByVal Arg_Param As String = "")
        Dim strDefaultResult() As String = {}
        Dim MyDefaultFile As String
        Dim ex As Exception
        Dim MyDefaultDir() As String = { _
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _
                IO.Path.DirectorySeparatorChar, _
                CurrentPath, _
                IO.Path.DirectorySeparatorChar, _
                Usc_FSDLEGRA.CONST_FOLDER_CONF _
                }

        MyDefaultFile = String.Concat(MyDefaultDir)
        Select Case _CallMdi.Name.ToString
            Case "Mdi_FSVWMAIN"
                MyDefaultFile = MyDefaultFile & _
                                IO.Path.DirectorySeparatorChar & _
                                CONST_FILE_WIRE_INI_POWER

            Case "Mdi_FSEVMAIN"
                MyDefaultFile = MyDefaultFile & _
                                IO.Path.DirectorySeparatorChar & _
                                CONST_FILE_WIRE_INI_EVENT

            Case "Mdi_FSHMMAIN"
                ' Example: with _Wiring "3P4W" the harmonic file name is wiring_harmonic_3P4W.ini.
                MyDefaultFile = MyDefaultFile & _
                                IO.Path.DirectorySeparatorChar & _
                                String.Format(CONST_FILE_WIRE_INI_HARMONIC, _Wiring)

        End Select

        ' Both loaders reset Prv_IniData before they open the file. If the file cannot be read,
        ' the count stays 0 and the only sign of failure is the message box below.
        Try
            If Arg_Param = "CATEONLY" Then
                LoadFromFileCateAll(MyDefaultFile)
            Else
                LoadFromFile(MyDefaultFile)
            End If

        Catch ex


            MessageBox.Show(My.Resources.EnvLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Reads a UTF-16 (Encoding.Unicode) ini file line by line. It keeps entries only from the
    ''' section whose name equals _Wiring, and only keys that do not start with CAT or SCA.
    ''' Exceptions are rethrown to the caller.
    ''' </summary>
    Protected Sub LoadFromFile(ByVal Arg_FileName As String)
        '---------------------------------------------------------------------------
        '機能：初期値ファイルから初期値を取得する
        '引数：Arg_FileName ⇒ 読込ファイル名
        'デリゲート元: _CallMdi ⇒ 呼ばれたMDIフォーム
        '      :       _Wiring ⇒ 接続情報

        '戻値：なし
        '---------------------------------------------------------------------------
        Dim ItmValue() As String = New String(2 - 1) {}
        Dim ItmDefault() As String = Nothing

        ' Reset first, so a failed or empty read leaves no entries from an earlier load.
        Prv_IniData = New Struct_IniItem(-1) {}		'Inifファイル情報初期化
        Prv_CntData = 0

        Dim SectionName As String
        Dim DataInfo As String
        Dim HyphenIndex As Integer
        Dim Wiring As String

        SectionName = ""

        '結線ファイル(初期値)を読み込む
        Try
            DataInfo = My.Computer.FileSystem.ReadAllText(Arg_FileName, System.Text.Encoding.Unicode)
            Using Rd As New StreamReader(Arg_FileName, System.Text.Encoding.Unicode)
                Do Until Rd.EndOfStream
                    Wiring = Trim(Rd.ReadLine)
                    If Wiring <> "" Then
                        HyphenIndex = Wiring.IndexOf("="c)
                        ' A line without "=" is treated as a section header. Its first and last
                        ' characters are dropped, so "[X]" gives the section "X".
                        If HyphenIndex < 0 Then
                            'セクション項目
                            SectionName = Mid(Wiring, 2, Wiring.Length - 2)
                        Else

                            'アイテム項目
                            If SectionName = _Wiring AndAlso Mid(Wiring, 1, 3) <> "CAT" AndAlso _
                                Mid(Wiring, 1, 3) <> "SCA" Then

                                ReDim Preserve Prv_IniData(Prv_CntData)

                                Prv_IniData(Prv_CntData).Section = SectionName
                                ' IndexOf is zero-based and Mid is one-based. For "G001=True",
                                ' IndexOf gives 4, so the key is "G001" and the value is "True"
                                ' (from position 6). Any later "=" stays in the value.
                                Prv_IniData(Prv_CntData).Key = Mid(Wiring, 1, HyphenIndex)
                                Prv_IniData(Prv_CntData).Value = Mid(Wiring, HyphenIndex + 2)
                                Prv_CntData = Prv_CntData + 1
                            End If
                        End If
                    End If
                Loop

            End Using
        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Parses the file the same way as LoadFromFile but keeps the opposite set: only CAT/SCA keys
    ''' from the _Wiring section. InitializeDisplay uses these to decide which navigation items
    ''' remain.
    ''' </summary>
    Protected Sub LoadFromFileCateAll(ByVal Arg_FileName As String)
        '---------------------------------------------------------------------------
        '機能：初期値ファイルから初期値を取得する
        '引数：Arg_FileName ⇒ 読込ファイル名
        'デリゲート元: _CallMdi ⇒ 呼ばれたMDIフォーム
        '      :       _Wiring ⇒ 接続情報

        '戻値：なし
        '---------------------------------------------------------------------------
        Dim ItmValue() As String = New String(2 - 1) {}
        Dim ItmDefault() As String = Nothing

        Prv_IniData = New Struct_IniItem(-1) {}		'Inifファイル情報初期化
        Prv_CntData = 0

        Dim SectionName As String
        Dim DataInfo As String
        Dim HyphenIndex As Integer
        Dim Wiring As String

        SectionName = ""

        '結線ファイル(初期値)を読み込む
        Try
            DataInfo = My.Computer.FileSystem.ReadAllText(Arg_FileName, System.Text.Encoding.Unicode)
            Using Rd As New StreamReader(Arg_FileName, System.Text.Encoding.Unicode)
                Do Until Rd.EndOfStream
                    Wiring = Trim(Rd.ReadLine)
                    If Wiring <> "" Then
                        HyphenIndex = Wiring.IndexOf("="c)
                        If HyphenIndex < 0 Then
                            'セクション項目
                            SectionName = Mid(Wiring, 2, Wiring.Length - 2)
                        Else
                            'アイテム項目
                            If SectionName = _Wiring AndAlso (Mid(Wiring, 1, 3) = "CAT" Or _
                                Mid(Wiring, 1, 3) = "SCA") Then

                                ReDim Preserve Prv_IniData(Prv_CntData)

                                Prv_IniData(Prv_CntData).Section = SectionName
                                Prv_IniData(Prv_CntData).Key = Mid(Wiring, 1, HyphenIndex)
                                Prv_IniData(Prv_CntData).Value = Mid(Wiring, HyphenIndex + 2)
                                Prv_CntData = Prv_CntData + 1
                            End If
                        End If
                    End If
                Loop

            End Using
        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Builds the .def file path in the same folder as the .ini files and loads its graph keys
    ''' through LoadFromFile. A read failure shows the same message box.
    ''' </summary>
    Protected Sub LoadFromDefFile()
        Dim strDefaultResult() As String = {}
        Dim MyDefaultFile As String
        Dim ex As Exception
        Dim MyDefaultDir() As String = { _
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _
                IO.Path.DirectorySeparatorChar, _
                CurrentPath, _
                IO.Path.DirectorySeparatorChar, _
                Usc_FSDLEGRA.CONST_FOLDER_CONF _
                }

        MyDefaultFile = String.Concat(MyDefaultDir)

        ' The caller is matched by MdiName index: 0 selects the power file, 2 the event file and 1
        ' the harmonic file. The harmonic name is formatted with _Wiring.
        If _CallMdi.Name.ToString = MdiName(0) Then
            MyDefaultFile = MyDefaultFile & _
                            IO.Path.DirectorySeparatorChar & _
                            CONST_FILE_WIRE_DEF_POWER

        ElseIf _CallMdi.Name.ToString = MdiName(2) Then
            MyDefaultFile = MyDefaultFile & _
                            IO.Path.DirectorySeparatorChar & _
                            CONST_FILE_WIRE_DEF_EVENT

        ElseIf _CallMdi.Name.ToString = MdiName(1) Then
            MyDefaultFile = MyDefaultFile & _
                            IO.Path.DirectorySeparatorChar & _
                            String.Format(CONST_FILE_WIRE_DEF_HARMONIC, _Wiring)

        End If

        Try
            LoadFromFile(MyDefaultFile)

        Catch ex
            MessageBox.Show(My.Resources.EnvLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' One key=value line from an ini or def file, together with the section it was read from.
    ''' </summary>
    Public Structure Struct_IniItem			'iniファイル項目構造
        Dim Section As String			'セクション名
        Dim Key As String			'キー
        Dim Value As String			'値
    End Structure

End Class
