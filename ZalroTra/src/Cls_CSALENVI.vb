' Reads and writes the application's environment settings file and turns its sections into folder
' paths and string lookup tables. Construction fixes default folders under the user's Documents
' folder joined with CurrentPath and tries to create them. Load reads Conf\env.ini, or a given
' file, through the inherited file methods, rejects a file whose FileInfo type or model does not
' match, and then calls Refresh. Save writes through the inherited method and also calls Refresh,
' so after either call the public dictionaries and folder paths are re-derived from the settings
' the base class holds. Refresh replaces a group of dictionaries only when its section yields at
' least one row, so an empty or absent section keeps whatever an earlier call produced.
Imports System.Text

Imports CyteVik.Mod_MCALKEWC

''' <summary>
''' All file parsing goes through the inherited LoadFromFile, SaveToFile, GetValue and
''' GetKeyValueArray. The members here build path defaults and derived dictionaries on top of them.
''' </summary>
Public Class Cls_CSALENVI
    Inherits Cls_CSALINIC

#Region "定数宣言"
    ''' <summary>環境設定ファイルの設定ファイル名</summary>
    Public Const CONST_FILE_ENV_INI As String = "env.ini"
    ''' <summary>環境設定ファイルのデフォルト設定ファイル名</summary>
    Public Const CONST_FILE_ENV_DEF As String = "env.def"
    ''' <summary>環境設定ファイルの設定ファイルタイプ</summary>
    Private Const CONST_FILE_TYPE As String = "env"

    ''' <summary>スナップショット保存用Logフォルダ</summary>
    Public Const CONST_FOLDER_LOG As String = "Log"

    ''' <summary>プリセットのフォルダ</summary>
    Public Const CONST_FOLDER_PRESET As String = "Preset"

    ''' <summary>データ蓄積用PcDataフォルダ</summary>
    Public Const CONST_FOLDER_PC As String = "PcData"

    ''' <summary>リアルタイムデータ保護用Syncフォルダ</summary>
    Public Const CONST_FOLDER_SYNC As String = "Sync"

    ''' <summary>計測データ保存用Monitorフォルダ</summary>
    Public Const CONST_FOLDER_MONITOR As String = "Monitor"

    '' <summary>環境設定ファイル格納フォルダ</summary>
    Public Const CONST_FOLDER_CONF As String = "Conf"
#End Region

