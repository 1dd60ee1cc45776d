Imports WOR_PACK_NET

''' <summary>A workspace to pack: two map windows, a table in both, an unmapped table and two rasters.</summary>
Public Class Workspace
    ''' <summary>
    ''' Each workspace gets its own new folder, so tables, rasters and the .wor file never clash
    ''' between tests.
    ''' </summary>
    Public ReadOnly Dir As String = NewFolder()
    Public ReadOnly Wor As String
    Public ReadOnly Photo As String

    ''' <summary>
    ''' bLost adds a raster table LOST whose image lost.jpg is never written, plus a second map that
    ''' shows it; with bLost False the LOST open line becomes an empty line and the second map shows
    ''' CITIES alone.
    ''' </summary>
    Public Sub New(Optional ByVal bLost As Boolean = True)
        ' ROADS has two rows and an indexed LANES column; the structure tests later read these
        ' field names and rows back.
        WriteTable(Dir, "ROADS", {"NAME Char (20)", "LANES Char (2) Index 1"}, {({"M06", "4"}), ({"H07", "2"})}, True)
        WriteTable(Dir, "CITIES", {"CITY Char (30)"}, {({"Київ"}), ({"Львів"}), ({"Одеса"})}, True)
        WriteTable(Dir, "NOTES", {"NOTE Char (40)"}, {({"unmapped"})})
        Photo = Path.Combine(Dir, "PHOTO.jpg")
        ' The photo is 64 by 48 with one coloured diagonal at (x, x \ 2), for example x = 10 at y
        ' = 5; AssertPhotoCopy checks the same diagonal to tell a real copy from a white one.
        Using bmp As New Bitmap(64, 48)
            For x As Integer = 0 To 63
                ' x * 4 rises to 252 and 255 - x * 4 falls to 3, so every channel stays within 0
                ' to 255.
                bmp.SetPixel(x, x \ 2, Color.FromArgb(x * 4, 255 - x * 4, 90))
            Next
            bmp.Save(Photo, Imaging.ImageFormat.Jpeg)
        End Using
        ' PHOTO refers to an image that exists beside it, LOST to one that does not.
        WriteRaster(Dir, "PHOTO", "PHOTO.jpg")
        WriteRaster(Dir, "LOST", "lost.jpg")
        ' The first map shows ROADS, CITIES and PHOTO and is retitled; the second map shows CITIES
        ' again, so CITIES is a layer of two maps.
        Wor = WriteWorkspace(Path.Combine(Dir, "city.wor"), "Open Table ""ROADS"" As ROADS Interactive", "Open Table ""CITIES"" As CITIES Interactive",
            "Open Table ""NOTES"" As NOTES Interactive", "Open Table ""PHOTO"" As PHOTO Interactive", If(bLost, "Open Table ""LOST"" As LOST Interactive", ""),
            "Map From ROADS, CITIES, PHOTO", "Set Window FrontWindow() Title ""Roads map""", If(bLost, "Map From CITIES, LOST", "Map From CITIES"))
    End Sub
End Class

