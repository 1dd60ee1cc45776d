''' <summary>
''' Checks how IxroVan exports a DataGridView, both to an HTML page in code page 1251 and to a
''' tab-separated .xls file, and checks the message RunProcess shows when the shell cannot be found.
''' Grid supplies a two-column table of three cities whose code cells hold an empty string, "2" and
''' Nothing, so the tests pin how each export handles empty and missing values.
''' </summary>
Public Class IxroVanTests
    Private Function Grid() As DataGridView
        ' Turning off the new-row line leaves exactly the three rows added below.
        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        g.Columns.Add("c1", "Назва")
        g.Columns.Add("c2", "Код")
        g.Rows.Add("Київ", "")
        g.Rows.Add("Львів", "2")
        g.Rows.Add("Одеса", Nothing)
        Return g
    End Function

    <Fact>
    Public Sub HTMLExport_WritesStyledTableInCodePage1251()
        Dim sFile As String = IO.Path.GetTempFileName()
        Call New IxroVan.IxroVan().HTMLExport(sFile, "Title", "Cities", Grid())
        Dim sHTML As String = IO.File.ReadAllText(sFile, Text.Encoding.GetEncoding(1251))
        Assert.Contains("<title>Title</title><style>td{border", sHTML)
        Assert.Contains("div{font-size: 8pt; color: #666666}</style>", sHTML)
        Assert.Contains("<h2 align=center>Cities</h2>", sHTML)
        Assert.Contains("<tr><td><strong>Назва</strong></td><td><strong>Код</strong></td></tr>", sHTML)
        ' Both the empty string and Nothing come out as &nbsp;.
        Assert.Contains("<tr><td>Київ</td><td>&nbsp;</td></tr><tr><td>Львів</td><td>2</td></tr><tr><td>Одеса</td><td>&nbsp;</td></tr>", sHTML)
    End Sub

    <Fact>
    Public Sub XLSExport_WritesHeaderAndRowsBelowABlankFirstRow_ReplacingAnOldFile()
        Dim sFile As String = IO.Path.Combine(NewFolder(), "cities.xls")
        IO.File.WriteAllText(sFile, "old")
        Call New IxroVan.IxroVan().XLSExport(sFile, "Sheet", "Cities", Grid())
        ' The lone tab is the blank first row, and the old contents are replaced rather than
        ' appended to.
        Assert.Equal({vbTab, "Назва" & vbTab & "Код", "Київ" & vbTab, "Львів" & vbTab & "2", "Одеса" & vbTab}, IO.File.ReadAllLines(sFile))
    End Sub

    <Fact>
    Public Sub XLSExport_OfAGridWithoutRows_WritesOnlyTheHeader()
        Dim sFile As String = IO.Path.Combine(NewFolder(), "empty.xls")
        Dim g As DataGridView = Grid()
        g.Rows.Clear()
        Call New IxroVan.IxroVan().XLSExport(sFile, "Sheet", "Cities", g)
        ' With no rows, the blank first row is not written either.
        Assert.Equal({"Назва" & vbTab & "Код"}, IO.File.ReadAllLines(sFile))
    End Sub

    <Fact>
    Public Sub RunProcess_WithoutTheShell_ShowsTheNotFoundMessage()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        ' With PATH pointing nowhere, the shell cannot be started.
        Environment.SetEnvironmentVariable("PATH", "/nonexistent")
        Try
            Using boxes As New ModalAnswers
                Call New IxroVan.IxroVan().RunProcess(NewFolder())
                Assert.Single(boxes.Shown)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", sPath)
        End Try
    End Sub
End Class