#Region "変数宣言"
    ''' <summary>アプリケーションパス</summary>
    Protected _PathApplication As String

    ''' <summary>システムログ出力パス</summary>
    Protected _PathSystemLog As String

    ''' <summary>各種フォルダパス</summary>
    Protected _Path As Struct_Path

#End Region

#Region "プロパティ"
    ''' <summary>アプリケーションパス</summary>
    Public Property PathApplication() As String
        Get
            ' Set to Application.StartupPath by the constructor, which gives the executable's
            ' folder whatever the current directory is.
            Return _PathApplication
        End Get
        Set(ByVal value As String)
            _PathApplication = value
        End Set
    End Property

    ''' <summary>システムログ出力パス</summary>
    Public Property PathSystemLog() As String
        Get
            ' Holds Documents\CurrentPath\Log after construction; neither Load nor Save changes
            ' it, because Refresh never reads a Log entry.
            Return _PathSystemLog
        End Get
        Set(ByVal value As String)
            _PathSystemLog = value
        End Set
    End Property

    ''' <summary>各種フォルダパス</summary>
    Public Property Path() As Struct_Path
        Get
            ' Returns a copy of the structure, so editing a field of the returned value does not
            ' change the stored paths; see Struct_Path.
            Return _Path
        End Get
        Set(ByVal value As Struct_Path)
            _Path = value
        End Set
    End Property

    ''' <summary>
    ''' Power-graph lookup tables built by Refresh. The DicGraph entries are keyed by the graph code
    ''' field of GraphCodeInfoPower or EditGraphGridPower rows. Refresh assigns new instances rather
    ''' than clearing old ones, so code that keeps a reference to an old table will not see later
    ''' loads.
    ''' </summary>
    Public DicGraphType As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphName As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphAlias As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor1 As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor2 As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColorSum As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphSubCategory As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphCategory As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Keyed by the SCATE_CODE field of each EditCategoryAliasPower row; the value is that row's
    ''' name, alias, category code or graph type field.
    ''' </summary>
    Public DicSubCategoryName As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryAlias As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryCategoryCode As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryGraphType As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Harmonic counterparts of the power tables, filled from the sections ending in Harmonic.
    ''' DicGraphNameHarmonic, DicGraphAliasHarmonic and DicGraphColor1Harmonic use a combined key
    ''' built from a colour-row code and a grid-row code, unlike every other table here.
    ''' </summary>
    Public DicGraphTypeHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphNameHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphAliasHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor1Harmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor2Harmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColorSumHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphSubCategoryHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphCategoryHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryNameHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryAliasHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryCategoryCodeHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryGraphTypeHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphUnitHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphDataNameHarmonic As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Event counterparts, filled from the sections ending in Event; their enums list the same
    ''' fields in the same order as the power layouts.
    ''' </summary>
    Public DicGraphTypeEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphNameEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphAliasEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor1Event As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColor2Event As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphColorSumEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphSubCategoryEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphCategoryEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryNameEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryAliasEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryCategoryCodeEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicSubCategoryGraphTypeEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphUnitEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphDataNameEvent As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' DicGraphUnit is keyed by sub category code and DicGraphDataName by graph code. The two head
    ''' tables are keyed by head code, and DicLocationInfo maps a location ID to its name.
    ''' </summary>
    Public DicGraphUnit As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicGraphDataName As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicHeadDataName As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicHeadDataCaption As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Public DicLocationInfo As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps a logo position to a two-element array holding the file name and then the full path;
    ''' the UserLogo branch of Refresh shows how the indices shift.
    ''' </summary>
    Public DicLogoImage As Dictionary(Of String, [String]()) = New Dictionary(Of String, String())

    ''' <summary>
    ''' Start folders for import/export and CSV export. The constructor sets both to Documents, so
    ''' they hold a usable path before any other code assigns them.
    ''' </summary>
    Public ImportExportPath As String = ""
    Public ExportCsvPath As String = ""
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Builds each working folder as Documents\CurrentPath\&lt;name&gt;, stores it, and creates it
    ''' when missing. A failed CreateDirectory is swallowed, so the path is still stored and
    ''' construction never fails on folder errors; callers must not assume the folder exists. The
    ''' Conf folder that holds env.ini is neither stored nor created here.
    ''' </summary>
    Public Sub New()
        Dim strDir As String
        Dim strDir_Logdata As String

        ' Example: with Documents at D:\Docs and CurrentPath "App", the folders become
        ' D:\Docs\App\Log, D:\Docs\App\Preset, D:\Docs\App\PcData, D:\Docs\App\Sync and
        ' D:\Docs\App\Monitor.
        strDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

        '' アプリケーションをダブルクリックで開いた場合にカレントパスを取得できないため、クラスに移動
        Me._PathApplication = System.Windows.Forms.Application.StartupPath

        ''FENVILOR1011より ログ関連パス初期化追加
        '' Import/Export時の初期パスを期設定パスにセット(最終パス保存に失敗する場合にも対処)
        Me.ImportExportPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        Me.ExportCsvPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

        ' The Log folder goes only into _PathSystemLog. It has no entry in the Path section, so
        ' the settings file cannot redirect it.
        strDir_Logdata = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath
        strDir_Logdata = strDir_Logdata + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_LOG
        ''<| 2016/03/23 Ⅰ.7.1 Oleオブジェクト廃止対応 アプリケーション起動時に更新履歴データ格納先ディレクトリを作成しておく
        Me._PathSystemLog = strDir_Logdata
        ' The existence check skips CreateDirectory for folders that are already there. The empty
        ' Catch absorbs any exception, such as a permission error, and leaves the stored path
        ' unchanged.
        If My.Computer.FileSystem.DirectoryExists(strDir_Logdata) = False Then
            Try
                IO.Directory.CreateDirectory(strDir_Logdata)
            Catch ex As Exception

            End Try
        End If
        ''>| 2016/03/23

        strDir_Logdata = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath
        strDir_Logdata = strDir_Logdata + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_PRESET
        ' The four folder defaults set from here on match the fallbacks Refresh passes as the
        ' third GetValue argument. A settings file without a Path entry for a folder therefore
        ' yields the same folder as construction.
        Me._Path.Preset = strDir_Logdata
        If My.Computer.FileSystem.DirectoryExists(strDir_Logdata) = False Then
            Try
                IO.Directory.CreateDirectory(strDir_Logdata)
            Catch ex As Exception

            End Try
        End If

        strDir_Logdata = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath
        strDir_Logdata = strDir_Logdata + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_PC
        Me._Path.PcData = strDir_Logdata
        If My.Computer.FileSystem.DirectoryExists(strDir_Logdata) = False Then
            Try
                IO.Directory.CreateDirectory(strDir_Logdata)
            Catch ex As Exception

            End Try
        End If

        strDir_Logdata = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath
        strDir_Logdata = strDir_Logdata + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_SYNC
        Me._Path.Sync = strDir_Logdata
        If My.Computer.FileSystem.DirectoryExists(strDir_Logdata) = False Then
            Try
                IO.Directory.CreateDirectory(strDir_Logdata)
            Catch ex As Exception

            End Try
        End If

        strDir_Logdata = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath
        strDir_Logdata = strDir_Logdata + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_MONITOR
        ' Monitor is the last folder created. Like Preset, PcData and Sync, and unlike Log,
        ' Refresh may later replace it from the Path section.
        Me._Path.Monitor = strDir_Logdata
        If My.Computer.FileSystem.DirectoryExists(strDir_Logdata) = False Then
            Try
                IO.Directory.CreateDirectory(strDir_Logdata)
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region

#Region "ファイルアクセスメソッド"
    ''' <summary>
    ''' 環境設定ファイルの読込み
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Load() As Boolean
        ' Resolves the default file Documents\CurrentPath\Conf\env.ini and delegates to
        ' Load(String), so it shares that overload's validation, error message and return value.
        Dim retc As Boolean

        Dim strFullPath As String
        Dim strDir As String

        strDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        ' CurrentPath is read on every call rather than captured at construction. Example:
        ' Documents D:\Docs and CurrentPath "App" give D:\Docs\App\Conf\env.ini.
        strFullPath = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_CONF
        strFullPath = strFullPath + System.IO.Path.DirectorySeparatorChar + CONST_FILE_ENV_INI

        retc = Me.Load(strFullPath)

        Return (retc)
    End Function

    ''' <summary>
    ''' 環境設定ファイルの読込み
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Load(Arg_FileName As String) As Boolean
        ' Returns True only when the file is read, its type and model match, and Refresh
        ' completes. Any exception on the way, including the one raised for a mismatch, shows the
        ' EnvLoadError message and returns False. The file is read as Encoding.Unicode (UTF-16),
        ' the same encoding Save writes.
        Dim retc As Boolean
        Dim strFileType As String
        Dim strModel As String

        strFileType = ""
        strModel = ""

        Try
            '' ファイルの読込み
            Me.LoadFromFile(Arg_FileName, Encoding.Unicode)

            '' 指定した設定ファイルがこの設定ファイルかチェック
            strFileType = Me.GetValue("FileInfo", "FileType", "")
            ' Both keys come from the FileInfo section with "" as the fallback. A file lacking
            ' FileType yields "", which never equals "env", so it is rejected.
            strModel = Me.GetValue("FileInfo", "Model", "")
            ' Either mismatch rejects the file. Err.Raise with vbObjectError turns the check into
            ' an exception, so a wrong file takes the same Catch path as a read failure.
            If (strFileType <> CONST_FILE_TYPE) Or (strModel <> My.Resources.ConstMeterName) Then
                Err.Raise(vbObjectError)
            End If

            ' Refresh runs inside the Try, so a parse error in any section also makes Load return
            ' False. It runs after the type check, so a rejected file leaves the folder paths and
            ' dictionaries as they were.
            Call Me.Refresh()

            retc = True

        Catch ex As Exception
            ' The exception detail is discarded; the user sees only the generic resource message,
            ' whatever the cause.
            MessageBox.Show(My.Resources.EnvLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            retc = False
        End Try

        Return (retc)

    End Function

    ''' <summary>
    ''' 環境設定ファイルの書込み
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Save() As Boolean
        ' Writes to the same default path that Load() reads, so Save() and Load() round-trip
        ' through Conf\env.ini. The constructor does not create the Conf folder.
        Dim retc As Boolean

        Dim strFullPath As String
        Dim strDir As String

        strDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        strFullPath = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_CONF
        strFullPath = strFullPath + System.IO.Path.DirectorySeparatorChar + CONST_FILE_ENV_INI

        retc = Me.Save(strFullPath)

        Return (retc)
    End Function

    ''' <summary>
    ''' 環境設定ファイルの書込み
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Save(Arg_FileName As String) As Boolean
        ' Writes the current in-memory settings as UTF-16, then calls Refresh so the dictionaries
        ' and folder paths are re-derived from those settings. No FileInfo check is made on save.
        ' A failure in either step shows EnvSaveError and returns False, and a write failure skips
        ' Refresh entirely.
        Dim retc As Boolean

        Try
            Me.SaveToFile(Arg_FileName, Encoding.Unicode)

            Call Me.Refresh()

            retc = True

        Catch ex As Exception
            MessageBox.Show(My.Resources.EnvSaveError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            retc = False
        End Try

        Return (retc)
    End Function

#End Region

#Region "内部処理"
    ''' <summary>
    ''' 環境設定値の更新
    ''' </summary>
    Private Sub Refresh()

        ' Re-derives the folder paths and every lookup table from the settings now held by the
        ' base class. Each section is read with GetKeyValueArray into one shared array, only the
        ' first iCount entries are used, each entry is split on commas, and rows with fewer fields
        ' than the section enum's COUNT are skipped. A later row with an existing key overwrites
        ' the earlier one. An exception propagates to Load or Save, and by then the tables for
        ' sections already processed have been replaced.
        Dim strDir As String

        ' Reused by every section. The code relies on GetKeyValueArray refilling it and returning
        ' the number of valid entries, so entries past iCount are never read.
        Dim strCodeSubCategoryCateGoryGraphTypeList() As String = New String() {}
        Dim strGraphColor1List() As String = New String() {}
        Dim i As Integer
        Dim iCount As Integer
        Dim j As Integer

        strDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        strDir = strDir + System.IO.Path.DirectorySeparatorChar + CurrentPath

        ' The key names are the folder constants themselves, for example key Preset in section
        ' Path. The fallback is Documents\CurrentPath plus the folder name, the same path the
        ' constructor chose.
        Me._Path.Preset = Me.GetValue("Path", CONST_FOLDER_PRESET, strDir + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_PRESET)

        Me._Path.PcData = Me.GetValue("Path", CONST_FOLDER_PC, strDir + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_PC)

        Me._Path.Sync = Me.GetValue("Path", CONST_FOLDER_SYNC, strDir + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_SYNC)

        Me._Path.Monitor = Me.GetValue("Path", CONST_FOLDER_MONITOR, strDir + System.IO.Path.DirectorySeparatorChar + CONST_FOLDER_MONITOR)

        ' GraphCodeInfoPower rows are graph code, graph type, sub category code, category code.
        ' Example: "G01,1,S01,C01" gives DicGraphType("G01") = "1", DicGraphSubCategory("G01") =
        ' "S01" and DicGraphCategory("G01") = "C01".
        iCount = Me.GetKeyValueArray("GraphCodeInfoPower", strCodeSubCategoryCateGoryGraphTypeList)

        ' With no rows the three tables are left as they were rather than emptied, so removing the
        ' section from the file does not clear data from an earlier load.
        If iCount > 0 Then
            DicGraphSubCategory = New Dictionary(Of String, String)
            DicGraphCategory = New Dictionary(Of String, String)
            DicGraphType = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                ' COUNT is 4 because the enum members start at 0, so a row needs at least four
                ' fields. "G01,1,S01" is skipped, and fields after the fourth are ignored. A comma
                ' inside a value shifts every later field.
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphCodeInfo.COUNT) Then
                    DicGraphSubCategory(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.SUBCATEGORY_CODE)
                    DicGraphCategory(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.CATEGORY_CODE)
                    DicGraphType(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfo.GRAPH_TYPE)
                End If
            Next
        End If

        ' EditGraphGridPower rows are code, name, alias, colour 1, colour 2, colour sum, so six
        ' fields are required. The colours are stored as the raw strings from the file.
        iCount = Me.GetKeyValueArray("EditGraphGridPower", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicGraphName = New Dictionary(Of String, String)
            DicGraphAlias = New Dictionary(Of String, String)
            DicGraphColor1 = New Dictionary(Of String, String)
            DicGraphColor2 = New Dictionary(Of String, String)
            DicGraphColorSum = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditGraphGrid.COUNT) Then
                    DicGraphName(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_NAME)
                    DicGraphAlias(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_ALIAS)
                    DicGraphColor1(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_COLOR1)
                    DicGraphColor2(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_COLOR2)
                    DicGraphColorSum(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGrid.GRAPH_COLOR_SUM)

                End If
            Next
        End If

        ' EditCategoryAliasPower rows are keyed by sub category code and put the graph type last,
        ' whereas GraphCodeInfoPower has it second; each section must be read with its own enum.
        iCount = Me.GetKeyValueArray("EditCategoryAliasPower", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicSubCategoryName = New Dictionary(Of String, String)
            DicSubCategoryAlias = New Dictionary(Of String, String)
            DicSubCategoryCategoryCode = New Dictionary(Of String, String)
            DicSubCategoryGraphType = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditCategoryAlias.COUNT) Then
                    DicSubCategoryName(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_NAME)
                    DicSubCategoryAlias(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_ALIAS)
                    DicSubCategoryCategoryCode(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.CATEGORY_CODE)
                    DicSubCategoryGraphType(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAlias.GRAPH_TYPE)
                End If
            Next
        End If

        ' GraphUnitPower rows are sub category code then unit. The same two-field GraphUnit layout
        ' is reused for the Harmonic and Event unit sections.
        iCount = Me.GetKeyValueArray("GraphUnitPower", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicGraphUnit = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphUnit.COUNT) Then
                    DicGraphUnit(strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.UNIT)
                End If
            Next
        End If

        ' GraphDataNamePower rows are graph code then name. The GraphDataName layout is shared
        ' with the Harmonic and Event data-name sections.
        iCount = Me.GetKeyValueArray("GraphDataNamePower", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicGraphDataName = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphDataName.COUNT) Then
                    DicGraphDataName(strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.NAME)
                End If
            Next
        End If

        ' Same four-field layout and the same keep-on-empty rule as the power code info section,
        ' filling the Harmonic tables.
        iCount = Me.GetKeyValueArray("GraphCodeInfoHarmonic", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicGraphSubCategoryHarmonic = New Dictionary(Of String, String)
            DicGraphCategoryHarmonic = New Dictionary(Of String, String)
            DicGraphTypeHarmonic = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphCodeInfoHarmonic.COUNT) Then
                    DicGraphSubCategoryHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.SUBCATEGORY_CODE)
                    DicGraphCategoryHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.CATEGORY_CODE)
                    DicGraphTypeHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoHarmonic.GRAPH_TYPE)
                End If
            Next
        End If

        Dim iCountColor As Integer
        iCount = Me.GetKeyValueArray("EditGraphGridHarmonic", strCodeSubCategoryCateGoryGraphTypeList)
        ' The colour section goes into its own array so it can be walked inside the grid-row loop
        ' without being overwritten by the shared array.
        iCountColor = Me.GetKeyValueArray("EditGraphGridHarmonicColor", strGraphColor1List)

        '' 高調波のグラフ定義は DataName毎に作成
        If iCount > 0 Then
            ' Every grid row is combined with every colour row, so N valid grid rows and M colour
            ' rows write up to N×M entries per table. If the colour section is empty, the three
            ' tables are still recreated here and so end up empty.
            DicGraphNameHarmonic = New Dictionary(Of String, String)
            DicGraphAliasHarmonic = New Dictionary(Of String, String)
            DicGraphColor1Harmonic = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing
                Dim strHarmonicColor() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditGraphGridHarmonic.COUNT) Then
                    For j = 0 To iCountColor - 1
                        ' Colour rows are indexed up to the COLOR field without a field-count
                        ' check, so each needs at least four fields. A shorter row throws, which
                        ' ends Refresh.
                        strHarmonicColor = Split(strGraphColor1List(j), ",")
                        ' The key is the colour row's code followed by the grid row's code, with
                        ' no separator. Name and alias are joined the same way, and the colour
                        ' comes from the colour row alone. Example: colour row "V,Volt,V,Red" and
                        ' grid row "01,Har,H" give key "V01", name "VoltHar", alias "VH", colour
                        ' "Red".
                        DicGraphNameHarmonic(strHarmonicColor(EditGraphGridHarmonicColor.GRAPH_CODE) & strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridHarmonic.GRAPH_CODE)) = strHarmonicColor(EditGraphGridHarmonicColor.DATA_NAME) & strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridHarmonic.GRAPH_NAME)
                        DicGraphAliasHarmonic(strHarmonicColor(EditGraphGridHarmonicColor.GRAPH_CODE) & strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridHarmonic.GRAPH_CODE)) = strHarmonicColor(EditGraphGridHarmonicColor.DATA_ALIAS) & strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridHarmonic.GRAPH_ALIAS)
                        DicGraphColor1Harmonic(strHarmonicColor(EditGraphGridHarmonicColor.GRAPH_CODE) & strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridHarmonic.GRAPH_CODE)) = strHarmonicColor(EditGraphGridHarmonicColor.COLOR)
                    Next

                End If
            Next
        End If

        ' Same five-field layout as EditCategoryAliasPower, keyed by sub category code.
        iCount = Me.GetKeyValueArray("EditCategoryAliasHarmonic", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicSubCategoryNameHarmonic = New Dictionary(Of String, String)
            DicSubCategoryAliasHarmonic = New Dictionary(Of String, String)
            DicSubCategoryCategoryCodeHarmonic = New Dictionary(Of String, String)
            DicSubCategoryGraphTypeHarmonic = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditCategoryAliasHarmonic.COUNT) Then
                    DicSubCategoryNameHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_NAME)
                    DicSubCategoryAliasHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_ALIAS)
                    DicSubCategoryCategoryCodeHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.CATEGORY_CODE)
                    DicSubCategoryGraphTypeHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasHarmonic.GRAPH_TYPE)
                End If
            Next
        End If

        iCount = Me.GetKeyValueArray("GraphUnitHarmonic", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicGraphUnitHarmonic = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                ' Checked and indexed with the GraphUnit layout: sub category code, then unit.
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphUnit.COUNT) Then
                    DicGraphUnitHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.UNIT)
                End If
            Next
        End If

        iCount = Me.GetKeyValueArray("GraphDataNameHarmonic", strCodeSubCategoryCateGoryGraphTypeList)
        '高調波とイベントのDataNameは同じ定義とする
        If iCount > 0 Then
            DicGraphDataNameHarmonic = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphDataName.COUNT) Then
                    ' Keyed by graph code with the shared GraphDataName layout.
                    DicGraphDataNameHarmonic(strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.NAME)
                End If
            Next
        End If

        iCount = Me.GetKeyValueArray("GraphCodeInfoEvent", strCodeSubCategoryCateGoryGraphTypeList)
        'イベントのグラフ定義は一種類のみ
        If iCount > 0 Then
            DicGraphSubCategoryEvent = New Dictionary(Of String, String)
            DicGraphCategoryEvent = New Dictionary(Of String, String)
            DicGraphTypeEvent = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                ' Same field order as GraphCodeInfoPower: code, type, sub category, category.
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphCodeInfoEvent.COUNT) Then
                    DicGraphSubCategoryEvent(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.SUBCATEGORY_CODE)
                    DicGraphCategoryEvent(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.CATEGORY_CODE)
                    DicGraphTypeEvent(strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphCodeInfoEvent.GRAPH_TYPE)
                End If
            Next
        End If

        ' Six-field layout identical to EditGraphGridPower. Unlike the harmonic grid, each event
        ' grid row carries its own colours.
        iCount = Me.GetKeyValueArray("EditGraphGridEvent", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicGraphNameEvent = New Dictionary(Of String, String)
            DicGraphAliasEvent = New Dictionary(Of String, String)
            DicGraphColor1Event = New Dictionary(Of String, String)
            DicGraphColor2Event = New Dictionary(Of String, String)
            DicGraphColorSumEvent = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditGraphGridEvent.COUNT) Then
                    DicGraphNameEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_NAME)
                    DicGraphAliasEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_ALIAS)
                    DicGraphColor1Event(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_COLOR1)
                    DicGraphColor2Event(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_COLOR2)
                    DicGraphColorSumEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditGraphGridEvent.GRAPH_COLOR_SUM)

                End If
            Next
        End If

        ' Five-field layout keyed by sub category code, as in the power version.
        iCount = Me.GetKeyValueArray("EditCategoryAliasEvent", strCodeSubCategoryCateGoryGraphTypeList)
        If iCount > 0 Then
            DicSubCategoryNameEvent = New Dictionary(Of String, String)
            DicSubCategoryAliasEvent = New Dictionary(Of String, String)
            DicSubCategoryCategoryCodeEvent = New Dictionary(Of String, String)
            DicSubCategoryGraphTypeEvent = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= EditCategoryAliasEvent.COUNT) Then
                    DicSubCategoryNameEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_NAME)
                    DicSubCategoryAliasEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_ALIAS)
                    DicSubCategoryCategoryCodeEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.CATEGORY_CODE)
                    DicSubCategoryGraphTypeEvent(strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(EditCategoryAliasEvent.GRAPH_TYPE)
                End If
            Next
        End If

        ' Reuses the GraphUnit layout for event units.
        iCount = Me.GetKeyValueArray("GraphUnitEvent", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicGraphUnitEvent = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphUnit.COUNT) Then
                    DicGraphUnitEvent(strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.SCATE_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphUnit.UNIT)
                End If
            Next
        End If

        ' Reuses the GraphDataName layout for event data names.
        iCount = Me.GetKeyValueArray("GraphDataNameEvent", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicGraphDataNameEvent = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= GraphDataName.COUNT) Then
                    DicGraphDataNameEvent(strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.GRAPH_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(GraphDataName.NAME)
                End If
            Next
        End If

        ''定型以外ではヘッダーは存在しない
        iCount = Me.GetKeyValueArray("HeadDataName", strCodeSubCategoryCateGoryGraphTypeList)

        ' HeadDataName rows are head code then name. With no rows, the table from construction or
        ' an earlier load stays.
        If iCount > 0 Then
            DicHeadDataName = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= HeadDataName.COUNT) Then
                    DicHeadDataName(strGraphCodeSubCategoryCategoryGraphTypeList(HeadDataName.HEAD_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(HeadDataName.NAME)
                End If
            Next
        End If

        ''定型以外ではヘッダーは存在しない
        iCount = Me.GetKeyValueArray("HeadDataCaption", strCodeSubCategoryCateGoryGraphTypeList)

        ' HeadDataCaption rows are head code then caption, keyed like DicHeadDataName so the two
        ' tables share codes.
        If iCount > 0 Then
            DicHeadDataCaption = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= HeadDataCaption.COUNT) Then
                    DicHeadDataCaption(strGraphCodeSubCategoryCategoryGraphTypeList(HeadDataCaption.HEAD_CODE)) = strGraphCodeSubCategoryCategoryGraphTypeList(HeadDataCaption.CAPTION)
                End If
            Next
        End If

        ' LocationInfo rows are ID then name; a repeated ID keeps the name from its last row.
        iCount = Me.GetKeyValueArray("LocationInfo", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicLocationInfo = New Dictionary(Of String, String)
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= LocationData.COUNT) Then
                    DicLocationInfo(strGraphCodeSubCategoryCategoryGraphTypeList(LocationData.ID)) = strGraphCodeSubCategoryCategoryGraphTypeList(LocationData.Name)
                End If
            Next
        End If

        ' UserLogo rows are position, file name, full path, so three fields are required.
        iCount = Me.GetKeyValueArray("UserLogo", strCodeSubCategoryCateGoryGraphTypeList)

        If iCount > 0 Then
            DicLogoImage = New Dictionary(Of String, String())
            For i = 0 To iCount - 1
                Dim strGraphCodeSubCategoryCategoryGraphTypeList() As String = Nothing

                '' カンマで区切る
                strGraphCodeSubCategoryCategoryGraphTypeList = Split(strCodeSubCategoryCateGoryGraphTypeList(i), ",")
                If (strGraphCodeSubCategoryCategoryGraphTypeList.Count >= UserLogo.COUNT) Then
                    Dim strInfo() As String
                    ' ReDim strInfo(1) gives two elements, indices 0 and 1, so FILENAME (1) and
                    ' FULLPATH (2) are shifted down by one. Example:
                    ' "Top,logo.png,C:\img\logo.png" stores DicLogoImage("Top") = {"logo.png",
                    ' "C:\img\logo.png"}.
                    ReDim strInfo(1)
                    strInfo(UserLogo.FILENAME - 1) = strGraphCodeSubCategoryCategoryGraphTypeList(UserLogo.FILENAME)
                    strInfo(UserLogo.FULLPATH - 1) = strGraphCodeSubCategoryCategoryGraphTypeList(UserLogo.FULLPATH)
                    ' strInfo is declared inside the loop, so each row gets its own array and no
                    ' two positions share one.
                    DicLogoImage(strGraphCodeSubCategoryCategoryGraphTypeList(UserLogo.POSITION)) = strInfo
                End If
            Next
        End If

    End Sub

#End Region

#Region "数学定数宣言"
    '変数定義を行わない設定を行う場合、数値参照のみであれば定数宣言を行う
    ' ー 但し変数定義を行う設定については数値での参照は行わないこと　ー

    Private Enum EditCategoryAliasEvent
        ''' <summary>
        ''' Field order of an EditCategoryAliasEvent row. COUNT (5) is the minimum number of
        ''' comma-separated fields Refresh accepts.
        ''' </summary>
        SCATE_CODE
        SCATE_NAME
        SCATE_ALIAS
        CATEGORY_CODE
        GRAPH_TYPE
        COUNT
    End Enum

    ''' <summary>
    ''' Same five-field order for harmonic category rows; COUNT 5 is the minimum accepted.
    ''' </summary>
    Private Enum EditCategoryAliasHarmonic
        SCATE_CODE
        SCATE_NAME
        SCATE_ALIAS
        CATEGORY_CODE
        GRAPH_TYPE
        COUNT
    End Enum

    ''' <summary>
    ''' Field order of an EditCategoryAliasPower row, with graph type in the last position.
    ''' </summary>
    Private Enum EditCategoryAlias
        SCATE_CODE
        SCATE_NAME
        SCATE_ALIAS
        CATEGORY_CODE
        GRAPH_TYPE
        COUNT
    End Enum

    ''' <summary>
    ''' Field order of an EditGraphGridEvent row; six fields are required.
    ''' </summary>
    Private Enum EditGraphGridEvent
        GRAPH_CODE
        GRAPH_NAME
        GRAPH_ALIAS
        GRAPH_COLOR1
        GRAPH_COLOR2
        GRAPH_COLOR_SUM
        COUNT
    End Enum

    ''' <summary>
    ''' Field order of an EditGraphGridHarmonicColor row. Its codes, names and aliases become
    ''' prefixes of the combined harmonic keys and values.
    ''' </summary>
    Private Enum EditGraphGridHarmonicColor
        GRAPH_CODE
        DATA_NAME
        DATA_ALIAS
        COLOR
        COUNT
    End Enum

    ''' <summary>
    ''' Harmonic grid rows have only three fields and no colour columns, because the colour comes
    ''' from the colour section.
    ''' </summary>
    Private Enum EditGraphGridHarmonic
        GRAPH_CODE
        GRAPH_NAME
        GRAPH_ALIAS
        COUNT
    End Enum

    ''' <summary>
    ''' Field order of an EditGraphGridPower row; six fields are required.
    ''' </summary>
    Private Enum EditGraphGrid
        GRAPH_CODE
        GRAPH_NAME
        GRAPH_ALIAS
        GRAPH_COLOR1
        GRAPH_COLOR2
        GRAPH_COLOR_SUM
        COUNT
    End Enum

    Private Enum HeadDataName
        ''' <summary>
        ''' Two-field head row: code, then display name.
        ''' </summary>
        HEAD_CODE
        NAME
        COUNT
    End Enum

    Private Enum HeadDataCaption
        ''' <summary>
        ''' Two-field head row: code, then caption.
        ''' </summary>
        HEAD_CODE
        CAPTION
        COUNT
    End Enum


    Private Enum LocationData
        ''' <summary>
        ''' Two-field location row: ID, then name.
        ''' </summary>
        ID
        Name
        COUNT
    End Enum


    Private Enum RecordSizeByWiring
        ''' <summary>
        ''' Describes a two-field row of wiring then size; COUNT is 2.
        ''' </summary>
        WIRING
        SIZE
        COUNT
    End Enum


    Public Enum GraphCodeInfoEvent
        ''' <summary>
        ''' Public, unlike most layouts here, with the graph type in the second position.
        ''' </summary>
        GRAPH_CODE
        GRAPH_TYPE
        SUBCATEGORY_CODE
        CATEGORY_CODE
        COUNT
    End Enum


    Public Enum GraphCodeInfo
        ''' <summary>
        ''' Public layout of a GraphCodeInfoPower row; COUNT 4 is the minimum field count.
        ''' </summary>
        GRAPH_CODE
        GRAPH_TYPE
        SUBCATEGORY_CODE
        CATEGORY_CODE
        COUNT
    End Enum

    Public Enum GraphCodeInfoHarmonic
        ''' <summary>
        ''' Public layout of a GraphCodeInfoHarmonic row, the same order as the power and event
        ''' versions.
        ''' </summary>
        GRAPH_CODE
        GRAPH_TYPE
        SUBCATEGORY_CODE
        CATEGORY_CODE
        COUNT
    End Enum


    'EnvSettingに合わせて再定義必要
    Private Enum GraphDataName
        ''' <summary>
        ''' Two-field row: graph code, then name; shared by the power, harmonic and event data-name
        ''' sections.
        ''' </summary>
        GRAPH_CODE
        NAME
        COUNT
    End Enum

    Private Enum GraphUnit
        ''' <summary>
        ''' Two-field row: sub category code, then unit; shared by all three unit sections.
        ''' </summary>
        SCATE_CODE
        UNIT
        COUNT
    End Enum


    Private Enum UserLogo
        ''' <summary>
        ''' Position is the dictionary key; file name and full path land at indices 0 and 1 of the
        ''' stored array.
        ''' </summary>
        POSITION
        FILENAME
        FULLPATH
        COUNT
    End Enum

    ''' <summary>
    ''' Holds the four folders that the Path section can override. Because it is a Structure, every
    ''' read of Path returns a copy: a caller changes a folder by reading Path, editing the copy and
    ''' assigning it back, while code inside this class edits _Path directly.
    ''' </summary>
    Public Structure Struct_Path

        ''' <summary>プリセットのフォルダ</summary>
        Public Preset As String
        ''' <summary>データ蓄積用PcDataフォルダ</summary>
        Public PcData As String
        ''' <summary>リアルタイムデータ保護用Syncフォルダ</summary>
        Public Sync As String
        ''' <summary>データ蓄積用Monitorフォルダ</summary>
        Public Monitor As String
    End Structure

#End Region

End Class
