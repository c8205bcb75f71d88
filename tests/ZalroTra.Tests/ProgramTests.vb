Imports ZalroTra

''' <summary>The program's start and the jobs of its main window.</summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartUpListsTheDataSetsInPcData()
        Dim folder = ProgramRun.RecordDataSet(TimeSpan.FromMinutes(30))
        Dim main = ProgramRun.Main()
        Assert.True(IO.File.Exists(IO.Path.Combine(ProgramRun.DataRoot, "Conf", "env.ini")))
        Assert.Contains(main.MeasureDataFolder, Function(d) d.FolderName = folder)
    End Sub

End Class
