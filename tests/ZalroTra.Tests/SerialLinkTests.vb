Imports CyteVik

''' <summary>CyteVik's serial link and download dialogs against the meter stand-in on a pty.</summary>
<Collection("meter line")>
Public Class SerialLinkTests

    Private Shared Function Connect(line As MeterLine) As Cls_CCALSRPT
        Dim meter As New Cls_CCALSRPT
        Assert.True(meter.Open(line.Port))
        Return meter
    End Function

    <Fact>
    Public Sub DownloadDialogFetchesEveryFileOfADataSet()
        Using line As New MeterLine
            Dim meter = Connect(line)
            Try
                Dim dataSet = IO.Path.GetFileName(IO.Directory.GetDirectories(IO.Path.Combine(line.Media, "SD")).Single)
                Dim pcData = IO.Path.Combine(line.Folder, "PcData")
                Using dialog As New Frm_FCDFDLDT("test", meter, "/SD", pcData, {dataSet})
                    Assert.Equal(Frm_FCDFDLDT.NewSts.OK, dialog.Sts)
                    meter.LoopRetryTime = 3000
                    meter.SetFixSize(17408)
                    Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                End Using
                Dim source = IO.Path.Combine(line.Media, "SD", dataSet)
                Dim copied = IO.Path.Combine(pcData, dataSet)
                Dim names = IO.Directory.GetFiles(source).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray
                Assert.NotEmpty(names)
                Assert.Equal(names, IO.Directory.GetFiles(copied).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray)
                For Each name In names
                    Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(source, name)), IO.File.ReadAllBytes(IO.Path.Combine(copied, name)))
                Next
                Assert.False(IO.Directory.Exists(copied & ".tmp"))
            Finally
                meter.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FileDialogFetchesTheNamedFilesOfAFolder()
        Using line As New MeterLine
            Dim meter = Connect(line)
            Try
                Dim source = IO.Directory.GetDirectories(IO.Path.Combine(line.Media, "SD")).Single
                Dim wanted = IO.Path.GetFileName(IO.Directory.GetFiles(source).OrderBy(Function(f) New IO.FileInfo(f).Length).Last)
                Dim target = IO.Path.Combine(line.Folder, "files")
                Using dialog As New Frm_FCDLDLDT("test", meter, "/SD/" & IO.Path.GetFileName(source), target, {wanted})
                    Assert.Equal(Frm_FCDLDLDT.NewSts.OK, dialog.Sts)
                    Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                End Using
                Assert.Equal({wanted}, IO.Directory.GetFiles(target).Select(Function(f) IO.Path.GetFileName(f)).ToArray)
                Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(source, wanted)), IO.File.ReadAllBytes(IO.Path.Combine(target, wanted)))
            Finally
                meter.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ASilentLineEndsInTimeoutAndAStopEndsAWaitAtOnce()
        Using line As New MeterLine(withMeter:=False)
            Dim meter = Connect(line)
            Try
                meter.Timeout = 300
                meter.Retry = 1
                Dim watch = Stopwatch.StartNew
                Assert.False(meter.IF_CMD_CommunicateStart())
                Assert.False(meter.IsIF_CMD_NormalEnd)
                Assert.Equal(Cls_CCALSRPT.IF_CMD_STS.TIMEOUT, meter.CMD_Sts)
                Assert.InRange(watch.ElapsedMilliseconds, 500, 3000)

                meter.Timeout = 60000
                Dim stopper As New Threading.Thread(Sub()
                                                        Threading.Thread.Sleep(300)
                                                        meter.IF_ReceiveStop()
                                                    End Sub)
                watch.Restart()
                stopper.Start()
                Dim data As Byte() = Nothing
                meter.IF_CMD_GetFile(0, 0, data)
                Assert.InRange(watch.ElapsedMilliseconds, 200, 5000)
                Assert.Equal(Cls_CCALSRPT.IF_CMD_STS.STOP, meter.CMD_Sts)
                Assert.Empty(data)
            Finally
                meter.Close()
            End Try
            Assert.False(New Cls_CCALSRPT().Open(IO.Path.Combine(line.Folder, "nothing")))
        End Using
    End Sub

End Class
