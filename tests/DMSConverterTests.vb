Imports DMSConverter

Public Class DMSConverterTests
    <Fact>
    Public Sub Start_TurnsPointFileIntoCommittedTable_ReplacingARepeatedID()
        ' The log must exist before Main runs, so this run's commands land in a fresh, empty file.
        Dim sLog As String = NewLog()
        Dim sDir As String = NewFolder()
        File.WriteAllLines(Path.Combine(sDir, "points.txt"), {"P1 50 27 0 30 15 36", "P2 49 50 24 24 1 48", "P1 50 30 0 30 20 24"})
        Program.Main({Path.Combine(sDir, "points.txt"), Path.Combine(sDir, "1points")})

        ' A name starting with a digit gets "_"; the first P1 and P2 are inserted, the second P1 moved.
        Assert.Contains("Create Table ""_1points""", File.ReadAllText(sLog))
        Dim rows As List(Of String()) = ReadRows(Path.Combine(sDir, "1points.TAB"))
        ' P1 keeps its first place; the third input line adds no row of its own.
        Assert.Equal({"P1", "P2"}, rows.Select(Function(r) r(0)))
        ' Columns: ID, latitude D M S, longitude D M S, latitude and longitude in degrees.
        Assert.Equal({"P2", "49", "50", "24", "24", "1", "48"}, rows(1).Take(7))
        ' Degrees are D + M/60 + S/3600, shown to two places: 49 + 50/60 + 24/3600 = 49.84 and 24
        ' + 1/60 + 48/3600 = 24.03.
        Assert.Equal({"49.84", "24.03"}, rows(1).Skip(7))
        ' The row keeps the first P1's longitude, 30 + 15/60 + 36/3600 = 30.26, while the map
        ' below holds the second P1's point (30.34, 50.5).
        Assert.Contains("30.26", rows(0))
        ' Each map line is "Point longitude latitude".
        Assert.Equal({"Point 30.34 50.5", "Point 24.03 49.84"}, File.ReadAllLines(Path.Combine(sDir, "1points.map")))
        Assert.Contains("Set map layer 1 Label Duplicates Off Overlap Off Visibility On Position Right Offset 2 Line None Font (""Arial"",1,8,0)", File.ReadAllText(sLog))
    End Sub

    <Fact>
    Public Sub DeleteAll_EmptiesTheCommittedTable()
        NewLog()
        Dim sDir As String = NewFolder()
        Dim MI As New MI_Class
        MI.CreateMI()
        MI.CreateNewMap("POINTS", Path.Combine(sDir, "POINTS"))
        MI.CreatePoint("A", 50, 0, 0, 30, 0, 0)
        ' CreatePoint writes the row to the table on disk at once, so ReadRows sees it without a
        ' save.
        Assert.Single(ReadRows(Path.Combine(sDir, "POINTS.TAB")))
        MI.Delete_All()
        Assert.Empty(ReadRows(Path.Combine(sDir, "POINTS.TAB")))
    End Sub

    <Fact>
    Public Sub CreateMIWin_ParentsTheMapAndUsesThePathWithoutTAB()
        Dim sLog As String = NewLog()
        Dim sDir As String = NewFolder()
        Dim MI As New MI_Class
        MI.CreateMI()
        MI.CreateMIWin(77, "WIN_POINTS", Path.Combine(sDir, "WIN_POINTS.TAB"))
        MI.CreatePoint("A", 50, 0, 0, 30, 0, 0)
        MI.RunMCommand(113)
        MI.DO_Command("Set Map Window FrontWindow() Zoom Entire")
        Dim sText As String = File.ReadAllText(sLog)
        ' The parent must be set before the map opens, so the index check requires it to appear
        ' earlier in the log.
        Assert.True(sText.IndexOf("Set Next Document Parent 77 Style 1") < sText.IndexOf("Map From WIN_POINTS"))
        Assert.Contains("RunMenuCommand(113)", sText)
        Assert.Single(ReadRows(Path.Combine(sDir, "WIN_POINTS.TAB")))
        ' The projection offered for new maps is the one the last map was made with.
        Assert.StartsWith("CoordSys Earth Projection 8, 1001", MI.ChooseProjection())
    End Sub

    <Fact>
    Public Sub MIEval_GivesEmptyTextForABadExpression()
        NewLog()
        Dim MI As New MI_Class
        MI.CreateMI()
        ' A failing expression yields empty text rather than an exception.
        Assert.Equal("", MI.MI_Eval("NoSuchFunction(1)"))
        Assert.Equal("950", MI.MI_Eval("SystemInfo(3)"))
    End Sub

    <Fact>
    Public Sub ApplyLabelStyle_SumsTheChosenFontEffects()
        Dim label As New LabelEffects With {.LabelDuplicate = "Duplicates On", .LabelOverlap = "Overlap Off", .LabelVisible = "Visibility On",
            .LabelPosition = "Position Center", .LabelOffset = "Offset 2", .LabelLineStyle = "Line Simple", .LabelFontName = "Arial", .LabelFontSize = 9, .LabelFontColor = 255,
            .LabelFontEffect_Bold = LabelEffects.MI_Font_Effect.Bold, .LabelFontEffect_Italic = LabelEffects.MI_Font_Effect.Italic, .LabelFontEffect_Shadow = LabelEffects.MI_Font_Effect.Shadow}
        ' The three effects add up to 35 in the font's second place, followed by size 9 and colour
        ' 255; the layer number 2 comes from the argument.
        Assert.Equal("Set map layer 2 Label Duplicates On Overlap Off Visibility On Position Center Offset 2 Line Simple Font (""Arial"",35,9,255)", label.ApplyLabelStyle(2))
    End Sub
End Class
