Imports CyteVik

''' <summary>CyteVik's serial link and download dialogs against the meter stand-in on a pty.</summary>
<Collection("meter line")>
Public Class SerialLinkTests

    ''' <summary>
    ''' Opens the class on the line's pty port and fails the test at once if Open returns False;
    ''' each caller closes the result in its own Finally block, so the port is released even when an
    ''' assertion throws.
    ''' </summary>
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
                ' Single throws unless the SD folder holds exactly one subfolder, so the test
                ' needs the line to start with one data set; only that folder's name goes to the
                ' dialog.
                Dim dataSet = IO.Path.GetFileName(IO.Directory.GetDirectories(IO.Path.Combine(line.Media, "SD")).Single)
                ' An empty file on the card is fetched as an empty file too.
                IO.File.WriteAllBytes(IO.Path.Combine(line.Media, "SD", dataSet, "EMPTY.PQD"), {})
                Dim pcData = IO.Path.Combine(line.Folder, "PcData")
                Using dialog As New Frm_FCDFDLDT("test", meter, "/SD", pcData, {dataSet})
                    Assert.Equal(Frm_FCDFDLDT.NewSts.OK, dialog.Sts)
                    ' Both values are set after the constructor reported OK and before ShowDialog,
                    ' so they are in place when the dialog runs.
                    meter.LoopRetryTime = 3000
                    meter.SetFixSize(17408)
                    Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                End Using
                Dim source = IO.Path.Combine(line.Media, "SD", dataSet)
                Dim copied = IO.Path.Combine(pcData, dataSet)
                ' Both listings are sorted because Directory.GetFiles promises no order; the check
                ' then needs the same names, the empty file included, and byte-equal contents for
                ' each.
                Dim names = IO.Directory.GetFiles(source).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray
                Assert.NotEmpty(names)
                Assert.Equal(names, IO.Directory.GetFiles(copied).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray)
                For Each name In names
                    Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(source, name)), IO.File.ReadAllBytes(IO.Path.Combine(copied, name)))
                Next
                ' The dialog must leave no folder named like the copy with ".tmp" appended.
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
                ' Ordering by length and taking Last picks the largest file: among files of 0, 104
                ' and 2982 bytes, the 2982-byte one.
                Dim wanted = IO.Path.GetFileName(IO.Directory.GetFiles(source).OrderBy(Function(f) New IO.FileInfo(f).Length).Last)
                Dim target = IO.Path.Combine(line.Folder, "files")
                Using dialog As New Frm_FCDLDLDT("test", meter, "/SD/" & IO.Path.GetFileName(source), target, {wanted})
                    Assert.Equal(Frm_FCDLDLDT.NewSts.OK, dialog.Sts)
                    Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                End Using
                ' The target must hold the named file and nothing else.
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
                ' With a 300 ms timeout and one retry, the elapsed time must be at least 500 ms,
                ' more than a single timeout, and under 3000 ms, so the call may neither end on
                ' the first wait nor hang.
                Assert.InRange(watch.ElapsedMilliseconds, 500, 3000)

                ' At 60000 ms only the stop can end the next wait. The stopper calls
                ' IF_ReceiveStop about 300 ms in, and the 200 to 5000 ms range checked below rules
                ' out the timeout as the cause.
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
                ' The buffer, passed in as Nothing, must come back as an empty array after a
                ' stopped read.
                Assert.Empty(data)
            Finally
                meter.Close()
            End Try
            ' Open must return False for a path under the line folder that the test never creates;
            ' this runs after the meter is closed but while the line still exists.
            Assert.False(New Cls_CCALSRPT().Open(IO.Path.Combine(line.Folder, "nothing")))
        End Using
    End Sub

    <Fact>
    Public Sub ProgramCommandsDriveAMeasurementOnTheMeter()
        Using line As New MeterLine
            ' ZalroTra's own class is opened here instead of CyteVik's, so Connect is not reused.
            Dim meter As New ZalroTra.Cls_CSALSRPT
            Assert.True(meter.Open(line.Port))
            Try
                meter.IF_CMD_CommunicateStart()
                meter.IF_CMD_GetModelName()
                meter.IF_CMD_GetSerialNo()
                Assert.Equal(line.Serial, meter.SerialNo)
                Assert.True(meter.IsSerialNo(line.Serial))

                Dim settings As String = Nothing
                Assert.True(meter.IF_CMD_GetMainBodySetting(settings))
                Assert.Contains("Wiring=", settings)
                ' Replace changes nothing if "Media=1" is absent, and in that case the settings
                ' are sent back exactly as read.
                Assert.True(meter.IF_CMD_SetMainBodySetting(settings.Replace("Media=1", "Media=0")))

                Assert.True(meter.IF_CMD_MeasureStart("23010009"))
                Dim measuring, waiting, startBan, endBan As Boolean
                Dim partner As String = Nothing
                meter.IF_CMD_GetMeasureState(measuring, waiting, startBan, endBan, partner)
                Assert.True(measuring)
                ' The state query must report the same string that was passed to
                ' IF_CMD_MeasureStart.
                Assert.Equal("23010009", partner)

                Dim header As String = Nothing
                Assert.True(meter.IF_CMD_GetMeasureHeader(header))
                Dim info = ZalroTra.Com6315.GetHeadInf(header)
                Assert.Equal(line.Serial, info.SERIAL_NUMBER)
                Assert.Contains(info.WIRING(0), ZalroTra.Com6315.WiringCode)
                Assert.Contains(header.Split({vbCrLf}, StringSplitOptions.None), Function(l) l.StartsWith("DATE,TIME,ELAPSED TIME,"))

                ' Waits a little over a second so that the measurement has been running for at
                ' least a second before a record is requested.
                Threading.Thread.Sleep(1100)
                Dim record As String = Nothing
                Assert.True(meter.IF_CMD_GetMeasureData(Now, 1, record))
                Assert.True(IsDate(record.Substring(0, 10)))
                ' The record must hold a date in its first 10 characters and a colon as its 26th
                ' character, index 25.
                Assert.Equal(":", record.Substring(25, 1))

                Assert.True(meter.IF_CMD_MeasureEnd())
                meter.IF_CMD_GetMeasureState(measuring, waiting, startBan, endBan, partner)
                Assert.False(measuring)
                ' The finished measurement is stored on the medium the settings name.
                Assert.Single(IO.Directory.GetDirectories(IO.Path.Combine(line.Media, "MEM")))
                meter.IF_CMD_CommunicateEnd()
            Finally
                meter.Close()
            End Try
        End Using
    End Sub

End Class
