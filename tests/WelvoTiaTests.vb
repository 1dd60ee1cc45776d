Imports WelvoTia

Public Class WelvoTiaTests
    ''' <summary>
    ''' Reaches private instance members, so the tests can call the forms' own event handlers and
    ''' set their private fields.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The Brush Maker as the program opens it (its default instance, loaded and shown).</summary>
    Private Function OpenBrushMaker() As frmMakeBrush
        ' Both default instances are cleared first, so each test builds a fresh Brush Maker and a
        ' fresh picker rather than reusing forms that an earlier test already changed.
        WelvoTia.My.MyProject.Forms.frmImg = Nothing
        WelvoTia.My.MyProject.Forms.frmMakeBrush = Nothing
        Dim f As frmMakeBrush = WelvoTia.My.MyProject.Forms.frmMakeBrush
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' If no private instance method has that name, GetMethod returns Nothing and the call fails
    ''' with NullReferenceException; an exception thrown inside the handler arrives wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Sub CallHidden(ByVal f As Object, ByVal sName As String, ParamArray args() As Object)
        f.GetType.GetMethod(sName, Hidden).Invoke(f, args)
    End Sub

    ''' <summary>
    ''' Takes columns 1 to 12 but skips columns 2 and 11, which hold bitmaps, so that two rows can
    ''' be compared as plain string arrays of ten cells.
    ''' </summary>
    Private Function Cells(ByVal f As frmMakeBrush, ByVal nRow As Integer) As String()
        Return Enumerable.Range(1, 12).Where(Function(c) c <> 2 AndAlso c <> 11).Select(Function(c) CStr(f.grdColor.Item(c, nRow).Value)).ToArray
    End Function

    <Fact>
    Public Sub Start_FillsThePatternPickerAndPlusMinusAddAndRemoveRows()
        Dim f As frmMakeBrush = OpenBrushMaker()
        ' The picker is read from the default frmImg only after Show, because showing the Brush
        ' Maker is what fills its 5 by 8 grid of tiles.
        Dim picker As DataGridView = WelvoTia.My.MyProject.Forms.frmImg.grdImg
        Assert.Equal(5, picker.RowCount)
        Assert.Equal(8, picker.ColumnCount)
        Assert.IsType(Of Bitmap)(picker.Item(7, 4).Value)
        f.cmdAdd.PerformClick()
        f.cmdAdd.PerformClick()
        Assert.Equal(2, f.grdColor.RowCount)
        ' The ten cells stand for columns 1, 3 to 10 and 12: the name and column 10 start empty,
        ' columns 3 to 9 start at "0", and the pattern starts at "10", the solid tile.
        Assert.Equal({Nothing, "0", "0", "0", "0", "0", "0", "0", Nothing, "10"}, Cells(f, 1))
        Assert.True(f.grdColor.Item(7, 1).ReadOnly)
        ' The second row is marked so the test can tell which row cmdDel takes away: afterwards
        ' only row 0 remains, and its name is still empty.
        f.grdColor.Item(1, 1).Value = "last"
        f.cmdDel.PerformClick()
        Assert.Equal(1, f.grdColor.RowCount)
        Assert.Null(f.grdColor.Item(1, 0).Value)
    End Sub

    <Fact>
    Public Sub EditingColours_ClampsToByteRange_TextGivesZeros_BackFlagUnlocksBackground()
        Dim f As frmMakeBrush = OpenBrushMaker()
        f.cmdAdd.PerformClick()
        ' Worked example of clamping: 300 becomes 255, -5 becomes 0, and 77 is kept as it is.
        f.grdColor.Item(3, 0).Value = "300"
        f.grdColor.Item(4, 0).Value = "-5"
        f.grdColor.Item(5, 0).Value = "77"
        Assert.Equal({"255", "0", "77"}, {3, 4, 5}.Select(Function(c) CStr(f.grdColor.Item(c, 0).Value)))
        ' The preview is tile 10 (solid) in the foreground colour.
        Assert.Equal(Color.FromArgb(255, 255, 0, 77), DirectCast(f.grdColor.Item(11, 0).Value, Bitmap).GetPixel(5, 5))
        ' Column 6 is the flag; once it is True, background column 8 can be edited, although it
        ' was read-only on the new row.
        f.grdColor.Item(6, 0).Value = True
        Assert.False(f.grdColor.Item(8, 0).ReadOnly)
        ' Text typed over a clamped value, and over a new row's value, reaches the check and gives zeros.
        Assert.True(TypeInto(f.grdColor, 4, 0, "abc"))
        ' One bad entry zeroes all six colour cells, foreground columns 3 to 5 and background
        ' columns 7 to 9, and not only the cell that was typed into.
        Assert.Equal({"0", "0", "0", "0", "0", "0"}, {3, 4, 5, 7, 8, 9}.Select(Function(c) CStr(f.grdColor.Item(c, 0).Value)))
        f.cmdAdd.PerformClick()
        Assert.True(TypeInto(f.grdColor, 5, 1, "xyz"))
        Assert.Equal("0", f.grdColor.Item(5, 1).Value)
    End Sub

    <Fact>
    Public Sub PatternPicker_OpensAtTheCell_AClickStoresPatternAndImage_AndGivesTheWindowBack()
        Dim f As frmMakeBrush = OpenBrushMaker()
        f.cmdAdd.PerformClick()
        f.cmdAdd.PerformClick()
        ' The picker is answered through its own handlers: a click on a tile, then Escape.
        Using dialogs As New ModalAnswers(Function(picker)
                                              ' Clicks tile column 3, row 2 through the picker's
                                              ' own handler, then returns the picker's
                                              ' DialogResult as the answer to the modal call.
                                              CallHidden(picker, "grdImg_CellContentClick", Nothing, New DataGridViewCellEventArgs(3, 2))
                                              Return picker.DialogResult
                                          End Function)
            ' Double-clicking the image column of row 1 opens the picker; RowID then records which
            ' row receives the chosen tile.
            CallHidden(f, "grdColor_CellDoubleClick", f.grdColor, New DataGridViewCellEventArgs(2, 1))
            Assert.Single(dialogs.Shown)
        End Using
        Assert.Equal(1, f.RowID)
        Assert.True(f.Enabled)
        ' The tile's column and row give the two-digit ID, so tile (3, 2) is stored as "32", and
        ' column 2 gets that tile's bitmap.
        Assert.Equal("32", f.grdColor.Item(12, 1).Value)
        Assert.Equal(MI_Brush.CreateImg(3, 2).GetPixel(0, 0), DirectCast(f.grdColor.Item(2, 1).Value, Bitmap).GetPixel(0, 0))
        Using New ModalAnswers(Function(picker)
                                   ' Chr(27) is Escape, which closes the picker without a choice,
                                   ' so row 0 keeps its default "10".
                                   CallHidden(picker, "grdImg_KeyPress", Nothing, New KeyPressEventArgs(Chr(27)))
                                   Return picker.DialogResult
                               End Function)
            CallHidden(f, "grdColor_CellDoubleClick", f.grdColor, New DataGridViewCellEventArgs(2, 0))
        End Using
        Assert.True(f.Enabled)
        Assert.False(WelvoTia.My.MyProject.Forms.frmImg.Visible)
        Assert.Equal("10", f.grdColor.Item(12, 0).Value)
    End Sub

    <Fact>
    Public Sub SaveThenOpen_GivesBackTheBrushes()
        Dim sFile As String = Path.Combine(NewFolder(), "brushes.ini")
        Dim f As frmMakeBrush = OpenBrushMaker()
        f.cmdAdd.PerformClick()
        f.cmdAdd.PerformClick()
        ' A non-Latin name shows that text outside ASCII survives the save and the reload.
        f.grdColor.Item(1, 0).Value = "Ліс"
        f.grdColor.Item(6, 0).Value = False
        f.grdColor.Item(3, 0).Value = "10"
        f.grdColor.Item(12, 0).Value = "52"
        f.grdColor.Item(10, 0).Value = "forest"
        f.grdColor.Item(1, 1).Value = "Water"
        f.grdColor.Item(6, 1).Value = True
        f.grdColor.Item(9, 1).Value = "200"
        f.grdColor.Item(12, 1).Value = "01"
        f.grdColor.Item(10, 1).Value = "lake"
        Dim saved As String()() = {Cells(f, 0), Cells(f, 1)}
        ' Setting the private file name lets SaveTO write straight to the temporary path, with no
        ' save dialog.
        f.GetType.GetField("sFile", Hidden).SetValue(f, sFile)
        CallHidden(f, "SaveTO")
        ' The file holds a Pattern value that differs from the cell's ID: the cell "52" is written
        ' as "25".
        Assert.Equal("25", IniFile.sGetINI(sFile, "BRUSH_1", "Pattern", ""))
        ' New clears the grid back to one row, so the compared rows can only come from the file.
        f.NewToolStripButton.PerformClick()
        Assert.Equal(1, f.grdColor.RowCount)
        Using New ModalAnswers(Function(d) ModalAnswers.ChooseFile(d, sFile))
            f.OpenToolStripButton.PerformClick()
        End Using
        Assert.Equal(saved, {Cells(f, 0), Cells(f, 1)})
        ' The samples are repainted: brush 2's dots (white in tile 01) now take its black foreground.
        Dim dot As Point = FindPixel(MI_Brush.CreateImg(0, 1), Color.FromArgb(255, 255, 255, 255))
        Assert.Equal(Color.FromArgb(255, 0, 0, 0), DirectCast(f.grdColor.Item(11, 1).Value, Bitmap).GetPixel(dot.X, dot.Y))
    End Sub

    <Fact>
    Public Sub Open_OfAnUnreadableFile_SaysErrorDuringReading()
        Dim sFile As String = Path.Combine(NewFolder(), "bad.ini")
        ' A Count that is not a number makes the read fail, and the failure is reported in a
        ' message box and not thrown.
        File.WriteAllLines(sFile, {"[GENERAL]", "Count=many"})
        Dim f As frmMakeBrush = OpenBrushMaker()
        f.GetType.GetField("sFile", Hidden).SetValue(f, sFile)
        Using boxes As New ModalAnswers
            CallHidden(f, "ReadFromFile")
            Assert.Equal({"Error during reading!"}, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub Save_WithoutANameOpensTheSaveDialog_AndAsksBeforeOverwriting()
        Dim sFile As String = Path.Combine(NewFolder(), "brushes.ini")
        File.WriteAllText(sFile, "keep")
        Dim f As frmMakeBrush = OpenBrushMaker()
        f.cmdAdd.PerformClick()
        ' With no file name yet, Save opens the save dialog, and Cancel leaves nothing written.
        Using dialogs As New ModalAnswers(DialogResult.Cancel)
            f.SaveToolStripButton.PerformClick()
            Assert.Equal({"Зберегти файл заливок"}, dialogs.Shown)
        End Using
        f.GetType.GetField("sFile", Hidden).SetValue(f, sFile)
        ' With a name that points at an existing file, Save asks first; Cancel keeps the old
        ' content "keep".
        Using boxes As New ModalAnswers(DialogResult.Cancel)
            f.SaveToolStripButton.PerformClick()
            Assert.StartsWith("Зберегти файл?", boxes.Shown.Single)
        End Using
        Assert.Equal("keep", File.ReadAllText(sFile))
        Using boxes As New ModalAnswers(DialogResult.OK)
            f.SaveToolStripButton.PerformClick()
        End Using
        Assert.Equal("1", IniFile.sGetINI(sFile, "GENERAL", "Count", ""))
        ' A file moved away meanwhile is written again without a question.
        File.Delete(sFile)
        Using boxes As New ModalAnswers
            f.SaveToolStripButton.PerformClick()
            Assert.Empty(boxes.Shown)
        End Using
        Assert.Equal("1", IniFile.sGetINI(sFile, "GENERAL", "Count", ""))
    End Sub

    <Fact>
    Public Sub PatternTables_RoundTripEveryTile_UnknownKeysGiveTheSolidTile()
        ' Every cell of the 8 by 5 picker is checked; the ID is the column digit followed by the
        ' row digit, for example column 3 and row 2 give "32".
        For nCol As Integer = 0 To 7
            For nRow As Integer = 0 To 4
                Dim sID As String = nCol & nRow
                Assert.Equal(sID, MI_Brush.GetID(MI_Brush.GetPattern(sID)))
            Next
        Next
        ' Pattern keys that no tile matches, in both directions, fall back to "10", the solid
        ' tile.
        Assert.Equal("10", MI_Brush.GetID(MI_Brush.GetPattern("99")))
        Assert.Equal("10", MI_Brush.GetID("11"))
    End Sub

    <Fact>
    Public Sub MakeSample_SwapsColoursForTheDotTiles()
        Dim fore As Color = Color.FromArgb(255, 200, 0, 0)
        Dim back As Color = Color.FromArgb(255, 0, 0, 200)
        ' Tile 01 is white dots on black: its white takes the foreground, its black the background.
        Dim dots As Bitmap = MI_Brush.MakeSample("01", 200, 0, 0, True, 0, 0, 200)
        Dim plain As Bitmap = MI_Brush.MakeSample("20", 200, 0, 0, True, 0, 0, 200)
        Dim source As Bitmap = MI_Brush.CreateImg(0, 1)
        Dim white As Point = FindPixel(source, Color.FromArgb(255, 255, 255, 255))
        Dim black As Point = FindPixel(source, Color.FromArgb(255, 0, 0, 0))
        Assert.Equal(fore, dots.GetPixel(white.X, white.Y))
        Assert.Equal(back, dots.GetPixel(black.X, black.Y))
        ' Tile 20 is black lines on white: black takes the foreground, white the background.
        Assert.Equal(fore, plain.GetPixel(0, 3))
        Assert.Equal(back, plain.GetPixel(0, 0))
    End Sub

    ''' <summary>
    ''' Scans a 32 by 32 area column by column and returns the first pixel of the given colour; the
    ''' test fails through the exception if the tile has no such pixel.
    ''' </summary>
    Private Function FindPixel(ByVal bmp As Bitmap, ByVal c As Color) As Point
        For x As Integer = 0 To 31
            For y As Integer = 0 To 31
                If bmp.GetPixel(x, y) = c Then Return New Point(x, y)
            Next
        Next
        Throw New InvalidOperationException("no such pixel")
    End Function
End Class
