Imports MI_WIN_Transparent
Imports Microsoft.VisualBasic.Compatibility

Public Class MIWINTransparentTests
    Private Function OpenForm() As frmMain
        Dim f As New frmMain
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub Start_CentresTheForm3000TwipsDown_AndEachOptionEnablesItsPath()
        Dim f As frmMain = OpenForm()
        ' The form's top must equal 3000 twips converted on the vertical axis; at 96 dpi, with 15
        ' twips to a pixel, that is 200 pixels.
        Assert.Equal(CInt(VB6.TwipsToPixelsY(3000)), f.Top)
        ' Centring is checked with one pixel of slack either way, because the integer division by
        ' 2 of an odd leftover width can round differently from the form's own centring.
        Assert.InRange(f.Left - (Screen.PrimaryScreen.Bounds.Width - f.Width) \ 2, -1, 1)
        ' The workspace path stays disabled until its option is chosen (focus on show may choose the
        ' table option, the first one in tab order).
        Assert.False(f.txtWOR.Enabled Or f.cmdBrowseWOR.Enabled)
        ' Checking an option enables its own box and browse button and disables the other pair, so
        ' the two options behave as one group; the asserts after each change check both sides.
        f.optWOR.Checked = True
        Assert.True(f.txtWOR.Enabled And f.cmdBrowseWOR.Enabled)
        Assert.False(f.txtTAB.Enabled Or f.cmdBrowseTAB.Enabled)
        f.optTAB.Checked = True
        Assert.True(f.txtTAB.Enabled And f.cmdBrowseTAB.Enabled)
        Assert.False(f.txtWOR.Enabled Or f.cmdBrowseWOR.Enabled)
        ' Exit may hide or close the form; either way Visible ends up false.
        f.cmdExit.PerformClick()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub AlphaBox_OutsideOneTo255OrNoNumber_GivesTheMessageAnd220()
        Dim f As frmMain = OpenForm()
        ' 0 and 300 fall outside 1 to 255, abc is not a number, and 128 is valid and must pass
        ' untouched.
        For Each sValue As String In {"0", "300", "abc", "128"}
            f.txtAlpha.Text = sValue
            Using boxes As New ModalAnswers
                ' The Leave handler is private, so it is invoked through reflection with the alpha
                ' box as sender, with no real focus change.
                f.GetType.GetMethod("txtAlpha_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtAlpha, EventArgs.Empty})
                ' Each rejected value raises exactly one message box; 128 raises none.
                Assert.Equal(If(sValue = "128", 0, 1), boxes.Shown.Count)
            End Using
            ' A rejected entry is replaced by 220 after the message, while a valid one keeps the
            ' text as typed.
            Assert.Equal(If(sValue = "128", "128", "220"), f.txtAlpha.Text)
        Next
    End Sub

    <Fact>
    Public Sub Open_WithATable_MapsAndZoomsIt_ThenStopsAtTheWindowsOnlyTransparency()
        Dim sLog As String = NewLog()
        ' The table name contains a space, and the logged open command is expected to use the
        ' alias Roads_1 for it.
        Dim sTab As String = WriteTable(NewFolder(), "Roads 1", {"NAME Char (20)"}, {({"M06"})})
        Dim f As frmMain = OpenForm()
        f.optTAB.Checked = True
        ' The file dialog is answered by choosing the written table, so the browse fills the table
        ' box with its path.
        Using New ModalAnswers(Function(d) ModalAnswers.ChooseFile(d, sTab))
            f.cmdBrowseTAB.PerformClick()
        End Using
        Assert.Equal(sTab, f.txtTAB.Text)
        ' A cancelled browse shows no message and leaves both boxes as they were.
        Using boxes As New ModalAnswers(DialogResult.Cancel)
            ' Every modal in this scope is answered Cancel; Shown records only the titles of the
            ' two open dialogs, one per browse.
            f.cmdBrowseTAB.PerformClick()
            f.optWOR.Checked = True
            f.cmdBrowseWOR.PerformClick()
            Assert.Equal({"Відкрити TAB-файл", "Відкрити робочий набір"}, boxes.Shown)
        End Using
        Assert.Equal({sTab, ""}, {f.txtTAB.Text, f.txtWOR.Text})
        f.optTAB.Checked = True
        Using boxes As New ModalAnswers
            ' Opening sends its commands to the map application and ends with one error message,
            ' checked only by its prefix.
            f.cmdOpen.PerformClick()
            Assert.StartsWith("Помилка ", boxes.Shown.Single)
        End Using
        Dim sText As String = File.ReadAllText(sLog)
        ' Contains checks that each step is present in the log, not the order of the steps.
        For Each sStep As String In {"Eval: SystemInfo(3) -> 950", "Do: Open Table """ & sTab & """ as Roads_1", "Do: Map From Roads_1", "Do: Set Map Window 1 Zoom Entire", "Do: Alter ButtonPad ID 2 Show Fixed"}
            Assert.Contains(sStep, sText)
        Next
        ' No command made the application visible, so the run stopped before that point.
        Assert.DoesNotContain("Visible = True", sText)
    End Sub

    <Fact>
    Public Sub Open_WithAWorkspace_RunsIt()
        Dim sLog As String = NewLog()
        Dim sDir As String = NewFolder()
        WriteTable(sDir, "ROADS", {"NAME Char (20)"}, {({"M06"})})
        ' The workspace opens the table by its bare name, so the table must sit in the same folder
        ' as the .wor file.
        Dim sWor As String = WriteWorkspace(Path.Combine(sDir, "city.wor"), "Open Table ""ROADS"" As ROADS Interactive", "Map From ROADS")
        Dim f As frmMain = OpenForm()
        f.optWOR.Checked = True
        f.txtWOR.Text = sWor
        Using New ModalAnswers
            f.cmdOpen.PerformClick()
        End Using
        ' A workspace runs as a whole through Run Application with its quoted path, and the button
        ' pad shown is ID 4 rather than the ID 2 used for a single table.
        Assert.Contains("Do: Run Application """ & sWor & """", File.ReadAllText(sLog))
        Assert.Contains("Do: Alter ButtonPad ID 4 Show Fixed", File.ReadAllText(sLog))
    End Sub

    <Fact>
    Public Sub Open_WithAMissingFile_SaysSoAndSendsNothing()
        Dim sLog As String = NewLog()
        Dim f As frmMain = OpenForm()
        f.optTAB.Checked = True
        ' A path that does not exist must be caught before any command is sent.
        f.txtTAB.Text = "/nonexistent/ROADS.TAB"
        Using boxes As New ModalAnswers
            f.cmdOpen.PerformClick()
            Assert.Equal({"Вказаного файлу не існує!"}, boxes.Shown)
        End Using
        ' The log stays empty, so not even the startup query goes out when the file is missing.
        Assert.Equal("", File.ReadAllText(sLog))
    End Sub
End Class
