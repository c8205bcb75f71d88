Imports CyteVik

Public Class GraphDataWindowTests

    <Fact>
    Public Sub ValuesAtTheCursorFillOneTileEachAndHideTheRest()
        Dim frm As New Frm_FCSGDATA
        frm.DisplayTitle = "V1"
        ' Each entry is a name, a tab and a value. An entry without a tab still takes a tile, but
        ' its value shows as "****".
        frm.DisplayData = {"V1" & vbTab & "230.1V", "A1" & vbTab & "5.2A", "bad line"}
        frm.Show()
        Try
            Dim tiles = frm.Flp_Main.Controls.Cast(Of Usc_FCSGDATA).ToArray
            Assert.Equal("V1", frm.Text)
            ' At least six tiles exist, and those past the data are hidden.
            Assert.Equal(6, tiles.Length)
            Assert.Equal("230.1V", tiles(0).Lbl_DataValue.Text)
            Assert.Equal("A1", tiles(1).Lbl_DataName.Text)
            Assert.Equal("****", tiles(2).Lbl_DataValue.Text)
            Assert.False(tiles(3).Visible)

            frm.DisplayData = Enumerable.Range(1, 8).Select(Function(i) "P" & i & vbTab & i).ToArray
            ' Eight values outgrow the six tiles, so the panel then holds exactly eight.
            Assert.Equal(8, frm.Flp_Main.Controls.Count)
            Assert.Equal("8", CType(frm.Flp_Main.Controls(7), Usc_FCSGDATA).Lbl_DataValue.Text)

            ' A user close only hides the window, so the graph can show it again.
            frm.Close()
            Assert.False(frm.IsDisposed)
            Assert.False(frm.Visible)
        Finally
            ' Close only hid the form, so it is disposed here.
            frm.Dispose()
        End Try
    End Sub

End Class
