Imports CyteVik
Imports CyteVik.Mod_MCALKEWC

''' <summary>The shared rules of Mod_MCALKEWC and Mod_MCALUTIL that the lists and graphs rest on.</summary>
Public Class KewcRulesTests

    ''' <summary>
    ''' The current culture's decimal separator. Expected strings are built with it so the
    ''' assertions hold under any culture; the sign tests swap it back to "." before comparing.
    ''' </summary>
    Private Shared ReadOnly Sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    <Fact>
    Public Sub AutoUnitFormatPicksThePrefixAndFitsTheDigits()
        ' Shared digit count read by AutoUnitFormat. Every expected result has five digits, e.g.
        ' 0.0123 becomes 12.300 with prefix m and -1500 becomes 1.5000 with prefix k.
        Pub_NumberOfDigits = 5
        Assert.Equal(" 12" & Sep & "300m", AutoUnitFormat(0.0123, "0.000"))
        Assert.Equal("-1" & Sep & "5000k", AutoUnitFormat(-1500, "0.000"))
        ' Positive values start with a space where negatives carry "-", and a trailing space
        ' stands in for the prefix when none applies.
        Assert.Equal(" 230" & Sep & "00 ", AutoUnitFormat(230, "0"))
        Assert.Equal(" 0" & Sep & "0000 ", AutoUnitFormat(0, "0.000"))
        ' Under CONST_FORMAT_FIX5 the test expects 12345 to come out as 9999.9 with no prefix.
        Assert.Equal(" 9999" & Sep & "9 ", AutoUnitFormat(12345, CONST_FORMAT_FIX5))
        Assert.Equal(" 1500" & Sep & "0T", AutoUnitFormat(1.5E+15, "0.000"))
        Assert.Equal(" 2" & Sep & "0000u", AutoUnitFormat(0.000002, "0.000"))
        ' AutoUnitValue gives the scaled magnitude without sign: -0.0005 becomes 0.5 and 2500000
        ' becomes 2.5, compared to six decimals.
        Assert.Equal(0.5, AutoUnitValue(-0.0005), 6)
        Assert.Equal(2.5, AutoUnitValue(2500000), 6)
    End Sub

    <Fact>
    Public Sub MeasureNumbersCarryAnExplicitSignOnlyWhenAsked()
        ' The "+0.00" format still yields "-1.23" for a negative value, while "#0.0" yields "+5.0"
        ' for a positive one.
        Assert.Equal("-1.23", FormatMeasureNumber(-1.234, "+0.00").Replace(Sep, "."))
        Assert.Equal("+5.0", FormatMeasureNumber(5, "#0.0").Replace(Sep, "."))
        ' The no-mark constant comes back unchanged, and an empty format gives an empty string.
        Assert.Equal(CONST_GRAPH_MARK_NONE, FormatMeasureNumber(5, CONST_GRAPH_MARK_NONE))
        Assert.Equal("", FormatMeasureNumber(0, ""))
        Assert.Equal("7.50", FormatMeasureNumber(7.5, "0.00").Replace(Sep, "."))
    End Sub

    <Fact>
    Public Sub RoundingIsHalfAwayFromZeroAndRoundDownTruncates()
        ' Halves round away from zero on both signs (2.345 to 2.35, -2.345 to -2.35), while
        ' ToRoundDown cuts toward zero.
        Assert.Equal(2.35D, ToRound(2.345D, 2))
        Assert.Equal(-2.35D, ToRound(-2.345D, 2))
        Assert.Equal(1.23D, ToRoundDown(1.239D, 2))
        Assert.Equal(-1.23D, ToRoundDown(-1.239D, 2))
        ' Negative digits truncate left of the point: 1234 at -2 gives 1200.
        Assert.Equal(1200D, ToRoundDown(1234D, -2))
    End Sub

    <Fact>
    Public Sub TextIsCleanedForFileNames()
        ' Each character listed in the second argument is replaced by the third.
        Assert.Equal("a_b_c", ValidText("a,b;c", ",;", "_", False))
        Assert.Equal("a_b", ValidFileName("a/b"))
        ' With the last flag True, "/" is replaced too, even though only "," is listed, as
        ' ValidFileName does for "a/b".
        Assert.Equal("x_y_z", ValidText("x,y/z", ",", "_", True))
    End Sub

    <Fact>
    Public Sub DictionaryLookupFallsBackToTheDefault()
        Dim dic As New Dictionary(Of String, String) From {{"V1", "GRAS_LINE_PF"}}
        ' The default is returned when the key is missing or the dictionary is Nothing.
        Assert.Equal("GRAS_LINE_PF", DicValue(dic, "V1", GraphType.LINE.ToString))
        Assert.Equal("LINE", DicValue(dic, "A1", GraphType.LINE.ToString))
        Assert.Equal("VALUE", DicValue(Nothing, "A1", GraphType.VALUE.ToString))
        Assert.Equal("NORMAL", GraphTypeCode(GraphType.NORMAL))
    End Sub

    <Fact>
    Public Sub TreesAreBuiltFromNameLevelTextAndNodesFoundByPath()
        Dim trv As New TreeView
        ' Entries are "name,level,text". "short,0" lacks a text and is expected to be skipped, and
        ' level-0 nodes hang under an added "All" root.
        ArrayToTreeViewWithAll(trv, {"S1,0,#001", "F1,1,Data 1", "D1,2,Day 1", "short,0", "S2,0,#002"})
        Assert.Equal("All", trv.Nodes(0).Name)
        Assert.False(String.IsNullOrEmpty(trv.Nodes(0).Text))
        Assert.Equal(2, trv.Nodes("All").Nodes.Count)
        Assert.Equal({"All", "S1", "F1", "D1", "S2"}, GetAllNodes(trv.Nodes).Cast(Of TreeNode).Select(Function(n) n.Name).ToArray)

        ' One name is found at any depth, while several names are followed as a path from the
        ' root.
        Assert.True(SelectNode(trv, "D1"))
        Assert.Equal("Day 1", trv.SelectedNode.Text)
        Assert.True(SelectNode(trv, "All", "S2"))
        Assert.Equal("#002", trv.SelectedNode.Text)
        Assert.False(SelectNode(trv, "All", "S9", "F1"))
        Assert.False(SelectNode(trv, "nowhere"))
        ' A failed lookup returns False and leaves the earlier selection in place.
        Assert.Equal("#002", trv.SelectedNode.Text)

        ArrayToTreeView(trv, {"R,0,Root", "C,1,Child"})
        Assert.Equal("Child", trv.Nodes("R").Nodes("C").Text)
    End Sub

    <Fact>
    Public Sub ComboBoxesHoldKeyValuePairs()
        Dim cmb As New ComboBox
        ' Entries are "key,value". "nokey" is dropped and a third field is ignored, so two items
        ' remain and nothing is selected.
        ArrayToCombobox(cmb, {"00,1P2W-1", "nokey", "11,3P4W,extra"})
        Assert.Equal(2, cmb.Items.Count)
        Assert.Equal("", SelectedComboKey(cmb))
        cmb.SelectedIndex = IndexOfCombobox(cmb, "11")
        Assert.Equal("11", SelectedComboKey(cmb))
        Assert.Equal("3P4W", SelectedComboValue(cmb))
        Assert.Equal(-1, IndexOfCombobox(cmb, "99"))

        Dim tsc As New ToolStripComboBox
        ArrayToToolStripComboBox(tsc, {"a,Alpha", "b,Beta"})
        tsc.SelectedIndex = IndexOfToolStripCombobox(tsc, "b")
        ' On the tool-strip box the selected item shows the value, while
        ' SelectedToolStripComboValue returns the key.
        Assert.Equal("Beta", tsc.SelectedItem)
        Assert.Equal("b", SelectedToolStripComboValue(tsc))
    End Sub

    <Fact>
    Public Sub ListViewComparerSortsColumnTextBothWays()
        Dim a As New ListViewItem({"x", "10"}), b As New ListViewItem({"y", "9"})
        ' Column text compares as text, so "10" sorts before "9".
        Assert.True(New Cls_ListViewItemComparer(1, ListViewItemSort.ASC).Compare(a, b) < 0)
        Assert.True(New Cls_ListViewItemComparer(1, ListViewItemSort.DES).Compare(a, b) > 0)
        Assert.True(New Cls_ListViewItemComparer().Compare(a, b) < 0)
    End Sub

    <Fact>
    Public Sub ProgressBarsScaleAndClampTheLogicalValue()
        ' Maximum 10 on a 200-wide bar: 5 scales to 100, and 50 is clamped to 10, filling the bar
        ' to 200.
        Dim bar As New ProgressBar With {.Width = 200}
        Dim prog As New Cls_ProgressBar(bar) With {.Maximum = 10}
        prog.Value = 5
        Assert.Equal(100, bar.Value)
        prog.Value = 50
        Assert.Equal(10, prog.Value)
        Assert.Equal(200, bar.Value)
        prog.Clear()
        Assert.Equal(0, prog.Value)

        Dim tsb As New ToolStripProgressBar
        ' One of four shows 25, and a negative value is clamped to 0.
        Dim tsprog As New Cls_ToolStripProgressBar(tsb) With {.Maximum = 4}
        tsprog.Value = 1
        Assert.Equal(25, tsb.Value)
        tsprog.Value = -3
        Assert.Equal(0, tsb.Value)
    End Sub

    <Fact>
    Public Sub TextFilePartStopsAfterTheLimit()
        Dim path = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllLines(path, {"1", "2", "3", "4", "5", "6"})
            ' With a limit of 3, four lines come back, each ending in CRLF.
            Assert.Equal("1" & vbCrLf & "2" & vbCrLf & "3" & vbCrLf & "4" & vbCrLf, GetTextFilePart(path, 3))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub DecimalSeparatorsAreLocalizedBothWays()
        Dim d As Double
        ' "1.5" parses with "." whatever the culture, and localizing then unlocalizing returns the
        ' original text.
        Assert.True(Utl_TryParseDouble("1.5", d))
        Assert.Equal(1.5, d)
        Assert.False(Utl_TryParseDouble("abc", d))
        Assert.Equal("2.25", Utl_UnlocalizeDecSepa(Utl_LocalizeDecSepa("2.25")))
    End Sub

End Class