Public Class WORPACKNETTests
    ''' <summary>
    ''' The constructor writes a CLSID under this key so the packer finds the map application
    ''' registered; one test deletes the key.
    ''' </summary>
    Private Const MapInfoKey As String = "HKEY_CLASSES_ROOT\MapInfo.Application\CLSID"
    ''' <summary>
    ''' Per-user key where the chosen interface language is stored under UILanguage.
    ''' </summary>
    Private Const UserKey As String = "HKEY_CURRENT_USER\Software\WOR_PACK_NET"
    ''' <summary>
    ''' App and Forms are the program's shared application and form objects, so state set in one
    ''' test carries into the next unless the constructor resets it.
    ''' </summary>
    Private ReadOnly App As WOR_PACK_NET.My.MyApplication = WOR_PACK_NET.My.MyProject.Application
    Private ReadOnly Forms As WOR_PACK_NET.My.MyProject.MyForms = WOR_PACK_NET.My.MyProject.Forms

    ''' <summary>
    ''' xUnit creates a new instance for every test, so this constructor resets the language, log
    ''' text, file text, input path and batch form before each test and restores the registration
    ''' key.
    ''' </summary>
    Public Sub New()
        NewLog()
        App.UIL = "UA"
        App.WOR_LOG_TEXT = ""
        App.WOR_FILE_TEXT = ""
        App.WOR_INPUT_PATH = ""
        Forms.frmBatch = Nothing
        ' The tests only write this value and never read it back.
        Microsoft.Win32.Registry.SetValue(MapInfoKey, "", "{3D7B2F53-1A2C-4E4B-9E64-5A0B1F0C6D21}")
    End Sub

    ''' <summary>The main window as the program opens it.</summary>
    Private Function OpenPacker() As frmWOR
        ' Assigning Nothing to a default form instance disposes it, so the next access creates a
        ' new window and runs its load code again.
        Forms.frmWOR = Nothing
        Forms.frmWOR.Show()
        Return Forms.frmWOR
    End Function

    ''' <summary>
    ''' The private startup handler is invoked through reflection with an empty argument list, as
    ''' for a launch without command-line switches.
    ''' </summary>
    Private Sub Startup()
        GetType(WOR_PACK_NET.My.MyApplication).GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App,
            {App, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))})
    End Sub

    <Fact>
    Public Sub FirstStart_AsksTheLanguageAndStoresIt_LaterStartsUseIt()
        ' The UI culture and the stored language are saved first and restored in Finally, because
        ' startup changes both for the whole test run.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Dim sLanguage As Object = Microsoft.Win32.Registry.GetValue(UserKey, "UILanguage", "")
        Try
            ' An empty stored language is what makes startup ask for one.
            Microsoft.Win32.Registry.SetValue(UserKey, "UILanguage", "")
            ' The language dialog is answered by picking the second entry and pressing OK; the
            ' asserts that follow expect that entry to be English.
            Using dialogs As New ModalAnswers(Function(f)
                                                  Dim lang As SelectLanguage = DirectCast(f, SelectLanguage)
                                                  lang.cboLanguage.SelectedIndex = 1
                                                  lang.OK_Button.PerformClick()
                                                  Return DialogResult.OK
                                              End Function)
                Startup()
                ' Exactly one dialog appears on the first start.
                Assert.Single(dialogs.Shown)
            End Using
            Assert.Equal("EN", Microsoft.Win32.Registry.GetValue(UserKey, "UILanguage", ""))
            ' Clearing UIL in memory leaves only the stored value, so the second start must read
            ' EN from the registry without asking.
            App.UIL = ""
            Using dialogs As New ModalAnswers
                Startup()
                Assert.Empty(dialogs.Shown)
            End Using
            Assert.Equal("EN", App.UIL)
            ' A form created after startup shows the English caption.
            Assert.Equal("Pack", New frmWOR().cmdPack.Text)
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = culture
            ' If there was no value before, GetValue returned Nothing and an empty string is
            ' written back in its place.
            Microsoft.Win32.Registry.SetValue(UserKey, "UILanguage", If(sLanguage, ""))
        End Try
    End Sub

    <Fact>
    Public Sub MainWindow_OpensLaidOutInUkrainian_WithTheBatchAndStatusWindows()
        ' The verb is removed first, so its presence afterwards proves that opening the main
        ' window writes it again.
        Const ShellVerb As String = "worfile\shell\Упакувати з допомогою WOR_PACK_NET"
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(ShellVerb, False)
        Dim f As frmWOR = OpenPacker()
        ' The shell menu's command keeps the program and the clicked file whole, spaces and all.
        Assert.Equal("""" & Application.StartupPath & "\WOR_PACK_NET.exe"" /input=""%1""", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ShellVerb & "\command").GetValue(""))
        Assert.Equal("Упакувати", f.cmdPack.Text)
        ' These are the fixed bounds of the first step's frame, so any layout change to the form
        ' shows up here.
        Assert.Equal(New Rectangle(3, 25, 690, 466), f.frStep0.Bounds)
        ' The close button must lie fully inside the client area, and the picture box fully inside
        ' its group box.
        Assert.True(f.ClientRectangle.Contains(f.cmdClose.Bounds))
        Assert.True(New Rectangle(Point.Empty, f.GroupBox1.Size).Contains(f.PictureBox1.Bounds))
        Assert.StartsWith("WOR_PACK_NET v2.4", f.Text)
        Assert.Equal("Змінити мову ", f.tbtnChangeLanguage.ToolTipText)
        Assert.Equal("Експортувати", f.cmnuExport.Text)
        ' The mail button does what the mail link does: it starts mail, or says that it cannot.
        Using boxes As New ModalAnswers
            f.tbtnMail.PerformClick()
            ' All is true for an empty list, so the test passes whether mail starts with no
            ' message or only the mail error text appears.
            Assert.True(boxes.Shown.All(Function(m) m = Setting("ERR_MAIL_UA")))
        End Using
        Dim nColumns As Integer
        ' The batch window opens modally; the answer reads its column count while it is open and
        ' then cancels.
        Using New ModalAnswers(Function(batch)
                                   nColumns = DirectCast(batch, frmBatch).grid.ColumnCount
                                   Return DialogResult.Cancel
                               End Function)
            f.tbtnBatch.PerformClick()
        End Using
        Assert.Equal(6, nColumns)
        Forms.status.Show()
        ' A request of 150 leaves the bar at 99, so a value past the top does not overflow it.
        Forms.status.ShowStatus("Ініціалізація...", True, 150)
        Assert.Equal(99, Forms.status.prBar.Value)
        ' The status label must be stretched to more than 300 pixels wide.
        Assert.True(Forms.status.lblStatus.Width > 300)
        Forms.status.Close()
    End Sub

    <Fact>
    Public Sub WithoutMapInfo_TheQuestionAppears_AndYesDisablesTheMapInfoGroups()
        ' Deleting the class key means the packer finds no registered map application when the
        ' window loads.
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("MapInfo.Application")
        ' Answering Yes keeps the window open, with the three groups that need the map application
        ' and the batch button disabled.
        Using boxes As New ModalAnswers(DialogResult.Yes)
            Dim f As frmWOR = OpenPacker()
            Assert.StartsWith("Додаток MapInfo встановлений некоректно", boxes.Shown.Single)
            Assert.False(f.GroupBox8.Enabled Or f.GroupBox9.Enabled Or f.GroupBox10.Enabled Or f.tbtnBatch.Enabled)
        End Using
    End Sub

    ''' <summary>Sets the paths as the wizard does for an output folder and a name.</summary>
    Private Function Target(ByVal w As Workspace) As String
        ' The output is city.WOR in a new folder, which is where the Package tests look for the
        ' written workspace.
        App.WOR_INPUT_PATH = w.Wor
        App.WOR_OUTPUT_DIR = NewFolder()
        App.WOR_OUTPUT_PATH = App.WOR_OUTPUT_DIR & "\city.WOR"
        Return App.WOR_OUTPUT_DIR
    End Function

    Private Function Setting(ByVal sKey As String) As String
        ' Messages are kept in the program's settings under keys ending in a language suffix, so
        ' the tests compare against the Ukrainian texts under _UA keys.
        Return WOR_PACK_NET.My.MySettings.Default(sKey).ToString
    End Function

    <Fact>
    Public Sub Wizard_AsksForEachEmptyField_AndBeforePackingIntoAFolderWithFiles()
        Dim sLog As String = NewLog()
        Dim w As New Workspace
        Dim f As frmWOR = OpenPacker()
        ' Every question is answered No: each click that finds an empty field stops with its
        ' message, and the last click stops at the existing-files question because the output
        ' folder is the workspace's own folder.
        Using boxes As New ModalAnswers(DialogResult.No)
            f.cmdPack.PerformClick()
            f.txtWORPath.Text = w.Wor
            f.cmdPack.PerformClick()
            f.txtWorNew.Text = w.Dir
            f.cmdPack.PerformClick()
            f.txtName.Text = "city"
            f.cmdPack.PerformClick()
            ' The messages arrive in the order the wizard checks: workspace path, output folder,
            ' name, then existing files.
            Assert.Equal({Setting("MSG_CHOOSE_WOR_PATH_UA"), Setting("MSG_CHOOSE_NEWWOR_PATH_UA"), Setting("MSG_CHOOSE_WOR_NAME_UA"), Setting("MSG_FILES_EXISTS_UA")}, boxes.Shown)
        End Using
        ' Declining to pack into a folder that holds files keeps the wizard on its first step, and
        ' nothing is sent to the log.
        Assert.True(f.frStep0.Visible)
        Assert.Equal("", File.ReadAllText(sLog))
    End Sub

    <Fact>
    Public Sub Wizard_PacksWithRenamedMapFolders_RastersPenAndUnmappedTables()
        Dim w As New Workspace
        Dim sOut As String = NewFolder()
        Dim f As frmWOR = OpenPacker()
        ' The workspace is chosen in the open dialog; its name becomes the package name.
        Using New ModalAnswers(Function(d) ModalAnswers.ChooseFile(d, w.Wor))
            ' The browse handler is private and is invoked by reflection; the chosen file's name
            ' without its extension fills the name box.
            f.GetType.GetMethod("PictureBox1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.PictureBox1, EventArgs.Empty})
        End Using
        Assert.Equal({w.Wor, "city"}, {f.txtWORPath.Text, f.txtName.Text})
        f.txtWorNew.Text = sOut
        ' Browsing again and cancelling keeps the boxes as they are.
        f.txtName.Text = "pack"
        Using New ModalAnswers(DialogResult.Cancel)
            For Each sBrowse As String In {"PictureBox1_Click", "PictureBox2_Click"}
                ' Both browse handlers get the same sender; with Cancel, the name and folder boxes
                ' must keep their values.
                f.GetType.GetMethod(sBrowse, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.PictureBox1, EventArgs.Empty})
            Next
        End Using
        Assert.Equal({"pack", sOut}, {f.txtName.Text, f.txtWorNew.Text})
        f.txtName.Text = "city"
        f.chkRenameDir.Checked = True
        f.chkOpenFolder.Checked = True
        ' With renaming on, the first click stops at the rename step.
        f.cmdPack.PerformClick()
        ' The rename step lists the map folders with room for their new names; a double-click lists
        ' the layers of one.
        Assert.True(f.frRenameDir.Visible)
        ' The new-name column is taken in screen coordinates and must lie fully inside the layout
        ' panel, so it is not clipped.
        Dim newNames As Rectangle = f.grdDir.RectangleToScreen(f.grdDir.GetColumnDisplayRectangle(1, True))
        Assert.True(f.TableLayoutPanel1.RectangleToScreen(f.TableLayoutPanel1.ClientRectangle).Contains(newNames))
        ' Folder names come from the window titles with spaces and commas turned into underscores:
        ' Roads map gives Roads_map, and the second map, never retitled, is recorded as
        ' CITIES,LOST Map and gives CITIES_LOST_Map.
        Assert.Equal({"Roads_map", "CITIES_LOST_Map"}, f.grdDir.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        Dim layers As String() = Nothing
        Using New ModalAnswers(Function(list)
                                   layers = DirectCast(list, frmLayersList).lstLayers.Items.Cast(Of String).ToArray
                                   Return DialogResult.OK
                               End Function)
            ' Double-clicking row 0 lists the first map's layers; CITIES is missing there because
            ' each table is recorded against the map scanned last.
            f.GetType.GetMethod("grdDir_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.grdDir, New DataGridViewCellEventArgs(0, 0)})
        End Using
        Assert.Equal({"ROADS", "PHOTO"}, layers)
        ' The first map gets a Cyrillic folder name, and the second's new name is left empty; the
        ' packed files show that it keeps its generated name.
        f.grdDir.Item(1, 0).Value = "Дороги"
        f.grdDir.Item(1, 1).Value = ""
        ' The missing image raises a single question naming lost.jpg; after the No answer, the
        ' wizard moves on to the raster step.
        Using boxes As New ModalAnswers(DialogResult.No)
            f.cmdPack.PerformClick()
            Assert.StartsWith(Setting("MGS_FOUND_RASTER_UA") & "lost.jpg", boxes.Shown.Single)
        End Using
        ' The raster step lists the image found beside its table; it is kept in low quality.
        Assert.Equal(w.Dir & "\PHOTO.jpg", f.dGrid.Item(0, 0).Value)
        Using photo As New Bitmap(w.Photo)
            ' Columns 1 to 4 hold the width, height, horizontal resolution and pixel format as
            ' text.
            Assert.Equal({"64", "48", CStr(photo.HorizontalResolution), "Format24bppRgb"}, Enumerable.Range(1, 4).Select(Function(c) CStr(f.dGrid.Item(c, 0).Value)))
        End Using
        ' Setting column 6 to True picks the low-quality copy for the photo, so the packed photo's
        ' bytes later differ from the original's.
        f.dGrid.Item(6, 0).Value = True
        Using boxes As New ModalAnswers
            f.cmdPack.PerformClick()
            ' The finish message comes first, so the package is complete before the folder is
            ' handed on.
            Assert.StartsWith(Setting("MSG_FINISH_PACK_UA"), boxes.Shown.First)
            ' The package folder goes to the shell, whose process Windows alone can watch.
            Assert.Equal(Setting("ERR_RUN_APP_UA") & "explorer.exe """ & sOut & """", boxes.Shown(1))
        End Using
        ' The new workspace is written in code page 1251, so it is read back in that encoding to
        ' match the Cyrillic folder name.
        Dim wor() As String = File.ReadAllLines(Path.Combine(sOut, "city.WOR"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""Дороги\ROADS"" As ROADS Interactive", wor)
        Assert.Contains("Open Table ""UNMAPPED\NOTES"" As NOTES Interactive", wor)
        Assert.Contains("Set Map Window FrontWindow() Layer 1 Editable Off Selectable Off", wor)
        ' The committed ROADS in the renamed folder keeps both of its rows.
        Assert.Equal(2, ReadRows(Path.Combine(sOut, "Дороги", "ROADS.TAB")).Count)
        Assert.True(File.Exists(Path.Combine(sOut, "CITIES_LOST_Map", "CITIES.TAB")))
        ' The pen file lands in support even though this test never touches chkPen.
        Assert.True(File.Exists(Path.Combine(sOut, "support", "MAPINFOW.PEN")))
        Assert.NotEqual(File.ReadAllBytes(w.Photo), File.ReadAllBytes(Path.Combine(sOut, "Дороги", "PHOTO.jpg")))
        ' The report beside the program records each committed table by its path relative to the
        ' package.
        Assert.Contains("CommitTable: Дороги\ROADS.tab", File.ReadAllText(Path.Combine(Application.StartupPath, "wor_pack.txt"), Text.Encoding.Default))
    End Sub

    ''' <summary>Runs the wizard's first click for a flat package and returns the output folder.</summary>
    Private Function StartStructureStep(ByVal f As frmWOR, ByVal w As Workspace, ByVal bEachLayer As Boolean) As String
        ' This is a flat package with tree, raster copy, fonts and pens off and only the structure
        ' step on, so the first click must go straight to that step with no message.
        Dim sOut As String = NewFolder()
        f.txtWORPath.Text = w.Wor
        f.txtWorNew.Text = sOut
        f.txtName.Text = "city"
        f.chkTree.Checked = False
        f.chkRasterCopy.Checked = False
        f.chkFont.Checked = False
        f.chkPen.Checked = False
        f.chkStructure.Checked = True
        ' The two options choose between editing each layer's fields separately and adding one set
        ' of fields to all chosen layers.
        f.optAddFieldToEveryOne.Checked = bEachLayer
        f.optAddFieldsToAll.Checked = Not bEachLayer
        Using boxes As New ModalAnswers
            f.cmdPack.PerformClick()
            Assert.Empty(boxes.Shown)
        End Using
        Return sOut
    End Function

    ''' <summary>
    ''' Setting a cell's Value in code does not raise CellEndEdit, so the private handler is invoked
    ''' by reflection to run the program's checks on that cell.
    ''' </summary>
    Private Sub EndEdit(ByVal f As frmWOR, ByVal nCol As Integer, ByVal nRow As Integer, ByVal value As Object)
        f.grdFields.Item(nCol, nRow).Value = value
        f.GetType.GetMethod("grdFields_CellEndEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.grdFields, New DataGridViewCellEventArgs(nCol, nRow)})
    End Sub

    <Fact>
    Public Sub StructureStep_PerLayer_ChangesReachTheCommittedTable_AndThePackOpensInMapInfo()
        Dim w As New Workspace
        Dim f As frmWOR = OpenPacker()
        ' Opening the package afterwards is what puts Run Application and Visible = True into the
        ' log at the end.
        f.chkOpenWOR.Checked = True
        Dim sOut As String = StartStructureStep(f, w, True)
        Assert.True(f.frAddFields.Visible)
        ' Only the three ordinary tables are listed; the raster tables PHOTO and LOST are not.
        Assert.Equal({"ROADS", "CITIES", "NOTES"}, f.lstLayers.Items.Cast(Of String))
        f.lstLayers.SelectedIndex = 0
        Assert.Equal({"NAME", "LANES"}, f.grdFields.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        ' Column 3 of the LANES row is True, matching the Index 1 in its definition.
        Assert.Equal(True, f.grdFields.Item(3, 1).Value)
        Assert.Equal({"RowID", "NAME", "LANES"}, f.grdTableData.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        ' The data grid puts RowID first, so the second row reads 2, H07, 2.
        Assert.Equal({"2", "H07", "2"}, f.grdTableData.Rows(1).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
        ' The added field is row 2; a name beginning with a digit gets a leading underscore, so 2
        ' road becomes _2 road, and in the packed table the space becomes an underscore.
        f.cmdAddField.PerformClick()
        EndEdit(f, 0, 2, "2 road")
        ' An edit that ends on the program's own size keeps it; typed text falls back to it.
        EndEdit(f, 2, 2, f.grdFields.Item(2, 2).Value)
        ' Unlike GetColumnSize, which turns 300 into 255, the grid edit keeps 20 for 300, and also
        ' for 12a and 40000 below.
        Assert.True(TypeInto(f.grdFields, 2, 2, "300"))
        Assert.Equal({"_2 road", "20"}, {f.grdFields.Item(0, 2).Value, CStr(f.grdFields.Item(2, 2).Value)})
        For Each sSize As String In {"12a", "40000"}
            Assert.True(TypeInto(f.grdFields, 2, 2, sSize))
            Assert.Equal("20", f.grdFields.Item(2, 2).Value)
        Next
        ' A field renamed and given another type in one edit.
        EndEdit(f, 0, 1, "LANE")
        ' The type cell is changed without an end-edit call, and the change still reaches the
        ' packed table as LANE Integer.
        f.grdFields.Item(1, 1).Value = Setting("COL_TYPE_INT_UA")
        f.grdFields.CurrentCell = f.grdFields.Item(0, 2)
        ' Moving the new field up one place puts it between NAME and LANE in the packed column
        ' order.
        f.cmdUp.PerformClick()
        ' Apply stores the edited structure before the pack click commits it.
        f.cmdApplyFields.PerformClick()
        Using New ModalAnswers
            f.cmdPack.PerformClick()
        End Using
        Assert.Equal({"NAME", "_2_road", "LANE"}, ReadColumns(Path.Combine(sOut, "ROADS.TAB")))
        Assert.Contains("LANE Integer", File.ReadAllText(Path.Combine(sOut, "ROADS.TAB")))
        ' The existing row keeps its values, and the new field is empty.
        Assert.Equal({"M06", "", "4"}, ReadRows(Path.Combine(sOut, "ROADS.TAB"))(0))
        ' This is the command log the map application writes, found through the environment
        ' variable named here.
        Dim sLog As String = File.ReadAllText(Environment.GetEnvironmentVariable("MAPINFO_STANDIN_LOG"))
        Assert.Contains("Run Application """ & sOut & "\city.WOR""", sLog)
        Assert.Contains("Visible = True", sLog)
    End Sub

    <Fact>
    Public Sub StructureStep_RemovingTheLastFieldIsRefused_AndTableDataOpensInItsOwnWindow()
        Dim w As New Workspace
        Dim f As frmWOR = OpenPacker()
        StartStructureStep(f, w, True)
        ' CITIES has a single field, so removing it is refused with a message and the row stays.
        f.lstLayers.SelectedIndex = 1
        Using boxes As New ModalAnswers
            f.cmdRemoveField.PerformClick()
            Assert.Equal({Setting("MSG_STRUCTURE_NOFIELD_UA")}, boxes.Shown)
        End Using
        Assert.Equal(1, f.grdFields.RowCount)
        Dim rows As String() = Nothing
        ' The context menu opens the table data in a modal window; the answer reads the second
        ' column of each row.
        Using New ModalAnswers(Function(win)
                                   rows = DirectCast(win, frmTableData).grdTableData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray
                                   Return DialogResult.OK
                               End Function)
            f.cmnuOpenInNewWindow.PerformClick()
        End Using
        Assert.Equal({"Київ", "Львів", "Одеса"}, rows)
        ' The window title is the settings prefix followed by the table name.
        Assert.Equal(Setting("WIN_TABDATA_NAME_UA") & "CITIES", Forms.frmTableData.Text)
        ' Export asks for a file, writes it through IxroVan and hands it to the shell.
        Dim sXls As String = Path.Combine(NewFolder(), "cities.xls")
        ' The same export runs for an .xls and an .htm file: the save dialog gets the path, and
        ' every other modal is answered OK.
        For Each sFile As String In {sXls, Path.ChangeExtension(sXls, ".htm")}
            Using boxes As New ModalAnswers(Function(d) If(d.Text = "Експортувати у файл", ModalAnswers.ChooseFile(d, sFile), DialogResult.OK))
                f.cmnuExport.PerformClick()
                ' The last message carries the shell command for the written file, so the export
                ' was finished before the hand-off.
                Assert.StartsWith(Setting("ERR_RUN_APP_UA") & "explorer.exe """ & sFile, boxes.Shown.Last)
            End Using
        Next
        ' The second line of the .xls file holds the tab-separated header, RowID then CITY.
        Assert.Equal("RowID" & vbTab & "CITY", File.ReadAllLines(sXls)(1))
        ' The HTML export puts each row in td cells with RowID first, and is written in code page
        ' 1251.
        Assert.Contains("<td>3</td><td>Одеса</td>", File.ReadAllText(Path.ChangeExtension(sXls, ".htm"), Text.Encoding.GetEncoding(1251)))
    End Sub

    <Fact>
    Public Sub StructureStep_NewFieldsForAllChosenLayers_ReachEveryCommittedTable()
        Dim w As New Workspace
        Dim f As frmWOR = OpenPacker()
        Dim sOut As String = StartStructureStep(f, w, False)
        ' In the all-layers mode the target list holds the same three tables, and the grid starts
        ' with five preset fields.
        Assert.Equal({"ROADS", "CITIES", "NOTES"}, f.lstToLayers.Items.Cast(Of String))
        Assert.Equal(5, f.grdFields.RowCount)
        ' Select all checks every layer and the next line unchecks CITIES, so ID, MapCode, Label,
        ' Text and GeolCod reach ROADS and NOTES only.
        f.cmdSelectAll.PerformClick()
        f.lstToLayers.SetItemChecked(1, False)
        Using New ModalAnswers
            f.cmdPack.PerformClick()
        End Using
        Assert.Equal({"NAME", "LANES", "ID", "MapCode", "Label", "Text", "GeolCod"}, ReadColumns(Path.Combine(sOut, "ROADS.TAB")))
        ' NOTES is on no map, so it goes to the UNMAPPED folder even in a flat package.
        Assert.Equal({"NOTE", "ID", "MapCode", "Label", "Text", "GeolCod"}, ReadColumns(Path.Combine(sOut, "UNMAPPED", "NOTES.TAB")))
        Assert.Equal({"CITY"}, ReadColumns(Path.Combine(sOut, "CITIES.TAB")))
    End Sub

    <Fact>
    Public Sub StructureStep_APackageThatCannotBeWritten_GivesTheErrorNotTheFinishMessage()
        Dim f As frmWOR = OpenPacker()
        Dim sOut As String = StartStructureStep(f, New Workspace, False)
        ' A folder named after the package file blocks writing city.WOR, so the pack click must
        ' end with a single message starting with Error and no finish message.
        Directory.CreateDirectory(Path.Combine(sOut, "city.WOR"))
        Using boxes As New ModalAnswers
            f.cmdPack.PerformClick()
            Assert.StartsWith("Error ", boxes.Shown.Single)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnSizes_TableSuffixes_AndFullNames_FollowTheirRules()
        Dim w As New Workspace
        Dim pkg As New Package
        ' Char sizes give 255 for 300, 0 and abc, and a valid 40 is kept; for decimal, an empty
        ' size and 25 both give 20, while 12 is kept.
        Assert.Equal({255, 255, 255, 40, 20, 20, 12}, {pkg.GetColumnSize("300", Package.COL_TYPE.COL_TYPE_CHAR), pkg.GetColumnSize("0", Package.COL_TYPE.COL_TYPE_CHAR),
            pkg.GetColumnSize("abc", Package.COL_TYPE.COL_TYPE_CHAR), pkg.GetColumnSize("40", Package.COL_TYPE.COL_TYPE_CHAR), pkg.GetColumnSize("", Package.COL_TYPE.COL_TYPE_DECIMAL),
            pkg.GetColumnSize("25", Package.COL_TYPE.COL_TYPE_DECIMAL), pkg.GetColumnSize("12", Package.COL_TYPE.COL_TYPE_DECIMAL)}.Select(Function(n) CInt(n)))
        ' Hidden invokes a private one-argument string method of Package by reflection and returns
        ' its result as a string.
        Dim Hidden As Func(Of String, String, String) = Function(sName, sArg) CStr(GetType(Package).GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pkg, {sArg}))
        ' The alias is the first word when a mode word follows it; a bare name with nothing after
        ' it gives an empty string.
        Assert.Equal({"ROADS", "ROADS", "ROADS", ""}, {"ROADS Interactive", "ROADS ReadOnly Hide", "ROADS Hide", "ROADS"}.Select(Function(s) Hidden("GetOpenTableAlias", s)))
        pkg.CreateLayersArray(w.Wor)
        ' Once the workspace is read, a mapped alias gets its map folder as a prefix, matched
        ' without regard to case while keeping its own spelling (roads), and NOTES and an unknown
        ' name come back unchanged.
        Assert.Equal({"Roads_map\ROADS", "Roads_map\roads", "CITIES_LOST_Map\CITIES", "NOTES", "OTHER"}, {"ROADS", "roads", "CITIES", "NOTES", "OTHER"}.Select(Function(s) Hidden("CreateFullName", s)))
    End Sub

    <Fact>
    Public Sub Rasters_AreFoundByPathOrBesideTheTable_AndCopiedInLowQualityOrEmpty()
        Dim w As New Workspace
        Dim pkg As New Package
        Dim sOther As String = NewFolder()
        ' A raster table whose image path points into another folder resolves to that path as
        ' written.
        Assert.Equal(w.Photo, pkg.SearchRaster(WriteRaster(sOther, "AERIAL", w.Photo)))
        ' Otherwise the image is looked for beside the table: PHOTO.TAB finds PHOTO.jpg next to
        ' it, while LOST.TAB finds nothing and gives an empty string.
        Assert.Equal(w.Dir & "\PHOTO.jpg", pkg.SearchRaster(Path.Combine(w.Dir, "PHOTO.TAB")))
        Assert.Equal("", pkg.SearchRaster(Path.Combine(w.Dir, "LOST.TAB")))
        pkg.CreateLayersArray(w.Wor)
        Using New ModalAnswers(DialogResult.No)
            ' The preparation step asks one question, answered No, before the loop sets each mode
            ' directly.
            pkg.PrepCreateEmptyRaster()
        End Using
        For Each mode As Package.RasterCopy In {Package.RasterCopy.RASTER_COPY, Package.RasterCopy.RASTER_LOW_COPY, Package.RasterCopy.RASTER_COPY_EMPTY}
            App.WOR_OUTPUT_DIR = NewFolder()
            ' ARR_RASTER(1, 0) holds the photo's copy mode; each pass gets a new output folder so
            ' the three copies never overwrite each other.
            pkg.ARR_RASTER(1, 0) = mode
            pkg.CreateRaster(False)
            ' A plain copy keeps the bytes, a low copy changes them but keeps the picture, and an
            ' empty copy gives a white image of the same size.
            AssertPhotoCopy(w, Path.Combine(App.WOR_OUTPUT_DIR, "PHOTO.jpg"), mode = Package.RasterCopy.RASTER_COPY, mode = Package.RasterCopy.RASTER_COPY_EMPTY)
        Next
    End Sub

    ''' <summary>A packed copy of the workspace's photo: the same bytes or not, its size, white or not.</summary>
    Private Sub AssertPhotoCopy(ByVal w As Workspace, ByVal sCopy As String, ByVal bSameBytes As Boolean, ByVal bWhite As Boolean)
        ' Byte equality tells a plain copy from a re-encoded one.
        Assert.Equal(bSameBytes, File.ReadAllBytes(sCopy).SequenceEqual(File.ReadAllBytes(w.Photo)))
        Using copy As New Bitmap(sCopy)
            Assert.Equal(New Size(64, 48), copy.Size)
            ' Brightness above 0.95 on every diagonal pixel means white; the original diagonal
            ' starts at a brightness of 0.5 for x = 0, so a real copy fails this.
            Assert.Equal(bWhite, Enumerable.Range(0, 64).All(Function(x) copy.GetPixel(x, x \ 2).GetBrightness > 0.95))
        End Using
    End Sub

    <Fact>
    Public Sub Batch_ChecksFolderAndWorkspaces_ThenPacksEachIntoItsOwnFolder()
        ' Without LOST there is no missing-image question to interrupt the batch.
        Dim w As New Workspace(bLost:=False)
        Dim sOut As String = NewFolder()
        Forms.frmBatch = Nothing
        Dim f As frmBatch = Forms.frmBatch
        f.Show()
        Using boxes As New ModalAnswers
            ' A folder that does not exist gives the select-folder message; once the folder is
            ' valid, a row naming a missing workspace gives the no-workspace message.
            f.txtBatchPath.Text = "/nonexistent/"
            f.cmdBatchPack.PerformClick()
            f.txtBatchPath.Text = sOut & "/"
            f.grid.Item(1, 0).Value = "/nonexistent/city.wor"
            f.cmdBatchPack.PerformClick()
            Assert.Equal({Setting("DLG_SELECT_DIR_UA"), Setting("DLG_BATCH_NOWOR_UA")}, boxes.Shown)
        End Using
        ' Cancelled browses change neither the folder nor the row.
        Using New ModalAnswers(DialogResult.Cancel)
            f.cmdBrowse.PerformClick()
            ' Clicking cell 0 of row 0 opens that row's browse dialog; after Cancel the path stays
            ' as it was.
            f.GetType.GetMethod("grid_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.grid, New DataGridViewCellEventArgs(0, 0)})
        End Using
        Assert.Equal({sOut & "/", "/nonexistent/city.wor"}, {f.txtBatchPath.Text, f.grid.Item(1, 0).Value})
        f.grid.Item(1, 0).Value = w.Wor
        f.grid.Item(3, 0).Value = True
        f.grid.Item(4, 0).Value = True
        ' Flat packages of copies of the workspace, one a raster choice; the rasters go to map folders.
        Dim choices As String() = {"COPY", "LOWCOPY", "EMPTYCOPY"}
        ' Rows 1 to 3 copy the workspace under the names COPY, LOWCOPY and EMPTYCOPY and set
        ' column 5 to the matching raster choice text from the settings.
        For i As Integer = 1 To 3
            f.grid.Rows.Add()
            f.grid.Item(1, i).Value = Path.Combine(w.Dir, choices(i - 1) & ".wor")
            File.Copy(w.Wor, f.grid.Item(1, i).Value)
            f.grid.Item(5, i).Value = Setting("BATCH_RASTER_" & choices(i - 1) & "_UA")
        Next
        ' A workspace of the same file name from another folder, then one whose package cannot be written.
        f.grid.Rows.Add(2)
        f.grid.Item(1, 4).Value = New Workspace(bLost:=False).Wor
        f.grid.Item(1, 5).Value = w.Wor
        ' A folder named city.wor inside city_wor_5 blocks that row's package, which gives the one
        ' Error message while the other rows still pack.
        Directory.CreateDirectory(Path.Combine(sOut, "city_wor_5", "city.wor"))
        Using boxes As New ModalAnswers
            f.cmdBatchPack.PerformClick()
            Assert.Equal(2, boxes.Shown.Count)
            Assert.StartsWith("Error ", boxes.Shown(0))
            ' The second message reports starting notepad once the batch is over.
            Assert.StartsWith(Setting("ERR_RUN_APP_UA") & "notepad.exe ", boxes.Shown(1))
        End Using
        Dim wor As String = File.ReadAllText(Path.Combine(sOut, "city_wor", "city.wor"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""Roads_map\ROADS"" As ROADS Interactive", wor)
        ' Without LOST, the second map shows only CITIES, so its folder is CITIES_Map.
        Assert.True(File.Exists(Path.Combine(sOut, "city_wor", "CITIES_Map", "CITIES.TAB")))
        Assert.True(File.Exists(Path.Combine(sOut, "city_wor", "support", "MAPINFOW.PEN")))
        Assert.True(File.Exists(Path.Combine(sOut, "city_wor_4", "city.wor")))
        For Each sChoice As String In choices
            ' In each flat copy the photo still lands in Roads_map, the folder of the map that
            ' shows it.
            AssertPhotoCopy(w, Path.Combine(sOut, sChoice & "_wor", "Roads_map", "PHOTO.jpg"), sChoice = "COPY", sChoice = "EMPTYCOPY")
        Next
    End Sub

    ''' <summary>Puts the 7-Zip stand-in beside the program (the startup folder) or takes it away.</summary>
    Private Sub Install7Zip(ByVal bInstall As Boolean)
        ' The program looks for a 7z folder beside itself, so deleting that folder changes what
        ' the next window offers.
        Dim s7z As String = Path.Combine(Application.StartupPath, "7z")
        If Directory.Exists(s7z) Then Directory.Delete(s7z, True)
        If bInstall Then My.Computer.FileSystem.CopyDirectory(Path.Combine(App.Info.DirectoryPath, "7z"), s7z)
    End Sub

    <Fact>
    Public Sub Archive_WritesTheChosenFormatWithLevelAndPassword_AndEmptiesTheTempFolder()
        Install7Zip(False)
        ' Without the folder, the archive option is disabled.
        Assert.False(OpenPacker().optArchPackage.Enabled)
        Install7Zip(True)
        For Each bSFX As Boolean In {False, True}
            Dim w As New Workspace
            Dim sOut As String = NewFolder()
            Dim f As frmWOR = OpenPacker()
            f.optArchPackage.Checked = True
            f.txtWORPath.Text = w.Wor
            f.txtWorNew.Text = sOut
            f.txtName.Text = "city"
            f.chkRasterCopy.Checked = False
            f.chkFont.Checked = False
            ' Because archiving is chosen, the first click goes to the archive step.
            f.cmdPack.PerformClick()
            Assert.True(f.frZIP.Visible)
            f.optZIP.Checked = True
            f.optMax.Checked = True
            f.optSFX.Checked = bSFX
            f.chk7Z_SetPassword.Checked = True
            f.masktxt7Z_Password.Text = "secret 1"
            f.masktxt7Z_CheckPassword.Text = "secret 1"
            Using boxes As New ModalAnswers
                f.cmdPack.PerformClick()
                ' The command is checked up to the archive path through the message that reports
                ' it: SFX adds -sfx7z.sfx and makes the extension exe, and the maximum level
                ' appears as -mx7.
                Assert.StartsWith(Setting("ERR_RUN_APP_UA") & App.Info.DirectoryPath & "\7z\7z.exe -mx7 " & If(bSFX, "-sfx7z.sfx ", "") & "a """ & sOut & "\city." & If(bSFX, "exe", "zip"), boxes.Shown.First)
            End Using
            Dim sArchive As String = Path.Combine(sOut, If(bSFX, "city.exe", "city.zip"))
            ' The archive is listed in technical form with the password to prove it holds city.WOR
            ' encrypted, then tested for integrity.
            Dim list As Process = Process.Start(New ProcessStartInfo(Path.Combine(App.Info.DirectoryPath, "7z", "7z.exe"), "l -slt ""-psecret 1"" """ & sArchive & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim sList As String = list.StandardOutput.ReadToEnd()
            Assert.Contains("Path = city.WOR", sList)
            Assert.Contains("Encrypted = +", sList)
            Dim check As Process = Process.Start(New ProcessStartInfo(Path.Combine(App.Info.DirectoryPath, "7z", "7z.exe"), "t ""-psecret 1"" """ & sArchive & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.Contains("Everything is Ok", check.StandardOutput.ReadToEnd())
            ' The temp folder beside the program must be empty afterwards, in both passes.
            Assert.Empty(Directory.GetFiles(Path.Combine(Application.StartupPath, "temp"), "*", SearchOption.AllDirectories))
        Next
    End Sub

    <Fact>
    Public Sub PasswordBoxes_WantFourCharacters_AndTheSameTextTwice()
        Dim f As frmWOR = OpenPacker()
        ' Leave invokes a private Leave handler by reflection, with the given box as sender.
        Dim Leave As Action(Of String, Control) = Sub(sName, box) f.GetType.GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {box, EventArgs.Empty})
        f.chk7Z_SetPassword.Checked = True
        Using boxes As New ModalAnswers
            ' Three characters give the too-short message and keep the confirm box disabled; four
            ' characters enable it.
            f.masktxt7Z_Password.Text = "abc"
            Leave("masktxt7Z_Password_Leave", f.masktxt7Z_Password)
            Assert.False(f.masktxt7Z_CheckPassword.Enabled)
            f.masktxt7Z_Password.Text = "abcd"
            Leave("masktxt7Z_Password_Leave", f.masktxt7Z_Password)
            Assert.True(f.masktxt7Z_CheckPassword.Enabled)
            ' A confirmation that differs gives the mismatch message, and the confirm box is
            ' cleared.
            f.masktxt7Z_CheckPassword.Text = "abce"
            Leave("masktxt7Z_CheckPassword_Leave", f.masktxt7Z_CheckPassword)
            Assert.Equal({Setting("MSG_PASS_UA"), Setting("MSG_PASS_DIFFERENT_UA")}, boxes.Shown)
        End Using
        Assert.Equal("", f.masktxt7Z_CheckPassword.Text)
    End Sub

    <Fact>
    Public Sub CommandLine_PacksWithoutTheMainWindow()
        Dim w As New Workspace(bLost:=False)
        ' A third map shows a raster whose image is named unlike its table.
        Using bmp As New Bitmap(8, 6)
            bmp.Save(Path.Combine(w.Dir, "img.png"), Imaging.ImageFormat.Png)
        End Using
        WriteRaster(w.Dir, "AERIAL", "img.png")
        ' The new lines go after the workspace's own, so AERIAL's map is the third.
        File.AppendAllLines(w.Wor, {"Open Table ""AERIAL"" As AERIAL Interactive", "Map From AERIAL"})
        Dim sOut As String = NewFolder()
        Dim sReport As String = Path.Combine(App.Info.DirectoryPath, "wor_pack.txt")
        File.Delete(sReport)
        ' pen=1, raster=1 and unmap=0 ask for the pen file and raster copies while keeping
        ' unmapped tables, as the asserts on support, img.png and UNMAPPED confirm.
        Dim args As String = """" & Path.Combine(App.Info.DirectoryPath, "WOR_PACK_NET.exe") & """ /online=1 /input=" & w.Wor & " /output=" & sOut & "/city.WOR /pen=1 /raster=1 /unmap=0 /clearsel=1 /clearedit=1"
        ' The program runs as a separate process under mono, without a shell.
        Using run As Process = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False})
            ' The package and its report are complete when the finish message (which waits for a
            ' person) appears.
            Dim limit As Date = Now.AddSeconds(60)
            ' The loop polls every 200 ms for up to 60 seconds until the report appears or the
            ' process ends; the extra half second gives the writes time to finish before the
            ' process is killed.
            Do Until File.Exists(sReport) OrElse Now > limit OrElse run.HasExited
                Threading.Thread.Sleep(200)
            Loop
            Threading.Thread.Sleep(500)
            If Not run.HasExited Then run.Kill()
        End Using
        Dim wor() As String = File.ReadAllLines(Path.Combine(sOut, "city.WOR"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""Roads_map\ROADS"" As ROADS Interactive", wor)
        Assert.Contains("Set Map Window FrontWindow() Layer 1 Editable Off Selectable Off", wor)
        ' The PNG is copied byte for byte even though its name differs from its table's.
        Assert.True(File.ReadAllBytes(Path.Combine(w.Dir, "img.png")).SequenceEqual(File.ReadAllBytes(Path.Combine(sOut, "img.png"))))
        Assert.True(File.Exists(Path.Combine(sOut, "UNMAPPED", "NOTES.TAB")))
        Assert.True(File.Exists(Path.Combine(sOut, "support", "MAPINFOW.PEN")))
        ' The report names the photo found beside its table.
        Assert.Contains("Found reference to raster:" & w.Dir & "\PHOTO.jpg", File.ReadAllText(sReport, Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub CreateLayersArray_ReadsTablesWindowsLayersAndRasterPaths()
        Dim w As New Workspace
        Dim pkg As New Package
        pkg.CreateLayersArray(w.Wor)
        ' Row 0 of ARR_LAYERS_INFO holds the aliases in workspace order, one column per table.
        Dim aliases = Enumerable.Range(0, 5).Select(Function(i) pkg.ARR_LAYERS_INFO(0, i))
        Assert.Equal({"ROADS", "CITIES", "NOTES", "PHOTO", "LOST"}, aliases)
        ' Row 1 is 1 for the ordinary tables and 4 for the raster tables.
        Assert.Equal({1, 1, 1, 4, 4}, Enumerable.Range(0, 5).Select(Function(i) CInt(pkg.ARR_LAYERS_INFO(1, i))))
        Assert.Equal({"Roads map", "CITIES,LOST Map"}, {pkg.ARR_WINDOW(1, 0), pkg.ARR_WINDOW(1, 1)})
        ' CITIES is a layer of both maps and keeps the one scanned last; NOTES is on none.
        Assert.Equal({"Roads map", "CITIES,LOST Map", "", "Roads map", "CITIES,LOST Map"}, Enumerable.Range(0, 5).Select(Function(i) pkg.ARR_LAYERS_INFO(2, i)))
        ' Row 4 is each table's layer position in the map recorded for it: PHOTO is third in
        ' ROADS, CITIES, PHOTO, LOST is second in CITIES, LOST, and NOTES, on no map, is 0.
        Assert.Equal({1, 1, 0, 3, 2}, Enumerable.Range(0, 5).Select(Function(i) CInt(pkg.ARR_LAYERS_INFO(4, i))))
        ' Row 3 stays Nothing for NOTES, which is on no map.
        Assert.Null(pkg.ARR_LAYERS_INFO(3, 2))
        ' Row 5 holds the raster table's full path.
        Assert.Equal(Path.Combine(w.Dir, "PHOTO.TAB"), pkg.ARR_LAYERS_INFO(5, 3))
    End Sub

    <Fact>
    Public Sub PackingWithTree_CommitsTablesIntoMapFolders_AndTheNewWorkspaceOpensThem()
        Dim w As New Workspace
        Dim sOut As String = Target(w)
        Dim pkg As New Package
        pkg.CreateLayersArray(w.Wor)
        ' The calls run in this order: read the workspace, MapSaver, pack, then finalize the new
        ' workspace file.
        pkg.MapSaver()
        ' With the tree on and unmapped tables kept, each table lands in its map folder and NOTES
        ' lands in UNMAPPED.
        pkg.PackingWOR(New Package.PackSettings With {.CreateTreeMap = True, .CloseUnmapped = False})
        pkg.FinalizeWOR()
        Dim wor() As String = File.ReadAllLines(Path.Combine(sOut, "city.WOR"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""Roads_map\ROADS"" As ROADS Interactive", wor)
        Assert.Contains("Open Table ""CITIES_LOST_Map\CITIES"" As CITIES Interactive", wor)
        Assert.Contains("Open Table ""UNMAPPED\NOTES"" As NOTES Interactive", wor)
        Assert.Contains("Map From ROADS, CITIES, PHOTO", wor)
        Assert.Equal({({"Київ"}), ({"Львів"}), ({"Одеса"})}, ReadRows(Path.Combine(sOut, "CITIES_LOST_Map", "CITIES.TAB")))
        Assert.True(File.Exists(Path.Combine(sOut, "Roads_map", "ROADS.MAP")))
        ' The new workspace opens in MapInfo with the committed copies.
        Dim MI As New MapInfoApplication
        MI.Do("Run Application """ & Path.Combine(sOut, "city.WOR") & """")
        Assert.Equal("3", MI.Eval("TableInfo(CITIES, 8)"))
        Assert.Equal(Path.Combine(sOut, "Roads_map", "ROADS.TAB"), MI.Eval("LayerInfo(1, 1, 8)"))
    End Sub

    <Fact>
    Public Sub PackingFlat_ClosingUnmapped_LeavesTheUnmappedTableOut()
        Dim w As New Workspace
        Dim sOut As String = Target(w)
        Dim pkg As New Package
        pkg.CreateLayersArray(w.Wor)
        ' A flat package that closes unmapped tables puts the tables straight into the output
        ' folder and leaves NOTES out of both the workspace and the disk.
        pkg.PackingWOR(New Package.PackSettings With {.CreateTreeMap = False, .CloseUnmapped = True})
        pkg.FinalizeWOR()
        Dim wor As String = File.ReadAllText(Path.Combine(sOut, "city.WOR"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""ROADS"" As ROADS Interactive", wor)
        Assert.DoesNotContain("NOTES", wor)
        Assert.True(File.Exists(Path.Combine(sOut, "ROADS.TAB")))
        Assert.False(Directory.Exists(Path.Combine(sOut, "UNMAPPED")))
    End Sub
End Class
