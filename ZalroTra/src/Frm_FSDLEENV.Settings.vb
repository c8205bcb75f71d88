' Moves the settings held in a Cls_CSALENVI object into this form's controls and writes the edited
' values back. Fnc_EnvToForm fills the path boxes, the power and harmonic grids and trees, the
' real-time combo boxes, the location list, the header and footer logos, the number format
' controls and the culling trackbar. Fnc_FormToEnv reads the same controls and calls SetValue
' section by section. Two pieces of state link the two methods: DtS_Harmonic and Ary_Logo. Both
' are built during loading, the grid event handlers and dialogs below edit them, and saving reads
' them, so Fnc_EnvToForm must run before Fnc_FormToEnv.
Imports System.ComponentModel
Imports System.IO

Imports CyteVik

Partial Public Class Frm_FSDLEENV
    Inherits System.Windows.Forms.Form

#Region "Common Function"

    ''' <summary>環境設定 ==> Form</summary>
    ''' <param name="Arg_Env">環境変更クラス</param>
    Private Sub Fnc_EnvToForm(Arg_Env As Cls_CSALENVI)

        '********************************************************************
        'Form 初期化
        '********************************************************************

        '変数定義
        '========================================
        Dim Str_Element() As String     '設定情報取得配列
        Dim Str_Field() As String       '設定情報取得配列
        Dim intRow As Integer           '行情報
        Dim intCnt As Integer           '取得件数
        Dim objColor As Color           '色情報
        Dim intCount As Integer         '行数カウント
        Dim intHarmonicRow As Integer   '高調波最終行
        Dim rowNavi As DataRow          'テーブル行退避用
        Dim SettingKey As String        'DB検索キー
        Dim SettingValue As String      '設定値
        Dim Arr_Value() As String       '地区ID分割
        Dim comment As String = ""      '設定情報取得配列
        Dim funName As String = ""      '設定情報取得配列

        ' Backs the harmonic grid. Saving reads harmonic aliases and colours from this table, not
        ' from the grid.
        Dim tbl As DataTable            'EditGraphNaviHarmonic用DataTable
        Dim strSplitText() As String    '設定情報取得配列

        '[Path]タブ初期表示
        '========================================
        'PRESET
        Txt_PathPreset.Text = Arg_Env.Path.Preset
        'PC_DATA
        Txt_PathPcData.Text = Arg_Env.Path.PcData
        'SYNC
        Txt_PathSync.Text = Arg_Env.Path.Sync
        'MONITOR
        Txt_PathMonitor.Text = Arg_Env.Path.Monitor

        '[EditGraph]タブ初期表示
        '========================================
        '編集：画面グラフナビ設定
        Str_Element = New String() {}
        ' Each GetKeyValueArray call gets a fresh empty array. The count it returns bounds the
        ' loop that reads that array.
        intCnt = Arg_Env.GetKeyValueArray("EditGraphNaviPower", Str_Element)
        ArrayToTreeViewWithAll(Trv_EditGraphNavi, Str_Element)

        '編集：画面グリッド設定
        Dgr_EditGraph.Dock = DockStyle.Fill
        Str_Element = New String() {}
        ' Each entry is split on "," into fields that match the grid columns. Field 0 is the key
        ' that Fnc_FormToEnv later reads back from cell 0.
        intCnt = Arg_Env.GetKeyValueArray("EditGraphGridPower", Str_Element)
        ' Clears existing rows so that loading twice does not append duplicates.
        Dgr_EditGraph.RowCount = 0
        For intCount = 0 To intCnt - 1
            '配列内容を「,」で分割
            Str_Field = Split(Str_Element(intCount), ",")

            ' Entries with fewer than six fields are skipped without notice, because cells 3 to 5
            ' are coloured below.
            If Str_Field.Count >= 6 Then
                'グリッドに情報設定
                intRow = Dgr_EditGraph.Rows.Add(Str_Field)

                'Red色指定
                objColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Field(3))
                ' The colour is stored as bare hex digits, and "0x" is prefixed so FromHtml reads
                ' it as a hex number. SelectionBackColor is set as well so the colour stays
                ' visible while the cell is selected.
                With Dgr_EditGraph.Rows(intRow).Cells(3).Style
                    .BackColor = objColor
                    .SelectionBackColor = objColor
                End With
                'Blue色指定
                objColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Field(4))
                With Dgr_EditGraph.Rows(intRow).Cells(4).Style
                    .BackColor = objColor
                    .SelectionBackColor = objColor
                End With
                '選択基準線番号色指定
                If Str_Field(5) <> "------" Then
                    ' "------" marks a row with no reference-line colour. That cell gets the
                    ' ButtonFace system colour instead.
                    objColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Field(5))
                Else
                    objColor = System.Drawing.SystemColors.ButtonFace
                End If
                With Dgr_EditGraph.Rows(intRow).Cells(5).Style
                    .BackColor = objColor
                    .SelectionBackColor = objColor
                End With
            End If
        Next

        '編集：画面分類別名称設定
        Dgr_EditCategoryAlias.Dock = DockStyle.Fill
        Str_Element = New String() {}
        intCnt = Arg_Env.GetKeyValueArray("EditCategoryAliasPower", Str_Element)
        Dgr_EditCategoryAlias.RowCount = 0
        For intCount = 0 To intCnt - 1
            '配列内容を「,」で分割
            Str_Field = Split(Str_Element(intCount), ",")

            ' Category alias rows need at least five fields, matching the cells 0 to 4 that
            ' Fnc_FormToEnv joins back together.
            If Str_Field.Count >= 5 Then
                'グリッドに情報設定
                Dgr_EditCategoryAlias.Rows.Add(Str_Field)
            End If
        Next

        '高調波
        DtS_Harmonic = New System.Data.DataSet

        'テーブルインスタンス生成

        tbl = New DataTable()
        'カラムをデータテーブルに設定
        tbl.Columns.Add("KEY", System.Type.GetType("System.String"))
        tbl.Columns.Add("CATEGORY", System.Type.GetType("System.String"))
        tbl.Columns.Add("SUBCATEGORY", System.Type.GetType("System.String"))
        tbl.Columns.Add("DATA_NAME", System.Type.GetType("System.String"))
        tbl.Columns.Add("DATA_ALIAS", System.Type.GetType("System.String"))
        tbl.Columns.Add("COLOR", System.Type.GetType("System.String"))

        'データセットに設定

        DtS_Harmonic.Tables.Add(tbl)
        ' The table is reached later only by index, Tables(0).
        DtS_Harmonic.Tables(0).TableName = "EditGraphNaviHarmonic"

        '編集：画面グリッド設定
        Dgr_EditGraphHarmonic.Dock = DockStyle.Fill
        ' Column 3 carries the colour and stays hidden in this grid.
        Dgr_EditGraphHarmonic.Columns(3).Visible = False
        Str_Element = New String() {}
        intCnt = Arg_Env.GetKeyValueArray("EditGraphGridHarmonic", Str_Element)
        Dgr_EditGraphHarmonic.RowCount = 0

        ' Plain harmonic entries go into both the grid and DtS_Harmonic. No field count is checked
        ' here, so each entry must have at least three fields.
        For intCount = 0 To intCnt - 1
            '配列内容を「,」で分割
            Str_Field = Split(Str_Element(intCount), ",")

            'グリッドに情報設定
            intRow = Dgr_EditGraphHarmonic.Rows.Add(Str_Field)

            '表示行情報２設定
            rowNavi = DtS_Harmonic.Tables(0).NewRow

            'KEY目列
            rowNavi("KEY") = Str_Field(0)
            'CATEGORY列
            rowNavi("CATEGORY") = Mod_MCALKEWC.DicValue(Env.DicGraphCategoryHarmonic, "AVG_01" & Str_Field(0), "***")
            'SUBCATEGORY
            rowNavi("SUBCATEGORY") = Mod_MCALKEWC.DicValue(Env.DicGraphSubCategoryHarmonic, "AVG_01" & Str_Field(0), "***")
            'DATA_NAME
            rowNavi("DATA_NAME") = Str_Field(1)
            'DATA_ALIAS列
            rowNavi("DATA_ALIAS") = Str_Field(2)
            'COLOR列
            rowNavi("COLOR") = ""
            'テーブルに行を追加
            DtS_Harmonic.Tables(0).Rows.Add(rowNavi)
            ' AcceptChanges marks each loaded row as unchanged. Edits made later in
            ' Dgr_EditGraphHarmonic_CellEndEdit then show as modifications.
            DtS_Harmonic.Tables(0).AcceptChanges()

        Next intCount

        '色情報
        intHarmonicRow = intRow

        '編集：画面グリッド設定
        Str_Element = New String() {}
        ' Colour entries are appended after the plain entries. Fnc_FormToEnv relies on that order
        ' when it splits the table at CONST_DISPNAME_HARMONIC.
        intCnt = Arg_Env.GetKeyValueArray("EditGraphGridHarmonicColor", Str_Element)
        Dgr_EditGraphHarmonic.RowCount = 0

        For intCount = 0 To intCnt - 1
            '配列内容を「,」で分割
            Str_Field = Split(Str_Element(intCount), ",")

            'グリッドに情報設定
            intRow = Dgr_EditGraphHarmonic.Rows.Add(Str_Field)

            '表示行情報２設定
            rowNavi = DtS_Harmonic.Tables(0).NewRow

            'KEY目列
            rowNavi("KEY") = Str_Field(0)
            'CATEGORY列
            rowNavi("CATEGORY") = "CATE_DISPNAME_JISUU"
            'SUBCATEGORY
            rowNavi("SUBCATEGORY") = ""
            'DATA_NAME
            rowNavi("DATA_NAME") = Str_Field(1)
            'DATA_ALIAS列
            rowNavi("DATA_ALIAS") = Str_Field(2)
            'COLOR列
            'color情報

            'Red色指定
            objColor = System.Drawing.ColorTranslator.FromHtml("0x" & Str_Field(3))
            With Dgr_EditGraphHarmonic.Rows(intRow).Cells(3).Style
                .BackColor = objColor
                .SelectionBackColor = objColor
            End With
            ' Keeps the raw hex text without "0x", so the save writes back the same form that was
            ' loaded.
            rowNavi("COLOR") = Str_Field(3)
            'テーブルに行を追加
            DtS_Harmonic.Tables(0).Rows.Add(rowNavi)
            DtS_Harmonic.Tables(0).AcceptChanges()
        Next intCount


        '編集：画面高調波ナビ設定
        Str_Element = New String() {}
        Erase strSplitText
        ' The first entry of this section is dropped before the tree is built. For example, four
        ' entries (upper bound 3) give a three-element strSplitText holding entries 1 to 3.
        intCnt = Arg_Env.GetKeyValueArray("EditGraphNaviHarmonic", Str_Element)

        ReDim strSplitText(Str_Element.GetUpperBound(0) - 1)

        '配列の内容を文字列に変換
        Array.Copy(Str_Element, 0, strSplitText, 0, 0)
        Array.Copy(Str_Element, 1, strSplitText, 0, Str_Element.GetUpperBound(0))

        ReDim Str_Element(strSplitText.GetUpperBound(0))
        Str_Element = strSplitText

        ' Keeps the count in step with the entry that was dropped.
        intCnt = intCnt - 1

        '編集：画面グラフナビ設定(高調波用)
        ArrayToTreeView(Trv_EditGraphNaviHarmonic, Str_Element)

        '編集：画面分類別名称設定
        Dgr_EditCategoryAliasHarmonic.Dock = DockStyle.Fill
        Str_Element = New String() {}
        ' Loaded the same way as the power category aliases, with the same five-field minimum.
        intCnt = Arg_Env.GetKeyValueArray("EditCategoryAliasHarmonic", Str_Element)
        Dgr_EditCategoryAliasHarmonic.RowCount = 0
        For intCount = 0 To intCnt - 1
            '配列内容を「,」で分割
            Str_Field = Split(Str_Element(intCount), ",")
            If Str_Field.Count >= 5 Then
                'グリッドに情報設定
                Dgr_EditCategoryAliasHarmonic.Rows.Add(Str_Field)
            End If
        Next

        '８－４）［実況］リスト表示間隔 (1分 5分 10分 15分 30分 60分)
        Trb_AutoPlayCurPos.Value = CInt(Arg_Env.GetValue("AutoPlayCurPos", "Value", "7"))

        '編集：画面実況間隔リスト設定
        Str_Element = New String() {}
        ' ArrayToCombobox fills the list, and IndexOfCombobox looks up the stored key to restore
        ' the selection. On save, SelectedComboKey reads the key back out.
        intCnt = Arg_Env.GetKeyValueArray("EditRealIntervalList", Str_Element)
        ArrayToCombobox(Cmb_EditRealInterval, Str_Element)
        SettingKey = Arg_Env.GetValue("EditRealInterval", "Value", "1")
        ' "1" is passed as the GetValue default for this setting. The graph display count below is
        ' passed "50" the same way.
        Cmb_EditRealInterval.SelectedIndex = IndexOfCombobox(Cmb_EditRealInterval, SettingKey)

        '編集：画面実況グラフ表示数リスト設定
        Str_Element = New String() {}
        intCnt = Arg_Env.GetKeyValueArray("EditRealGraphDisplayList", Str_Element)
        ArrayToCombobox(Cmb_EditRealGraphDisplay, Str_Element)
        SettingKey = Arg_Env.GetValue("EditRealGraphDisplay", "Value", "50")
        Cmb_EditRealGraphDisplay.SelectedIndex = IndexOfCombobox(Cmb_EditRealGraphDisplay, SettingKey)

        '编集：地区名のリスト設定
        With Dgr_LocationList

            Str_Element = New String() {}
            ' Each entry is "ID1-ID2,Name". For example, "12-3,North" splits into fields "12-3"
            ' and "North", and the ID part splits on "-" into grid cells "12" and "3".
            intCnt = Arg_Env.GetKeyValueArray("LocationInfo", Str_Element)
            .RowCount = 0
            For intCount = 0 To intCnt - 1
                '配列内容を「,」で分割
                Str_Field = Split(Str_Element(intCount), ",")

                If Str_Field.Count >= 2 Then
                    Arr_Value = Str_Field(0).Split("-"c)
                    ' Saving joins cells 0 and 1 again with "-", rebuilding the same key.
                    .Rows.Add(Arr_Value(0), Arr_Value(1), Str_Field(1))
                End If
            Next

        End With

        '[ControlItem]タブ初期表示
        '========================================
        'UserLogo
        Str_Element = New String() {}
        ' Logo slots are taken in entry order: 0 to 2 are header left, centre and right, and 3 to
        ' 5 are footer left, centre and right.
        intCnt = Arg_Env.GetKeyValueArray("UserLogo", Str_Element)
        For intCount = 0 To intCnt - 1

            Str_Field = Split(Str_Element(intCount), ",")

            ' Pads short entries so fields 1 and 2 can always be read. The added elements are
            ' Nothing, which String.IsNullOrEmpty treats as empty.
            If Str_Field.Length < 3 Then
                ReDim Preserve Str_Field(2)
            End If

            SettingKey = Str_Field(1)
            SettingValue = Str_Field(2)

            ' Ary_Logo keeps "name,value" per slot. Fnc_FormToEnv writes it back and also uses it
            ' to rebuild Env.DicLogoImage.
            Ary_Logo(intCount) = SettingKey & "," & SettingValue

            '部位で分岐
            Select Case intCount

                Case 0
                    'ヘッダーLichtTeil
                    Txt_HeadImg_L.Text = SettingKey

                    ' An image is loaded only when the slot has a name. An empty slot just shows
                    ' an empty text box.
                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_HeadImg_L)
                    End If

                Case 1
                    'ヘッダーMitte
                    Txt_HeadImg_C.Text = SettingKey

                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_HeadImg_C)
                    End If

                Case 2
                    'ヘッダーRechTeil
                    Txt_HeadImg_R.Text = SettingKey

                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_HeadImg_R)
                    End If

                Case 3
                    'フッダーLichtTeil
                    Txt_FootImg_L.Text = SettingKey

                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_FootImg_L)
                    End If

                Case 4
                    'フッダーMitte
                    Txt_FootImg_C.Text = SettingKey

                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_FootImg_C)
                    End If

                Case 5
                    'フッダーRechTeil
                    Txt_FootImg_R.Text = SettingKey

                    If Not String.IsNullOrEmpty(SettingKey) Then
                        Fnc_SetLogoImage(SettingValue, intCount, Pic_FootImg_R)
                    End If

            End Select

        Next intCount

        'ControlItem表示/非表示
        If SettingDisplayControlItem = True Then
            ' Whether the ControlItem group shows depends only on SettingDisplayControlItem, not
            ' on any loaded value.
            Grp_ControlItem.Visible = True
        Else
            Grp_ControlItem.Visible = False
        End If

        '編集：リスト数値フォーマットリスト設定
        Str_Element = New String() {}
        intCnt = Arg_Env.GetKeyValueArray("ListNumberFormatList", Str_Element)
        ArrayToCombobox(Cmb_ListNumberFormat, Str_Element)
        SettingKey = Arg_Env.GetValue("Setting", "ListNumberFormat", "0")
        Cmb_ListNumberFormat.SelectedIndex = IndexOfCombobox(Cmb_ListNumberFormat, SettingKey)

        '編集：桁数選択
        Str_Element = New String() {}
        intCnt = Arg_Env.GetKeyValueArray("ListNumberOfDigits", Str_Element)
        ArrayToCombobox(Cmb_NumberOfDigits, Str_Element)
        SettingKey = Arg_Env.GetValue("Setting", "NumberOfDigits", "0")
        ' After this selection is restored, Fnc_Sync_Cmb_ListNumberFormat runs. It sets whether
        ' this digits combo is enabled from the format selection restored above.
        Cmb_NumberOfDigits.SelectedIndex = IndexOfCombobox(Cmb_NumberOfDigits, SettingKey)

        'リスト数値フォーマットプロパティの値比較
        Fnc_Sync_Cmb_ListNumberFormat()

        '間引き
        Trb_Culling.Value = CInt(Arg_Env.GetValue("Setting", "Culling", "0"))

    End Sub

    ''' <summary>環境設定 <== Form</summary>
    ''' <param name="Arg_Env">環境変更クラス</param>
    Private Sub Fnc_FormToEnv(Arg_Env As Cls_CSALENVI)

        '変数定義
        '========================================
        Dim intCnt As Integer
        '設定値
        Dim Str_Value As String = ""
        Dim Str_SettingKey As String
        Dim Str_SettingValue As String

        '[Path]タブ
        '========================================
        'PRESET
        Str_SettingKey = "Preset"
        Str_SettingValue = Txt_PathPreset.Text
        ' Each path is written as its own key under the "Path" section.
        Arg_Env.SetValue("Path", Str_SettingKey, Str_SettingValue)
        'PC_DATA
        Str_SettingKey = "PcData"
        Str_SettingValue = Txt_PathPcData.Text
        Arg_Env.SetValue("Path", Str_SettingKey, Str_SettingValue)
        'SYNC
        Str_SettingKey = "Sync"
        Str_SettingValue = Txt_PathSync.Text
        Arg_Env.SetValue("Path", Str_SettingKey, Str_SettingValue)
        'MONITOR
        Str_SettingKey = "Monitor"
        Str_SettingValue = Txt_PathMonitor.Text
        Arg_Env.SetValue("Path", Str_SettingKey, Str_SettingValue)

        '[EditGraph]タブ
        '========================================
        '編集：画面グリッド設定
        With Dgr_EditGraph
            Str_SettingKey = "EditGraphGridPower"
            For intCnt = 0 To .RowCount - 1
                ' Cell 0 is the key and cells 1 to 5 are joined with ",". For example, cells
                ' "K","A","B","FF0000","00FF00","------" store "A,B,FF0000,00FF00,------" under
                ' key "K", which loading splits back into six fields.
                Str_SettingKey = .Rows(intCnt).Cells(0).Value.ToString
                Str_Value = ""
                Str_Value &= .Rows(intCnt).Cells(1).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(2).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(3).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(4).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(5).Value.ToString
                Arg_Env.SetValue("EditGraphGridPower", Str_SettingKey, Str_Value)
            Next
        End With

        '編集：画面分類別名称設定
        With Dgr_EditCategoryAlias
            Str_SettingKey = "EditCategoryAliasPower"
            For intCnt = 0 To .RowCount - 1
                ' Uses the same layout as the power grid, with cells 1 to 4 joined under the key
                ' in cell 0.
                Str_SettingKey = .Rows(intCnt).Cells(0).Value.ToString
                Str_Value = ""
                Str_Value &= .Rows(intCnt).Cells(1).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(2).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(3).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(4).Value.ToString
                Arg_Env.SetValue("EditCategoryAliasPower", Str_SettingKey, Str_Value)
            Next
        End With

        '編集：画面グリッド設定(高調波用)
        Str_SettingKey = "EditGraphGridHarmonic"
        ' The first CONST_DISPNAME_HARMONIC rows of the table are the plain harmonic entries. The
        ' load order must stay plain entries first and colour entries after.
        For intCnt = 0 To CONST_DISPNAME_HARMONIC - 1
            ' Only DATA_NAME and DATA_ALIAS are stored for plain entries. CATEGORY and SUBCATEGORY
            ' come from dictionary lookups during loading, so they are not saved.
            Str_SettingKey = DtS_Harmonic.Tables(0).Rows(intCnt).Item("KEY").ToString
            Str_Value = ""
            Str_Value &= DtS_Harmonic.Tables(0).Rows(intCnt).Item("DATA_NAME").ToString
            Str_Value &= ","
            Str_Value &= DtS_Harmonic.Tables(0).Rows(intCnt).Item("DATA_ALIAS").ToString
            Arg_Env.SetValue("EditGraphGridHarmonic", Str_SettingKey, Str_Value)
        Next

        '編集：画面グリッド設定(高調波用)（色）
        Str_SettingKey = "EditGraphGridHarmonicColor"
        ' The remaining rows are the colour entries. Their value gets a third field, COLOR, which
        ' loading reads as field 3.
        For intCnt = CONST_DISPNAME_HARMONIC To DtS_Harmonic.Tables(0).Rows.Count - 1
            Str_SettingKey = DtS_Harmonic.Tables(0).Rows(intCnt).Item("KEY").ToString
            Str_Value = ""
            Str_Value &= DtS_Harmonic.Tables(0).Rows(intCnt).Item("DATA_NAME").ToString
            Str_Value &= ","
            Str_Value &= DtS_Harmonic.Tables(0).Rows(intCnt).Item("DATA_ALIAS").ToString
            Str_Value &= ","
            Str_Value &= DtS_Harmonic.Tables(0).Rows(intCnt).Item("COLOR").ToString
            Arg_Env.SetValue("EditGraphGridHarmonicColor", Str_SettingKey, Str_Value)
        Next

        '編集：画面分類別名称設定(高調波)
        With Dgr_EditCategoryAliasHarmonic
            Str_SettingKey = "EditCategoryAliasHarmonic"
            For intCnt = 0 To .RowCount - 1
                Str_SettingKey = .Rows(intCnt).Cells(0).Value.ToString
                Str_Value = ""
                Str_Value &= .Rows(intCnt).Cells(1).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(2).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(3).Value.ToString
                Str_Value &= ","
                Str_Value &= .Rows(intCnt).Cells(4).Value.ToString
                Arg_Env.SetValue("EditCategoryAliasHarmonic", Str_SettingKey, Str_Value)
            Next
        End With

        '８－４）［実況］リスト表示間隔 (1分 5分 10分 15分 30分 60分)
        Str_SettingKey = "AutoPlayCurPos"
        ' The trackbar position is stored as text. Loading reads it with CInt and falls back to
        ' "7" when the setting is missing.
        Arg_Env.SetValue(Str_SettingKey, "Value", Trb_AutoPlayCurPos.Value.ToString)

        '編集：画面実況間隔リスト設定
        Str_SettingKey = "EditRealInterval"
        ' Stores the key of the selected item, not its display text, so IndexOfCombobox can find
        ' it again on load.
        Str_Value = SelectedComboKey(Cmb_EditRealInterval)
        Arg_Env.SetValue("EditRealInterval", "Value", Str_Value)

        '編集：画面実況グラフ表示数リスト設定
        Str_SettingKey = "EditRealGraphDisplay"
        Str_Value = SelectedComboKey(Cmb_EditRealGraphDisplay)
        Arg_Env.SetValue("EditRealGraphDisplay", "Value", Str_Value)

        '编集：地区名リスト設定
        With Dgr_LocationList
            ' Env.DicLocationInfo is cleared and Del_Function is called on the "LocationInfo"
            ' section before the rows are written. After that, only the rows now in the grid are
            ' added to the section and the dictionary.
            Env.DicLocationInfo.Clear()
            Str_SettingKey = "LocationInfo"
            Arg_Env.Del_Function(Str_SettingKey)
            For intCnt = 0 To .RowCount - 1
                ' Rebuilds the "ID1-ID2" key. For example, cells "12" and "3" give "12-3".
                Str_SettingKey = .Rows(intCnt).Cells(0).Value.ToString & "-" & .Rows(intCnt).Cells(1).Value.ToString
                Str_Value = .Rows(intCnt).Cells(2).Value.ToString
                Arg_Env.SetValue("LocationInfo", Str_SettingKey, Str_Value)
                Env.DicLocationInfo(Str_SettingKey) = Str_Value
            Next
        End With

        '[ControlItem]タブ
        '========================================
        Str_SettingKey = "UserLogo"

        ' Handles exactly six logo slots, 0 to 5, matching the six cases used when loading.
        For intCnt = 0 To 5

            Select Case intCnt

                Case 0
                    'Header LichtTeil
                    If String.IsNullOrEmpty(Txt_HeadImg_L.Text) Then
                        ' An empty name text box stores ",", which splits into two empty fields.
                        ' On the next load that slot is left without an image.
                        Ary_Logo(intCnt) = ","
                    End If

                    ' The slot number is used as the key, so each slot's entry is replaced rather
                    ' than added.
                    Arg_Env.SetValue(Str_SettingKey, 0, Ary_Logo(intCnt))

                Case 1
                    'Header Mitte
                    If String.IsNullOrEmpty(Txt_HeadImg_C.Text) Then
                        Ary_Logo(intCnt) = ","
                    End If

                    Arg_Env.SetValue(Str_SettingKey, 1, Ary_Logo(intCnt))

                Case 2
                    'Header RechTeil
                    If String.IsNullOrEmpty(Txt_HeadImg_R.Text) Then
                        Ary_Logo(intCnt) = ","
                    End If

                    Arg_Env.SetValue(Str_SettingKey, 2, Ary_Logo(intCnt))


                Case 3
                    'Foot LichtTeil
                    If String.IsNullOrEmpty(Txt_FootImg_L.Text) Then
                        Ary_Logo(intCnt) = ","
                    End If

                    Arg_Env.SetValue(Str_SettingKey, 3, Ary_Logo(intCnt))

                Case 4
                    'Foot Mitte
                    If String.IsNullOrEmpty(Txt_FootImg_C.Text) Then
                        Ary_Logo(intCnt) = ","
                    End If

                    Arg_Env.SetValue(Str_SettingKey, 4, Ary_Logo(intCnt))

                Case 5
                    'Foot RechTeil
                    If String.IsNullOrEmpty(Txt_FootImg_R.Text) Then
                        Ary_Logo(intCnt) = ","
                    End If

                    Arg_Env.SetValue(Str_SettingKey, 5, Ary_Logo(intCnt))

            End Select

            ' DicLogoImage keys are the slot numbers "0" to "5", as Refresh and the print settings read them.
            Env.DicLogoImage(CStr(intCnt)) = Split(Ary_Logo(intCnt), ",")

        Next intCnt

        'ListNumberFormat
        Str_SettingKey = "Setting"
        Str_Value = SelectedComboKey(Cmb_ListNumberFormat)
        Arg_Env.SetValue(Str_SettingKey, "ListNumberFormat", Str_Value)

        ' Updates the running setting as well, so the new format applies without reloading the
        ' settings.
        SettingListNumberFormat = Str_Value

        'NumberOfDigits

        Str_SettingKey = "Setting"
        Str_Value = SelectedComboKey(Cmb_NumberOfDigits)
        Arg_Env.SetValue(Str_SettingKey, "NumberOfDigits", Str_Value)

        ' Integer.Parse throws if the selected key is not a whole number. Pub_NumberOfDigits is
        ' then set to the same value.
        SettingNumberOfDigits = Integer.Parse(Str_Value)
        Pub_NumberOfDigits = SettingNumberOfDigits

        '間引き
        Str_SettingKey = "Setting"
        ' The culling trackbar value is stored as text. Loading reads it with CInt and falls back
        ' to "0" when the setting is missing.
        Str_Value = CStr(Trb_Culling.Value)
        Arg_Env.SetValue(Str_SettingKey, "Culling", Str_Value)

    End Sub

