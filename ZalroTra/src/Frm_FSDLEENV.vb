' Shows an environment settings dialog that fills its controls from the shared Com6315.Env on load
' and writes them back and saves only when OK passes validation. Import and Initialize load
' another Cls_CSALENVI (a chosen file or env.def) into the controls, and Export writes the
' controls to a file the user picks. Fnc_CheckInput guards both OK and Export by requiring the
' four folder paths to exist. The harmonic grid is rebuilt from a copy of DtS_Harmonic on each
' tree selection, so colour edits there are written back into DtS_Harmonic by KEY.
Imports CyteVik

Partial Public Class Frm_FSDLEENV
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent creates every control, so it must run before any handler or helper here
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These header picture boxes, together with the footer ones, are the six logo targets that
    ''' Fnc_LogoInit opens to drag and drop.
    ''' </summary>
    Friend WithEvents Pic_HeadImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_L As System.Windows.Forms.PictureBox
    Friend WithEvents Chk_DspImage As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' Tables(0) is read with the columns KEY, DATA_NAME, DATA_ALIAS, GRAPH_TYPE and COLOR; the
    ''' harmonic grid only ever shows a copied subset, so this table holds the colour edits.
    ''' </summary>
    Dim DtS_Harmonic As DataSet

    ''' <summary>
    ''' Number of plain harmonic rows ([EditGraphGridHarmonic]) at the head of DtS_Harmonic; the
    ''' colour rows ([EditGraphGridHarmonicColor]) follow from this index.
    ''' </summary>
    Private Const CONST_DISPNAME_HARMONIC As Integer = 21

    ''' <summary>
    ''' Validation runs first; on failure Fnc_CheckInput has already shown the message and focused
    ''' the bad box, and the dialog stays open with nothing saved.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim b_Ret As Boolean
        Dim s_OutValue As String = ""

        b_Ret = Fnc_CheckInput()

        If b_Ret Then
            ' The controls are copied into Com6315.Env before Save, so the saved settings include
            ' the edits; reversing the two calls would save the old values.
            Fnc_FormToEnv(Com6315.Env)

            Com6315.Env.Save()

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Cancel copies no controls back and calls no Save, but an ImportExportPath set on Com6315.Env
    ''' by import or export earlier stays set in memory.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Frm_FSDLEENV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Boolean.Parse accepts only "True" or "False" (any case), so any other resource text
        ' throws here before the form is filled.
        Dim B_IsValidEN As Boolean = Boolean.Parse(My.Resources.IsValidEN)

        If B_IsValidEN = False Then
            '日本語版以外ではロゴの指定を省略
            Me.Tab_Env.TabPages.Remove(Me.Tab_Option9)
            ' Both tabs are dropped before the form is filled, so on this path their controls are
            ' never shown, though Fnc_EnvToForm still runs against them.
            Me.Tab_Env.TabPages.Remove(Me.Tab_Option10)
        End If

        'クラス配列から画面配列へデータを渡す
        Fnc_EnvToForm(Com6315.Env)

        'ロゴイメージの画面の設定
        Fnc_LogoInit()

        'ロケーション名一覧の制御
        Fnc_IdDCheck()

    End Sub
    ''' <summary>
    ''' PictureBox hides AllowDrop from the designer, so drop is switched on here at run time for
    ''' all six logo boxes.
    ''' </summary>
    Private Sub Fnc_LogoInit()
        Me.Pic_HeadImg_L.AllowDrop = True
        Me.Pic_HeadImg_C.AllowDrop = True
        Me.Pic_HeadImg_R.AllowDrop = True
        Me.Pic_FootImg_L.AllowDrop = True
        Me.Pic_FootImg_C.AllowDrop = True
        Me.Pic_FootImg_R.AllowDrop = True
    End Sub
    ''' <summary>
    ''' It runs after Fnc_EnvToForm on load so the row count reflects the loaded location list; with
    ''' zero rows Edit and Delete are disabled because both need a selected row.
    ''' </summary>
    Private Sub Fnc_IdDCheck() '設置場所名テーブルの行数によってボタンの有効化・無効化
        If Me.Dgr_LocationList.RowCount > 0 Then
            Me.Btn_Location_Edit.Enabled = True
            Me.Btn_Location_Del.Enabled = True
        Else
            Me.Btn_Location_Edit.Enabled = False
            Me.Btn_Location_Del.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The current cell is used rather than e, and the colour is stored both as the cell's
    ''' background and as its text.
    ''' </summary>
    Private Sub Dgr_EditGraph_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_EditGraph.CellDoubleClick
        Dim dlg As New ColorDialog

        ' Only columns 3 to 5 hold colours, and a cell showing "------" is excluded, so
        ' double-clicking it opens no dialog.
        If Me.Dgr_EditGraph.CurrentCell.ColumnIndex >= 3 AndAlso Me.Dgr_EditGraph.CurrentCell.ColumnIndex <= 5 AndAlso Me.Dgr_EditGraph.CurrentCell.Value.ToString() <> "------" Then
            dlg.Color = Me.Dgr_EditGraph.CurrentCell.Style.BackColor
            dlg.AllowFullOpen = True
            dlg.FullOpen = True
            dlg.AnyColor = True
            dlg.SolidColorOnly = False
            ' ToWin32 turns the current colour into the COLORREF integer the dialog expects, so it
            ' appears as the first custom colour slot.
            dlg.CustomColors = New Integer() {System.Drawing.ColorTranslator.ToWin32(Me.Dgr_EditGraph.CurrentCell.Style.BackColor)}
            dlg.ShowHelp = False
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Dgr_EditGraph.CurrentCell.Style.BackColor = dlg.Color
                Me.Dgr_EditGraph.CurrentCell.Style.SelectionBackColor = dlg.Color
                ' The value is six hex digits in red, green, blue order with no "#", for example
                ' R=255, G=128, B=0 gives "FF8000".
                Me.Dgr_EditGraph.CurrentCell.Value = String.Format("{0:X2}{1:X2}{2:X2}", dlg.Color.R, dlg.Color.G, dlg.Color.B)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any column from 3 onward opens the picker; column 3 is the only colour column the tree
    ''' handler fills.
    ''' </summary>
    Private Sub Dgr_EditGraphHarmonic_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_EditGraphHarmonic.CellDoubleClick
        Dim dlg As New ColorDialog

        If Me.Dgr_EditGraphHarmonic.CurrentCell.ColumnIndex >= 3 Then
            dlg.Color = Me.Dgr_EditGraphHarmonic.CurrentCell.Style.BackColor
            dlg.AllowFullOpen = True
            dlg.FullOpen = True
            dlg.AnyColor = True
            dlg.SolidColorOnly = False
            dlg.CustomColors = New Integer() {System.Drawing.ColorTranslator.ToWin32(Me.Dgr_EditGraphHarmonic.CurrentCell.Style.BackColor)}
            dlg.ShowHelp = False
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Dgr_EditGraphHarmonic.CurrentCell.Style.BackColor = dlg.Color
                Me.Dgr_EditGraphHarmonic.CurrentCell.Style.SelectionBackColor = dlg.Color
                Dim col As String = String.Format("{0:X2}{1:X2}{2:X2}", dlg.Color.R, dlg.Color.G, dlg.Color.B)
                Me.Dgr_EditGraphHarmonic.CurrentCell.Value = col
                ' The grid rows are copies from CopyToDataTable, so without this write-back the
                ' new colour would be lost when the tree selection rebuilds the grid.
                Dim r As Integer = Me.Dgr_EditGraphHarmonic.CurrentRow.Index
                Dim HKEY As String = Me.Dgr_EditGraphHarmonic.Rows(r).Cells(0).Value.ToString()
                ' Single quotes in the key are doubled for the Select filter syntax, e.g. a key
                ' a'b becomes KEY = 'a''b'; the first matching row takes the colour.
                Dim drs() As DataRow = DtS_Harmonic.Tables(0).Select("KEY = '" & HKEY.Replace("'", "''") & "'")
                drs(0).Item("COLOR") = col
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all four browse buttons and tells them apart by control name, so a
    ''' renamed button matches no Case, opens the dialog with no preset path and discards the
    ''' result.
    ''' </summary>
    Private Sub Btn_RefPathPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RefPathPreset.Click, Btn_RefPathPcData.Click, Btn_RefPathSync.Click, Btn_RefPathMonitor.Click
        Dim fb As New FolderBrowserDialog

        fb.Description = My.Resources.SelectFolder
        fb.RootFolder = System.Environment.SpecialFolder.Desktop


        Select Case DirectCast(sender, Control).Name
            Case "Btn_RefPathPreset"
                fb.SelectedPath = Txt_PathPreset.Text
            Case "Btn_RefPathPcData"
                fb.SelectedPath = Txt_PathPcData.Text
            Case "Btn_RefPathSync"
                fb.SelectedPath = Txt_PathSync.Text
            Case "Btn_RefPathMonitor"
                fb.SelectedPath = Txt_PathMonitor.Text
        End Select

        ' The chosen folder is copied to the matching text box only on OK, so cancelling keeps the
        ' typed path.
        fb.ShowNewFolderButton = True    ' フォルダ作成を行うボタンを表示する

        If (fb.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Select Case DirectCast(sender, Control).Name
                Case "Btn_RefPathPreset"
                    Txt_PathPreset.Text = fb.SelectedPath
                Case "Btn_RefPathPcData"
                    Txt_PathPcData.Text = fb.SelectedPath
                Case "Btn_RefPathSync"
                    Txt_PathSync.Text = fb.SelectedPath
                Case "Btn_RefPathMonitor"
                    Txt_PathMonitor.Text = fb.SelectedPath
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The same name dispatch as the browse handler picks which path to open; an empty or unknown
    ''' path fails Directory.Exists and shows the warning.
    ''' </summary>
    Private Sub Btn_OpenPathPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OpenPathPreset.Click, Btn_OpenPathPcData.Click, Btn_OpenPathSync.Click, Btn_OpenPathMonitor.Click
        Dim s_Folder As String = ""

        Select Case DirectCast(sender, Control).Name
            Case "Btn_OpenPathPreset"
                s_Folder = Txt_PathPreset.Text
            Case "Btn_OpenPathPcData"
                s_Folder = Txt_PathPcData.Text
            Case "Btn_OpenPathSync"
                s_Folder = Txt_PathSync.Text
            Case "Btn_OpenPathMonitor"
                s_Folder = Txt_PathMonitor.Text
        End Select

        If System.IO.Directory.Exists(s_Folder) Then
            ' Starting a directory path goes through the shell, which opens the folder in a file
            ' browser window.
            System.Diagnostics.Process.Start(s_Folder)
        Else
            System.Windows.Forms.MessageBox.Show( _
                My.Resources.FolderNotExistError, _
                My.Resources.AppName, _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The file is loaded into a separate Cls_CSALENVI and only shown in the controls; Com6315.Env
    ''' takes the values only if the user then presses OK.
    ''' </summary>
    Private Sub Btn_ImpEnv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ImpEnv.Click

        Dim cEnv_impo As New Cls_CSALENVI
        Dim dlg As New OpenFileDialog
        Dim w_ImportFile As String

        'OpenFileDialog ボックスの初期設定
        dlg.InitialDirectory = Com6315.Env.ImportExportPath  '前回利用したフォルダ
        dlg.Filter = My.Resources.EnvIniExtList
        dlg.FilterIndex = 1
        dlg.Title = My.Resources.SelectFile
        dlg.RestoreDirectory = True
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True

        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            w_ImportFile = dlg.FileName

            ' A failed Load leaves the controls untouched, but the folder is still remembered
            ' below because that step sits outside this If.
            If cEnv_impo.Load(w_ImportFile) = True Then
                'クラス配列から画面配列へデータを渡す
                Fnc_EnvToForm(cEnv_impo)
            End If

            '前回利用したフォルダを記録
            Com6315.Env.ImportExportPath = System.IO.Path.GetDirectoryName(w_ImportFile)

        End If

    End Sub
    ''' <summary>
    ''' Export needs the same valid paths as OK, and it never saves Com6315.Env itself, only the
    ''' remembered folder in memory.
    ''' </summary>
    Private Sub Btn_ExpEnv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExpEnv.Click

        Dim cEnv_expo As New Cls_CSALENVI
        Dim dlg As New SaveFileDialog
        Dim b_Ret As Boolean
        Dim w_Preset As String
        Dim w_ExportFile As String = ""

        b_Ret = Fnc_CheckInput()
        If b_Ret Then

            'SaveFileDialog ボックスの初期設定
            dlg.FileName = ValidFileName("env_" & Now.ToShortDateString & "_" & Now.ToLongTimeString & ".ini", "_")
            dlg.InitialDirectory = Com6315.Env.ImportExportPath    '前回利用したフォルダ
            dlg.Filter = My.Resources.EnvIniExtList
            dlg.FilterIndex = 1
            dlg.Title = My.Resources.FileSaveMsg
            dlg.RestoreDirectory = True
            dlg.OverwritePrompt = True
            dlg.CheckPathExists = True

            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                w_ExportFile = dlg.FileName

                ' cEnv_expo is loaded before the form's values are laid over it, then the result
                ' is written to the chosen file.
                cEnv_expo.Load()
                Fnc_FormToEnv(cEnv_expo)
                cEnv_expo.Save(w_ExportFile)

                '前回利用したフォルダを記録
                Com6315.Env.ImportExportPath = System.IO.Path.GetDirectoryName(w_ExportFile)

            End If

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, env.def next to the executable replaces the user's env.ini and is shown
    ''' in the controls; nothing happens if the user cancels or env.def fails to load.
    ''' </summary>
    Private Sub Btn_InitEnv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InitEnv.Click
        Dim c_Env As New Cls_CSALENVI
        Dim s_Msg As String
        Dim b_Ret As System.Windows.Forms.DialogResult
        Dim s_FileDef As String
        Dim s_PresentFile As String
        Dim s_FenvilorFolder As String
        Dim s_ConfFolder As String

        s_Msg = My.Resources.EnvInitializeMsg

        b_Ret = MessageBox.Show(s_Msg, My.Resources.AppName, MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question)

        If b_Ret = System.Windows.Forms.DialogResult.OK Then
            ' The file must sit in the startup folder; its base name "env" also names the target
            ' file below.
            s_FileDef = Application.StartupPath & System.IO.Path.DirectorySeparatorChar & "env.def"

            If c_Env.Load(s_FileDef) = True Then

                s_FenvilorFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
                ' The target is
                ' Documents\ConstFolderFenvilor\[ConstFolderWinV2\]ConstMeterFolder\Conf\env.ini.
                ' The ConstFolderWinV2 part is skipped when that resource is empty.
                s_FenvilorFolder = s_FenvilorFolder & System.IO.Path.DirectorySeparatorChar & My.Resources.ConstFolderFenvilor

                If 0 < My.Resources.ConstFolderWinV2.Length Then
                    s_FenvilorFolder = s_FenvilorFolder & System.IO.Path.DirectorySeparatorChar & My.Resources.ConstFolderWinV2
                End If

                s_FenvilorFolder = s_FenvilorFolder & System.IO.Path.DirectorySeparatorChar & My.Resources.ConstMeterFolder

                'パス設定
                s_ConfFolder = s_FenvilorFolder & System.IO.Path.DirectorySeparatorChar & "Conf"

                'コピーするファイル名(パスも含む)を指定する
                s_PresentFile = s_ConfFolder & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileNameWithoutExtension(s_FileDef) & ".ini"

                ' Overwrite is True, so the existing env.ini is replaced without a prompt;
                ' File.Copy throws if the Conf folder does not exist.
                System.IO.File.Copy(s_FileDef, s_PresentFile, True)

                Fnc_EnvToForm(c_Env)

                ' The location list and the six logo path boxes are cleared here in addition to
                ' whatever Fnc_EnvToForm sets from the defaults.
                Dgr_LocationList.Rows.Clear()

                Txt_HeadImg_L.Text = String.Empty
                Txt_HeadImg_C.Text = String.Empty
                Txt_HeadImg_R.Text = String.Empty

                Txt_FootImg_L.Text = String.Empty
                Txt_FootImg_C.Text = String.Empty
                Txt_FootImg_R.Text = String.Empty
            End If
        End If

    End Sub

    ''' <summary>
    ''' The selected node's name prefix picks the filter: CAT compares each row's category, SCA its
    ''' sub-category, ALL shows every row.
    ''' </summary>
    Private Sub Trv_EditGraphNavi_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Trv_EditGraphNavi.AfterSelect

        If Me.Trv_EditGraphNavi.SelectedNode IsNot Nothing Then
            Dim i As Integer
            Dim naviname As String
            Dim key As String
            Dim sKey As String
            Dim naviKey As String = Me.Trv_EditGraphNavi.SelectedNode.Name.ToString()

            ' Mid takes the first three characters; a shorter or other name matches no Case, and
            ' row visibility stays as it was.
            Select Case Mid(naviKey, 1, 3)
                Case "CAT"
                    For i = 0 To Me.Dgr_EditGraph.Rows.Count - 1
                        sKey = Me.Dgr_EditGraph.Rows(i).Cells(0).Value.ToString()
                        ' A key missing from the dictionary yields "***", which never equals a
                        ' node name, so such rows are hidden under any CAT or SCA node.
                        naviname = DicValue(Com6315.Env.DicGraphCategory, sKey, "***")
                        If naviname = naviKey Then
                            ' Rows are hidden rather than removed, so colour edits in hidden rows
                            ' survive a change of filter.
                            Me.Dgr_EditGraph.Rows(i).Visible = True
                        Else
                            Me.Dgr_EditGraph.Rows(i).Visible = False
                        End If
                    Next
                Case "SCA"
                    For i = 0 To Me.Dgr_EditGraph.Rows.Count - 1
                        sKey = Me.Dgr_EditGraph.Rows(i).Cells(0).Value.ToString()
                        key = DicValue(Com6315.Env.DicGraphSubCategory, sKey, "***")
                        If key = naviKey Then
                            Me.Dgr_EditGraph.Rows(i).Visible = True
                        Else
                            Me.Dgr_EditGraph.Rows(i).Visible = False
                        End If
                    Next
                Case "ALL"
                    For i = 0 To Me.Dgr_EditGraph.Rows.Count - 1
                        Me.Dgr_EditGraph.Rows(i).Visible = True
                    Next
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Each selection rebuilds the grid from a filtered copy of DtS_Harmonic, keyed on the node
    ''' name's first letter: C and S filter on GRAPH_TYPE, A takes all rows.
    ''' </summary>
    Private Sub Trv_EditGraphNaviHarmonic_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Trv_EditGraphNaviHarmonic.AfterSelect

        Dim cellColor As Color
        Dim i As Integer
        Dim r As Integer
        Dim HKey As String
        Dim HNavi As String
        Dim dt As New DataTable()

        HKey = ""
        HNavi = ""

        If Me.Trv_EditGraphNaviHarmonic.SelectedNode IsNot Nothing Then
            Dim naviKey As String = Me.Trv_EditGraphNaviHarmonic.SelectedNode.Name.ToString()

            Select Case Mid(naviKey, 1, 1)
                Case "C"
                    ' CATE_DISPNAME shows the CATE_Harmonic rows, and its own name is restored
                    ' after the query so the column switch below still sees CATE_DISPNAME.
                    If naviKey = "CATE_DISPNAME" Then
                        HNavi = naviKey
                        naviKey = "CATE_Harmonic"
                    End If
                    Dim rows = From dr In DtS_Harmonic.Tables(0) Where dr.Field(Of String)("GRAPH_TYPE") = naviKey
                    ' CopyToDataTable throws on an empty sequence, so with no match dt stays the
                    ' empty table and the grid is only cleared.
                    If rows.Count > 0 Then
                        dt = rows.CopyToDataTable()
                    End If
                    If HNavi <> "" Then
                        naviKey = HNavi
                    End If
                Case "S"
                    Dim rows = From dr In DtS_Harmonic.Tables(0) Where dr.Field(Of String)("GRAPH_TYPE") = naviKey
                    If rows.Count > 0 Then
                        dt = rows.CopyToDataTable()
                    End If
                Case "A"
                    Dim rows = From dr In DtS_Harmonic.Tables(0) Select dr
                    If rows.Count > 0 Then
                        dt = rows.CopyToDataTable()
                    End If
            End Select

            If Me.Dgr_EditGraphHarmonic.Rows.Count > 0 Then
                For i = 0 To Me.Dgr_EditGraphHarmonic.Rows.Count - 1
                    ' Removing index 0 once per original row empties the grid whatever its count.
                    Me.Dgr_EditGraphHarmonic.Rows.RemoveAt(0)
                Next
            End If

            With Me.Dgr_EditGraphHarmonic
                For r = 0 To dt.Rows.Count - 1
                    .Rows.Add()
                    .Rows(r).Cells(0).Value = dt.Rows(r)("KEY").ToString()
                    .Rows(r).Cells(1).Value = dt.Rows(r)("DATA_NAME").ToString()
                    .Rows(r).Cells(2).Value = dt.Rows(r)("DATA_ALIAS").ToString()
                    ' The colour column is shown only for CATE_DISPNAME_JISUU; every other node
                    ' hides it.
                    Select Case naviKey
                        Case "CATE_DISPNAME"
                            .Columns(3).Visible = False
                        Case "CATE_DISPNAME_JISUU"
                            .Columns(3).Visible = True
                            With .Rows(r).Cells(3)
                                Dim col As String = dt.Rows(r)("COLOR").ToString()
                                ' COLOR holds RRGGBB hex, read back with a "0x" prefix, e.g.
                                ' "FF8000" gives red 255, green 128, blue 0.
                                cellColor = System.Drawing.ColorTranslator.FromHtml("0x" & col)
                                .Style.BackColor = cellColor
                                .Style.SelectionBackColor = cellColor
                            End With

                        Case Else
                            .Columns(3).Visible = False
                    End Select
                Next
            End With

        End If
    End Sub

    ''' <summary>
    ''' The four paths are checked in order and the first one whose folder does not exist stops the
    ''' rest; an empty box also fails, and True means all four exist.
    ''' </summary>
    Private Function Fnc_CheckInput() As Boolean
        Dim b_Ret As Boolean = True
        Dim s_Msg As String = ""

        '以下のチェック

        'パスの存在
        If b_Ret = True Then
            If System.IO.Directory.Exists(Txt_PathPreset.Text) = False Then
                b_Ret = False
                s_Msg = My.Resources.PresetPathError
                ' On failure the first tab is selected before Focus, so the box being focused is
                ' visible.
                Tab_Env.SelectedIndex = 0
                Txt_PathPreset.Focus()
            End If
        End If
        If b_Ret = True Then
            If System.IO.Directory.Exists(Txt_PathPcData.Text) = False Then
                b_Ret = False
                s_Msg = My.Resources.PcDataPathError
                Tab_Env.SelectedIndex = 0
                Txt_PathPcData.Focus()
            End If
        End If
        If b_Ret = True Then
            If System.IO.Directory.Exists(Txt_PathSync.Text) = False Then
                b_Ret = False
                s_Msg = My.Resources.SyncPathError
                Tab_Env.SelectedIndex = 0
                Txt_PathSync.Focus()
            End If
        End If
        If b_Ret = True Then
            If System.IO.Directory.Exists(Txt_PathMonitor.Text) = False Then
                b_Ret = False
                s_Msg = My.Resources.MonitorPathError
                Tab_Env.SelectedIndex = 0
                Txt_PathMonitor.Focus()
            End If
        End If

        'エラーの場合メッセージ表示
        If b_Ret = False Then
            ' Only one message is shown, for the first failing path.
            System.Windows.Forms.MessageBox.Show( _
                s_Msg, _
                My.Resources.AppName, _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If

        Return b_Ret
    End Function


End Class
