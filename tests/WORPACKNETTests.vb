Imports System.IO
Imports Xunit
Imports WOR_PACK_NET

''' <summary>A workspace to pack: two map windows, a table in both, an unmapped table and two rasters.</summary>
Public Class Workspace
    Public ReadOnly Dir As String = NewFolder()
    Public ReadOnly Wor As String
    Public ReadOnly Photo As String

    Public Sub New()
        WriteTable(Dir, "ROADS", {"NAME Char (20)", "LANES Char (2) Index 1"}, {({"M06", "4"}), ({"H07", "2"})}, True)
        WriteTable(Dir, "CITIES", {"CITY Char (30)"}, {({"Київ"}), ({"Львів"}), ({"Одеса"})}, True)
        WriteTable(Dir, "NOTES", {"NOTE Char (40)"}, {({"unmapped"})})
        Photo = Path.Combine(Dir, "PHOTO.jpg")
        Using bmp As New Bitmap(8, 6)
            bmp.Save(Photo, Imaging.ImageFormat.Jpeg)
        End Using
        WriteRaster(Dir, "PHOTO", "C:\old place\PHOTO.jpg")
        WriteRaster(Dir, "LOST", "lost.jpg")
        Wor = WriteWorkspace(Path.Combine(Dir, "city.wor"), "Open Table ""ROADS"" As ROADS Interactive", "Open Table ""CITIES"" As CITIES Interactive",
            "Open Table ""NOTES"" As NOTES Interactive", "Open Table ""PHOTO"" As PHOTO Interactive", "Open Table ""LOST"" As LOST Interactive",
            "Map From ROADS, CITIES, PHOTO", "Set Window FrontWindow() Title ""Roads map""", "Map From CITIES, LOST")
    End Sub
End Class

Public Class WORPACKNETTests
    Private ReadOnly App As WOR_PACK_NET.My.MyApplication = WOR_PACK_NET.My.MyProject.Application

    Public Sub New()
        NewLog()
        App.UIL = "UA"
        App.WOR_LOG_TEXT = ""
        App.WOR_FILE_TEXT = ""
    End Sub

    ''' <summary>Sets the paths as the wizard does for an output folder and a name.</summary>
    Private Function Target(ByVal w As Workspace) As String
        App.WOR_INPUT_PATH = w.Wor
        App.WOR_OUTPUT_DIR = NewFolder()
        App.WOR_OUTPUT_PATH = App.WOR_OUTPUT_DIR & "\city.WOR"
        Return App.WOR_OUTPUT_DIR
    End Function

    <Fact>
    Public Sub CreateLayersArray_ReadsTablesWindowsLayersAndRasterPaths()
        Dim w As New Workspace
        Dim pkg As New Package
        pkg.CreateLayersArray(w.Wor)
        Dim aliases = Enumerable.Range(0, 5).Select(Function(i) pkg.ARR_LAYERS_INFO(0, i))
        Assert.Equal({"ROADS", "CITIES", "NOTES", "PHOTO", "LOST"}, aliases)
        Assert.Equal({1, 1, 1, 4, 4}, Enumerable.Range(0, 5).Select(Function(i) CInt(pkg.ARR_LAYERS_INFO(1, i))))
        Assert.Equal({"Roads map", "CITIES,LOST Map"}, {pkg.ARR_WINDOW(1, 0), pkg.ARR_WINDOW(1, 1)})
        ' CITIES is a layer of both maps and keeps the one scanned last; NOTES is on none.
        Assert.Equal({"Roads map", "CITIES,LOST Map", "", "Roads map", "CITIES,LOST Map"}, Enumerable.Range(0, 5).Select(Function(i) pkg.ARR_LAYERS_INFO(2, i)))
        Assert.Equal({1, 1, 0, 3, 2}, Enumerable.Range(0, 5).Select(Function(i) CInt(pkg.ARR_LAYERS_INFO(4, i))))
        Assert.Null(pkg.ARR_LAYERS_INFO(3, 2))
        Assert.Equal(Path.Combine(w.Dir, "PHOTO.TAB"), pkg.ARR_LAYERS_INFO(5, 3))
    End Sub

    <Fact>
    Public Sub PackingWithTree_CommitsTablesIntoMapFolders_AndTheNewWorkspaceOpensThem()
        Dim w As New Workspace
        Dim sOut As String = Target(w)
        Dim pkg As New Package
        pkg.CreateLayersArray(w.Wor)
        pkg.MapSaver()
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
        pkg.PackingWOR(New Package.PackSettings With {.CreateTreeMap = False, .CloseUnmapped = True})
        pkg.FinalizeWOR()
        Dim wor As String = File.ReadAllText(Path.Combine(sOut, "city.WOR"), Text.Encoding.GetEncoding(1251))
        Assert.Contains("Open Table ""ROADS"" As ROADS Interactive", wor)
        Assert.DoesNotContain("NOTES", wor)
        Assert.True(File.Exists(Path.Combine(sOut, "ROADS.TAB")))
        Assert.False(Directory.Exists(Path.Combine(sOut, "UNMAPPED")))
    End Sub
End Class
