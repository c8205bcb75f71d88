Imports System.IO
Imports ZalroTra

''' <summary>The program's start and the jobs of its main window.</summary>
Public Class ProgramTests

    ''' <summary>
    ''' A recorded data set is moved to sit directly in PcData under an eight-character name, with
    ''' its INI file renamed to carry that name. StartUp must then file it under PcData\serial\name,
    ''' and the main form must list it by that full path.
    ''' </summary>
    <Fact>
    Public Sub StartUpFilesADataSetDroppedInPcDataBySerial()
        ' "D" plus the first seven hex digits of a new GUID makes a fresh eight-character name on
        ' each run, e.g. "D3f9a01c", so folders left by earlier runs do not collide with it.
        Dim name = "D" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim dropped = Path.Combine(ProgramRun.DataRoot, "PcData", name)
        ' RecordDataSet has already filed the set under PcData\serial\; moving it up one level
        ' leaves it loose in PcData, where StartUp looks for sets to file.
        Directory.Move(ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30)), dropped)
        ' Only the INI file is renamed, e.g. to INID3f9a01c.PQD. The INP file keeps its name, and
        ' the asserts look for it after filing.
        File.Move(Path.Combine(dropped, "INIS0001.PQD"), Path.Combine(dropped, "INI" & name & ".PQD"))
        ProgramRun.StartUp()
        ' Conf\env.ini shows that StartUp ran its copy step. The dropped folder being gone and
        ' INPS0001.PQD being found under serial\name show that the set was moved rather than
        ' copied.
        Assert.True(File.Exists(Path.Combine(ProgramRun.DataRoot, "Conf", "env.ini")))
        Assert.False(Directory.Exists(dropped))
        Dim filed = Path.Combine(ProgramRun.DataRoot, "PcData", ProgramRun.Serial, name)
        Assert.True(File.Exists(Path.Combine(filed, "INPS0001.PQD")))
        ' Main calls StartUp again only while the form is not yet visible. RefreshMeasureData
        ' rereads PcData, so MeasureDataFolder holds the newly filed folder.
        Dim main = ProgramRun.Main()
        main.RefreshMeasureData()
        Assert.Contains(main.MeasureDataFolder, Function(d) d.FolderName = filed)
    End Sub

    ''' <summary>
    ''' The handler clicks Btn_Analyze in the welcome dialog that Tsb_Menu opens. The navigator must
    ''' then select ALLDATA and show the local data list.
    ''' </summary>
    <Fact>
    Public Sub WelcomeMenuSelectsTheChosenPart()
        Dim main = ProgramRun.Main()
        ' The handler is registered before the press because the welcome dialog is modal.
        ' PerformClick does not return until the dialog closes, so the Watch timer must already
        ' hold the answer when the dialog appears.
        ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSALWLCM AndAlso ProgramRun.Click(f, "Btn_Analyze"))
        Press(main, "Tsb_Menu")
        Assert.Equal("ALLDATA", Navi(main).SelectedNode.Name)
        Assert.True(CType(ProgramRun.Field(main, "Usc_LocalData"), Control).Visible)
    End Sub

    ''' <summary>
    ''' Two sets are recorded and one is edited to another ID and wiring. Each navigator node's row
    ''' count is compared with the matching entries of MeasureDataFolder rather than with fixed
    ''' numbers, because other tests leave their own sets in PcData.
    ''' </summary>
    <Fact>
    Public Sub PcDataIsListedBySerialIdAndWiring()
        Dim other = ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        Dim ini = Directory.GetFiles(other, "INI*")(0)
        ' The header is edited as text in place: ID 00-001 becomes 77-777 and wiring 3P4W becomes
        ' 1P2W-1, giving one set per value of each node kind.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("ID NUMBER,:,'00-001,", "ID NUMBER,:,'77-777,").Replace("WIRING,:,'3P4W,", "WIRING,:,'1P2W-1,"))
        ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        Dim main = ProgramRun.Main()
        main.RefreshMeasureData()
        Dim data = main.MeasureDataFolder
        ' Node names are a prefix plus the value: ALLDATA, "S" plus the serial (e.g. "S23010001"),
        ' "I" plus the ID and "W" plus the wiring.
        Assert.Equal(data.Length, Rows(main, "ALLDATA"))
        Assert.Equal(data.Count(Function(d) d.HeadInfo.SERIAL_NUMBER = ProgramRun.Serial), Rows(main, "S" & ProgramRun.Serial))
        Assert.Equal(data.Count(Function(d) d.HeadInfo.ID_NUMBER = "77-777"), Rows(main, "I77-777"))
        Assert.Equal(data.Count(Function(d) d.HeadInfo.ID_NUMBER = "00-001"), Rows(main, "I00-001"))
        ' WIRING is indexed, and only its first element is compared with the node's wiring name.
        Assert.Equal(data.Count(Function(d) d.HeadInfo.WIRING(0) = "1P2W-1"), Rows(main, "W1P2W-1"))
        Assert.Equal(data.Count(Function(d) d.HeadInfo.WIRING(0) = "3P4W"), Rows(main, "W3P4W"))
        ' Only the edited set is deleted; the unedited one stays in PcData like the sets of other
        ' tests.
        Directory.Delete(other, True)
    End Sub

    ''' <summary>Selects a navigator node by name and counts the data sets the list then shows.</summary>
    Private Shared Function Rows(main As Frm_FSDMMAIN, node As String) As Integer
        ' Nodes.Find with True searches the whole tree, and (0) throws if no node has that name.
        ' The grid is read straight after the assignment with no message pumping, so the count
        ' relies on the list being refilled while the node is selected.
        Navi(main).SelectedNode = Navi(main).Nodes.Find(node, True)(0)
        ' The grid is reached through two private fields: the local data control on the main form,
        ' then that control's grid.
        Return CType(ProgramRun.Field(ProgramRun.Field(main, "Usc_LocalData"), "Dgr_LocalDataList"), DataGridView).Rows.Count
    End Function

    ''' <summary>
    ''' The drag-and-drop handlers are called directly with a built event. DragEnter must accept a
    ''' folder with Copy, and DragDrop must file it under the serial, keeping the source folder's
    ''' name.
    ''' </summary>
    <Fact>
    Public Sub DroppedFolderIsImportedUnderItsSerial()
        Dim main = ProgramRun.Main()
        Dim name = "M" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim source = Path.Combine(Path.GetTempPath(), name)
        Directory.Move(ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30)), source)
        File.Move(Path.Combine(source, "INIS0001.PQD"), Path.Combine(source, "INI" & name & ".PQD"))
        ' The data object holds one folder path in FileDrop format. Allowed effects are Copy and
        ' the current effect starts at None, so the value DragEnter sets can be checked.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {source}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' Run finds the handler by name and by two parameters; the main form is passed as sender.
        ProgramRun.Run(main, "Frm_FSDMMAIN_DragEnter", main, drop)
        Assert.Equal(DragDropEffects.Copy, drop.Effect)
        ProgramRun.Run(main, "Frm_FSDMMAIN_DragDrop", main, drop)
        Dim filed = Path.Combine(ProgramRun.DataRoot, "PcData", ProgramRun.Serial, name)
        Assert.True(File.Exists(Path.Combine(filed, "INPS0001.PQD")))
        ' No RefreshMeasureData is called here, so the drop itself must bring the filed folder
        ' into MeasureDataFolder.
        Assert.Contains(main.MeasureDataFolder, Function(d) d.FolderName = filed)
        ' The import leaves the source folder in place; the test removes it.
        Directory.Delete(source, True)
    End Sub

    ''' <summary>
    ''' Pick answers the open dialog with the renamed INI file. The set is filed under the serial
    ''' with its source folder's name, and the folder of the chosen file is kept as
    ''' ImportExportPath.
    ''' </summary>
    <Fact>
    Public Sub ImportByMenuFilesTheChosenDataSetUnderItsSerial()
        Dim main = ProgramRun.Main()
        Dim name = "F" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim source = Path.Combine(Path.GetTempPath(), name)
        Directory.Move(ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30)), source)
        File.Move(Path.Combine(source, "INIS0001.PQD"), Path.Combine(source, "INI" & name & ".PQD"))
        ' As with other modal dialogs, the answer must be waiting before the press that opens the
        ' file dialog.
        ProgramRun.Answer(Pick(Path.Combine(source, "INI" & name & ".PQD")))
        Press(main, "Mni_Import")
        Assert.True(File.Exists(Path.Combine(ProgramRun.DataRoot, "PcData", ProgramRun.Serial, name, "INPS0001.PQD")))
        ' The stored path is the picked file's folder exactly as built, with no trailing
        ' separator.
        Assert.Equal(source, Com6315.Env.ImportExportPath)
        Directory.Delete(source, True)
    End Sub

    ''' <summary>Answers the next file dialog as the user does: types the path as the file name and clicks Open / Save.</summary>
    Public Shared Function Pick(file As String) As Func(Of Form, Boolean)
        ' Handlers that return False leave the form to the other handlers that Answer holds.
        Return Function(f)
                   ' A file dialog is recognised by the type name of its form. The dialog object
                   ' itself is reached through that form's owner field.
                   If f.GetType.Name <> "DialogForm" Then Return False
                   Dim dialog = ProgramRun.Field(f, "owner")
                   ' Typing into the file name box and clicking the button sends the path through
                   ' the dialog's own checks, as it would for a user.
                   CType(ProgramRun.Field(dialog, "fileNameComboBox"), ComboBox).Text = file
                   CType(ProgramRun.Field(dialog, "openSaveButton"), Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' A file named full.cas is written into a fresh set's folder, and the clear-cache menu, once
    ''' confirmed, must delete it.
    ''' </summary>
    <Fact>
    Public Sub ClearCacheDeletesTheCacheFilesOfPcData()
        Dim main = ProgramRun.Main()
        Dim cache = Path.Combine(ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30)), "full.cas")
        File.WriteAllText(cache, "cache")
        ' Clearing is refused while another window is open: earlier tests' windows are done with (the main form's own dialogs stay).
        Dim own = {ProgramRun.Field(main, "Prv_FSWIRIMG"), ProgramRun.Field(main, "Prv_FSHAMRNG")}
        ' Every open form except the main form and its two dialog fields is disposed; ToArray is
        ' needed because disposing changes OpenForms during the loop.
        For Each other In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot main AndAlso Not own.Contains(f)).ToArray
            other.Dispose()
        Next
        ' Confirm answers the confirmation box Yes, so the clearing goes ahead.
        Confirm(Sub() Press(main, "Mni_ClearCache"))
        Assert.False(File.Exists(cache))
    End Sub

    ''' <summary>
    ''' The settings dialog must show the PcData path, and after OK the changed digit count must be
    ''' both in effect and saved to the settings file.
    ''' </summary>
    <Fact>
    Public Sub SettingsDialogShowsAndSavesTheEnvironment()
        Dim main = ProgramRun.Main()
        Dim digits As String = Nothing
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLEENV Then Return False
                              Assert.Equal(Com6315.Env.Path.PcData, CType(ProgramRun.Field(f, "Txt_PathPcData"), TextBox).Text)
                              Dim combo = CType(ProgramRun.Field(f, "Cmb_NumberOfDigits"), ComboBox)
                              ' This moves the selection one step with wrap-around: with three
                              ' items, index 2 becomes 0, and an unselected box (-1) becomes 0.
                              combo.SelectedIndex = (combo.SelectedIndex + 1) Mod combo.Items.Count
                              ' The key of the newly selected item is what the saved
                              ' NumberOfDigits value must equal.
                              digits = CyteVik.Mod_MCALKEWC.SelectedComboKey(combo)
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
        Press(main, "Mnu_Option")
        ' A new Cls_CSALENVI loaded from its default place reads the file again, so this proves OK
        ' wrote the value to disk and not only to Com6315.
        Assert.Equal(CInt(digits), Com6315.SettingNumberOfDigits)
        Dim saved As New Cls_CSALENVI
        saved.Load()
        Assert.Equal(digits, saved.GetValue("Setting", "NumberOfDigits", ""))
    End Sub

    ''' <summary>
    ''' The culling value is exported, reset and imported again inside the dialog, which is then
    ''' cancelled. Export must write 37, reset must give 0, import must give 37 again, and the live
    ''' setting must stay unchanged.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreExportedResetAndImportedAgain()
        Dim main = ProgramRun.Main()
        Dim file = Path.Combine(Path.GetTempPath(), "env-" & Guid.NewGuid.ToString("N") & ".ini")
        ' Reset reads env.def beside the program; under the test host that is the host's folder.
        Dim shipped = Path.Combine(Application.StartupPath, "env.def")
        ' env.def is copied only if it is missing and deleted afterwards only in that case, so a
        ' file that was already there is left alone.
        Dim placed = Not System.IO.File.Exists(shipped)
        If placed Then System.IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "env.def"), shipped)
        Dim culling As Integer() = Nothing
        ' The value is taken before the dialog opens, to show afterwards that cancelling kept it.
        Dim before = Com6315.Env.GetValue("Setting", "Culling", "")
        Try
            InSettings(main, Sub(f)
                                 Dim track = CType(ProgramRun.Field(f, "Trb_Culling"), TrackBar)
                                 ' 37 differs from the reset value 0, so each step's effect can be
                                 ' seen on the track bar.
                                 track.Value = 37
                                 ProgramRun.Answer(Pick(file))
                                 ' The click handlers are called directly with a sender of
                                 ' Nothing; export opens its own save dialog, which the Pick
                                 ' handler answers with the temporary file.
                                 ProgramRun.Run(f, "Btn_ExpEnv_Click", Nothing, EventArgs.Empty)
                                 ProgramRun.Run(f, "Btn_InitEnv_Click", Nothing, EventArgs.Empty)
                                 Dim reset = track.Value
                                 ProgramRun.Answer(Pick(file))
                                 ProgramRun.Run(f, "Btn_ImpEnv_Click", Nothing, EventArgs.Empty)
                                 ' culling holds the value after reset and the value after import,
                                 ' in that order.
                                 culling = {reset, track.Value}
                                 ' Cancelled: the import only fills the dialog, and the thinning it carries stays out of the settings the event viewer reads.
                                 ProgramRun.Click(f, "Btn_Cancel")
                             End Sub)
        Finally
            If placed Then System.IO.File.Delete(shipped)
        End Try
        Dim exported As New Cls_CSALENVI
        exported.Load(file)
        Assert.Equal("37", exported.GetValue("Setting", "Culling", ""))
        Assert.Equal({0, 37}, culling)
        Assert.Equal(before, Com6315.Env.GetValue("Setting", "Culling", ""))
        System.IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub LogoChosenInSettingsIsKeptForTheReports()
        Dim main = ProgramRun.Main()
        Dim logo = Path.Combine(Path.GetTempPath(), "logo-" & Guid.NewGuid.ToString("N") & ".png")
        ' A blank 40 by 20 PNG is enough, since only its size is compared.
        Using image As New Drawing.Bitmap(40, 20)
            image.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim shown As Drawing.Image = Nothing
        InSettings(main, Sub(f)
                             ProgramRun.Answer(Pick(logo))
                             ' The left header text box is passed as sender. The chosen image is
                             ' then expected in the left picture box and under key "0" of
                             ' DicLogoImage.
                             ProgramRun.Run(f, "Txt_Image_DoubleClick", ProgramRun.Field(f, "Txt_HeadImg_L"), EventArgs.Empty)
                             shown = CType(ProgramRun.Field(f, "Pic_HeadImg_L"), PictureBox).Image
                             ProgramRun.Click(f, "Btn_Ok")
                         End Sub)
        ' The entry holds the file name first and the full path second.
        Assert.Equal({Path.GetFileName(logo), logo}, Com6315.Env.DicLogoImage("0"))
        Assert.Equal(New Drawing.Size(40, 20), shown.Size)
        ' The user removes the logo again: a click on the picture, confirmed.
        InSettings(main, Sub(f)
                             ' Clicking the picture asks for confirmation, which InSettings
                             ' answers through Confirm; both parts of the entry then become empty
                             ' strings.
                             ProgramRun.Run(f, "Pic_Img_Click", ProgramRun.Field(f, "Pic_HeadImg_L"), EventArgs.Empty)
                             ProgramRun.Click(f, "Btn_Ok")
                         End Sub)
        Assert.Equal({"", ""}, Com6315.Env.DicLogoImage("0"))
        File.Delete(logo)
    End Sub

    ''' <summary>Opens the settings dialog from the menu and takes the user's steps in it (message boxes answered Yes / OK); the dialog is closed after them in any case.</summary>
    Private Shared Sub InSettings(main As Frm_FSDMMAIN, steps As Action(Of Form))
        ' The handler only posts the steps and returns True, so Watch_Tick removes it from Answers
        ' before the steps run.
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLEENV Then Return False
                              ' BeginInvoke runs the steps later inside the dialog's own modal
                              ' loop, so the steps can register new answers and open further modal
                              ' dialogs that the timer still handles.
                              f.BeginInvoke(New Action(Sub()
                                                           Try
                                                               steps(f)
                                                           Finally
                                                               ' The dialog is closed only if it is still visible,
                                                               ' since the steps may already have clicked OK or
                                                               ' Cancel.
                                                               If f.Visible Then f.Close()
                                                           End Try
                                                       End Sub))
                              Return True
                          End Function)
        Confirm(Sub() Press(main, "Mnu_Option"))
    End Sub

    <Fact>
    Public Sub LocationNameAddedInSettingsNamesTheIdNode()
        Dim main = ProgramRun.Main()
        ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        ' named lists the location grid rows whose first cell is "00".
        Dim named = Function(f As Form) CType(ProgramRun.Field(f, "Dgr_LocationList"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = "00").ToArray
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLEENV Then Return False
                              ' Existing "00" rows are removed first, so after the add exactly one
                              ' such row is expected.
                              For Each row In named(f)
                                  CType(ProgramRun.Field(f, "Dgr_LocationList"), DataGridView).Rows.Remove(row)
                              Next
                              ' The add button is posted rather than clicked here, so the edit
                              ' dialog it opens runs after this handler has returned.
                              f.BeginInvoke(New Action(Sub() ProgramRun.Run(f, "Btn_Location_Add_Click", Nothing, EventArgs.Empty)))
                              Return True
                          End Function)
        ProgramRun.Answer(Function(d)
                              If Not TypeOf d Is Frm_FSDLLIED Then Return False
                              CType(ProgramRun.Field(d, "Txt_ID1"), TextBox).Text = "00"
                              CType(ProgramRun.Field(d, "Txt_ID2"), TextBox).Text = "001"
                              CType(ProgramRun.Field(d, "Txt_ID_Name"), TextBox).Text = "Hall"
                              Return ProgramRun.Click(d, "Btn_Ok")
                          End Function)
        ' This handler clicks OK only once the grid holds exactly one "00" row. Before the add
        ' there is none, so on earlier ticks the handler is skipped and stays registered.
        ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSDLEENV AndAlso named(f).Length = 1 AndAlso ProgramRun.Click(f, "Btn_Ok"))
        Press(main, "Mnu_Option")
        ' ID1 "00" and ID2 "001" are joined with a hyphen into the key "00-001".
        Assert.Equal("Hall", Com6315.Env.DicLocationInfo("00-001"))
        ' The node text is the ID followed by the name in brackets, e.g. "00-001 :( Hall )".
        Assert.Equal("00-001 :( Hall )", Navi(main).Nodes.Find("I00-001", True)(0).Text)
        Assert.True(Rows(main, "I00-001") > 0)
    End Sub

    <Fact>
    Public Sub PowerDataSetOpensInItsViewer()
        Dim folder = ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        Dim main = ProgramRun.Main()
        main.RefreshMeasureData()
        Dim list = CType(ProgramRun.Field(main, "Usc_LocalData"), Usc_LocalData)
        ' Each tuple pairs a tool-strip button with the viewer type it must open; there is one
        ' pair.
        For Each viewer In {("Tsb_OpenPower", GetType(Mdi_FSVWMAIN))}
            list.SetSelection(folder, False)
            Press(list, viewer.Item1)
            Dim opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType Is viewer.Item2 AndAlso f.Visible)
            Assert.True(opened IsNot Nothing, viewer.Item1)
            opened.Close()
            ' A condition that is never true makes Pump handle messages for the full second,
            ' letting the close finish; its False result is ignored.
            ProgramRun.Pump(Function() False, 1)
        Next
    End Sub

    <Fact>
    Public Sub HarmonicRangeEditorWritesBackIntoThePreset()
        Dim main = ProgramRun.Main()
        Dim preset = ProgramRun.Field(main, "Usc_Preset")
        ' The preset editor is loaded from preset.def in the test output folder.
        ProgramRun.Run(preset, "Fnc_SetPresetEdit", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "preset.def"))
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSHAMRNG Then Return False
                              Dim grid = CType(ProgramRun.Field(f, "Dgv_Range"), DataGridView)
                              ' Grid row 2, column 1 maps to voltage entry 2, and row 4, column 2
                              ' maps to current entry 4. The "12" typed is expected back as
                              ' "12.0", while "7.5" stays as typed.
                              grid.Rows(2).Cells(1).Value = "7.5"
                              grid.Rows(4).Cells(2).Value = "12"
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
        Dim navi = CType(ProgramRun.Field(main, "Trv_MainNavi"), TreeView)
        ' Selecting the PQ6315 node shows the preset panel on the main form.
        navi.SelectedNode = navi.Nodes("PQ6315")
        Dim pages = CType(ProgramRun.Field(preset, "Trv_PresetNavi"), TreeView)
        pages.SelectedNode = pages.Nodes("Measurement")
        ' At the main window's own size the Measurement page scrolls its lowest button into view.
        Dim edit = CType(ProgramRun.Field(preset, "Btn_Harmonic_PermissibleRange_Edit"), Button)
        CType(edit.Parent, Panel).ScrollControlIntoView(edit)
        Dim page = CType(ProgramRun.Field(preset, "Pnl_PresetEdit2"), Panel)
        ' The button's screen rectangle must lie wholly inside the page's, so it can be clicked
        ' where it is shown.
        Assert.True(page.RectangleToScreen(page.ClientRectangle).Contains(edit.RectangleToScreen(edit.ClientRectangle)))
        edit.PerformClick()
        Assert.Equal("7.5", CType(ProgramRun.Field(preset, "Prv_DisplayData_V"), String())(2))
        Assert.Equal("12.0", CType(ProgramRun.Field(preset, "Prv_DisplayData_A"), String())(4))
    End Sub

    <Fact>
    Public Sub DataRecordsAreReadFromADataFile()
        Dim folder = ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        ProgramRun.Main()
        ' Setting FileName reads the file, and Status reports whether the read succeeded.
        Dim data As New Cls_CSALDATF With {.RunMode = 0}
        data.FileName = Path.Combine(folder, "INPS0001.PQD")
        Assert.True(data.Status)
        ' A 30-minute recording is expected to give 30 records.
        Assert.Equal(30, data.FileRec)
        Dim table As New Data.DataTable
        For Each column In {"DATE", "TIME", "AVG_V1[V]", "INTEG_WP+[Wh]"}
            table.Columns.Add(column)
        Next
        ' Reading two records from index 28 takes records 28 and 29, the last two of 30. Row 1
        ' therefore carries the file's last date and time.
        Assert.True(data.GetDataPart(28, 2, table, False))
        Assert.Equal(2, table.Rows.Count)
        Assert.Equal(data.FileDateTimeBtm, table.Rows(1)("DATE") & " " & table.Rows(1)("TIME"))
        Assert.StartsWith("+2.", CStr(table.Rows(1)("AVG_V1[V]")))
        ' Integrated energy grows from one record to the next, so the later record's value is the
        ' larger.
        Assert.True(CDbl(table.Rows(1)("INTEG_WP+[Wh]")) > CDbl(table.Rows(0)("INTEG_WP+[Wh]")))
    End Sub

    ''' <summary>Clicks a tool-strip button or menu item of a form or control by its field name.</summary>
    Public Shared Sub Press(owner As Object, item As String)
        ' The cast fails if the field is not a tool-strip item, such as a plain Button.
        CType(ProgramRun.Field(owner, item), ToolStripItem).PerformClick()
    End Sub

    Public Shared Function Navi(main As Frm_FSDMMAIN) As TreeView
        Return CType(ProgramRun.Field(main, "Trv_MainNavi"), TreeView)
    End Function

    ''' <summary>Runs a step whose message boxes are answered Yes / OK (the other dialogs still by ProgramRun.Answer).</summary>
    Public Shared Sub Confirm(action As Action)
        Const Hidden = Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' A WithEvents field is stored in the "_Watch" backing field, which is read here to get
        ' the timer itself.
        Dim watch = CType(GetType(ProgramRun).GetField("_Watch", Hidden).GetValue(Nothing), Timer)
        Dim tick = GetType(ProgramRun).GetMethod("Watch_Tick", Hidden)
        Dim yes As New Timer With {.Interval = 100}
        AddHandler yes.Tick, Sub()
                                 For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType.Name.Contains("MessageBox")).ToArray
                                     ProgramRun.Messages.Add(CStr(box.GetType.GetField("msgbox_text", Hidden).GetValue(box)))
                                     ' The button text has its & mnemonic removed before matching,
                                     ' and First throws if a box has neither Yes nor OK.
                                     box.Controls.OfType(Of Button).First(Function(b) {"Yes", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
                                 Next
                                 ' Calling Watch_Tick by hand keeps the other registered answers
                                 ' working while the Watch timer is stopped.
                                 tick.Invoke(Nothing, {Nothing, EventArgs.Empty})
                             End Sub
        ' Watch is stopped because its tick closes message boxes without choosing Yes or OK.
        watch.Stop()
        yes.Start()
        Try
            action()
        Finally
            yes.Dispose()
            ' The Finally block restarts Watch even if the action throws, so later tests still get
            ' their dialogs answered.
            watch.Start()
        End Try
    End Sub

End Class

''' <summary>The main window's jobs with the meter stand-in on a port that ports.com lists (/dev/ttyUSB*).</summary>
Public Class MeterOnPort
    Implements IDisposable

    Public ReadOnly Line As New MeterLine
    ''' <summary>
    ''' The process id in the link name keeps two test processes from sharing one port name.
    ''' </summary>
    Public ReadOnly Link As String = "/dev/ttyUSB" & Process.GetCurrentProcess.Id
    ''' <summary>
    ''' Field initialisers run before the constructor body, so the main form is up before the link
    ''' exists.
    ''' </summary>
    Public ReadOnly Main As Frm_FSDMMAIN = ProgramRun.Main()

    Public Sub New()
        ' ln -sfn replaces any existing link. Waiting for it to exit makes sure the link is in
        ' place before Refresh scans the ports.
        Process.Start("ln", "-sfn " & Line.Port & " " & Link).WaitForExit()
        ProgramTests.Press(Main, "Tsb_Refresh")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The link and line are removed before the last Refresh, so the scan no longer finds the
        ' meter.
        IO.File.Delete(Link)
        Line.Dispose()
        ' The program forgets the meter again, as after the user's next Refresh.
        ProgramTests.Press(Main, "Tsb_Refresh")
    End Sub

End Class

''' <summary>
''' Through IClassFixture, xUnit builds one MeterOnPort before the first test of this class and
''' disposes it after the last, so all these tests share the same meter and port.
''' </summary>
Public Class ProgramMeterTests
    Implements IClassFixture(Of MeterOnPort)

    Private ReadOnly Meter As MeterOnPort

    Public Sub New(meter As MeterOnPort)
        Me.Meter = meter
    End Sub

    <Fact>
    Public Sub RefreshFindsTheMeterAndListsItsFiles()
        Dim main = Meter.Main
        Assert.NotNull(main.Meter(ProgramRun.Serial))
        Dim nav = CType(ProgramRun.Field(main, "Trv_MainNavi"), TreeView)
        ' The meter appears as the first child of the DOWNLOAD node, named "#" plus its serial.
        Assert.Equal("#" & ProgramRun.Serial, nav.Nodes("DOWNLOAD").Nodes(0).Name)
        Dim grid = CType(ProgramRun.Field(ProgramRun.Field(main, "Usc_MachineData"), "Dgr_MachineDataList"), DataGridView)
        Assert.Equal("S0001", grid.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub DownloadFilesTheSelectedDataSetInPcData()
        Dim main = Meter.Main
        Dim target = Path.Combine(ProgramRun.DataRoot, "PcData", ProgramRun.Serial, "S0001")
        ' The target is removed first, so the download must create it anew.
        If Directory.Exists(target) Then Directory.Delete(target, True)
        Dim machine = ProgramRun.Field(main, "Usc_MachineData")
        ProgramTests.Navi(main).SelectedNode = ProgramTests.Navi(main).Nodes("DOWNLOAD").Nodes(0)
        ' The user clicks the data set's row (measurements of other tests add data sets to the meter).
        Dim grid = CType(ProgramRun.Field(machine, "Dgr_MachineDataList"), DataGridView)
        grid.ClearSelection()
        ' Only the row whose second cell is "S0001" is selected, since other tests can add more
        ' sets to the meter.
        grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "S0001").Selected = True
        ProgramTests.Press(machine, "Tsb_DownLoad")
        ' The downloaded file must match the file on the meter's SD media byte for byte.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Meter.Line.Media, "SD", "S0001", "INPS0001.PQD")), File.ReadAllBytes(Path.Combine(target, "INPS0001.PQD")))
        Assert.Contains(main.MeasureDataFolder, Function(d) d.FolderName = target)
    End Sub

    <Fact>
    Public Sub SyncStartShowsTheChosenMeterLiveAndNoOnClosingStopsIt()
        Dim main = Meter.Main
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLSMAC Then Return False
                              ' Ticking the first row's check cell chooses the meter for the
                              ' synchronised start.
                              CType(ProgramRun.Field(f, "Dgr_MachineSerial"), DataGridView).Rows(0).Cells(0).Value = True
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
        ProgramTests.Confirm(Sub() ProgramTests.Press(main, "Tsb_RunSyncStart"))
        ' RunMode 1 marks the synchronised live viewer and RunMode 2 marks the monitor, and Single
        ' demands exactly one such visible viewer.
        Dim viewer = Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Single(Function(v) v.Visible AndAlso v.RunMode = 1)
        Assert.False(main.Visible)
        LiveThenStop(viewer)
        Assert.True(main.Visible)
        Assert.False(Measuring())
    End Sub

    <Fact>
    Public Sub MonitorShowsTheMeasuringMeterLive()
        ' The monitor is for a meter that is already measuring, so measurement is started first.
        StartMeasuring()
        ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSDLSMON AndAlso ProgramRun.Click(f, "Btn_Ok"))
        ProgramTests.Confirm(Sub() ProgramTests.Press(Meter.Main, "Tsb_RunMonitor"))
        LiveThenStop(Application.OpenForms.OfType(Of Mdi_FSVWMAIN).Single(Function(v) v.Visible AndAlso v.RunMode = 2))
        Assert.False(Measuring())
    End Sub

    <Fact>
    Public Sub StopEndsTheChosenMetersMeasurement()
        StartMeasuring()
        Assert.True(Measuring())
        ProgramRun.Answer(Function(f)
                              If Not TypeOf f Is Frm_FSDLSSST Then Return False
                              CType(ProgramRun.Field(f, "Dgr_MonitorSerial"), DataGridView).Rows(0).Cells(0).Value = True
                              Return ProgramRun.Click(f, "Btn_Ok")
                          End Function)
        ' No Confirm is used here; any message box that appears is closed by Watch.
        ProgramTests.Press(Meter.Main, "Tsb_RunSyncStop")
        Assert.False(Measuring())
    End Sub

    ''' <summary>Checks that the live view lists the meter's records, then closes it answering No to whether the meters keep measuring.</summary>
    Private Shared Sub LiveThenStop(viewer As Mdi_FSVWMAIN)
        Try
            ' Pump waits up to 60 seconds for at least one row. On failure, the collected message
            ' texts joined with "|" are shown.
            Assert.True(ProgramRun.Pump(Function() CInt(ProgramRun.Field(ProgramRun.Field(viewer.Pub_FSVWMAIN, "Usc_DataList1"), "Spr_DataListSheet").RowCount) >= 1, 60), String.Join("|", ProgramRun.Messages))
        Finally
            ' The No answer is registered before Close, because closing asks in Frm_FSDLCSYN
            ' whether to keep measuring; answering No is what stops the meter.
            ProgramRun.Answer(Function(f) TypeOf f Is Frm_FSDLCSYN AndAlso ProgramRun.Click(f, "Btn_No"))
            viewer.Close()
        End Try
    End Sub

    ''' <summary>Starts a measurement on the meter with the program's own command.</summary>
    Private Sub StartMeasuring()
        Dim m = Meter.Main.Meter(ProgramRun.Serial)
        m.SetDefault()
        ' Each command is framed by CommunicateStart and CommunicateEnd, after SetDefault.
        m.IF_CMD_CommunicateStart()
        m.IF_CMD_MeasureStart("")
        m.IF_CMD_CommunicateEnd()
    End Sub

    ''' <summary>The meter's own answer whether it measures, asked as the main window's dialogs ask it.</summary>
    Private Function Measuring() As Boolean
        Dim m = Meter.Main.Meter(ProgramRun.Serial)
        Dim measure, wait, startBan, endBan As Boolean
        m.SetDefault()
        m.IF_CMD_CommunicateStart()
        ' Only measure is read back after the call; the wait and ban flags are not used.
        m.IF_CMD_GetMeasureState(measure, wait, startBan, endBan, "")
        m.IF_CMD_CommunicateEnd()
        Return measure
    End Function

End Class
