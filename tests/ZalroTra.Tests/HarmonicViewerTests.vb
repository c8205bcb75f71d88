Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalroTra

''' <summary>The harmonic viewer, opened from the PC data list on a data set the meter stand-in recorded.</summary>
Public Class HarmonicViewerTests

    Private Shared ReadOnly Folder As New Lazy(Of String)(Function() ProgramRun.RecordDataSet(TimeSpan.FromHours(4)))

    ''' <summary>Selects the data set in the PC data list, clicks Harmonic and returns the viewer once its temporary files are made.</summary>
    Private Shared Function Open() As Frm_FSHMMAIN
        Dim data = Folder.Value
        Dim main = ProgramRun.Main()
        main.RefreshPcMeasureData()
        main.Usc_LocalData.SetSelection(data, False)
        CType(ProgramRun.Field(main.Usc_LocalData, "Tsb_OpenHarmonic"), ToolStripButton).PerformClick()
        Dim viewer As Mdi_FSHMMAIN = Nothing
        Assert.True(ProgramRun.Pump(Function()
                                        viewer = Application.OpenForms.OfType(Of Mdi_FSHMMAIN).LastOrDefault
                                        Return viewer IsNot Nothing AndAlso viewer.Enabled
                                    End Function, 60))
        Dim frm = viewer.Pub_FSHMMAIN
        Assert.True(ProgramRun.Pump(Function() CBool(ProgramRun.Field(frm, "Bol_MakeTempFile")), 60))
        Return frm
    End Function

    Private Shared Function Cell(frm As Frm_FSHMMAIN, name As String) As Chart
        Return CType(ProgramRun.Field(ProgramRun.Field(ProgramRun.Field(frm, "Usc_HarmonicGraphMain"), name), "Cht_Graph"), Chart)
    End Function

    ''' <summary>Value of order n of table block b of record r in the INH file, as the meter wrote it (Int16 times the block's factor).</summary>
    Private Shared Function FileValue(record As Integer, block As Integer, order As Integer) As Double
        Dim bytes = IO.File.ReadAllBytes(IO.Directory.GetFiles(Folder.Value, "INH*.PQD")(0))
        Dim header = Text.Encoding.ASCII.GetString(bytes, 0, 4096)
        Dim at = header.IndexOf(vbCrLf, header.IndexOf(vbCrLf) + 2) + 2 + record * 21 * 366 + block * 366
        Dim factor = Double.Parse(Text.Encoding.ASCII.GetString(bytes, at, 64).Split(","c)(4), Globalization.CultureInfo.InvariantCulture)
        Return BitConverter.ToInt16(bytes, at + 64 + 2 * (order - 1)) * factor
    End Function

    ''' <summary>A list's first row, order 1 (column 6).</summary>
    Private Shared Function ListValue(frm As Frm_FSHMMAIN, list As String) As Double
        Return Val(CType(ProgramRun.Field(ProgramRun.Field(frm, list), "Spr_DataListSheet"), FarPoint.Win.Spread.SheetView).Cells(0, 6).Text)
    End Function

    <Fact>
    Public Sub HarmonicViewerShowsEachOrdersValuesFromTheFile()
        Dim frm = Open()
        Try
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            Assert.Equal(FileValue(0, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
            Assert.Equal(FileValue(1, 0, 3), v1.Series("S0_AVG_03V1[V]").Points(1).YValues(0), 6)
            Assert.Equal(FileValue(0, 0, 50), v1.Series("S0_AVG_50V1[V]").Points(0).YValues(0), 6)
            Dim p = Cell(frm, "Usc_GraphCell_P_W")
            Assert.Equal(FileValue(0, 10, 5), p.Series("S0_AVG_05P[W]").Points(0).YValues(0), 6)
            Dim a1deg = Cell(frm, "Usc_GraphCell_A1_deg")
            Assert.Equal(FileValue(2, 14, 7), a1deg.Series("S0_AVG_07A1[deg]").Points(2).YValues(0), 6)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TogglesSwitchTheListBetweenChannelsAndQuantities()
        Dim frm = Open()
        Try
            Assert.Equal(FileValue(0, 0, 1), ListValue(frm, "Usc_DataList1"), 2)
            ProgramRun.Run(frm, "Tgl_V_Click", ProgramRun.Field(frm, "Tgl_V2_V"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 1, 1), ListValue(frm, "Usc_DataList1"), 2)
            ProgramRun.Run(frm, "Tgl_A_Click", ProgramRun.Field(frm, "Tgl_A3_A"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 5, 1), ListValue(frm, "Usc_DataList2"), 2)
            ProgramRun.Run(frm, "Tgl_P_Click", ProgramRun.Field(frm, "Tgl_P1_W"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 7, 1), ListValue(frm, "Usc_DataList3"), 2)
            ProgramRun.Run(frm, "Tgl_Adeg_Click", ProgramRun.Field(frm, "Tgl_A2_deg"), EventArgs.Empty)
            Assert.Equal(FileValue(0, 15, 1), ListValue(frm, "Usc_DataList5"), 2)
            Assert.True(CType(ProgramRun.Field(frm, "Tgl_A2_deg"), CheckBox).Checked)
            Assert.False(CType(ProgramRun.Field(frm, "Tgl_A1_deg"), CheckBox).Checked)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ListAndGraphsPageThroughTheRecords()
        Dim frm = Open()
        Try
            Dim start = CType(ProgramRun.Field(frm, "Hsc_FileDataRecSta"), HScrollBar)
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            CType(ProgramRun.Field(frm, "Btn_PageForwardLarge"), Button).PerformClick()
            Assert.Equal(frm.PageDataRecNum \ 2, start.Value)
            Assert.Equal(FileValue(start.Value, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
            Assert.Equal(FileValue(start.Value, 0, 1), ListValue(frm, "Usc_DataList1"), 2)
            CType(ProgramRun.Field(frm, "Btn_PageBackSmall"), Button).PerformClick()
            Assert.Equal(frm.PageDataRecNum \ 2 - frm.PageDataRecNum \ 4, start.Value)
            Assert.Equal(FileValue(start.Value, 0, 1), v1.Series("S0_AVG_01V1[V]").Points(0).YValues(0), 6)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReportSkipReadsAPackedCopyWithAFifthOfTheRecords()
        Dim frm = Open()
        Try
            ' Report skip 5 reads a packed copy with a fifth of the records.
            Dim v1 = Cell(frm, "Usc_GraphCell_V1_V")
            Dim all = CInt(New IO.FileInfo(IO.Directory.GetFiles(Folder.Value, "INH*.PQD")(0)).Length \ (21 * 366))
            Dim combo = CType(ProgramRun.Field(frm, "Tsc_ReportSkip"), ToolStripComboBox)
            combo.SelectedIndex = combo.Items.IndexOf("5")
            CType(ProgramRun.Field(frm, "Tsb_ReportSkip"), ToolStripButton).PerformClick()
            Assert.Equal(5, frm.ReportSkip)
            Assert.EndsWith(".int", CType(ProgramRun.Field(frm, "Ary_DataFile"), Cls_CSALDATF())(0).FileName)
            Assert.Equal(all \ 5, v1.Series("S0_AVG_01V1[V]").Points.Count)
        Finally
            frm.MdiParent.Close()
        End Try
    End Sub

End Class