#End Region

#Region "Форм конструк"


    ''' <summary>編集：画面グラフグリッド設定CellValueチェンジイベント</summary>
    Private Sub Dgr_EditGraph_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dgr_EditGraph.CellValueChanged
        ' Only the alias column is processed. Changes to other columns are ignored.
        If Not Dgr_EditGraph.Columns(e.ColumnIndex).Name = "Clm_DataAlias" Then Return
        ' The alias is passed through ValidText with "," and an empty string, because saving joins
        ' the cells with "," and loading splits on it.
        Dgr_EditGraph.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ValidText(Dgr_EditGraph.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, ",", "", False)
    End Sub
    ''' <summary>編集：画面分類別名称設定CellValueチェンジイベント</summary>
    Private Sub Dgr_EditCategoryAlias_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dgr_EditCategoryAlias.CellValueChanged
        ' Same handling for the category alias column of the power category grid.
        If Not Dgr_EditCategoryAlias.Columns(e.ColumnIndex).Name = "Clm_CategoryAlias" Then Return
        Dgr_EditCategoryAlias.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ValidText(Dgr_EditCategoryAlias.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString, ",", "", False)
    End Sub

    ''' <summary>リスト数値フォーマットプロパティの値比較</summary>
    Private Sub Cmb_ListNumberFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_ListNumberFormat.SelectedIndexChanged
        ' Keeps the digits combo's enabled state in step whenever the user picks another format.
        Fnc_Sync_Cmb_ListNumberFormat()
    End Sub

    ''' <summary>リスト数値フォーマットプロパティの値比較処理</summary>
    Private Sub Fnc_Sync_Cmb_ListNumberFormat()

        'SettingListNumberFormat(1：浮動/2：定点)
        '----------------------------------------
        Select Case SelectedComboKey(Cmb_ListNumberFormat)

            ' Only format key "1" enables the digits combo. Every other key, including no
            ' selection, disables it.
            Case "1"
                'グループボックス(桁数選択)有効化
                Cmb_NumberOfDigits.Enabled = True

            Case Else
                'グループボックス(桁数選択)無効化
                Cmb_NumberOfDigits.Enabled = False

        End Select

    End Sub

    ''' <summary>編集：画面グリッドドキメント設定CellEndEditイベント</summary>
    Private Sub Dgr_EditGraphHarmonic_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgr_EditGraphHarmonic.CellEndEdit

        '変数定義
        '========================================
        Dim rowsNavi() As DataRow       'テーブル行格納
        Dim rowNo As Integer            '行ナンバー
        Dim strKEY As String
        Dim strDATA_ALIAS As String

        ' Takes the row from CurrentRow rather than e.RowIndex. The edited alias in cell 2 is
        ' copied into DtS_Harmonic because Fnc_FormToEnv saves harmonic aliases from that table,
        ' not from the grid.
        rowNo = Dgr_EditGraphHarmonic.CurrentRow.Index

        strKEY = Dgr_EditGraphHarmonic.Rows(rowNo).Cells(0).Value.ToString
        'SET
        strDATA_ALIAS = Dgr_EditGraphHarmonic.Rows(rowNo).Cells(2).Value.ToString

        ' Single quotes are doubled for the DataTable filter syntax. For example, key O'x becomes
        ' KEY = 'O''x'. Only the first matching row is updated.
        rowsNavi = DtS_Harmonic.Tables(0).Select("KEY = '" & strKEY.Replace("'", "''") & "'")

        'SET
        rowsNavi(0).Item("DATA_ALIAS") = strDATA_ALIAS

    End Sub

#End Region

#Region "地区名リスト"

    ''' <summary>地区名リスト 新規登録ボタンイベント</summary>
    ''' <remarks></remarks>
    Private Sub Btn_Location_Add_Click(sender As Object, e As EventArgs) Handles Btn_Location_Add.Click

        ' A new Frm_FSDLLIED dialog is created for each click and disposed at the end of the
        ' handler.
        Dim FrmLocationInfo As New Frm_FSDLLIED

        With FrmLocationInfo
            .Lbl_LocationTitle.Text = My.Resources.DataAdd
            .Str_Mode = "ADD"
            ' Passes every existing ID pair to the dialog, each concatenated without a separator.
            ' For example, cells "12" and "3" give "123". The array grows by one element on each
            ' pass.
            For i As Integer = 0 To Dgr_LocationList.RowCount - 1
                ReDim Preserve .Str_ID(i)
                .Str_ID(i) = Dgr_LocationList.Rows(i).Cells(0).Value.ToString & Dgr_LocationList.Rows(i).Cells(1).Value.ToString
            Next

            ' ShowDialog blocks until the dialog closes. A new row is added only when the result
            ' is OK.
            Dim ret As DialogResult = .ShowDialog()

            If ret = DialogResult.OK Then
                ' The new row takes the dialog's two ID boxes and name box in grid column order.
                ' Fnc_IdDCheck is then called with the updated list.
                Dgr_LocationList.Rows.Add(.Txt_ID1.Text, .Txt_ID2.Text, .Txt_ID_Name.Text)
                Fnc_IdDCheck()
            End If

            ' A dialog shown with ShowDialog is not disposed when it closes, so it is disposed
            ' here.
            .Dispose()
        End With

    End Sub

    ''' <summary>地区名リスト 編集ボタンイベント</summary>
    ''' <remarks></remarks>
    Private Sub Btn_Location_Edit_Click(sender As Object, e As EventArgs) Handles Btn_Location_Edit.Click

        Dim FrmLocationInfo As New Frm_FSDLLIED

        ' The row being edited is the one holding the current cell.
        Dim intRow As Integer = Dgr_LocationList.CurrentCell.RowIndex
        With FrmLocationInfo

            .Lbl_LocationTitle.Text = My.Resources.DataEdit
            .Str_Mode = "EDIT"
            For i As Integer = 0 To Dgr_LocationList.RowCount - 1
                ReDim Preserve .Str_ID(i)
                .Str_ID(i) = Dgr_LocationList.Rows(i).Cells(0).Value.ToString & Dgr_LocationList.Rows(i).Cells(1).Value.ToString
            Next
            ' Both ID boxes are read-only and skipped by Tab, so in edit mode only the name can
            ' change.
            With .Txt_ID1
                .Text = Dgr_LocationList.Rows(intRow).Cells(0).Value.ToString
                .ReadOnly = True
                .TabStop = False
            End With
            With .Txt_ID2
                .Text = Dgr_LocationList.Rows(intRow).Cells(1).Value.ToString
                .ReadOnly = True
                .TabStop = False
            End With
            .Txt_ID_Name.Text = Dgr_LocationList.Rows(intRow).Cells(2).Value.ToString
            Dim ret As DialogResult = .ShowDialog

            ' On OK, all three cells are copied back from the dialog. The IDs come back unchanged
            ' because their boxes were read-only.
            If ret = DialogResult.OK Then
                Dgr_LocationList.Rows(intRow).Cells(0).Value = .Txt_ID1.Text
                Dgr_LocationList.Rows(intRow).Cells(1).Value = .Txt_ID2.Text
                Dgr_LocationList.Rows(intRow).Cells(2).Value = .Txt_ID_Name.Text

            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>地区名リスト 削除ボタンイベント処理</summary>
    ''' <remarks></remarks>
    Private Sub Btn_Location_Del_Click(sender As Object, e As EventArgs) Handles Btn_Location_Del.Click
        ' Removes the row holding the current cell, then calls Fnc_IdDCheck with the shortened
        ' list.
        Dgr_LocationList.Rows.RemoveAt(Dgr_LocationList.CurrentCell.RowIndex)
        Fnc_IdDCheck()
    End Sub


#End Region

End Class
